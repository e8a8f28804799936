' Prepares the shipment-routing form from either a load or a quote, and keeps the current load
' invoice's bill-to contacts in step with the contact text boxes. SetLoadObject or SetQuoteObject
' stores the load in mobjLoad, selects the current cost load invoice and sets the title and links,
' then runs InitializeRoutingInfo, RefreshScreenFromDataSet and PerformRouting in that order.
' InitializeRoutingInfo restores checkbox choices from saved settings and seeds the third-party
' contact, rate profiles, bid controls and accessorial checkboxes. A contact code typed into the
' 3P or customer box is resolved on Leave and written back through the ContactID property, whose
' target depends on mstrContactType. Setup routines raise Populating while they work and put back
' the earlier value, so nested calls leave it as they found it. Option Compare Text makes the
' string comparisons here case-insensitive, including contact types, control names and accessorial
' codes.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmShipmentRouter
    Inherits frmTFBase


    ''' <summary>
    ''' The ContactID setter branches on mstrContactType, so setting the field first sends the ID to
    ''' the third-party bill-to contact.
    ''' </summary>
    Public Sub Set3PContactID(ByVal intID As Integer)
        mstrContactType = "3P"
        ContactID = intID
    End Sub

    ''' <summary>
    ''' Returns True only when the return form is a quote screen whose BidID equals the given ID. A
    ''' null BidID is read as 0, so passing 0 matches a quote with no bid.
    ''' </summary>
    Public Function CheckForAcceptedBid(ByVal intBidID As Integer) As Boolean
        If TypeOf Me.ReturnForm Is frmQuote Then
            If Nz(CType(Me.ReturnForm, frmQuote).QuoteObject.QuoteDataRow("BidID"), 0) = intBidID Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Re-reads the return form's quote by passing its own QuoteID to SetQuoteID, then rebuilds
    ''' this form from the refreshed quote object using the visibility flag saved by the earlier
    ''' setup. Does nothing when the return form is not a quote screen.
    ''' </summary>
    Public Sub RefreshReturnForm()
        If TypeOf Me.ReturnForm Is frmQuote Then
            CType(Me.ReturnForm, frmQuote).SetQuoteID(CType(Me.ReturnForm, frmQuote).QuoteID, False)
            SetQuoteObject(CType(Me.ReturnForm, frmQuote).QuoteObject, mbReturnFormWasVisible)
        End If
    End Sub

    ''' <summary>
    ''' Applies the ID to the bill-to contact chosen by mstrContactType ('3P' or 'Customer') and
    ''' updates the matching text boxes. Errors are shown to the user rather than thrown, so callers
    ''' carry on after a failed lookup.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal intContactID As Integer)
            Dim dt As System.Data.DataTable = Nothing
            Dim intCustomerBillToContactID As Integer
            Dim strCustomerBillToContactCode As String
            Dim strCustomerBillToContactName As String
            Dim bWasPopulating As Boolean

            Try
                ' Changes made below count as programmatic while Populating is set. Finally
                ' restores the saved value rather than False, which keeps an outer caller's flag
                ' intact.
                bWasPopulating = Me.Populating
                Me.Populating = True
                If mstrContactType = "3P" Then
                    ' Only a different third-party ID marks routing invalid; reassigning the same
                    ' ID leaves mbRoutingValid as it was.
                    If intContactID <> mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID Then
                        mbRoutingValid = False
                    End If
                    mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID = intContactID

                    ' Code and name are read back from the invoice after the ID is set, so the
                    ' boxes show what the invoice holds for that ID.
                    txt3PContactCode.Text = mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactCode
                    txt3PContactName.Text = mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactName
                ElseIf mstrContactType = "Customer" Then
                    ' An ID of 0 clears the customer contact: the code and name become empty and
                    ' no database lookup is made.
                    If intContactID = 0 Then
                        intCustomerBillToContactID = 0
                        strCustomerBillToContactCode = ""
                        strCustomerBillToContactName = ""
                    Else
                        ' Looks the contact up by ID through the IContacts service. An empty
                        ' result raises an error that the Catch shows, and the invoice is left
                        ' unchanged.
                        dt = DirectCast(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intContactID, False).Tables(0)
                        If dt.Rows.Count = 0 Then
                            Throw New Exception("Contact record not found in database.")
                        End If

                        intCustomerBillToContactID = CInt(dt.Rows(0)("ContactID"))
                        strCustomerBillToContactCode = Nz(dt.Rows(0)("ContactCode"))
                        strCustomerBillToContactName = Nz(dt.Rows(0)("ContactName"))
                    End If

                    If mstrContactType = "Customer" Then
                        ' ID, code and name are set together, then rate profiles are refetched
                        ' because their lookup uses the customer bill-to contact.
                        mobjLoad.CurrentLoadInvoice.SetCustomerBillToContact(intCustomerBillToContactID, strCustomerBillToContactCode, strCustomerBillToContactName)
                        txtCustomerContactCode.Text = strCustomerBillToContactCode
                        txtCustomerContactName.Text = strCustomerBillToContactName
                        Me.PopulateCustomerRateProfiles(True)
                    End If
                Else
                    ' Any value other than '3P' or 'Customer' is reported as unsupported.
                    Throw New Exception("Contact type '" & mstrContactType & "' not supported.")
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' A table exists only after a customer lookup by a non-zero ID. On every other
                ' path dt is still Nothing.
                If Not dt Is Nothing Then
                    dt.Dispose()
                End If
                Me.Populating = bWasPopulating
                Me.UpdateUI()
            End Try
        End Set
    End Property

    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal intContactPersonID As Integer)
            mintContactPersonID = intContactPersonID
        End Set
    End Property

    Public ReadOnly Property ShowServiceTimes() As Boolean
        Get
            Return chkShowServiceTimes.Checked
        End Get
    End Property

    Public ReadOnly Property ShowCarrierRates() As Boolean
        Get
            ' Carrier rates need both the ticked checkbox and CanViewCarrierInvoice. The
            ' non-short-circuit And evaluates both operands.
            Return chkGetCarrierRates.Checked And CanViewCarrierInvoice
        End Get
    End Property

    Public ReadOnly Property ShowCustomerRates() As Boolean
        Get
            Return chkGetCustomerRates.Checked
        End Get
    End Property

    Public ReadOnly Property ShowClientRates() As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property LoadOrderID() As Integer
        Get
            Return mintLoadOrderID
        End Get
    End Property

    Public ReadOnly Property QuoteID() As Integer
        Get
            ' Returns 0 when no quote object has been assigned.
            If mobjQuote Is Nothing Then
                Return 0
            Else
                Return mobjQuote.QuoteID
            End If
        End Get
    End Property

    ''' <summary>
    ''' Entry point from a load or order screen. ReturnForm must already be set, because the mode
    ''' comes from its type; otherwise an exception is raised. The screen ID picks both the cost
    ''' invoice row and the current load invoice.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As clsLoad, ByVal intCostLoadInvoiceScreenID As Integer, ByVal bReturnFormWasVisible As Boolean)
        Dim bWasPopulating As Boolean = False

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            bWasPopulating = Me.Populating
            Me.Populating = True

            mobjLoad = objLoad
            mbReturnFormWasVisible = bReturnFormWasVisible

            ' Finds the invoice row by primary key. The same ID is then made current, so the row
            ' and CurrentLoadInvoice describe the same invoice.
            mobjDRCostLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intCostLoadInvoiceScreenID)
            mobjLoad.SetCurrentLoadInvoice(intCostLoadInvoiceScreenID)

            If Me.ReturnForm Is Nothing Then
                Throw New System.Exception("No return screen information passed to route screen.")
            ElseIf TypeOf Me.ReturnForm Is frmLoad Then
                ' A LoadID of 0 means the load is not yet saved, so the title reads 'New Load'.
                mtypRouteScreenMode = RouteScreenMode.Load
                lnkCreateLoad.Text = "Save Bid Requests"
                lnkOpenParentObject.Text = "Open Load"
                If mobjLoad.LoadID = 0 Then
                    Me.Text = "Assign Carrier - New Load"
                Else
                    Me.Text = "Assign Carrier - Load ID " & mobjLoad.LoadID.ToString
                End If
            ElseIf TypeOf Me.ReturnForm Is frmLoadOrder Then
                mtypRouteScreenMode = RouteScreenMode.Order
                ' Order mode removes the Bids tab. The order ID comes from the first LoadOrders
                ' row, and a null ID is read as 0, which titles the form as a new order.
                tabMain.TabPages.Remove(pagBids)
                lnkCreateLoad.Text = "Create Available Load"
                lnkOpenParentObject.Text = "Open Order"
                mintLoadOrderID = Nz(mobjLoad.LoadDataSet.Tables("LoadOrders").Rows(0)("LoadOrderID"), 0)
                If mintLoadOrderID = 0 Then
                    Me.Text = "Assign Carrier - New Order"
                Else
                    Me.Text = "Assign Carrier - Order ID " & mintLoadOrderID.ToString
                End If
            Else
                Throw New System.Exception("Could not determine route screen mode.")
            End If

            ' Defaults and contacts are set up before the screen is filled from the data set.
            ' Routing runs last, over the filled screen.
            InitializeRoutingInfo()
            RefreshScreenFromDataSet()

            PerformRouting(False, 0)

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs even when an error propagates, so a failed setup does not leave the form in
            ' populating mode or showing the wait cursor.
            Me.Populating = bWasPopulating
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Entry point from a quote. Builds an unsaved load from the quote, with LoadID 0 and no order
    ''' ID, and selects the cost invoice that load creates. It links the load back to the quote,
    ''' then runs the same initialize, refresh and route sequence as SetLoadObject.
    ''' </summary>
    Public Sub SetQuoteObject(ByRef objQuote As clsQuote, ByVal bReturnFormWasVisible As Boolean)
        Dim bWasPopulating As Boolean = False
        Dim intLoadInvoiceScreenID As Integer

        Try
            ' Lets pending window messages be handled before the wait cursor appears and the work
            ' starts.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            bWasPopulating = Me.Populating
            Me.Populating = True

            mbReturnFormWasVisible = bReturnFormWasVisible
            mobjQuote = objQuote

            mobjLoad = New clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False, False)
            mobjLoad.LoadID = 0
            mobjLoad.AddQuoteToLoad(mobjQuote, False, True)
            mintLoadOrderID = 0

            intLoadInvoiceScreenID = mobjLoad.NewCostLoadInvoiceScreenID
            mobjDRCostLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            mobjLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)

            ' Only the payment method of the first CustomerOrders row is checked. For '3P' the
            ' quote's BillToContactID (null read as 0) becomes the invoice's third-party contact.
            If Nz(mobjQuote.QuoteDataSet.Tables("CustomerOrders").Rows(0)("MethodOfPayment")) = "3P" Then
                mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactID = CInt(Nz(mobjQuote.QuoteDataRow.Item("BillToContactID"), 0))
            End If
            mobjQuote.SetNewLoadObject(mobjLoad)
            lnkOpenParentObject.Text = "Open Quote"
            If mobjQuote.QuoteID = 0 Then
                Me.Text = "Assign Carrier - New Quote"
            Else
                Me.Text = "Assign Carrier - Quote ID " & mobjQuote.QuoteID.ToString
            End If
            lnkCreateLoad.Text = "Save Bid Requests"

            InitializeRoutingInfo()
            RefreshScreenFromDataSet()

            PerformRouting(False, 0)

        Catch ex As Exception
            Throw ex
        Finally
            Me.Populating = bWasPopulating
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub SetOverrideReason(ByVal strOverrideReason As Object, ByVal strOverrideComments As Object)
        mstrOverrideReason = CStr(strOverrideReason)
        mstrOverrideComments = CStr(strOverrideComments)
    End Sub


    ''' <summary>
    ''' Clears the recommendations and fills the routing controls for the current invoice, which
    ''' must carry at least one order. Errors go back to the setup caller rather than being shown
    ''' here.
    ''' </summary>
    Private Sub InitializeRoutingInfo()
        Dim bShowCustomerRates As Boolean
        Dim bShowCarrierRates As Boolean
        Dim bShowServiceTimes As Boolean
        Dim bHasRateProfileOnly As Boolean
        Dim bPerformWebRating As Boolean
        Dim dr As System.Data.DataRow
        Dim dtItems As System.Data.DataTable = Nothing

        Try
            If mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs.Count = 0 Then
                Throw New Exception("You must have at least one order to assign a carrier.")
            End If

            ' Each option is read from the saved ScreenValues settings and defaults to 'True'.
            ' Under Option Compare Text any casing of 'true' ticks the box, and any other stored
            ' value leaves it clear.
            bShowCustomerRates = IIf(GetSetting(basMain.pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowCustomerRates", "True") = "True", True, False)
            bShowCarrierRates = IIf(GetSetting(basMain.pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowCarrierRates", "True") = "True", True, False)
            bShowServiceTimes = IIf(GetSetting(basMain.pstrApplicationName, "ScreenValues", "ShipmentRouter.ShowServiceTimes", "True") = "True", True, False)
            bHasRateProfileOnly = IIf(GetSetting(basMain.pstrApplicationName, "ScreenValues", "ShipmentRouter.HasRateProfileOnly", "True") = "True", True, False)
            bPerformWebRating = IIf(GetSetting(basMain.pstrApplicationName, "ScreenValues", "ShipmentRouter.PerformWebRating", "True") = "True", True, False)

            mintRecommendedServiceModeID = 0
            mstrRecommendedServiceModeDescription = ""
            mstrRecommendedServiceModeReason = ""

            mintRecommendedEquipmentTypeID = 0
            mstrRecommendedEquipmentTypeDescription = ""
            mstrRecommendedEquipmentTypeReason = ""

            chkGetCarrierRates.Checked = bShowCarrierRates
            ' Route-only loads always start with customer rates unticked, whatever the saved
            ' setting says. The load type is taken from the first row of the load's first table.
            If mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID") = clsTFEnums.LoadTypeID.RouteOnly Then  ' 4 = loadtypeid.service
                chkGetCustomerRates.Checked = False
            Else
                chkGetCustomerRates.Checked = bShowCustomerRates
            End If
            chkShowServiceTimes.Checked = bShowServiceTimes
            chkHasRateProfileOnly.Checked = bHasRateProfileOnly
            chkPerformWebRating.Checked = bPerformWebRating

            mobjDROriginStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.OriginLoadStopScreenID)
            mobjDRDestinationStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjLoad.CurrentLoadInvoice.DestinationLoadStopScreenID)

            ' Example: a PPD code of 'A&B' gives the caption 'PPD (A&&B)', because a lone
            ' ampersand in a caption is read as a mnemonic marker. An empty code gives just 'PPD'.
            optPPD.Text = "PPD" & IIf(mobjLoad.CurrentLoadInvoice.PPDBillToContactCode = "", "", " (" & mobjLoad.CurrentLoadInvoice.PPDBillToContactCode & ")")
            optPPD.Text = optPPD.Text.Replace("&", "&&")
            optCOL.Text = "COL" & IIf(mobjLoad.CurrentLoadInvoice.COLBillToContactCode = "", "", " (" & mobjLoad.CurrentLoadInvoice.COLBillToContactCode & ")")
            optCOL.Text = optCOL.Text.Replace("&", "&&")


            ' An empty payment method is handled like 3P. The invoice's BillToContactID (null read
            ' as 0) goes through Set3PContactID and the ContactID setter.
            If Nz(mobjDRCostLoadInvoice.Item("MethodOfPayment")) = "3P" Or Nz(mobjDRCostLoadInvoice.Item("MethodOfPayment")) = "" Then
                Call Me.Set3PContactID(Nz(mobjDRCostLoadInvoice.Item("BillToContactID"), 0))
            End If

            ' Passing True forces a fresh rate-profile lookup instead of reusing the cached table.
            PopulateCustomerRateProfiles(True)

            ' Bids are bound to the quote in Quote mode and to the load and its cost invoice
            ' otherwise. The recipient control then gets a new bid from ctlBids.
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                Call ctlBids.SetQuoteObject(mobjQuote, False)
            Else
                Call ctlBids.SetLoadObject(mobjLoad, mobjDRCostLoadInvoice.Item("LoadInvoiceScreenID"), False)
            End If
            ctlBidRecipients.BidDataset = ctlBids.CreateNewBid("Bid")

            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                ' Quote mode copies every quote order item. Otherwise only the items listed on the
                ' current invoice are copied into a table with the same schema, and IDs without a
                ' matching row are skipped.
                ctlBidRecipients.ItemsForPayload = mobjQuote.QuoteDataSet.Tables("CustomerOrderItems").Copy()
            Else
                dtItems = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Clone()
                For Each intId As Integer In mobjLoad.CurrentLoadInvoice.LoadOrderItemScreenIDs

                    dr = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Find(intId)
                    If Not dr Is Nothing Then
                        dtItems.Rows.Add(dr.ItemArray)
                    End If
                Next
                ctlBidRecipients.ItemsForPayload = dtItems
            End If

            ' Ticks the checkbox for each known accessorial code. Unknown codes are ignored, and
            ' no box is cleared here, so boxes that are already ticked stay ticked.
            For intctr As Integer = 0 To mobjLoad.CurrentLoadInvoice.Accessorials.Length - 1
                Dim str As String = mobjLoad.CurrentLoadInvoice.Accessorials(intctr)
                If str = "APD" Then
                    chkAPD.Checked = True
                ElseIf str = "MNC" Then
                    chkMNC.Checked = True
                ElseIf str = "APT" Then
                    chkAPT.Checked = True
                ElseIf str = "HAZ" Then
                    chkHAZ.Checked = True
                ElseIf str = "LGP" Then
                    chkLGP.Checked = True
                ElseIf str = "LFT" Then
                    chkLFT.Checked = True
                ElseIf str = "IPU" Then
                    chkIPU.Checked = True
                ElseIf str = "IDL" Then
                    chkIDL.Checked = True
                ElseIf str = "REP" Then
                    chkREP.Checked = True
                ElseIf str = "RES" Then
                    chkRES.Checked = True
                ElseIf str = "CSP" Then
                    chkCSP.Checked = True
                ElseIf str = "CSD" Then
                    chkCSD.Checked = True
                ElseIf str = "LAP" Then
                    chkLAP.Checked = True
                ElseIf str = "LAD" Then
                    chkLAD.Checked = True
                ElseIf str = "TSP" Then
                    chkTSP.Checked = True
                ElseIf str = "TSD" Then
                    chkTSD.Checked = True
                ElseIf str = "APP" Then
                    chkAPP.Checked = True
                ElseIf str = "PSH" Then
                    chkPSH.Checked = True
                End If
            Next intctr

            ' HAZ is also ticked when the invoice reports hazardous material, even if the code was
            ' not in its accessorial list.
            If Not chkHAZ.Checked Then chkHAZ.Checked = mobjLoad.CurrentLoadInvoice.IsHazMat

        Catch ex As Exception
            Throw ex
        Finally
            dr = Nothing

            If Not dtItems Is Nothing Then
                dtItems.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the customer rate profile combo. With bRefresh True the cached table is dropped and
    ''' fetched again for the pickup date; with False the cache is reused and only the service-mode
    ''' filter is reapplied. Errors are shown, not thrown.
    ''' </summary>
    Private Sub PopulateCustomerRateProfiles(ByVal bRefresh As Boolean)
        Dim dr As System.Data.DataRow
        Dim bWasPopulating As Boolean
        Dim objIRateProfiles As IRateProfiles
        Dim objLI As clsLoadInvoice
        Dim cboTemp As ComboBox

        Try
            bWasPopulating = Me.Populating
            Me.Populating = True

            If bRefresh Then
                If Not mobjDTCustomerRateProfiles Is Nothing Then mobjDTCustomerRateProfiles.Dispose()
                mobjDTCustomerRateProfiles = Nothing
                objLI = mobjLoad.CurrentLoadInvoice
                txtCustomerContactCode.Text = mobjLoad.CurrentLoadInvoice.CustomerBillToContactCode
                txtCustomerContactName.Text = mobjLoad.CurrentLoadInvoice.CustomerBillToContactName
                mbCustomerContactCodeModified = False
                ' No lookup is made when the contact ID or the pickup date is 0. The cache then
                ' stays Nothing and the combo offers only 'Do Not Specify'.
                If objLI.CustomerBillToContactID <> 0 And mobjLoad.CurrentLoadInvoice.PickupRequestedDateInt <> 0 Then
                    objIRateProfiles = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)
                    mobjDTCustomerRateProfiles = objIRateProfiles.FindRateProfiles(basMain.pRequestSettings, basMain.pobjUser.CompanyID, 0, "Customer", objLI.BillAsContactID, objLI.CustomerBillToContactID, "", mobjLoad.CurrentLoadInvoice.PickupRequestedDateInt).Tables(0)
                End If
                objLI = Nothing
            End If
            cboTemp = Me.cboCustomerRateProfile
            cboTemp.Items.Clear()
            ' 'Do Not Specify', with value 0, is always the first entry.
            cboTemp.Items.Add(New basStringUtils.ComboItem("Do Not Specify", 0))
            If Not mobjDTCustomerRateProfiles Is Nothing Then
                For Each dr In mobjDTCustomerRateProfiles.Rows
                    ' Only profiles whose service mode (null read as 0) equals mintServiceModeID
                    ' are listed.
                    If Nz(dr("ServiceModeID"), 0) = mintServiceModeID Then
                        cboTemp.Items.Add(New basStringUtils.ComboItem(Nz(dr("RateProfileDescription")), CInt(dr("RateProfileID"))))
                    End If
                Next
            End If
            ' With no matching profile the default entry is chosen; otherwise the first real
            ' profile is preselected. Example: two matches give three items and SelectedIndex 1.
            If cboTemp.Items.Count = 1 Then
                cboTemp.SelectedIndex = 0
            ElseIf cboTemp.Items.Count > 1 Then
                cboTemp.SelectedIndex = 1
            End If
            cboTemp = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
            Me.Populating = bWasPopulating
            Me.UpdateUI()

            If Not objIRateProfiles Is Nothing Then
                objIRateProfiles = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Both contact boxes share these handlers and are told apart by control name. Typing sets the
    ''' modified flag that the Leave handler checks.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3PContactCode.TextChanged, txtCustomerContactCode.TextChanged
        If sender.name = "txt3PContactCode" Then
            mb3PContactCodeModified = True
        ElseIf sender.name = "txtCustomerContactCode" Then
            mbCustomerContactCodeModified = True
        End If
    End Sub

    ''' <summary>
    ''' Entering a box clears its flag, so text set earlier in code does not trigger a lookup when
    ''' the user leaves.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt3PContactCode.Enter, txtCustomerContactCode.Enter
        If sender.name = "txt3PContactCode" Then
            mb3PContactCodeModified = False
        ElseIf sender.name = "txtCustomerContactCode" Then
            mbCustomerContactCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Resolves a modified contact code on leave. A blank code clears the contact through ContactID
    ''' = 0; otherwise the trimmed code is looked up and the ID found is assigned. On failure the
    ''' error is shown, the invoice's previous code is put back and focus returns to the box.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt3PContactCode.Leave, txtCustomerContactCode.Leave
        Dim dt As System.Data.DataTable = Nothing
        Dim strOriginalCode As String = Nothing
        Dim txtTemp As ctlTFTextBox = Nothing

        Try
            txtTemp = CType(sender, ctlTFTextBox)
            Select Case sender.name
                Case "txt3PContactCode"
                    If Not mb3PContactCodeModified Then
                        Exit Sub
                    Else
                        ' The contact type is set before ContactID is assigned so the setter
                        ' updates the right contact. The invoice's current code is kept for
                        ' restoring on error.
                        mstrContactType = "3P"
                        strOriginalCode = mobjLoad.CurrentLoadInvoice.ThirdPartyBillToContactCode
                        If Trim(txtTemp.Text) = "" Then
                            ContactID = 0
                            Exit Sub
                        End If
                    End If
                Case "txtCustomerContactCode"
                    If Not mbCustomerContactCodeModified Then
                        Exit Sub
                    Else
                        mstrContactType = "Customer"
                        strOriginalCode = mobjLoad.CurrentLoadInvoice.CustomerBillToContactCode
                        If Trim(txtTemp.Text) = "" Then
                            ContactID = 0
                            Exit Sub
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select

            ' Looks up by code under SearchContextSubscriberID, whereas the ID lookup in ContactID
            ' uses SubscriberID.
            dt = DirectCast(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SearchContextSubscriberID, Trim(CType(sender, System.Windows.Forms.TextBox).Text)).Tables(0)
            If dt.Rows.Count = 0 Then
                Throw New System.Exception("Invalid contact code.")
            End If

            ' When several rows come back, only the first is used.
            Me.ContactID = CInt(dt.Rows(0)("ContactID"))
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
            If Not txtTemp Is Nothing Then
                txtTemp.Text = strOriginalCode
                txtTemp.Focus()
            End If
        Finally
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            txtTemp = Nothing
            ' Both flags are cleared on every exit, including the early Exit Sub returns, because
            ' Finally runs for those too.
            mb3PContactCodeModified = False
            mbCustomerContactCodeModified = False
        End Try
    End Sub

End Class
