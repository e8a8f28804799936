' Shows and edits one invoice audit in a dialog. The caller passes a load object and the invoice,
' audit, order and stop rows through SetDataReferences, and the form then works on those same rows
' inside the load's shared dataset. Two grid panels show the audit's charges and the invoice's
' adjustments, and every change in them ends in SyncLoadTotals followed by UpdateTotals, which
' redraws all the amount labels from the audit row. The Populating flag must be set while the form
' fills or refreshes panels, so the update handler ignores changes the form makes itself. Option
' Compare Text makes string comparisons below, such as charge type and billing method checks,
' case-insensitive.
Option Compare Text
Imports BridaLin.ClientObjects
Public Class frmAuditDetails
	Inherits frmTFBase

	Private mobjLoad As clsLoad
	Private mobjDRInvoice As DataRow
	Private mobjDRAudit As DataRow
	Private mobjDROrders() As DataRow
	Private mobjDRPickup As DataRow
	Private mobjDRDropoff As DataRow
    Private mobjDRContractRateProfilePricing As DataRow
    Private mobjDRBenchmarkRateProfilePricing As DataRow
    Private mobjDTContractRateProfileAccessorials As DataTable
    Private mobjDTBenchmarkRateProfileAccessorials As DataTable
	''' <summary>
	''' Holds the flag passed to SetDataReferences; it is handed to the charges panel and also
	''' decides whether the adjustments panel opens read-only.
	''' </summary>
	Private mbLoadInvoiceIsReadOnly As Boolean

	Private mbIsNewLoad As Boolean
	Private mbIsNewAudit As Boolean

	Private mobjDTRateProfileAccessorials As DataTable

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		InitializeForm()
	End Sub

	Private Sub InitializeForm()
		'This routine adds code to the form specific items

		Call MyBase.TFInitializeForm()

		panAuditCharges.GridMemberType = "AuditCharge"
		panAuditCharges.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly

		panAdjustments.GridMemberType = "InvoiceAdjustment"
		panAdjustments.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly

		panAuditCharges.Focus()
	End Sub

	''' <summary>
	''' Must be called before the form is used, because every other member reads the rows stored
	''' here. The ByRef rows are reference types, so edits made by this form land in the caller's
	''' rows and dataset.
	''' </summary>
	Public Sub SetDataReferences(ByRef objLoad As clsLoad, ByRef objDRInvoice As DataRow, ByRef objDRAudit As DataRow, ByRef objDROrders() As DataRow, ByRef objDRPickup As DataRow, ByRef objDRDropoff As DataRow, ByVal bLoadInvoiceIsReadOnly As Boolean)
		Dim bSuccess As Boolean
		Try
			Me.Populating = True
			bSuccess = False

			mobjLoad = objLoad
			mobjDRInvoice = objDRInvoice
			mobjDRAudit = objDRAudit
			mobjDROrders = objDROrders
			mobjDRPickup = objDRPickup
			mobjDRDropoff = objDRDropoff

			mbLoadInvoiceIsReadOnly = bLoadInvoiceIsReadOnly
			panAuditCharges.LoadInvoiceIsReadOnly = mbLoadInvoiceIsReadOnly
			' For example, with LoadInvoiceID 7 and AuditID 3 the filter becomes LoadInvoiceID=7
			' AND (AuditID=3 OR AuditID = 0), so charge rows whose AuditID is still 0 appear
			' alongside the audit's saved ones.
			panAuditCharges.SetDataTable(mobjLoad.LoadDataSet.Tables("AuditCharges"), "LoadInvoiceID=" & mobjDRInvoice("LoadInvoiceID") & " AND (AuditID=" & mobjDRAudit("AuditID").ToString & " OR AuditID = 0)", "", Me.IsReadOnly, Not bLoadInvoiceIsReadOnly)
			' Adjustments are read-only when either the form or the invoice is read-only, while
			' the charges panel only takes the form's own read-only state.
			panAdjustments.SetDataTable(mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments"), "LoadInvoiceID=" & mobjDRInvoice("LoadInvoiceID").ToString, "", Me.IsReadOnly Or bLoadInvoiceIsReadOnly, Not bLoadInvoiceIsReadOnly)

            cboContractDifferenceReason.Text = Nz(mobjDRAudit("ContractDifferenceReason"))

            clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mobjDRInvoice("LoadInvoiceScreenID"), "LoadInvoice", pobjUser.UserInfo)

			bSuccess = True

		Catch e As Exception
			bSuccess = False
			Throw e
		Finally
			' Totals and UI are refreshed only when setup succeeded; Populating is cleared either
			' way, first, as UpdateUI skips the user's rights while it is set.
			Me.Populating = False
			If bSuccess Then
				Call UpdateTotals()
				Call UpdateUI()
			End If
		End Try
	End Sub

	''' <summary>
	''' Redraws every summary field from the current values of the audit row, so callers must run
	''' SyncLoadTotals first when the figures need recalculating. Null columns show as 0 or as empty
	''' text through Nz.
	''' </summary>
	Private Sub UpdateTotals()
		Dim objDRAuditCharge As DataRow
		Dim decContractRebate As Decimal = 0, decCarrierRebate As Decimal = 0

		Try
			With mobjDRAudit
				' The rebate totals are summed here from the audit's child charges whose type is
				' Rebate, rather than read from a column, and feed only the two rebate percentages
				' below.
				For Each objDRAuditCharge In mobjDRAudit.GetChildRows("AuditsToAuditCharges")
					If objDRAuditCharge.Item("ChargeType") = "Rebate" Then
						decContractRebate = decContractRebate + Nz(objDRAuditCharge.Item("PayChargeAmount"), 0)
						decCarrierRebate = decCarrierRebate + Nz(objDRAuditCharge.Item("CarrierChargeAmount"), 0)
					End If
				Next

				txtContractRateProfileDescription.Text = Nz(.Item("ContractRateProfileDescription"))
				txtContractTariff.Text = Nz(.Item("ContractTariff"))
				lblContractDiscount.Text = Format(Nz(.Item("ContractDiscount"), 0), "Percent")
				lblContractRebate.Text = Format(Nz(.Item("ContractRebate"), 0), "Percent")
				lblContractMinimumCharge.Text = Format(Nz(.Item("ContractMinimumCharge"), 0), "Currency")
				lblContractAmount.Text = Format(Nz(.Item("ContractAmount"), 0), "Currency")

				txtBenchmarkRateProfileDescription.Text = Nz(.Item("BenchmarkRateProfileDescription"))
				txtBenchmarkTariff.Text = Nz(.Item("BenchmarkTariff"))
				lblBenchmarkDiscount.Text = Format(Nz(.Item("BenchmarkDiscount"), 0), "Percent")
				lblBenchmarkRebate.Text = Format(Nz(.Item("BenchmarkRebate"), 0), "Percent")
				lblBenchmarkMinimumCharge.Text = Format(Nz(.Item("BenchmarkMinimumCharge"), 0), "Currency")
				lblBenchmarkAmount.Text = Format(Nz(.Item("BenchmarkAmount"), 0), "Currency")

				txtCustomerRateProfileDescription.Text = Nz(.Item("CustomerRateProfileDescription"))
				txtCustomerTariff.Text = Nz(.Item("CustomerTariff"))
				txtAuditProfileBillingMethod.Text = Nz(.Item("AuditProfileBillingMethod"))
				' The customer amount, audit fee and their calculate link only appear when the
				' billing method text is Customer Pricing.
				tfdecCustomerAmount.Visible = txtAuditProfileBillingMethod.Text = "Customer Pricing"
				lblCustomerAmount.Visible = txtAuditProfileBillingMethod.Text = "Customer Pricing"
				lblAuditFee.Visible = txtAuditProfileBillingMethod.Text = "Customer Pricing"
				lnkCalculateCustomerAmount.Visible = txtAuditProfileBillingMethod.Text = "Customer Pricing"
				tfdecAuditFee.Visible = txtAuditProfileBillingMethod.Text = "Customer Pricing"
				tfdecCustomerAmount.Value = Nz(.Item("CustomerAmount"), 0)
				tfdecAuditFee.Value = Nz(.Item("AuditFee"), 0)

				' A gross amount of 0 shows 0% instead of dividing, which keeps the division below
				' from ever seeing a zero divisor.
				If Nz(.Item("PayGrossAmount"), 0) = 0 Then
					lblPayDiscount.Text = Format(0, "Percent")
					lblPayRebate.Text = Format(0, "Percent")
				Else
					' Discount is shown as a share of gross; for example, a PayDiscountAmount of
					' -50 on a PayGrossAmount of 500 gives 0.1, which the Percent format shows as
					' 10.00%.
					lblPayDiscount.Text = Format((Math.Abs(Nz(.Item("PayDiscountAmount"), 0))) / (Nz(.Item("PayGrossAmount"), 0)), "Percent")
					lblPayRebate.Text = Format(Math.Abs(decContractRebate) / Nz(.Item("PayGrossAmount"), 0), "Percent")
				End If
				lblPayAmount.Text = Format(Nz(.Item("PayAmount"), 0), "Currency")
				' Net of rebate: a PayAmount of 900 with a PayRebateAmount of 40 shows 860.
				lblPayAmountMinusRebate.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("PayRebateAmount"), 0), "Currency")

				If Nz(.Item("CarrierGrossAmount"), 0) = 0 Then
					lblCarrierDiscount.Text = Format(0, "Percent")
					lblCarrierRebate.Text = Format(0, "Percent")
				Else
					lblCarrierDiscount.Text = Format((Math.Abs(Nz(.Item("CarrierDiscountAmount"), 0))) / (Nz(.Item("CarrierGrossAmount"), 0)), "Percent")
					lblCarrierRebate.Text = Format(Math.Abs(decCarrierRebate) / Nz(.Item("CarrierGrossAmount"), 0), "Percent")
				End If
				lblCarrierAmount.Text = Format(Nz(.Item("CarrierAmount"), 0), "Currency")
				lblCarrierAmountMinusRebate.Text = Format(Nz(.Item("CarrierAmount"), 0) - Nz(.Item("CarrierRebateAmount"), 0), "Currency")

				' Signs are chosen so positive means paying more than contract or carrier: a
				' PayAmount of 900 against a ContractAmount of 950 shows -50.
				lblDifferenceFromContract.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("ContractAmount"), 0), "Currency")
				lblDifferenceFromCarrier.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("CarrierAmount"), 0), "Currency")
				' Savings are reversed: a BenchmarkAmount of 1000 and a PayAmount of 900 show 100.
				lblBenchmarkSavings.Text = Format(Nz(.Item("BenchmarkAmount"), 0) - Nz(.Item("PayAmount"), 0), "Currency")
			End With
		Catch e As Exception
			' Errors are shown, not rethrown, so callers go on even if some fields were not
			' refreshed.
			ShowErrorMsg(e, False)
		Finally
			objDRAuditCharge = Nothing
		End Try
	End Sub

	Private Sub BalanceAdjustments()
		Try

		Finally

		End Try
	End Sub

	''' <summary>
	''' RejectChanges reverts every uncommitted change in the whole load dataset, including charge,
	''' invoice charge and adjustment rows added or deleted in this dialog.
	''' </summary>
	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		mobjLoad.LoadDataSet.RejectChanges()

		Me.Modified = False

		' Setting DialogResult closes the form when it is shown modally.
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Try
			' OK is refused unless the pay and carrier totals are equal; the thrown message goes
			' to ShowErrorMsg and DialogResult stays unset, so the dialog remains open.
			If CDec(Nz(mobjDRAudit("PayAmount"), 0)) <> CDec(Nz(mobjDRAudit("CarrierAmount"), 0)) Then Throw New Exception("Pay and carrier totals do not match.  You may need to enter an adjustment to balance the carrier total.")

			' The reason, customer amount and audit fee are only written back to the audit row
			' here, so changes to them are lost if the user cancels.
			mobjDRAudit("ContractDifferenceReason") = cboContractDifferenceReason.Text

            mobjDRAudit("CustomerAmount") = tfdecCustomerAmount.Value
            mobjDRAudit("AuditFee") = tfdecAuditFee.Value

            Me.Modified = False
			Me.DialogResult = DialogResult.OK
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' Runs the load's audit for this invoice and reloads both panels and the totals. Unlike the
	''' click handlers, it rethrows failures, so a caller must handle them.
	''' </summary>
	Public Sub PerformAudit(Optional ByVal bOnlySetPricingRecords As Boolean = False)
		Dim objDRAuditCharge As DataRow

		Try
            ' Populating suppresses GridMemberUpdated while the panels are rebuilt below.
            Me.Populating = True

            Application.DoEvents()

			Cursor.Current = Cursors.WaitCursor

			' Totals are synced once before the audit and again after it succeeds, so the audit
			' starts from current figures and the display reflects its result.
			mobjLoad.SyncLoadTotals(False)

			If mobjLoad.AuditLoadInvoice(mobjDRInvoice("LoadInvoiceScreenID"), mobjDRAudit, False, True) Then

                Call mobjLoad.SyncLoadTotals(True)

                ' Each current charge's ChargeID is added to the charges grid's lookup values
                ' before the refresh.
                For Each objDRAuditCharge In mobjLoad.LoadDataSet.Tables("AuditCharges").Select("AuditScreenID=" & mobjDRAudit("AuditScreenID").ToString)
                    If objDRAuditCharge.RowState <> DataRowState.Deleted Then panAuditCharges.AddLookupValue(0, objDRAuditCharge("ChargeID"))
                Next

                panAdjustments.RefreshPanel()
				panAuditCharges.RefreshPanel()

                Call UpdateTotals()
            Else
                ' A False result from AuditLoadInvoice is turned into an exception, so the caller
                ' always learns of the failure.
                Throw New Exception("Audit failed for an unknown reason.  The carrier amount may not match the pay amount.")
            End If

        Catch e As Exception
            Throw e
        Finally
            objDRAuditCharge = Nothing


            ' The finally block clears Populating and restores the cursor whether the audit
            ' succeeded or threw.
            Me.Populating = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Wraps PerformAudit so any failure it rethrows is shown to the user instead of escaping the
    ''' event.
    ''' </summary>
    Private Sub lnkPerformAudit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPerformAudit.LinkClicked
        Try
            Call PerformAudit(False)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Function ValidateAuditCharge(ByRef member As ctlTFAuditCharge) As Boolean
		Return True
	End Function

	Public Function ValidateInvoiceAdjustment(ByRef member As ctlTFInvoiceAdjustment) As Boolean
		Return True
	End Function

	''' <summary>
	''' Lays out the tab above, the contract and benchmark frames side by side, then the customer
	''' and summary frames, then the link row. Each dimension is only adjusted while the form is at
	''' least its minimum size in that direction.
	''' </summary>
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				tabCharges.Width = Me.ClientSize.Width - (tabCharges.Left * 2)
				panAuditCharges.Width = pagCharges.Width
				panAdjustments.Width = pagAdjustments.Width

				' The contract and benchmark frames split the tab width with a 5-pixel gap; for a
				' tab width of 805 each frame gets 400 and the benchmark frame starts 405 to the
				' right of the contract frame.
				fraContract.Width = (tabCharges.Width - 5) / 2
				fraContract.Left = tabCharges.Left
				fraBenchmark.Width = fraContract.Width
				fraBenchmark.Left = fraContract.Left + fraContract.Width + 5
                fraCustomer.Width = fraContract.Width

                fraSummary.Left = fraBenchmark.Left
                fraSummary.Width = fraBenchmark.Width

                txtContractRateProfileDescription.Width = fraContract.Width - 5 - txtContractRateProfileDescription.Left
                txtContractTariff.Width = txtContractRateProfileDescription.Width
                txtBenchmarkRateProfileDescription.Width = fraBenchmark.Width - 5 - txtBenchmarkRateProfileDescription.Left
                txtBenchmarkTariff.Width = txtBenchmarkRateProfileDescription.Width
                txtCustomerRateProfileDescription.Width = fraCustomer.Width - 5 - txtCustomerRateProfileDescription.Left
                txtCustomerTariff.Width = txtCustomerRateProfileDescription.Width

                lnkPerformAudit.Left = fraContract.Left
                lnkCancel.Left = fraSummary.Left + fraSummary.Width - lnkCancel.Width
				' OK sits 8 pixels left of Cancel, which is right-aligned with the summary frame.
				lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width

				cboContractDifferenceReason.Width = fraSummary.Width - 8 - cboContractDifferenceReason.Left

			End If

			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				' The tab takes whatever height remains after the two frame rows, the link row,
				' four 5-pixel gaps and the tab's own top offset.
				tabCharges.Height = Me.ClientSize.Height - 5 - lnkPerformAudit.Height - 5 - fraSummary.Height - 5 - fraContract.Height - 5 - tabCharges.Top
				panAuditCharges.Height = pagCharges.Height
				panAdjustments.Height = pagAdjustments.Height

				fraContract.Top = tabCharges.Top + tabCharges.Height + 5
				fraBenchmark.Top = fraContract.Top
                fraCustomer.Top = fraContract.Top + fraContract.Height + 5
                fraSummary.Top = fraCustomer.Top

                lnkPerformAudit.Top = fraCustomer.Top + fraCustomer.Height + 5
				lnkShortPay20.Top = lnkPerformAudit.Top
				lnkCreateAdjustments.Top = lnkPerformAudit.Top
				lnkOk.Top = lnkPerformAudit.Top
				lnkCancel.Top = lnkPerformAudit.Top
			End If

		Catch ex As Exception

		End Try

	End Sub

	Private Sub tabCharges_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCharges.SelectedIndexChanged
		' Re-runs the layout so the panels take the size of the newly shown tab page.
		OnResize(e)
	End Sub

	''' <summary>
	''' Every action link follows the form's read-only state; the two adjustment links are also
	''' shown only when the user's CompanyID is 1.
	''' </summary>
	Public Overrides Sub UpdateUI()
		lnkPerformAudit.Enabled = Not Me.IsReadOnly
		lnkShortPay20.Enabled = Not Me.IsReadOnly
		lnkShortPay20.Visible = pobjUser.CompanyID = 1
		lnkCreateAdjustments.Enabled = Not Me.IsReadOnly
		lnkCreateAdjustments.Visible = pobjUser.CompanyID = 1
		lnkOk.Enabled = Not Me.IsReadOnly

		MyBase.UpdateUI()
	End Sub

	''' <summary>
	''' Shared by both panels. Changes the form makes while Populating is set are ignored here.
	''' </summary>
	Private Sub GridPanel_GridMemberUpdated(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panAuditCharges.GridMemberUpdated, panAdjustments.GridMemberUpdated
		If Not Me.Populating Then
			'Syncronize the underlying LoadInvoiceCharge rows with the AuditCharge rows the user updates.  This way the records are in their proper state for the audit to accurately be performed and
			'for it to all be saved to the database if the user saves the dialog.
			If TypeOf (member) Is ctlTFAuditCharge Then
				' Only charge rows carry a linked invoice charge; adjustments go straight to
				' totals.
				SyncAuditChargeToLoadInvoiceCharge(member.MemberDataRow)
			End If

			' UpdateTotals is called only when SyncLoadTotals returns True.
			If mobjLoad.SyncLoadTotals(True) Then
				Call UpdateTotals()
			End If

            Modify()     'This is so we can detect the rare case where the user updates a value and then
            '             clicks cancel

        End If
	End Sub

	''' <summary>
	''' Copies the audit charge's charge identity and carrier amount onto its linked
	''' LoadInvoiceCharges row, which PerformAudit then reads through the dataset. Rows with no link
	''' (null or 0 screen ID) are left alone.
	''' </summary>
	Private Sub SyncAuditChargeToLoadInvoiceCharge(ByVal objDRAuditCharge As DataRow)
		Dim objDRLoadInvoiceCharge As DataRow

		Try
			Dim intLoadInvoiceChargeScreenID As Integer = Nz(objDRAuditCharge("LoadInvoiceChargeScreenID"), 0)

			If intLoadInvoiceChargeScreenID <> 0 Then
				' Rows.Find looks the row up by the table's primary key, which this code expects
				' to be the screen ID.
				objDRLoadInvoiceCharge = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Find(intLoadInvoiceChargeScreenID)

				If objDRLoadInvoiceCharge Is Nothing Then Throw New Exception("Could not find load invoice charge in underlying dataset for audit charge.")

				' Code and type are copied only when the ChargeID changes, keeping the three
				' columns consistent.
				If objDRAuditCharge("ChargeID") <> objDRLoadInvoiceCharge("ChargeID") Then
					objDRLoadInvoiceCharge("ChargeID") = objDRAuditCharge("ChargeID")
					objDRLoadInvoiceCharge("ChargeCode") = objDRAuditCharge("ChargeCode")
					objDRLoadInvoiceCharge("ChargeType") = objDRAuditCharge("ChargeType")
				End If

				' The carrier amount fills both ChargeAmount and UnitCharge; a CarrierChargeAmount
				' of 150 makes both 150, matching the Flat Charge rows GridMemberAdding creates.
				If objDRAuditCharge("CarrierChargeAmount") <> objDRLoadInvoiceCharge("ChargeAmount") Then
					objDRLoadInvoiceCharge("ChargeAmount") = objDRAuditCharge("CarrierChargeAmount")
					objDRLoadInvoiceCharge("UnitCharge") = objDRAuditCharge("CarrierChargeAmount")
				End If
			End If

		Catch e As Exception
			ShowErrorMsg(e, False)
		Finally
			objDRLoadInvoiceCharge = Nothing
		End Try
	End Sub

	''' <summary>
	''' Deletes the data row first and removes the grid member afterwards; any exception is shown
	''' and stops the remaining steps, so the member stays in the grid and totals are not resynced.
	''' </summary>
	Private Sub GridPanel_GridMemberDeleting(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panAuditCharges.GridMemberDeleting, panAdjustments.GridMemberDeleting
		Dim objDR As DataRow
		Dim intKey As Integer

		Try

			If TypeOf (member) Is ctlTFAuditCharge Then
				' DefaultButton2 makes No the default, so pressing Enter does not delete.
				If MsgBox("Are you sure you want to delete this charge?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

				intKey = member.MemberDataRow("AuditChargeScreenID")

				objDR = mobjLoad.LoadDataSet.Tables("AuditCharges").Rows.Find(intKey)
				If objDR Is Nothing Then Throw New Exception("Could not find audit charge in underlying data table.")

				'Delete the corresponding LoadInvoiceCharge which was syncronized to this AuditCharge.  If there is no LoadInvoiceCharge for this AuditCharge, do nothing.
				intKey = Nz(objDR("LoadInvoiceChargeScreenID"), 0)
				' The link key is read before Delete because a deleted row that was added in this
				' session can no longer be read.
				objDR.Delete()

				If intKey <> 0 Then
					objDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Find(intKey)
					If objDR Is Nothing Then Throw New Exception("Could not find load invoice charge in underlying data table.")

					objDR.Delete()
				End If

			ElseIf TypeOf (member) Is ctlTFInvoiceAdjustment Then
				If MsgBox("Are you sure you want to delete this adjustment?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

				intKey = member.MemberDataRow("LoadInvoiceAdjustmentScreenID")

				objDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").Rows.Find(intKey)
				If objDR Is Nothing Then Throw New Exception("Could not find adjustment in underlying data table.")
				objDR.Delete()
			Else
				Throw New Exception("Unrecognized row type.")
			End If

			' RemoveMember is only reached after the data rows are deleted; a False result is
			' reported as an error.
			If Not sender.RemoveMember(member) Then Throw New Exception("An error occurred updating the grid from which the row was deleted.")

			Me.Modify()

			' As in the update handler, the display only refreshes when SyncLoadTotals returns
			' True.
			If mobjLoad.SyncLoadTotals(True) Then
				Call UpdateTotals()
			End If

		Catch e As Exception
			ShowErrorMsg(e, False)
		Finally

		End Try
	End Sub

	''' <summary>
	''' Fills in the new grid row passed in by reference before the panel adds it. For a charge it
	''' first creates the paired LoadInvoiceCharges row, which SyncAuditChargeToLoadInvoiceCharge
	''' and GridMemberDeleting rely on later.
	''' </summary>
	Private Sub GridPanel_GridMemberAdding(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember, ByRef row As DataRow) Handles panAuditCharges.GridMemberAdding, panAdjustments.GridMemberAdding
		Dim objDR As DataRow
	
		Try

			If TypeOf (member) Is ctlTFAuditCharge Then
				' The invoice charge starts as an empty Flat Charge of 0 tied to this invoice;
				' LoadID is taken from the first Loads row, so that table must not be empty.
				objDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
				objDR.Item("LoadInvoiceChargeID") = 0

				objDR.Item("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
				objDR.Item("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
				objDR.Item("LoadID") = mobjLoad.LoadDataSet.Tables("Loads").Rows(0).Item("LoadID")
				objDR.Item("ChargeID") = 0
				objDR.Item("ChargeCode") = ""
				objDR.Item("ChargeType") = ""
				objDR.Item("ChargeUnits") = "Flat Charge"
				objDR.Item("ChargeUnitQuantity") = 0
				objDR.Item("UnitCharge") = 0
				objDR.Item("ChargeAmount") = 0

				' The row is added before the audit charge is filled, because its
				' LoadInvoiceChargeScreenID is not set here and only the value the table supplies
				' once the row is in it is copied across.
				mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(objDR)

				With row
                    .Item("AuditChargeID") = 0
					.Item("AuditScreenID") = CInt(mobjDRAudit("AuditScreenID"))
					.Item("AuditID") = CInt(mobjDRAudit("AuditID"))
					.Item("LoadInvoiceScreenID") = objDR.Item("LoadInvoiceScreenID")
					.Item("LoadInvoiceID") = objDR.Item("LoadInvoiceID")
					.Item("LoadInvoiceChargeScreenID") = objDR.Item("LoadInvoiceChargeScreenID")
					.Item("LoadInvoiceChargeID") = objDR.Item("LoadInvoiceChargeID")
					.Item("ChargeID") = objDR.Item("ChargeID")
					.Item("ChargeCode") = objDR.Item("ChargeCode")
					.Item("ChargeType") = objDR.Item("ChargeType")
					.Item("ChargeUnits") = objDR.Item("ChargeUnits")
					.Item("ChargeUnitQuantity") = objDR.Item("ChargeUnitQuantity")
					.Item("UnitCharge") = objDR.Item("UnitCharge")
					.Item("ChargeAmount") = objDR.Item("ChargeAmount")
				End With
			ElseIf TypeOf (member) Is ctlTFInvoiceAdjustment Then
                ' New adjustments belong to both the invoice and this audit and start with no
                ' charge chosen.
                With row
                    .Item("LoadInvoiceAdjustmentID") = 0

                    .Item("LoadInvoiceScreenID") = CInt(mobjDRInvoice("LoadInvoiceScreenID"))
                    .Item("LoadInvoiceID") = CInt(mobjDRInvoice("LoadInvoiceID"))
                    .Item("AuditScreenID") = CInt(mobjDRAudit("AuditScreenID"))
                    .Item("AuditID") = CInt(mobjDRAudit("AuditID"))

                    .Item("ChargeID") = 0
                    .Item("ChargeCode") = ""
                    .Item("ChargeType") = ""
                End With
            Else
				Throw New Exception("Unrecognized row type.")
			End If

        Catch e As Exception
            ShowErrorMsg(e, False)
		End Try
	End Sub

	Public WriteOnly Property IsNewLoad() As Boolean
		Set(ByVal Value As Boolean)
			mbIsNewLoad = Value
		End Set
	End Property

	Public WriteOnly Property IsNewAudit() As Boolean
		Set(ByVal Value As Boolean)
			mbIsNewAudit = Value
		End Set
	End Property

	Public ReadOnly Property RateProfileAccessorials() As DataTable
		Get
			Return mobjDTRateProfileAccessorials
		End Get
	End Property

    Public ReadOnly Property ContractRateProfilePricing() As DataRow
        Get
            Return mobjDRContractRateProfilePricing
        End Get
    End Property

    Public ReadOnly Property BenchmarkRateProfilePricing() As DataRow
        Get
            Return mobjDRBenchmarkRateProfilePricing
        End Get
    End Property

    Public ReadOnly Property LoadInvoice() As DataRow
        Get
            Return mobjDRInvoice
        End Get
    End Property

    ''' <summary>
    ''' Reprices only the first current Freight charge of this audit and records the difference as a
    ''' new Freight adjustment.
    ''' </summary>
    Private Sub lnkShortPay20_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShortPay20.LinkClicked
        Dim objDRAuditCharge As DataRow
        Dim objDRInvoiceAdjustment As DataRow
        Dim decCarrierRate As Decimal
        Dim decPayRate As Decimal
        Dim decAdjustment As Decimal
        Dim bIsFenviraFood As Boolean = False

        Try
            ' This walks this audit's current (not deleted) AuditCharges rows and acts only
            ' on the first Freight row it finds.
            For Each objDRAuditCharge In mobjLoad.LoadDataSet.Tables("AuditCharges").Select("AuditScreenID=" & mobjDRAudit("AuditScreenID").ToString)
                If objDRAuditCharge("ChargeType").ToString = "Freight" Then
                    'HARD CODE ALERT
                    If pobjUser.CompanyID = 1 AndAlso mobjDRInvoice("AgentContactCode") = "ASFS" Then bIsFenviraFood = True
                    decCarrierRate = Nz(objDRAuditCharge("PayChargeAmount"), 0)

                    ' With the CompanyID and agent code match the price becomes 80%, otherwise it
                    ' is divided by 1.2: a PayChargeAmount of 120 becomes 96 or 100, giving an
                    ' adjustment of -24 or -20.
                    If bIsFenviraFood Then
                        decPayRate = (decCarrierRate) * 0.8
                    Else
                        decPayRate = (decCarrierRate) / 1.2
                    End If

                    objDRAuditCharge("PayChargeAmount") = decPayRate
                    decAdjustment = decPayRate - decCarrierRate

                    ' The sync copies the carrier amount, not the new pay amount, so the linked
                    ' invoice charge only changes if its carrier figure differs.
                    SyncAuditChargeToLoadInvoiceCharge(objDRAuditCharge)

                    ' The adjustment uses fixed charge and reason values and is added directly to
                    ' the table; the panels show it only after RefreshPanel below.
                    objDRInvoiceAdjustment = mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").NewRow
                    objDRInvoiceAdjustment.Item("LoadInvoiceAdjustmentID") = 0

                    objDRInvoiceAdjustment.Item("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
                    objDRInvoiceAdjustment.Item("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
                    objDRInvoiceAdjustment.Item("AuditScreenID") = mobjDRAudit("AuditScreenID")
                    objDRInvoiceAdjustment.Item("AuditID") = mobjDRAudit("AuditID")
                    objDRInvoiceAdjustment.Item("ChargeID") = 1
                    objDRInvoiceAdjustment.Item("ChargeCode") = "080"
                    objDRInvoiceAdjustment.Item("ChargeDescription") = "Freight Charge"
                    objDRInvoiceAdjustment.Item("ChargeType") = "Freight"
                    objDRInvoiceAdjustment.Item("AdjustmentAmount") = decAdjustment
                    objDRInvoiceAdjustment.Item("AdjustmentReasonID") = 12
                    objDRInvoiceAdjustment.Item("AdjustmentReason") = "Negotiated Pricing"
                    mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").Rows.Add(objDRInvoiceAdjustment)

                    ' The panels and totals are redrawn only when SyncLoadTotals returns True.
                    If mobjLoad.SyncLoadTotals(True) Then
                        panAdjustments.RefreshPanel()
                        panAuditCharges.RefreshPanel()

                        Call UpdateTotals()
                    End If

                    ' Exit For stops after the first Freight row, so each click reprices one
                    ' charge.
                    Exit For
                Else
                    Continue For
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one adjustment for every current charge of this audit whose pay and carrier amounts
    ''' differ. Existing adjustments are not checked, so each click adds a further set of rows.
    ''' </summary>
    Private Sub lnkCreateAdjustments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateAdjustments.LinkClicked
        Dim objDRAuditCharge As DataRow
        Dim objDRInvoiceAdjustment As DataRow
        Dim decCarrierRate As Decimal
        Dim decPayRate As Decimal
        Dim decAdjustment As Decimal
        Dim bChangesMadeToAdjustments As Boolean = False

        Try
            For Each objDRAuditCharge In mobjLoad.LoadDataSet.Tables("AuditCharges").Select("AuditScreenID=" & mobjDRAudit("AuditScreenID").ToString)
                decCarrierRate = Nz(objDRAuditCharge("CarrierChargeAmount"), 0)
                decPayRate = Nz(objDRAuditCharge("PayChargeAmount"), 0)
                ' The adjustment is pay minus carrier: a carrier amount of 100 and a pay amount of
                ' 90 give -10.
                If decCarrierRate <> decPayRate Then
                    bChangesMadeToAdjustments = True
                    decAdjustment = decPayRate - decCarrierRate
                    objDRInvoiceAdjustment = mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").NewRow
                    objDRInvoiceAdjustment.Item("LoadInvoiceAdjustmentID") = 0

                    objDRInvoiceAdjustment.Item("LoadInvoiceScreenID") = CInt(mobjDRInvoice("LoadInvoiceScreenID"))
                    objDRInvoiceAdjustment.Item("LoadInvoiceID") = CInt(mobjDRInvoice("LoadInvoiceID"))
                    objDRInvoiceAdjustment.Item("AuditScreenID") = CInt(mobjDRAudit("AuditScreenID"))
                    objDRInvoiceAdjustment.Item("AuditID") = CInt(mobjDRAudit("AuditID"))
                    objDRInvoiceAdjustment.Item("ChargeID") = objDRAuditCharge("ChargeID")
                    objDRInvoiceAdjustment.Item("ChargeCode") = objDRAuditCharge("ChargeCode")
                    objDRInvoiceAdjustment.Item("ChargeDescription") = objDRAuditCharge("ChargeDescription")
                    objDRInvoiceAdjustment.Item("ChargeType") = objDRAuditCharge("ChargeType")
                    objDRInvoiceAdjustment.Item("AdjustmentAmount") = decAdjustment
                    objDRInvoiceAdjustment.Item("AdjustmentReasonID") = 12
                    objDRInvoiceAdjustment.Item("AdjustmentReason") = "Negotiated Pricing"
                    mobjLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").Rows.Add(objDRInvoiceAdjustment)
                End If
            Next
            ' Here the panels and totals are refreshed whenever a row was added, whatever
            ' SyncLoadTotals returns.
            If bChangesMadeToAdjustments Then
                mobjLoad.SyncLoadTotals(True)

                panAdjustments.RefreshPanel()
                panAuditCharges.RefreshPanel()

                Call UpdateTotals()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCalculateCustomerAmount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCalculateCustomerAmount.LinkClicked

        Try

            ' Only the summary is redrawn, and only when the customer pricing call returns True;
            ' the grids are not refreshed.
            If mobjLoad.AuditLoadInvoice_ApplyCustomerPricing(mobjDRInvoice("LoadInvoiceScreenID"), mobjDRAudit) Then
                Call UpdateTotals()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' On every activation focus returns to the charges grid's new row.
    ''' </summary>
    Private Sub frmAuditDetails_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        panAuditCharges.Focus()
        panAuditCharges.FocusOnNewRow()
    End Sub
End Class
