' A dialog that edits one sales-rep row, either a contact's or an invoice's, held in the caller's
' DataTable. The caller passes the row to SetSalesRepDataRow, which fills the combo from the
' remote sales-rep service, selects the row's current rep and shows the commission as a percent.
' OK checks the table for a duplicate rep, writes the rep ID, name and commission fraction back
' into that row and closes with DialogResult.OK. Cancel closes without writing. Option Compare
' Text makes the table-name checks below case-insensitive.
Option Compare Text

Imports BridaLin


Public Class frmContactSalesRep
	Inherits frmTFBase

	''' <summary>
	''' The row being edited belongs to the caller's table, so OK changes it in place and the caller
	''' sees the edit directly.
	''' </summary>
	Private mobjDRSalesRep As DataRow

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		InitializeForm()

	End Sub

	Public Sub SetSalesRepDataRow(ByVal objDRLoadInvoiceSalesRep As DataRow)
		Dim objItem As ComboItem
		Dim objDTSalesReps As DataTable
		Dim objDRCurrent As DataRow
		Dim lngCurrentSalesRepID As Integer

		Try

			mobjDRSalesRep = objDRLoadInvoiceSalesRep

			Dim objSalesRep As ISalesReps = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin"))
			' A null rep ID becomes 0 before it is passed to GetSalesReps.
			lngCurrentSalesRepID = Nz(mobjDRSalesRep("SalesRepID"), 0)

			objDTSalesReps = objSalesRep.GetSalesReps(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngCurrentSalesRepID).Tables(0)

			With cboSalesRep
				.Items.Clear()
				For Each objDRCurrent In objDTSalesReps.Rows
					.Items.Add(New ComboItem(Nz(objDRCurrent("SalesRepName")), CInt(objDRCurrent("SalesRepID"))))
				Next
			End With

			With mobjDRSalesRep
				' select the current sales rep.
				For Each objItem In cboSalesRep.Items
					If objItem.ID = Nz(.Item("SalesRepID"), 0) Then
						cboSalesRep.SelectedItem = objItem
					End If
				Next

				' The commission is stored as a fraction and shown as a percent, so 0.05 shows as
				' 5; OK divides by 100 to reverse it.
				tfdecCommissionPercentage.Value = Nz(.Item("CommissionPercentage"), 0) * 100
			End With

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' Modified is cleared after loading, so through UpdateUI the OK link starts disabled.
			Modified = False

			objItem = Nothing
			If Not objDTSalesReps Is Nothing Then objDTSalesReps.Dispose()

			objDRCurrent = Nothing

			UpdateUI()
		End Try
	End Sub

	Private Sub InitializeForm()
		TFInitializeForm()
	End Sub


#Region " Control Updating "
	Public Overrides Sub UpdateUI()
		lnkOk.Enabled = Modified

		MyBase.UpdateUI()

	End Sub
#End Region

#Region " Control Event Handlers "

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Modified = False
		DialogResult = DialogResult.Cancel
	End Sub

	Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Dim objDRCurrent As DataRow
		Dim objDRTarget As DataRow

		Try
			objDRTarget = mobjDRSalesRep
			If cboSalesRep.SelectedItem Is Nothing Then Throw New Exception("Please select a sales rep.")

			'verify no duplicate sales rep entries
			For Each objDRCurrent In mobjDRSalesRep.Table.Rows
				' Deleted rows and the edited row itself are skipped, so saving the row with its
				' own rep unchanged passes.
				If objDRCurrent.RowState <> DataRowState.Deleted AndAlso objDRCurrent IsNot mobjDRSalesRep Then

					If CInt(objDRCurrent.Item("SalesRepID")) = DirectCast(cboSalesRep.SelectedItem, ComboItem).ID Then

						If objDRCurrent.Table.TableName = "ContactSalesReps" Then
							Throw New Exception("The specified sales rep already has an entry for this contact.")
						ElseIf objDRCurrent.Table.TableName = "LoadInvoiceSalesReps" Then
							' For invoice rows, a repeat counts only within the same
							' LoadInvoiceScreenID, so rep 7 on screens 1 and 2 passes.
							If objDRCurrent.Item("LoadInvoiceScreenID") = mobjDRSalesRep.Item("LoadInvoiceScreenID") Then
								Throw New Exception("The specified sales rep already has an entry for this invoice.")
							End If
						Else
							Throw New Exception("Duplicate sales rep entry for unrecognized record type.")
						End If

					End If
				End If
			Next

			' The row is written only after every check passes; any thrown message is shown and
			' the dialog stays open.
			With objDRTarget
				.Item("SalesRepID") = DirectCast(cboSalesRep.SelectedItem, ComboItem).ID
				.Item("SalesRepName") = cboSalesRep.Text
				.Item("CommissionPercentage") = Me.tfdecCommissionPercentage.Value / 100
			End With

			Modified = False
			DialogResult = DialogResult.OK

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub
#End Region


End Class
