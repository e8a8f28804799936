' A grid row control for editing one invoice adjustment, made of a charge code, a charge
' description, an amount and an adjustment reason. InitializeControl fills the two combos from
' GridPanel.LookupTables(0), the charges, and LookupTables(1), the reasons. PopulateMemberValues
' copies MemberDataRow into the fields, and UpdateDataRow writes the chosen charge and reason back
' into it. The charge code box and the description combo keep each other in step: the code is
' resolved through the lookup table or a remote lookup, and a description choice fills in its
' code. The Populating flag blocks that syncing while values are being loaded. OnResize lays the
' fields out in one row and sizes the control to the optional header plus that row.
Option Compare Text

Public Class ctlTFInvoiceAdjustment
    Inherits ctlTFGridMember

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        TFInitializeControl()
    End Sub


    ''' <summary>
    ''' Valid only when the code, description and reason are all non-blank after trimming. The
    ''' amount is not checked, and the getter ignores whatever value was stored through the setter.
    ''' </summary>
    Friend Overrides Property IsValid() As Boolean
        Get
            If (Trim(txtChargeCode.Text) <> "") And _
               (Trim(cboChargeDescription.Text) <> "") And _
               (Trim(cboAdjustmentReason.Text) <> "") Then
                IsValid = True
            Else
                IsValid = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsValid = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: with panControls 600 wide, lnkDelete 40 wide, the amount 80 wide and the code 60
    ''' wide, the link goes to 553. Each combo is CInt((553-80-60)/2), and CInt rounds 206.5 to the
    ''' even 206. The fields then start at 0, 60, 266 and 346, so the reason combo ends at 552, just
    ''' left of the link.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim ctl As Control
        Try
            panControls.Width = Me.Width
            panControls.Left = 0
            ' Every child of the panel is pinned to the top, since the panel itself carries the
            ' vertical position.
            For Each ctl In panControls.Controls
                ctl.Top = 0
            Next

            lnkDelete.Left = panControls.Width - lnkDelete.Width - 7
            cboChargeDescription.Width = CInt((lnkDelete.Left - tfdecAdjustmentAmount.Width - txtChargeCode.Width) / 2)
            cboAdjustmentReason.Width = cboChargeDescription.Width

            txtChargeCode.Left = 0
            cboChargeDescription.Left = txtChargeCode.Left + txtChargeCode.Width
            tfdecAdjustmentAmount.Left = cboChargeDescription.Left + cboChargeDescription.Width
            cboAdjustmentReason.Left = tfdecAdjustmentAmount.Left + tfdecAdjustmentAmount.Width

            ' The row height follows the description combo, which is assumed to be the tallest
            ' field.
            panControls.Height = cboChargeDescription.Height

            If ShowHeader Then
                panHeader.Width = Me.Width
                panHeader.Left = 0
                panHeader.Visible = True
                panHeader.Top = 0
                For Each ctl In panHeader.Controls
                    ctl.Top = 0
                Next

                ' Each header label takes the Left of its field, so the headings line up over the
                ' columns computed above.
                lblChargeCode.Left = txtChargeCode.Left
                lblChargeDescription.Left = cboChargeDescription.Left
                lblAdjustmentAmount.Left = tfdecAdjustmentAmount.Left
                lblAdjustmentReason.Left = cboAdjustmentReason.Left

                panHeader.Height = lblChargeCode.Height

                panControls.Top = panHeader.Top + panHeader.Height
            Else
                panHeader.Visible = False
                panControls.Top = 0
            End If

            ' The control's own height becomes header plus row, or just the row when the header is
            ' hidden.
            Me.Height = panControls.Top + panControls.Height

        Catch ex As Exception
        End Try
        ' Because this call sits outside the Try, the base handling still runs even if the layout
        ' above throws and the error is discarded.
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' A fixed width reported to the base class through this override.
    ''' </summary>
    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            Return 336
        End Get
    End Property

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkDelete.LinkClicked
        ' The whole row control is handed to the base class's DeleteMember.
        DeleteMember(Me)
    End Sub

    ''' <summary>
    ''' The new-row placeholder hides its delete link. Deleting also needs CanDelete and a writable
    ''' row, and read-only mode disables every input.
    ''' </summary>
    Friend Overrides Sub UpdateUI()
        Try
            lnkDelete.Visible = Not IsNewRow
            lnkDelete.Enabled = (Not IsNewRow) And CanDelete And Not IsReadOnly
            txtChargeCode.Enabled = Not IsReadOnly
            cboChargeDescription.Enabled = Not IsReadOnly
            tfdecAdjustmentAmount.Enabled = Not IsReadOnly
            cboAdjustmentReason.Enabled = Not IsReadOnly
        Catch ex As Exception
        End Try
    End Sub

    Friend Overrides Sub PopulateMemberValues()
        Try
            ' Populating stays True while the fields are set, so
            ' cboChargeDescription_SelectedIndexChanged exits early and does not overwrite the
            ' loaded code.
            Populating = True
            With MemberDataRow
                txtChargeCode.Text = Nz(.Item("ChargeCode"))
                cboChargeDescription.Text = Nz(.Item("ChargeDescription"))
                ' The amount is read with 0 passed to Nz as the fallback, unlike the text columns.
                tfdecAdjustmentAmount.Value = Nz(.Item("AdjustmentAmount"), 0)
                cboAdjustmentReason.Text = Nz(.Item("AdjustmentReason"))
            End With
        Finally
            ' This runs in Finally, so the flag is cleared and the buttons refreshed even if
            ' reading a column throws.
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a typed charge code. It is checked first against the local charge table, then
    ''' through the remote ILookups.GetCharge call. Any failure sets e.Cancel, which keeps focus in
    ''' the box, and shows the message.
    ''' </summary>
    Private Sub txtChargeCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles txtChargeCode.Validating
        Dim drFilter() As DataRow
        Dim drNew As DataRow, drCharge As DataRow, dtCharges As DataTable
        Dim strChargeCode As String, strDescription As String, strChargeType As String
        Dim ctlCombo As ComboBox
        Dim listSortedView() As DataRow

        Try
            txtChargeCode.Text = Trim(txtChargeCode.Text)

            ' A blank code is allowed only on the new-row placeholder, where the description is
            ' cleared to match.
            If txtChargeCode.Text = "" Then
                If Not IsNewRow Then
                    Throw New Exception("Charge code is required.")
                End If

                txtChargeCode.Text = ""
                cboChargeDescription.Text = ""
            Else
                strChargeCode = txtChargeCode.Text
                ' Single quotes are doubled for the Select filter, so O'NEIL is matched as
                ' 'O''NEIL'.
                drFilter = GridPanel.LookupTables(0).Select("ChargeCode='" & Replace(strChargeCode, "'", "''") & "'")
                If drFilter.Length = 0 Then
                    dtCharges = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetCharge( _
                            pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strChargeCode).Tables(0)

                    If dtCharges.Rows.Count = 0 Then
                        Throw New Exception("Invalid charge code.")
                    Else
                        ' Only the first returned row is used. Its stored code replaces what was
                        ' typed.
                        strChargeCode = Nz(dtCharges.Rows(0).Item("ChargeCode"))
                        strDescription = Nz(dtCharges.Rows(0).Item("ChargeDescription"))
                        strChargeType = Nz(dtCharges.Rows(0).Item("ChargeType"))

                        ' The fetched charge is cached in lookup table 0 so later lookups and
                        ' UpdateDataRow can find it by ChargeID. AcceptChanges leaves the row
                        ' unchanged rather than added.
                        drNew = GridPanel.LookupTables(0).NewRow()
                        drNew.Item("ChargeID") = dtCharges.Rows(0).Item("ChargeID")
                        drNew.Item("ChargeCode") = strChargeCode
                        drNew.Item("ChargeDescription") = dtCharges.Rows(0).Item("ChargeDescription")
                        drNew.Item("ChargeType") = dtCharges.Rows(0).Item("ChargeType")
                        GridPanel.LookupTables(0).Rows.Add(drNew)
                        GridPanel.LookupTables(0).AcceptChanges()

                        ' The description list is rebuilt from the enlarged table, sorted by
                        ' description, so the new charge can be selected. No blank entry is added
                        ' here, unlike in InitializeControl.
                        ctlCombo = cboChargeDescription
                        With ctlCombo
                            .Items.Clear()
                            listSortedView = GridPanel.LookupTables(0).Select("", "ChargeDescription")
                            For Each drCharge In listSortedView
                                .Items.Add(New ComboItem(drCharge.Item("ChargeDescription"), drCharge.Item("ChargeID")))
                            Next
                        End With

                        ' The text is set after the rebuild so the combo can match the newly added
                        ' item.
                        cboChargeDescription.Text = strDescription
                        txtChargeCode.Text = strChargeCode
                    End If
                Else
                    strChargeCode = Nz(drFilter(0).Item("ChargeCode"))
                    strDescription = Nz(drFilter(0).Item("ChargeDescription"))

                    cboChargeDescription.Text = strDescription
                    txtChargeCode.Text = strChargeCode
                End If
            End If
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        Finally
            drFilter = Nothing
            drNew = Nothing
            drCharge = Nothing
            ' The remote result table is disposed once its values have been copied into the cached
            ' row.
            If Not dtCharges Is Nothing Then dtCharges.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Selecting a description writes the matching code into the code box. No selection, or the
    ''' blank item with ID 0, clears the code instead.
    ''' </summary>
    Private Sub cboChargeDescription_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles cboChargeDescription.SelectedIndexChanged
        Dim drFilter() As DataRow
        Dim intID As Integer

        Try
            If Populating Then Exit Sub
            If cboChargeDescription.SelectedItem Is Nothing Then
                intID = 0
            Else
                intID = CType(cboChargeDescription.SelectedItem, ComboItem).ID
            End If

            If intID = 0 Then
                txtChargeCode.Text = ""
            Else
                ' The charge is found by ChargeID, not by description text, so charges with
                ' duplicate descriptions still resolve to the chosen one.
                drFilter = GridPanel.LookupTables(0).Select("ChargeID = " & intID.ToString)
                If drFilter.Length = 0 Then
                    txtChargeCode.Text = ""
                Else
                    txtChargeCode.Text = Nz(drFilter(0).Item("ChargeCode"))
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drFilter = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Both combos start with a blank item whose ID is 0. Charges are sorted by description and
    ''' reasons by SortIndex, and each item pairs the display text with its ID.
    ''' </summary>
    Friend Overrides Sub InitializeControl()
        Dim dr As DataRow
        Dim ctlCombo As ComboBox
        Dim listSortedView() As DataRow
        Try
            ctlCombo = cboChargeDescription
            With ctlCombo
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))

                listSortedView = GridPanel.LookupTables(0).Select("", "ChargeDescription")
                For Each dr In listSortedView
                    .Items.Add(New ComboItem(dr("ChargeDescription"), dr("ChargeID")))
                Next
            End With

            ctlCombo = cboAdjustmentReason
            With ctlCombo
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))

                listSortedView = GridPanel.LookupTables(1).Select("", "SortIndex")
                For Each dr In listSortedView
                    .Items.Add(New ComboItem(dr("AdjustmentReason"), dr("AdjustmentReasonID")))
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Friend Overrides Sub UpdateDataRow()
        Dim drFilter() As DataRow
        Dim intLookupID As Integer
        Dim intReasonID As Integer

        Try
            ' If either combo has no selection, the exception is shown and assignment stops.
            ' Both selections are read before any field is written.
            intLookupID = CType(cboChargeDescription.SelectedItem, ComboItem).ID
            intReasonID = CType(cboAdjustmentReason.SelectedItem, ComboItem).ID
            ' A blank charge selection gives ID 0. That matches no row unless the table holds a
            ' ChargeID of 0, so it ends in the error below.
            drFilter = GridPanel.LookupTables(0).Select("ChargeID=" & intLookupID.ToString)
            If drFilter.Length = 0 Then
                Throw New Exception("Could not find selected charge code in underlying charge codes table.")
            End If

            With MemberDataRow
                ' Code, type and description are all taken from one lookup row, so they stay
                ' consistent even if the text boxes were edited.
                .Item("ChargeID") = drFilter(0).Item("ChargeID")
                .Item("ChargeCode") = drFilter(0).Item("ChargeCode")
                .Item("ChargeType") = drFilter(0).Item("ChargeType")
                .Item("ChargeDescription") = drFilter(0).Item("ChargeDescription")
                .Item("AdjustmentAmount") = tfdecAdjustmentAmount.Value
                .Item("AdjustmentReasonID") = intReasonID
                ' The ComboItem's Value holds the reason's display text, which is stored next to
                ' its ID.
                .Item("AdjustmentReason") = CType(cboAdjustmentReason.SelectedItem, ComboItem).Value
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The reason is required only for existing rows, so a new placeholder row can lose focus while
    ''' still empty.
    ''' </summary>
    Private Sub cboAdjustmentReason_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles cboAdjustmentReason.Validating
        Try
            If Not IsNewRow AndAlso _
                Trim(cboAdjustmentReason.Text) = "" Then Throw New Exception("Adjustment reason is required.")
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The same rule as the reason check: only existing rows must keep a non-blank description.
    ''' </summary>
    Private Sub cboChargeDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles cboChargeDescription.Validating
        Try
            If Not IsNewRow AndAlso _
                Trim(cboChargeDescription.Text) = "" Then Throw New Exception("Charge description is required.")
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
