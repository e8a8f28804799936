' Lets the user add or edit one equipment log entry attached to a load. The caller must call
' SetLoadEquipmentLogID first: an ID of 0 starts a blank entry dated today, while any other ID
' loads the stored row and fills the fields. The EquipmentID property checks an ID against the
' equipment service and shows its description. It is reached both from loading and from leaving
' the equipment box after the user typed in it. Save validates the entry, sends every field to the
' loads service and closes the form with OK.
Option Compare Text

Public Class frmLoadEquipmentLogEntry
#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		InitializeForm()
	End Sub

#End Region

	Private mintLoadID As Integer
	Private mintLoadEquipmentLogID As Integer
	Private mintEquipmentID As Integer
	Private mbEquipmentIDModified As Boolean

	Public Sub SetLoadEquipmentLogID(ByVal intLoadEquipmentLogID As Integer, ByVal intLoadID As Integer, _
	 ByVal strSystemOfMeasurement As String)
		' NOTE: intLoadID is always passed in because this form may be used to ADD log entries for a really-saved load -
		'	OR to EDIT a log entry for a load which is not yet a really-saved entry (i.e. not yet added to tblLoads)
		Dim dsTemp As DataSet
		Dim drTemp As DataRow
		Dim blnError As Boolean

		Try
			blnError = False

			mintLoadEquipmentLogID = intLoadEquipmentLogID
			mintLoadID = intLoadID

			' Option Compare Text makes this comparison case-insensitive, so "metric" also selects
			' kilometres.
			If strSystemOfMeasurement = "Metric" Then
				lblMileage.Text = "Km logged:"
			Else
				lblMileage.Text = "Miles logged:"
			End If

			' A zero ID means a new entry, which is marked Modified so Save is enabled at once.
			If intLoadEquipmentLogID = 0 Then
				mintLoadEquipmentLogID = 0

				Call ClearFields(Me)

				datLogDate.IntValue = ConvertDateToInteger(Today())

				Modified = True
				AddNew = True

				Exit Try
			End If

			' The row is looked up by both the load ID and the log ID.
			dsTemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetLoadEquipmentLog( _
			 pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadID, intLoadEquipmentLogID)
			If dsTemp.Tables(0).Rows.Count = 0 Then Throw New Exception("Log entry not found.")

			drTemp = dsTemp.Tables(0).Rows(0)

			' Going through the property runs the equipment lookup and fills the description; the
			' property may set Modified, which is why Modified is reset to False afterwards.
			EquipmentID = Nz(drTemp("EquipmentID"), 0)

			datLogDate.IntValue = drTemp("LogDateInt")
			tfdecMilesLogged.Value = Nz(drTemp("MilesLogged"), 0)

			txtComments.Text = Nz(drTemp("Comments"))

			Modified = False

		Catch exp As Exception
			blnError = True
			' The error is rethrown after cleanup, so the caller must handle a missing entry or a
			' service failure.
			Throw exp

		Finally
			If Not dsTemp Is Nothing Then dsTemp.Dispose()
			drTemp = Nothing

			Populating = False
			' UpdateUI runs only when loading succeeded.
			If blnError = False Then UpdateUI()
		End Try
	End Sub

	Public Property EquipmentID() As Integer
		Get
			Return mintEquipmentID
		End Get
		Set(ByVal Value As Integer)
			Dim dsTemp As DataSet
			Dim drTemp As DataRow
			Dim blnPopulating As Boolean

			Try
				' The caller's Populating state is saved and restored, so a call made while
				' populating stays in that state; setting it True stops the TextChanged handler
				' from flagging the programmatic box update as a user edit.
				blnPopulating = Populating
				Populating = True

				If Value = 0 Then
					' Clearing an ID that is already 0 does not mark the form modified.
					If mintEquipmentID <> Value Then Modified = True

					mintEquipmentID = 0

					tfdecEquipmentID.Value = 0

					txtEquipmentDescription.Text = ""

					Exit Try
				End If

				dsTemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipment( _
				 pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)
				If dsTemp.Tables(0).Rows.Count = 0 Then Throw New Exception("Invalid equipment ID.")

				drTemp = dsTemp.Tables(0).Rows(0)

				' Modified and the stored ID change only after the lookup finds the equipment; an
				' invalid ID leaves the previous value in place.
				If mintEquipmentID <> Value Then Modified = True

				mintEquipmentID = Value

				tfdecEquipmentID.Value = Value
				txtEquipmentDescription.Text = Nz(drTemp("EquipmentDescription"))

			Catch exp As Exception
				' The box is put back to the last valid ID, and the error is shown rather than
				' thrown, so callers carry on.
				tfdecEquipmentID.Value = mintEquipmentID
				Call ShowErrorMsg(exp, False)

			Finally
				If Not dsTemp Is Nothing Then dsTemp.Dispose()
				drTemp = Nothing

				Populating = blnPopulating
				UpdateUI()
			End Try
		End Set
	End Property

	Private Sub InitializeForm()
		' this proc is called only once, in New(), just after InitializeComponent()

		'Add any other initialization after the InitializeComponent() call
		MyBase.TFInitializeForm()

	End Sub

	Public Overrides Sub UpdateUI()
		' enable/disable controls based on Modified property and field contents

		lnkSave.Enabled = Modified

		lnkCancel.Text = CStr(IIf(Modified, "Cancel", "Close"))

		MyBase.UpdateUI()
	End Sub

#Region " Event Handlers "

	Private Sub tfdecEquipmentID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEquipmentID.Enter
		' The flag is reset on entry, so tabbing through the box without typing triggers no lookup
		' on Leave.
		mbEquipmentIDModified = False
	End Sub

	Private Sub tfdecEquipmentID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEquipmentID.TextChanged
		If Not Populating Then mbEquipmentIDModified = True
	End Sub

	Private Sub tfdecEquipmentID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecEquipmentID.Leave
		Try
			If mbEquipmentIDModified = True Then EquipmentID = tfdecEquipmentID.Value
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Modified = False
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
		Try
			' Both required values are checked before anything is sent to the service.
			If mintEquipmentID = 0 Then Throw New Exception("Please specify the equipment item to log.")
			If datLogDate.Value = Nothing Then Throw New Exception("Please specify the date the specified equipment item was used.")

			' A log ID of 0 is passed through unchanged for a new entry; comments are trimmed
			' before saving.
			CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).SaveLoadEquipmentLog(pRequestSettings, _
			 pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadEquipmentLogID, _
			 mintLoadID, mintEquipmentID, datLogDate.IntValue, _
			 tfdecMilesLogged.Value, Trim(txtComments.Text), pobjUser.UserName)

			' These steps run only when the save succeeds, so a failure leaves the form open with
			' its edits intact.
			Modified = False
			Me.DialogResult = DialogResult.OK
		Catch exp As Exception
			Call ShowErrorMsg(exp, False)
		Finally

		End Try
	End Sub

	Private Sub lnkGetEquipment_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetEquipment.LinkClicked
		Dim frmEquipSearch As frmEquipmentSearch

		Try
			frmEquipSearch = New frmEquipmentSearch()
			' The search form gets a reference back to this form.
			frmEquipSearch.ReturnForm = Me

			frmEquipSearch.ShowDialog(pfrmMDIMain)

		Catch ex As Exception
			Call ShowErrorMsg(ex, False)

		Finally
			' The search form is disposed here because ShowDialog does not dispose the form when
			' it closes.
			If Not frmEquipSearch Is Nothing Then frmEquipSearch.Dispose()
		End Try
	End Sub

#End Region

End Class
