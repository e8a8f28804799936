' Edits one employee record in an MDI child form backed by a remoted BridaLin.IEmployees service.
' Setting EmployeeID fetches a DataSet and fills the controls from its first row. SaveEmployee
' copies the controls back into that same row, sends the whole DataSet to the service, then
' reloads through EmployeeID using the id the service returns. mobjDSEmployee is the state shared
' by loading, saving and the driver and sales rep links, and UpdateUI is re-run after each
' operation. Option Compare Text makes string comparisons here, such as the form-name check and
' the empty-string tests, case-insensitive.
Option Compare Text

Public Class frmEmployee
	Inherits frmTFBase
	''' <summary>
	''' Zero means no saved record is loaded, either a new unsaved employee or a dead screen;
	''' delete, cancel and UpdateUI all branch on it.
	''' </summary>
	Private mintEmployeeID As Integer
	''' <summary>
	''' SaveEmployee and the link handlers read Tables(0).Rows(0), so the setter must leave a row
	''' there, either the loaded one or a blank one added for a new record.
	''' </summary>
	Private mobjDSEmployee As DataSet
	''' <summary>
	''' Ensures the first-name focus on activation happens only the first time the form is
	''' activated.
	''' </summary>
	Private mbActivated As Boolean


	Public ReadOnly Property PolicyName() As String
		Get
			Return "Employees"
		End Get
	End Property


	Public Property EmployeeID() As Integer
		Get
			Return mintEmployeeID
		End Get
		Set(ByVal Value As Integer)
			Dim objEmployees As BridaLin.IEmployees
			Dim dtabEmployee As DataTable
			Dim drowEmployee As DataRow
			Dim intIndex As Integer
			Dim frmOpen As Form

			Try

				' Another open employee form already showing this id causes this form to dispose
				' itself and throw; the Catch then resets the id to 0 and shows the message. This
				' form never matches itself because Value differs from its current id.
				If Value <> 0 And Value <> mintEmployeeID Then
					For Each frmOpen In basFormUtilities.Forms
						If frmOpen.Name = "frmEmployee" AndAlso CType(frmOpen, frmEmployee).EmployeeID = Value Then
							Me.Dispose()
							Throw New Exception("This employee is already open.")
						End If
					Next
				End If


				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

				' The service is asked even for id 0, because the returned table supplies the
				' schema for a blank new row.
				objEmployees = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin"))
				'Get the data from the employee object.
				mobjDSEmployee = objEmployees.GetEmployee(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value)
				dtabEmployee = mobjDSEmployee.Tables(0)

				' A positive id loads an existing record; zero or a negative value builds a blank
				' row instead. The id is stored only after a row is found.
				If Value > 0 Then
					If dtabEmployee.Rows.Count = 0 Then
						Throw New Exception("Employee record not found.")
					Else
						drowEmployee = dtabEmployee.Rows(0)
						mintEmployeeID = Value
					End If

					Populating = True

					' The caption shows "?" when the tax ID is empty.
					Me.Text = "Employee Tax ID: " & IIf(basMain.Nz(drowEmployee("TaxIDNumber")) <> "", drowEmployee("TaxIDNumber"), "?") & ""
					txtFirstName.Text = basMain.Nz(drowEmployee("FirstName"))
					txtMiddleName.Text = basMain.Nz(drowEmployee("MiddleName"))
					txtLastName.Text = basMain.Nz(drowEmployee("LastName"))
					txtTaxIDNumber.Text = basMain.Nz(drowEmployee("TaxIDNumber"))

					' FindStringExact ignores case. Text with no exact match, for example "M"
					' against "Male", falls back to index 0, the blank entry added in
					' InitializeForm.
					intIndex = cboSex.FindStringExact(basMain.Nz(drowEmployee("Sex")))
					cboSex.SelectedIndex = IIf(intIndex >= 0, intIndex, 0)

					intIndex = cboRace.FindStringExact(basMain.Nz(drowEmployee("Race")))
					cboRace.SelectedIndex = IIf(intIndex >= 0, intIndex, 0)

					datDOB.IntValue = basMain.Nz(drowEmployee("DateOfBirthInt"))
					datHireDate.IntValue = basMain.Nz(drowEmployee("HireDateInt"))
					datTerminationDate.IntValue = basMain.Nz(drowEmployee("TerminationDateInt"))

					txtEmployeeStreet.Text = basMain.Nz(drowEmployee("EmployeeStreet"))
					txtEmployeeCity.Text = basMain.Nz(drowEmployee("EmployeeCity"))
					txtEmployeeState.Text = basMain.Nz(drowEmployee("EmployeeState"))
					txtEmployeeZip.Text = basMain.Nz(drowEmployee("EmployeeZip"))
					tfcouEmployeeCountry.Value = basMain.Nz(drowEmployee("EmployeeCountry"))
					tfphoEmployeePhone1.SetValue(basMain.Nz(drowEmployee("EmployeePhone1")), basMain.Nz(drowEmployee("EmployeeCountry")))
					tfphoEmployeePhone2.SetValue(basMain.Nz(drowEmployee("EmployeePhone2")), basMain.Nz(drowEmployee("EmployeeCountry")))
					chkIsActive.Checked = basMain.Nz(drowEmployee("IsActive"), False)
					txtComments.Text = basMain.Nz(drowEmployee("Comments"))

					' Each box is ticked when the linked id is nonzero and is enabled only when
					' ticked. The user can untick an existing link here, but can only create a new
					' one through the edit links.
					chkIsDriver.Checked = basMain.Nz(drowEmployee("DriverID"), 0) <> 0
					chkIsDriver.Enabled = chkIsDriver.Checked

					chkIsSalesRep.Checked = basMain.Nz(drowEmployee("SalesRepID"), 0) <> 0
					chkIsSalesRep.Enabled = chkIsSalesRep.Checked

				Else
					'WE are adding a new record.
					mintEmployeeID = 0
					' The blank row is added to the fetched table so SaveEmployee has a Rows(0) to
					' write into.
					drowEmployee = dtabEmployee.NewRow
					dtabEmployee.Rows.Add(drowEmployee)
				End If


			Catch objException As Exception
				mintEmployeeID = 0
				basErrorHandler.ShowErrorMsg(objException, False)
			Finally
				Populating = False
				Modified = False
				' Runs even after a failure, so any load that leaves the id at 0 ends with an
				' unmodified dead screen.
				DeadScreen = (mintEmployeeID = 0)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				objEmployees = Nothing
				frmOpen = Nothing
				drowEmployee = Nothing
				' The rows are still reached later through mobjDSEmployee.
				If Not dtabEmployee Is Nothing Then dtabEmployee.Dispose()
				UpdateUI()
			End Try

		End Set

	End Property

	Public Sub SaveEmployee()

		Dim objEmployees As BridaLin.IEmployees
		Dim drowEmployee As DataRow
		Dim bDeleteDriver As Boolean = False
		Dim bDeleteSalesRep As Boolean = False
		Dim lngEmployeeID As Integer

		Try

			' A validation failure throws to the Catch, which shows the message before anything is
			' sent.
			If Trim(txtLastName.Text) = "" Then Throw New Exception("Last name is required.")
			If Trim(txtTaxIDNumber.Text) = "" Then Throw New Exception("Tax id number is required.")

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			objEmployees = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin"))

			drowEmployee = mobjDSEmployee.Tables(0).Rows(0)

			' Unticking an existing driver link asks for confirmation. No aborts the save through
			' an exception, while Yes sets a flag that asks the service to delete the driver data.
			If chkIsDriver.Checked = False AndAlso basMain.Nz(drowEmployee("DriverID"), 0) > 0 Then
				If MsgBoxResult.No = MsgBox("This employee has driver infomation attached to it.  If you continue, the driver information will be deleted. Do you want to continue?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) Then
					Throw New Exception("Save canceled.")
				Else
					bDeleteDriver = True
				End If
			End If


			If chkIsSalesRep.Checked = False AndAlso basMain.Nz(drowEmployee("SalesRepID"), 0) > 0 Then
				If MsgBoxResult.No = MsgBox("This employee has sales rep infomation attached to it.  If you continue, the sales rep information will be deleted. Do you want to continue?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) Then
					Throw New Exception("Save canceled.")
				Else
					bDeleteSalesRep = True
				End If
			End If


			drowEmployee("FirstName") = txtFirstName.Text
			drowEmployee("MiddleName") = txtMiddleName.Text
			drowEmployee("LastName") = txtLastName.Text


			drowEmployee("TaxIDNumber") = txtTaxIDNumber.Text
			drowEmployee("Sex") = cboSex.Text
			drowEmployee("Race") = cboRace.Text

			drowEmployee("DateOfBirthInt") = datDOB.IntValue
			drowEmployee("HireDateInt") = datHireDate.IntValue
			drowEmployee("TerminationDateInt") = datTerminationDate.IntValue
			drowEmployee("EmployeeStreet") = txtEmployeeStreet.Text
			drowEmployee("EmployeeCity") = txtEmployeeCity.Text
			drowEmployee("EmployeeState") = txtEmployeeState.Text
			drowEmployee("EmployeeZip") = txtEmployeeZip.Text

			drowEmployee("EmployeeCountry") = tfcouEmployeeCountry.Value
			drowEmployee("EmployeePhone1") = tfphoEmployeePhone1.Text
			drowEmployee("EmployeePhone2") = tfphoEmployeePhone2.Text

			drowEmployee("IsActive") = chkIsActive.Checked
			drowEmployee("Comments") = txtComments.Text


			drowEmployee = Nothing

			' The whole DataSet goes to the service with both delete flags. The returned id is
			' then reloaded through the setter, which refetches the record and clears Modified;
			' for a new employee this turns id 0 into the new id.
			lngEmployeeID = objEmployees.SaveEmployee(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mobjDSEmployee, bDeleteDriver, bDeleteSalesRep, basMain.pobjUser.UserName)

			EmployeeID = lngEmployeeID

		Catch objException As Exception
			basErrorHandler.ShowErrorMsg(objException, False)
		Finally
			UpdateUI()
		End Try


	End Sub

	Public Sub DeleteEmployee()
		Dim objEmployees As BridaLin.IEmployees
		Try

			' Answering No leaves before the service call, but the Finally block still runs
			' UpdateUI.
			If MsgBox("Are you sure you want to delete this employee?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			objEmployees = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin"))

			' The form is closed only when the service reports success; Modified is cleared before
			' Close.
			If objEmployees.DeleteEmployee(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintEmployeeID, basMain.pobjUser.UserName) Then
				Modified = False
				Me.Close()
			End If
		Catch objException As Exception
			basErrorHandler.ShowErrorMsg(objException, False)
		Finally
			UpdateUI()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try

	End Sub

	Private Sub InitializeForm()
		Dim objLookups As BridaLin.ILookups
		Dim dsetRaces As DataSet
		Dim drowRace As DataRow
		Dim cboRaceTemp As ComboBox


		Try
			objLookups = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
			MyBase.TFInitializeForm()

			'Load the Sex Combobox
			With cboSex
				.Items.Clear()
				.Items.Add("")
				.Items.Add("Male")
				.Items.Add("Female")
			End With

			'Load the Race Combobox
			dsetRaces = objLookups.GetRaces(basMain.pRequestSettings)

			cboRaceTemp = cboRace

			With cboRaceTemp
				.Items.Clear()
				' The blank first item carries id 0, so the setter's index-0 fallback selects an
				' empty race.
				.Items.Add(New basStringUtils.ComboItem("", 0, ""))
				For Each drowRace In dsetRaces.Tables(0).Rows
					.Items.Add(New basStringUtils.ComboItem(CStr(drowRace("Race")), CInt(drowRace("RaceID"))))
				Next

				.SelectedIndex = 0

			End With
			cboRaceTemp = Nothing

			' The form stays dead until a record is loaded or NewEmployee runs.
			DeadScreen = True
			mintEmployeeID = 0


		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
		End Try

	End Sub

	Public Sub CancelEmployee()
		' An unsaved new record is simply closed. A saved one is refetched with its own id, which
		' discards edits and skips the duplicate-form check.
		If mintEmployeeID = 0 Then
			Me.Close()
		Else
			Modified = False

			EmployeeID = mintEmployeeID
			UpdateUI()
		End If

	End Sub
	Public Sub NewEmployee()
		Try
			ClearFields(Me)


			Modified = True

			' This adds a blank row to a freshly fetched DataSet. The setter's Finally sets
			' DeadScreen to True for id 0, so it is turned back off afterwards, and the caption is
			' set here because the setter leaves it unchanged for id 0.
			EmployeeID = 0

			DeadScreen = False
			UpdateUI()

			txtFirstName.Focus()

			Me.Text = "New Employee"

		Catch objException As Exception
			DeadScreen = True
			basErrorHandler.ShowErrorMsg(objException, False)
		Finally
			UpdateUI()
		End Try

	End Sub

	Public Sub OpenEmployee()

		Try
			If Modified Then
				' 7 is the value of MsgBoxResult.No.
				If 7 = MsgBox("Abandon changes?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) Then
					Exit Sub
				End If

			End If

			' An existing search form is reused if one is open. ReturnForm is pointed at this form
			' before it is shown modally over the main window.
			Dim frmSearch As frmEmployeeSearch = basFormUtilities.Forms.Find("frmEmployeeSearch")
			If frmSearch Is Nothing Then
				frmSearch = New frmEmployeeSearch
			End If

			frmSearch.Visible = False

			frmSearch.ReturnForm = Me
			frmSearch.ShowDialog(basMain.pfrmMDIMain)

		Catch objException As Exception
			basErrorHandler.ShowErrorMsg(objException, False)
		End Try
	End Sub

	Public Overrides Sub UpdateUI()
		Try

			' True only for an unsaved record that has edits; for example, id 0 with Modified
			' gives True, while id 42 gives False.
			Me.AddNew = (mintEmployeeID = 0) And Me.Modified

			With basMain.pfrmMDIMain
				.SetApplicationFunction("File.New", True)
				.SetApplicationFunction("File.Open", True)
				.SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
				.SetApplicationFunction("File.Print", False)
				.SetApplicationFunction("File.Undo", Me.Modified)
				.SetApplicationFunction("File.Delete", (mintEmployeeID <> 0 And Not Me.IsReadOnly))
			End With

			' The links are blocked for new or edited records because their handlers close this
			' form and pass on the saved id.
			lnkEditDriverDetails.Enabled = Not AddNew And Not Modified
			lnkEditSalesRepDetails.Enabled = Not AddNew And Not Modified


			MyBase.UpdateUI()
		Catch objException As Exception
			basErrorHandler.ShowErrorMsg(objException, False)
		Finally
		End Try
	End Sub

	Private Sub frmEmployee_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		If mbActivated = False Then
			mbActivated = True
			txtFirstName.Focus()
		End If
	End Sub

	Private Sub lnkEditDriverDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditDriverDetails.LinkClicked

		Try
			Dim frmDriver As New frmDriver

			frmDriver.MdiParent = basMain.pfrmMDIMain

			' A DriverID that is null or 0 starts a new driver for this employee; otherwise the
			' existing driver is opened. In both cases this form closes once the driver form is
			' shown.
			If basMain.Nz(mobjDSEmployee.Tables(0).Rows(0)("DriverID"), 0) = 0 Then
				frmDriver.EmployeeID = mintEmployeeID
				frmDriver.NewDriver()
			Else
				frmDriver.EmployeeID = mintEmployeeID
				frmDriver.DriverID = CInt(basMain.Nz(mobjDSEmployee.Tables(0).Rows(0)("DriverID"), 0))
			End If

			frmDriver.Show()
			Me.Close()
			frmDriver.Focus()
			frmDriver.UpdateUI()

		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub lnkEditSalesRepDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditSalesRepDetails.LinkClicked
		Try
			Dim frmSalesRep As New frmSalesRep

			frmSalesRep.MdiParent = basMain.pfrmMDIMain

			' Uses the same pattern as the driver link: a SalesRepID that is null or 0 creates a
			' new sales rep, and any other value opens the existing one.
			If basMain.Nz(mobjDSEmployee.Tables(0).Rows(0)("SalesRepID"), 0) = 0 Then
				frmSalesRep.EmployeeID = mintEmployeeID
				frmSalesRep.NewSalesRep()
			Else
				frmSalesRep.EmployeeID = mintEmployeeID
				frmSalesRep.SalesRepID = CInt(basMain.Nz(mobjDSEmployee.Tables(0).Rows(0)("SalesRepID"), 0))
			End If

			frmSalesRep.Show()
			Me.Close()
			frmSalesRep.Focus()
			frmSalesRep.UpdateUI()

		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		End Try
	End Sub

	Public Sub New()

		MyBase.New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

		InitializeForm()
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			' Stretches fraMain to keep equal left and right margins and an 8-pixel bottom margin,
			' but only while the size is at least the minimum. Any error during resizing is
			' swallowed.
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
			End If

			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
			End If

		Catch ex As Exception

		End Try

	End Sub

End Class
