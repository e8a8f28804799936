' A contact person search dialog. On construction it fills the equipment type, service mode,
' distribution list and contact group combos from remote BridaLin services. The Find link sends
' the entered criteria to FindContactPersons and shows the result rows in the list view. The Ok
' link walks the checked rows, works out a delivery method for each one, and hands it to either
' the ReturnControl or ReturnForm through AddRecipient. The Populating flag keeps the scope option
' handlers from reloading contact groups while fields are being filled or cleared, and Option
' Compare Text makes string comparisons such as the Select Case in SetContactType
' case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class frmContactPersonSearch

    ''' <summary>
    ''' Set on the first activation so that focus is moved to txtCode only once, not every time the
    ''' form is reactivated.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' When set, Ok adds recipients to this control (cast to ctlTFBidRecipients); when Nothing,
    ''' ReturnForm receives them instead.
    ''' </summary>
    Private mobjReturnControl As Control

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Write-only; it must be assigned before Ok is clicked for the control path in
    ''' lnkOk_LinkClicked to be taken.
    ''' </summary>
    Public WriteOnly Property ReturnControl() As Control
        Set(ByVal Value As Control)
            mobjReturnControl = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Runs once from the constructor after InitializeComponent. Any exception is shown, and the
    ''' Finally block still clears Populating and Modified and refreshes the UI, so the form opens
    ''' in a consistent state even if a lookup fails.
    ''' </summary>
    Private Sub InitializeForm()
        Dim drow As DataRow
        Dim dt As DataTable

        Try

            TFInitializeForm()

            'Set column headers. Ok to do this here now since the layout will never change
            SetupColumnHeaders()
            mbActivated = False
            ' Held True while the combos load so the scope option handlers do not reload contact
            ' groups in the middle of initialisation.
            Populating = True

            'Populate Equipment Types combo
            With cboEquipmentType
                dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment) _
                    .GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

                .Items.Clear()
                ' The blank first entry has ID 0, which is what Find sends when no equipment type
                ' is chosen.
                .Items.Add(New basStringUtils.ComboItem("", 0, ""))
                For Each drow In dt.Rows
                    .Items.Add(New basStringUtils.ComboItem(CType(drow("EquipmentTypeDescription"), String), CType(drow("EquipmentTypeID"), Integer)))
                Next
                .SelectedIndex = 0
            End With

            'Populate service modes combo
            With DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
                ' Blank entry with ID 0, so leaving service mode empty sends 0 to the search.
                cboServiceMode.Items.Add(New basStringUtils.ComboItem("", 0))
                dt = .GetServiceModes(pRequestSettings).Tables(0)
                For Each drow In dt.Rows
                    cboServiceMode.Items.Add(New basStringUtils.ComboItem(CType(drow("ServiceModeDescription"), String), CType(drow("ServiceModeID"), Integer)))
                Next
                cboServiceMode.SelectedIndex = 0
            End With

            'Populate DistributionList combo
            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts) _
                .FindDistributionLists(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", "", pobjUser.UserName).Tables(0)
            With cboDistributionList
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))
                For Each drow In dt.Rows
                    .Items.Add(New basStringUtils.ComboItem(Nz(drow("DistributionListName")), CType(drow("DistributionListID"), Integer)))
                Next
            End With
            cboDistributionList.SelectedIndex = 0

            ' Contact groups depend on the company/subscriber scope option, so they are loaded by
            ' the same routine the scope handler calls.
            PopulateContactGroups()


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dt IsNot Nothing Then dt.Dispose()
            drow = Nothing
            Populating = False
            ' Cleared so UpdateUI does not make Find the AcceptButton until the user has edited
            ' something.
            Modified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list view and adds the six columns again. The first argument of each call matches
    ''' a column name that lnkOk reads from the result rows. It is called both here and before every
    ''' search is bound, so each result set starts from a fresh column layout.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        Dim lvw As ctlTFListview = Me.tflvwContactPersons

        lvw.TFClear()

        lvw.TFAddColumn("ContactCode", "Code", 70, HorizontalAlignment.Left, "")
        lvw.TFAddColumn("ContactName", "Name", 120, HorizontalAlignment.Left, "")
        lvw.TFAddColumn("ContactPersonName", "Person Name", 100, HorizontalAlignment.Left, "")
        lvw.TFAddColumn("ContactPersonEmail", "Email", 100, HorizontalAlignment.Left, "")
        lvw.TFAddColumn("ContactPersonPhone", "Phone", 100, HorizontalAlignment.Left, "")
        lvw.TFAddColumn("ContactPersonFax", "Fax", 100, HorizontalAlignment.Left, "")

    End Sub

    ''' <summary>
    ''' Check boxes are needed for selection to work, because Ok processes only checked items.
    ''' </summary>
    Public Sub ShowCheckBoxes(ByVal bShow As Boolean)
        tflvwContactPersons.CheckBoxes = bShow
    End Sub

    ''' <summary>
    ''' Lets a caller preset the contact type filters. A strType that matches no case is ignored,
    ''' and matching ignores case because of Option Compare Text.
    ''' </summary>
    Public Sub SetContactType(ByVal strType As String, ByVal bChecked As Boolean)
        Select Case strType
            Case "Shipper"
                chkIsShipper.Checked = bChecked
            Case "Consignee"
                chkIsConsignee.Checked = bChecked
            Case "BillTo"
                chkIsBillTo.Checked = bChecked
            Case "Agent"
                chkIsAgent.Checked = bChecked
            Case "Airline"
                chkIsAirline.Checked = bChecked
            Case "BillAs"
                chkIsBillAs.Checked = bChecked
        End Select

    End Sub


#Region " Form Event Handlers "


    Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dt As DataTable

        Try
            Dim iGroupID As Integer
            ' With no contact group selected, 0 is sent as the group ID.
            If cboContactGroup.SelectedItem Is Nothing Then
                iGroupID = 0
            Else
                iGroupID = DirectCast(cboContactGroup.SelectedItem, basStringUtils.ComboItem).ID
            End If

            Dim iEquipmentTypeID As Integer
            If cboEquipmentType.Enabled = True Then
                ' IIf evaluates both branches, so SelectedItem is cast even when Agent is
                ' unchecked. Because UpdateUI enables this combo only when Agent is checked and
                ' the subscriber scope is chosen, a search with Agent checked and company scope
                ' sends 0 here.
                iEquipmentTypeID = CType(IIf(chkIsAgent.Checked, DirectCast(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID, 0), Integer)
            Else
                iEquipmentTypeID = 0
            End If

            Dim iServiceMode As Integer
            If cboServiceMode.Enabled = True Then

                iServiceMode = CType(IIf(chkIsAgent.Checked, DirectCast(cboServiceMode.SelectedItem, basStringUtils.ComboItem).ID, 0), Integer)
            Else
                iServiceMode = 0
            End If


            Dim iDistributionListID As Integer
            If cboDistributionList.Enabled = True Then
                ' UpdateUI never disables this combo, so normally the selected list's ID is sent,
                ' with 0 for the blank entry.
                iDistributionListID = DirectCast(cboDistributionList.SelectedItem, basStringUtils.ComboItem).ID
            Else
                iDistributionListID = 0
            End If

            ' The search passes SubscriberID only for the subscriber scope and 0 otherwise. Each
            ' type check box counts as True only when fully Checked, so an Indeterminate box is
            ' sent as False. The service description is sent only while its text box is enabled,
            ' which means only when Agent is checked.
            Cursor.Current = Cursors.WaitCursor

            'Now, perform the search!
            dt = (DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts) _
                .FindContactPersons(pRequestSettings, pobjUser.CompanyID, CInt(IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0)),
                                    Trim(txtCode.Text), Trim(txtName.Text), Trim(txtCity.Text), Trim(txtState.Text), CBool(IIf(chkIsShipper.CheckState = System.Windows.Forms.CheckState.Checked, True, False)),
                                    CBool(IIf(chkIsConsignee.CheckState = System.Windows.Forms.CheckState.Checked, True, False)), CBool(IIf(chkIsBillTo.CheckState = System.Windows.Forms.CheckState.Checked, True, False)),
                                    CBool(IIf(chkIsAgent.CheckState = System.Windows.Forms.CheckState.Checked, True, False)), CBool(IIf(chkIsAirline.CheckState = System.Windows.Forms.CheckState.Checked, True, False)),
                                    CBool(IIf(chkIsBillAs.CheckState = System.Windows.Forms.CheckState.Checked, True, False)), True, iEquipmentTypeID, iServiceMode, CStr(IIf(txtServiceDescription.Enabled, txtServiceDescription.Text.Trim, "")),
                                    iDistributionListID, txtContactPersonName.Text.Trim, iGroupID).Tables(0))

            With tflvwContactPersons
                ' Rebuilding the headers clears the previous results before the new table is
                ' bound.
                SetupColumnHeaders()
                ' Rows are keyed by ContactPersonID, and lnkOk later looks each checked row up by
                ' its item Tag through GetItem.
                .SetDataTable(dt, "ContactPersonID")
                If .Items.Count > 0 Then
                    .Items(0).Selected = True  'select the 1st one
                    ' Clearing Modified after results arrive makes UpdateUI remove Find as the
                    ' AcceptButton, so pressing Enter does not rerun the search.
                    Modified = False
                    .Focus()
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dt IsNot Nothing Then dt.Dispose()
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Enter triggers Find only while there are edits. Ok and Cancel are shown only when the form
    ''' is not an MDI child, which is when it acts as a dialog. Any error is swallowed so a UI
    ''' refresh never interrupts the caller.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            AcceptButton = CType(IIf(Modified, lnkFind, Nothing), IButtonControl)
            lnkCancel.Visible = (Me.MdiParent Is Nothing)
            lnkOk.Visible = (Me.MdiParent Is Nothing)
            cboEquipmentType.Enabled = (chkIsAgent.Checked And optSearchInSubscriber.Checked)
            cboServiceMode.Enabled = chkIsAgent.Checked
            txtServiceDescription.Enabled = chkIsAgent.Checked
            MyBase.UpdateUI()
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

    ''' <summary>
    ''' Layout changes are applied only when the resize width or height is not below MinimumSize. As
    ''' an example, with a client width of 600 and fraMain.Left of 8, fraMain becomes 584 wide, and
    ''' the list view and panel are inset inside it by their own Left offsets.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        Try

            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = ClientRectangle.Width - fraMain.Left * 2
                panMain.Width = fraMain.Width - panMain.Left * 2
                tflvwContactPersons.Width = fraMain.Width - tflvwContactPersons.Left * 2

                lnkFind.Left = panMain.Left + panMain.Width - lnkFind.Width - 8
                lnkCancel.Left = lnkFind.Left
                If lnkOk.Visible = True Then
                    lnkOk.Left = fraMain.Left + fraMain.Width - lnkOk.Width - 10
                End If
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                If lnkOk.Visible = True Then
                    lnkOk.Top = ClientRectangle.Height - lnkOk.Height - 5
                    ' This leaves room for lnkOk under the frame. With a client height of 400,
                    ' fraMain.Top of 10 and lnkOk.Height of 20, the frame becomes 400 - 10 - 20 -
                    ' 5 - 8 = 357 high.
                    fraMain.Height = ClientRectangle.Height - fraMain.Top - lnkOk.Height - 5 - 8
                Else
                    fraMain.Height = ClientRectangle.Height - fraMain.Top - 8
                End If
                tflvwContactPersons.Height = fraMain.Height - 8 - tflvwContactPersons.Top
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recipients are added one checked item at a time. If the user cancels the message for a later
    ''' item, recipients already added for earlier items stay with the target.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        'User chooses Ok, update the return grid with the checked items

        Dim drow As DataRow
        Try

            For i As Integer = 0 To tflvwContactPersons.CheckedItems.Count - 1

                drow = tflvwContactPersons.GetItem(CStr(tflvwContactPersons.CheckedItems(i).Tag))
                Dim iContactID As Integer = CInt(drow("ContactID"))
                Dim strContactCode As String = CStr(drow("ContactCode"))
                Dim strContactPersonName As String = CStr(drow("ContactPersonName"))
                ' The delivery method is derived from the row's email, fax and phone values. An
                ' empty result means no method could be determined.
                Dim strDeliveryMethod As String = BridaLin.ClientObjects.clsDataFunctions.GetContactPersonDeliveryMethod(Nz(drow("ContactPersonEmail")), Nz(drow("ContactPersonFax")), Nz(drow("ContactPersonPhone")))

                If strDeliveryMethod = "" Then
                    If MsgBox("Could not determine delivery type for " & Nz(drow("ContactPersonName")) & ".", MsgBoxStyle.OkCancel, pstrMsgBoxTitle) _
                                        = MsgBoxResult.Cancel Then
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Exit Sub
                    End If
                    ' Continue: If deliver method can't be determined, that's OK. This may need to be revisited to ask for it at the head of the recipient collection.
                End If

                'Either show the form and ReturnControl or ReturnForm could be set
                If Not mobjReturnControl Is Nothing Then
                    CType(mobjReturnControl, ctlTFBidRecipients).AddRecipient(strDeliveryMethod, iContactID, 0, "", strContactCode, strContactPersonName, Nz(drow("ContactPersonEmail")), Nz(drow("ContactPersonFax")), Nz(drow("ContactPersonPhone")))
                Else
                    ' This is a late-bound call: ReturnForm must expose a matching AddRecipient at
                    ' run time, otherwise the exception is shown through ShowErrorMsg.
                    CObj(ReturnForm).AddRecipient(strDeliveryMethod, iContactID, 0, "", strContactCode, strContactPersonName, Nz(drow("ContactPersonEmail")), Nz(drow("ContactPersonFax")), Nz(drow("ContactPersonPhone")))
                End If
            Next

            ' Setting DialogResult closes the form when it was shown modally and passes OK back to
            ' the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Modified is cleared before the base class handles closing, so the base class sees no
        ' pending edits.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Activate()

        ' Only the first activation moves focus to the code field; later activations leave focus
        ' where the user left it.
        If Not mbActivated Then
            mbActivated = True
            txtCode.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Groups are fetched for the current subscriber when that scope is chosen, and with subscriber
    ''' 0 for company scope. The list always begins with a blank entry with ID 0.
    ''' </summary>
    Private Sub PopulateContactGroups()

        Dim dt As DataTable
        Dim drow As DataRow

        Try

            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts) _
                .GetContactGroups(pRequestSettings, pobjUser.CompanyID, CInt(IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0))).Tables(0)

            With cboContactGroup
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))
                For Each drow In dt.Rows
                    .Items.Add(New basStringUtils.ComboItem(Nz(drow("ContactGroupName")), CType(drow("ContactGroupID"), Integer)))
                Next

                .SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dt IsNot Nothing Then dt.Dispose()
            drow = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' ClearFields resets every input in panMain, which would also reset the scope options. The
    ''' saved scope is therefore restored afterwards, and Populating stops that restore from
    ''' reloading groups that are still valid.
    ''' </summary>
    Private Sub lnkClearSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearSearch.LinkClicked

        Try
            Populating = True

            Dim bSearchInCompany As Boolean = optSearchInCompany.Checked
            ClearFields(Me.panMain)
            If bSearchInCompany Then
                optSearchInCompany.Checked = True
            Else
                optSearchInSubscriber.Checked = True
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
        End Try

    End Sub

    ''' <summary>
    ''' Both options are handled here. Switching scope raises CheckedChanged on each of them, so the
    ''' groups are reloaded twice per change unless Populating is set.
    ''' </summary>
    Private Sub optSearchIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSearchInCompany.CheckedChanged, optSearchInSubscriber.CheckedChanged
        'User can search in either company or their subscriber. This affects for which
        '   ContactGroups are shown to search for a contact person
        If Not Populating Then
            PopulateContactGroups()
        End If
    End Sub


#End Region


End Class
