' Option Compare Text makes string comparisons here case-insensitive. This dialog edits one
' contact agent account: setting ContactAgentAccountID either loads the record from the remote
' contacts service or clears the fields for a new one, and OK saves the fields back through the
' same service. SetContactAgentID supplies the agent ID for a new record, because only a loaded
' record sets that ID itself. The Modified flag and the account ID drive UpdateUI, which controls
' the OK, Cancel and PRO number links.
Option Compare Text

Imports BridaLin

Public Class frmContactAgentAccount
    Inherits PRILAVEX.frmTFBase
    ''' <summary>
    ''' Zero means the account is not yet saved. The save call replaces it with the ID it returns.
    ''' </summary>
    Dim mintContactAgentAccountID As Integer
    ''' <summary>
    ''' Comes from the loaded record or from SetContactAgentID, and is passed to the save call.
    ''' </summary>
    Dim mintContactAgentID As Integer
    Dim mintContactID As Integer
    Dim mintAgentContactID As Integer

    ''' <summary>
    ''' The contact and agent contact IDs are kept for the PRO number lookup and for the PRO number
    ''' dialog.
    ''' </summary>
    Sub New(ByVal intContactID As Integer, ByVal intAgentContactID As Integer)
        InitializeComponent()
        mintContactID = intContactID
        mintAgentContactID = intAgentContactID
        InitializeForm()
        CenterToParent()
    End Sub

    Property ContactAgentAccountID() As Integer
        Get
            Return mintContactAgentAccountID
        End Get
        Set(ByVal Value As Integer)
            Dim dsTemp As DataSet

            Try
                ' A zero value resets the form to a blank record with the user's default country.
                ' It is marked modified so that OK is enabled at once.
                If Value = 0 Then
                    mintContactAgentAccountID = 0
                    ClearFields(Me)
                    tfcouAccountCountry.Value = pobjUser.DefaultCountry
                    Me.Modified = True

                Else
                    dsTemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactAgentAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, 0, 0, 0, "", "", pobjUser.UserName)

                    ' Exactly one row must come back. With zero or several rows the catch shows an
                    ' error and leaves the stored ID and the fields unchanged.
                    If dsTemp.Tables(0).Rows.Count <> 1 Then
                        Throw New Exception("Could not find record in database.")
                    End If

                    With dsTemp.Tables(0).Rows(0)
                        mintContactAgentAccountID = Value
                        ' A null agent ID becomes 0.
                        mintContactAgentID = Nz(.Item("ContactAgentID"), 0)
                        Me.txtAccountDescription.Text = .Item("AccountDescription").ToString()
                        Me.txtAccountNumber.Text = .Item("AccountNumber").ToString()
                        Me.txtAccountName.Text = .Item("AccountName").ToString()
                        Me.txtAccountStreet.Text = .Item("AccountStreet").ToString()
                        Me.txtAccountCity.Text = .Item("AccountCity").ToString()
                        Me.txtAccountState.Text = .Item("AccountState").ToString()
                        Me.txtAccountZip.Text = .Item("AccountZip").ToString()
                        Me.txtAccountPhone.Text = .Item("AccountPhone").ToString()

                        ' An empty country falls back to the user's default country.
                        If .Item("AccountCountry").ToString() = "" Then
                            Me.tfcouAccountCountry.Value = pobjUser.DefaultCountry
                        Else
                            Me.tfcouAccountCountry.Value = .Item("AccountCountry").ToString()
                        End If
                    End With
                    ' Freshly loaded values count as unmodified, so OK is disabled and Cancel
                    ' reads "Close".
                    Me.Modified = False
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' The dataset is disposed and UpdateUI runs even when the load failed.
                If Not dsTemp Is Nothing Then
                    dsTemp.Dispose()
                End If

                Me.UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Checks that the agent record exists before storing its ID. If it is not found, the error is
    ''' shown and both the ID and the label keep their old values.
    ''' </summary>
    Public Sub SetContactAgentID(ByVal intContactAgentID As Integer)
        Dim dsTemp As DataSet

        Try
            dsTemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactAgents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactAgentID, 0, pobjUser.UserName)
            If dsTemp.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Contact carrier record not found.")
            End If
            mintContactAgentID = intContactAgentID
            Me.lblAgentContactName.Text = dsTemp.Tables(0).Rows(0).Item("AgentContactName").ToString()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dsTemp Is Nothing Then
                dsTemp.Dispose()
            End If
        End Try
    End Sub

    Private Sub InitializeForm()
        Try
            Me.TFInitializeForm()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Overrides Sub UpdateUI()
        ' The Cancel link reads "Cancel" while there are unsaved edits and "Close" otherwise.
        Me.lnkCancel.Text = IIf(Me.Modified, "Cancel", "Close")
        Me.lnkOk.Enabled = Me.Modified
        ' PRO numbers are keyed on the account ID, so the link stays disabled until the account
        ' has been saved.
        Me.lnkPRONumbers.Enabled = (mintContactAgentAccountID <> 0)
        MyBase.UpdateUI()
    End Sub


    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objContacts As IContacts
        Try
            objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
            ' The returned ID becomes the current one, so a new record gets its ID here and later
            ' saves pass that ID back.
            mintContactAgentAccountID = objContacts.SaveContactAgentAccount(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactAgentAccountID, Me.mintContactAgentID, Me.txtAccountDescription.Text.Trim(), Me.txtAccountNumber.Text.Trim(), Me.txtAccountName.Text.Trim(), Me.txtAccountStreet.Text.Trim(), Me.txtAccountCity.Text.Trim(), Me.txtAccountState.Text.Trim(), Me.txtAccountZip.Text.Trim(), Me.tfcouAccountCountry.Value, Me.txtAccountPhone.Text, pobjUser.UserName)
            Me.Modified = False
            ' Setting DialogResult closes the modal dialog and reports success to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Try
            ' A modified new record is discarded and the dialog closes. A modified existing record
            ' is reloaded through the property setter, which reverts the edits and keeps the
            ' dialog open. An unmodified form simply closes.
            If Me.Modified Then
                If mintContactAgentAccountID = 0 Then
                    Me.Modified = False
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Else
                    ContactAgentAccountID = mintContactAgentAccountID
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkPRONumbers_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPRONumbers.LinkClicked
        Dim objfrmContactAgentPRONumber As frmContactAgentPRONumber
        Dim objContacts As IContacts
        Dim intConAgentPRONumID As Integer = 0
        Dim drCurrent As DataRow
        Dim dsTemp As DataSet

        Try
            objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

            dsTemp = objContacts.GetContactAgentPRONumbers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mintContactAgentAccountID)
            ' If the account has exactly one PRO number, that one is used. Otherwise the contact's
            ' PRO numbers are searched for the first one that belongs to this agent contact and
            ' has no account. If nothing matches, the ID stays 0 and the dialog opens for a new
            ' entry.
            If dsTemp.Tables(0).Rows.Count = 1 Then
                intConAgentPRONumID = dsTemp.Tables(0).Rows(0)("ContactAgentPRONumberID")
            Else
                dsTemp = objContacts.GetContactAgentPRONumbers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintContactID)
                For Each drCurrent In dsTemp.Tables(0).Rows
                    If drCurrent("AgentContactID") = mintAgentContactID AndAlso Nz(drCurrent("ContactAgentAccountID"), 0) = 0 Then
                        intConAgentPRONumID = drCurrent("ContactAgentPRONumberID")
                        Exit For
                    End If
                Next
            End If

            objfrmContactAgentPRONumber = New frmContactAgentPRONumber(mintContactID, mintAgentContactID, mintContactAgentAccountID)
            objfrmContactAgentPRONumber.ContactAgentPRONumberID = intConAgentPRONumID
            ' The PRO number dialog is shown modally over the main MDI window and is disposed in
            ' the Finally block.
            objfrmContactAgentPRONumber.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objfrmContactAgentPRONumber Is Nothing Then
                objfrmContactAgentPRONumber.Dispose()
            End If
        End Try
    End Sub
End Class
