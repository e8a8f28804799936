Option Compare Text

Imports System.ComponentModel
Imports BridaLin

Public Class frmWebUserSearch
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Customer filter sent to FindWebLogins. 0 means no customer filter, and the ContactID setter
    ''' stores 0 when the code is cleared or the contact is not found.
    ''' </summary>
    Private mintCustomerContactID As Integer
    Private mbCustomerCodeModified As Boolean
    ''' <summary>
    ''' The ContactID setter only updates the customer fields when this is "Customer", so it must be
    ''' set before ContactID is assigned.
    ''' </summary>
    Private mstrContactType As String
    Private mbActivated As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    Private Sub InitializeForm()

        'Initialize the form
        TFInitializeForm()

        'Flags
        mbCustomerCodeModified = False
        mbActivated = False

        'Set up listview headers
        SetupColumnHeaders()

    End Sub

    Private Sub OpenWebUser()

        Dim intLogin As Integer
        Dim frmNewWebUser As frmWebUser

        Try

            'Do not open web user if not one entry is selected
            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

            'Get the selected WebLoginID
            intLogin = CType(tflvwResults.SelectedItems(0).Tag, Integer)

            'Check if we are supposed to return the search to another form
            If Me.ReturnForm Is Nothing Then

                'Just create the new form
                frmNewWebUser = New frmWebUser

                'Set the parent form
                frmNewWebUser.MdiParent = pfrmMDIMain

                'Set the web login ID
                frmNewWebUser.WebLoginID = intLogin

                'Show the form if the web login was found
                If frmNewWebUser.WebLoginID = intLogin Then frmNewWebUser.Show() Else frmNewWebUser.Dispose()

            Else

                'Pass the web login ID to the return form
                CType(Me.ReturnForm, Object).WebLoginID = intLogin

                'Set DialogResult to OK and then close the form
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        Catch oEx As Exception

            ShowErrorMsg(oEx, False)

        Finally

            frmNewWebUser = Nothing

        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        'Update the default button
        Me.AcceptButton = IIf(Me.Modified = True, Me.lnkFind, Nothing)

        'Now execute the base function
        MyBase.UpdateUI()

    End Sub

    Private Sub lnkFind_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

        Dim dt As DataTable

        Try

            'Show the wait cursor
            Cursor.Current = Cursors.WaitCursor

            'Run the search
            dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IWebUsers,BridaLin")), IWebUsers).FindWebLogins(pRequestSettings, pobjUser.CompanyID, IIf(Me.optSearchInCompany.Checked, 0, pobjUser.SubscriberID), 0, mintCustomerContactID, txtUserName.Text.Trim, txtFirstName.Text.Trim, "", txtLastName.Text.Trim, txtEmailAddress.Text.Trim, IIf(Me.chkActiveOnly.Checked, -1, 1)).Tables(0)

            With Me.tflvwResults

                'Reset the headers
                SetupColumnHeaders()

                'Re-Drawing results list
                .SetDataTable(dt, New String() {"WebLoginID"})

                'Set focus on the first item in the list
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    .Focus()
                    ' Modified is cleared only when rows came back, so after an empty result Enter
                    ' still runs the search.
                    Modified = False
                End If

            End With

        Catch oEx As Exception

            ShowErrorMsg(oEx, False)

        Finally

            'Release objects
            If dt IsNot Nothing Then dt.Dispose()
            UpdateUI()

        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwResults

            'Reset the list
            .TFClear()

            'Setup column headers
            .TFAddColumn("UserName", "User Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstName", "First Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("MiddleName", "Middle Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LastName", "Last Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EmailAddress", "E-mail", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("IsActive", "Active?", 50, HorizontalAlignment.Center, "Y/N")

        End With

    End Sub

    ''' <summary>
    ''' While the list has focus, Enter must activate the item instead of running the search again.
    ''' </summary>
    Private Sub tflvwResults_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.Enter
        'Reset the default accept button
        Me.AcceptButton = Nothing
    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        OpenWebUser()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            'Check min width
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' The same margin is kept on both sides. For example, a client width of 635 with
                ' Left 8 gives a width of 619.
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                ' Keeps the Search link 8 pixels from the frame's right edge.
                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
            End If

            'Check min height
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If

        Catch oEx As Exception

            'Ignore all errors

        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Cleared before the base handler runs, so that handler sees the form as unmodified.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Modified is always set to True, even after an error, so the Enter key goes back to running
    ''' the search.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim dt As DataTable

            Try

                'Show the wait cursor
                Cursor.Current = Cursors.WaitCursor

                'If contact ID is not 0, then get the details of the particular contact
                If Value <> 0 Then
                    dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    'If no record was found (should not happen), then reset the value to 0
                    If dt.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' A missing contact is treated as no customer, so the customer code field
                        ' is cleared.
                        Value = 0
                    End If
                End If

                'Set the customer code field
                Select Case mstrContactType
                    Case "Customer"
                        mintCustomerContactID = Value
                        If mintCustomerContactID = 0 Then
                            Me.txtCustomerCode.Text = ""
                        Else
                            ' dt is filled here, because this branch needs a non-zero Value and
                            ' Value is reset to 0 when no row came back.
                            Me.txtCustomerCode.Text = Nz(dt.Rows(0).Item("ContactCode"))
                        End If
                End Select

            Catch oEx As Exception

                ShowErrorMsg(oEx, False)

            Finally

                'Release objects
                If dt IsNot Nothing Then dt.Dispose()

                'Set modified to true
                MyBase.Modified = True

                'Refresh the UI
                UpdateUI()

                'Reset the cursor
                Cursor.Current = Cursors.Default

            End Try

        End Set
    End Property

    Private Sub txtCustomerContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerCode.Leave

        Dim dt As DataTable

        Try

            'Check if the field was really modified
            If mbCustomerCodeModified Then

                'Check if entry was deleted entirely
                If Me.txtCustomerCode.Text.Trim = "" Then

                    'Yes it was, so clear the contact ID
                    mstrContactType = "Customer"
                    ' Changing the text inside the setter raises TextChanged again. The Finally
                    ' below clears the flag afterwards, so the next Leave does not repeat the
                    ' lookup.
                    ContactID() = 0

                Else

                    'No it hasn't - so execute the regular code
                    dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Me.txtCustomerCode.Text).Tables(0)

                    'Check if we got a valid record back - else show a message and clear the code
                    If dt.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        Me.txtCustomerCode.Text = ""
                        mintCustomerContactID = 0
                        Me.txtCustomerCode.Focus()
                    Else

                        'Set the type
                        mstrContactType = "Customer"

                        'Trigger off all the other set procedures
                        ContactID() = CType(dt.Rows(0).Item("ContactID"), Integer)

                    End If

                End If

            End If

        Catch oEx As Exception

            ShowErrorMsg(oEx, False)

        Finally

            'Reset the modified flag
            mbCustomerCodeModified = False

            'Release objects
            If dt IsNot Nothing Then dt.Dispose()

        End Try

    End Sub

    Private Sub txtCustomerContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerCode.TextChanged
        ' Any text change, typed or set in code, marks the code for a lookup on Leave.
        mbCustomerCodeModified = True
    End Sub

    Private Sub txtCustomerContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerCode.Enter
        'Reset the modified flag when accessing the field
        mbCustomerCodeModified = False
    End Sub

    Private Sub lnkGetCustomerCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetCustomerCode.LinkClicked

        Dim frmCS As frmContactSearch

        Try

            'Set up the new contact search form
            frmCS = New frmContactSearch
            frmCS.ReturnForm = Me

            'Check if this is the customer search
            If sender.name = "lnkGetCustomerCode" Then
                frmCS.ContactType = "Customer"
                ' Must be set before the dialog opens, so a ContactID assigned while it is open
                ' fills the customer code.
                mstrContactType = "Customer"
            End If

            'Explicitly set the form owner
            frmCS.ShowDialog(pfrmMDIMain)

        Catch oEx As Exception

            ShowErrorMsg(oEx, False)

        Finally

            'Release objects
            If frmCS IsNot Nothing Then frmCS.Dispose()

            'Refresh the UI
            UpdateUI()

        End Try

    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        MyBase.OnActivated(e)

        'Set focus on customer code field when form is initially activated
        If mbActivated = False Then
            Me.txtCustomerCode.Focus()
            mbActivated = True
        End If

    End Sub

End Class
