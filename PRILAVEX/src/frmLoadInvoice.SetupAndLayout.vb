' Backs a load-invoice editing form: it sets captions, visibility and lookup lists by invoice
' type, builds the charges grid's column styles, recomputes which links and menu functions are
' enabled, lays out controls on resize, and checks typed agent and bill-to contact codes. Invoice
' type "Cost" shows payment wording and the payment-status frame, while any other value shows
' receipt wording, the allocated cost box and removes the carrier tab. The Populating flag is held
' true while lists are filled, so the change handlers here ignore those programmatic changes. The
' per-combo modified flags are cleared on Enter, set by TextChanged, and consumed by Leave, which
' does the contact lookup. SetupTableStyle reads mobjDSInvoiceCharges and mobjLoad.LoadDataSet, so
' both must be loaded before it runs.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports Microsoft.VisualBasic.PowerPacks
Imports PRILAVEX.basStringUtils
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel
Imports PRILAVEX.DataGridTextBoxCombo
Imports PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn
Imports System.Drawing.Printing

Partial Public Class frmLoadInvoice
    Inherits frmTFBase

    ''' <summary>
    ''' Resets the form-level edit flags, adapts the layout to mstrLoadInvoiceType, and fills the
    ''' combo lists from the remote lookup service; UpdateUI runs in Finally, so enabled states are
    ''' refreshed even when a lookup fails.
    ''' </summary>
    Private Sub InitializeForm()
        Dim pobjDT As DataTable
        Dim pobjLookups As ILookups
        Dim pobjDRTemp As DataRow
        Try
            mbClosing = False

            mbDefaultGLCodeModified = False
            mstrDefaultGLCode = ""
            mbIsAdjustment = False
            mbSettingDefaults = False
            TFInitializeForm()

            ' Clearing these flags means no contact or zip change is pending when the user first
            ' leaves a field.
            mbBillToCodeModified = False
            mbCODRemitToZipModified = False
            mbFreightForwarderZipModified = False

            mintAgentContactID = 0

            ' Option Compare Text makes this comparison case-insensitive, so "cost" also takes the
            ' payment branch.
            If mstrLoadInvoiceType = "Cost" Then
                pagTransactions.Text = "Payments"
                fraAppliedTransactions.Text = "Applied Payments"
                fraUnappliedTransactions.Text = "Unapplied Payments"

                lnkCreateTransaction.Text = "Create Advance"

                lnkMarkupCarrierRate.Visible = False
                lblAllocatedCostAmount.Visible = False
                tfdecAllocatedCostAmount.Visible = False
                fraPaymentStatus.Visible = True

                ' The markup link is hidden here, so AutoRate takes its slot and CreateTransaction
                ' follows 5 px after it; with markup Left 10 and AutoRate Width 60, AutoRate sits
                ' at 10 and CreateTransaction at 75.
                lnkAutoRate.Left = lnkMarkupCarrierRate.Left
                lnkCreateTransaction.Left = lnkAutoRate.Left + lnkAutoRate.Width + 5
            Else
                pagTransactions.Text = "Receipts"
                fraAppliedTransactions.Text = "Applied Receipts"
                fraUnappliedTransactions.Text = "Unapplied Receipts"

                lnkCreateTransaction.Text = "Receive Advance"

                lnkMarkupCarrierRate.Visible = True
                lblAllocatedCostAmount.Visible = True
                tfdecAllocatedCostAmount.Visible = True
                fraPaymentStatus.Visible = False

                ' With markup Left 10, Width 80 and AutoRate Width 60, AutoRate goes to 95 and
                ' CreateTransaction to 160.
                lnkAutoRate.Left = lnkMarkupCarrierRate.Left + lnkMarkupCarrierRate.Width + 5
                lnkCreateTransaction.Left = lnkAutoRate.Left + lnkAutoRate.Width + 5

                ' Only the tab is detached; OnResize still sizes fraActualCarrier against
                ' pagCarrierInfo.
                tabMain.TabPages.Remove(pagCarrierInfo)
            End If

            ' Raised so the change handlers in this class skip events fired while items are added
            ' and selected.
            Populating = True
            With cboMethodOfPayment
                ' The blank first entry is selected below; UpdateUI unlocks the bill-to code only
                ' when this combo's text is "3P".
                .Items.Add("")
                .Items.Add("PPD")
                .Items.Add("COL")
                .Items.Add("3P")
                .SelectedIndex = 0
            End With
            With cboDirectOrIndirect
                .Items.Clear()
                .Items.Add("")
                .Items.Add("Direct")
                .Items.Add("Indirect")
            End With
            ' One remote ILookups instance serves all four lookups below.
            pobjLookups = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
            pobjDT = pobjLookups.GetServiceModes(pRequestSettings).Tables(0)
            With cboServiceMode
                .Items.Clear()
                ' The blank item carries value 0 to stand for no service mode chosen.
                .Items.Add(New ComboItem("", 0))
                For Each pobjDRTemp In pobjDT.Rows
                    .Items.Add(New ComboItem(CType(pobjDRTemp("ServiceModeDescription"), String), CType(pobjDRTemp("ServiceModeID"), Integer)))
                Next
            End With
            pobjDT = pobjLookups.GetPaymentStatuses(pRequestSettings).Tables(0)
            With cboPaymentStatus
                ' No blank entry is added here, so a status is always one of the loaded rows.
                .Items.Clear()

                For Each pobjDRTemp In pobjDT.Rows
                    .Items.Add(New ComboItem(CType(pobjDRTemp("PaymentStatus"), String), CType(pobjDRTemp("PaymentStatusID"), Integer)))
                Next
            End With
            pobjDT = pobjLookups.GetPaymentStatusReasons(pRequestSettings).Tables(0)
            With cboPaymentStatusReason
                .Items.Clear()

                For Each pobjDRTemp In pobjDT.Rows
                    .Items.Add(New ComboItem(CType(pobjDRTemp("PaymentStatusReason"), String), CType(pobjDRTemp("PaymentStatusReasonID"), Integer)))
                Next
                ' Selects the first payment status when any rows came back; the reason list is
                ' left without a selection.
                If cboPaymentStatus.Items.Count > 0 Then cboPaymentStatus.SelectedIndex = 0
            End With

            pobjDT = pobjLookups.GetPaymentTerms(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "", pobjUser.UserName).Tables(0)
            With cboPaymentTerms
                .Items.Clear()

                For Each pobjDRTemp In pobjDT.Rows
                    ' Nz guards the description and ID, defaulting the ID to 0, unlike the lists
                    ' above, which convert the row values directly.
                    .Items.Add(New ComboItem(Nz(pobjDRTemp("PaymentTermsDescription")), Nz(pobjDRTemp("PaymentTermsID"), 0)))
                Next
            End With
            Populating = False
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Repeated in Finally so the flag cannot stay raised after an exception and silence
            ' the change handlers.
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one table style mapped to the "LoadInvoiceCharges" table, adding column styles in
    ''' display order, and replaces any style already on grdCharges; charge codes are kept in
    ''' mobjDTChargeCodes at form level.
    ''' </summary>
    Private Sub SetupTableStyle()
        Dim pobjDTS As DataGridTableStyle
        Dim pobjDC As ChargesDataGridTextBoxColumn
        Dim pobjCC As ChargeCodeDataGridComboBoxColumn
        Dim pobjU As DataGridComboBoxColumn
        Dim pobjGL As GLCodeDataGridComboBoxColumn
        Dim pobjLookups As ILookups
        Dim pobjGLCodes As IGLCodes
        Dim pobjDT As DataTable
        Dim pobjDR As DataRow
        Dim pobjDRNew As DataRow
        Dim pintChargeID As Integer
        Dim pblnChargeCodeExists As Boolean
        Try
            pobjGLCodes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes)
            pobjLookups = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

            pobjDTS = New DataGridTableStyle()
            pobjDTS.MappingName = "LoadInvoiceCharges"

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "ChargeCode"
            pobjDC.HeaderText = "Code"
            pobjDC.Width = 40
            pobjDTS.GridColumnStyles.Add(pobjDC)

            ' The new table is replaced at once by the lookup result on the next line.
            mobjDTChargeCodes = New DataTable("ChargeCodes")
            mobjDTChargeCodes = pobjLookups.GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, False).Tables(0)

            ' A blank row with ChargeID 0 gives the description combo an empty choice.
            pobjDRNew = mobjDTChargeCodes.NewRow()
            pobjDRNew("ChargeID") = 0
            pobjDRNew("ChargeCode") = ""
            pobjDRNew("ChargeDescription") = ""
            mobjDTChargeCodes.Rows.Add(pobjDRNew)


            ' Each charge line already on the invoice must find its ChargeID in the list, or its
            ' description could not be shown; a missing ID such as 42 is fetched by GetCharge and
            ' appended with its type, and an ID the database no longer returns only raises a
            ' message.
            For Each pobjDR In mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows
                pintChargeID = CType(pobjDR("ChargeID"), Integer)
                pblnChargeCodeExists = False
                For Each drInner As DataRow In mobjDTChargeCodes.Rows
                    ' With Option Strict Off the object field is compared late-bound to the
                    ' integer; a line with ChargeID 0 matches the blank row.
                    If drInner("ChargeID") = pintChargeID Then
                        pblnChargeCodeExists = True
                        Exit For
                    End If
                Next
                If pblnChargeCodeExists = False Then
                    pobjDT = pobjLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberLoginID, pintChargeID).Tables(0)
                    If pobjDT.Rows.Count = 0 Then
                        MsgBox("Charge code '" & Nz(pobjDR("ChargeCode")) & "' could not be retrieved from the database.", , pstrMsgBoxTitle)
                    Else
                        pobjDRNew = mobjDTChargeCodes.NewRow()
                        pobjDRNew("ChargeID") = pobjDT.Rows(0)("ChargeID")
                        pobjDRNew("ChargeCode") = pobjDT.Rows(0)("ChargeCode")
                        pobjDRNew("ChargeDescription") = pobjDT.Rows(0)("ChargeDescription")
                        pobjDRNew("ChargeType") = pobjDT.Rows(0)("ChargeType")
                        mobjDTChargeCodes.Rows.Add(pobjDRNew)
                    End If
                End If
            Next
            ' Marks the blank and appended rows as unchanged, so the table carries no pending
            ' additions.
            mobjDTChargeCodes.AcceptChanges()

            pobjCC = New ChargeCodeDataGridComboBoxColumn()
            pobjCC.NullText = ""
            pobjCC.MappingName = "ChargeDescription"
            pobjCC.HeaderText = "Charge Description"
            pobjCC.Width = 100

            ' An empty filter returns every row, sorted by description, so the blank row comes
            ' first in the combo.
            For Each pobjDR In mobjDTChargeCodes.Select("", "ChargeDescription")
                ' Each item shows the description and carries ChargeID as its value, though the
                ' column itself maps to ChargeDescription.
                pobjCC.ColumnComboBox.Items.Add(New ComboItem(CType(pobjDR("ChargeDescription"), String), CType(pobjDR("ChargeID"), Integer)))
            Next
            pobjCC.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            pobjCC.ColumnComboBox.DropDownWidth = 200
            pobjDTS.GridColumnStyles.Add(pobjCC)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "UnitCharge"
            pobjDC.HeaderText = "Unit Charge"
            pobjDC.Format = "0.00"
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjU = New DataGridTextBoxCombo.DataGridComboBoxColumn()
            pobjU.MappingName = "ChargeUnits"
            pobjU.HeaderText = "Units"

            ' Rate types depend on the load's SystemOfMeasurement, read from the first row of its
            ' first table, so the load must hold at least one row.
            pobjDT = pobjLookups.GetRateTypes(pRequestSettings, Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement"))).Tables(0)
            With pobjU.ColumnComboBox
                .DropDownStyle = ComboBoxStyle.DropDownList
                .Items.Clear()
                ' Units are plain strings rather than ComboItems, so the description text itself
                ' is the value offered.
                .Items.Add("")
                For Each pobjDR In pobjDT.Rows
                    .Items.Add(pobjDR("RateTypeDescription"))
                Next
                .SelectedIndex = 0
            End With

            pobjDTS.GridColumnStyles.Add(pobjU)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "ChargeUnitQuantity"
            pobjDC.HeaderText = "Quantity"
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "ChargeAmount"
            pobjDC.HeaderText = "Charge Amt"
            pobjDC.Format = "c"
            ' Charge amount is shown as currency and cannot be typed into.
            pobjDC.ReadOnly = True
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "ChargeComments"
            pobjDC.HeaderText = "Comments"
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjGL = New GLCodeDataGridComboBoxColumn()
            pobjGL.NullText = ""
            pobjGL.MappingName = "GLCode"
            pobjGL.HeaderText = "GL Code"
            pobjGL.Width = 100
            pobjDT = pobjGLCodes.GetGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With pobjGL.ColumnComboBox
                .DropDownWidth = 100
                ' DropDown, unlike the DropDownList styles above, lets the user type a GL code as
                ' well as pick one.
                .DropDownStyle = ComboBoxStyle.DropDown
                .Items.Clear()

                .Items.Add(New ComboItem("", 0))
                For Each pobjDR In pobjDT.Rows
                    ' Only GL codes of this form's invoice type are offered, compared
                    ' case-insensitively under Option Compare Text.
                    If Nz(pobjDR("LoadInvoiceType")) = mstrLoadInvoiceType Then
                        .Items.Add(New ComboItem(Nz(pobjDR("GLCode")), CInt(pobjDR("GLCodeID"))))
                    End If
                Next
                .SelectedIndex = 0
            End With
            pobjDTS.GridColumnStyles.Add(pobjGL)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "CustomerReferenceNumber"
            pobjDC.HeaderText = "Cust Ref #"
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "InvoiceID"
            pobjDC.HeaderText = "Invoice ID"
            pobjDC.ReadOnly = True
            pobjDC.NullText = ""
            pobjDTS.GridColumnStyles.Add(pobjDC)

            pobjDC = New ChargesDataGridTextBoxColumn
            pobjDC.MappingName = "GLCodeID"
            pobjDC.HeaderText = "GLCodeID"
            ' Zero width keeps GLCodeID mapped in the style while hiding it from view.
            pobjDC.Width = 0
            pobjDTS.GridColumnStyles.Add(pobjDC)

            ' Clearing first means a repeated call replaces the style instead of adding a second
            ' one.
            grdCharges.TableStyles.Clear()
            grdCharges.TableStyles.Add(pobjDTS)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes link, menu and field states from IsReadOnly, Modified, ReturnForm,
    ''' mintLoadInvoiceID and the adjustment flag, then defers to the base class last.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        ' An ID of 0 means the invoice has not been saved yet.
        AddNew = mintLoadInvoiceID = 0

        lnkOrdersAdd.Enabled = Not IsReadOnly
        ' Editing an order needs a ReturnForm, while adding and deleting depend only on read-only
        ' state.
        lnkOrdersEdit.Enabled = tflvwOrders.SelectedItems.Count > 0 And Not ReturnForm Is Nothing
        lnkOrdersDelete.Enabled = tflvwOrders.SelectedItems.Count > 0 And Not IsReadOnly

        lnkOk.Enabled = Modified And Not IsReadOnly
        lnkCancel.Text = IIf(IsReadOnly, "Close", "Cancel")
        lnkOk.Visible = Not ReturnForm Is Nothing
        lnkCancel.Visible = Not ReturnForm Is Nothing

        lnkAutoRate.Enabled = Not IsReadOnly
        ' Transactions can only be created once the invoice has a saved ID.
        lnkCreateTransaction.Enabled = (Not IsReadOnly) And (mintLoadInvoiceID > 0)
        lnkMarkupCarrierRate.Enabled = Not IsReadOnly
        lnkBillableMileage.Enabled = Not IsReadOnly
        lnkEditBillToAddress.Enabled = Not IsReadOnly

        ' When the agent is the carrier, the separate carrier fields are disabled.
        txtCarrierName.Enabled = Not chkAgentIsCarrier.Checked
        txtCarrierSCAC.Enabled = Not chkAgentIsCarrier.Checked
        txtCarrierServiceDescription.Enabled = Not chkAgentIsCarrier.Checked
        txtCarrierTrackingNumber.Enabled = Not chkAgentIsCarrier.Checked

        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", True)
            .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
            .SetApplicationFunction("File.Print", mintLoadInvoiceID <> 0)
            .SetApplicationFunction("File.Undo", Modified)
            ' Delete, like Print, needs a saved invoice; Delete also needs the form to be
            ' editable.
            .SetApplicationFunction("File.Delete", mintLoadInvoiceID <> 0 And Not IsReadOnly)
        End With
        ' Adjustments lock the header fields; bill-to stays locked unless the method is "3P", so
        ' "PPD" leaves both the code and its lookup link unusable.
        If Not IsReadOnly Then
            SetControlReadOnly(cboAgentCode, mbIsAdjustment)
            SetControlReadOnly(cboBillToCode, mbIsAdjustment Or (cboMethodOfPayment.Text <> "3P"))
            SetControlReadOnly(cboMethodOfPayment, mbIsAdjustment)
            SetControlReadOnly(txtMasterBOLNumber, mbIsAdjustment)
            SetControlReadOnly(txtReferenceBOLNumber, mbIsAdjustment)
            SetControlReadOnly(cboDirectOrIndirect, mbIsAdjustment)
            cboServiceMode.Enabled = Not mbIsAdjustment
            lnkGetBillToCode.Enabled = (Not mbIsAdjustment) And (cboMethodOfPayment.Text = "3P")
        End If

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Clears the orders list view after the base class has cleared the container's fields.
    ''' </summary>
    Protected Overrides Sub ClearFields(ByVal objContainer As Object)
        MyBase.ClearFields(objContainer)
        tflvwOrders.TFClear()
    End Sub

    ''' <summary>
    ''' Stretches controls to the client area: widths only once the form is at least its minimum
    ''' width, heights likewise. Any exception is caught and ignored, so later steps keep their old
    ''' positions.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim lngAppliedTransactionsHeight As Integer

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Equal margins on both sides: with Left 8 and client width 800, the frame is 784
                ' wide.
                fraBillTo.Width = ClientRectangle.Width - (fraBillTo.Left * 2)
                fraQuoteInfo.Width = fraBillTo.Width
                tabMain.Width = fraBillTo.Width

                grdCharges.Width = pagInvoice.Width - grdCharges.Left - 5
                panChargesTotals.Width = grdCharges.Width
                ' The total value is right-aligned in its panel, with its caption 8 px to its
                ' left.
                lblTotalChargesData.Left = panChargesTotals.Width - lblTotalChargesData.Width
                lblTotalCharges.Left = lblTotalChargesData.Left - 8 - lblTotalCharges.Width

                ' The orders list leaves room on its right for the button panel placed directly
                ' after it.
                tflvwOrders.Width = pagBOL.Width - panOrdersButtons.Width - tflvwOrders.Left - 5
                panOrdersButtons.Left = tflvwOrders.Left + tflvwOrders.Width

                fraAppliedTransactions.Width = pagTransactions.Width - fraAppliedTransactions.Left - 5
                tflvwAppliedTransactions.Width = (fraAppliedTransactions.Width - (tflvwAppliedTransactions.Left * 2))
                fraUnappliedTransactions.Width = fraAppliedTransactions.Width
                tflvwUnappliedTransactions.Width = (fraUnappliedTransactions.Width - (tflvwUnappliedTransactions.Left * 2))

                fraPaymentStatus.Width = fraAppliedTransactions.Width
                cboPaymentStatusReason.Width = fraPaymentStatus.Width - 5 - cboPaymentStatusReason.Left
                txtPaymentStatusReasonDescription.Width = fraPaymentStatus.Width - 5 - txtPaymentStatusReasonDescription.Left

                fraActualCarrier.Width = pagCarrierInfo.Width - fraActualCarrier.Left - 5

                panBottomLinks.Width = tabMain.Width
                lnkCancel.Left = panBottomLinks.Width - 8 - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width

                panOrdersTotals.Left = tflvwOrders.Left
                panOrdersTotals.Width = tflvwOrders.Width

                lblTotalStops.Left = 1
                lblTotalMileage.Left = lblTotalStops.Left

                ' Totals labels step across by the widths stored in mintOrderTotalColumnWidths(1)
                ' to (7), with paired labels stacked; a width(1) of 50 puts the stops value at 1 +
                ' 50 + 10 = 61.
                lblTotalStopsData.Left = lblTotalStops.Left + mintOrderTotalColumnWidths(1) + 10
                lblTotalMileageData.Left = lblTotalStopsData.Left

                lblTotalActualWeight.Left = lblTotalStopsData.Left + mintOrderTotalColumnWidths(2) + 20
                lblTotalDimWeight.Left = lblTotalActualWeight.Left

                lblTotalActualWeightData.Left = lblTotalActualWeight.Left + mintOrderTotalColumnWidths(3) + 10
                lblTotalDimWeightData.Left = lblTotalActualWeightData.Left

                lblTotalPieces.Left = lblTotalActualWeightData.Left + mintOrderTotalColumnWidths(4) + 20
                lblTotalPallets.Left = lblTotalPieces.Left

                lblTotalPiecesData.Left = lblTotalPieces.Left + mintOrderTotalColumnWidths(5) + 10
                lblTotalPalletsData.Left = lblTotalPiecesData.Left

                lblTotalCube.Left = lblTotalPiecesData.Left + mintOrderTotalColumnWidths(6) + 20
                lblTotalCubeData.Left = lblTotalCube.Left + mintOrderTotalColumnWidths(7) + 10

                lblTotalLength.Left = lblTotalCube.Left
                lblTotalLengthData.Left = lblTotalCubeData.Left

            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The tab control fills the height above the bottom links panel, which is then
                ' placed just below it.
                tabMain.Height = ClientRectangle.Height - tabMain.Top - panBottomLinks.Height
                panBottomLinks.Top = tabMain.Top + tabMain.Height

                grdCharges.Height = pagInvoice.Height - panChargesTotals.Height - grdCharges.Top
                panChargesTotals.Top = grdCharges.Top + grdCharges.Height

                tflvwOrders.Height = pagBOL.Height - panOrdersTotals.Height - tflvwOrders.Top
                panOrdersTotals.Top = tflvwOrders.Top + tflvwOrders.Height

                If mstrLoadInvoiceType = "Cost" Then
                    ' Space after the status frame, three 5 px gaps and the top offset is split
                    ' evenly; with page 400, status 80 and top 10, 295 / 2 rounds to 148 under
                    ' CInt's round-to-even.
                    lngAppliedTransactionsHeight = pagTransactions.Height - 5 - fraPaymentStatus.Height - 5 - 5 - fraAppliedTransactions.Top
                    fraAppliedTransactions.Height = CInt(lngAppliedTransactionsHeight / 2)
                    fraUnappliedTransactions.Height = fraAppliedTransactions.Height
                    fraUnappliedTransactions.Top = fraAppliedTransactions.Top + fraAppliedTransactions.Height + 5
                    fraPaymentStatus.Top = fraUnappliedTransactions.Top + fraUnappliedTransactions.Height + 5
                Else
                    ' Same split as the Cost branch, but reserving the allocated cost box's height
                    ' instead.
                    lngAppliedTransactionsHeight = pagTransactions.Height - 5 - tfdecAllocatedCostAmount.Height - 5 - 5 - fraAppliedTransactions.Top
                    fraAppliedTransactions.Height = CInt(lngAppliedTransactionsHeight / 2)
                    fraUnappliedTransactions.Height = fraAppliedTransactions.Height
                    fraUnappliedTransactions.Top = fraAppliedTransactions.Top + fraAppliedTransactions.Height + 5
                    tfdecAllocatedCostAmount.Top = fraUnappliedTransactions.Top + fraUnappliedTransactions.Height + 5
                    lblAllocatedCostAmount.Top = tfdecAllocatedCostAmount.Top
                End If
                ' Each list view fills its frame, leaving 5 px at the bottom.
                tflvwAppliedTransactions.Height = fraAppliedTransactions.Height - 5 - tflvwAppliedTransactions.Top
                tflvwUnappliedTransactions.Height = fraUnappliedTransactions.Height - 5 - tflvwUnappliedTransactions.Top
                fraActualCarrier.Height = pagCarrierInfo.Height - fraActualCarrier.Top - 5

            End If
        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Picking an item validates at once by calling the Leave handler with the modified flag forced
    ''' on, then clears the flag so the later real Leave does not look the code up again.
    ''' </summary>
    Private Sub cboContactCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgentCode.SelectedIndexChanged, cboBillToCode.SelectedIndexChanged
        If Not Populating Then
            If sender Is cboBillToCode Then
                mbBillToCodeModified = True
                cboContactCode_Leave(cboBillToCode, New EventArgs())
                mbBillToCodeModified = False
            ElseIf sender Is cboAgentCode Then
                mbAgentCodeModified = True
                cboContactCode_Leave(cboAgentCode, New EventArgs())
                mbAgentCodeModified = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Typing only marks the code as changed; the lookup waits until the combo loses focus.
    ''' </summary>
    Private Sub cboContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgentCode.TextChanged, cboBillToCode.TextChanged
        If Not Populating Then
            If sender Is cboBillToCode Then
                mbBillToCodeModified = True
            ElseIf sender Is cboAgentCode Then
                mbAgentCodeModified = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing on entry means Leave validates only edits made during this visit.
    ''' </summary>
    Private Sub cboContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgentCode.Enter, cboBillToCode.Enter
        If sender Is cboBillToCode Then
            mbBillToCodeModified = False
        ElseIf sender Is cboAgentCode Then
            mbAgentCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up a changed contact code: blank text sets ContactID to 0, a found code sets ContactID
    ''' from the first row, and an unknown code shows a message, restores the previous code and
    ''' returns focus. mstrContactType is set before ContactID is assigned.
    ''' </summary>
    Private Sub cboContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgentCode.Leave, cboBillToCode.Leave
        Dim pblnIsModified As Boolean
        Dim pobjComboBox As ComboBox = Nothing
        Dim pstrOldContactCode As String = Nothing
        Dim pobjDT As DataTable = Nothing
        Try
            If sender Is cboBillToCode Then
                pblnIsModified = mbBillToCodeModified
                pobjComboBox = cboBillToCode
                ' Bill-to falls back to the code stored on the invoice row, agent to
                ' mstrAgentCode.
                pstrOldContactCode = Nz(mobjDRInvoice("BillToContactCode"))
                mstrContactType = "BillTo"
            ElseIf sender Is cboAgentCode Then
                pblnIsModified = mbAgentCodeModified
                pobjComboBox = cboAgentCode
                pstrOldContactCode = mstrAgentCode
                mstrContactType = "Agent"
            Else
                ' Any other sender leaves the flag false, so nothing is looked up.
                pblnIsModified = False
            End If
            If pblnIsModified Then
                If Trim(pobjComboBox.Text) = "" Then
                    ContactID = 0
                Else
                    pobjDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, _
                        pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, pobjComboBox.Text).Tables(0)
                    If pobjDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        pobjComboBox.Text = pstrOldContactCode
                        pobjComboBox.Focus()
                    Else
                        ContactID = CInt(pobjDT.Rows(0)("ContactID"))
                    End If
                End If
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Restoring the old text raises TextChanged and sets the flag again; clearing it here
            ' keeps that restore from being validated as a new edit.
            If sender Is cboBillToCode Then
                mbBillToCodeModified = False
            ElseIf sender Is cboAgentCode Then
                mbAgentCodeModified = False
            End If
            If Not pobjDT Is Nothing Then
                pobjDT.Dispose()
            End If
            pobjComboBox = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the modal contact search with this form as ReturnForm, preloaded with the current
    ''' code; the form is disposed in Finally, including when Exit Sub leaves early.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked
        Dim pobjSearch As frmContactSearch = Nothing
        Try
            pobjSearch = New frmContactSearch()
            With pobjSearch
                .ReturnForm = Me
                If sender Is lnkGetBillToCode Then
                    mstrContactType = "BillTo"
                    .ContactCode = cboBillToCode.Text
                    .ContactType = "BillTo"
                ElseIf sender Is lnkGetAgentCode Then
                    mstrContactType = "Agent"
                    .ContactCode = cboAgentCode.Text
                    ' On "Charge" invoices the agent lookup searches the "BillAs" contact type.
                    If mstrLoadInvoiceType = "Charge" Then
                        .ContactType = "BillAs"
                    Else
                        .ContactType = "Agent"
                    End If
                Else
                    Exit Sub
                End If
                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not pobjSearch Is Nothing Then
                pobjSearch.Dispose()
            End If
        End Try
    End Sub

    Protected Sub txtCODRemitToZip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCODRemitToZip.TextChanged
        'Used these toggles to avoid population-time events
        If Not Me.Populating Then
            ' Marks the remit-to zip as changed by the user.
            mbCODRemitToZipModified = True
        End If
    End Sub

    ''' <summary>
    ''' Entering the field clears the flag, so only edits made during this visit count as changes.
    ''' </summary>
    Private Sub txtCODRemitToZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCODRemitToZip.Enter
        mbCODRemitToZipModified = False
    End Sub

End Class
