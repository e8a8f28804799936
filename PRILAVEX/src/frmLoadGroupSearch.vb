' Searches load groups for the user's company and subscriber and lists the matches. The
' constructor fills the status drop-down and defines the list columns. Bill-to and agent contacts
' can be typed as codes or picked through a contact search dialog, and either way they resolve
' through the ContactID setter, which reads mstrContactType to decide which field it fills. Find
' sends every criterion to the remote loads service and binds the "LoadGroups" table to the list.
' Activating a row either opens a load group window or, when ReturnForm is set, hands the ID back
' to that form.
Option Compare Text

Imports BridaLin

Public Class frmLoadGroupSearch
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it fills controls that InitializeComponent
        ' creates.
        InitializeForm()
    End Sub

#End Region

    Private Sub InitializeForm()
        Dim ds As DataSet
        Dim objRow As DataRow

        Try
            ' Base initialization runs before this form's own setup.
            MyBase.TFInitializeForm()

            SetupColumnHeaders()

            ' The statuses come from the remote lookups service, and each row adds one drop-down
            ' entry.
            ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetLoadGroupStatuses(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)
            With cboLoadGroupStatus
                .Items.Clear()
                ' The blank first entry lets the user leave status empty, and lnkFind_LinkClicked
                ' then sends an empty string as the status.
                .Items.Add("")
                For Each objRow In ds.Tables(0).Rows
                    .Items.Add(objRow("LoadGroupStatus").ToString)
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objRow = Nothing
            ' ds is still Nothing here if the remote call threw before it was assigned.
            If Not ds Is Nothing Then
                ds.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list and defines six columns; the first argument of each column is the data
    ''' column it shows. Both construction and each Find call this, so every search starts with the
    ''' same layout.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Try
            With tflvwLoadGroups
                .TFClear()
                .TFAddColumn("LoadGroupID", "Load Group ID", 100, HorizontalAlignment.Left, "ID")
                .TFAddColumn("LoadGroupStatus", "Status", 100, HorizontalAlignment.Center, "")
                .TFAddColumn("LoadGroupDescription", "Description", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("NumberOfLoads", "Loads", 80, HorizontalAlignment.Center, "Integer")
                .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' UpdateUI is in Finally, so it runs even when adding columns fails.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Chosen contact IDs, where 0 means none. Both are passed unchanged to GetLoadGroups.
    ''' </summary>
    Private mintBillToContactID As Integer
    Private mintAgentContactID As Integer

    ''' <summary>
    ''' TextChanged sets these flags, and both Enter and the end of Leave clear them. A lookup
    ''' therefore happens on Leave only if the text was edited while the box had focus.
    ''' </summary>
    Private mbBillToContactCodeModified As Boolean
    Private mbAgentContactCodeModified As Boolean
    ''' <summary>
    ''' Holds "BillTo" or "Agent" and must be set before ContactID is assigned. With any other
    ''' value, the setter stores nothing but still sets Modified.
    ''' </summary>
    Private mstrContactType As String

    ''' <summary>
    ''' A nonzero ID is first checked by fetching the contact by ID; if no row comes back, a message
    ''' is shown and the value becomes 0. The result is stored in the field chosen by
    ''' mstrContactType, and the matching box shows the contact's code, or is cleared for 0.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            'The primary purpose of this function is to set the value of the Contact ID
            'based on the user's entry of a Contact Code.  In addition the Contact Code
            'is handled here.

            Dim objDS As DataTable
            Try
                Cursor.Current = Cursors.WaitCursor
                ' When Value is 0, objDS stays Nothing; the branches that read objDS.Rows(0) run
                ' only for a nonzero ID whose row was found.
                If Value <> 0 Then
                    objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If objDS.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Resetting to 0 sends control into the clearing branch below.
                        Value = 0
                    End If
                End If

                Select Case mstrContactType
                    Case "BillTo"
                        mintBillToContactID = Value
                        If mintBillToContactID = 0 Then
                            txtBillToContactCode.Text = ""
                        Else
                            txtBillToContactCode.Text = Nz(objDS.Rows(0)("ContactCode"))

                        End If
                    Case "Agent"
                        mintAgentContactID = Value
                        If mintAgentContactID = 0 Then
                            txtAgentContactCode.Text = ""
                        Else
                            txtAgentContactCode.Text = Nz(objDS.Rows(0)("ContactCode"))
                        End If
                End Select

            Catch exError As Exception
                ShowErrorMsg(exError, False)
            Finally
                If Not objDS Is Nothing Then
                    objDS.Dispose()
                End If

                ' These run in Finally, so the form is flagged modified and refreshed even when
                ' the lookup fails.
                Modified = True
                UpdateUI()
                Cursor.Current = Cursors.Default
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Resolves the typed code when focus leaves a contact box. An empty box clears the contact, an
    ''' unknown code is rejected and focus returns to the box, and a found code passes its ID to the
    ''' ContactID setter.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Leave, txtAgentContactCode.Leave
        Dim dtContact As DataTable

        Try
            If sender Is txtBillToContactCode Then
                If mbBillToContactCodeModified Then
                    If txtBillToContactCode.Text.Trim = "" Then
                        mstrContactType = "BillTo"
                        ContactID = 0
                    Else
                        ' The lookup by code uses SearchContextSubscriberID, while the ContactID
                        ' setter looks up by ID with SubscriberID.
                        dtContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact _
                             (pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtBillToContactCode.Text).Tables(0)

                        If dtContact.Rows.Count = 0 Then
                            MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                            ' Clearing the text raises TextChanged and sets the flag again; the
                            ' Finally block below resets it.
                            txtBillToContactCode.Text = ""
                            mintBillToContactID = 0
                            txtBillToContactCode.Focus()
                        Else
                            mstrContactType = "BillTo"
                            ' The setter fetches the contact again by ID and writes its stored
                            ' code back into the box.
                            ContactID = CType(dtContact.Rows(0)("ContactID"), Integer)
                        End If
                    End If
                End If
            ElseIf sender Is txtAgentContactCode Then
                If mbAgentContactCodeModified Then
                    If txtAgentContactCode.Text.Trim = "" Then
                        mstrContactType = "Agent"
                        ContactID = 0
                    Else
                        dtContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact _
                             (pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentContactCode.Text).Tables(0)

                        If dtContact.Rows.Count = 0 Then
                            MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                            txtAgentContactCode.Text = ""
                            mintAgentContactID = 0
                            txtAgentContactCode.Focus()
                        Else
                            mstrContactType = "Agent"
                            ContactID = CType(dtContact.Rows(0)("ContactID"), Integer)
                        End If
                    End If
                End If
            End If

        Catch exError As Exception
            ShowErrorMsg(exError, False)
        Finally
            ' Both flags are cleared whatever the branch or outcome, so the next Leave without an
            ' edit does no lookup.
            mbBillToContactCodeModified = False
            mbAgentContactCodeModified = False

            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
        End Try
    End Sub

    Private Sub txtContactCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.TextChanged, txtAgentContactCode.TextChanged
        If sender Is txtBillToContactCode Then
            mbBillToContactCodeModified = True
        ElseIf sender Is txtAgentContactCode Then
            mbAgentContactCodeModified = True
        End If
    End Sub

    ''' <summary>
    ''' Resetting on Enter keeps tabbing through a box from triggering a lookup on Leave.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Enter, txtAgentContactCode.Enter
        If sender Is txtBillToContactCode Then
            mbBillToContactCodeModified = False
        ElseIf sender Is txtAgentContactCode Then
            mbAgentContactCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the contact search as a modal dialog. mstrContactType is set first, so a ContactID
    ''' assignment made while the dialog is open goes to the field of the clicked link.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToContactCode.LinkClicked, _
     lnkGetAgentContactCode.LinkClicked
        Dim frmCont As frmContactSearch

        Try
            frmCont = New frmContactSearch
            frmCont.ReturnForm = Me

            If sender Is lnkGetBillToContactCode Then
                frmCont.ContactType = "BillTo"
                mstrContactType = "BillTo"
            ElseIf sender Is lnkGetAgentContactCode Then
                frmCont.ContactType = "Agent"
                mstrContactType = "Agent"
            End If
            ' ShowDialog blocks until the search form closes; the form is then disposed in
            ' Finally.
            frmCont.ShowDialog(pfrmMDIMain)
        Catch exError As System.Exception
            ShowErrorMsg(exError, False)
        Finally
            If Not frmCont Is Nothing Then
                frmCont.Dispose()
            End If

            UpdateUI()
        End Try
    End Sub
    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim intDSTorSTDDifferential As Integer
        Dim ds As DataSet

        Try
            ' The local offset from UTC in hours is sent with the search.
            intDSTorSTDDifferential = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)

            ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadGroups(pRequestSettings, _
                                                                              pobjUser.CompanyID, _
                                                                              pobjUser.SubscriberID, _
                                                                              Convert.ToInt32(tfdecLoadGroupID.Value), _
                                                                              txtLoadGroupDescription.Text.Trim, _
                                                                              cboLoadGroupStatus.Text.Trim, _
                                                                              datCreatedDateBegin.IntValue, _
                                                                              datCreatedDateEnd.IntValue, _
                                                                              Convert.ToInt32(tfdecLoadID.Value), _
                                                                              mintBillToContactID, _
                                                                              mintAgentContactID, _
                                                                              txtPRONumber.Text.Trim, _
                                                                              intDSTorSTDDifferential, _
                                                                              pobjUser.UserName)

            ' The columns are rebuilt before binding, so earlier results are cleared first.
            Call SetupColumnHeaders()

            ' The list binds the "LoadGroups" table keyed on LoadGroupID. OpenLoadGroup and the
            ' ItemActivate handler read the selected item's Tag as that ID.
            tflvwLoadGroups.SetDataTable(ds.Tables("LoadGroups"), New String() {"LoadGroupID"})

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub
    ''' <summary>
    ''' Stretches the frame and list to the client area and keeps the Find link 8 pixels from the
    ''' frame's right edge. For example, with client width 800 and fraMain.Left 8, the frame is 784
    ''' wide, and with a list Left of 8 the list is 768. Exceptions are swallowed, so a layout
    ''' failure never stops resizing.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Each dimension is adjusted only while the form is at least its minimum size in that
            ' dimension.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tflvwLoadGroups.Width = fraMain.Width - (tflvwLoadGroups.Left * 2)

                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwLoadGroups.Height = fraMain.Height - 8 - tflvwLoadGroups.Top
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the selected load group in a new window under the main MDI form, or in return mode
    ''' passes the ID to ReturnForm and closes this form.
    ''' </summary>
    Private Sub OpenLoadGroup()
        Dim frmLoad As frmLoadGroup
        Dim intLoadGroupID As Integer

        Try
            ' Throwing sends the prompt through ShowErrorMsg like any other error.
            If tflvwLoadGroups.SelectedItems.Count = 0 Then Throw New Exception("Please select a load group.")

            intLoadGroupID = CInt(tflvwLoadGroups.SelectedItems(0).Tag)

            If ReturnForm Is Nothing Then
                frmLoad = New frmLoadGroup
                frmLoad.MdiParent = pfrmMDIMain
                frmLoad.LoadGroupID = intLoadGroupID
                ' If LoadGroupID does not read back as the value just assigned, the window is
                ' disposed instead of shown.
                If frmLoad.LoadGroupID = intLoadGroupID Then
                    frmLoad.Show()
                Else
                    frmLoad.Dispose()
                End If
            Else
                ReturnForm.LoadGroupID = intLoadGroupID
                Me.Close()
            End If
        Catch exError As System.Exception
            ShowErrorMsg(exError, False)
        End Try
    End Sub
    ''' <summary>
    ''' Without ReturnForm, this defers to OpenLoadGroup. With ReturnForm, it passes back the ID and
    ''' sets DialogResult to OK instead of calling Close.
    ''' </summary>
    Private Sub tflvwLoadGroups_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoadGroups.ItemActivate
        If ReturnForm Is Nothing Then
            Call OpenLoadGroup()
        Else
            ReturnForm.LoadGroupID = CInt(tflvwLoadGroups.SelectedItems(0).Tag)
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base closing logic runs, so the base OnClosing sees False
        ' even after the ContactID setter marked the form modified.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

End Class
