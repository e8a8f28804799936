' Lets the user tick which contact groups one contact belongs to and saves the difference.
' Assigning ContactID loads every group with an IsInGroup check state into the list. Each tick or
' untick made after the form's first activation is queued in one of two keyed collections, and a
' new entry removes the same group from the opposite collection. OK sends the queued additions and
' then the removals to the IContacts service; Cancel closes without saving. UpdateUI enables OK
' only while there are changes.
Option Compare Text
Option Explicit On
Imports BridaLin

Public Class frmContactGroupMembership
	Inherits frmTFBase

	' local members
	Private mintContactID As Integer
	''' <summary>
	''' Pending removals and additions, each holding group IDs keyed as "K" plus the ID, so a group
	''' appears at most once in each.
	''' </summary>
	Private mcolDeleteGroups As New Collection
	Private mcolAddGroups As New Collection
	''' <summary>
	''' Stays False until the first activation, so check changes made while the list is being filled
	''' are not taken as user edits.
	''' </summary>
	Private mbActivated As Boolean

	Public Sub New()
		InitializeComponent()
		InitializeForm()
	End Sub

#Region " InitializeForm "

	Private Sub SetupColumnHeaders()

		With tflvwMain
			.TFClear()
			.CheckedColumnName = "IsInGroup"
			' The single column starts at the full list width; OnResize keeps it that way.
			.TFAddColumn("ContactGroupName", "Group", .Width, HorizontalAlignment.Left, "")
		End With

	End Sub


	Private Sub InitializeForm()
		TFInitializeForm()

		SetupColumnHeaders()

	End Sub

#End Region
#Region " OnResize "

	' handles the Resize event for this form
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If ResizeFormWidth >= Me.MinimumSize.Width Then

				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
				' Leaves room on the right of the list for the OK and Cancel links plus a 2 pixel
				' gap.
				tflvwMain.Width = fraMain.Width - (tflvwMain.Left * 2) - lnkOk.Width - 2

				lnkOk.Left = fraMain.Width - lnkOk.Width - 2
				lnkCancel.Left = lnkOk.Left

				If tflvwMain.Columns.Count > 0 Then tflvwMain.Columns.Item(0).Width = tflvwMain.Width

			End If

			If ResizeFormHeight >= Me.MinimumSize.Height Then

				fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
				tflvwMain.Height = fraMain.Height - 8 - tflvwMain.Top
			End If

		Catch excError As System.Exception
			' do nothing, for now
		End Try
	End Sub

#End Region
#Region " ContactID "

	Public Property ContactID() As Integer
		Get
			Return mintContactID
		End Get
		Set(ByVal Value As Integer)
			Try
				mintContactID = Value

				' The first table of the returned DataSet holds one row per group, and its
				' IsInGroup column drives the check boxes.
				Dim dtbContactGroups As DataTable = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactGroups(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintContactID).Tables(0)
				With tflvwMain
					SetupColumnHeaders()
					.SetDataTable(dtbContactGroups, New String() {"ContactGroupID"})
				End With

				' Modified is cleared only when loading succeeds; on failure the ID falls back to
				' zero.
				Modified = False

			Catch excError As Exception
				basErrorHandler.ShowErrorMsg(excError, False)
				mintContactID = 0

			Finally
				Populating = False
				UpdateUI()
			End Try
		End Set
	End Property

#End Region
#Region " lnkCancel_LinkClicked "

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Modified = False
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

#End Region
#Region " lnkOk_LinkClicked "

	Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Dim intListIndex As Integer
		Dim objContacts As IContacts

		Try
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			objContacts = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)


			' Collection indexes start at 1. All additions are sent before any removals; if a call
			' fails, the calls made before it have already been sent, and the form stays open and
			' still marked as modified.
			For intListIndex = 1 To mcolAddGroups.Count
				objContacts.SaveContactToGroup(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, ContactID, CInt(mcolAddGroups.Item(intListIndex)), basMain.pobjUser.UserName)
			Next

			For intListIndex = 1 To mcolDeleteGroups.Count
				objContacts.DeleteContactFromGroup(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, ContactID, CInt(mcolDeleteGroups.Item(intListIndex)), basMain.pobjUser.UserName)
			Next

			Modified = False
			DialogResult = System.Windows.Forms.DialogResult.OK

		Catch excError As Exception
			basErrorHandler.ShowErrorMsg(excError, False)

		Finally
			System.Windows.Forms.Cursor.Current = Cursors.Default
			objContacts = Nothing
		End Try
	End Sub

#End Region
#Region " tflvwMain_ItemCheck "

	Private Sub tflvwMain_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwMain.ItemCheck
		Dim intGroupID As Integer
		Dim intListIndex As Integer

		Try

			' validate
			If Not mbActivated Then Exit Sub

			' begin processing
			If e.NewValue <> 0 Then

				' checking, so add the group to the add group list and
				'   remove the group from the remove group list (if present)

				intGroupID = CInt(tflvwMain.Items.Item(e.Index).Tag)

				Try
					' A duplicate key makes Add raise an error, which is ignored so that ticking
					' the same group twice keeps one entry.
					mcolAddGroups.Add(intGroupID, "K" & intGroupID)
				Catch
				End Try

				' Cancels a pending removal, e.g. unticking group 5 and then ticking it again
				' leaves 5 only in the add list.
				For intListIndex = 1 To mcolDeleteGroups.Count
					If mcolDeleteGroups.Item(intListIndex) = intGroupID Then
						mcolDeleteGroups.Remove(intListIndex)
						Exit For
					End If
				Next

			Else

				' unchecking, so add the group to the remove group list and
				'   remove the group from the add group list (if present)

				intGroupID = CInt(tflvwMain.Items.Item(e.Index).Tag)

				Try
					' Unticking queues a removal even for a group that was only just ticked, e.g.
					' ticking then unticking group 5 leaves 5 in the delete list alone.
					mcolDeleteGroups.Add(intGroupID, "K" & intGroupID)
				Catch
				End Try

				For intListIndex = 1 To mcolAddGroups.Count
					If mcolAddGroups.Item(intListIndex) = intGroupID Then
						mcolAddGroups.Remove(intListIndex)
						Exit For
					End If
				Next

			End If

			Modify()

		Catch excError As Exception
			basErrorHandler.ShowErrorMsg(excError, False)

		Finally
			UpdateUI()
		End Try
	End Sub

#End Region
#Region " OnClosed "

	Protected Overrides Sub OnClosed(ByVal e As EventArgs)
		Dim intListIndex As Integer

		' get rid of the list contents
		For intListIndex = 1 To mcolDeleteGroups.Count
			' The loop count is read once at the start, so removing the first item that many times
			' empties the collection.
			mcolDeleteGroups.Remove(1)
		Next

		For intListIndex = 1 To mcolAddGroups.Count
			mcolAddGroups.Remove(1)
		Next

		MyBase.OnClosed(e)
	End Sub

#End Region
#Region " OnActivated "

	Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
		MyBase.OnActivated(e)
		Activate()

		If Not mbActivated Then
			mbActivated = True
		End If

	End Sub

#End Region
#Region " UpdateUI "

	Public Overrides Sub UpdateUI()
		lnkOk.Enabled = Modified
		' The second link reads Cancel while there are unsaved changes and Close otherwise.
		lnkCancel.Text = CStr(IIf(Modified, "Cancel", "Close"))
		MyBase.UpdateUI()

	End Sub

#End Region

End Class
