' Handles the exit paths of a shipment routing form that runs in Quote, Load or Order mode:
' assigning a carrier, creating a quote or leaving. Assigning a carrier from the contact services
' grid writes the choice into the quote, or into a clone of the load that the user reviews in a
' modal charges screen, then saves and hands control to a quote or load screen before closing this
' one. Creating a quote copies the load's first order into a new quote and can attach a bid
' request built from the recipients control. For an existing order, both paths renew the write
' lock in mlngWriteLockID before saving, and a failed renewal zeroes it. Option handlers
' invalidate routing, and bids and contact groups load lazily on first use.
Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmShipmentRouter
    Inherits frmTFBase

    'Is the order in a state that a customer order can be created from it?

    'Servicing carriers for a load are stored in a special format to enable the flexibility needed to
    'collect information about a potential carrier's equipment and then show the staggered display of
    'the top most carriers.

    Private Sub GoToReturnForm(ByVal bPressedCancel As Boolean)
        ' Declared outside the Try so the Finally block can dispose the form after it has been
        ' detached from ReturnForm, if a later step throws.
        Dim frmReturn As frmTFBase
        Dim bError As Boolean

        Try
            Dim strMsg As String

            bError = False

            ' Cancel skips this prompt. Otherwise, recipients added in ctlBidRecipients would be
            ' abandoned, so the user must confirm. No is the default button, and choosing it
            ' leaves this form open with nothing changed.
            If bPressedCancel = False AndAlso ctlBidRecipients.RecipientCount > 0 Then
                strMsg = "You have added recipients for creating a new bid request." & vbNewLine
                If mtypRouteScreenMode = RouteScreenMode.Order Then
                    strMsg &= "To create a bid request you must click either 'Create New Quote' or 'Create Available Load'." & vbNewLine
                End If
                strMsg &= "Are you sure you want to continue and abandon your bid request?"
                If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = vbNo Then
                    Exit Sub
                End If
            End If
            ' Each mode discards unsaved dataset edits with RejectChanges. It also moves
            ' ReturnForm into a local and sets the property to Nothing, because OnClosed disposes
            ' any ReturnForm still attached, which would destroy the form about to be shown.
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                Modified = False
                mobjQuote.QuoteDataSet.RejectChanges()
                frmReturn = ReturnForm
                ReturnForm = Nothing
            ElseIf mtypRouteScreenMode = RouteScreenMode.Load Then
                Modified = False
                mobjLoad.LoadDataSet.RejectChanges()
                frmReturn = ReturnForm
                ReturnForm = Nothing
            ElseIf mtypRouteScreenMode = RouteScreenMode.Order Then
                Modified = False
                mobjLoad.LoadDataSet.RejectChanges()
                frmReturn = ReturnForm
                ReturnForm = Nothing
            End If
            ' The return form is shown before this form closes, and it is refreshed and focused
            ' afterwards. Close runs OnClosed, which by now finds ReturnForm empty.
            frmReturn.Show()
            Modified = False
            Me.Close()
            frmReturn.UpdateUI()

            frmReturn.Focus()
        Catch ex As Exception
            bError = True
            ShowErrorMsg(ex, False)
        Finally
            ' On failure the detached return form is disposed and this form stays open with its UI
            ' refreshed.
            If bError = True Then
                If frmReturn IsNot Nothing Then
                    frmReturn.Dispose()
                End If
                UpdateUI()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Turns the routed load into a new quote, optionally attaching a bid request, then opens that
    ''' quote and closes this form. Validation failure jumps to ExitSub and leaves quietly. Any
    ''' thrown error is shown, and the new quote form is disposed if it was created.
    ''' </summary>
    Private Sub lnkCreateQuote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateQuote.LinkClicked
        Dim frmNewQuote As frmQuote
        Dim bError As Boolean
        Dim objQuote As clsQuote
        Dim strError As String
        Dim strWarningType As String
        Dim objSystemU As ISystemUtilities
        Dim bSavedBid As Boolean

        Try
            bError = False
            bSavedBid = False

            'Make sure the screen pieces are valid.
            If AcceptScreenValues(True) = False Then
                ' Jumping to the label ends the Try without an error, so bError stays False and
                ' only the references are cleared in Finally.
                GoTo ExitSub
            End If

            'Copy all the bid values into their appropriate spot in the underlying bid table.
            mobjLoad.UpdateBidValues(ctlBidRecipients.BidDataset, CInt(mobjDRCostLoadInvoice("LoadInvoiceScreenID")))

            'Rip out the necessary values and use those to create the quote, then display it.
            If CanCreateCustomerOrder = False Then
                Throw New Exception("You do not have the necessary permissions to create a new load.")
            End If

            'If this load is not new, then confirm a write lock for the load.
            'since we are going to create a new quote from it we need to confirm nothing else is currently editing this.
            If DirectCast(ReturnForm, frmLoadOrder).AddNew = False Then
                'First confirm the current write lock is still renewable.
                If mlngWriteLockID = 0 Then
                    ' An existing order must already hold a lock here. A zero ID means none was
                    ' obtained, so the quote is not created.
                    Throw New Exception("No write lock was specified for the order.")
                Else
                    ' The system utilities service is resolved by type name through the remoting
                    ' helper.
                    objSystemU = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    Try
                        ' A False result and an exception from RenewWriteLock both reach the inner
                        ' Catch. It zeroes mlngWriteLockID and rethrows with the reason, so the
                        ' outer Catch reports it and no quote is built.
                        If objSystemU.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) = False Then
                            Throw New Exception("Failed to renew write lock on order.")
                        End If
                    Catch ex As Exception
                        'It is not renewable so a new lock must be acquired.
                        mlngWriteLockID = 0
                        Throw New Exception("Could not renew your write lock for the following reason:" & vbNewLine & ex.Message)
                    End Try
                End If
            End If

            'Create a new quote from the load.
            objQuote = New clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)
            ' QuoteID starts at 0. After SaveQuote succeeds, QuoteID is read back as the new
            ' quote's ID for the bid row and for the quote screen.
            objQuote.QuoteID = 0
            ' Only the first LoadOrders row's screen ID is passed. For a load with orders 5 and 6,
            ' the quote is built from order 5.
            objQuote.AddLoadOrderToQuote(mobjLoad.LoadDataSet, CInt(mobjLoad.LoadDataSet.Tables("LoadOrders").Rows(0)("LoadOrderScreenID")))

            'Save the quote.
            If objQuote.SaveQuote(False, strError, strWarningType, False, False) = False Then
                ' With an empty strError the user sees a generic message. Otherwise the save's own
                ' reason is shown.
                If strError = "" Then
                    Throw New Exception("Failed to save quote for an unknown reason.")
                Else
                    Throw New Exception(strError)
                End If
            End If

            'If this is a bid request, then create one for the newly created quote before moving to it.
            If ctlBidRecipients.RecipientCount > 0 Then
                ' Bid request failures are shown but not rethrown, so the quote still opens.
                ' bSavedBid stays False, and the bids tab is not selected.
                Try
                    Dim drBidRequest As DataRow

                    'Create the bid request.
                    drBidRequest = ctlBidRecipients.BidDataset.Tables("Bids").Rows(0)
                    ' Only the first Bids row is relinked. Its load and load invoice IDs are
                    ' zeroed, and CustomerOrderID points at the new quote.
                    drBidRequest("LoadID") = 0
                    drBidRequest("LoadInvoiceID") = 0
                    drBidRequest("CustomerOrderID") = objQuote.QuoteID

                    'Save the bid.
                    DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids).SaveBid(pRequestSettings, pobjUser.CompanyID, _
                     pobjUser.SubscriberID, ctlBidRecipients.BidDataset, pobjUser.UserName)

                    'Save the recipients.
                    If ctlBids.SaveNewBidRequests(ctlBidRecipients.BidDataset) = False Then
                        Throw New Exception("Bid request creation failed.")
                    End If

                    ' Set only after both SaveBid and SaveNewBidRequests have run without error.
                    bSavedBid = True

                Catch ex As Exception
                    'Since the rest of this function will operate independently of the bid request, capture
                    'any exceptions and display them to the user but do not cease this function.
                    ShowErrorMsg(ex, False)
                End Try
            End If

            'Display the new quote.
            frmNewQuote = New frmQuote
            ' The quote screen is created and given its ID before this form closes. Show and Focus
            ' follow the close.
            frmNewQuote.MdiParent = pfrmMDIMain
            frmNewQuote.SetQuoteID(objQuote.QuoteID, True)

            'Close this screen.
            Me.Close()

            frmNewQuote.Show()
            frmNewQuote.Focus()

            ' The bids tab is opened by invoking its link handler directly with the link's first
            ' Link item, as a click would.
            If bSavedBid = True Then
                'If the bid was successfully saved, go to the bids tab.
                frmNewQuote.lnkBids_LinkClicked(frmNewQuote.lnkBids, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(frmNewQuote.lnkBids.Links.Item(0)))
            End If

ExitSub:
        Catch ex As Exception
            bError = True
            ShowErrorMsg(ex, False)
        Finally
            ' The new quote form is disposed only when an error occurred. objQuote and objSystemU
            ' are cleared on every exit.
            If bError = True Then
                If frmNewQuote IsNot Nothing Then
                    frmNewQuote.Dispose()
                End If
            End If
            'Release all unmanaged objects here.
            objQuote = Nothing
            objSystemU = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Code that fills the controls sets Populating, so only user changes mark the routing stale.
    ''' The carrier assignment handler then refuses to run until the list is refreshed.
    ''' </summary>
    Private Sub cboCustomerRateProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustomerRateProfile.SelectedIndexChanged
        If Populating = False Then
            mbRoutingValid = False
            UpdateUI()
        End If
    End Sub

    'Unload this form.
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' ReturnForm is disposed only if a handler did not detach it first. Any exception here,
        ' including one from MyBase.OnClosed, is swallowed.
        Try
            mobjLoad = Nothing
            mobjQuote = Nothing
            If ReturnForm IsNot Nothing Then
                ReturnForm.Dispose()
            End If

            MyBase.OnClosed(e)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The four routing options share the rule used for the rate profile combo: a user change sets
    ''' mbRoutingValid to False, and carrier assignment is blocked until the carriers are refreshed.
    ''' </summary>
    Private Sub RoutingOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles chkGetCarrierRates.CheckedChanged, chkGetCustomerRates.CheckedChanged, _
     chkHasRateProfileOnly.CheckedChanged, chkShowServiceTimes.CheckedChanged
        If Populating = False Then
            'Sign that the current routing is no longer valid because of a new specification.
            mbRoutingValid = False
            UpdateUI()
        End If
    End Sub

    Private Sub tabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        Try
            ' Layout and the bids control are resized on every tab change, because the newly shown
            ' page may not have been sized yet.
            OnResize(e)
            ctlBids.ResizeControl()
            UpdateUI()

            ' Bids load from the database only on the first visit to the bids page. After that,
            ' mbBidsPopulated stops repeated loads.
            If tabMain.SelectedTab Is pagBids _
             AndAlso mbBidsPopulated = False Then
                RefreshBids()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the bids control and records that it is filled, so tab switches don't reload it
    ''' again.
    ''' </summary>
    Public Sub RefreshBids()

        ctlBids.RefreshFromDatabase(Nothing)

        mbBidsPopulated = True
    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of the stop screen IDs on the current cost invoice, checking
    ''' each in LoadStops. The list feeds a modal mileage calculator, which is disposed afterwards
    ''' whether or not an error occurred.
    ''' </summary>
    Private Sub lnkBillableMileage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBillableMileage.LinkClicked
        Dim frmRoutePlanner As frmMileageCalculator

        Try
            'Set the routing variable accordingly.
            frmRoutePlanner = New frmMileageCalculator()

            Dim drStop As DataRow
            Dim drStopDetail As DataRow
            Dim strStopScreenIDs As String = ""

            With frmRoutePlanner
                'Set the system of measurement.
                .SystemOfMeasurement = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement"))

                'Set the return form.
                .ReturnForm = Me

                'Set the load stops.
                'First collect the stops.
                For Each drStop In mobjDRCostLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                    ' Rows.Find looks up by the LoadStops primary key. A stop on the invoice with
                    ' no matching row aborts the whole action.
                    drStopDetail = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drStop.Item("LoadStopScreenID"))
                    If drStopDetail Is Nothing Then
                        Throw New System.Exception("Could not find stop in underlying table.")
                    Else
                        If strStopScreenIDs = "" Then
                            strStopScreenIDs = CType(drStopDetail.Item("LoadStopScreenID"), String)
                        Else
                            strStopScreenIDs = CType(strStopScreenIDs & ", " & drStopDetail.Item("LoadStopScreenID"), String)
                        End If
                    End If
                Next

                'Set the load stops on the freight cost calculator.
                If strStopScreenIDs = "" Then
                    ' An invoice with no child stops leaves the list empty, and nothing is sent to
                    ' the calculator.
                    Throw New System.Exception("There are no stops found to calculate mileage for.")
                Else
                    ' Stops with screen IDs 4 and 7 give the filter "LoadStopScreenID IN (4, 7)",
                    ' and the rows are sorted by StopSequence so the mileage follows the route
                    ' order.
                    .SetLoadStops(mobjLoad.LoadDataSet.Tables("LoadStops").Select("LoadStopScreenID IN (" & strStopScreenIDs & ")", "StopSequence"))
                End If

                ' Mileage is calculated before the dialog opens, so it shows results at once.
                .CalculateMileage()

                'Display the form.
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The calculator is disposed and this form's UI refreshed on success and on error
            ' alike.
            If frmRoutePlanner IsNot Nothing Then frmRoutePlanner.Dispose()
            frmRoutePlanner = Nothing

            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Assigns the chosen grid carrier to the quote or load. It renews an order's lock, saves,
    ''' opens the resulting quote or load screen and closes this one. Any error is shown and leaves
    ''' this form open.
    ''' </summary>
    Private Sub panContactServices_GridMemberAssigningCarrier(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panContactServices.GridMemberAssigningCarrier
        Dim strError As String
        Dim strWarningType As String
        Dim frmReturnForm As frmTFBase
        Dim intQuoteID As Integer
        Dim nNewLoadInvoiceScreenID As Integer
        Dim objSystemU As ISystemUtilities
        Dim loadClone As clsLoad

        Try
            ' mbRoutingValid is cleared by the option handlers. Assigning against a stale carrier
            ' list could price the freight bill wrongly.
            If mbRoutingValid = False Then
                Throw New Exception("Some settings have been altered since the carriers/rates were last refreshed that could impact" & vbNewLine & _
                 "the accuracy of the freight bill. Please refresh the carrier list and re-select your carrier.")
            ElseIf AcceptScreenValues(True) = False Then
                Exit Sub
            Else
                ' Override reason and comments are reset so values from an earlier assignment
                ' don't carry over.
                mstrOverrideReason = ""
                mstrOverrideComments = ""

                ' With no quote object, the carrier goes to mobjLoad against the current cost
                ' invoice's screen ID.
                If mobjQuote Is Nothing Then
                    'Assign the chosen carrier to the load.
                    'The table at 2 will never add a new service record.
                    If mobjLoad.AssignCarrier(member.MemberDataRow, mobjDSContactServices, _
                     0, Nothing, CInt(mobjDRCostLoadInvoice("LoadInvoiceScreenID")), 0, _
                     0, False, strError) = False Then
                        ' Two passes: the first call passes False. If it fails with a message, the
                        ' message is shown as a Yes/No prompt that defaults to No. Yes repeats the
                        ' call with True, and a second failure throws.
                        If strError = "" Then
                            Throw New Exception("Assign Carrier failed for an unknown reason.")
                        ElseIf MsgBox(strError & vbNewLine & "Proceed?", _
                         MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            If mobjLoad.AssignCarrier(member.MemberDataRow, mobjDSContactServices, _
                             0, Nothing, CInt(mobjDRCostLoadInvoice("LoadInvoiceScreenID")), 0, 0, True, strError) = False Then
                                Throw New Exception("Assign Carrier failed for an unknown reason.")
                            End If
                        End If
                    End If
                Else
                    ' Quote mode follows the same two-pass confirm-and-retry rule as the load
                    ' branch.
                    If mobjQuote.AssignCarrier(member.MemberDataRow, mobjDSContactServices, _
                     False, strError) = False Then
                        If strError = "" Then
                            Throw New Exception("Assign Carrier failed for an unknown reason.")
                        ElseIf MsgBox(strError & vbNewLine & "Proceed?", _
                         MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            If mobjQuote.AssignCarrier(member.MemberDataRow, mobjDSContactServices, _
                             True, strError) = False Then
                                Throw New Exception("Assign Carrier failed for an unknown reason.")
                            End If
                        End If
                    End If
                End If
            End If

            'If this is an order and there was a lock on it, then release the lock.
            'Is this an order and is its lock renewable?
            If mtypRouteScreenMode = RouteScreenMode.Order Then
                ' Only an existing order needs its lock renewed before the save. A new order has
                ' no lock, and failure handling matches the quote creation handler.
                If DirectCast(ReturnForm, frmLoadOrder).AddNew = False Then
                    If mlngWriteLockID = 0 Then
                        Throw New Exception("No write lock was specified for the order.")
                    Else
                        objSystemU = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                        Try
                            If objSystemU.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) = False Then
                                Throw New Exception("Failed to renew write lock on order.")
                            End If
                        Catch ex As Exception
                            'It is not renewable so a new lock must be acquired.
                            mlngWriteLockID = 0
                            Throw New Exception("Could not renew your write lock for the following reason:" & vbNewLine & ex.Message)
                        End Try
                    End If
                End If
            End If

            ' Accessorial rows are cleared and rebuilt from marrAccessorials, so the saved quote
            ' carries exactly the selected charge codes.
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                'Save the quote.
                'Clear and add all the accessorials to the quote prior to the save.
                mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Clear()
                Dim intCount As Integer = 0
                Dim drQuoteAcc As DataRow
                For intCount = 0 To marrAccessorials.Count - 1
                    drQuoteAcc = mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                    drQuoteAcc.Item("ChargeCode") = marrAccessorials.Item(intCount).ToString
                    mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drQuoteAcc)
                Next

                ' The saved quote's ID is kept for the quote screen opened below.
                If mobjQuote.SaveQuote(False, strError, strWarningType, False, True) Then
                    intQuoteID = mobjQuote.QuoteID
                ElseIf strError <> "" Then
                    Throw New Exception(strError)
                Else
                    Throw New Exception("Failed to save quote for an unknown reason.")
                End If
            Else
                'Save this load.
                'Set the current load invoice on mobjLoad.
                Dim nLoadInvoiceScreenID As Integer = CInt(mobjDRCostLoadInvoice("LoadInvoiceScreenID"))
                ' The save and the charge review work on a clone. mobjLoad is replaced only after
                ' that clone saves successfully.
                nNewLoadInvoiceScreenID = mobjLoad.NewChargeLoadInvoiceScreenID
                loadClone = mobjLoad.Clone()

                'Show the charges for the readied carrier.
                frmReturnForm = New frmShipmentRouterInvoice

                frmReturnForm.ReturnForm = Me
                DirectCast(frmReturnForm, frmShipmentRouterInvoice).SetLoadObject(loadClone, nLoadInvoiceScreenID, nNewLoadInvoiceScreenID)

                ' The charges dialog is disposed as soon as it returns. Cancel exits with the
                ' clone unsaved and this form still open.
                Dim dlgChargesResult As Windows.Forms.DialogResult = frmReturnForm.ShowDialog(pfrmMDIMain)
                frmReturnForm.Dispose()
                If dlgChargesResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    ' The clone's current invoice is set back to the original screen ID before its
                    ' accessorials are rewritten.
                    loadClone.SetCurrentLoadInvoice(nLoadInvoiceScreenID)
                    Dim drLoadStopAccessorials() As DataRow
                    Dim drLoadStopAccessorial As DataRow
                    Dim intCount1 As Integer

                    ' Every order of the current invoice is cleared; the selected accessorials are
                    ' added once, to the first order, as the invoice lists the codes of all its orders.
                    For intCount As Integer = 0 To loadClone.CurrentLoadInvoice.LoadOrderScreenIDs.Count - 1
                        ' For an invoice with orders 10 and 11, the accessorials of both are
                        ' deleted, and the selected codes are added to order 10 only.
                        drLoadStopAccessorials = loadClone.LoadDataSet.Tables("LoadOrderAccessorials").Select( _
                            "LoadOrderScreenID=" & loadClone.CurrentLoadInvoice.LoadOrderScreenIDs.Item(intCount).ToString)
                        'Delete existing accessorials for the stops.
                        For intCount1 = drLoadStopAccessorials.Length - 1 To 0 Step -1
                            drLoadStopAccessorials(intCount1).Delete()
                        Next

                        If intCount = 0 Then
                            For intCountInner As Integer = 0 To marrAccessorials.Count - 1
                                drLoadStopAccessorial = loadClone.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                                drLoadStopAccessorial.Item("LoadOrderScreenID") = loadClone.CurrentLoadInvoice.LoadOrderScreenIDs.Item(intCount)
                                drLoadStopAccessorial.Item("ChargeCode") = marrAccessorials.Item(intCountInner).ToString
                                loadClone.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadStopAccessorial)
                            Next
                        End If
                    Next
                End If

                Dim intLoadInvoiceID As Integer = CInt(Nz(mobjDRCostLoadInvoice("LoadInvoiceID"), 0))

                ' Success releases an order's lock and swaps in a fresh load object. Failure shows
                ' the save's message, or a generic one.
                If loadClone.SaveLoad(False, True, True, strError, strWarningType, False) = False Then
                    If strError = "" Then
                        Throw New Exception("Failed to save load for an unknown reason.")
                    Else
                        Throw New Exception(strError)
                    End If
                Else
                    'Release the lock on the saved load.
                    If mtypRouteScreenMode = RouteScreenMode.Order Then
                        ' Errors while releasing the lock are ignored because the load is already
                        ' saved. mlngWriteLockID is zeroed only when the release succeeds.
                        Try
                            objSystemU = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                            objSystemU.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                            mlngWriteLockID = 0
                        Catch
                        End Try
                    End If

                    'Set up the id of the newly created load for future use.
                    Dim intLoadID As Integer = loadClone.LoadID

                    ' mobjLoad becomes a new load object holding only the saved clone's LoadID. It
                    ' is then handed to the load screen.
                    mobjLoad = New clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
                    mobjLoad.LoadID = intLoadID
                End If
            End If

            'Prepare the form to be closed and the resulting form to be created and shown.
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                ' In Quote and Load modes the existing ReturnForm is reused and detached, so
                ' OnClosed won't dispose it. Order mode opens a new frmLoad instead, leaving
                ' ReturnForm for OnClosed to dispose.
                frmReturnForm = ReturnForm
                ReturnForm = Nothing
            ElseIf mtypRouteScreenMode = RouteScreenMode.Order Then
                frmReturnForm = New frmLoad
            Else
                frmReturnForm = ReturnForm
                ReturnForm = Nothing
            End If
            frmReturnForm.MdiParent = pfrmMDIMain

            With frmReturnForm
                'set values on returned object.
                If mtypRouteScreenMode = RouteScreenMode.Quote Then
                    ' Quote mode reloads the saved quote by ID. Both other modes pass the new load
                    ' object to a load screen.
                    DirectCast(frmReturnForm, frmQuote).SetQuoteID(intQuoteID, True)
                Else
                    DirectCast(frmReturnForm, frmLoad).SetLoadObject(mobjLoad, False)
                End If
                ' The resulting screen is shown before this form closes, then focused and marked
                ' unmodified.
                .Show()
                Modified = False

                'Close this screen.
                Me.Close()

                'Display the resultant screen.
                .Focus()
                .Modified = False
                .UpdateUI()
                ' CallResize is reached through CObj, so it is bound by name at run time.
                CObj(frmReturnForm).CallResize()
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmReturnForm = Nothing
            objSystemU = Nothing
            loadClone = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Uses the grid member's ContactID to open a modal contact persons picker. On OK, it looks up
    ''' the contact person in mintContactPersonID and adds that person as a bid recipient.
    ''' </summary>
    Private Sub panContactServices_GridMemberRequestingBid(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panContactServices.GridMemberRequestingBid
        Dim nContactID As Integer
        Dim frmPersons As frmContactPersons
        Dim dsContacts As DataSet

        Try
            'Set the ContactID.
            nContactID = CInt(Nz(CType(member, ctlTFContactService).MemberDataRow.Item("ContactID"), 0))

            'Display the Contact Persons screen.
            frmPersons = New frmContactPersons
            frmPersons.ReturnForm = Me
            frmPersons.ContactID = nContactID
            ' mintContactPersonID is read after OK but is not assigned in this handler.
            If frmPersons.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                'Add the recipient to the recipient control.
                dsContacts = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, _
                 pobjUser.SubscriberID, mintContactPersonID)
                ' An empty result means the chosen person could not be loaded, so no recipient is
                ' added.
                If dsContacts.Tables(0).Rows.Count = 0 Then
                    Throw New System.Exception("Could not retrieve selected contact person record.")
                Else
                    Dim drRecipient As DataRow
                    Dim strDeliveryType As String

                    drRecipient = dsContacts.Tables(0).Rows(0)
                    ' The delivery type comes from the person's email, fax and phone. If none
                    ' yields a type, the recipient is rejected.
                    strDeliveryType = clsDataFunctions.GetContactPersonDeliveryMethod(Nz(drRecipient.Item("ContactPersonEmail")), _
                     Nz(drRecipient.Item("ContactPersonFax")), Nz(drRecipient.Item("ContactPersonPhone")))
                    If strDeliveryType = "" Then
                        Throw New System.Exception("Could not determine delivery type for specified recipient.")
                    End If
                    ' Adding a recipient raises RecipientCount, which makes GoToReturnForm ask
                    ' before leaving and makes quote creation save a bid request.
                    ctlBidRecipients.AddRecipient(strDeliveryType, CInt(Nz(drRecipient.Item("ContactID"), 0)), 0, "", _
                     Nz(drRecipient.Item("ContactCode")), Nz(drRecipient.Item("ContactPersonName")), _
                     Nz(drRecipient.Item("ContactPersonEmail")), Nz(drRecipient.Item("ContactPersonFax")), _
                     Nz(drRecipient.Item("ContactPersonPhone")))
                    drRecipient = Nothing

                    'Display the updated recipients.
                    ctlBidRecipients.RefreshControlFromDataSet(True)
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmPersons IsNot Nothing Then
                frmPersons.Dispose()
            End If
            If dsContacts IsNot Nothing Then
                dsContacts.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the options page acts as a click on the re-route link, but only while that link is
    ''' enabled.
    ''' </summary>
    Private Sub frmShipmentRouter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) _
         AndAlso tabMain.SelectedTab Is pagOptions _
         AndAlso lnkReRoute.Enabled = True Then
            lnkReRoute_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkReRoute.Links.Item(0)))
        End If
    End Sub

    Private Sub cboAgentContactGroup_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgentContactGroup.DropDown
        Dim dsGroups As DataSet
        Dim drGroup As DataRow

        Try
            'Populate the contact group combo exactly once with all group names.
            If mbContactGroupsPopulated = False Then
                ' The flag is set before fetching, so later drop-downs skip the remote call. The
                ' Catch resets it, so a failed load is retried on the next drop-down.
                mbContactGroupsPopulated = True

                dsGroups = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactGroups(pRequestSettings, pobjUser.CompanyID, _
                 pobjUser.SubscriberID)
                With cboAgentContactGroup
                    .Items.Clear()
                    ' A blank entry with ID 0 goes first and is selected, so no group is chosen by
                    ' default.
                    .Items.Add(New ComboItem("", 0))
                    For Each drGroup In dsGroups.Tables(0).Rows
                        .Items.Add(New ComboItem(Nz(drGroup.Item("ContactGroupName")), CInt(drGroup.Item("ContactGroupID"))))
                    Next
                    .SelectedIndex = 0
                End With
            End If

        Catch ex As Exception
            ' Clearing the flag after an error lets the next drop-down try the load again.
            ShowErrorMsg(ex, False)
            mbContactGroupsPopulated = False
        Finally
            If dsGroups IsNot Nothing Then
                dsGroups.Dispose()
            End If
            drGroup = Nothing
        End Try
    End Sub

End Class
