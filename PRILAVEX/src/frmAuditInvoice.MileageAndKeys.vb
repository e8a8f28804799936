' Handles three user actions on the audit invoice form: opening a mileage calculator for the stops
' that belong to the current invoice, recalling remembered values with a shortcut key, and saving
' with Ctrl+Enter. Option Compare Text makes string comparisons such as the "Cost" check
' case-insensitive.
Option Compare Text

Imports BridaLin.ClientObjects

Partial Public Class frmAuditInvoice
    Inherits frmTFBase


    ''' <summary>
    ''' Stops come from one of two places. A "Cost" invoice lists its stops directly, while any
    ''' other type reaches them through each invoice order's stop-order rows. The stop IDs are
    ''' joined into a comma list such as "3, 7, 9", and the calculator gets the matching LoadStops
    ''' rows ordered by StopSequence.
    ''' </summary>
    Private Sub lnkBillableDistance_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBillableDistance.LinkClicked
        Dim frm As frmMileageCalculator
        Try
            frm = New frmMileageCalculator
            Dim drRows As DataRow()
            Dim drStop As DataRow
            Dim drSourceRow As DataRow
            Dim strAllLoadStopScreenIDs As String = ""
            With frm
                .SystemOfMeasurement = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement"))
                .ReturnForm = Me
                If mstrLoadInvoiceType = "Cost" Then
                    For Each drSourceRow In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                        drStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drSourceRow("LoadStopScreenID"))
                        If drStop Is Nothing Then
                            Throw New Exception("Could not find stop in underlying table.")
                        Else
                            If strAllLoadStopScreenIDs = "" Then
                                strAllLoadStopScreenIDs = drStop("LoadStopScreenID")
                            Else
                                strAllLoadStopScreenIDs &= ", " & drStop("LoadStopScreenID")
                            End If
                        End If
                    Next
                Else

                    For Each drSourceRow In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                        ' Each row returned here is a stop-order link, not the stop itself, so the
                        ' inner loop looks up the real LoadStops row for it.
                        drRows = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(drSourceRow("LoadOrderScreenID")).GetChildRows("LoadOrdersToLoadStopOrders")
                        For Each drStop In drRows
                            ' Reuses drStop to hold the matching LoadStops row, which replaces the
                            ' link row. If two orders share a stop, its ID appears twice in the
                            ' list, but the IN filter still returns that row only once.
                            drStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drStop("LoadStopScreenID"))
                            If drStop Is Nothing Then
                                Throw New Exception("Could not find stop in underlying table.")
                            Else
                                If strAllLoadStopScreenIDs = "" Then
                                    strAllLoadStopScreenIDs = drStop("LoadStopScreenID")
                                Else
                                    strAllLoadStopScreenIDs &= ", " & drStop("LoadStopScreenID")
                                End If
                            End If
                        Next
                    Next
                End If
                ' An empty list would produce the filter "IN ()", so the error is raised before
                ' the Select. The Catch then reports it to the user.
                If strAllLoadStopScreenIDs = "" Then
                    Throw New Exception("There are no stops found to calculate mileage for.")
                End If
                ' The IDs go into the filter unquoted. With the list "3, 7" the filter becomes
                ' "LoadStopScreenID IN (3, 7)".
                .SetLoadStops(mobjLoad.LoadDataSet.Tables("LoadStops").Select("LoadStopScreenID IN (" & strAllLoadStopScreenIDs & ")", "StopSequence"))
                .CalculateMileage()
                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            ' Runs after the dialog closes or after an error. The calculator is disposed and the
            ' form's UI is refreshed whichever path was taken.
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            frm = Nothing
            Call UpdateUI()
        End Try
    End Sub



    ''' <summary>
    ''' The Oem5 key fills the field with the most recently remembered value, but only when that
    ''' value is non-blank or nonzero. Only the order number box suppresses the keystroke, so the
    ''' mileage box still receives the key.
    ''' </summary>
    Private Sub txtMemoryFields_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderNumber.KeyDown, tfdecBillableMileage.KeyDown

        If e.KeyValue = System.Windows.Forms.Keys.Oem5 Then

            If sender Is txtOrderNumber Then
                If pstrMostRecentOrderNumber.Trim <> "" Then
                    txtOrderNumber.Text = pstrMostRecentOrderNumber
                    e.SuppressKeyPress = True
                End If

            ElseIf sender Is tfdecBillableMileage Then
                If Nz(pdecMostRecentBillableMileage, 0) <> 0 Then
                    tfdecBillableMileage.Value = pdecMostRecentBillableMileage
                End If

            End If
        End If
    End Sub

    Private Sub frmAuditInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Enter does not trigger a save.
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' For a new load the form stays open after saving. For an existing load it closes only
            ' when the save succeeds.
            If mbIsNewLoad Then
                Call SaveAuditInvoice()
            Else
                ' Close Form after Saving
                If SaveAuditInvoice() = True Then
                    Me.Close() ' Close the form after a successful save
                    ' Every open invoice search form is brought forward, switched to its filters
                    ' tab and given an empty, focused Load ID box, ready for the next lookup.
                    For Each objform In Forms
                        If TypeOf objform Is frmLoadInvoiceSearch Then
                            objform.focus()
                            DirectCast(objform, frmLoadInvoiceSearch).tabMain.SelectedTab = DirectCast(objform, frmLoadInvoiceSearch).tabMain.TabPages("pagFilters")
                            DirectCast(objform, frmLoadInvoiceSearch).tfdecLoadID.Text = ""
                            DirectCast(objform, frmLoadInvoiceSearch).tfdecLoadID.Focus()
                        End If
                    Next
                End If
            End If
        End If
    End Sub


End Class
