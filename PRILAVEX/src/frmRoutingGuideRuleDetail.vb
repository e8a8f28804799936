' A dialog that edits one routing-guide rule detail row: include or exclude, an agent contact with
' one of its services, and a service mode. SetRuleDetailDataRow loads the controls from the row,
' and the ContactID setter fetches the contact and its services over remoting to fill the service
' list. A code typed into the agent box is resolved when the box loses focus. OK writes IDs and
' display text back into the same row and closes with DialogResult.OK. The Populating flag marks
' programmatic fills so they are not counted as user edits.
Option Compare Text

Imports BridaLin

Public Class frmRoutingGuideRuleDetail

    ''' <summary>
    ''' The caller's row, which OK edits in place. The caller sees the changes through its own
    ''' table.
    ''' </summary>
    Private mobjDRRuleDetail As DataRow

    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Set only by typing while Populating is False, and cleared on Enter and after Leave, so Leave
    ''' queries the server only when the code was actually edited.
    ''' </summary>
    Private mbAgentCodeModified As Boolean

    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Call this after construction, because the mode list is filled in InitializeForm. If loading
    ''' throws, the exception is rethrown and the Finally block skips the reset, leaving Populating
    ''' True.
    ''' </summary>
    Public Sub SetRuleDetailDataRow(ByRef objDR As DataRow)

        Dim bOldPop As Boolean

        Try
            bOldPop = False
            Populating = True
            mobjDRRuleDetail = objDR
            With mobjDRRuleDetail

                If Nz(.Item("IsExclude"), False) Then optExclude.Checked = True Else optInclude.Checked = True

                mintAgentContactID = Nz(.Item("AgentContactID"), 0)
                ' Assigning ContactID runs the setter, which rebuilds cboContactService. The
                ' service selection below must therefore follow this line.
                ContactID = mintAgentContactID

                ' A nonzero Integer counts as True. With contact 0 the setter has cleared the
                ' service list, so there is nothing to select.
                If mintAgentContactID Then
                    Dim item As ComboItem
                    For Each item In cboContactService.Items
                        ' A null service ID becomes 0, which matches the "(All Services)" item
                        ' that the setter adds first.
                        If item.ID = Nz(.Item("AgentContactServiceID"), 0) Then
                            cboContactService.SelectedItem = item
                            Exit For
                        End If
                    Next
                End If

                Dim mode As ComboItem
                For Each mode In cboServiceMode.Items
                    ' A null ServiceModeID becomes 0 and selects "(All Modes)".
                    If mode.ID = Nz(.Item("ServiceModeID"), 0) Then
                        cboServiceMode.SelectedItem = mode
                        Exit For
                    End If
                Next

            End With
        Catch ex As Exception
            bOldPop = True
            Throw ex
        Finally
            If Not bOldPop Then
                Populating = False
                Modified = False
                UpdateUI()
            End If
        End Try

    End Sub

    Public Property ContactID() As Integer
        Get
            Return mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Dim dtAgent As DataTable
            Dim intServiceID As Integer
            Dim i As Integer
            Dim dr As DataRow
            Dim bOld As Boolean

            Try
                ' Saves the caller's Populating state so the Finally block restores it. When
                ' called from SetRuleDetailDataRow, it stays True.
                bOld = Populating

                ' lookup and display the selected contact
                If Value = 0 Then
                    ' Exit Property still runs the Finally block, so UpdateUI disables the now
                    ' empty service list.
                    mintAgentContactID = 0
                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""
                    cboContactService.Items.Clear()
                    Exit Property
                End If

                dtAgent = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                ' Set only after the lookup, so the text assignments below do not mark the agent
                ' code as user-edited.
                Populating = True

                ' An ID with no matching contact is treated as no contact.
                If dtAgent.Rows.Count = 0 Then mintAgentContactID = 0 Else mintAgentContactID = Value
                If mintAgentContactID = 0 Then
                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""
                    Exit Property
                End If

                txtAgentCode.Text = dtAgent.Rows(0).Item("ContactCode")
                txtAgentName.Text = Nz(dtAgent.Rows(0).Item("ContactName"))
                ' The contact's own service ID, preselected below if it is among the fetched
                ' services.
                intServiceID = Nz(dtAgent.Rows(0).Item("ContactServiceID"), 0)

                dtAgent = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactServices( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID).Tables(0)

                With cboContactService
                    .Items.Clear()
                    ' ID 0 is the "all services" sentinel, and OK stores 0 with the "(All
                    ' Services)" label.
                    .Items.Add(New ComboItem("(All Services)", 0))

                    For Each dr In dtAgent.Rows
                        .Items.Add(New ComboItem(dr.Item("ServiceDescription"), dr.Item("ContactServiceID")))
                    Next

                    ' When the contact has no service, nothing is selected. OK reads an empty
                    ' selection as 0.
                    If (intServiceID > 0) Then
                        For i = 0 To .Items.Count - 1

                            If CType(.Items(i), ComboItem).ID = intServiceID Then
                                .SelectedIndex = i
                                Exit For
                            End If
                        Next

                    End If
                End With

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                Populating = bOld
                ' At this point dtAgent holds the services table if the code got that far.
                If Not dtAgent Is Nothing Then dtAgent.Dispose()
                UpdateUI()
            End Try


        End Set
    End Property

    ''' <summary>
    ''' Opens the contact search modally, seeded with the current code, and passes this form as
    ''' ReturnForm. UpdateUI then refreshes the controls afterwards.
    ''' </summary>
    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked

        Dim frmSearch As frmContactSearch

        Try
            frmSearch = New frmContactSearch

            frmSearch.ContactType = "Agent"
            frmSearch.ContactCode = txtAgentCode.Text
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            frmSearch.Dispose()
            UpdateUI()
        End Try

    End Sub

    Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter
        mbAgentCodeModified = False
    End Sub
    ''' <summary>
    ''' An empty code clears the contact. Otherwise the code is looked up under
    ''' SearchContextSubscriberID, which differs from the SubscriberID the ContactID setter uses. A
    ''' hit assigns ContactID, which reloads the contact by ID.
    ''' </summary>
    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave

        Dim dt As DataTable

        Try
            If mbAgentCodeModified Then

                If Trim(txtAgentCode.Text) = "" Then

                    ContactID = 0

                Else

                    dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                            pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)

                    If dt.Rows.Count = 0 Then

                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                        ContactID = 0
                        ' Returns focus to the box so the user can retype the code.
                        txtAgentCode.Focus()

                    Else

                        ContactID = dt.Rows(0).Item("ContactID")

                    End If

                End If

            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Cleared in every case, so leaving the box again without edits does not repeat the
            ' lookup.
            mbAgentCodeModified = False
            If Not dt Is Nothing Then dt.Dispose()
        End Try

    End Sub

    Protected Sub txtAgentCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged
        ' Fills done under Populating are ignored, so only keystrokes mark the code as changed.
        If Not Populating Then mbAgentCodeModified = True
    End Sub

    ''' <summary>
    ''' Fills the mode list once, with the sentinel "(All Modes)" as ID 0 first, followed by every
    ''' server mode.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dt As DataTable
        Dim dr As DataRow

        Try

            TFInitializeForm()

            Dim lobjLookups As ILookups = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin"))

            cboServiceMode.Items.Add(New ComboItem("(All Modes)", 0))
            dt = lobjLookups.GetServiceModes(pRequestSettings).Tables(0)
            For Each dr In dt.Rows
                cboServiceMode.Items.Add(New ComboItem(dr.Item("ServiceModeDescription"), dr.Item("ServiceModeID")))
            Next
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Loading the lookups is not an edit, so the form starts unmodified.
            Modified = False
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Closing with Cancel leaves the row exactly as it was passed in.
        Modified = False
        DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Validates the input, then copies IDs and display labels into the row. Any error is shown
    ''' here and DialogResult stays unset, so the dialog remains open.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Dim intServiceID, intModeID As Integer

        Dim bOldPop As Boolean

        Try
            bOldPop = False

            If cboContactService.SelectedItem Is Nothing Then intServiceID = 0 Else intServiceID = CType(cboContactService.SelectedItem, ComboItem).ID
            If cboServiceMode.SelectedItem Is Nothing Then intModeID = 0 Else intModeID = CType(cboServiceMode.SelectedItem, ComboItem).ID
            ' A rule needs a contact or a mode. For example, contact 0 and mode 0 raises the
            ' message, while contact 0 with mode 3 is accepted as all carriers in that mode.
            If mintAgentContactID = 0 And intModeID = 0 Then
                Throw New Exception("You must specify a carrier and/or a mode.")
            End If

            'add new detail attributes to the table
            mobjDRRuleDetail("IsExclude") = optExclude.Checked
            ' Stores a readable form of the flag next to IsExclude.
            mobjDRRuleDetail("RuleDetailType") = IIf(optExclude.Checked, "Exclude", "Include")

            mobjDRRuleDetail("AgentContactID") = mintAgentContactID
            ' A stored 0 is paired with its "all" label so displays need no extra lookup. The same
            ' applies to service and mode below.
            mobjDRRuleDetail("AgentContactName") = IIf(mintAgentContactID = 0, "(All Carriers)", txtAgentName.Text)

            mobjDRRuleDetail("AgentContactServiceID") = intServiceID
            mobjDRRuleDetail("AgentContactServiceDescription") = IIf(intServiceID = 0, "(All Services)", cboContactService.Text)

            mobjDRRuleDetail("ServiceModeID") = intModeID
            mobjDRRuleDetail("ServiceModeDescription") = IIf(intModeID = 0, "(All Modes)", cboServiceMode.Text)

            Modified = False
            DialogResult = DialogResult.OK

        Catch ex As Exception
            bOldPop = True
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' UpdateUI runs only after a failure, because success closes the dialog.
            If bOldPop Then
                UpdateUI()
            End If
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        ' Services depend on the chosen contact, so the list is usable only when a contact is set.
        cboContactService.Enabled = Not (mintAgentContactID = 0)

        MyBase.UpdateUI()

    End Sub

End Class
