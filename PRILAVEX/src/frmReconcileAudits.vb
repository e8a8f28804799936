Imports System.ComponentModel

Public Class frmReconcileAudits
	Inherits PRILAVEX.frmTFBase

	Private Const TAB_FILTERS As Integer = 0
	Private Const TAB_RESULTS As Integer = 1

	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		InitializeForm()
	End Sub

	Private Sub InitializeForm()
		TFInitializeForm()

		SetupColumnHeaders()
	End Sub

	Private Sub SetupColumnHeaders()

		With tflvwResults
			.TFClear()
			.TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
			.TFAddColumn("LoadGroupLoadStatus", "Processing Result", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("FirstChargeBillToContactCode", "Customer", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("FirstChargeLoadInvoiceAmount", "Charges", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("FirstCostAgentContactCode", "Carrier", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("FirstCostLoadInvoiceAmount", "Costs", 80, HorizontalAlignment.Center, "Currency")
			.TFAddColumn("FirstCostPaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center, "")
			.TFAddColumn("FirstPickupLocation", "Origin", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("FirstPickupDateInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
			.TFAddColumn("LastDropoffLocation", "Destination", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("LoadGroupLoadMessage", "Processing Message", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
		End With

	End Sub

	Private Sub Search()
		' Search based on the filters selected
		Modified = False

		' Modified is cleared first, so returning to the results tab does not search again until
		' the filters change.
		MsgBox("Feature Coming Soon!")
	End Sub

	Protected Overrides Sub OnResize(ByVal e As EventArgs)
		Try
			MyBase.OnResize(e)

			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				' Keeps equal margins on both sides. With the designer values, 573 - 2 * 2 gives
				' 569.
				tabMain.Width = Me.ClientSize.Width - (tabMain.Left * 2)
				tflvwResults.Width = pagResults.Width - (tflvwResults.Left * 2)
			End If

			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				' With the designer values, 368 - 5 - 8 gives a tab height of 355.
				tabMain.Height = Me.ClientSize.Height - tabMain.Top - 8
				tflvwResults.Height = pagResults.Height - tflvwResults.Top - 5
			End If

		Catch ex As Exception

		End Try
	End Sub

	' This key press was causing a beep sound
	Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
		' Catches and handles the Enter key press event.
		If e.KeyChar = Chr(Keys.Enter) Then
			e.Handled = True

			If tabMain.SelectedIndex = 0 Then
				' Changing the tab raises SelectedIndexChanged, so Enter on the filters tab also
				' runs the search when the filters are modified.
				tabMain.SelectedIndex = 1
			End If
		End If
	End Sub

	Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
		' Don't allow them to "save" until a query is run
		If tabMain.SelectedIndex = TAB_FILTERS Then
			Modified = False
		ElseIf tabMain.SelectedIndex = TAB_RESULTS Then
			' If the search filters have been changed, then re-search based on
			' the new filters
			If Modified Then
				Search()
			End If
		End If

		' Called after switching tabs so the list is sized to the page now shown. Any sizing error
		' is swallowed there.
		OnResize(e)

		UpdateUI()
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
		' Don't prompt them to "save"
		Modified = False

		' Modified must be cleared before the base close runs.
		MyBase.OnClosing(e)
	End Sub
End Class
