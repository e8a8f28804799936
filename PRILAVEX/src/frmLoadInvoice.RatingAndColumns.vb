' Manages rating, PRO numbers and charge-grid editing for the load invoice form, and defines grid
' column types used to edit its charges. SetRatingInformation takes a carrier service and a set of
' rated charge rows and merges them into the invoice row mobjDRInvoice and the LoadInvoiceCharges
' table. The PRO number link picks a contact party, either by asking the user or from the bill-as
' contact, and asks a remote ILoadInvoices object for the number. Both rely on form state that the
' rest of the class fills: mobjDRInvoice, mobjDSInvoiceCharges, mobjLoad and mintAgentContactID.
' Option Compare Text makes the string comparisons here, such as the "Cost" check and the charge
' code match, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports BridaLin.ServerObjects.Billing
Imports BridaLin.ClientObjects
Imports BridaLin.ServerObjects.Shared
Imports System.Windows.Forms
Imports OutlookBar

Partial Public Class frmLoadInvoice
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Applies an auto-rate result to the open invoice. It first checks the carrier and service,
    ''' then merges each incoming charge into LoadInvoiceCharges by ChargeCode. Any failure is shown
    ''' to the user and not rethrown, so steps already done stay in place. For example, if the
    ''' service was selected and two of five charges were merged before an error, those changes
    ''' remain.
    ''' </summary>
    Public Sub SetRatingInformation(ByVal objDRCharges() As DataRow, ByVal intAgentContactID As Integer, intAgentContactServiceID As Integer)
        Dim objDRNew As DataRow
        Dim objDRCurrent As DataRow
        Dim blnFound As Boolean
        Dim objComboItem As ComboItem
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The rate must belong to the carrier already on the invoice. A mismatch stops the
            ' method before anything is changed.
            If intAgentContactID <> CInt(mobjDRInvoice("AgentContactID")) Then
                Throw New Exception("Auto-rate failed because the rate selected is not for the currently specified carrier. Please contact Northwind.")
            End If
            blnFound = False
            ' The service is matched by combo item ID, not by text. With no match the method
            ' throws before the invoice row's AgentContactServiceID is written.
            For Each objComboItem In cboContactService.Items
                If objComboItem.ID = intAgentContactServiceID Then
                    cboContactService.SelectedItem = objComboItem
                    blnFound = True
                    Exit For
                End If
            Next
            If blnFound = False Then
                Throw New Exception("Could not find carrier service in drop-down.")
            End If
            mobjDRInvoice("AgentContactServiceID") = intAgentContactServiceID
            ' Charges already in the table whose codes are missing from objDRCharges are left as
            ' they are. Incoming rows with a duplicate code end up with the last one's values,
            ' because the first one is added to the table and later ones then find it and update
            ' it.
            For Each objDRNew In objDRCharges
                blnFound = False
                For Each objDRCurrent In mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows
                    If objDRNew("ChargeCode") = objDRCurrent("ChargeCode") Then
                        blnFound = True
                        Exit For
                    End If
                Next
                If blnFound = False Then
                    ' A new charge copies its identity and amounts from the rated row and takes
                    ' its invoice keys from mobjDRInvoice.
                    objDRCurrent = mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").NewRow
                    objDRCurrent("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
                    objDRCurrent("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
                    objDRCurrent("ChargeID") = objDRNew("ChargeID")
                    objDRCurrent("ChargeCode") = objDRNew("ChargeCode")
                    objDRCurrent("ChargeDescription") = objDRNew("ChargeDescription")
                    objDRCurrent("ChargeUnits") = objDRNew("ChargeUnits")
                    objDRCurrent("ChargeUnitQuantity") = objDRNew("ChargeUnitQuantity")
                    objDRCurrent("UnitCharge") = objDRNew("UnitCharge")
                    objDRCurrent("ChargeAmount") = objDRNew("ChargeAmount")
                    ' New charges get the form's default GL code, because the rated rows supply
                    ' none.
                    objDRCurrent("GLCodeID") = mintDefaultGLCodeID
                    mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows.Add(objDRCurrent)
                Else
                    ' An existing charge keeps its ChargeID, description and GL code; only units,
                    ' quantity, unit charge and amount are replaced. For example, an existing FSC
                    ' row with an amount of 50 and a rated FSC of 75 ends up at 75 and keeps its
                    ' GL code.
                    objDRCurrent("ChargeUnits") = objDRNew("ChargeUnits")
                    objDRCurrent("ChargeUnitQuantity") = objDRNew("ChargeUnitQuantity")
                    objDRCurrent("UnitCharge") = objDRNew("UnitCharge")
                    objDRCurrent("ChargeAmount") = objDRNew("ChargeAmount")
                End If
            Next
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objDRNew = Nothing
            objDRCurrent = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtPRONumber with a new PRO number from the server. Cost invoices need a carrier and a
    ''' chosen contact party; other invoices use the bill-as contact. Exiting early still runs the
    ''' Finally block.
    ''' </summary>
    Private Sub lnkGetNextPRONumber_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetNextPRONumber.LinkClicked

        Dim strPRONumber As String
        Dim intContactPartyID As Integer
        Dim objDRStop As DataRow
        Dim strStopCity As String = ""
        Dim strStopState As String = ""
        Dim strStopZip As String = ""
        Dim strStopCountry As String = ""
        Dim objDSPRONumber As DataSet

        Try
            ' Only "Cost" invoices go down the carrier path. Every other type uses the bill-as
            ' path.
            If mstrLoadInvoiceType = "Cost" Then
                If mintAgentContactID = 0 Then
                    Throw New Exception("No carrier specified.")
                End If
                strPRONumber = ""
                ' The user is asked in turn about billto, shipper and consignee. The first Yes
                ' picks the party, and No to all three ends the handler without a call.
                If MsgBox("Get next PRO number for specified billto/carrier?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    intContactPartyID = Nz(mobjDRInvoice("BillToContactID"), 0)
                    If intContactPartyID = 0 Then
                        Throw New Exception("Billto party has not been specified on this freight bill.")
                    End If
                Else
                    ' For the shipper, the contact comes from the invoice's first linked pickup
                    ' stop, found by its key in the load's LoadStops table.
                    If MsgBox("Get next PRO number for specified shipper/carrier?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                        If Nz(mobjDRInvoice("FirstPickupLoadStopScreenID"), 0) = 0 Then
                            Throw New Exception("No pickups have been linked to this freight bill.")
                        End If
                        objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(mobjDRInvoice("FirstPickupLoadStopScreenID")))
                        If objDRStop Is Nothing Then
                            Throw New Exception("Could not find pickup stop in underlying datset.")
                        End If
                        If Nz(objDRStop("StopContactID"), 0) = 0 Then
                            Throw New Exception("No shipper contact specified on pickup stop.")
                        End If
                        intContactPartyID = objDRStop("StopContactID")
                    Else
                        ' For the consignee, the contact comes from the last linked dropoff stop.
                        If MsgBox("Get next PRO number for specified consignee/carrier?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        If Nz(mobjDRInvoice("LastDropoffLoadStopScreenID"), 0) = 0 Then
                            Throw New Exception("No dropoffs have been linked to this freight bill.")
                        End If
                        objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(mobjDRInvoice("LastDropoffLoadStopScreenID")))
                        If objDRStop Is Nothing Then
                            Throw New Exception("Could not find destination stop in underlying datset.")
                        End If
                        If Nz(objDRStop("StopContactID"), 0) = 0 Then
                            Throw New Exception("No stop contact specified on destination stop.")
                        End If
                        intContactPartyID = objDRStop("StopContactID")
                    End If
                End If


                ' Whichever party was chosen, the address sent is the first pickup's city, state,
                ' zip and country. If there is no pickup, empty strings are sent.
                If Nz(mobjDRInvoice("FirstPickupLoadStopScreenID"), 0) <> 0 Then
                    objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(mobjDRInvoice("FirstPickupLoadStopScreenID")))
                    If objDRStop Is Nothing = False Then
                        strStopCity = objDRStop("StopCity").ToString
                        strStopState = objDRStop("StopState").ToString
                        strStopZip = objDRStop("StopZip").ToString
                        strStopCountry = objDRStop("StopCountry").ToString
                    End If
                End If

                ' The service is fetched through the remoting helper by type name. It is given the
                ' chosen party, the carrier, the origin address and the rate profile pricing ID,
                ' with 0 when that is null.
                strPRONumber = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetNewContactAgentPRONumber( _
                 pRequestSettings, _
                 pobjUser.CompanyID, _
                 pobjUser.SubscriberID, _
                 intContactPartyID, _
                 mintAgentContactID, _
                 strStopCity, _
                 strStopState, _
                 strStopZip, _
                 strStopCountry, _
                 "", _
                 0, _
                 Nz(mobjDRInvoice("RateProfilePricingID"), 0), _
                 pobjUser.UserName)
            Else
                ' On the non-cost path, mintAgentContactID is used as the bill-as contact.
                If mintAgentContactID = 0 Then
                    Throw New Exception("No bill as contact specified.")
                End If

                If MsgBox("Get next PRO number for specified bill as contact?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If


                strPRONumber = ""
                ' The whole load DataSet and the user's PRO number type are passed, and the result
                ' comes back as a DataSet.
                objDSPRONumber = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetNewPRONumber( _
                 pRequestSettings, _
                 pobjUser.CompanyID, _
                 pobjUser.SubscriberID, _
                 mobjLoad.LoadDataSet, _
                 pobjUser.PRONumberType, _
                 mintAgentContactID)

                'If this is implemented on the app server level, it should return only one PRO Number.
                If objDSPRONumber.Tables(0).Rows.Count = 1 Then
                    strPRONumber = Nz(objDSPRONumber.Tables(0).Rows(0)("PRONumber"))
                End If

            End If
            ' If the server returned no number, or did not return exactly one row, the existing
            ' PRO text is kept.
            If strPRONumber <> "" Then
                txtPRONumber.Text = strPRONumber
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDRStop = Nothing
            ' objDSPRONumber is set only on the non-cost path, so it is disposed only when it
            ' exists.
            If objDSPRONumber Is Nothing = False Then objDSPRONumber.Dispose()
        End Try

    End Sub

    Private Sub tfcouFreightForwarderCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tfcouFreightForwarderCountry.SelectedIndexChanged
        ' Skipped while the form is being populated, so loading a saved record does not push
        ' country values into the phone controls.
        If Populating = True Then Exit Sub
        ' The phone and fax controls both follow the freight forwarder country selection.
        tfphoFreightForwarderPhone.Country = tfcouFreightForwarderCountry.SelectedValue
        tfphoFreightForwarderFax.Country = tfcouFreightForwarderCountry.SelectedValue
    End Sub

    Private Sub lnkCODRemitToZip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCODRemitToZip.LinkClicked
        ' The country and the name of the target zip textbox are passed to the form's shared zip
        ' lookup.
        FindZipCode(tfcouCODRemitToCountry.Value, "txtCODRemitToZip")
    End Sub

    Private Sub lnkFreightForwarderZip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFreightForwarderZip.LinkClicked
        FindZipCode(tfcouFreightForwarderCountry.Value, "txtFreightForwarderZip")
    End Sub

End Class

''' <summary>
''' A text column that refuses to start an edit on a charge row with a non-zero InvoiceID. This
''' locks charges that are already tied to an invoice, while new or unlinked rows stay editable.
''' </summary>
Public Class ChargesDataGridTextBoxColumn
    Inherits System.Windows.Forms.DataGridTextBoxColumn

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Dim objDataGrid As DataGrid
        Dim objDRCurrent As DataRow
        Try
            ' Read-only edits are always passed through, because they cannot change the row.
            If [readOnly] = True Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            Else
                ' The row is taken from the grid's DataView at CurrentRowIndex, not from the
                ' rowNum passed in.
                objDataGrid = Me.DataGridTableStyle.DataGrid
                Try
                    ' The grid's CurrentRowIndex is used to pick a row from the grid's view.
                    ' If that lookup throws, the error is swallowed, objDRCurrent stays Nothing
                    ' and the edit goes ahead.
                    objDRCurrent = DirectCast(objDataGrid.DataSource, DataView)(objDataGrid.CurrentRowIndex).Row
                Catch ex As Exception

                End Try
                If objDRCurrent Is Nothing = True Then
                    MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                Else
                    ' A null InvoiceID counts as 0 and allows the edit. Any other value makes the
                    ' method return without calling the base Edit, so the cell never enters edit
                    ' mode.
                    If Nz(objDRCurrent("InvoiceID"), 0) = 0 Then
                        MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                    End If
                End If
                objDataGrid = Nothing
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objDRCurrent = Nothing
        End Try
    End Sub


End Class

''' <summary>
''' A combo column with the same rule as ChargesDataGridTextBoxColumn: no edit on rows whose
''' InvoiceID is non-zero, and a fallback to editing when the row can't be found.
''' </summary>
Public Class ChargesDataGridComboBoxColumn
    Inherits PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Dim objDataGrid As DataGrid
        Dim objDRCurrent As DataRow
        Try
            If [readOnly] = True Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            Else
                objDataGrid = Me.DataGridTableStyle.DataGrid
                Try
                    ' If the lookup throws, the error is ignored and the edit is allowed.
                    objDRCurrent = DirectCast(objDataGrid.DataSource, DataView)(objDataGrid.CurrentRowIndex).Row
                Catch ex As Exception

                End Try
                If objDRCurrent Is Nothing = True Then
                    MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                Else
                    If Nz(objDRCurrent("InvoiceID"), 0) = 0 Then
                        MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                    End If
                End If
                objDataGrid = Nothing
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objDRCurrent = Nothing
        End Try
    End Sub

End Class

''' <summary>
''' A GL code combo column with the same invoice lock, so GL codes on invoiced charges can't be
''' changed from the grid.
''' </summary>
Public Class GLCodeDataGridComboBoxColumn
    Inherits PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Dim objDataGrid As DataGrid
        Dim objDRCurrent As DataRow
        Try
            If [readOnly] = True Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            Else
                objDataGrid = Me.DataGridTableStyle.DataGrid
                Try
                    objDRCurrent = DirectCast(objDataGrid.DataSource, DataView)(objDataGrid.CurrentRowIndex).Row
                Catch ex As Exception

                End Try
                If objDRCurrent Is Nothing = True Then
                    MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                Else
                    If Nz(objDRCurrent("InvoiceID"), 0) = 0 Then
                        MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                    End If
                End If
                objDataGrid = Nothing
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objDRCurrent = Nothing
        End Try
    End Sub


End Class

''' <summary>
''' A charge code combo column. Unlike the other three columns, it has no InvoiceID check, so any
''' editable cell enters edit mode.
''' </summary>
Public Class ChargeCodeDataGridComboBoxColumn
    Inherits PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Dim objDataGrid As DataGrid
        Dim objDRCurrent As DataRow
        Try
            If [readOnly] = True Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            Else
                objDataGrid = Me.DataGridTableStyle.DataGrid
                Try
                    ' The row is read from the view's underlying table at CurrentRowIndex, not
                    ' from the view itself.
                    objDRCurrent = DirectCast(objDataGrid.DataSource, DataView).Table.Rows(objDataGrid.CurrentRowIndex)
                Catch ex As Exception

                End Try
                ' Both branches call the base Edit, so whether the row was found does not change
                ' the outcome.
                If objDRCurrent Is Nothing = True Then
                    MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                Else
                    MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                End If
                objDataGrid = Nothing
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objDRCurrent = Nothing
        End Try
    End Sub

End Class
