' Shows, for one load, its driver log entries and the paycheck items tied to it, each fetched from
' a remote service into its own list. SetLoadObject must be called before any handler runs,
' because RefreshScreen and the handlers use mobjLoad without checking it. Add and edit open modal
' dialogs and reload both lists only when the dialog returns OK, while deletes go straight to the
' service. UpdateUI runs after every action and sets the links and the context-menu item from the
' current selections. Option Compare Text makes the string tests on list names and sender names
' ignore case.
Option Compare Text
Imports BridaLin.ClientObjects
Imports BridaLin
Public Class frmLoadDriverLog
    Inherits frmTFBase

    ''' <summary>
    ''' Set only through SetLoadObject; LoadID falls back to 0 while it is Nothing, but the refresh
    ''' and dialog code assume it is set.
    ''' </summary>
    Private mobjLoad As clsLoad
	''' <summary>
	''' Added to the log list's context menu in InitializeForm; UpdateUI shows it only while exactly
	''' one log row is selected.
	''' </summary>
	Private mmnuAddDriverPay As MenuItem

	Public Sub New()
		Call InitializeComponent()
		' Runs after InitializeComponent because it uses the designer's list views and the log
		' list's context menu.
		Call InitializeForm()
	End Sub

    ''' <summary>
    ''' Keeps the caller's load and reloads both lists at once, so the form shows data for that load
    ''' as soon as this returns; any failure reaches the caller.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As clsLoad)
		Try
			mobjLoad = objLoad
			RefreshScreen()
		Catch ex As Exception
			Throw ex
		End Try
    End Sub

    Private Sub RefreshScreen()
		Dim objDS As DataSet
		Try
			'--------------------------------------------------------------
			'   Driver Log
			'--------------------------------------------------------------
			objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadDriverLog(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadID, 0)
			With tflvwLog
				SetupColumnHeaders("tflvwLog")
				.SetDataTable(objDS.Tables(0), "LoadDriverLogID")
			End With

			'--------------------------------------------------------------
			'   Driver Pay
			'--------------------------------------------------------------
			objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), IEmployees).GetPaycheckItems(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, 0, 0, mobjLoad.LoadID, False, pobjUser.UserName)
			With tflvwPay
				SetupColumnHeaders("tflvwPay")
				.SetDataTable(objDS.Tables(0), "PaycheckItemID")
			End With

			'--------------------------------------------------------------
			'   Finish up
			'--------------------------------------------------------------
			Modified = False

		Catch ex As Exception
            Throw ex
        Finally
			' UpdateUI runs even when a fetch fails, so the links match whatever the lists now
			' show.
			If Not objDS Is Nothing Then objDS.Dispose()
            Call UpdateUI()
        End Try
	End Sub

	Public ReadOnly Property LoadID() As Integer
		Get
			If mobjLoad Is Nothing Then
				Return 0
			Else
				Return mobjLoad.LoadID
			End If
		End Get
	End Property

    ''' <summary>
    ''' Columns are set up here as well as on each refresh, so empty lists show headers before any
    ''' load is assigned.
    ''' </summary>
    Private Sub InitializeForm()

		'--------------------------------------------------------------
		'   Call the base form initialize
		'--------------------------------------------------------------
		Call TFInitializeForm()

		SetupColumnHeaders("tflvwLog")
		SetupColumnHeaders("tflvwPay")

		' Clicking this item calls AddDriverPay.
		mmnuAddDriverPay = tflvwLog.ContextMenu.MenuItems.Add("Add Pay Item", AddressOf AddDriverPay)

	End Sub

	''' <summary>
	''' Any name other than the two list names does nothing.
	''' </summary>
	Private Sub SetupColumnHeaders(ByVal strListView As String)
		Select Case strListView
			Case "tflvwLog"
				With tflvwLog
					.TFClear()
					.TFAddColumn("LogDateTimeStartInt", "Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("DriverName", "Driver", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("LogDateTimeStartTime", "Time In", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("LogDateTimeEndTime", "Time Out", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("OdometerStart", "Odom. Start", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("OdometerEnd", "Odom. End", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("Comments", "Comments", 200, HorizontalAlignment.Left, "")
				End With
			Case "tflvwPay"
				With tflvwPay
					.TFClear()
					.TFAddColumn("EmployeeName", "Driver", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("ItemUnits", "Pay Units", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("ItemUnitQuantity", "Unit Qty", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("ItemUnitAmount", "Unit Pay", 80, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("ItemAmount", "Pay Amt", 80, HorizontalAlignment.Center, "Currency")
					.TFAddColumn("ItemComments", "Comments", 200, HorizontalAlignment.Left, "")
					.TFAddColumn("GLCode", "GL Code", 100, HorizontalAlignment.Left, "")
				End With
		End Select
	End Sub

	''' <summary>
	''' Stacks the log frame above the pay frame, each taking half the spare height, and keeps each
	''' side panel just right of its list; any layout error is ignored.
	''' </summary>
	Protected Overrides Sub OnResize(ByVal e As EventArgs)
		Try
			Call MyBase.OnResize(e)

			If ResizeFormWidth >= Me.MinimumSize.Width Then
				'--------------------------------------------------------------
				'   Driver Log
				'--------------------------------------------------------------
				fraDriverLog.Width = Me.ClientSize.Width - (fraDriverLog.Left * 2)
				tflvwLog.Width = fraDriverLog.Width - panLog.Width - tflvwLog.Left - 10
				panLog.Left = tflvwLog.Left + tflvwLog.Width + 5
				'--------------------------------------------------------------
				'   Driver Pay
				'--------------------------------------------------------------
				fraDriverPay.Width = fraDriverLog.Width
				tflvwPay.Width = fraDriverPay.Width - panPay.Width - tflvwPay.Left - 10
				panPay.Left = tflvwPay.Left + tflvwPay.Width + 5
			End If

			If ResizeFormHeight >= Me.MinimumSize.Height Then
				'--------------------------------------------------------------
				'   Driver Log
				'--------------------------------------------------------------
				fraDriverLog.Height = CInt((Me.ClientSize.Height - fraDriverLog.Top - 8 - 5) / 2)
				tflvwLog.Height = fraDriverLog.Height - tflvwLog.Top - 5

				'--------------------------------------------------------------
				'   Driver Pay
				'--------------------------------------------------------------
				fraDriverPay.Top = fraDriverLog.Top + fraDriverLog.Height + 5
				fraDriverPay.Height = fraDriverLog.Height
				tflvwPay.Height = fraDriverPay.Height - tflvwPay.Top - 5
			End If
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' The late-bound sender.name picks the mode, and 0 asks the entry form for a new log; for edit
	''' with nothing selected, SelectedItems(0) throws, and the error is shown.
	''' </summary>
	Private Sub AddEditLog_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddLog.LinkClicked, lnkEditLog.LinkClicked
		Dim intDriverLogID As Integer
		Dim objLoadDriverLog As frmLoadDriverLogEntry
		Try
			If sender.name = "lnkAddLog" Then
				intDriverLogID = 0
			Else
				intDriverLogID = CType(tflvwLog.SelectedItems(0).Tag, Integer)
			End If

			objLoadDriverLog = New frmLoadDriverLogEntry
			objLoadDriverLog.ReturnForm = Me
			objLoadDriverLog.SetLoadDriverLogID(intDriverLogID, mobjLoad.LoadID)
			' Only an OK result reloads both lists, because a log change may also affect pay
			' items.
			If objLoadDriverLog.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
				Me.RefreshScreen()
			End If

		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
			If Not objLoadDriverLog Is Nothing Then objLoadDriverLog.Dispose()
			Call UpdateUI()
		End Try
	End Sub

	Private Sub lnkDeleteLog_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteLog.LinkClicked
		Dim lngDriverLogID As Integer
		Dim intRow As Integer

		Try
			lngDriverLogID = CType(tflvwLog.SelectedItems(0).Tag, Integer)
			' The row index is kept before removal so the selection can stay at the same position.
			intRow = tflvwLog.SelectedItems(0).Index
			If MsgBox("Are you sure you want to delete this record?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

			Cursor.Current = Cursors.WaitCursor
			If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).DeleteLoadDriverLog(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngDriverLogID, pobjUser.UserName) = True Then
				' On success the row is only removed from the list, with no round trip; a False
				' result leaves the list unchanged.
				tflvwLog.RemoveRow(CStr(tflvwLog.SelectedItems(0).Tag))

				'Move to the next row after the deleted row
				If tflvwLog.Items.Count > 0 Then
					If intRow > tflvwLog.Items.Count - 1 Then
						tflvwLog.PickItem(tflvwLog.Items.Count - 1)
					Else
						tflvwLog.PickItem(intRow)
					End If
				End If
			End If

		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			Cursor.Current = Cursors.Default
			Call UpdateUI()
		End Try
	End Sub

	Private Sub tflvwLog_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLog.ItemActivate
		' Activating a row opens the edit dialog only when the edit link is enabled, passing the
		' link's first Link as the event argument.
		If lnkEditLog.Enabled = True Then Call AddEditLog_LinkClicked(lnkEditLog, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkEditLog.Links(0)))
	End Sub

	Private Sub tflvwPay_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPay.ItemActivate
		If lnkEditPay.Enabled = True Then Call AddEditPay_LinkClicked(lnkEditPay, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkEditPay.Links(0)))
	End Sub

	Private Sub tflvwLog_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwLog.KeyUp
		' The Delete key reuses the delete handler only when deleting is allowed for the
		' selection.
		If e.KeyCode = Keys.Delete AndAlso lnkDeleteLog.Enabled Then lnkDeleteLog_LinkClicked(lnkDeleteLog, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkDeleteLog.Links(0)))
	End Sub

	Private Sub tflvwPay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPay.KeyUp
		If e.KeyCode = Keys.Delete AndAlso lnkDeletePay.Enabled Then lnkDeletePay_LinkClicked(lnkDeletePay, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkDeletePay.Links(0)))
	End Sub

	Public Overrides Sub UpdateUI()
		Try
			'--------------------------------------------------------------
			'   Driver Log
			'--------------------------------------------------------------
			lnkEditLog.Enabled = tflvwLog.SelectedItems.Count > 0
			lnkDeleteLog.Enabled = tflvwLog.SelectedItems.Count > 0

			'--------------------------------------------------------------
			'   Driver Pay
			'--------------------------------------------------------------
			lnkEditPay.Enabled = tflvwPay.SelectedItems.Count > 0
			lnkDeletePay.Enabled = tflvwPay.SelectedItems.Count > 0

			'--------------------------------------------------------------
			'   Context menu for driver log listview
			'--------------------------------------------------------------
			If Not mmnuAddDriverPay Is Nothing Then
				' The Nothing check covers calls made before InitializeForm has created the item.
				mmnuAddDriverPay.Visible = tflvwLog.SelectedItems.Count = 1
			End If

			Call MyBase.UpdateUI()
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub AddEditPay_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddPay.LinkClicked, lnkEditPay.LinkClicked
		Dim lngPaycheckItemID As Integer
		Dim objItem As frmPaycheckItem
		Try
			' Mode is chosen by object identity here, unlike the name test in the log handler.
			If sender Is lnkEditPay Then
				' Edit needs exactly one selected pay item, so multiple selection does nothing.
				If tflvwPay.SelectedItems.Count <> 1 Then Exit Sub
				lngPaycheckItemID = CType(tflvwPay.SelectedItems(0).Tag, Integer)
			Else
				lngPaycheckItemID = 0
			End If

			objItem = New frmPaycheckItem
			objItem.SetLoadObject(mobjLoad)
			objItem.PaycheckItemID = lngPaycheckItemID
			' This dialog is owned by this form, while the log entry dialog is owned by
			' pfrmMDIMain.
			If objItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
				Me.RefreshScreen()
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			If Not objItem Is Nothing Then objItem.Dispose()
			Call UpdateUI()
		End Try
	End Sub

	Private Sub lnkDeletePay_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeletePay.LinkClicked
        Dim lngPaycheckItemID As Integer
        Dim objEmployee As IEmployees

        Try
			' A pay item is deleted only when exactly one is selected.
			If tflvwPay.SelectedItems.Count <> 1 Then Exit Sub
			lngPaycheckItemID = CType(tflvwPay.SelectedItems(0).Tag, Integer)

            objEmployee = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), IEmployees)
			' Answering No exits, but Finally still runs UpdateUI.
			If MsgBox("Are you sure you want to delete this pay item?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            objEmployee.DeletePaycheckItem(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngPaycheckItemID, pobjUser.UserName)
            ' The result of the delete call is not checked; the full reload redraws both lists
            ' from the service.
            Call Me.RefreshScreen()

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
			objEmployee = Nothing
            Call UpdateUI()
        End Try
	End Sub

	''' <summary>
	''' Opens a new pay item for the driver of the single selected log row, so the employee is
	''' already filled in.
	''' </summary>
	Private Sub AddDriverPay(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim objDriverRow As DataRow
		Dim objItem As frmPaycheckItem

		Try
			If tflvwLog.SelectedItems.Count <> 1 Then Exit Sub

			' The selected item's Tag is the log ID that finds the DataRow behind that item.
			objDriverRow = tflvwLog.GetItem(CStr(tflvwLog.SelectedItems(0).Tag))

			objItem = New frmPaycheckItem
			objItem.SetLoadObject(mobjLoad)
			objItem.PaycheckItemID = 0

			' EmployeeID comes from the selected log row and is passed to the dialog, which
			' otherwise starts as a new item with PaycheckItemID 0.
			objItem.EmployeeID = CType(Nz(objDriverRow("EmployeeID"), 0), Integer)

			If objItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
				Me.RefreshScreen()
			End If
		Catch ex As Exception
			Call ShowErrorMsg(ex, False)
		Finally
			objDriverRow = Nothing
			If Not objItem Is Nothing Then objItem.Dispose()
			Call UpdateUI()
		End Try
	End Sub
End Class
