' Handles the claim form's actions: deleting, cancelling and closing the claim, opening the
' line-item and contact dialogs, and refreshing menu and control state. A server-side write lock,
' whose ID is kept in mlngWriteLockID, is renewed before a delete and released on a successful
' delete, on cancel or on close. After each release the ID is set to 0 so the lock is not released
' a second time. Contact pickers set mstrContactType before their dialog opens, and the
' ContactPersonID setter uses it to choose which text boxes receive the person's details. Option
' Compare Text makes the string checks on contact type and sender name case-insensitive.
Option Compare Text

Imports BridaLin
Imports VB = Microsoft.VisualBasic


Partial Public Class frmClaim
	Inherits PRILAVEX.frmTFBase


	''' <summary>
	''' Reads the DataSet's pending deletions, so it must run before the changes are accepted,
	''' because accepting them removes deleted rows. Nothing checks for IDs already collected, so
	''' calling it twice adds the same IDs again.
	''' </summary>
	Public Sub GetDeletedRecords()
		' Stores all the records pending for delete in the protected collection
		' that will be deleted later when the record is saved
		Try
			Dim lngClaimLineItemID As Integer
			Dim dRow As DataRow

			'Capture the deleted items that may be present in the sets
			For Each dRow In mobjDSClaim.Tables("ClaimLineItems").Select(Nothing, Nothing, DataViewRowState.Deleted)
				With dRow
					' The current version of a deleted row cannot be read, so the Original version
					' is used. Rows with no stored ID fall back to 0 through Nz and are skipped.
					lngClaimLineItemID = Nz(.Item("ClaimLineItemID", DataRowVersion.Original), 0)
					If lngClaimLineItemID <> 0 Then
						mcolDeleteClaimLineItems.Add(lngClaimLineItemID)
					End If
				End With
			Next
		Catch excpThrown As Exception
			ShowErrorMsg(excpThrown, False)
		End Try
	End Sub

    ''' <summary>
    ''' Steps run in this order: confirm with the user, renew the write lock, delete on the server,
    ''' then release the lock. blnClosing becomes True only when the server delete returns True, and
    ''' the Finally block uses it to decide between closing the form and refreshing it.
    ''' </summary>
    Public Sub DeleteClaim()
        Dim objSystemUtilities As ISystemUtilities
        Dim objClaims As IClaims
        Dim blnClosing As Boolean
        Try
            blnClosing = False
            If (MsgBox("Are you sure you want to delete this claim?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No) Then
                Return
            End If

            objSystemUtilities = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            Try
                ' A zero ID means no lock is held. This throw and any renewal failure are caught
                ' just below and rethrown with the user-facing prefix, so the delete call is never
                ' reached.
                If (mlngWriteLockID = 0) Then Throw New Exception("No write lock specified on claim.")
                ' Renew the write lock
                If (objSystemUtilities.RenewWriteLock(pRequestSettings, "Claim", mobjDRClaim.Item("ClaimID"), mlngWriteLockID) = False) Then
                    Throw New Exception("Renew write lock failed.")
                End If
            Catch ex As Exception
                Throw New Exception("This claim could not be deleted because of the following reason:" & vbNewLine & ex.Message)
            End Try

            objClaims = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IClaims,BridaLin"))
            ' If the server returns False, no message is shown, the lock stays held and the form
            ' stays open.
            If objClaims.DeleteClaim(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRClaim.Item("ClaimID"), pobjUser.UserName) Then
                objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                ' Zeroing the ID stops OnClosed from releasing the same lock again when Close runs
                ' below.
                mlngWriteLockID = 0
                blnClosing = True
            End If
        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            objSystemUtilities = Nothing
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            If blnClosing = True Then
                ' Modified is cleared before Close, so the closing form no longer reports unsaved
                ' changes.
                Me.Modified = False
                Me.Close()
            Else
                UpdateUI()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' An unsaved new claim just closes. For an existing claim, the lock is released first, then
    ''' Modified is cleared and ClaimID is reassigned from the loaded row through the ClaimID
    ''' property.
    ''' </summary>
    Public Sub CancelClaim()
        If Me.AddNew = True Then
            Me.Close()
        Else
            If mlngWriteLockID <> 0 Then
                'Do this with the system utilities functions
                Dim objSystemUtilities As ISystemUtilities
                objSystemUtilities = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, True)
                mlngWriteLockID = 0
            End If
            Me.Modified = False
            Me.ClaimID = mobjDRClaim("ClaimID")
            UpdateUI()
        End If
    End Sub

	Public Overrides Sub UpdateUI()
		Dim frmMain As frmMDIMain
		Dim ctlTemp As System.Windows.Forms.Control
		Try
			' Skipped while Populating is set, so menus and controls are not refreshed mid-load.
			If Populating Then Exit Sub

			frmMain = pfrmMDIMain

			'File Menu Options:
			'  New - always enabled
			'  Open - always enabled
			'  Save - enabled only if modified
			'  Print - enabled for existing records
			'  Undo - enabled only when modified
			'  Delete - enabled only for existing records

			frmMain.SetApplicationFunction("File.New", True)
			frmMain.SetApplicationFunction("File.Open", True)
            ' Save needs the form to be both modified and writable, while Undo below needs only
            ' Modified. A modified read-only form can therefore still undo.
            frmMain.SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
            frmMain.SetApplicationFunction("File.Print", Not Me.AddNew)
			frmMain.SetApplicationFunction("File.Undo", Me.Modified)
            frmMain.SetApplicationFunction("File.Delete", Not AddNew And Not IsReadOnly)


			' Handle Master Bill details depending on whether it is a re-consigned shipment
			panReconCarrier.Enabled = optReconsignedYes.Checked
			' The panel's enabled state is copied to each child control individually.
			For Each ctlTemp In panReconCarrier.Controls
				ctlTemp.Enabled = panReconCarrier.Enabled
			Next ctlTemp

			MyBase.UpdateUI()

		Catch excpThrown As Exception
			ShowErrorMsg(excpThrown, False)
		End Try
	End Sub

	''' <summary>
	''' Fills the status combo with description/ID pairs from the lookup service. An empty result
	''' throws, which jumps past TFInitializeForm, so base initialisation is skipped.
	''' </summary>
	Private Sub InitializeForm()
        Dim dtblStatus As DataTable = Nothing
        Dim drowStatus As DataRow
		Try
            dtblStatus = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetClaimStatuses(pRequestSettings).Tables(0)

            With cboClaimStatus
                .Items.Clear()
                For Each drowStatus In dtblStatus.Rows
                    .Items.Add(New basStringUtils.ComboItem(drowStatus("ClaimStatusDescription"), drowStatus("ClaimStatusID")))
                Next drowStatus
                If .Items.Count = 0 Then Throw New Exception("Could not retrieve claim statuses from lookup table.")
            End With

            MyBase.TFInitializeForm()

        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            If (dtblStatus Is Nothing) = False Then dtblStatus.Dispose()
            dtblStatus = Nothing
            drowStatus = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' The dialog gets the form's own DataSet and claim row, so line-item edits land in the shared
    ''' data. Only an OK result marks the form modified, recomputes the totals and shows the total
    ''' as currency, with null shown as 0.
    ''' </summary>
    Private Sub lnkLineItems_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLineItems.LinkClicked
		Dim frm As frmClaimLineItems

		Try
			frm = New frmClaimLineItems()
			frm.ReturnForm = Me
			frm.IsReadOnly = Me.IsReadOnly

			frm.SetDataReferences(mobjDSClaim, mobjDRClaim)
            frm.ShowDialog(pfrmMDIMain)

			If frm.DialogResult = Windows.Forms.DialogResult.OK Then
				Modify()
				SyncClaimTotals(mobjDSClaim)
				lblTotalClaimAmount.Text = "Total Claim Amount: " & VB.Format(Nz(mobjDRClaim.Item("ClaimTotalAmount"), 0), "Currency")
			End If
		Catch excpThrown As Exception
			ShowErrorMsg(excpThrown, False)
		Finally
			If (frm Is Nothing) = False Then frm.Dispose()
			Me.UpdateUI()
		End Try

	End Sub


    ''' <summary>
    ''' Releases any lock still held, then disposes the DataSet and empties the delete collection.
    ''' The cleanup and MyBase.OnClosed sit in Finally, so they run even when the release fails.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Dim i As Integer
        Try
            'Release any write lock
            If mlngWriteLockID <> 0 Then
                Dim objSystemUtilities As ISystemUtilities
                objSystemUtilities = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                mlngWriteLockID = 0
            End If
        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            If mobjDSClaim Is Nothing = False Then mobjDSClaim.Dispose()
            mobjDRClaim = Nothing

            'clear collection manually since it is a VB.6 collection
            For i = 1 To mcolDeleteClaimLineItems.Count
                mcolDeleteClaimLineItems.Remove(1)
            Next i
            MyBase.OnClosed(e)
        End Try
    End Sub

    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetClaimContact.LinkClicked
        Dim frm As frmContactSearch
        Dim strContactType As String
        Dim strContactCode As String

        Try
            ' The sender's name is read late-bound. The search runs with contact type "Shipper",
            ' while mstrContactType "Claim" decides where a chosen person is written by
            ' ContactPersonID.
            If (sender.name = "lnkGetClaimContact") Then
                mstrContactType = "Claim"
                strContactType = "Shipper"
                strContactCode = txtClaimContactCode.Text
            End If

            frm = New frmContactSearch
            frm.ReturnForm = Me
            frm.ContactCode = strContactCode
            frm.ContactType = strContactType
            frm.ShowDialog(pfrmMDIMain)

        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            If (frm Is Nothing) = False Then frm.Dispose()
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkGetContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetClaimContactPerson.LinkClicked
        Dim frm As frmContactPersons
        Dim lngContactID As Integer

        Try
            If (sender.name() = "lnkGetClaimContactPerson") Then
                mstrContactType = "Claim"
                lngContactID = Nz(mobjDRClaim("ClaimContactID"), 0)
            End If


            ' Without a ClaimContactID (null or 0), an error is shown instead of the dialog. frm
            ' stays Nothing, so the Finally dispose is skipped.
            If lngContactID = 0 Then Throw New Exception("No contact has been specified.")
            frm = New frmContactPersons
            frm.ReturnForm = Me
            frm.ContactID = lngContactID
            frm.ShowDialog(pfrmMDIMain)
        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            If (frm Is Nothing) = False Then frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Setting a non-zero ID fetches that person and writes the first row's name, phone and fax
    ''' into the controls chosen by mstrContactType. For 0, only the name is set to an empty string
    ''' and phone and fax stay unassigned. An unmatched type writes nothing, but Modified is still
    ''' set.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)
            Dim objContacts As IContacts
            Dim dtblContacts As DataTable = Nothing
            Dim strContactPerson As String
            Dim strContactPersonPhone As String
            Dim strContactPersonFax As String

            Try
                If Value = 0 Then
                    strContactPerson = ""
                Else
                    objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                    dtblContacts = objContacts.GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                    If dtblContacts.Rows.Count = 0 Then
                        strContactPerson = ""
                        strContactPersonPhone = ""
                        strContactPersonFax = ""
                    Else
                        strContactPerson = Nz(dtblContacts.Rows(0).Item("ContactPersonName"))
                        strContactPersonPhone = Nz(dtblContacts.Rows(0).Item("ContactPersonPhone"))
                        strContactPersonFax = Nz(dtblContacts.Rows(0).Item("ContactPersonFax"))
                    End If
                End If

                ' Load into appropriate control based on type of contact information specified
                Select Case mstrContactType
                    Case "Claim"
                        txtClaimContactPersonName.Text = strContactPerson
                        txtClaimContactPersonPhone.Text = strContactPersonPhone
                        txtClaimContactPersonFax.Text = strContactPersonFax
                    Case "AssignedAgent"
                        txtAssignedCarrierContactPersonName.Text = strContactPerson
                        tfphoAssignedCarrierPhone.Text = strContactPersonPhone
                        tfphoAssignedCarrierFax.Text = strContactPersonFax
                    Case "ReconAgent"
                        txtReconCarrierContactPersonName.Text = strContactPerson
                        tfphoReconCarrierPhone.Text = strContactPersonPhone
                        tfphoReconCarrierFax.Text = strContactPersonFax
                End Select

                ' Set through MyBase even when Value is 0, so clearing the contact person also
                ' counts as a change.
                MyBase.Modified = True
            Catch excpThrown As Exception
                ShowErrorMsg(excpThrown, False)
            Finally
                If (dtblContacts Is Nothing) = False Then dtblContacts.Dispose()
                dtblContacts = Nothing
                Me.UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' One handler serves both agent links. The sender is matched by reference, and the link
    ''' decides mstrContactType, while the search is always for contact type "Agent".
    ''' </summary>
    Private Sub EditAgent(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAssignedCarrierContact.LinkClicked, lnkGetReconCarrierContact.LinkClicked
        Dim frm As frmContactSearch
        Try
            If sender Is lnkGetAssignedCarrierContact Then
                mstrContactType = "AssignedAgent"
            ElseIf sender Is lnkGetReconCarrierContact Then
                mstrContactType = "ReconAgent"
            Else
                Throw New Exception("Unexpected sender link.")
            End If

            frm = New frmContactSearch
            ' MdiParent is cleared because a form that is an MDI child cannot be shown modally
            ' with ShowDialog.
            frm.MdiParent = Nothing
            frm.ReturnForm = Me
            frm.ContactType = "Agent"
            frm.ShowDialog(pfrmMDIMain)
        Catch excpThrown As Exception
            ShowErrorMsg(excpThrown, False)
        Finally
            If (frm Is Nothing) = False Then frm.Dispose()
            UpdateUI()
        End Try
    End Sub

End Class
