' Handlers for the load invoice form's links, combo boxes and total labels, plus two public
' members through which values are written back into the form. Most links open a child dialog,
' hand it this form as ReturnForm, show it modally, refresh the affected display when it returns
' OK, and dispose of it afterwards. Behaviour branches on mstrLoadInvoiceType: "Cost" invoices
' work through the agent (carrier) contact and linked stops, while other invoices work through the
' bill-to contact and linked orders. State is shared through the current invoice row
' mobjDRInvoice, the load data set in mobjLoad, the Modified flag and UpdateUI.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects

Partial Public Class frmLoadInvoice
	Inherits frmTFBase

	''' <summary>
	''' Labels are paired into columns, and each Case stores the wider label of its pair in slots 1
	''' to 8 of mintOrderTotalColumnWidths. Either label of a pair can resize, so both widths are
	''' read again each time. For example, if lblTotalStops is 60 wide and lblTotalMileage is 75,
	''' slot 1 becomes 75. Option Compare Text makes the name match ignore case.
	''' </summary>
	Private Sub OrderTotalLablels_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblTotalCubeData.SizeChanged, lblTotalCube.SizeChanged, lblTotalPalletsData.SizeChanged, lblTotalPallets.SizeChanged, lblTotalPiecesData.SizeChanged, lblTotalPieces.SizeChanged, lblTotalDimWeightData.SizeChanged, lblTotalDimWeight.SizeChanged, lblTotalActualWeightData.SizeChanged, lblTotalActualWeight.SizeChanged, lblTotalMileageData.SizeChanged, lblTotalMileage.SizeChanged, lblTotalStopsData.SizeChanged, lblTotalStops.SizeChanged, lblTotalLength.SizeChanged, lblTotalLengthData.SizeChanged
		Try

			' Save the column widths so they can be applied to other fields...
			Select Case sender.name
				Case "lblTotalStops", "lblTotalMileage"
					mintOrderTotalColumnWidths(1) = IIf(lblTotalStops.Width > lblTotalMileage.Width, lblTotalStops.Width, lblTotalMileage.Width)
				Case "lblTotalStopsData", "lblTotalMileageData"
					mintOrderTotalColumnWidths(2) = IIf(lblTotalStopsData.Width > lblTotalMileageData.Width, lblTotalStopsData.Width, lblTotalMileageData.Width)
				Case "lblTotalActualWeight", "lblTotalDimWeight"
					mintOrderTotalColumnWidths(3) = IIf(lblTotalActualWeight.Width > lblTotalDimWeight.Width, lblTotalActualWeight.Width, lblTotalDimWeight.Width)
				Case "lblTotalActualWeightData", "lblTotalDimWeightData"
					mintOrderTotalColumnWidths(4) = IIf(lblTotalActualWeightData.Width > lblTotalDimWeightData.Width, lblTotalActualWeightData.Width, lblTotalDimWeightData.Width)
				Case "lblTotalPieces", "lblTotalPallets"
					mintOrderTotalColumnWidths(5) = IIf(lblTotalPieces.Width > lblTotalPallets.Width, lblTotalPieces.Width, lblTotalPallets.Width)
				Case "lblTotalPiecesData", "lblTotalPalletsData"
					mintOrderTotalColumnWidths(6) = IIf(lblTotalPiecesData.Width > lblTotalPalletsData.Width, lblTotalPiecesData.Width, lblTotalPalletsData.Width)
				Case "lblTotalCube", "lblTotalLength"
					mintOrderTotalColumnWidths(7) = IIf(lblTotalCube.Width > lblTotalLength.Width, lblTotalCube.Width, lblTotalLength.Width)
				Case "lblTotalCubeData", "lblTotalLengthData"
					mintOrderTotalColumnWidths(8) = IIf(lblTotalCubeData.Width > lblTotalLengthData.Width, lblTotalCubeData.Width, lblTotalLengthData.Width)

			End Select

		Catch ex As Exception
			' A failure while reading widths is only reported; the resize itself is not affected.
			ShowErrorMsg(ex, False)
		End Try
	End Sub


	''' <summary>
	''' Writes the given values into the BillTo columns of the current invoice row. It neither sets
	''' Modified nor redraws the bill-to display; the edit link handler does both after the address
	''' dialog returns OK.
	''' </summary>
	Public Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strFormattedAddress As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTs As String, ByVal strAttention As String, ByVal strEmail As String)

		With mobjDRInvoice
			.Item("BillToName") = strName
			.Item("BillToStreet") = strStreet
			.Item("BillToCity") = strCity
			.Item("BillToState") = strState
			.Item("BillToZip") = strZip
			.Item("BillToCountry") = strCountry
			.Item("BillToAddress") = strFormattedAddress
			.Item("BillToPhone") = strPhone
			.Item("BillToFax") = strFax
			.Item("BillToAttention") = strAttention
			.Item("BillToEmail") = strEmail
		End With

	End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		' Modified is cleared before DialogResult is set, because setting DialogResult on a modal
		' form closes it at once.
		Modified = False
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub lnkEditBillToAddress_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditBillToAddress.LinkClicked

		Dim objAddressForm As frmAddress

		Try

			' The address dialog is prefilled from the invoice row's bill-to columns and inherits
			' this form's read-only state.
			objAddressForm = New frmAddress
			objAddressForm.ReturnForm = Me
			objAddressForm.IsReadOnly = IsReadOnly
            objAddressForm.SetAddress(Nz(mobjDRInvoice.Item("BillToName")), Nz(mobjDRInvoice.Item("BillToStreet")), Nz(mobjDRInvoice.Item("BillToCity")), Nz(mobjDRInvoice.Item("BillToState")), Nz(mobjDRInvoice.Item("BillToZip")), Nz(mobjDRInvoice.Item("BillToCountry")), Nz(mobjDRInvoice.Item("BillToPhone")), Nz(mobjDRInvoice.Item("BillToFax")), "", Nz(mobjDRInvoice.Item("BillToAttention")), Nz(mobjDRInvoice.Item("BillToEmail")))

			' Only an OK result redraws the bill-to block and marks the form modified; Cancel
			' leaves Modified as it was.
			If objAddressForm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
				DisplayBillToInfo()
				Modified = True
			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If objAddressForm IsNot Nothing Then
				objAddressForm.Dispose()
			End If
			' UpdateUI runs in Finally, so the UI is refreshed after success, cancel or error.
			UpdateUI()
		End Try

	End Sub

    ''' <summary>
    ''' Fetches the agent contact's services from the remote contacts object and finds the row for
    ''' the chosen service. Its ServiceModeID becomes the default service mode, and the matching
    ''' item in cboServiceMode is selected. If no combo item carries that mode, the default is still
    ''' updated but the combo is left alone.
    ''' </summary>
    Private Sub cboContactService_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContactService.SelectedIndexChanged
        Dim intContactServiceID As Integer
        Dim dtblContactServices As DataTable
        Dim objDR As DataRow
        Dim objComboItem As basStringUtils.ComboItem
        Dim blnFoundServiceMode As Boolean

        Try

            ' With nothing selected the cast throws, and the exception is reported by the handler
            ' below.
            intContactServiceID = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).ID

            dtblContactServices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts, BridaLin")), BridaLin.IContacts).GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID).Tables(0)

            blnFoundServiceMode = False
            For Each objDR In dtblContactServices.Rows
                If objDR.Item("ContactServiceID") = intContactServiceID Then
                    mintDefaultServiceModeID = Nz(objDR.Item("ServiceModeID"), 0)

                    For Each objComboItem In cboServiceMode.Items
                        If (objComboItem.ID = Nz(objDR.Item("ServiceModeID"), 0)) Then
                            blnFoundServiceMode = True
                            cboServiceMode.SelectedItem = objComboItem
                            Exit For
                        End If
                    Next
                End If
                ' The outer loop stops only once a combo item was selected, not merely when a
                ' service row matched.
                If blnFoundServiceMode Then
                    Exit For
                End If
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
		Finally
			' The table is disposed in Finally so it is released even when the lookup fails.
			If dtblContactServices IsNot Nothing Then
				dtblContactServices.Dispose()
			End If
			dtblContactServices = Nothing
        End Try
    End Sub

	Private Sub chkCOD_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		' While Populating is set, check changes made during loading do not trigger UpdateUI.
		If Not Populating Then
			UpdateUI()
		End If
	End Sub

    Private Sub lnkCreateTransaction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateTransaction.LinkClicked

		Dim objAPForm As frmAPAdvance
		Dim objARForm As frmARAdvance

		Try

			' Throwing here routes the message through ShowErrorMsg, so a transaction cannot be
			' created from unsaved edits.
			If Modified Then Throw New Exception("Please save your changes before creating a new transaction.")

            ' Cost invoices open the AP advance form keyed by the agent contact. All other types
            ' open the AR advance form keyed by the bill-to contact, which falls back to 0 when
            ' empty.
            If mstrLoadInvoiceType = "Cost" Then

				objAPForm = New frmAPAdvance

				objAPForm.LoadInvoiceID = mintLoadInvoiceID
				objAPForm.AgentContactID = mintAgentContactID
				objAPForm.ReturnForm = Me
				With objAPForm
                    .ShowDialog()
					If .DialogResult = Windows.Forms.DialogResult.OK Then
						DisplayARAPTransactions()
					End If
				End With

			Else

				objARForm = New frmARAdvance

				objARForm.LoadInvoiceID = mintLoadInvoiceID
                objARForm.BillToContactID = Nz(mobjDRInvoice.Item("BillToContactID"), 0)
                objARForm.ReturnForm = Me
                With objARForm
                    .ShowDialog()
                    If .DialogResult = Windows.Forms.DialogResult.OK Then
                        DisplayARAPTransactions()
                    End If
                End With

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
		Finally
			' Only one of the two forms is ever created, so each is checked before disposal.
			If objAPForm IsNot Nothing Then
				objAPForm.Dispose()
			End If
			objAPForm = Nothing
            If objARForm IsNot Nothing Then
                objARForm.Dispose()
            End If
            objARForm = Nothing

        End Try

    End Sub
    Private Sub txtPRONumber_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRONumber.Leave
        Dim objLIs As BridaLin.ILoadInvoices

        Try
            ' The remote object is fetched before the empty-text check, so an empty PRO number
            ' still makes that call but skips the uniqueness query.
            objLIs = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            If txtPRONumber.Text = "" Then Exit Sub

            ' The current invoice ID and agent contact are passed along with the text. A duplicate
            ' produces only a warning; focus and the entered value are not changed.
            If Not objLIs.IsPRONumberUnique(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID, txtPRONumber.Text, mintLoadInvoiceID) Then
                MessageBox.Show("Warning: The PRO number you entered is not unique.", PRILAVEX.pstrMsgBoxTitle)
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
		Finally
			objLIs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Collects the LoadStopScreenID of every stop tied to this invoice and passes those stops,
    ''' ordered by StopSequence, to the mileage calculator. Mileage is calculated before the dialog
    ''' is shown, so the dialog opens with results already computed.
    ''' </summary>
    Private Sub lnkBillableMileage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBillableMileage.LinkClicked

		Dim objMileageCalculator As frmMileageCalculator
		Dim objDRStop As DataRow
		Dim objDRRelation As DataRow
		Dim objDRLoadStop As DataRow
		Dim objDRLoadOrder As DataRow
        Dim strStopIDs As String

        Try

			objMileageCalculator = New frmMileageCalculator

            strStopIDs = ""
            With objMileageCalculator
                .SystemOfMeasurement = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement"))
                .ReturnForm = Me

                If (mstrLoadInvoiceType = "Cost") Then

                    ' Cost invoices link stops directly through their invoice stop rows.
                    For Each objDRLoadStop In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

                        objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(objDRLoadStop.Item("LoadStopScreenID"))

                        If objDRStop Is Nothing Then Throw New Exception("Could not find stop in underlying table.")

                        If strStopIDs = "" Then
                            strStopIDs = objDRStop.Item("LoadStopScreenID")
                        Else
                            strStopIDs = strStopIDs & ", " & objDRStop.Item("LoadStopScreenID")
                        End If

                    Next

                Else ' Charge

                    ' Charge invoices reach stops indirectly: invoice order, then load order, then
                    ' its stop-order links, then the stop.
                    For Each objDRLoadOrder In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")

                        For Each objDRRelation In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(objDRLoadOrder.Item("LoadOrderScreenID")).GetChildRows("LoadOrdersToLoadStopOrders")

                            objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(objDRRelation.Item("LoadStopScreenID"))

                            If objDRStop Is Nothing Then Throw New Exception("Could not find stop in underlying table.")

                            If strStopIDs = "" Then
                                strStopIDs = objDRStop.Item("LoadStopScreenID")
                            Else
                                strStopIDs = strStopIDs & ", " & objDRStop.Item("LoadStopScreenID")
                            End If

                        Next

                    Next

                End If

                ' Raising an error here keeps an empty "IN ()" filter from being built.
                If strStopIDs = "" Then
                    Throw New Exception("There are no stops found to calculate mileage for.")
                End If

                ' For example, IDs gathered as "3, 5, 5" become the filter LoadStopScreenID IN (3,
                ' 5, 5). Select returns each matching row once, so a stop shared by two orders is
                ' passed only once.
                .SetLoadStops(mobjLoad.LoadDataSet.Tables("LoadStops").Select("LoadStopScreenID IN (" & strStopIDs & ")", "StopSequence"))

                .CalculateMileage()

                .ShowDialog(pfrmMDIMain)

            End With

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If objMileageCalculator IsNot Nothing Then
                objMileageCalculator.Dispose()
			End If
			objMileageCalculator = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Public setter through which a billable mileage value is written into tfdecBillableMileage.
    ''' It marks the form modified and refreshes the UI.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            tfdecBillableMileage.Value = Value
            Modify()
            UpdateUI()
        End Set
    End Property

    Private Sub lnkMarkupCarrierRate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMarkupCarrierRate.LinkClicked

        Dim objDR As DataRow
        Dim objDRLoadInvoiceCharge As DataRow
        Dim blnModified As Boolean
        Dim objDTCarrierCharges As DataTable
        Dim objDC As DataColumn
        Dim arrDRCarrierInvoice() As DataRow
        Dim objDRCarrierInvoice As DataRow
        Dim arrDRInvoiceCharges() As DataRow
        Dim intIndex As Integer
        Dim objDRTarget As DataRow

        Try

            ' The load must have exactly one Cost invoice to mark up. Zero and several are
            ' rejected with separate messages.
            arrDRCarrierInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType = 'Cost'")
            If arrDRCarrierInvoice.Length = 0 Then
                Throw New Exception("There must be one carrier freight bill on this load to markup.")
            End If
            If arrDRCarrierInvoice.Length > 1 Then
                Throw New Exception("There must be one carrier freight bill on this load to markup.  This load has multiple carrier freight bills.")
            End If
            objDRCarrierInvoice = arrDRCarrierInvoice(0)

            ' Clone copies only the schema. The carrier's charges are then copied row by row, so
            ' the markup dialog edits copies and the carrier invoice's own rows stay untouched.
            objDTCarrierCharges = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Clone
            arrDRInvoiceCharges = objDRCarrierInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
            For intIndex = 0 To arrDRInvoiceCharges.Length - 1
                objDR = arrDRInvoiceCharges(intIndex)
                objDRTarget = objDTCarrierCharges.NewRow
                objDRTarget.ItemArray = objDR.ItemArray
                objDTCarrierCharges.Rows.Add(objDRTarget)
            Next

            Using frmARates As New frmLoadInvoiceMarkup

            frmARates.SetLoadInvoiceCharges(objDTCarrierCharges)
            frmARates.ReturnForm = Me
            frmARates.ShowDialog(pfrmMDIMain)

            ' On OK, each marked-up charge is merged into this invoice's charges by ChargeID. For
            ' example, if the carrier has charges 7 and 9 and this invoice already has 7, row 7 is
            ' overwritten and a new row for 9 is added.
            If frmARates.DialogResult = Windows.Forms.DialogResult.OK Then

                For Each objDR In objDTCarrierCharges.Rows

                    blnModified = False
                    For Each objDRLoadInvoiceCharge In mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows

                        ' Only the first charge row with the same ChargeID is updated.
                        If objDRLoadInvoiceCharge.Item("ChargeID") = objDR.Item("ChargeID") Then

                            objDRTarget = objDRLoadInvoiceCharge

                            blnModified = True

                            Exit For

                        End If

                    Next

                    If Not blnModified Then objDRTarget = mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").NewRow

                    For Each objDC In objDRTarget.Table.Columns

                        With objDC

                            Select Case .ColumnName

                                ' The screen ID column is never copied, so an existing row keeps
                                ' its own value.
                                Case "LoadInvoiceChargeScreenID"

                                Case "LoadInvoiceChargeID"

                                    ' A new row gets LoadInvoiceChargeID 0, while an updated row
                                    ' keeps its existing ID.
                                    If Not blnModified Then objDRTarget.Item(.ColumnName) = 0

                                ' Both invoice key columns are pointed at this invoice rather than
                                ' the carrier invoice the values came from.
                                Case "LoadInvoiceID"

                                    objDRTarget.Item(.ColumnName) = mobjDRInvoice.Item("LoadInvoiceID")

                                Case "LoadInvoiceScreenID"

                                    objDRTarget.Item(.ColumnName) = mobjDRInvoice.Item("LoadInvoiceScreenID")

                                Case Else

                                    objDRTarget.Item(.ColumnName) = objDR.Item(.ColumnName)

                            End Select

                        End With

                    Next

                    ' A new row is added only after every column is filled.
                    If Not blnModified Then mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows.Add(objDRTarget)

                Next

            End If
            End Using

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Rating needs, in this order, a selected carrier service, a bill-to contact and an agent
    ''' contact; each missing one raises its own message. The form's values are then validated and
    ''' written to the data set before the load and this invoice's screen ID go to the rate
    ''' comparison form.
    ''' </summary>
    Private Sub lnkAutoRate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAutoRate.LinkClicked
        Dim intContactServiceID As Integer

        Try
            ' The wait cursor is reset in Finally, which also runs on the early Exit Sub after a
            ' failed validation.
            Cursor.Current = Cursors.WaitCursor

            If cboContactService.SelectedItem Is Nothing Then
                Throw New Exception("Unable to perform rating without a carrier service selected.")
            End If

            intContactServiceID = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).ID

            If Nz(mobjDRInvoice.Item("BillToContactID"), 0) = 0 Then
                Throw New Exception("Unable to perform rating without a bill to contact selected.")
            End If

            ' The message names the missing contact by invoice type: "bill as" for Charge invoices
            ' and carrier otherwise.
            If mintAgentContactID = 0 Then
                If mstrLoadInvoiceType = "Charge" Then
                    Throw New Exception("Unable to perform rating without a bill as contact selected.")
                Else
                    Throw New Exception("Unable to perform rating without a carrier contact selected.")
                End If
            End If

            If Not ValidateInvoice() Then Exit Sub

            ' Called before the load is handed to the rate comparison form, so whatever it writes
            ' into the data set is in place when rating starts.
            UpdateDataSetValues()

            Using objRateComparisonForm As New frmLoadRateComparison

            objRateComparisonForm.ReturnForm = Me

            objRateComparisonForm.RateShopLoadInvoice(mobjLoad, CInt(mobjDRInvoice("LoadInvoiceScreenID")))

            objRateComparisonForm.ShowDialog(pfrmMDIMain)
            End Using

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Class
