''' <summary>
''' Shows the agents linked to one contact and lets the user add, edit or delete them. Setting
''' ContactID fetches agent rows from the remote contacts service, loads them into the list view
''' keyed by ContactAgentID, and refreshes the link states. After a successful change, the add/edit
''' and delete handlers assign ContactID to itself, so the same reload path runs. Column headers are
''' set up during construction, before any data is loaded.
''' </summary>
Public Class frmContactAgents
    Inherits frmTFBase

    ''' <summary>
    ''' Holds the contact whose agents are listed; passed to the agent dialog and reused to reload
    ''' the list.
    ''' </summary>
    Private mintContactID As Integer


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call InitializeForm()
    End Sub

#End Region

    Public Property ContactID() As Integer
        Get
            ContactID = mintContactID
        End Get
        Set(ByVal Value As Integer)

            ' If GetObject throws, the field keeps its old value; once it succeeds, the new ID is
            ' stored even if the fetch then fails.
            Dim objContacts As BridaLin.IContacts
            Dim dsContact As DataSet

            Try


                    objContacts = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                    mintContactID = Value

                    ' Passes 0 and the new contact ID; errors are shown rather than rethrown, and
                    ' Finally still disposes the data and calls UpdateUI.
                    dsContact = objContacts.GetContactAgents(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, Value, basMain.pobjUser.UserName)
                    ' ContactAgentID is the key column that the edit and delete handlers later
                    ' read back through GetItem and the item Tag.
                    tflvwContactAgents.SetDataTable(dsContact.Tables("ContactAgents"), New String() {"ContactAgentID"})


            Catch exp As Exception

                basErrorHandler.ShowErrorMsg(exp, False)
            Finally
                ' dsContact stays Nothing if an earlier step threw, so the check guards the
                ' Dispose call.
                If Not dsContact Is Nothing Then
                    dsContact.Dispose()
                End If
                UpdateUI()
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Runs once from the constructor; base initialization comes before column setup, and any
    ''' failure is rethrown to whoever creates the form.
    ''' </summary>
    Private Sub InitializeForm()

        Try
            Call MyBase.TFInitializeForm()
            Call SetupColumnHeaders()
        Catch exp As Exception
            Throw exp
        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwContactAgents

            .TFClear()
            .TFAddColumn("AgentContactCode", "Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactName", "Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("WebSiteUserName", "User Name", 100, HorizontalAlignment.Left, "")

        End With

    End Sub

    Public Overrides Sub UpdateUI()

        lnkAdd.Enabled = True
        ' Edit and Delete read SelectedItems(0), so they are enabled only when exactly one row is
        ' selected.
        lnkEdit.Enabled = (tflvwContactAgents.SelectedItems.Count = 1)
        lnkDelete.Enabled = (tflvwContactAgents.SelectedItems.Count = 1)

        MyBase.UpdateUI()

    End Sub

    ''' <summary>
    ''' Handles both Add and Edit; Add passes 0 as the agent ID, Edit passes the selected row's
    ''' ContactAgentID, and the list reloads only when the dialog returns OK.
    ''' </summary>
    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked, lnkAdd.LinkClicked

        Dim intContactAgentID As Integer
        Try
            If sender Is lnkAdd Then
                intContactAgentID = 0
            Else
                intContactAgentID = tflvwContactAgents.GetItem(CStr(tflvwContactAgents.SelectedItems(0).Tag))("ContactAgentID")
            End If
            Using frm As New frmContactAgent
            frm.SetContactID(mintContactID)
            frm.ContactAgentID = intContactAgentID

            If frm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
                Me.ContactID = mintContactID
            End If
            End Using

        Catch exp As Exception

            basErrorHandler.ShowErrorMsg(exp, False)
        End Try

    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked

        Me.Close()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Example: with a client width of 600 and a frame left of 8, the frame becomes 584
            ' wide, the list fills it less the panel and two 5-pixel gaps, and the panel sits 5
            ' pixels right of the list.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then

                Me.fraContactAgents.Width = Me.ClientRectangle.Width - (Me.fraContactAgents.Left * 2)
                Me.tflvwContactAgents.Width = Me.fraContactAgents.Width - 5 - Me.panContactAgents.Width - 5 - Me.tflvwContactAgents.Left
                Me.panContactAgents.Left = Me.tflvwContactAgents.Left + _
                    Me.tflvwContactAgents.Width + 5

            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then

                Me.fraContactAgents.Height = Me.ClientRectangle.Height - _
                        Me.fraContactAgents.Top - 8
                Me.tflvwContactAgents.Height = Me.fraContactAgents.Height - _
                        Me.tflvwContactAgents.Top - 5
                Me.panContactAgents.Height = Me.tflvwContactAgents.Height
                ' Pins the Close link to the bottom of the resized panel; any layout error below
                ' is silently ignored.
                Me.lnkClose.Top = Me.panContactAgents.Height - Me.lnkClose.Height

            End If
        Catch
        End Try

    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked

        Dim intContactAgentID As Integer
        Dim objContacts As BridaLin.IContacts

        Try
            ' The agent ID is read before the prompt, which defaults to No; the list reloads only
            ' when the service returns True.
            intContactAgentID = tflvwContactAgents.GetItem(CStr(tflvwContactAgents.SelectedItems(0).Tag))("ContactAgentID")
            If MsgBox("Are you sure you want to delete these carrier accounts?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                basMain.pstrMsgBoxTitle) = MsgBoxResult.Yes Then

                    objContacts = DirectCast(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                    If objContacts.DeleteContactAgent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                        intContactAgentID, basMain.pobjUser.UserName) Then
                        Me.ContactID = mintContactID
                    End If
            End If
        Catch exp As Exception

            basErrorHandler.ShowErrorMsg(exp, False)
        End Try

    End Sub

End Class
