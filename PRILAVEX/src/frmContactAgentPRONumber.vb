' Edits one PRO number block for a carrier contact, plus an optional list of per-terminal ranges,
' through the BridaLin.IContacts service. Setting ContactAgentPRONumberID loads a saved block, or
' sets up defaults when it is 0. The ContactID setter resolves and shows the carrier, and lnkOk
' saves the block and closes the dialog. Terminal rows are edited in place with the Add/Save and
' Delete/Cancel links, driven by mbTerminalModified and mbNewTerminal, and they can only be saved
' once the block has an ID. Populating stops change tracking during fills, and UpdateUI recomputes
' every enabled state and caption after each action.
Option Compare Text

Public Class frmContactAgentPRONumber
    Inherits PRILAVEX.frmTFBase

#Region "Class Variables and Declares"
    ''' <summary>
    ''' ID of the block being edited; 0 means it is not saved yet, and lnkAdd then refuses any
    ''' terminal work.
    ''' </summary>
    Private mintContactAgentPRONumberID As Integer
    ''' <summary>
    ''' Given by the constructor and sent with the save; when nonzero, UpdateUI locks the carrier
    ''' code box and its lookup link.
    ''' </summary>
    Private mintContactAgentAccountID As Integer
    ''' <summary>
    ''' 0 means no carrier is chosen, and lnkOk refuses to save in that case.
    ''' </summary>
    Private mintAgentContactID As Integer  ' references contact acting as a Carrier
    ''' <summary>
    ''' Owning contact; it is replaced by the value in the loaded row when an existing block is
    ''' opened.
    ''' </summary>
    Private mintContactID As Integer

    ''' <summary>
    ''' Set only by typing outside Populating and cleared on Enter and after Leave, so the Leave
    ''' lookup runs only when the user typed during that visit.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Same visit-scoped pattern as mbAgentCodeModified, used to decide whether Leave offers to
    ''' copy Start PRO into Next PRO.
    ''' </summary>
    Private mbStartPROModified As Boolean
    ''' <summary>
    ''' A terminal edit is pending: Add reads Save, Delete reads Cancel, and the terminal list is
    ''' locked until it is saved or cancelled.
    ''' </summary>
    Private mbTerminalModified As Boolean
    ''' <summary>
    ''' The pending terminal edit is a new row, so it is saved with terminal ID 0 instead of the
    ''' selected item's Tag.
    ''' </summary>
    Private mbNewTerminal As Boolean
    ''' <summary>
    ''' Height used when IsByTerminal is unchecked; EXPANDEDSCREENHEIGHT is used when it is checked.
    ''' </summary>
    Private Const NORMALSCREENHEIGHT = 176
    Private Const EXPANDEDSCREENHEIGHT = 443
#End Region

#Region "Constructors and Properties"
    ''' <summary>
    ''' Only stores the IDs and sets up the form; no record is loaded until ContactAgentPRONumberID
    ''' is set.
    ''' </summary>
    Public Sub New(ByVal intContactID As Integer, ByVal intAgentContactID As Integer, ByVal intContactAgentAccountID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mintContactID = intContactID
        mintAgentContactID = intAgentContactID
        mintContactAgentAccountID = intContactAgentAccountID

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
        CenterToParent()
    End Sub

    ''' <summary>
    ''' Setting 0 clears the form and re-resolves the constructor's carrier; a nonzero value fetches
    ''' that block and fills every control and the terminal list.
    ''' </summary>
    Public Property ContactAgentPRONumberID() As Integer
        Get
            Return mintContactAgentPRONumberID
        End Get
        Set(ByVal Value As Integer)
            Dim objData As DataSet

            Try
                ' Reset in Finally, so even a failed load turns change tracking back on.
                Populating = True  ' disable change detection
                If Value = 0 Then
                    ' set defaults
                    mintContactAgentPRONumberID = 0
                    ClearFields(Me)
                    ' Goes through the ContactID setter, which looks the carrier up again and
                    ' fills its code and name.
                    ContactID = mintAgentContactID  ' load defaults

                    ' Set to mod here so that it is not set by AgentContactID anymore
                    Modified = True
                Else
                    objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactAgentPRONumbers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, 0)
                    ' Zero rows and more than one row are both rejected; the Catch shows the
                    ' message, and mintContactAgentPRONumberID keeps its previous value.
                    If objData.Tables(0).Rows.Count <> 1 Then Throw New Exception("Could not find record in database.")

                    With objData.Tables(0).Rows(0)
                        mintContactAgentPRONumberID = Value
                        mintAgentContactID = Nz(.Item("AgentContactID"), 0)
                        mintContactID = Nz(.Item("ContactID"), 0)

                        Me.txtAgentContactCode.Text = .Item("AgentContactCode").ToString()
                        Me.txtAgentContactName.Text = .Item("AgentContactName").ToString()
                        Me.txtStartPRONumber.Text = .Item("StartPRONumber").ToString()
                        Me.tfdatIssuedDate.IntValue = Nz(.Item("IssuedDateInt"), Nothing)
                        Me.txtNextPRONumber.Text = .Item("NextPRONumber").ToString()
                        Me.txtMaxPRONumber.Text = .Item("MaxPRONumber").ToString()
                        Me.chkRequiresTerminalPrefix.Checked = Nz(.Item("RequiresTerminalPrefix"), False)
                        Me.txtCharacterAfterPrefix.Text = .Item("CharacterAfterPrefix").ToString()
                        Me.chkRequiresCheckDigit.Checked = Nz(.Item("RequiresCheckDigit"), False)
                        Me.chkIsByTerminal.Checked = Nz(.Item("IsByTerminal"), False)
                        ' Terminal rows come from a second table in the same DataSet, keyed by
                        ' ContactAgentPRONumberTerminalID.
                        Me.tflvwTerminals.SetDataTable(objData.Tables("ContactAgentPRONumberTerminals"), {"ContactAgentPRONumberTerminalID"})
                        Modified = False
                    End With
                End If
                ' Height is set here because chkIsByTerminal_CheckedChanged ignores changes made
                ' while Populating is true.
                If chkIsByTerminal.Checked Then
                    Me.Height = EXPANDEDSCREENHEIGHT
                Else
                    Me.Height = NORMALSCREENHEIGHT
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If objData IsNot Nothing Then objData.Dispose()
                ' Any pending terminal edit is dropped on every load, whether it succeeded or not,
                ' so UpdateUI shows Add and Delete again.
                mbTerminalModified = False
                mbNewTerminal = False
                Populating = False
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A nonzero ID is looked up first, and if no row is found the user is told and the ID is
    ''' treated as 0. The result is stored in mintAgentContactID, and the code and name boxes are
    ''' filled from the row or blanked. Setting 0 blanks both boxes without calling the service.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim objData As DataTable
            Try
                Cursor.Current = Cursors.WaitCursor
                If Value <> 0 Then
                    objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If objData.Rows.Count = 0 Then
                        MsgBox("Carrier not found.", , pstrMsgBoxTitle)
                        ' Resetting Value sends the code below down the blanking branch instead of
                        ' reading row 0 of an empty table.
                        Value = 0
                    End If
                End If

                mintAgentContactID = Value
                If mintAgentContactID = 0 Then
                    txtAgentContactCode.Text = ""
                    txtAgentContactName.Text = ""
                Else
                    txtAgentContactCode.Text = Nz(objData.Rows(0).Item("ContactCode"))
                    txtAgentContactName.Text = Nz(objData.Rows(0).Item("ContactName"))
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If objData IsNot Nothing Then objData.Dispose()
                ' Set in Finally, so every carrier change, including a failed lookup, enables OK
                ' and turns Close into Cancel.
                Me.Modified = True
                UpdateUI()
                Cursor.Current = Cursors.Default
            End Try
        End Set
    End Property
#End Region

#Region "User Interface Functions and UI-related Events"
    ''' <summary>
    ''' Fetches the whole block again but uses only its terminals table. PickTerminal then syncs the
    ''' edit boxes with the current selection and clears the pending-edit flags. It is called after
    ''' each terminal save or delete.
    ''' </summary>
    Private Sub RefreshTerminals()
        Dim objData As DataSet
        Try
            mbNewTerminal = False
            mbTerminalModified = False
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactAgentPRONumbers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactAgentPRONumberID, 0)
            ' Columns are rebuilt before the list is bound again.
            SetupColumnHeaders()
            tflvwTerminals.SetDataTable(objData.Tables("ContactAgentPRONumberTerminals"), {"ContactAgentPRONumberTerminalID"})
            PickTerminal()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objData IsNot Nothing Then objData.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The three terminal edit boxes are moved into Panel1; adding a control to another container's
    ''' Controls takes it out of its previous parent.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            SetupColumnHeaders()
            Me.Panel1.Controls.Add(Me.txtTerminalMaxPRO)
            Me.Panel1.Controls.Add(Me.txtTerminalNextPRO)
            Me.Panel1.Controls.Add(Me.txtTerminalCode)
        Catch ex As Exception
            ' Errors go on to the constructor and so to whoever creates the form.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The field names here are the same ones PickTerminal reads from the selected row.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwTerminals
            .TFClear()
            .TFAddColumn("TerminalCode", "Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("NextPRONumber", "Next PRO", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("MaxPRONumber", "Max PRO", 100, HorizontalAlignment.Left, "")
        End With
    End Sub

    ''' <summary>
    ''' Cancel as the DialogResult closes the modal dialog without saving.
    ''' </summary>
    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Modified = False  ' to skip prompt to save changes
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' All states are derived fresh on each call from Modified, the two terminal flags, the
    ''' selection count and the account ID. For example, while a terminal edit is pending the list
    ''' is disabled so the selection cannot move, and Delete, now captioned Cancel, stays enabled
    ''' even with nothing selected.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lnkOk.Enabled = Me.Modified
        lnkClose.Text = IIf(Me.Modified, "Cancel", "Close")
        txtCharacterAfterPrefix.Enabled = chkRequiresTerminalPrefix.Checked

        lnkAdd.Text = IIf(mbTerminalModified, "Save", "Add")
        lnkDelete.Text = IIf(mbTerminalModified, "Cancel", "Delete")
        lnkDelete.Enabled = (mbTerminalModified Or (tflvwTerminals.SelectedItems.Count = 1))
        tflvwTerminals.Enabled = Not mbTerminalModified
        ' The terminal boxes can be edited with exactly one row selected or while adding a new
        ' row; with no selection and no new row they are locked.
        txtTerminalCode.Enabled = (tflvwTerminals.SelectedItems.Count = 1 Or mbNewTerminal)
        txtTerminalNextPRO.Enabled = (tflvwTerminals.SelectedItems.Count = 1 Or mbNewTerminal)
        txtTerminalMaxPRO.Enabled = (tflvwTerminals.SelectedItems.Count = 1 Or mbNewTerminal)

        ' A block opened under an agent account keeps its carrier fixed.
        txtAgentContactCode.Enabled = mintContactAgentAccountID = 0
        lnkAgentCode.Enabled = mintContactAgentAccountID = 0
        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Validation or service errors are shown and leave the dialog open with its edits intact; only
    ''' a successful save closes it with OK.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objContacts As BridaLin.IContacts

        Try
            If mintAgentContactID = 0 Then
                Throw New Exception("Please specify a carrier.")
            End If

            Dim lngDate As Integer
            If tfdatIssuedDate.IntValue Is Nothing Then
                ' -1 is sent when no issued date was entered.
                lngDate = -1
            Else
                lngDate = CInt(tfdatIssuedDate.IntValue)
            End If

            objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            ' The ID returned by the save replaces the field, so a new record now carries its
            ' assigned ID.
            mintContactAgentPRONumberID = objContacts.SaveContactAgentPRONumber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactAgentPRONumberID, mintContactID, mintAgentContactID, txtStartPRONumber.Text, lngDate, txtNextPRONumber.Text.Trim, txtMaxPRONumber.Text.Trim, chkRequiresTerminalPrefix.Checked, txtCharacterAfterPrefix.Text.Trim, chkRequiresCheckDigit.Checked, chkIsByTerminal.Checked, mintContactAgentAccountID, pobjUser.UserName)
            Me.Modified = False  ' to skip prompt to save changes
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search modally, passing this form as ReturnForm, and runs UpdateUI
    ''' afterwards to reflect any change to the form's state.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAgentCode.LinkClicked
        Dim frmContacts As frmContactSearch
        Try
            frmContacts = New frmContactSearch
            frmContacts.ReturnForm = Me
            frmContacts.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmContacts IsNot Nothing Then frmContacts.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub txtAgentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.TextChanged
        ' The flag is set only for user typing, not for text filled in by the code.
        If Not Populating Then mbAgentCodeModified = True
    End Sub

    Private Sub txtAgentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Enter
        mbAgentCodeModified = False
    End Sub

    ''' <summary>
    ''' A blank code clears the carrier through ContactID. Otherwise the code is looked up using
    ''' SearchContextSubscriberID rather than SubscriberID, and a match is passed to ContactID,
    ''' which fetches the contact again by ID and fills the name.
    ''' </summary>
    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Leave
        Dim objContacts As DataTable

        Try
            If mbAgentCodeModified Then
                If Trim(Me.txtAgentContactCode.Text) = "" Then
                    ContactID = 0
                Else
                    objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Me.txtAgentContactCode.Text).Tables(0)
                    If objContacts.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        Me.txtAgentContactCode.Text = ""
                        Me.txtAgentContactName.Text = ""
                        ' Cleared directly instead of through ContactID, so this path does not set
                        ' Modified.
                        mintAgentContactID = 0
                        Me.txtAgentContactCode.Focus()
                    Else
                        ContactID = objContacts.Rows(0).Item("ContactID")
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Cleared here because the ContactID setter rewrites the code box, and its TextChanged
            ' would otherwise leave the flag set.
            mbAgentCodeModified = False
            If objContacts IsNot Nothing Then objContacts.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only user clicks resize the form here; the ContactAgentPRONumberID setter sizes it after a
    ''' load.
    ''' </summary>
    Private Sub chkIsByTerminal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsByTerminal.CheckedChanged
        If Not Populating Then
            If chkIsByTerminal.Checked Then
                Me.Height = EXPANDEDSCREENHEIGHT
            Else
                Me.Height = NORMALSCREENHEIGHT
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts as Save when a terminal edit is pending and as Add otherwise; both paths need a saved
    ''' block ID. Add clears the boxes for a new row and Save sends them to the service.
    ''' RefreshTerminals then reloads the list and resets both flags.
    ''' </summary>
    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim intTerminalID As Integer
        Try
            If mbTerminalModified Then
                If mintContactAgentPRONumberID = 0 Then
                    Throw New Exception("Please click 'Ok' to save the pro number block record and then return to this screen to edit terminal-specific information.")
                Else
                    If mbNewTerminal Then
                        intTerminalID = 0
                    Else
                        ' Tag holds the terminal ID. Exactly one item is selected here because,
                        ' for an existing row, the boxes are editable only with one selection and
                        ' the list is locked during the edit.
                        intTerminalID = tflvwTerminals.SelectedItems.Item(0).Tag
                    End If
                    CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).SaveContactAgentPRONumberTerminal(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intTerminalID, mintContactAgentPRONumberID, txtTerminalCode.Text, txtTerminalNextPRO.Text, txtTerminalMaxPRO.Text, pobjUser.UserName)
                    RefreshTerminals()
                End If
            Else
                If mintContactAgentPRONumberID = 0 Then
                    Throw New Exception("Please click 'Ok' to save the pro number block record and then return to this screen to edit terminal-specific information.")
                Else
                    mbNewTerminal = True
                    mbTerminalModified = True
                    ' Populating is false while these boxes are cleared, so TextChanged fires and
                    ' keeps mbTerminalModified true.
                    Me.txtTerminalCode.Text = ""
                    Me.txtTerminalNextPRO.Text = ""
                    Me.txtTerminalMaxPRO.Text = ""
                    Me.txtTerminalCode.Focus()
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Private Sub tflvwTerminals_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwTerminals.SelectedIndexChanged
        PickTerminal()
    End Sub

    ''' <summary>
    ''' Copies the selected row into the terminal boxes, or blanks them when the selection is not
    ''' exactly one. It saves and restores Populating rather than forcing it back to false, so a
    ''' call made during a load does not turn change tracking on early. Clearing both flags in
    ''' Finally discards any pending edit, which is how Cancel works.
    ''' </summary>
    Private Sub PickTerminal()
        Dim objRow As DataRow
        Dim bPriorPopulatingState As Boolean

        Try
            bPriorPopulatingState = Populating
            Populating = True

            If Me.tflvwTerminals.SelectedItems.Count = 1 Then
                objRow = tflvwTerminals.GetItem(tflvwTerminals.SelectedItems.Item(0).Tag)
                Me.txtTerminalCode.Text = objRow.Item("TerminalCode").ToString
                Me.txtTerminalNextPRO.Text = objRow.Item("NextPRONumber").ToString
                Me.txtTerminalMaxPRO.Text = objRow.Item("MaxPRONumber").ToString
            Else
                Me.txtTerminalCode.Text = ""
                Me.txtTerminalNextPRO.Text = ""
                Me.txtTerminalMaxPRO.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbTerminalModified = False
            mbNewTerminal = False
            Populating = bPriorPopulatingState
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim intID As Integer
        Try
            If mbTerminalModified Then
                ' Cancel path: reloading the selected row throws away the unsaved values.
                PickTerminal()
            Else
                intID = tflvwTerminals.SelectedItems.Item(0).Tag
                ' No is the default button; Exit Sub inside Try still runs the Finally block, so
                ' UpdateUI runs.
                If MsgBox("Are you sure you want to delete this PRO number block?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                ' The service reports the result as a Boolean; False becomes an exception that the
                ' Catch shows.
                If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).DeleteContactAgentPRONumberTerminal(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID, pobjUser.UserName) Then
                    RefreshTerminals()
                Else
                    Throw New Exception("Delete failed.")
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' A change to any of the three terminal boxes counts as a pending edit and switches the links
    ''' at once.
    ''' </summary>
    Private Sub TerminalTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminalCode.TextChanged, txtTerminalNextPRO.TextChanged, txtTerminalMaxPRO.TextChanged
        If Not Populating Then
            mbTerminalModified = True
            UpdateUI()
        End If
    End Sub

    Private Sub txtStartPRONumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartPRONumber.TextChanged
        If Not Populating Then mbStartPROModified = True
    End Sub

    Private Sub txtStartPRONumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartPRONumber.Enter
        mbStartPROModified = False
    End Sub

    ''' <summary>
    ''' Offers to copy Start into Next only if the user typed during this visit. The flag is cleared
    ''' only on Yes, and on No the next Enter clears it.
    ''' </summary>
    Private Sub txtStartPRONumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartPRONumber.Leave
        Try
            If mbStartPROModified Then
                If MsgBox("Set Next PRO to Start PRO value?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    txtNextPRONumber.Text = txtStartPRONumber.Text
                    mbStartPROModified = False
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub
#End Region

End Class
