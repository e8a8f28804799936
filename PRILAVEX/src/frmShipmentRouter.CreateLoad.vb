' Turns the routing screen's results into a saved quote, a load created from an order, or a saved
' load, chosen by mtypRouteScreenMode. It then saves bid requests for any chosen recipients,
' reopens the resulting form and closes the router. Shared member fields (mobjLoad, mobjQuote,
' mobjDRCostLoadInvoice, mobjDSContactServices) carry the state between these steps and are
' exposed read-only to other forms. The file also fills the distribution-list combo on its first
' dropdown and turns a carrier rate in the contact-services grid into a saved bid with its
' charges. Any accessorial checkbox change marks the current routing as no longer valid.
Option Compare Text
Imports BridaLin
Imports BridaLin.ClientObjects
Partial Public Class frmShipmentRouter
    Inherits frmTFBase

#Region "Enums"

    Private Enum RouteScreenMode
        Quote
        Order
        Load
    End Enum

#End Region

#Region "Member Variables"

#End Region

#Region "Form Code"

    ''' <summary>
    ''' Runs in a fixed order: check permission, accept the screen, push bid values, save through
    ''' the mode's target form, find the cost invoice, save bid requests, then hand off to the
    ''' target form. Any failure before the bid step leaves the router open.
    ''' </summary>
    Private Sub lnkCreateLoad_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateLoad.LinkClicked

        Dim frmForm As frmTFBase
        Dim intCostLoadInvoiceID As Integer
        Dim dr As DataRow
        Dim objSystemU As ISystemUtilities
        Dim strError As String
        Dim strWarningType As String
        Dim bRecipientsAreBidRecipients As Boolean

        Try
            ' A cost invoice ID of 0 means none exists yet. In that case one is looked up on the
            ' saved load further down.
            intCostLoadInvoiceID = Nz(mobjDRCostLoadInvoice("LoadInvoiceID"), 0)
            If mtypRouteScreenMode <> RouteScreenMode.Quote Then
                ' The permission check applies only to order and load modes, and only when the
                ' load is new.
                If mobjLoad.AddNew And CanCreateLoad = False Then Throw New System.Exception("You do not have the necessary permissions to create a new load.")
            End If

            If AcceptScreenValues(True) = False Then Exit Sub

            ' Bid values go to the quote when one exists. Otherwise they go to the load, together
            ' with the cost invoice's screen ID.
            If mobjQuote Is Nothing Then
                mobjLoad.UpdateBidValues(ctlBidRecipients.BidDataset, mobjDRCostLoadInvoice("LoadInvoiceScreenID"))
            Else
                mobjQuote.UpdateBidValues(ctlBidRecipients.BidDataset)
            End If

            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                ' In quote mode, the calling frmQuote does the save. Its QuoteObject then becomes
                ' mobjQuote, so the bid requests below are keyed to its QuoteID.
                frmForm = CType(ReturnForm, frmTFBase)
                Dim FormQuote As frmQuote = CType(frmForm, frmQuote)
                If FormQuote.SaveQuote(False) = False Then Exit Sub
                mobjQuote = FormQuote.QuoteObject
                FormQuote = Nothing
                frmForm = ReturnForm

            ElseIf mtypRouteScreenMode = RouteScreenMode.Order Then

                ' Saving an existing order needs its write lock renewed first, and an ID of 0
                ' means no lock is held. On any renewal failure the ID is reset to 0 and the error
                ' is rethrown with the reason.
                If CType(ReturnForm, frmLoadOrder).AddNew = False Then

                    If mlngWriteLockID = 0 Then
                        Throw New System.Exception("No write lock was specified for the order.")
                    Else
                        objSystemU = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                        Try
                            If objSystemU.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) = False Then
                                Throw New System.Exception("Failed to renew write lock on order.")
                            End If

                        Catch ex As System.Exception
                            mlngWriteLockID = 0
                            Throw New System.Exception("Could not renew your write lock for the following reason:" & vbNewLine & ex.Message)
                        End Try
                    End If
                End If

                ' If the load save fails, the handler exits with the router still open.
                If mobjLoad.SaveLoad(False, True, True, strError, strWarningType, False) = False Then
                    Exit Sub
                End If

                ' After a successful save from an order, a new frmLoad is opened on the saved
                ' LoadID, and the calling order form is disposed.
                frmForm = New frmLoad
                frmForm.MdiParent = pfrmMDIMain
                CType(frmForm, frmLoad).LoadID = mobjLoad.LoadID
                ReturnForm.Dispose()

            ElseIf mtypRouteScreenMode = RouteScreenMode.Load Then

                frmForm = ReturnForm
                ' In load mode, the calling frmLoad saves itself, and its LoadObject replaces
                ' mobjLoad so that later steps use the saved LoadID.
                If CType(frmForm, frmLoad).SaveLoad(False) = False Then
                    Exit Sub
                Else
                    mobjLoad = CType(frmForm, frmLoad).LoadObject
                End If

            End If

            ' In both order and load modes frmForm is a frmLoad at this point. The scan keeps the
            ' highest LoadInvoiceID among the "Cost" rows; for example, cost rows 12 and 15 give
            ' 15.
            If intCostLoadInvoiceID = 0 And mtypRouteScreenMode <> RouteScreenMode.Quote Then
                ' Get load invoice
                For Each dr In CType(frmForm, frmLoad).LoadDataSet.Tables("LoadInvoices").Rows
                    If Nz(dr("LoadInvoiceType")) = "Cost" Then
                        If Nz(dr("LoadInvoiceID"), 0) > intCostLoadInvoiceID Then
                            intCostLoadInvoiceID = Nz(dr("LoadInvoiceID"), 0)
                        End If
                    End If
                Next
            End If

            ' Save bid requests
            If ctlBidRecipients.RecipientCount > 0 Then

                ' Bid requests get their own Try block, so a failure only shows a message and the
                ' handoff still happens. bRecipientsAreBidRecipients then stays False, and the
                ' Bids view is not opened.
                Try
                    ' Only the first Bids row receives the keys. A quote bid uses CustomerOrderID
                    ' = QuoteID with both load keys at 0; a load bid uses LoadID and the cost
                    ' invoice with CustomerOrderID 0.
                    Dim r As DataRow = ctlBidRecipients.BidDataset.Tables("Bids").Rows(0)
                    If mobjQuote Is Nothing Then
                        r("LoadID") = mobjLoad.LoadID
                        r("LoadInvoiceID") = intCostLoadInvoiceID
                        r("CustomerOrderID") = 0
                    Else
                        r("LoadID") = 0
                        r("LoadInvoiceID") = 0
                        r("CustomerOrderID") = mobjQuote.QuoteID
                    End If

                    If ctlBids.SaveNewBidRequests(ctlBidRecipients.BidDataset) = False Then
                        Throw New System.Exception("Bid request creation failed.")
                    Else
                        r = Nothing
                    End If
                    bRecipientsAreBidRecipients = True
                Catch ex As System.Exception
                    ShowErrorMsg(ex, False)
                End Try

            End If

            ' Return to calling form
            ReturnForm = Nothing

            If frmForm Is Nothing Then
                Me.Modified = False
                Me.Close()
            Else
                ' The target is shown before the router closes, then focused and refreshed.
                ' Modified is cleared first, matching the other closing paths.
                frmForm.Show()
                Me.Modified = False
                Me.Close()
                frmForm.Focus()
                frmForm.UpdateUI()
                ' When bid requests were saved, the target form's Bids link handler is called
                ' directly with its first link, as though the user had clicked it.
                If bRecipientsAreBidRecipients Then
                    If TypeOf frmForm Is frmQuote Then
                        CType(frmForm, frmQuote).lnkBids_LinkClicked(CType(frmForm, frmQuote).lnkBids, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(CType(frmForm, frmQuote).lnkBids.Links(0)))
                    ElseIf TypeOf frmForm Is frmLoad Then
                        CType(frmForm, frmLoad).lnkBids_LinkClicked(CType(frmForm, frmLoad).lnkBids, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(CType(frmForm, frmLoad).lnkBids.Links(0)))
                    End If
                End If
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)

        Finally

            objSystemU = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' These accessors return the live row, object and dataset references held by the router, not
    ''' copies, so changes made through them reach the router's own state.
    ''' </summary>
    ReadOnly Property CostLoadInvoice() As DataRow
        Get
            Return mobjDRCostLoadInvoice
        End Get
    End Property

    ReadOnly Property OriginStop() As DataRow
        Get
            Return mobjDROriginStop
        End Get
    End Property

    ReadOnly Property DestinationStop() As DataRow
        Get
            Return mobjDRDestinationStop
        End Get
    End Property


    ReadOnly Property LoadObject() As clsLoad
        Get
            Return mobjLoad
        End Get
    End Property

    ReadOnly Property ContactServices() As DataSet
        Get
            Return mobjDSContactServices
        End Get
    End Property

    ''' <summary>
    ''' The freight rate is stored and returned as given, with no range check.
    ''' </summary>
    Public Property ManuallyEnteredFreightRate() As Decimal
        Get
            Return mdecManuallyEnteredFreightRate
        End Get
        Set(value As Decimal)
            mdecManuallyEnteredFreightRate = value
        End Set
    End Property

#End Region

#Region "Control Event Procedures"

    Private Sub cboDistributionList_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDistributionList.DropDown
        Dim dsDistributionLists As DataSet
        Dim drDistributionList As DataRow

        Try

            ' The list is loaded only once per form. The flag is set only after a successful load,
            ' so a failed fetch is retried on the next dropdown.
            If mbDistributionListsPopulated Then
                Exit Sub
            End If

            dsDistributionLists = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).FindDistributionLists(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", "", pobjUser.UserName)

            With cboDistributionList
                ' Clearing first avoids duplicate entries. The leading blank item with ID 0 lets
                ' the user choose no list.
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))

                For Each drDistributionList In dsDistributionLists.Tables(0).Rows
                    .Items.Add(New ComboItem(Nz(drDistributionList("DistributionListName")), drDistributionList("DistributionListID")))
                Next
            End With

            mbDistributionListsPopulated = True

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub


    Private Sub panContactServices_GridMemberRequestingCarrierRate(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panContactServices.GridMemberRequestingCarrierRate
        Dim intBidID As Integer
        Dim intContactID As Integer
        Dim intContactServiceID As Integer
        Dim dvRows() As DataRow
        Dim dt As DataTable
        Dim drNewRow As DataRow
        Dim drRow As DataRow
        Dim frm As frmShipmentRouterRateDetails
        Dim intScreenID As Integer
        Dim ds As DataSet
        Dim intTransitDays As Integer
        Dim dtmPickup As DateTime
        Dim i As Integer
        Dim decTotalCharge As Decimal
        Dim ctlMember As ctlTFGridMember

        Try

            ctlMember = member
            intBidID = Nz(ctlMember.MemberDataRow("BidID"), 0)
            intContactID = Nz(ctlMember.MemberDataRow("ContactID"), 0)
            intContactServiceID = Nz(ctlMember.MemberDataRow("ContactServiceID"), 0)

            ' Screen data... basically a copy of the Bid data.
            If intBidID = 0 Then
                ' An unsaved rate (BidID 0) is matched on agent contact and service; a rate
                ' already saved as a bid is matched on its BidID. Only "Cost" rows are taken in
                ' both cases.
                dvRows = mobjDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intContactID & " AND AgentContactServiceID = " & intContactServiceID & " AND ChargeOrCost = 'Cost' AND BidID = 0")
            Else
                dvRows = mobjDSContactServices.Tables("ShipmentContactServiceCharges").Select("BidID = " & intBidID & " AND ChargeOrCost = 'Cost'")
            End If
            ' Clone copies only the schema, and ItemArray copies the values. ScreenID is added
            ' after the copy so each ItemArray matches the cloned column count, and rows are then
            ' numbered 1 to n.
            dt = mobjDSContactServices.Tables("ShipmentContactServiceCharges").Clone()
            For Each drRow In dvRows
                drNewRow = dt.NewRow
                drNewRow.ItemArray = drRow.ItemArray
                dt.Rows.Add(drNewRow)
            Next
            dt.Columns.Add(New DataColumn("ScreenID", Type.GetType("System.Int32")))
            intScreenID = 0
            For Each drRow In dt.Rows
                intScreenID += 1
                drRow.Item("ScreenID") = intScreenID
            Next

            ' Show carrier rate details screen
            frm = New frmShipmentRouterRateDetails(dt)
            frm.ReturnForm = Me
            ' OK on a rate that already has a bid throws rather than creating a second bid.
            ' Otherwise a new bid is built from the grid member's rate data.
            If frm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                If intBidID <> 0 Then
                    Throw New System.Exception("This rate has already been saved as a bid.")
                Else
                    ds = ctlBids.CreateNewBid("Bid")
                    ds.Tables("Bids").Rows(0).Item("AgentContactID") = intContactID
                    ds.Tables("Bids").Rows(0).Item("AgentContactServiceID") = intContactServiceID
                    ds.Tables("Bids").Rows(0).Item("RateBaseDescription") = ctlMember.MemberDataRow.Item("CarrierRateBaseDescription")
                    ds.Tables("Bids").Rows(0).Item("RateBaseUserName") = ctlMember.MemberDataRow.Item("CarrierRateBaseUserName")
                    ds.Tables("Bids").Rows(0).Item("RateBasePassword") = ctlMember.MemberDataRow.Item("CarrierRateBasePassword")
                    ds.Tables("Bids").Rows(0).Item("RateBaseAccountNumber") = ctlMember.MemberDataRow.Item("CarrierRateBaseAccountNumber")
                    ds.Tables("Bids").Rows(0).Item("RateBaseAccessKey") = ctlMember.MemberDataRow.Item("CarrierRateBaseAccessKey")
                    ds.Tables("Bids").Rows(0).Item("RateReferenceNumber") = ctlMember.MemberDataRow.Item("RateReferenceNumber")
                    ds.Tables("Bids").Rows(0).Item("Comments") = Nz(ctlMember.MemberDataRow.Item("RateNotes"))

                    ' The dropoff date moves forward one weekday per transit day, skipping
                    ' weekends. For example, a Friday pickup with 2 transit days goes to Monday
                    ' and then Tuesday. This runs only when the transit days are positive and the
                    ' bid has a pickup date, and the dropoff begin and end both get the result.
                    intTransitDays = Nz(ctlMember.MemberDataRow.Item("ServiceGuideTransitDays"), 0)
                    If intTransitDays > 0 And Nz(ds.Tables("Bids").Rows(0).Item("PickupRequestedDateTimeBeginInt"), 0) <> 0 Then
                        dtmPickup = ConvertIntegerToDate(ds.Tables("Bids").Rows(0).Item("PickupRequestedDateTimeBeginInt"))
                        For i = intTransitDays To 1 Step -1
                            Do
                                dtmPickup = dtmPickup.AddDays(1)
                            Loop Until dtmPickup.DayOfWeek <> DayOfWeek.Saturday And dtmPickup.DayOfWeek <> DayOfWeek.Sunday
                        Next
                        ds.Tables("Bids").Rows(0).Item("DropoffRequestedDateTimeBeginInt") = ConvertDateToInteger(dtmPickup)
                        ds.Tables("Bids").Rows(0).Item("DropoffRequestedDateTimeEndInt") = ConvertDateToInteger(dtmPickup)
                    End If

                    ' Each copied charge becomes a BidCharges row, and BidAmount is the sum of
                    ' their ChargeAmount values with nulls counted as 0; for example, 100 plus
                    ' 25.50 gives 125.50.
                    decTotalCharge = 0
                    For Each drRow In dt.Rows
                        drNewRow = ds.Tables("BidCharges").NewRow
                        drNewRow.Item("ChargeID") = drRow.Item("ChargeID")
                        drNewRow.Item("ChargeUnits") = drRow.Item("ChargeUnits")
                        drNewRow.Item("ChargeUnitQuantity") = drRow.Item("ChargeUnitQuantity")
                        drNewRow.Item("UnitCharge") = drRow.Item("UnitCharge")
                        drNewRow.Item("ChargeAmount") = drRow.Item("ChargeAmount")
                        drNewRow.Item("ChargeComments") = drRow.Item("ChargeComments")
                        ds.Tables("BidCharges").Rows.Add(drNewRow)
                        decTotalCharge += Convert.ToDecimal(Nz(drNewRow.Item("ChargeAmount"), 0))
                    Next
                    ds.Tables("Bids").Rows(0).Item("BidAmount") = decTotalCharge

                    ' The bid is saved through the remoting IBids service, and RefreshBids then
                    ' reloads the bid display from the saved data.
                    intBidID = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), IBids).SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, ds, pobjUser.UserName)
                    RefreshBids()
                End If
            End If
            ctlMember = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' Cleanup runs on both success and failure: the dialog, the screen table and the bid
            ' dataset are disposed if they were created.
            dvRows = Nothing
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            drRow = Nothing
            drNewRow = Nothing
            If Not ds Is Nothing Then
                ds.Dispose()
            End If

        End Try

    End Sub

    Private Sub Accessorial_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAPD.CheckedChanged,
                                                                                                 chkAPP.CheckedChanged,
                                                                                                 chkAPT.CheckedChanged,
                                                                                                 chkCSD.CheckedChanged,
                                                                                                 chkCSP.CheckedChanged,
                                                                                                 chkHAZ.CheckedChanged,
                                                                                                 chkIDL.CheckedChanged,
                                                                                                 chkIPU.CheckedChanged,
                                                                                                 chkLFT.CheckedChanged,
                                                                                                 chkLGP.CheckedChanged,
                                                                                                 chkMNC.CheckedChanged,
                                                                                                 chkPSH.CheckedChanged,
                                                                                                 chkREP.CheckedChanged,
                                                                                                 chkRES.CheckedChanged
        ' Skipped while Populating, so that loading saved accessorials does not invalidate the
        ' routing.
        If Populating Then Exit Sub

        ' Any accessorial change marks the current routing invalid before the UI refresh.
        mbRoutingValid = False
        UpdateUI()
    End Sub

#End Region

End Class
