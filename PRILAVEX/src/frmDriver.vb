' Edits one driver record tied to an employee, loading, saving and deleting it through the
' BridaLin IDrivers service and recording location and status events for it. A caller sets
' EmployeeID, then either sets DriverID, whose setter fetches the row and fills the controls, or
' calls NewDriver to start a blank record. SaveDriver sends the control values to the service and
' reassigns DriverID with the returned ID, so the form always shows what the server stored. The
' event links post values held in the module fields, which SetLocationEventInfo and SetEventInfo
' fill, then reload the driver the same way. The inherited Populating, Modified, AddNew and
' DeadScreen flags carry the edit state, and UpdateUI turns that state into menu and link
' enabling.
Option Compare Text

Imports BridaLin

Public Class frmDriver
	Inherits frmTFBase

#Region "Private data"
	Private mintDriverID As Integer
	Private mintEmployeeID As Integer
	''' <summary>
	''' Set on the first Activated event only, so focus moves to the driver number once rather than
	''' each time the window is reactivated.
	''' </summary>
	Private mbActivated As Boolean
	''' <summary>
	''' Event date, time and comments are held here between a dialog and the SaveDriverEvent call
	''' that posts them.
	''' </summary>
	Private mintEventDate As Integer
	Private mstrEventTime As String
	Private mstrEventComments As String
	''' <summary>
	''' Location chosen for a new event; the mintCurrent fields below hold the location and status
	''' of the loaded record instead.
	''' </summary>
	Private mintLocationContactID As Integer
	Private mstrLocationDescription As String
	Private mstrLocationCity As String
	Private mstrLocationState As String
	Private mstrLocationZip As String
	Private mstrLocationCountry As String
	Private mintCurrentLocationContactID As Integer
	Private mintCurrentDriverStatusID As Integer
#End Region

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm()
	End Sub

#Region "TFBaseForm overrides"
	Public ReadOnly Property PolicyName() As String
		Get
			Return "Drivers"
		End Get
	End Property
#End Region

#Region "Public Properties and Methods"
	Public WriteOnly Property EmployeeID() As Integer
		Set(ByVal Value As Integer)
			' Loads the employee's name into the driver name field; on failure the ID is reset to
			' 0, so NewDriver will then refuse to start a record.
			Dim objEmployee As DataRow
			Dim tblEmployee As DataTable

			Try
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

				mintEmployeeID = Value

				tblEmployee = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), BridaLin.IEmployees).GetEmployee(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

				If tblEmployee.Rows.Count = 0 Then Throw New Exception("Employee record not found.")
				objEmployee = tblEmployee.Rows(0)

				' Populating is raised around the control fills and Modified is cleared in
				' Finally, so loading does not leave the form looking edited.
				Populating = True

				txtDriverName.Text = Nz(objEmployee.Item("EmployeeName"))

			Catch excError As Exception
				mintEmployeeID = 0
				ShowErrorMsg(excError, False)

			Finally
				Populating = False
				Modified = False
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

				objEmployee = Nothing
				If (Not tblEmployee Is Nothing) Then tblEmployee.Dispose()

				UpdateUI()
			End Try
		End Set
	End Property

	Public Property DriverID() As Integer
		Get
			Return mintDriverID
		End Get
		Set(ByVal Value As Integer)
			Dim objDriver As DataRow
			Dim tblDriver As DataTable
			Dim intItemIndex As Integer
			Dim frmLoadedForm As Form
			' With Option Compare Text the form-name test is case-insensitive; if another open
			' driver form already shows this ID, this form is disposed and the exception routes to
			' the error message.
			Try
				' Reloading the current ID, as SaveDriver on an update and CancelDriver do, skips
				' the duplicate check because Value equals mintDriverID.
				If Value <> 0 And Value <> mintDriverID Then
					For Each frmLoadedForm In basFormUtilities.Forms
						If frmLoadedForm.Name = "frmDriver" Then
							If CType(frmLoadedForm, frmDriver).DriverID = Value Then
								Me.Dispose()
								Throw New Exception("This driver is already open.")
							End If
						End If
					Next
				End If

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

				tblDriver = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

				If tblDriver.Rows.Count = 0 Then Throw New Exception("Driver record not found.")
				objDriver = tblDriver.Rows(0)
				' The ID is stored only after a row is found, so a missing record falls to the
				' Catch and leaves mintDriverID at 0.
				mintDriverID = Value

				Populating = True

				mintCurrentDriverStatusID = Nz(objDriver.Item("DriverStatusID"), 0)
				txtDriverStatus.Text = Nz(objDriver.Item("DriverStatusDescription"))

				txtDriverNumber.Text = Nz(objDriver.Item("DriverNumber"))
				txtDriverName.Text = Nz(objDriver.Item("DriverName"))
				txtDriversLicense.Text = Nz(objDriver.Item("DriversLicense"))

				intItemIndex = cboDriverCode.FindStringExact(Nz(objDriver.Item("DriverCode")))
				' Unknown codes fall back to index 0, the blank entry InitializeForm adds first;
				' for example "Fleet" gives index 2, while a code not in the list gives -1 and
				' then 0.
				cboDriverCode.SelectedIndex = IIf(intItemIndex >= 0, intItemIndex, 0)

				txtFuelCardNumber.Text = Nz(objDriver.Item("FuelCardNumber"))

				datPhysicalExpirationDate.IntValue = Nz(objDriver.Item("PhysicalExpDateInt"))
				datDriversLicenseExpDate.IntValue = Nz(objDriver.Item("DriversLicenseExpDateInt"))

				chkActive.Checked = Nz(objDriver.Item("Active"), False)
				chkInsured.Checked = Nz(objDriver.Item("Insured"), False)
				chkHazmat.Checked = Nz(objDriver.Item("Hazmat"), False)
				chkEscrowed.Checked = Nz(objDriver.Item("Escrowed"))

				tfdecFuelSurcharge.Value = Nz(objDriver.Item("FuelSurchargePct"), 0)
				
				txtDriverGroup.Text = Nz(objDriver.Item("DriverGroup"))
				txtFOID.Text = Nz(objDriver.Item("FOID"))

				intItemIndex = cboPayType.FindStringExact(Nz(objDriver.Item("PayType")))
				cboPayType.SelectedIndex = IIf(intItemIndex >= 0, intItemIndex, 0)

				tfdecPayRate1.Value = Nz(objDriver.Item("PayRate1"), 0)
				tfdecPayRate2.Value = Nz(objDriver.Item("PayRate2"), 0)
				tfdecPerDiemRate.Value = Nz(objDriver.Item("PerDiemRate"), 0)
				tfdecStopRate.Value = Nz(objDriver.Item("StopRate"), 0)

				txtComments.Text = Nz(objDriver.Item("Comments"))

				mintCurrentLocationContactID = Nz(objDriver.Item("LocationContactID"), 0)
				txtLocationContactCode.Text = Nz(objDriver.Item("LocationContactCode"))

				' A converted value of Date.MinValue counts as no event and leaves the field
				' empty; otherwise the short date is followed by the stored time text.
				Dim dtmDate As Date = ConvertIntegerToDate(Nz(objDriver.Item("LocationEventDateInt"), 0))
				If dtmDate = Date.MinValue Then
					txtLocationEventDate.Text = ""
				Else
					txtLocationEventDate.Text = FormatDateTime(dtmDate, DateFormat.ShortDate) & " " & Nz(objDriver.Item("LocationEventDateTime"))
				End If

				txtLocationCity.Text = Nz(objDriver.Item("LocationCity"))
				txtLocationState.Text = Nz(objDriver.Item("LocationState"))
				txtLocationZip.Text = Nz(objDriver.Item("LocationZip"))
				txtLocationCountry.Text = Nz(objDriver.Item("LocationCountry"))
				txtLocationDescription.Text = Nz(objDriver.Item("LocationDescription"))

				AddNew = False
				Modified = False

			Catch excError As Exception
				mintDriverID = 0
				ShowErrorMsg(excError, False)

			Finally
				Populating = False
				' Any failed load leaves mintDriverID at 0, so the screen goes dead whenever no
				' driver is shown.
				DeadScreen = (mintDriverID = 0)

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

				frmLoadedForm = Nothing
				objDriver = Nothing
				If (Not tblDriver Is Nothing) Then tblDriver.Dispose()

				UpdateUI()
			End Try
		End Set
	End Property

	Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
		mintEventDate = intEventDate
		mstrEventTime = strEventTime
		mstrEventComments = strEventComments
	End Sub

	Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String, ByVal strLocationDescription As String, ByVal strLocationCity As String, ByVal strLocationState As String, ByVal strLocationZip As String, ByVal strLocationCountry As String, ByVal intContactID As Integer, ByVal intLoadOrderIDs() As Integer)
		Try
			mstrEventComments = strEventComments
			mintEventDate = intEventDate
			mstrEventTime = strEventTime
			mstrLocationDescription = strLocationDescription
			mstrLocationCity = strLocationCity
			mstrLocationState = strLocationState
			mstrLocationZip = strLocationZip
			mstrLocationCountry = strLocationCountry
			mintLocationContactID = intContactID

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		End Try
	End Sub

	Public Sub NewDriver()
		Dim strDriverName As String
		Try
			' Precondition: EmployeeID must have been set successfully first.
			If (mintEmployeeID = 0) Then Throw New Exception("Cannot add driver record without creating employee record first.")

			' The driver name comes from the employee record, so it is kept across ClearFields.
			strDriverName = txtDriverName.Text
			ClearFields(Me)
			txtDriverName.Text = strDriverName

			AddNew = True
			Modified = True

			' Zero marks the record as unsaved: Delete stays disabled in UpdateUI and CancelDriver
			' closes the form instead of reloading.
			mintDriverID = 0

			DeadScreen = False

		Catch excError As Exception
			DeadScreen = True
			ShowErrorMsg(excError, False)

		Finally
			UpdateUI()
		End Try
	End Sub

	Public Sub OpenDriver()
		Dim frmSearch As frmDriverSearch

		Try
			If Modified Then
				If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			End If

			' An already loaded search form is reused; it is hidden before ShowDialog is called
			' with this form as its ReturnForm.
			frmSearch = CType(basFormUtilities.Forms.Find("frmDriverSearch"), frmDriverSearch)
			If frmSearch Is Nothing Then frmSearch = New frmDriverSearch
			frmSearch.Visible = False

			frmSearch.ReturnForm = Me
			frmSearch.ShowDialog(pfrmMDIMain)

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		End Try
	End Sub

	Public Sub SaveDriver()
		Dim intDriverID As Integer
		Try
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			intDriverID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).SaveDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEmployeeID, mintDriverID, Trim(txtDriverNumber.Text), Trim(txtDriversLicense.Text), Trim(cboDriverCode.Text), txtFuelCardNumber.Text, datPhysicalExpirationDate.IntValue, datDriversLicenseExpDate.IntValue, chkActive.Checked, chkInsured.Checked, chkHazmat.Checked, chkEscrowed.Checked, tfdecFuelSurcharge.Value, Trim(txtDriverGroup.Text), Trim(txtFOID.Text), Trim(cboPayType.Text), tfdecPayRate1.Value, tfdecPayRate2.Value, tfdecPerDiemRate.Value, tfdecStopRate.Value, Trim(txtComments.Text), pobjUser.UserName)

			' Assigning the returned ID reloads the saved record; for a new driver the old ID is
			' 0, so the duplicate check runs but cannot match this form, whose DriverID is still
			' 0.
			DriverID = intDriverID

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			UpdateUI()
		End Try
	End Sub

	Public Sub CancelDriver()

		If mintDriverID = 0 Then
			Me.Close()
		Else
			Modified = False
			' Reloading the same ID from the server discards the unsaved edits.
			DriverID = mintDriverID
			UpdateUI()
		End If

	End Sub

	Public Sub DeleteDriver()
		Try
			If MsgBox("Are you sure you want to delete this driver?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			' The form closes only when the service returns True; Modified is cleared first so the
			' closed form holds no pending-edit state.
			If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).DeleteDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDriverID, pobjUser.UserName) Then
				Modified = False
				Me.Close()
			End If

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			UpdateUI()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		End Try
	End Sub

#End Region

#Region "Private Methods"
	''' <summary>
	''' Both combos get a blank first entry, which the DriverID setter uses as the fallback; the
	''' screen starts dead until a driver is loaded or NewDriver runs.
	''' </summary>
	Private Sub InitializeForm()
		Try
			TFInitializeForm()

			Dim cb As ComboBox

			cb = cboDriverCode
			cb.Items.Clear()
			cb.Items.Add("")
			cb.Items.Add("Company")
			cb.Items.Add("Fleet")
			cb.Items.Add("Fleet Own")
			cb.Items.Add("Owner Op")

			cb = cboPayType
			cb.Items.Clear()
			cb.Items.Add("")
			cb.Items.Add("Flat")
			cb.Items.Add("Mile")

			DeadScreen = True

			mintDriverID = 0
			mintEventDate = 0
			mstrEventTime = ""
			mintLocationContactID = 0
			mstrLocationDescription = ""
			mstrLocationCity = ""
			mstrLocationState = ""
			mstrLocationZip = ""
			mstrLocationCountry = ""
			mstrEventComments = ""

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			UpdateUI()
		End Try
	End Sub

	''' <summary>
	''' Save needs edits and write access, Undo needs edits only, and Delete needs a saved driver.
	''' The event links are disabled while Modified because each handler reloads the driver
	''' afterwards, which would overwrite unsaved edits.
	''' </summary>
	Public Overrides Sub UpdateUI()
		Try
			With basMain.pfrmMDIMain
				.SetApplicationFunction("File.New", False)
				.SetApplicationFunction("File.Open", False)
				.SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
				.SetApplicationFunction("File.Print", False)
				.SetApplicationFunction("File.Undo", Modified)
				.SetApplicationFunction("File.Delete", mintDriverID <> 0 And Not IsReadOnly)
			End With

			lnkChangeLocation.Enabled = Not Modified
			lnkUnavailable.Enabled = Not Modified
			lnkAvailable.Enabled = Not Modified
			lnkEvents.Enabled = Not Modified
			lnkLoadHistory.Enabled = Not Modified

			MyBase.UpdateUI()

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally

		End Try
	End Sub

	Private Sub frmDriver_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		If Not mbActivated Then
			mbActivated = True
			txtDriverNumber.Focus()
		End If
	End Sub

	''' <summary>
	''' The dialog is seeded with the loaded location. On OK, the event is posted from the module
	''' fields that SetLocationEventInfo sets, not from the dialog's properties, with status 0, and
	''' the driver is reloaded to show the new location.
	''' </summary>
	Private Sub lnkChangeLocation_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeLocation.LinkClicked
		Dim frmEvent As frmLocationEvent

		Try
			frmEvent = New frmLocationEvent(Nothing, "Driver")
			With frmEvent
				.EventTypeID = clsTFEnums.EventTypeID.LocationUpdate
				.ReturnForm = Me
				.LocationContactID = mintCurrentLocationContactID
				.LocationContactCode = txtLocationContactCode.Text
				.LocationDescription = txtLocationDescription.Text
				.LocationCity = txtLocationCity.Text
				.LocationState = txtLocationState.Text
				.LocationZip = txtLocationZip.Text
				.LocationCountry = txtLocationCountry.Text
			End With

			If frmEvent.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
				CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).SaveDriverEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintDriverID, clsTFEnums.EventTypeID.LocationUpdate, mintEventDate, mstrEventTime, 0, 0, mintLocationContactID, mstrLocationDescription, mstrLocationCity, mstrLocationState, mstrLocationZip, mstrLocationCountry, mstrEventComments, 0, pobjUser.UserName)
				DriverID = mintDriverID
			End If

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			If Not frmEvent Is Nothing Then frmEvent.Dispose()

			UpdateUI()
		End Try
	End Sub

	Private Sub lnkEvents_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEvents.LinkClicked
		Dim frmEvents As frmEvents

		Try
			frmEvents = New frmEvents
			frmEvents.ShowEvents("Driver", mintDriverID)
			frmEvents.ReturnForm = Me
			frmEvents.ShowDialog(pfrmMDIMain)

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			If Not frmEvents Is Nothing Then frmEvents.Dispose()

			UpdateUI()
		End Try
	End Sub

	''' <summary>
	''' Handles both links; the sender picks the status that is recorded. Any other sender throws.
	''' </summary>
	Private Sub lnkAvailable_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAvailable.LinkClicked, lnkUnavailable.LinkClicked
		Dim frmEvent As frmGenericEvent
		Dim intDriverStatusID As Integer

		Try
			If sender Is lnkAvailable Then
				intDriverStatusID = clsTFEnums.DriverStatusID.Available
			ElseIf sender Is lnkUnavailable Then
				intDriverStatusID = clsTFEnums.DriverStatusID.Unavailable
			Else
				Throw New Exception("Unrecognized event requested.")
			End If

			' For a Dispatched or InTransit driver the user must confirm, and the default button
			' is No.
			If mintCurrentDriverStatusID = clsTFEnums.DriverStatusID.Dispatched Or mintCurrentDriverStatusID = clsTFEnums.DriverStatusID.InTransit Then
				If MsgBox("Driver's status is currently '" & txtDriverStatus.Text & "'. Are you sure you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			End If

			frmEvent = New frmGenericEvent("Driver")
			frmEvent.ReturnForm = Me
			frmEvent.EventTypeID = clsTFEnums.EventTypeID.StatusChange

			If frmEvent.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
				' Posts a StatusChange event carrying the chosen status, then reloads the driver
				' so the status text and mintCurrentDriverStatusID reflect it.
				CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).SaveDriverEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintDriverID, clsTFEnums.EventTypeID.StatusChange, mintEventDate, mstrEventTime, 0, 0, mintLocationContactID, mstrLocationDescription, mstrLocationCity, mstrLocationState, mstrLocationZip, mstrLocationCountry, mstrEventComments, intDriverStatusID, pobjUser.UserName)
				DriverID = mintDriverID
			End If

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			If Not frmEvent Is Nothing Then frmEvent.Dispose()

			UpdateUI()
		End Try

	End Sub

	''' <summary>
	''' Opens load history as a modeless MDI child rather than a dialog. It is shown only when
	''' reading DriverID back from it gives the same ID.
	''' </summary>
	Private Sub lnkLoadHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadHistory.LinkClicked
		Try
			Dim frmDriverLoad As New frmDriverLoadHistory
			frmDriverLoad.DriverID = mintDriverID
			If frmDriverLoad.DriverID = mintDriverID Then
				frmDriverLoad.MdiParent = pfrmMDIMain
				frmDriverLoad.Show()
			End If

		Catch excError As Exception
			ShowErrorMsg(excError, False)

		Finally
			UpdateUI()

		End Try
	End Sub
#End Region

End Class
