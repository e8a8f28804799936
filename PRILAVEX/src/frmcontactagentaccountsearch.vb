' Lets the user search contact agent accounts by agent, bill-to contact, account description and
' account number, and show the matches in a list view. An agent or bill-to contact is chosen by
' typing its code, which is looked up when the box loses focus, or through a contact search
' dialog. Either way the ContactID setter fills the matching code and name boxes, and
' mstrContactType decides which pair it fills, so that field must be set before ContactID is
' assigned. Find sends the resolved IDs and filter texts to the contacts service. Activating a
' result opens a details form, or hands the ID back to ReturnForm and closes. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text

Public Class frmContactAgentAccountSearch
    Inherits frmTFBase

#Region "Declarations"

    ''' <summary>
    ''' Holds "Agent" or "BillTo" and routes the ContactID setter to that pair of fields. When it is
    ''' "", the setter only sets Modified and refreshes the UI.
    ''' </summary>
    Private mstrContactType As String
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Set by TextChanged and cleared on Enter and at the end of Leave, so the Leave lookup runs
    ''' only after the user has edited the box.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    Private mintBillToContactID As Integer
    Private mbBillToCodeModified As Boolean
    ''' <summary>
    ''' Ensures the agent code box gets focus only on the form's first activation.
    ''' </summary>
    Private mbActivated As Boolean

#End Region

#Region "Enums"

#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialize the form.
        InitializeForm()

    End Sub

#End Region

#Region "Methods"

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        If Not mbActivated Then
            mbActivated = True
            txtAgentCode.Focus()
        End If

        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' Loads the contact with this ID and writes its code and name into the pair chosen by
    ''' mstrContactType. Zero, or an ID with no row, clears that pair. The Finally block sets
    ''' Modified even after an error, which makes Find the accept button again.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim ds As DataTable

            Try

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' Get the contact info.
                If Value <> 0 Then
                    ' Looks the contact up by ID under pobjUser.SubscriberID, while the code
                    ' lookups in the Leave handlers use SearchContextSubscriberID.
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    If ds.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Resetting Value to 0 sends the Select below down the clearing branch, so
                        ' it never reads row 0 of an empty table.
                        Value = 0
                    End If
                End If

                Select Case mstrContactType

                    Case "Agent"
                        mintAgentContactID = Value
                        If mintAgentContactID = 0 Then
                            Me.txtAgentCode.Text = ""
                            Me.txtAgentName.Text = ""
                        Else
                            Me.txtAgentCode.Text = Nz(ds.Rows(0).Item("ContactCode"))
                            Me.txtAgentName.Text = Nz(ds.Rows(0).Item("ContactName"))
                        End If
                    Case "BillTo"
                        mintBillToContactID = Value
                        If mintBillToContactID = 0 Then
                            Me.txtBillToCode.Text = ""
                            Me.txtBillToName.Text = ""
                        Else
                            Me.txtBillToCode.Text = Nz(ds.Rows(0).Item("ContactCode"))
                            Me.txtBillToName.Text = Nz(ds.Rows(0).Item("ContactName"))
                        End If
                End Select

            Catch ex As Exception

                ' Display the error message.
                ShowErrorMsg(ex, False)
            Finally
                If Not ds Is Nothing Then ds.Dispose()

                ' Set the modified flag.
                MyBase.Modified = True

                ' Update the form's controls.
                Me.UpdateUI()

                Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Fixes the bill-to contact and disables its link and code box, so the user cannot change it.
    ''' </summary>
    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal Value As Integer)
            mstrContactType = "BillTo"
            Me.ContactID = Value
            Me.lnkGetBillToCode.Enabled = False
            Me.txtBillToCode.Enabled = False
        End Set
    End Property

    ''' <summary>
    ''' Clears the list view and defines five columns keyed by result field names. It runs again
    ''' before each result table is loaded.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwResults

            .TFClear()


            .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AccountDescription", "Description", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AccountNumber", "Acct #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AccountName", "Acct Name", 100, HorizontalAlignment.Left, "")

        End With
    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        ' Set the accept & cancel buttons.
        AcceptButton = IIf(Modified, Me.lnkFind, Nothing)
    End Sub

    ''' <summary>
    ''' Shared by both links, which are told apart by the sender's name. mstrContactType is set
    ''' before the dialog opens, so any ContactID assignment made while the dialog is shown fills
    ''' the matching pair.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked, lnkGetBillToCode.LinkClicked
        Dim frmChild As frmContactSearch

        Try
            ' Create an instance of the form.
            frmChild = New frmContactSearch

            ' Set the return form.
            frmChild.ReturnForm = Me

            ' Set the contact type.
            If sender.name = "lnkGetAgentCode" Then
                frmChild.ContactType = "Agent"
                mstrContactType = "Agent"
            ElseIf sender.name = "lnkGetBillToCode" Then
                frmChild.ContactType = "BillTo"
                mstrContactType = "BillTo"
            End If

            ' Display the form.
            frmChild.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ' Display the error message.
            ShowErrorMsg(ex, False)
        Finally
            If Not frmChild Is Nothing Then frmChild.Dispose()
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkFind_LinkClicked(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim ds As DataSet

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Update the contact info in case the user didn't press the TAB key.
            If Me.ActiveControl Is Me.txtAgentCode Then txtAgentCode_Leave(New Object, New EventArgs)
            If Me.ActiveControl Is Me.txtBillToCode Then txtBillToCode_Leave(New Object, New EventArgs)

            ' Get the data.
            ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactAgentAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                                                                                        0, 0, mintBillToContactID, mintAgentContactID, _
                                                                                                        Me.txtAccountDescription.Text, Me.txtAccountNumber.Text, _
                                                                                                        pobjUser.UserName)

            ' Update the listview.
            With Me.tflvwResults
                SetupColumnHeaders()
                ' Keys the rows by ContactAgentAccountID. OpenContactAgentAccount converts the
                ' selected item's Tag to an integer account ID.
                .SetDataTable(ds.Tables(0), New String() {"ContactAgentAccountID"})

                ' If there were items returned, select the 1st one.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    Me.tflvwResults.Focus()
                    ' Modified is cleared only when rows come back, so an empty result keeps Find
                    ' as the accept button.
                    Modified = False
                End If
            End With

        Catch ex As Exception

            ' Display the error message.
            ShowErrorMsg(ex, False)

        Finally
            If Not ds Is Nothing Then ds.Dispose()

            Windows.Forms.Cursor.Current = Cursors.Default
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub InitializeForm()
        Try
            ' Initialize the base class.
            TFInitializeForm()

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Initial size.
            Width = 552
            Height = 376

            ' Initialize.
            Modified = False
            ' mstrContactType starts empty, so nothing routes to a contact pair until a link or a
            ' Leave handler sets it.
            mstrContactType = ""
            mintAgentContactID = 0
            mbAgentCodeModified = False
            mintBillToContactID = 0
            mbBillToCodeModified = False

            ' Initialize the listview and add the column headers.
            SetupColumnHeaders()

            ' Set the modified flag.
            MyBase.Modified = True

            mstrContactType = ""
        Catch ex As Exception
            ' Display the error message.
            ShowErrorMsg(ex, False)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default

            ' Update the form's controls.
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Needs at least one selected item and uses the first. With no ReturnForm it opens a details
    ''' form. Otherwise it passes the ID back to ReturnForm and closes.
    ''' </summary>
    Private Sub OpenContactAgentAccount()
        Dim intContactAgentAccountID As Integer

        intContactAgentAccountID = CType(Me.tflvwResults.SelectedItems(0).Tag, Integer)

        If ReturnForm Is Nothing Then
            Dim frmChild As New frmRateProfileDetails
            frmChild.MdiParent = pfrmMDIMain
            frmChild.ContactAgentAccountID = intContactAgentAccountID

            ' If the details form did not keep the assigned ID, it is disposed instead of shown.
            If frmChild.ContactAgentAccountID = intContactAgentAccountID Then
                frmChild.Show()
            Else
                frmChild.Dispose()
            End If
        Else
            ' A late-bound call, so ReturnForm must expose a settable ContactAgentAccountID at run
            ' time.
            CType(ReturnForm, Object).ContactAgentAccountID = intContactAgentAccountID
            Me.Close()
        End If
    End Sub

    Private Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged, txtBillToCode.TextChanged
        ' Any text change, including one made by the ContactID setter, marks the box as modified.
        If sender.name = "txtAgentCode" Then
            mbAgentCodeModified = True
        ElseIf sender.name = "txtBillToCode" Then
            mbBillToCodeModified = True
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try

            MyBase.OnResize(e)

            ' If form is resized too much, error will occur.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraMain.Width = Me.ClientRectangle.Width - (Me.fraMain.Left * 2)
                Me.tflvwResults.Width = Me.fraMain.Width - (Me.tflvwResults.Left * 2)
                Me.lnkFind.Left = Me.fraMain.Width - 8 - Me.lnkFind.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraMain.Height = Me.ClientRectangle.Height - Me.fraMain.Top - 8
                Me.tflvwResults.Height = Me.fraMain.Height - 8 - Me.tflvwResults.Top
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgentCode.Enter
        ' Clears any flag left by text set in code while the box was unfocused, so entering and
        ' leaving without typing does no lookup.
        mbAgentCodeModified = False
    End Sub

    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgentCode.Leave
        Dim ds As DataTable

        Try

            If mbAgentCodeModified = True Then
                ' A blank code goes through the setter with ID 0, which clears both agent boxes.
                If Trim(txtAgentCode.Text) = "" Then
                    mstrContactType = "Agent"
                    ContactID = 0
                Else
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)
                    If ds.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Clearing the text raises TextChanged and sets the flag again. The
                        ' Finally block resets it after focus returns to the box.
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                        mintAgentContactID = 0
                        txtAgentCode.Focus()
                    Else
                        mstrContactType = "Agent"
                        ' The setter fetches the contact again by ID and fills the code and name
                        ' from that row.
                        ContactID = ds.Rows(0).Item("ContactID")
                    End If
                End If
            End If

        Catch ex As Exception

            ' Display the error message.
            ShowErrorMsg(ex, False)

        Finally
            ' Also clears the flag raised when the setter rewrote the code text.
            mbAgentCodeModified = False
            If Not ds Is Nothing Then ds.Dispose()
        End Try
    End Sub

    Private Sub txtBillToCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtBillToCode.Enter
        mbBillToCodeModified = False
    End Sub
    Private Sub txtBillToCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtBillToCode.Leave
        Dim ds As DataTable

        Try
            If mbBillToCodeModified = True Then
                ' A blank code clears the bill-to pair through the setter.
                If Trim(txtBillToCode.Text) = "" Then
                    mstrContactType = "BillTo"
                    ContactID = 0
                Else
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtBillToCode.Text).Tables(0)
                    If ds.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                        mintBillToContactID = 0
                        ' An invalid code clears the bill-to boxes and ID and puts focus back in
                        ' the code box.
                        txtBillToCode.Focus()
                    Else
                        mstrContactType = "BillTo"
                        ContactID = ds.Rows(0).Item("ContactID")
                    End If
                End If
            End If

        Catch ex As Exception
            ' Display the error message.
            ShowErrorMsg(ex, False)

        Finally
            If ds IsNot Nothing Then ds.Dispose()
            mbBillToCodeModified = False
        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Clears Modified before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles tflvwResults.ItemActivate
        ' Activating an item, by double-click or Enter on the list, opens the selected account.
        Me.OpenContactAgentAccount()
    End Sub

#End Region


End Class
