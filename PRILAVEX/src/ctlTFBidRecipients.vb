' Provides a user control that lists a bid request's recipients and lets the user add, edit and
' remove them, storing them as rows of the BidRecipients table in the dataset given through
' BidDataset. That dataset must be set before any link is used, because every handler and
' RefreshControlFromDataSet read the table directly. Recipients come from three search dialogs,
' from a manual entry form, or through AddRecipient and the DistributionListID setter. The search
' dialogs receive this control as ReturnControl, and the list is refreshed when they return OK.
' The manual, edit and AddRecipient paths run CheckForDupe before touching the table, then mark
' the parent form modified and raise the matching Recipient event. Option Compare Text makes every
' string comparison below case-insensitive, including the delivery method tests and the duplicate
' checks.
Option Compare Text

Public Class ctlTFBidRecipients
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The bid dataset shared with the owner. Only its BidRecipients table is read or changed here.
    ''' </summary>
    Private mobjDSBid As DataSet
    Private mnuCreateResponseBid As MenuItem
    Private mstrSystemOfMeasurement As String
    Private mobjDTItemsForPayload As DataTable

#Region " Events "
    Public Event RecipientAdded(ByVal sender As ctlTFBidRecipients, ByVal objDR As DataRow)
    Public Event RecipientRemoved(ByVal sender As ctlTFBidRecipients, ByVal objDR As DataRow)
    Public Event RecipientEdited(ByVal sender As ctlTFBidRecipients, ByVal objDR As DataRow)
#End Region

#Region " Constructor "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeControl()

    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Turns all four links on or off together. A later UpdateUI call still sets Delete and Edit
    ''' from the current selection, so those two can change again after this.
    ''' </summary>
    Public WriteOnly Property SetEnabled() As Boolean
        Set(ByVal value As Boolean)
            Me.lnkAddFromSearch.Enabled = value
            Me.lnkAddManual.Enabled = value
            Me.lnkDeleteRecipient.Enabled = value
            Me.lnkEditRecipient.Enabled = value
        End Set
    End Property

#End Region


#Region " Private Methods "

    ''' <summary>
    ''' Builds the columns and the three-entry search menu behind the Add From Search link. Finally
    ''' runs UpdateUI even if setup throws, so Edit and Delete start disabled while nothing is
    ''' selected.
    ''' </summary>
    Private Sub InitializeControl()
        Try

            SetupColumnHeaders()

            Me.lnkAddFromSearch.ContextMenu = New System.Windows.Forms.ContextMenu()

            Me.lnkAddFromSearch.ContextMenu.MenuItems.Add("Search Contact Persons", New System.EventHandler(AddressOf SearchContactPersons))
            Me.lnkAddFromSearch.ContextMenu.MenuItems.Add("Search Contacts To CONNECT!", New System.EventHandler(AddressOf SearchConnectContacts))
            Me.lnkAddFromSearch.ContextMenu.MenuItems.Add("Search Distribution Lists", New System.EventHandler(AddressOf SearchDistributionLists))


        Catch excep As Exception
            Throw excep
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the link panel 10 pixels from the right edge and fits the list to its left. For
    ''' example, width 600, panel width 100 and list left 8 give panel left 490 and list width 490 -
    ''' 16 = 474. Each axis is adjusted only while it is at or above MinimumSize. Layout errors are
    ''' swallowed so resizing never raises.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            If Me.Width >= Me.MinimumSize.Width Then
                Me.panLinks.Left = Me.Width - Me.panLinks.Width - 10
                Me.tflvwRecipients.Width = Me.panLinks.Left - (Me.tflvwRecipients.Left * 2)

            End If
            If Me.Height >= Me.MinimumSize.Height Then
                ' Uses the panel's top offset as an equal bottom margin. For example, height 300
                ' and top 8 give a panel and list height of 284.
                Me.panLinks.Height = Me.Height - (Me.panLinks.Top * 2)
                Me.tflvwRecipients.Height = panLinks.Height
            End If
        Catch excp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The first argument of each column names a BidRecipients column. The list must be cleared
    ''' first, because this also runs on every full refresh.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwRecipients
            .TFClear()
            .TFAddColumn("DeliveryMethod", "Deliver Via", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactCode", "Contact Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactServiceDescription", "Service", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactPersonName", "Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactPersonEmail", "Email", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactPersonFax", "Fax", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactPersonPhone", "Phone", 100, HorizontalAlignment.Left, "")
        End With
    End Sub

    ''' <summary>
    ''' Edit and Delete act on SelectedItems(0), so they are allowed only when exactly one row is
    ''' selected. Zero or several selections disable both.
    ''' </summary>
    Private Sub UpdateUI()
        Me.lnkDeleteRecipient.Enabled = Me.tflvwRecipients.SelectedItems.Count = 1
        Me.lnkEditRecipient.Enabled = Me.tflvwRecipients.SelectedItems.Count = 1
    End Sub

    ''' <summary>
    ''' Passing False skips rebinding the list and only re-evaluates the link states.
    ''' </summary>
    Public Sub RefreshControlFromDataSet(Optional ByVal bRefreshUserEditableFields As Boolean = True)
        Try
            If bRefreshUserEditableFields Then
                With Me.tflvwRecipients
                    SetupColumnHeaders()
                    Dim strKeyFields(0) As String
                    ' BidRecipientScreenID is the key the list is bound with. Edit and Delete
                    ' later look rows up from the selected item's Tag, using GetItem or Rows.Find,
                    ' and Rows.Find needs the table's primary key to match that Tag.
                    strKeyFields(0) = "BidRecipientScreenID"
                    .SetDataTable(mobjDSBid.Tables("BidRecipients"), strKeyFields)
                End With
            End If
            UpdateUI()
        Catch excep As Exception
            Throw excep

        End Try
    End Sub

    Private Sub lnkAddFromSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFromSearch.LinkClicked
        Try
            ' Opens the search menu at the centre of the link. CInt rounds half values to even, so
            ' a width of 101 gives x = 50.
            Me.lnkAddFromSearch.ContextMenu.Show(Me.lnkAddFromSearch, New Point(CInt(Me.lnkAddFromSearch.Width / 2), CInt(Me.lnkAddFromSearch.Height / 2)))
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is given this control and its parent form, and works through them. On OK the list
    ''' is only rebound here. Finally disposes the dialog whether it succeeded or failed.
    ''' </summary>
    Private Sub SearchContactPersons(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objFrm As frmContactPersonSearch

        Try
            objFrm = New frmContactPersonSearch
            objFrm.Text = "Check the contact persons you want to add to this bid request."
            ' Limits the search to Agent contacts. Check boxes allow several persons to be picked
            ' at once.
            objFrm.SetContactType("Agent", True)
            objFrm.ShowCheckBoxes(True)
            objFrm.ReturnForm = Me.ParentForm
            objFrm.ReturnControl = Me
            objFrm.ShowDialog(pfrmMDIMain)
            If objFrm.DialogResult = DialogResult.OK Then
                RefreshControlFromDataSet()
            End If
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If objFrm IsNot Nothing Then
                objFrm.Dispose()
            End If
        End Try
    End Sub

    Private Sub SearchDistributionLists(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objFrm As frmDistributionListSearch
        Try
            objFrm = New frmDistributionListSearch
            objFrm.Text = "Select a Distribution List"
            objFrm.ReturnForm = Me.ParentForm
            objFrm.ReturnControl = Me
            objFrm.ShowDialog(pfrmMDIMain)
            If objFrm.DialogResult = DialogResult.OK Then
                RefreshControlFromDataSet()
            End If
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If objFrm IsNot Nothing Then
                objFrm.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the other searches, using the message-addressing form to pick
    ''' contacts.
    ''' </summary>
    Private Sub SearchConnectContacts(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objFrm As frmMessageTo
        Try
            objFrm = New frmMessageTo
            objFrm.ReturnForm = Me.ParentForm
            objFrm.ReturnControl = Me
            objFrm.ShowDialog(pfrmMDIMain)
            If objFrm.DialogResult = DialogResult.OK Then
                RefreshControlFromDataSet()
            End If
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If objFrm IsNot Nothing Then
                objFrm.Dispose()
            End If
            objFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The new row is built detached from the table, so cancelling the form leaves the table
    ''' unchanged. It is added only after OK and a passing duplicate check.
    ''' </summary>
    Private Sub lnkAddManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddManual.LinkClicked
        Dim objDR As DataRow
        Try
            objDR = Me.mobjDSBid.Tables("BidRecipients").NewRow()

            Dim objfrm As New frmBidRecipient(False)
            objfrm.ReturnForm = Me.ParentForm
            objfrm.SetBidRecipientRow(objDR)
            objfrm.Text = "Add Recipient"
            objfrm.ReturnForm = Me.ParentForm
            objfrm.ShowDialog(pfrmMDIMain)

            If objfrm.DialogResult = DialogResult.OK Then
                ' Passing 0 as the screen ID means that only rows whose BidRecipientScreenID is
                ' nonzero are compared. If a duplicate is found, the exception skips the add and
                ' goes straight to ShowErrorMsg.
                CheckForDupe(0, Nz(objDR.Item("DeliveryMethod")), Nz(objDR.Item("AgentContactID"), 0), Nz(objDR.Item("AgentContactServiceID"), 0), Nz(objDR.Item("AgentContactPersonEmail")), Nz(objDR.Item("AgentContactPersonFax")), Nz(objDR.Item("AgentContactPersonPhone")))
                Me.mobjDSBid.Tables("BidRecipients").Rows.Add(objDR)
                Me.RefreshControlFromDataSet()
                ' The parent form must be a frmTFBase, or this cast throws.
                CType(Me.ParentForm, frmTFBase).Modify()
                RaiseEvent RecipientAdded(Me, objDR)
            End If
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            objDR = Nothing
        End Try
    End Sub

    Private Sub lnkEditRecipient_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditRecipient.LinkClicked
        Dim objDR As DataRow
        Try
            If Me.tflvwRecipients.SelectedItems.Count = 0 Then Exit Sub
            ' BeginEdit lets the row's values be restored by CancelEdit if the form is cancelled
            ' or a later step throws.
            objDR = Me.tflvwRecipients.GetItem(CStr(Me.tflvwRecipients.SelectedItems(0).Tag))
            objDR.BeginEdit()
            Dim objfrm As New frmBidRecipient(False)
            objfrm.ReturnForm = Me.ParentForm
            objfrm.SetBidRecipientRow(objDR)
            objfrm.Text = "Edit Recipient"
            objfrm.ShowDialog(pfrmMDIMain)
            If objfrm.DialogResult = DialogResult.OK Then
                ' The row's own screen ID is passed so that the row is not reported as a duplicate
                ' of itself. For example, if row 3 is edited without changes, row 3 is skipped and
                ' no exception is raised.
                CheckForDupe(Nz(objDR.Item("BidRecipientScreenID"), 0), Nz(objDR.Item("DeliveryMethod")), Nz(objDR.Item("AgentContactID"), 0), Nz(objDR.Item("AgentContactServiceID"), 0), Nz(objDR.Item("AgentContactPersonEmail")), Nz(objDR.Item("AgentContactPersonFax")), Nz(objDR.Item("AgentContactPersonPhone")))
                ' Copies the edited values into the table row found by the selected item's Tag.
                ' This runs after the duplicate check, so a duplicate never reaches the table.
                Me.mobjDSBid.Tables("BidRecipients").Rows.Find(Me.tflvwRecipients.SelectedItems(0).Tag).ItemArray = objDR.ItemArray
                CType(Me.ParentForm, frmTFBase).Modify()
                Me.RefreshControlFromDataSet()
                RaiseEvent RecipientEdited(Me, objDR)
            Else
                objDR.CancelEdit()
            End If
        Catch excep As Exception
            ShowErrorMsg(excep, False)
            ' Reached on a duplicate or any other failure, so the row's edits are rolled back.
            objDR.CancelEdit()
        Finally
            objDR = Nothing
        End Try
    End Sub

    Private Sub lnkDeleteRecipient_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteRecipient.LinkClicked
        Dim objDR As DataRow
        Try
            If Me.tflvwRecipients.SelectedItems.Count = 0 Then Exit Sub
            objDR = Me.mobjDSBid.Tables("BidRecipients").Rows.Find(Me.tflvwRecipients.SelectedItems(0).Tag)
            ' Rows.Remove works like Delete followed by AcceptChanges on that row. No pending
            ' deletion stays in the dataset, and the row passed to RecipientRemoved is already
            ' detached.
            Me.mobjDSBid.Tables("BidRecipients").Rows.Remove(objDR)
            Me.RefreshControlFromDataSet()
            CType(Me.ParentForm, frmTFBase).Modify()
            RaiseEvent RecipientRemoved(Me, objDR)

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            objDR = Nothing
        End Try
    End Sub

    Private Sub tflvwRecipients_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRecipients.ItemActivate
        ' Activating an item edits it only when the Edit link is enabled, which normally means
        ' exactly one row is selected.
        If Me.lnkEditRecipient.Enabled Then Me.lnkEditRecipient_LinkClicked(Nothing, Nothing)
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Requires a contact ID when the delivery method is CONNECT!. Any other method needs at least
    ''' one non-blank email, fax or phone value. The list is not rebound here. Errors, including
    ''' duplicates, are shown and not rethrown, so callers that loop keep going.
    ''' </summary>
    Public Sub AddRecipient(ByVal strDeliveryMethod As String, ByVal intContactID As Integer, ByVal intContactServiceID As Integer, ByVal strServiceDescription As String, ByVal strContactCode As String, ByVal strName As String, ByVal strEmail As String, ByVal strFax As String, ByVal strPhone As String)
        Try


            If strDeliveryMethod = "CONNECT!" Then
                If intContactID = 0 Then
                    Throw New Exception("Cannot add recipient because there is no valid delivery information for this FenvaLix contact.")
                End If
            ElseIf strEmail.Trim = "" And strFax.Trim = "" And strPhone.Trim = "" Then
                Throw New Exception("Cannot add recipient because there is no valid delivery information.")
            End If


            ' Screen ID 0 is passed here as well. The new row is never bound to the list and has
            ' no screen ID set in this method.
            CheckForDupe(0, strDeliveryMethod, intContactID, intContactServiceID, strEmail, strFax, strPhone)
            Dim objDR As DataRow = Me.mobjDSBid.Tables("BidRecipients").NewRow()
            objDR("DeliveryMethod") = strDeliveryMethod
            objDR.Item("AgentContactID") = intContactID
            objDR.Item("AgentContactServiceID") = intContactServiceID

            objDR.Item("AgentContactCode") = strContactCode
            objDR.Item("AgentContactServiceDescription") = strServiceDescription
            objDR.Item("AgentContactPersonName") = strName
            objDR.Item("AgentContactPersonEmail") = strEmail
            objDR.Item("AgentContactPersonFax") = strFax
            objDR.Item("AgentContactPersonPhone") = strPhone

            Me.mobjDSBid.Tables("BidRecipients").Rows.Add(objDR)
            CType(Me.ParentForm, frmTFBase).Modify()
            RaiseEvent RecipientAdded(Me, objDR)
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try
    End Sub

    Public Property BidDataset() As DataSet
        Get
            Return Me.mobjDSBid
        End Get
        Set(ByVal Value As DataSet)
            If Value IsNot Nothing Then
                Me.mobjDSBid = Value
                Me.RefreshControlFromDataSet()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loads a distribution list through the remoting helper's IContacts service and adds each of
    ''' its recipients with AddRecipient. Each recipient is validated and duplicate-checked on its
    ''' own. A rejected recipient shows its own error and does not stop the rest.
    ''' </summary>
    Public WriteOnly Property DistributionListID() As Integer
        Set(ByVal value As Integer)
            Dim objDSTemp As DataSet = Nothing
            Dim objDRDL As DataRow

            Try
                objDSTemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetDistributionList(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CStr(value), True, pobjUser.UserName)
                ' Emptiness is tested on the first table, but recipients are read from the
                ' DistributionListRecipients table.
                If objDSTemp.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Distribution list not found.")
                Else
                    For Each objDRDL In objDSTemp.Tables("DistributionListRecipients").Rows
                        Me.AddRecipient(Nz(objDRDL.Item("DeliveryMethod")), Nz(objDRDL.Item("RecipientContactID"), 0), Nz(objDRDL.Item("RecipientContactServiceID"), 0), Nz(objDRDL.Item("RecipientContactServiceDescription")), Nz(objDRDL.Item("RecipientContactCode")), Nz(objDRDL.Item("RecipientName")), Nz(objDRDL.Item("RecipientEmail")), Nz(objDRDL.Item("RecipientFax")), Nz(objDRDL.Item("RecipientPhone")))
                    Next
                End If
            Catch excep As Exception
                ShowErrorMsg(excep, False)
            Finally
                objDRDL = Nothing
                If objDSTemp IsNot Nothing Then
                    ' The temporary dataset is disposed whether the lookup succeeded or failed.
                    objDSTemp.Dispose()
                End If
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Returns 0 when the count cannot be read, for example before BidDataset is set or when the
    ''' table is missing.
    ''' </summary>
    Public ReadOnly Property RecipientCount() As Integer
        Get
            Try
                Return Me.mobjDSBid.Tables("BidRecipients").Rows.Count
            Catch
                Return 0
            End Try
        End Get
    End Property
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' A row counts as a duplicate only when it has a different screen ID and the same delivery
    ''' method, contact ID and service ID. It must also have an equal address for that method: email
    ''' for Email, fax for Fax, phone for Phone. Any other method, such as CONNECT!, never matches,
    ''' so it never throws. It signals by throwing, so callers must run it before changing the
    ''' table.
    ''' </summary>
    Private Sub CheckForDupe(ByVal intBidRecipientScreenID As Integer, ByVal strDeliveryMethod As String, ByVal intContactID As Integer, ByVal intContactServiceID As Integer, ByVal strEmail As String, ByVal strFax As String, ByVal strPhone As String)
        For Each objDR As DataRow In Me.mobjDSBid.Tables("BidRecipients").Rows
            If CInt(Nz(objDR.Item("BidRecipientScreenID"), 0)) <> intBidRecipientScreenID Then
                If objDR.Item("DeliveryMethod") = strDeliveryMethod Then
                    If (Nz(objDR.Item("AgentContactID"), 0) = intContactID And Nz(objDR.Item("AgentContactServiceID"), 0) = intContactServiceID) Then
                        If (strDeliveryMethod = "Email" And strEmail = Nz(objDR.Item("AgentContactPersonEmail"))) Or (strDeliveryMethod = "Fax" And strFax = Nz(objDR.Item("AgentContactPersonFax"))) Or (strDeliveryMethod = "Phone" And strPhone = Nz(objDR.Item("AgentContactPersonPhone"))) Then
                            Throw New Exception("Recipient has already been added to bid request.")
                        End If
                    End If
                End If
            End If
        Next

    End Sub

#End Region

#Region " MemberVariables "
    Public Property SystemOfMeasurement() As String
        Get
            Return mstrSystemOfMeasurement
        End Get
        Set(ByVal Value As String)
            mstrSystemOfMeasurement = Value
        End Set
    End Property


    ''' <summary>
    ''' Write-only, and the table is kept in mobjDTItemsForPayload.
    ''' </summary>
    Public WriteOnly Property ItemsForPayload As DataTable
        Set(ByVal value As DataTable)
            mobjDTItemsForPayload = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Re-evaluates Edit and Delete after each mouse release, because clicks can change the
    ''' selection count.
    ''' </summary>
    Private Sub tflvwRecipients_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwRecipients.MouseUp
        UpdateUI()
    End Sub

End Class
