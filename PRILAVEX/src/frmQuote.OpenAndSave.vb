' Loads the quote form's lookup lists, opens a quote by ID into a clsQuote object, and runs save,
' cancel, delete, routing, bid acceptance and the merging of rated charges. SetQuoteID is the
' single load path: it releases the current quote's write lock, refuses a quote already open in
' another form, builds a fresh clsQuote and refreshes the screen. NewQuote, CancelQuote and
' SaveQuote all finish by calling it, so after each of them the screen shows freshly loaded data
' with Modified cleared. Most methods raise Populating while working and restore its earlier value
' afterwards. Option Compare Text makes every string comparison here case-insensitive, including
' form names, user names, charge codes and the "Validation" and "Charge" checks.
Option Compare Text

Imports BridaLin.ClientObjects
Imports BridaLin
Imports System.Threading
Imports GrapeCity.ActiveReports

Partial Public Class frmQuote
	Inherits frmTFBase

    ''' <summary>
    ''' Becomes True only when AcceptBid assigned the carrier and the follow-up SaveQuote also
    ''' returned True. InitializeForm resets it to False, but SetQuoteID does not.
    ''' </summary>
    Public ReadOnly Property BidAccepted() As Boolean
        Get
            Return mbBidAccepted
        End Get
    End Property

#Region "Form-Specific Loading Logic"

    ''' <summary>
    ''' Resets the form's state flags and fills the combo boxes from the lookup and equipment
    ''' services. It throws when no equipment types, or no load types other than HOLD, come back.
    ''' The Finally block still resizes, clears Populating and Modified, and refreshes the UI when
    ''' loading fails.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dsetResults As DataSet
        Dim dtblResults As DataTable
        Dim drwResult As DataRow
        Try
            MyBase.TFInitializeForm()

            mbClosing = False
            mbActivated = False
            Populating = True
            CanBypassRouting = True
            CanEditQuote = True
            CanCreateLoadFromQuote = True
            CanImportQuote = True
            mbBidAccepted = False
            mstrRequestedByWebLoginEmailAddress = ""
            mdecCurrentQuoteAmount = 0
            mbCanEditCustomerOrderStatus = True

            ' The lookups object is fetched once by type name and reused below for load types and
            ' service modes.
            Dim objWebLookups As BridaLin.ILookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
            dtblResults = objWebLookups.GetCustomerOrderStatuses(pRequestSettings).Tables(0)
            With cboCustomerOrderStatus
                .Items.Clear()
                For Each drwResult In dtblResults.Rows
                    'DO NOT add deleted or system rejected as an options for the load user to choose for the quote status 
                    If Not CInt(drwResult("CustomerOrderStatusID")) = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled And Not CInt(drwResult("CustomerOrderStatusID")) = BridaLin.clsTFEnums.CustomerOrderStatusID.Load Then
                        ' The status ID becomes the combo item's ID, so a selected status can be
                        ' read back from the item without searching the table.
                        .Items.Add(New ComboItem(drwResult("CustomerOrderStatusDescription").ToString, CInt(drwResult("CustomerOrderStatusID"))))
                    End If
                Next
            End With

            With cboMOP
                ' All three payment methods carry ID 0, so they can only be told apart by their
                ' text or position. Index 0 makes Prepaid the default.
                .Items.Add(New ComboItem("PPD", 0, "Prepaid"))
                .Items.Add(New ComboItem("COL", 0, "Collect"))
                .Items.Add(New ComboItem("3P", 0, "Third Party"))
                .SelectedIndex = 0
            End With

            mbShipperZipModified = False
            mbConsigneeZipModified = False

            Dim colEquipmentTypes As BridaLin.IEquipment = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin"))
            dtblResults = colEquipmentTypes.GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboEquipmentType
                .Items.Clear()
                For Each drwResult In dtblResults.Rows
                    .Items.Add(New ComboItem(drwResult("EquipmentTypeDescription"), CInt(drwResult("EquipmentTypeID"))))
                Next
            End With
            ' An empty equipment list stops initialization with a message meant for the user.
            ' Orders cannot be created or edited without an equipment type.
            If cboEquipmentType.Items.Count = 0 Then
                Throw New Exception("You must set up at least one equipment type before you can create or edit orders.")
            End If

            dtblResults = objWebLookups.GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboLoadType
                .Items.Clear()
                For Each drwResult In dtblResults.Rows
                    ' HOLD is left out of the choices, so a quote cannot be given that load type
                    ' from this list.
                    If CInt(drwResult("LoadTypeID")) <> BridaLin.clsTFEnums.LoadTypeID.HOLD Then
                        .Items.Add(New ComboItem(drwResult("LoadTypeDescription"), CInt(drwResult("LoadTypeID"))))
                    End If
                Next
            End With
            If cboLoadType.Items.Count = 0 Then
                Throw New Exception("There are no load types in the Load Types table.  Please contact a system administrator.")
            End If

            dtblResults = objWebLookups.GetServiceModes(pRequestSettings).Tables(0)
            Dim cmbiSM As ComboItem
            With cboRequestedServiceMode
                .Items.Clear()
                For Each drwResult In dtblResults.Rows
                    cmbiSM = New ComboItem(drwResult("ServiceModeDescription"), CInt(drwResult("ServiceModeID")))
                    .Items.Add(cmbiSM)

                    ' The FTL row is preselected. If no row is FTL, nothing is selected. If
                    ' several rows match, the last one wins.
                    If drwResult("ServiceModeID") = BridaLin.clsTFEnums.ServiceModeID.FTL Then
                        cboRequestedServiceMode.SelectedItem = cmbiSM
                    End If
                Next
            End With

            lnkMatchContacts.ContextMenu = New ContextMenu
            lnkMatchContacts.ContextMenu.MenuItems.Add("Match Shipper", New EventHandler(AddressOf MatchShipper))
            lnkMatchContacts.ContextMenu.MenuItems.Add("Match Consignee", New EventHandler(AddressOf MatchConsignee))

            lnkCreateFollowUpEmail.ContextMenu = New ContextMenu
            ' All five email items share the CreateEmail handler. Each returned MenuItem is kept
            ' in its own field.
            mmnuCreateQuoteSummaryEmail = lnkCreateFollowUpEmail.ContextMenu.MenuItems.Add("Quote Summary Email", New EventHandler(AddressOf CreateEmail))
            mmnuCreateParcelEmail = lnkCreateFollowUpEmail.ContextMenu.MenuItems.Add("Parcel Email", New EventHandler(AddressOf CreateEmail))
            mmnuCreateFollowupEmail = lnkCreateFollowUpEmail.ContextMenu.MenuItems.Add("Follow-Up Email", New EventHandler(AddressOf CreateEmail))
            mmnuCreateFinalFollowupEmail = lnkCreateFollowUpEmail.ContextMenu.MenuItems.Add("Final Follow-Up Email", New EventHandler(AddressOf CreateEmail))
            mmnuFutureShipmentsReminderEmail = lnkCreateFollowUpEmail.ContextMenu.MenuItems.Add("Future Shipments Reminder E-mail", New EventHandler(AddressOf CreateEmail))

        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block runs after success and after failure. The form is therefore always
            ' left with Populating and Modified False.
            OnResize(New System.EventArgs)
            Populating = False
            Modified = False
            UpdateUI()
            If Not dsetResults Is Nothing Then dsetResults.Dispose()
            dsetResults = Nothing
            If Not dtblResults Is Nothing Then dtblResults.Dispose()
            dtblResults = Nothing
            drwResult = Nothing
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Setting the return form also refreshes the UI.
    ''' </summary>
    Public Overrides Property ReturnForm() As Object
        Get
            Return MyBase.ReturnForm
        End Get
        Set(ByVal Value As Object)
            MyBase.ReturnForm = Value
            UpdateUI()
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when no quote is loaded. SetQuoteID also treats 0 as a new quote.
    ''' </summary>
    Public ReadOnly Property QuoteID() As Integer
        Get
            If mobjQuote Is Nothing Then
                Return 0
            Else
                Return mobjQuote.QuoteID
            End If
        End Get
    End Property

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Customer Order"
        End Get
    End Property

    ''' <summary>
    ''' A non-zero value makes PerformRouting refuse to route, because the quote is then treated as
    ''' already on a load.
    ''' </summary>
    Public WriteOnly Property LoadID() As Integer
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property

    Public Property ContactType() As String
        Get
            Return mstrContactType
        End Get
        Set(ByVal Value As String)
            mstrContactType = Value
        End Set
    End Property

    Public ReadOnly Property QuoteDataSet() As DataSet
        Get
            If mobjQuote Is Nothing Then
                Return Nothing
            Else
                Return mobjQuote.QuoteDataSet
            End If
        End Get
    End Property

    ''' <summary>
    ''' Passes False as the second argument. It needs a loaded quote, because mobjQuote is used
    ''' without a Nothing check.
    ''' </summary>
    Public Sub SetQuoteDataSet(ByRef objDS As DataSet)

        mobjQuote.SetQuoteDataSet(objDS, False)

    End Sub

    Public Sub CallResize()
        OnResize(New System.EventArgs)
    End Sub

#Region "Form Logic"


    ''' <summary>
    ''' Returns True or throws; it never returns False. Populating is saved and restored around the
    ''' load, and UpdateUI runs only when no exception occurred.
    ''' </summary>
    Public Function SetQuoteID(ByVal Value As Integer, ByVal bIgnoreOpenRouteScreen As Boolean) As Boolean
        Dim bErrorOccurred As Boolean
        Dim intCurrentQuoteID As Integer
        Dim bOldPopulating As Boolean
        Dim dsetWebUsers As DataSet
        Dim frmLoop As Form
        Try
            bErrorOccurred = False
            bOldPopulating = Populating
            Populating = True
            If Not mobjQuote Is Nothing Then
                intCurrentQuoteID = mobjQuote.QuoteID
                ' The old lock is released before the duplicate check. If the check throws, this
                ' form has already given up its lock.
                mobjQuote.ReleaseWriteLock(False)
            End If
            ' The check is skipped for a new quote (0) and when reloading the same ID, as
            ' CancelQuote and SaveQuote do. Example: a form on quote 57 reloading 57 skips the
            ' check. The same form opening 58 while another frmQuote holds 58 disposes itself and
            ' throws.
            If Value <> 0 And Value <> intCurrentQuoteID Then
                For Each frmLoop In basFormUtilities.Forms
                    If frmLoop.Name = "frmQuote" Then
                        If CType(frmLoop, frmQuote).QuoteID = Value Then
                            ' The form is disposed before the exception is raised, so the caller
                            ' must not use it afterwards.
                            Dispose()
                            Throw New Exception("This quote is already open.")
                        End If
                    ElseIf frmLoop.Name = "frmShipmentRouter" And Not bIgnoreOpenRouteScreen Then
                        If CType(frmLoop, frmShipmentRouter).QuoteID = Value Then
                            Dispose()
                            Throw New Exception("This quote is already open.")
                        End If
                    End If
                Next
            End If
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            MyBase.ClearFields(Me)
            AddNew = (Value = 0)
            ' mbGenerateNewQuoteID keeps whatever NewQuote last stored. A later reload of an
            ' existing quote passes that same value.
            mobjQuote = New clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, mbGenerateNewQuoteID)
            mobjQuote.QuoteID = Value

            mstrRequestedByWebLoginEmailAddress = ""
            ' A null TotalChargeAmount is taken as 0.
            mdecCurrentQuoteAmount = CDec(Nz(mobjQuote.QuoteDataRow("TotalChargeAmount"), 0))
            ' The requester's email is looked up only for quotes created under another user name;
            ' for quotes created by the current user it stays blank. It is kept only when exactly
            ' one web login matches and the address passes IsValidEmail. In every other case it
            ' stays empty.
            If Nz(mobjQuote.QuoteDataRow("CreatedUserName")) <> "" AndAlso Nz(mobjQuote.QuoteDataRow("CreatedUserName")) <> pobjUser.UserName Then
                Dim objWebUsers As IWebUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin"))
                dsetWebUsers = objWebUsers.FindWebLogins(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mobjQuote.QuoteDataRow("CreatedUserName").ToString, "", "", "", "", 1)
                If dsetWebUsers.Tables(0).Rows.Count = 1 Then
                    mstrRequestedByWebLoginEmailAddress = Nz(dsetWebUsers.Tables(0).Rows(0).Item("EmailAddress")).ToString.Trim
                    If Not clsStringFunctions.IsValidEmail(mstrRequestedByWebLoginEmailAddress) Then
                        mstrRequestedByWebLoginEmailAddress = ""
                    End If
                End If
            End If

            mobjQuote.SetDefaultShipperProperties(Nothing)
            RefreshScreenFromQuoteObject()
            mbInColumnChangingChargeCodeEvent = False

            ' Or evaluates both sides. For a new quote with agent 0, ContactID becomes 0. For a
            ' new quote with agent 12, it becomes 12. An existing quote with a non-zero agent
            ' leaves ContactID untouched.
            If Nz(mobjQuote.QuoteDataRow("ChargeAgentContactID"), 0) = 0 Or mobjQuote.AddNew Then
                mstrContactType = "ChargeAgent"
                ContactID = CInt(Nz(mobjQuote.QuoteDataRow("ChargeAgentContactID"), 0))
            End If
            ' Clearing Modified and accepting changes makes the freshly loaded rows the unchanged
            ' baseline. Later edits are then the only pending changes.
            Modified = False
            mobjQuote.QuoteDataSet.AcceptChanges()

            Return True

        Catch oExp As Exception
            bErrorOccurred = True
            Throw oExp
        Finally
            frmLoop = Nothing
            Windows.Forms.Cursor.Current = Cursors.Default
            Populating = bOldPopulating
            If Not bErrorOccurred Then
                UpdateUI()
            End If
            If Not dsetWebUsers Is Nothing Then dsetWebUsers.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns False after showing the error, instead of throwing as SetQuoteID does. Populating is
    ''' restored and the UI refreshed either way.
    ''' </summary>
    Public Function NewQuote(Optional ByVal bGenerateNewQuoteID As Boolean = True) As Boolean
        Dim bOldPopulating As Boolean
        Try
            bOldPopulating = Populating
            Populating = True
            Dim intGetDefaultLoadTypeID As Integer
            If Nz(pobjUser.DefaultLoadTypeID, 0) <> 0 Then
                intGetDefaultLoadTypeID = pobjUser.DefaultLoadTypeID
            Else
                If Not cboLoadType.SelectedItem Is Nothing Then
                    intGetDefaultLoadTypeID = CType(cboLoadType.SelectedItem, ComboItem).ID
                End If
            End If
            ' Stored in a field because SetQuoteID reads it when constructing the new clsQuote.
            mbGenerateNewQuoteID = bGenerateNewQuoteID
            SetQuoteID(0, False)
            ' Modify runs after the blank quote loads, since SetQuoteID itself leaves Modified
            ' False.
            Modify()
            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            Populating = bOldPopulating
            UpdateUI()
        End Try
    End Function

    ''' <summary>
    ''' Returns whether Accept Bid was successful in completing the assignment to the assignee
    ''' </summary>
    Public Function AcceptBid(ByVal intBidID As Integer) As Boolean
        Dim strErr As String
        Try
            strErr = ""
            ' The first attempt passes False. When it fails with a message, the user may confirm
            ' and the assignment is retried with True. A failure without a message throws at once.
            If Not mobjQuote.AssignCarrier(intBidID, False, strErr) Then
                If strErr = "" Then
                    Throw New Exception("Assign carrier failed for an unknown reason.")
                Else
                    ' DefaultButton2 makes No the default answer, so pressing Enter does not force
                    ' the assignment.
                    If MsgBox(strErr & " Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                        strErr = ""
                        If Not mobjQuote.AssignCarrier(intBidID, True, strErr) Then
                            If strErr = "" Then
                                Throw New Exception("Accept bid failed for an unknown reason.")
                            Else
                                Throw New Exception(strErr)
                            End If
                        End If
                    Else
                        Return False
                    End If
                End If
            End If

            'we want to do a save quote, too.. to keep an immediate record of the assignment and set values to the sent status
            If SaveQuote(False) Then
                mbBidAccepted = True
            End If

            Return True
        Catch ex As Exception

            ShowErrorMsg(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The guards run in order: read-only, already on a load, then the route link's state. A
    ''' failure shows a message and returns False.
    ''' </summary>
    Public Function PerformRouting() As Boolean
        Dim frmSR As frmShipmentRouter
        Dim bError As Boolean = False
        Dim bOldPopulating As Boolean = False

        Try
            bError = False
            bOldPopulating = Populating
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If IsReadOnly Then
                Throw New Exception("Quote is read only.")
            End If

            If mintLoadID <> 0 Then
                Throw New Exception("This quote has already been added to a load.")
            End If

            If Not lnkRoute.Enabled Then
                Throw New Exception("Assign Carrier function is not currently available for this quote.")
            End If

            ' DoEvents processes pending window messages before Modified is checked and edits are
            ' pushed into the dataset.
            Application.DoEvents()
            If Modified Then
                If Not UpdateDatasetValues(False) Then
                    ' Nothing in a Boolean function converts to False, so a failed update returns
                    ' False.
                    Return Nothing
                End If
            End If

            ' The router gets the current write lock ID and the same quote object, and this form
            ' is set as its ReturnForm. This form is then hidden, not closed.
            frmSR = New frmShipmentRouter(mobjQuote.WriteLockID)
            frmSR.MdiParent = pfrmMDIMain
            frmSR.ReturnForm = Me
            frmSR.SetQuoteObject(mobjQuote, Visible)
            frmSR.Show()
            Hide()
            frmSR.Focus()

            Return True
        Catch oExp As Exception
            bError = True
            ShowErrorMsg(oExp, False)
            Return False
        Finally
            If bError Then
                ' The router form is disposed only when an exception occurred. On success it stays
                ' open and owns the rest of the flow.
                If frmSR IsNot Nothing Then frmSR.Dispose()
            Else
                frmSR = Nothing
            End If
            Populating = bOldPopulating
            UpdateUI()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' A new quote is simply closed. An existing quote releases its lock with True, then reloads
    ''' the same ID so edits are discarded. Because the ID is unchanged, SetQuoteID skips the
    ''' duplicate check. Exceptions from the reload reach the caller.
    ''' </summary>
    Public Sub CancelQuote()
        If AddNew Then
            Close()
            Exit Sub
        Else

            mobjQuote.ReleaseWriteLock(True)
            Modified = False
            SetQuoteID(mobjQuote.QuoteID, False)
            UpdateUI()

        End If
    End Sub

    Public Sub DeleteQuote()
        Dim bQuoteDeleted As Boolean
        Try
            bQuoteDeleted = False
            ' A YesNo box returns only Yes or No, so only No cancels the delete.
            If MsgBox("Are you sure you want to delete this quote?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
            Try
                ' The lock is renewed first. A failure, whether thrown or returned as False, is
                ' re-raised with a message saying the quote could not be deleted.
                If Not mobjQuote.RenewWriteLock Then
                    Throw New Exception("Renew lock failed.")
                End If
            Catch ex As Exception


                Throw New Exception("This quote could not be deleted because of the following reason:" & vbNewLine & ex.Message)
            End Try

            Dim objCOs As ICustomerOrders = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin"))
            If objCOs.DeleteCustomerOrder(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjQuote.QuoteID, pobjUser.UserName) Then
                ' The lock is released only after the service reports success. The form then
                ' closes in the Finally block; otherwise it stays open and refreshes.
                mobjQuote.ReleaseWriteLock(False)
                bQuoteDeleted = True
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            If bQuoteDeleted Then
                Modified = False
                Me.Close()
            Else
                UpdateUI()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Pushes screen values into the dataset, saves through clsQuote, then reloads the quote. Every
    ''' error is shown here and False is returned.
    ''' </summary>
    Public Function SaveQuote(ByVal bIgnoreStatus As Boolean) As Boolean
        Dim frmEmail As frmSendEmail

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor


            ' When the user answers No, saving continues with a blank order number, leaving
            ' UpdateDatasetValues to accept or reject it.
            If Trim(txtOrderNumber.Text) = "" Then
                If MsgBox("Please provide an order number for this quote." & vbNewLine & "If you do not have one, would you like the system to create a temporary one for you?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    txtOrderNumber.Text = mobjQuote.GenerateQuoteNumber()
                End If
            End If

            If Not UpdateDatasetValues(bIgnoreStatus) Then
                Return False
            End If

            UpdateUI()

            Dim bIgnoreValidationWarnings As Boolean = False
            Dim sErr As String = ""
            Dim strValidationErrorType As String = ""
            ' The loop ends only when the save returns True. Each failed pass either retries with
            ' warnings ignored, returns False, or throws. Example: the first pass fails with type
            ' "Validation", the user answers Yes, and the second pass runs with
            ' bIgnoreValidationWarnings True.
            Do While Not mobjQuote.SaveQuote(bIgnoreValidationWarnings, sErr, strValidationErrorType, False, False)
                If sErr <> "" Then
                    If strValidationErrorType = "Validation" Then
                        If MsgBox(sErr & vbNewLine & "Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                            bIgnoreValidationWarnings = True
                            Continue Do
                        Else
                            Return False
                        End If
                    End If
                    ' Any message that is not a validation warning is raised as an error, with no
                    ' chance to override it.
                    Throw New Exception(sErr)
                End If
                Throw New Exception("Save quote failed for an unknown reason.")
            Loop
            ' Reloading the saved ID refreshes the screen from stored data and clears Modified.
            ' The duplicate check is skipped because the ID is unchanged.
            SetQuoteID(mobjQuote.QuoteID, False)
            Return True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            UpdateUI()

            ' frmLoadPODs is disposed and cleared after every save, whether it succeeded or not.
            If Not frmLoadPODs Is Nothing Then frmLoadPODs.Dispose()
            frmLoadPODs = Nothing
            If Not frmEmail Is Nothing Then frmEmail.Dispose()
        End Try

    End Function
#End Region


    ''' <summary>
    ''' Supports only the "Charge" context, compared case-insensitively. Incoming charge rows are
    ''' merged into CustomerOrderCharges by ChargeCode. Then the agent contact and service IDs are
    ''' stored, the matching service entry is selected and the quote total is recalculated. Errors
    ''' are shown, not thrown.
    ''' </summary>
    Public Sub SetRatingInformation(ByVal objDRCharges() As DataRow, ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer)
        Dim drwCharge As DataRow
        Dim drwCustomerOrderCharge As DataRow
        Dim bFound As Boolean
        Dim dsetCarriers As DataSet
        Dim dtblCarriers As DataTable

        Dim intIndex As Integer

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If mstrRatingContext = "Charge" Then

                For Each drwCharge In objDRCharges
                    ' Deleted rows are skipped on both sides, so a deleted quote charge never
                    ' absorbs new rates.
                    If Not drwCharge.RowState = DataRowState.Deleted Then
                        bFound = False
                        For Each drwCustomerOrderCharge In mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows
                            If Not drwCustomerOrderCharge.RowState = DataRowState.Deleted Then
                                ' The first live row with an equal ChargeCode is updated, and the
                                ' comparison ignores case. Example: incoming LH and FSC against an
                                ' existing "lh" row updates that row and adds FSC.
                                If drwCharge("ChargeCode") = drwCustomerOrderCharge("ChargeCode") Then
                                    bFound = True
                                    Exit For
                                End If
                            End If
                        Next

                        If Not bFound Then
                            ' A new row copies the charge identity and description as well as the
                            ' amounts. An existing row only has its units, quantity, unit charge
                            ' and amount replaced.
                            drwCustomerOrderCharge = mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges").NewRow
                            drwCustomerOrderCharge("CustomerOrderID") = mobjQuote.QuoteDataRow("CustomerOrderID")
                            drwCustomerOrderCharge("ChargeID") = drwCharge("ChargeID")
                            drwCustomerOrderCharge("ChargeCode") = drwCharge("ChargeCode")
                            drwCustomerOrderCharge("ChargeDescription") = drwCharge("ChargeDescription")
                            drwCustomerOrderCharge("ChargeUnits") = drwCharge("ChargeUnits")
                            drwCustomerOrderCharge("ChargeUnitQuantity") = drwCharge("ChargeUnitQuantity")
                            drwCustomerOrderCharge("UnitCharge") = drwCharge("UnitCharge")
                            drwCustomerOrderCharge("ChargeAmount") = drwCharge("ChargeAmount")
                            mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Add(drwCustomerOrderCharge)
                        Else
                            drwCustomerOrderCharge("ChargeUnits") = drwCharge("ChargeUnits")
                            drwCustomerOrderCharge("ChargeUnitQuantity") = drwCharge("ChargeUnitQuantity")
                            drwCustomerOrderCharge("UnitCharge") = drwCharge("UnitCharge")
                            drwCustomerOrderCharge("ChargeAmount") = drwCharge("ChargeAmount")
                        End If
                    End If
                Next

                mobjQuote.QuoteDataRow("ChargeAgentContactID") = intAgentContactID
                mobjQuote.QuoteDataRow("ChargeAgentContactServiceID") = intAgentContactServiceID

                ' When no combo item has the service ID, the current selection is left as it is,
                ' even though the quote row already holds the new ID.
                For intIndex = 0 To cboChargeAgentContactServiceDescription.Items.Count - 1
                    If CType(cboChargeAgentContactServiceDescription.Items(intIndex), ComboItem).ID = intAgentContactServiceID Then
                        cboChargeAgentContactServiceDescription.SelectedIndex = intIndex
                        Exit For
                    End If
                Next

                ' The total is recalculated after both the charges and the agent are set, so it
                ' reflects the merged rows.
                CalculateCustomerQuoteTotal(0D)


            Else
                ' Any context other than "Charge" raises this error, which the handler below shows
                ' to the user.
                Throw New Exception("Shop carrier rates not supported at this time.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drwCharge = Nothing
            drwCustomerOrderCharge = Nothing
            If Not dsetCarriers Is Nothing Then dsetCarriers.Dispose()
            dsetCarriers = Nothing
            If Not dtblCarriers Is Nothing Then dtblCarriers.Dispose()
            dtblCarriers = Nothing

            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

#Region "Tabs and Controls"


#End Region

End Class
