' Runs shipment routing for the router form and keeps its layout and links working. PerformRouting
' first writes the screen choices into the load data through AcceptScreenValues and checks for
' stop zips and a pickup date. It then packs the search options into XML query filters and a list
' of accessorial codes, and sends them to a remote IShipmentRouting component as either a
' load-invoice or a quote routing request. The first recommendation row returned fills the
' recommended service-mode and equipment fields, which RefreshRoutingRecommendations turns into
' text and a warning label. Populating stays True during routing, so the payment and equipment
' change handlers do nothing while controls are set from the results. Option Compare Text makes
' the = string tests below case-insensitive, including the method-of-payment checks.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports BridaLin


Partial Public Class frmShipmentRouter
    Inherits frmTFBase

#Region " Public methods corresponding to calling applications "

    ' PerformRouting
    ' Description: This method is exposed to other projects in TFLoad to
    '	perform a routing job for production
    Public Sub PerformRouting(ByVal bGetShipmentContactServices As Boolean, ByVal intBidID As Integer)

        Dim objRoutingComponent As IShipmentRouting
        Dim dsResults As DataSet
        Dim strMethodOfPayment As String
        Dim intEquipmentTypeID As Integer
        Dim intHasRateProfileOnly As Integer
        Dim blnOldPopulating As Boolean

        Dim bFoundRateProfile As Boolean
        Dim cboItem As basStringUtils.ComboItem
        Dim objFilter As BridaLin.clsQueryFilter
        ' Collects one clsQueryFilter per search option; after all are added, each is turned into
        ' XML in strFilters for the routing call.
        Dim arrFilters As New System.Collections.ArrayList
        Dim strFilters() As String
        Dim intFilterCounter As Integer
        Dim DistributionListID As Integer
        ' Starts empty so the AlternateRatesMethodOfPayment filter is added only when the invoice
        ' supplies a non-blank value.
        Dim strQuoteAlternateRatesMethodOfPayment As String = ""
        Dim intCustomerRateProfileID As Integer

        Dim blnErrorOccurred As Boolean
        Dim drRecommendations As DataRow
        Dim iIndex As Integer
        ' Stays Nothing unless at least one accessorial box is checked; the routing call then
        ' receives Nothing rather than a zero-length array.
        Dim arrRoutingAccessorials() As String

        Try

            ' No error has occurred yet
            blnErrorOccurred = False


            ' Don't show warning messages while form is still being populated
            blnOldPopulating = Populating
            ' While Populating is True, MethodOfPayment_CheckedChanged and
            ' cboEquipmentType_SelectedIndexChanged skip their work, so setting controls from the
            ' results does not clear mbRoutingValid or refresh recommendations part-way. The old
            ' value is restored in Finally.
            Populating = True
            ' Dedicated loads are refused before anything is written back to the data rows.
            If Me.mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Dedicated Then
                Throw New Exception("Routing is not supported for dedicated loads.")
            End If

            ' AcceptScreenValues(False) skips the billing-terms check and shows its own error
            ' message. Exit Try jumps to Finally, which restores Populating and still calls
            ' UpdateUI because blnErrorOccurred is still False.
            If Me.AcceptScreenValues(False) = False Then Exit Try

            ' Set our filters 
            If Trim(Nz(Me.mobjDROriginStop("StopZip"))) = "" Then Throw New Exception("Origin zip/post code is required for routing.")
            ' The origin zip is checked the same way just above, so both stops need a non-blank
            ' zip after Nz and Trim.
            If Trim(Nz(Me.mobjDRDestinationStop("StopZip"))) = "" Then Throw New Exception("Destination zip/post code is required for routing.")
            ' A PickupRequestedDateInt of 0 counts as no pickup date.
            If Me.mobjLoad.CurrentLoadInvoice.PickupRequestedDateInt = 0 Then Throw New Exception("Pickup date is required for routing.")

            ' Only PPD, COL and 3P map to a code. When optDNS is checked, none of the three
            ' branches match and the payment filter carries an empty string.
            If Me.optPPD.Checked Then
                strMethodOfPayment = "PPD"
            ElseIf Me.optCOL.Checked Then
                strMethodOfPayment = "COL"
            ElseIf Me.opt3P.Checked Then
                strMethodOfPayment = "3P"
                ' 3P terms need a third-party bill-to contact before any filter is built.
                If Me.mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID = 0 Then Throw New Exception("No 3rd party bill to party specified for 3P terms.")
            Else
                strMethodOfPayment = ""
            End If
            ' Reads the search-options equipment combo, not cboEquipmentType, which
            ' AcceptScreenValues writes to the stops. With nothing selected, the filter sends 0.
            If Me.cboSearchEquipmentType.SelectedItem Is Nothing Then
                intEquipmentTypeID = 0
            Else
                intEquipmentTypeID = CType(cboSearchEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
            End If


            If cboDistributionList.SelectedItem Is Nothing Then
                DistributionListID = 0
            Else
                DistributionListID = CType(cboDistributionList.SelectedItem, basStringUtils.ComboItem).ID
            End If

            ' A profile ID is sent only when customer rates are requested. Otherwise it is 0, even
            ' if a profile is selected.
            If chkGetCustomerRates.Checked Then
                If Me.cboCustomerRateProfile.SelectedItem Is Nothing Then
                    intCustomerRateProfileID = 0
                Else
                    intCustomerRateProfileID = CType(Me.cboCustomerRateProfile.SelectedItem, basStringUtils.ComboItem).ID
                End If
            Else
                intCustomerRateProfileID = 0
            End If

            ' CInt on a Boolean gives -1 for True and 0 for False, so a checked box sends "-1" in
            ' the HasProfileOnly filter.
            intHasRateProfileOnly = CInt(Me.chkHasRateProfileOnly.Checked)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "MethodOfPayment"
                .Operator = "="
                ' Each filter value is wrapped in a one-element Object array and tagged with a
                ' data type for GetXML.
                .Value = New Object() {strMethodOfPayment}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "ServiceModeID"
                .Operator = "="
                ' mintServiceModeID is sent as is, including 0 when no service mode has been
                ' chosen yet.
                .Value = New Object() {mintServiceModeID.ToString}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "HasProfileOnly"
                .Operator = "="
                .Value = New Object() {intHasRateProfileOnly.ToString}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "ContactCode"
                .Operator = "="
                .Value = New Object() {txtAgentContactCode.Text.Trim}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "ContactName"
                ' Uses the LIKE operator with the trimmed text exactly as typed; no wildcards are
                ' added here.
                .Operator = "LIKE"
                .Value = New Object() {txtAgentContactName.Text.Trim}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "LoadHistoryFromState"
                .Operator = "LIKE"
                .Value = New Object() {txtLoadHistoryFromState.Text.Trim}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "LoadHistoryToState"
                .Operator = "LIKE"
                .Value = New Object() {txtLoadHistoryToState.Text.Trim}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "DistributionListID"
                .Operator = "="
                .Value = New Object() {DistributionListID.ToString}
                ' The numeric distribution list ID is sent as text, with 0 when nothing is
                ' selected.
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "ContactState"
                .Operator = "="
                ' ContactState reuses the load-history origin state text box, so both filters
                ' carry the same value.
                .Value = New Object() {txtLoadHistoryFromState.Text.Trim}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "ContactGroupID"
                .Operator = "="
                ' Unlike the other combos, this one is not tested for Nothing first, so an agent
                ' contact group must be selected or the cast and .ID access fail.
                .Value = New Object() {CType(cboAgentContactGroup.SelectedItem, basStringUtils.ComboItem).ID}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "EquipmentTypeID"
                .Operator = "="
                .Value = New Object() {intEquipmentTypeID.ToString}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With
            arrFilters.Add(objFilter)

            ' A BidID filter is added only for a non-zero ID, so calls passing Nothing or 0 send
            ' 13 or 14 filters instead of 14 or 15.
            If intBidID <> 0 Then
                objFilter = New clsQueryFilter
                With objFilter
                    .QueryFilterCategory = ""
                    .ColumnName = "BidID"
                    .Operator = "="
                    .Value = New Object() {intBidID.ToString}
                    .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                End With
                arrFilters.Add(objFilter)
            End If

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "PerformWebRating"
                .Operator = "="
                ' The Boolean check state goes in as the value, although the filter is tagged as
                ' text; the same applies to IsExpedited below.
                .Value = New Object() {chkPerformWebRating.Checked}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            objFilter = New clsQueryFilter
            With objFilter
                .QueryFilterCategory = ""
                .ColumnName = "IsExpedited"
                .Operator = "="
                .Value = New Object() {chkIsExpedited.Checked}
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
            End With
            arrFilters.Add(objFilter)

            ' Comes from the invoice's customer method of payment, not from the PPD/COL/3P options
            ' on screen.
            strQuoteAlternateRatesMethodOfPayment = Me.mobjLoad.CurrentLoadInvoice.CustomerMethodOfPayment.Trim

            If strQuoteAlternateRatesMethodOfPayment <> "" Then
                objFilter = New clsQueryFilter
                With objFilter
                    .QueryFilterCategory = ""
                    .ColumnName = "AlternateRatesMethodOfPayment"
                    .Operator = "="
                    .Value = New Object() {strQuoteAlternateRatesMethodOfPayment}
                    .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                End With
                arrFilters.Add(objFilter)
            End If

            ' Always at least 13 filters, plus one each for BidID and alternate-rate terms, so the
            ' array holds 13 to 15 XML strings in the order they were added.
            ReDim strFilters(arrFilters.Count - 1)
            For intFilterCounter = 0 To arrFilters.Count - 1
                objFilter = CType(arrFilters(intFilterCounter), clsQueryFilter)
                strFilters(intFilterCounter) = objFilter.GetXML
            Next intFilterCounter

            ' The form-level marrAccessorials is replaced on every run, so it always reflects the
            ' boxes checked at the latest routing. Codes are added in this fixed order, not the
            ' order they were checked.
            marrAccessorials = New System.Collections.ArrayList
            If Me.chkREP.Checked Then marrAccessorials.Add("REP")
            If Me.chkRES.Checked Then marrAccessorials.Add("RES")
            If Me.chkIPU.Checked Then marrAccessorials.Add("IPU")
            If Me.chkIDL.Checked Then marrAccessorials.Add("IDL")
            If Me.chkLGP.Checked Then marrAccessorials.Add("LGP")
            If Me.chkLFT.Checked Then marrAccessorials.Add("LFT")
            If Me.chkAPD.Checked Then marrAccessorials.Add("APD")
            If Me.chkMNC.Checked Then marrAccessorials.Add("MNC")
            If Me.chkAPT.Checked Then marrAccessorials.Add("APT")
            If Me.chkHAZ.Checked Then marrAccessorials.Add("HAZ")
            If Me.chkCSP.Checked Then marrAccessorials.Add("CSP")
            If Me.chkCSD.Checked Then marrAccessorials.Add("CSD")
            If Me.chkLAP.Checked Then marrAccessorials.Add("LAP")
            If Me.chkLAD.Checked Then marrAccessorials.Add("LAD")
            If Me.chkTSP.Checked Then marrAccessorials.Add("TSP")
            If Me.chkTSD.Checked Then marrAccessorials.Add("TSD")
            If Me.chkAPP.Checked Then marrAccessorials.Add("APP")
            If Me.chkPSH.Checked Then marrAccessorials.Add("PSH")
            ' When no accessorial is checked, arrRoutingAccessorials stays Nothing rather than an
            ' empty array, and Nothing is what the routing call receives.
            If marrAccessorials.Count > 0 Then
                ' Copies the ArrayList into a String array because the routing call takes
                ' String(). For example, REP and HAZ checked gives a two-element array {"REP",
                ' "HAZ"}.
                ReDim arrRoutingAccessorials(marrAccessorials.Count - 1)
                For iIndex = 0 To marrAccessorials.Count - 1
                    arrRoutingAccessorials(iIndex) = CStr(marrAccessorials(iIndex))
                Next
            End If

            ' Perform our initial routing job
            objRoutingComponent = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IShipmentRouting,BridaLin")), IShipmentRouting)
            ' A load built from a quote is routed through RouteQuote with the quote's ID.
            ' Otherwise RouteLoadInvoice is used. The other arguments are the same, including the
            ' literal 0s and flags.
            If mobjLoad.SourceQuote Is Nothing Then
                dsResults = objRoutingComponent.RouteLoadInvoice(basMain.pRequestSettings, _
                      basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                      Me.mobjLoad.LoadDataSet, CInt(Me.mobjDRCostLoadInvoice("LoadInvoiceScreenID")), _
                      strFilters, bGetShipmentContactServices, Me.chkGetCarrierRates.Checked, _
                      Me.chkGetCustomerRates.Checked, False, Me.chkShowServiceTimes.Checked, Me.mobjLoad.CurrentLoadInvoice.PPDBillToContactID, _
                      Me.mobjLoad.CurrentLoadInvoice.COLBillToContactID, Me.mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID, _
                      Me.mobjLoad.CurrentLoadInvoice.CustomerBillToContactID, _
                      intCustomerRateProfileID, 0, 0, Me.mobjLoad.CurrentLoadInvoice.BillAsContactID, arrRoutingAccessorials, basMain.pobjUser.UserName, 0, True _
                      , False, True)
            Else
                dsResults = objRoutingComponent.RouteQuote(basMain.pRequestSettings, _
                                  basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                  Me.mobjLoad.LoadDataSet, CInt(Me.mobjDRCostLoadInvoice("LoadInvoiceScreenID")), _
                                  mobjLoad.SourceQuote.QuoteID, strFilters, bGetShipmentContactServices, Me.chkGetCarrierRates.Checked, _
                                  Me.chkGetCustomerRates.Checked, False, Me.chkShowServiceTimes.Checked, Me.mobjLoad.CurrentLoadInvoice.PPDBillToContactID, _
                                  Me.mobjLoad.CurrentLoadInvoice.COLBillToContactID, Me.mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID, _
                                  Me.mobjLoad.CurrentLoadInvoice.CustomerBillToContactID, _
                                  intCustomerRateProfileID, 0, 0, Me.mobjLoad.CurrentLoadInvoice.BillAsContactID, arrRoutingAccessorials, basMain.pobjUser.UserName, 0, True _
                                  , False, True)
            End If

            ' Only the first row of RoutingRecommendations is read. The result set must contain
            ' that table with at least one row, or this line throws and the exception reaches the
            ' caller.
            drRecommendations = dsResults.Tables("RoutingRecommendations").Rows(0)
            ' Null recommendation IDs become 0 and null texts go through Nz.
            ' RefreshRoutingRecommendations later reads these fields.
            Me.mintRecommendedServiceModeID = CInt(Nz(drRecommendations("RecommendedServiceModeID"), 0))
            Me.mstrRecommendedServiceModeDescription = Nz(drRecommendations("RecommendedServiceModeDescription"))
            Me.mstrRecommendedServiceModeReason = Nz(drRecommendations("RecommendedServiceModeReason"))
            Me.mintRecommendedEquipmentTypeID = CInt(Nz(drRecommendations("RecommendedEquipmentTypeID"), 0))
            Me.mstrRecommendedEquipmentTypeDescription = Nz(drRecommendations("RecommendedEquipmentTypeDescription"))
            Me.mstrRecommendedEquipmentTypeReason = Nz(drRecommendations("RecommendedEquipmentTypeReason"))

            ' The recommended terms overwrite the user's choice only when they are PPD, COL or 3P;
            ' any other value leaves the option buttons as they are.
            If Nz(drRecommendations("MethodOfPayment")) = "PPD" Then
                Me.optPPD.Checked = True
            ElseIf Nz(drRecommendations("MethodOfPayment")) = "COL" Then
                Me.optCOL.Checked = True
            ElseIf Nz(drRecommendations("MethodOfPayment")) = "3P" Then
                Me.opt3P.Checked = True
            End If

            ' The recommended service mode is applied only when the user has not already picked
            ' one.
            If Me.mintServiceModeID = 0 Then Me.SelectServiceMode(Me.mintRecommendedServiceModeID)
            Me.chkHasRateProfileOnly.Checked = CBool(Nz(drRecommendations("HasProfileOnly"), False))

            ' The profile list is rebuilt first, because the payment terms may have changed above.
            ' The loop then selects the item whose ID equals the recommended
            ' CustomerRateProfileID, using Nz with a fallback of 0.
            PopulateCustomerRateProfiles(False)
            bFoundRateProfile = False
            For Each cboItem In Me.cboCustomerRateProfile.Items
                If cboItem.ID = Nz(drRecommendations("CustomerRateProfileID"), 0) Then
                    bFoundRateProfile = True
                    Me.cboCustomerRateProfile.SelectedItem = cboItem
                    Exit For
                End If
            Next
            ' If no list item matches the recommended profile ID, routing stops with this error,
            ' and the contact-service results are not stored.
            If Not bFoundRateProfile Then
                Throw New Exception("System recommended customer pricing profile was not found." & ControlChars.NewLine & "Please contact technical support.")
            End If
            drRecommendations = Nothing
            'process the recommendations
            Me.RefreshRoutingRecommendations()

            ' With bGetShipmentContactServices False, only the recommendations and rate-profile
            ' selection are applied. The results are dropped and the validity flags stay
            ' unchanged.
            If bGetShipmentContactServices = True Then

                ' Record our results
                mobjDSContactServices = dsResults
                ' Mark our screen as being valid for subsequent (re)routings/quotes and current loads
                Me.mbRoutingValid = True
                ' mbRoutingValid is cleared again by MethodOfPayment_CheckedChanged when the user
                ' changes payment terms.
                Me.mbHasBeenRouted = True

                ' VB's SaveSetting stores these check-box states per user under the ScreenValues
                ' section, but only after a full routing with contact services.
                SaveSetting(pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowCarrierRates", IIf(Me.chkGetCarrierRates.Checked, "True", "False"))
                SaveSetting(pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowCustomerRates", IIf(Me.chkGetCustomerRates.Checked, "True", "False"))
                SaveSetting(pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowServiceTimes", IIf(Me.chkShowServiceTimes.Checked, "True", "False"))
                SaveSetting(pstrApplicationName, "ScreenValues", "ShipmentRouter.HasRateProfileOnly", IIf(chkHasRateProfileOnly.Checked, "True", "False"))
                SaveSetting(pstrApplicationName, "ScreenValues", "ShipmentRouter.PerformWebRating", IIf(Me.chkPerformWebRating.Checked, "True", "False"))

                ' The grid shows only rows whose ServiceGuideResult is null or not 40 or 50. They
                ' are sorted by CustomerNetRate ascending, then Profit descending, then
                ' ServiceGuideResult and ServiceGuideTransitDays.
                Me.panContactServices.SetDataTable(Me.mobjDSContactServices.Tables("ShipmentContactServices"), "(ServiceGuideResult IS NULL) OR (ServiceGuideResult NOT IN (40,50))", "CustomerNetRate, Profit DESC, ServiceGuideResult, ServiceGuideTransitDays", Me.IsReadOnly, False)

                Me.tabMain.SelectedTab = Me.pagContactServices
            End If

        Catch objExcept As System.Exception
            ' The flag keeps Finally from calling UpdateUI; the exception is passed to the caller,
            ' such as lnkReRoute_LinkClicked, which displays it.
            blnErrorOccurred = True
            Throw objExcept

        Finally
            objRoutingComponent = Nothing
            dsResults = Nothing

            ' Restored before UpdateUI so that any handlers UpdateUI triggers see the caller's
            ' Populating state.
            Populating = blnOldPopulating

            If blnErrorOccurred <> True Then UpdateUI()

            cboItem = Nothing


        End Try

    End Sub

    ''' <summary>
    ''' Shows the stored recommendations and sets the equipment warning. It is called after routing
    ''' and whenever the equipment combo changes outside population. Errors are shown here, not
    ''' rethrown.
    ''' </summary>
    Public Sub RefreshRoutingRecommendations()
        Dim strOutputText As String

        Try
            ' The equipment part is appended only when present. For example, service "A" and
            ' equipment "B" give "A, B"; service "A" with no equipment gives "A".
            strOutputText = Me.mstrRecommendedServiceModeDescription & _
              IIf(Me.mstrRecommendedEquipmentTypeDescription = "", "", ", " & Me.mstrRecommendedEquipmentTypeDescription)
            Me.txtRecommendation.Text = strOutputText
            strOutputText = Me.mstrRecommendedServiceModeReason & _
              IIf(Me.mstrRecommendedEquipmentTypeReason = "", "", ", " & Me.mstrRecommendedEquipmentTypeReason)
            Me.txtRecommendationReason.Text = strOutputText

            'User shouldn't go below equipment type
            Me.lblEquipmentTypeWarning.Visible = (((Me.cboEquipmentType.Text.IndexOf(Me.mstrRecommendedEquipmentTypeDescription) < 0) And (Me.mstrRecommendedEquipmentTypeDescription <> "")))

            Me.PaintServiceModeButtons()

        Catch objExcept As System.Exception
            basErrorHandler.ShowErrorMsg(objExcept, False)
        End Try

    End Sub

    ''' <summary>
    ''' Sets only the mileage control and marks the form modified. The value reaches
    ''' BillableMileage, and the quote's Mileage in Quote mode, only when AcceptScreenValues runs.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            tfdecBillableMileage.Value = Value
            Me.Modify()

            UpdateUI()
        End Set
    End Property

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Try
            ' When a return form was showing, control goes back to it and this form is not closed
            ' here. Otherwise Modified is cleared before Close. Any exception is swallowed.
            If mbReturnFormWasVisible Then
                GoToReturnForm(True)
                Exit Sub
            Else
                Me.Modified = False
                Me.Close()
            End If

        Catch exc As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies payment terms, bill-to contact, equipment type, mileage and COD amount from the
    ''' controls into the cost invoice row, every stop row and, in Quote mode, the quote row. Any
    ''' failure is shown to the user and reported as False instead of being thrown.
    ''' </summary>
    Private Function AcceptScreenValues(ByVal bValidate As Boolean) As Boolean
        Dim iIndex As Integer
        Dim intSelectedEquipmentTypeID As Integer
        Dim strSelectedEquipmentTypeDescription As String

        Try
            If Me.optPPD.Checked Then
                Me.mobjDRCostLoadInvoice("MethodOfPayment") = "PPD"
                Me.mobjDRCostLoadInvoice("BillToContactID") = Me.mobjLoad.CurrentLoadInvoice.PPDBillToContactID

            ElseIf Me.optCOL.Checked Then
                Me.mobjDRCostLoadInvoice("MethodOfPayment") = "COL"
                Me.mobjDRCostLoadInvoice("BillToContactID") = Me.mobjLoad.CurrentLoadInvoice.COLBillToContactID

            ElseIf Me.opt3P.Checked Then
                Me.mobjDRCostLoadInvoice("MethodOfPayment") = "3P"
                Me.mobjDRCostLoadInvoice("BillToContactID") = Me.mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID
            Else
                Me.mobjDRCostLoadInvoice("MethodOfPayment") = ""
                Me.mobjDRCostLoadInvoice("BillToContactID") = 0
                ' Only a validating call rejects missing terms. Otherwise the row gets an empty
                ' method of payment and a bill-to of 0.
                If bValidate Then Throw New Exception("Please select the billing terms for the carrier freight bill (PPD/COL/3P).")
            End If

            ' A blank combo clears the equipment on every stop. Text that matches no list item
            ' leaves SelectedItem as Nothing, so the cast below fails and the function returns
            ' False.
            If cboEquipmentType.Text = "" Then
                intSelectedEquipmentTypeID = 0
                strSelectedEquipmentTypeDescription = ""
            Else
                intSelectedEquipmentTypeID = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
                strSelectedEquipmentTypeDescription = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value
            End If
            'For each stop on the load update the EquipmentTypeID & EquipmentTypeDesc

            For iIndex = 0 To Me.mobjLoad.CurrentLoadInvoice.LoadStopScreenIDs.Count - 1
                'pick off stop data row
                Dim drCurrentStopDataRow As DataRow = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.LoadStopScreenIDs(iIndex))
                ' Rows.Find needs a primary key on LoadStops that matches the screen IDs. A
                ' missing row gives Nothing and ends the loop with an error.
                drCurrentStopDataRow("EquipmentTypeID") = intSelectedEquipmentTypeID
                drCurrentStopDataRow("EquipmentTypeDescription") = strSelectedEquipmentTypeDescription
            Next iIndex

            ' In Quote mode, the quote row gets the same equipment so that it matches the stops.
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                Me.mobjQuote.QuoteDataRow("EquipmentTypeID") = intSelectedEquipmentTypeID
                Me.mobjQuote.QuoteDataRow("EquipmentTypeDescription") = strSelectedEquipmentTypeDescription
            End If

            Me.mobjDRCostLoadInvoice("BillableMileage") = Me.tfdecBillableMileage.Value

            If mtypRouteScreenMode = RouteScreenMode.Quote Then

                Me.mobjQuote.QuoteDataRow("Mileage") = Me.tfdecBillableMileage.Value

            End If

            Me.mobjDRCostLoadInvoice("CODAmount") = Me.tfdecCODAmount.Value

            AcceptScreenValues = True

        Catch objExcept As System.Exception

            basErrorHandler.ShowErrorMsg(objExcept, False)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lays out the form only when the width or height is at least the minimum size, so shrinking
    ''' below it leaves the last layout in place. Layout errors are ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Resize Header
                fraHeader.Width = Me.ClientRectangle.Width - fraHeader.Left * 2
                fraAccessorials.Width = fraHeader.Width

                'Resize Payment Panel
                panPayment.Width = fraHeader.Left + fraHeader.Width - panPayment.Left - 5
                txt3PContactName.Width = panPayment.Width - 5 - txt3PContactName.Left - 2

                ' Resize tabMain
                tabMain.Width = fraHeader.Width

                ' Resize contacts tab
                Me.panContactServices.Width = pagContactServices.Width - Me.panContactServices.Left * 2

                ' Resize bid tab
                fraRecipients.Width = Me.pagNewBidRequest.Width - fraRecipients.Left * 2
                ctlBidRecipients.Width = fraRecipients.Width - ctlBidRecipients.Left * 2

                ' Re-align our create quote/create load link
                Me.lnkCancel.Left = Me.tabMain.Width - 5 - Me.lnkCancel.Width
                ' With a return form, lnkCreateLoad takes the position of lnkOpenParentObject.
                ' Otherwise it sits 10 pixels to its right. lnkCreateQuote then follows 10 pixels
                ' after lnkCreateLoad.
                If Me.mbReturnFormWasVisible Then
                    Me.lnkCreateLoad.Left = Me.lnkOpenParentObject.Left
                Else
                    Me.lnkCreateLoad.Left = Me.lnkOpenParentObject.Left + Me.lnkOpenParentObject.Width + 10
                End If
                Me.lnkCreateQuote.Left = Me.lnkCreateLoad.Left + Me.lnkCreateLoad.Width + 10

                'Re-align and resize Options Tab
                fraSearchOptions.Width = pagOptions.Width - fraSearchOptions.Left * 2
                lnkReRoute.Left = fraSearchOptions.Width - 10 - lnkReRoute.Width

                'Resize bids tab
                fraBids.Width = pagBids.Width - fraBids.Left * 2
                ctlBids.Width = fraBids.Width - ctlBids.Left * 2

            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Resize tabMain
                Me.tabMain.Height = Me.ClientRectangle.Height - 5 - Me.lnkCancel.Height - 5 - tabMain.Top


                ' Resize contacts tab
                Me.panContactServices.Height = Me.pagContactServices.Height - Me.panContactServices.Top * 2

                ' resize bids tab
                fraRecipients.Height = Me.pagNewBidRequest.Height - 5 - fraRecipients.Top
                ctlBidRecipients.Height = fraRecipients.Height - 5 - ctlBidRecipients.Top

                'New Action buttons
                lnkCancel.Top = tabMain.Top + tabMain.Height + 5
                lnkOpenParentObject.Top = lnkCancel.Top
                Me.lnkCreateQuote.Top = Me.lnkCancel.Top
                Me.lnkCreateLoad.Top = Me.lnkCancel.Top

                'Resize Options Tab
                fraSearchOptions.Height = Me.pagOptions.Height - 5 - fraSearchOptions.Top
                ' The re-route link is placed 10 pixels above the bottom of the options frame,
                ' using the frame height as its bottom edge.
                Me.lnkReRoute.Top = fraSearchOptions.Height - 10 - lnkReRoute.Height

                'Resize bids tab
                fraBids.Height = pagBids.Height - 5 - fraBids.Top
                ctlBids.Height = fraBids.Height - 5 - ctlBids.Top

            End If


        Catch objExcept As System.Exception
            ' Don't alert them of this exception
        End Try

    End Sub

    ''' <summary>
    ''' Passing Nothing as the Integer bid ID gives 0, so no BidID filter is sent. Routing errors,
    ''' which PerformRouting rethrows, are displayed here.
    ''' </summary>
    Private Sub lnkReRoute_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkReRoute.LinkClicked
        Try
            PerformRouting(True, Nothing)
        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while Populating so that routing and form loading can set the combo without
    ''' refreshing the recommendation text.
    ''' </summary>
    Private Sub cboEquipmentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEquipmentType.SelectedIndexChanged
        'Find out if selected item is part of reccomended list.  If not, shows warning.
        If Not Populating Then
            'refresh the reccomendations
            Me.RefreshRoutingRecommendations()
        End If
    End Sub

    ''' <summary>
    ''' Handles all four payment options, including optDNS. Any change outside population rebuilds
    ''' the profile list and clears mbRoutingValid until the load is routed again.
    ''' </summary>
    Private Sub MethodOfPayment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt3P.CheckedChanged, optDNS.CheckedChanged, optCOL.CheckedChanged, optPPD.CheckedChanged
        If Not Populating Then
            PopulateCustomerRateProfiles(False)
            Me.mbRoutingValid = False
            Me.UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Goes to the return form with False, where the cancel link passes True.
    ''' </summary>
    Private Sub lnkOpenParentObject_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenParentObject.LinkClicked
        GoToReturnForm(False)
    End Sub

#End Region

End Class
