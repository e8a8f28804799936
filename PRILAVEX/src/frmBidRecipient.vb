' A dialog for editing one bid recipient DataRow, which is shared with the caller and changed in
' place. The caller binds the row with SetBidRecipientRow, which fills the boxes, looks up the
' contact's connector and services, and selects the stored delivery method and service. Choosing a
' contact, either by typing a code that txtCode_Leave resolves or by setting ContactID, fetches
' that contact, copies its details into the boxes and the row at once, and rebuilds the service
' list. OK checks the input according to the delivery method, writes the boxes, service and method
' back to the row, and closes with DialogResult OK. The inherited Populating flag keeps change
' tracking off while code fills the controls.
Option Compare Text

Imports System.Data.SqlClient
Imports BridaLin
Imports BridaLin.ClientObjects
Imports PRILAVEX.basMain
Imports PRILAVEX.basStringUtils
Imports PRILAVEX.basErrorHandler

Public Class frmBidRecipient
    Inherits PRILAVEX.frmTFBase

#Region "Member Variables"
    ''' <summary>
    ''' The caller's bid recipient row, edited in place. It is Nothing until SetBidRecipientRow
    ''' runs; until then ContactID reads 0 and UpdateUI disables cboService.
    ''' </summary>
    Private mobjDRBidRecipient As DataRow
    ''' <summary>
    ''' True only when txtCode has been typed in since it gained focus; txtCode_Leave looks the code
    ''' up only when this is set.
    ''' </summary>
    Private mbCodeModified As Boolean
    ''' <summary>
    ''' This is set by the ContactID setter and by SetBidRecipientRow, and OK
    ''' reads it for CONNECT!.
    ''' </summary>
    Private mstrTFConnector As String
    ''' <summary>
    ''' Chooses the column family that every method reads and writes: True uses the Recipient*
    ''' columns, False the Agent* columns (AgentContactCode, AgentContactPersonName and so on).
    ''' </summary>
    Private mbIsDistributionList As Boolean
#End Region

#Region "Properties"
    ''' <summary>
    ''' The getter reads the ID straight from the row, so it reflects whatever the setter or OK last
    ''' stored; a null column reads as 0.
    ''' </summary>
    Public Property ContactID() As Integer
        Get
            If mobjDRBidRecipient Is Nothing Then
                Return 0
            Else
                If mbIsDistributionList Then
                    Return Nz(mobjDRBidRecipient("RecipientContactID"), 0)
                Else
                    Return Nz(mobjDRBidRecipient("AgentContactID"), 0)
                End If
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim objDT As DataTable
            Dim objDTServices As DataTable
            Dim objDR As DataRow
            Dim bPopulating As Boolean
            Try
                Dim objContacts As IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' Both the contact and its services are fetched by ID before any state changes. If
                ' either call throws, no row update happens, but the Finally still restores
                ' Populating and refreshes the UI.
                objDT = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                objDTServices = objContacts.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                ' Saves the caller's Populating value, so a set made during a fill does not mark
                ' the form modified and leaves Populating as it found it.
                bPopulating = Populating
                Populating = True
                If mbIsDistributionList Then
                    ' An ID that matches no contact is stored as 0, so setting ContactID to 42 for
                    ' a missing contact leaves the row at 0 and clears the code and connector.
                    If objDT.Rows.Count = 0 Then
                        '.RecipientName now is a join column from qsecContacts so don't set it here
                        mobjDRBidRecipient("RecipientContactID") = 0
                    Else
                        mobjDRBidRecipient("RecipientContactID") = Value
                    End If
                    ' On the 0 path only the code and connector are cleared; the name, email, fax
                    ' and phone boxes keep their text, so a hand-entered name survives.
                    If mobjDRBidRecipient("RecipientContactID") = 0 Then
                        txtCode.Text = ""
                        mstrTFConnector = ""
                        mobjDRBidRecipient("RecipientContactCode") = ""
                    Else
                        txtCode.Text = Nz(objDT.Rows(0).Item("ContactCode"))
                        txtName.Text = Nz(objDT.Rows(0).Item("ContactName"))
                        txtEmail.Text = Nz(objDT.Rows(0).Item("ContactPersonEmail"))
                        tfphoFax.Text = Nz(objDT.Rows(0).Item("ContactPersonFax"))
                        tfphoPhone.Text = Nz(objDT.Rows(0).Item("ContactPersonPhone"))
                        mstrTFConnector = Nz(objDT.Rows(0).Item("TFConnector"))

                        ' The row is updated immediately rather than on OK, so these values stay
                        ' in the row even if the dialog is later cancelled.
                        mobjDRBidRecipient("RecipientContactCode") = txtCode.Text
                        mobjDRBidRecipient("RecipientName") = txtName.Text
                        mobjDRBidRecipient("RecipientEmail") = txtEmail.Text
                        mobjDRBidRecipient("RecipientFax") = tfphoFax.Text
                        mobjDRBidRecipient("RecipientPhone") = tfphoPhone.Text
                    End If
                Else
                    If objDT.Rows.Count = 0 Then
                        '.AgentContactPersonName now is a join column from qsecContacts so don't set it here
                        mobjDRBidRecipient("AgentContactID") = 0
                    Else
                        mobjDRBidRecipient("AgentContactID") = Value
                    End If
                    ' Same rules as the distribution-list branch, applied to the Agent* columns;
                    ' here ContactCode is assigned without Nz.
                    If mobjDRBidRecipient("AgentContactID") = 0 Then
                        txtCode.Text = ""
                        mstrTFConnector = ""
                        mobjDRBidRecipient("AgentContactCode") = ""
                    Else
                        txtCode.Text = objDT.Rows(0).Item("ContactCode")
                        txtName.Text = Nz(objDT.Rows(0).Item("ContactName"))
                        tfphoFax.Text = Nz(objDT.Rows(0).Item("ContactPersonFax"))
                        tfphoPhone.Text = Nz(objDT.Rows(0).Item("ContactPersonPhone"))
                        txtEmail.Text = Nz(objDT.Rows(0).Item("ContactPersonEmail"))
                        mstrTFConnector = Nz(objDT.Rows(0).Item("TFConnector"))

                        mobjDRBidRecipient("AgentContactCode") = txtCode.Text
                        mobjDRBidRecipient("AgentContactPersonName") = txtName.Text
                        mobjDRBidRecipient("AgentContactPersonEmail") = txtEmail.Text
                        mobjDRBidRecipient("AgentContactPersonFax") = tfphoFax.Text
                        mobjDRBidRecipient("AgentContactPersonPhone") = tfphoPhone.Text
                    End If
                End If
                ' The service list always starts with a selected blank item of ID 0, so a newly
                ' chosen contact starts with no service, and OK saves ID 0 if the blank is left.
                With cboService
                    .Items.Clear()
                    .Items.Add(New ComboItem("", 0))
                    For Each objDR In objDTServices.Rows
                        .Items.Add(New ComboItem(Nz(objDR.Item("ServiceDescription")), Nz(objDR.Item("ContactServiceID"), 0)))
                    Next
                    .SelectedIndex = 0
                End With
                ' Modify is called only for a change made outside a fill, for example a typed code
                ' that txtCode_Leave resolves.
                If Not bPopulating Then
                    Modify()
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                Populating = bPopulating
                If Not objDT Is Nothing Then
                    objDT.Dispose()
                End If
                If Not objDTServices Is Nothing Then
                    objDTServices.Dispose()
                End If
                objDR = Nothing

                ' Runs even after an error, so cboService's enabled state follows the contact ID
                ' now on the row.
                UpdateUI()
            End Try
        End Set
    End Property
#End Region

#Region "Regular Methods"
    Private Sub InitializeForm()
        TFInitializeForm()

        ' lnkOk compares cboDeliveryMethod.Text against these item texts; under Option Compare
        ' Text those comparisons ignore case.
        cboDeliveryMethod.Items.Add(New ComboItem("Email"))
        cboDeliveryMethod.Items.Add(New ComboItem("Phone"))
        cboDeliveryMethod.Items.Add(New ComboItem("Fax"))
        cboDeliveryMethod.Items.Add(New ComboItem("CONNECT!"))
    End Sub

    ''' <summary>
    ''' Must be called before the form is used: it binds the row, fills every box from the chosen
    ''' column family and rebuilds the service list. Errors are passed to the caller rather than
    ''' shown.
    ''' </summary>
    Public Sub SetBidRecipientRow(ByVal objDR As DataRow)
        Dim objDS As DataSet
        Dim objCDR As ComboItem
        Dim objDRService As DataRow
        Try
            ' Unlike the ContactID setter, this always leaves Populating False in its Finally,
            ' whatever it was before.
            Populating = True

            mobjDRBidRecipient = objDR

            Dim iContactID As Integer
            Dim iContactServiceID As Integer
            If mbIsDistributionList Then
                iContactID = Nz(mobjDRBidRecipient("RecipientContactID"), 0)
                txtCode.Text = Nz(mobjDRBidRecipient("RecipientContactCode"))
                txtName.Text = Nz(mobjDRBidRecipient("RecipientName"))
                txtEmail.Text = Nz(mobjDRBidRecipient("RecipientEmail"))
                tfphoFax.Text = Nz(mobjDRBidRecipient("RecipientFax"))
                tfphoPhone.Text = Nz(mobjDRBidRecipient("RecipientPhone"))
                iContactServiceID = Nz(mobjDRBidRecipient("RecipientContactServiceID"), 0)
            Else
                iContactID = Nz(mobjDRBidRecipient("AgentContactID"), 0)
                txtCode.Text = Nz(mobjDRBidRecipient("AgentContactCode"))
                txtName.Text = Nz(mobjDRBidRecipient("AgentContactPersonName"))
                txtEmail.Text = Nz(mobjDRBidRecipient("AgentContactPersonEmail"))
                tfphoFax.Text = Nz(mobjDRBidRecipient("AgentContactPersonFax"))
                tfphoPhone.Text = Nz(mobjDRBidRecipient("AgentContactPersonPhone"))
                iContactServiceID = Nz(mobjDRBidRecipient("AgentContactServiceID"), 0)
            End If
            ' Selects the item whose Value matches the stored DeliveryMethod, ignoring case. If
            ' none matches, as with a null column, the current selection is left as it is.
            For Each objCDR In cboDeliveryMethod.Items
                If objCDR.Value = Nz(mobjDRBidRecipient("DeliveryMethod")) Then
                    cboDeliveryMethod.SelectedItem = objCDR
                    Exit For
                End If
            Next
            ' With no contact the service list is emptied, so the later search matches nothing and
            ' no service is selected.
            If iContactID = 0 Then
                cboService.Items.Clear()
            Else
                Dim objDTContact As DataTable = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, iContactID, False).Tables(0)
                ' A contact ID that no longer finds a row gets an empty connector, which makes
                ' lnkOk reject CONNECT! for it.
                If objDTContact.Rows.Count = 0 Then mstrTFConnector = "" Else mstrTFConnector = Nz(objDTContact.Rows(0).Item("TFConnector"))
                objDTContact.Dispose()
                objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, iContactID)
                With cboService
                    .Items.Clear()
                    .Items.Add(New ComboItem("", 0))
                    For Each objDRService In objDS.Tables(0).Rows
                        .Items.Add(New ComboItem(Nz(objDRService.Item("ServiceDescription")), Nz(objDRService.Item("ContactServiceID"), 0)))
                    Next
                    .SelectedIndex = 0
                End With
            End If
            ' Selects the stored service by ID. A stored 0 picks the blank item, and an ID missing
            ' from the fetched list leaves the blank item that SelectedIndex = 0 already chose.
            For Each objCDR In cboService.Items
                If objCDR.ID = iContactServiceID Then
                    cboService.SelectedItem = objCDR
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            objCDR = Nothing
            If Not objDS Is Nothing Then
                objDS.Dispose()
            End If
            objDRService = Nothing
            Populating = False
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Cancel writes nothing back from the boxes, but contact fields that the ContactID setter
        ' already stored in the row remain there.
        Me.Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Any failed check throws before the row is touched, so the message is shown and the dialog
    ''' stays open with the row unchanged.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim iServiceID As Integer

        Try
            If cboDeliveryMethod.Text = "" Then
                Throw New Exception("A delivery method must be selected.")
            ElseIf cboDeliveryMethod.Text = "Email" Then
                If Not clsStringFunctions.IsValidEmail(txtEmail.Text) Then
                    Throw New Exception("A valid email address must be entered.")
                End If
            ElseIf cboDeliveryMethod.Text = "CONNECT!" Then
                ' CONNECT! needs both a contact and a non-empty TFConnector for it, as loaded by
                ' SetBidRecipientRow or the ContactID setter.
                If ContactID = 0 Then
                    Throw New Exception("A contact with a valid TFConnector must be selected for using CONNECT!.")
                ElseIf mstrTFConnector = "" Then
                    Throw New Exception("The contact you have selected does not have a valid TFConnector on it.  A TFConnector is required for using CONNECT!.")
                End If
            ElseIf ContactID = 0 And txtName.Text = "" Then
                Throw New Exception("A contact must be selected or a name must be entered.")
            End If

            Dim strServiceDescription As String

            ' When cboService is disabled, meaning no contact is on the row per UpdateUI,
            ' iServiceID keeps its default of 0 and the description stays empty.
            If cboService.Enabled Then
                If cboService.SelectedItem Is Nothing Then
                    iServiceID = 0
                    strServiceDescription = ""
                Else
                    iServiceID = CType(cboService.SelectedItem, ComboItem).ID
                    strServiceDescription = CType(cboService.SelectedItem, ComboItem).Value
                End If
            Else
                strServiceDescription = ""
            End If

            ' ContactID is read back from the row itself, so the stored ID is unchanged here,
            ' while the typed name, email, fax and phone overwrite whatever the setter copied.
            If mbIsDistributionList Then
                'will only have a DeliveryMethod if associated with an Agent Bid
                mobjDRBidRecipient("DeliveryMethod") = cboDeliveryMethod.Text
                mobjDRBidRecipient("RecipientContactID") = ContactID
                mobjDRBidRecipient("RecipientContactServiceID") = iServiceID
                'keep the value in the datatabase so the load page doesn't have 
                'to try to figure out the service type
                mobjDRBidRecipient("RecipientContactServiceDescription") = strServiceDescription
                mobjDRBidRecipient("RecipientName") = txtName.Text
                'we always need to manually enter/set these values, so keep it in the database
                mobjDRBidRecipient("RecipientEmail") = txtEmail.Text
                mobjDRBidRecipient("RecipientFax") = tfphoFax.Text
                mobjDRBidRecipient("RecipientPhone") = tfphoPhone.Text
            Else
                'will only have a DeliveryMethod if associated with an Agent Bid
                mobjDRBidRecipient("DeliveryMethod") = cboDeliveryMethod.Text
                mobjDRBidRecipient("AgentContactID") = ContactID
                mobjDRBidRecipient("AgentContactServiceID") = iServiceID
                'keep the value in the datatabase so the load page doesn't have 
                'to try to figure out the service type
                mobjDRBidRecipient("AgentContactServiceDescription") = strServiceDescription
                mobjDRBidRecipient("AgentContactPersonName") = txtName.Text
                'we always need to manually enter/set these values, so keep it in the database
                mobjDRBidRecipient("AgentContactPersonEmail") = txtEmail.Text
                mobjDRBidRecipient("AgentContactPersonFax") = tfphoFax.Text
                mobjDRBidRecipient("AgentContactPersonPhone") = tfphoPhone.Text
            End If

            Modified = False

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search modally, seeded with the current code and set to Agent contacts in
    ''' either mode, with this form as ReturnForm.
    ''' </summary>
    Private Sub lnkGetRecipientCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetRecipientCode.LinkClicked
        Try
            Dim frmSearch As frmContactSearch = New frmContactSearch
            With frmSearch
                .ContactType = "Agent"
                .ContactCode = txtCode.Text
                .ReturnForm = Me

                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs after the search dialog closes, even on error, so cboService's enabled state
            ' matches whatever contact is now on the row.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Enter, TextChanged and Leave together make Leave act only on typed edits: Enter resets the
    ''' flag, and TextChanged sets it unless the form is populating.
    ''' </summary>
    Private Sub txtCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Enter
        mbCodeModified = False
    End Sub

    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        Dim objDT As DataTable
        Try
            If mbCodeModified Then
                ' A blank or all-space code clears the contact through the ContactID setter.
                If Trim(txtCode.Text) = "" Then
                    ContactID = 0
                Else
                    ' Looks the contact up by code using SearchContextSubscriberID, whereas the
                    ' ContactID setter fetches by ID with SubscriberID. A match is then reloaded
                    ' by ID through the setter, which also calls Modify.
                    objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtCode.Text).Tables(0)

                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", vbOKOnly, pstrMsgBoxTitle)
                        ' An unknown code is reverted to the code stored on the row and focus is
                        ' returned. The revert fires TextChanged and sets the flag, which the
                        ' Finally clears so the reverted code is not looked up again.
                        If mbIsDistributionList Then
                            txtCode.Text = Nz(mobjDRBidRecipient("RecipientContactCode"))
                        Else
                            txtCode.Text = Nz(mobjDRBidRecipient("AgentContactCode"))
                        End If
                        txtCode.Focus()
                    Else
                        ContactID = CInt(objDT.Rows(0).Item("ContactID"))
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbCodeModified = False
            objDT = Nothing
        End Try
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        If Not Populating Then
            mbCodeModified = True
        End If
    End Sub
#End Region

#Region "Normal"
    Private Sub cboDeliveryMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeliveryMethod.SelectedIndexChanged
        ' One label serves both numbers: it reads Fax: only for the Fax method and Phone: for
        ' every other choice, including none.
        If cboDeliveryMethod.Text = "Fax" Then
            lblRecipientFax.Text = "Fax:"
        Else
            lblRecipientFax.Text = "Phone:"
        End If
    End Sub

    ''' <summary>
    ''' cboService is enabled only when a row is bound and its contact ID column for the current
    ''' mode is non-zero; lnkOk then treats a disabled list as service ID 0.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        If mobjDRBidRecipient Is Nothing Then
            cboService.Enabled = False
        Else
            If mbIsDistributionList Then
                cboService.Enabled = (Nz(mobjDRBidRecipient("RecipientContactID"), 0) <> 0)
            Else
                cboService.Enabled = (Nz(mobjDRBidRecipient("AgentContactID"), 0) <> 0)
            End If
        End If

        MyBase.UpdateUI()
    End Sub
#End Region

End Class
