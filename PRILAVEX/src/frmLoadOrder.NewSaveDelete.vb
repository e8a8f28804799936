' Creates, fills, saves and deletes one load order, held as a DataRow (mobjDRLoadOrder) inside the
' clsLoad dataset (mobjLoad). NewLoadOrder builds an empty load with one order row and hands it to
' SetOrderDataRow. Screen edits reach that row only through AcceptScreenValues, which
' SaveLoadOrder runs when the form is Modified and before it validates, checks the order number
' and sends the dataset to the remote ILoadOrders service. Saving an existing order and deleting
' one both need a nonzero mlngWriteLockID, renew that lock before the remote call and release it
' after success. With Option Compare Text, every string comparison here ignores case, so "fatal"
' matches "Fatal".
Option Compare Text
Imports BridaLin.clsTFEnums
Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmLoadOrder
    Inherits PRILAVEX.frmTFBase

#Region " Properties "
    ''' <summary>
    ''' Returns "Load Order" only when the form has no ReturnForm, and an empty string otherwise;
    ''' the same text is the lock name passed to RenewWriteLock below.
    ''' </summary>
    Public ReadOnly Property PolicyName() As String
        Get
            If ReturnForm Is Nothing Then
                Return "Load Order"
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Zero means the order has never been saved: SaveLoadOrder takes the write-lock path only when
    ''' mintLoadOrderID is nonzero.
    ''' </summary>
    Public ReadOnly Property LoadOrderID() As Integer
        Get
            Return mintLoadOrderID
        End Get
    End Property

    ''' <summary>
    ''' Builds a blank single-order load and puts the form into add mode; returns False and shows
    ''' the error if any step throws, including a user with no default load type.
    ''' </summary>
    Public Function NewLoadOrder() As Boolean
        Dim blnPopulatingOld As Boolean
        Try
            ' The previous Populating value is restored in Finally, so a call made while the form
            ' is already populating leaves it populating afterwards.
            blnPopulatingOld = Me.Populating
            Me.Populating = True

            ' Checked before anything is built, so a failure leaves the form's current order
            ' untouched.
            If pobjUser.DefaultLoadTypeID = 0 Then
                Throw New Exception("Please specify your default load type in your user options.")
            End If

            Dim objLoad As New clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
            ' LoadID 0 marks the load as not yet stored on the server.
            objLoad.LoadID = 0
            Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
            objLoad.AddOrderToLoad(drOrder)
            ' AcceptChanges sets the new order row to Unchanged, so the empty order is the
            ' baseline rather than a pending insert in the dataset.
            objLoad.LoadDataSet.AcceptChanges()
            ' A new order holds no write lock; SaveLoadOrder checks the lock only for orders with
            ' a nonzero mintLoadOrderID.
            mlngWriteLockID = 0

            SetOrderDataRow(drOrder, objLoad)
            ' SaveLoadOrder sends the order to the server only when mbStandalone is True;
            ' otherwise it returns True without a remote save.
            mbStandalone = True
            Me.AddNew = True

            Me.Modify()
            Me.SetScreenCaption()
            Return True

        Catch exp As Exception
            ShowErrorMsg(exp, False)
            Return False
        Finally
            Me.Populating = blnPopulatingOld
            ' Runs on success and on failure, after Populating has been restored.
            UpdateUI()
        End Try
    End Function
    ''' <summary>
    ''' Copies one contact person's name, phone, fax and email into the order row. Value 0, or an ID
    ''' the service does not return, blanks all four fields instead.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)
            Dim dttContactPerson As DataTable
            Dim strContactPersonName As String
            Dim strContactPersonPhone As String
            Dim strContactPersonFax As String
            Dim strContactPersonEmail As String

            Try
                If Value = 0 Then
                    strContactPersonName = ""
                    strContactPersonPhone = ""
                    strContactPersonFax = ""
                    strContactPersonEmail = ""
                Else
                    ' Only the first row of the first returned table is used; any further rows are
                    ' ignored.
                    dttContactPerson = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                    If dttContactPerson.Rows.Count = 0 Then
                        strContactPersonName = ""
                        strContactPersonPhone = ""
                        strContactPersonFax = ""
                        strContactPersonEmail = ""
                    Else
                        strContactPersonName = Nz(dttContactPerson.Rows(0)("ContactPersonName"))
                        strContactPersonPhone = Nz(dttContactPerson.Rows(0)("ContactPersonPhone"))
                        strContactPersonFax = Nz(dttContactPerson.Rows(0)("ContactPersonFax"))
                        strContactPersonEmail = Nz(dttContactPerson.Rows(0)("ContactPersonEmail"))
                    End If
                End If
                ' These are written before DisplayOrderContactPersonInfo, because
                ' AcceptScreenValues later reads name, phone and email back from the controls, not
                ' from this row.
                mobjDRLoadOrder("OrderContactPersonName") = strContactPersonName
                mobjDRLoadOrder("OrderContactPersonPhone") = strContactPersonPhone
                mobjDRLoadOrder("OrderContactPersonFax") = strContactPersonFax
                mobjDRLoadOrder("OrderContactPersonEmail") = strContactPersonEmail
                DisplayOrderContactPersonInfo()
                ' Modified makes the next SaveLoadOrder call run AcceptScreenValues first.
                Me.Modified = True

            Catch exp As Exception
                ShowErrorMsg(exp, False)
            Finally
                ' dttContactPerson is still Nothing when Value was 0 or the lookup threw, hence
                ' the check before Dispose.
                If dttContactPerson Is Nothing = False Then dttContactPerson.Dispose()
                dttContactPerson = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Writes the bill-to fields of the order row directly, without going through the screen
    ''' controls, then calls Modify once after all ten columns are set.
    ''' </summary>
    Public Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, _
                          ByVal strZip As String, ByVal strCountry As String, ByVal strFormattedAddress As String, _
                          ByVal strPhone As String, ByVal strFax As String, ByVal strWATTs As String, _
                          ByVal strAttention As String, ByVal strEmail As String)
        With mobjDRLoadOrder
            .Item("BillToName") = strName
            .Item("BillToStreet") = strStreet
            .Item("BillToCity") = strCity
            .Item("BillToState") = strState
            .Item("BillToZip") = strZip
            .Item("BillToCountry") = strCountry
            .Item("BillToPhone") = strPhone
            .Item("BillToFax") = strFax
            .Item("BillToAttention") = strAttention
            .Item("BillToEmail") = strEmail
            Me.Modify()
        End With
    End Sub

    ''' <summary>
    ''' Asks the server whether this order number is already used for the order contact and reacts
    ''' to the level it returns. Errors are shown, not rethrown, so SaveLoadOrder carries on after a
    ''' failed check.
    ''' </summary>
    Private Sub CheckForDuplicateOrderNumber()
        Try
            Dim strMsgLevel As String

            ' A blank number or no order contact (ID 0) skips the server call and leaves the text
            ' colour as it is.
            If Trim(txtOrderNumber.Text) = "" Or mintOrderContactID = 0 Then Exit Sub

            strMsgLevel = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), ILoadOrders).CheckForDuplicateOrderNumber(pRequestSettings, pobjuser.CompanyID, pobjuser.SubscriberID, mintLoadOrderID, mintOrderContactID, txtOrderNumber.Text, pobjuser.UserName)
            ' "Fatal" blocks the number, "Warning" only colours it red, and any other reply,
            ' including an empty one, resets it to black.
            If strMsgLevel = "Fatal" Then
                MsgBox("This order number exists for this order contact.", , pstrMsgBoxTitle)
                ' Clearing the box is what stops SaveLoadOrder, whose next step exits when the
                ' order number is blank.
                txtOrderNumber.Text = ""
            ElseIf strMsgLevel = "Warning" Then
                txtOrderNumber.ForeColor = Color.Red
            Else
                txtOrderNumber.ForeColor = Color.Black
            End If

        Catch exp As Exception
            ShowErrorMsg(exp, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the contact-person controls from the order row, or blanks them when no row is set;
    ''' the fax column is stored but not shown here.
    ''' </summary>
    Private Sub DisplayOrderContactPersonInfo()
        Try
            If mobjDRLoadOrder Is Nothing Then
                txtOrderContactPersonName.Text = ""
                tfphoOrderContactPersonPhone.Text = ""
                txtOrderContactPersonEmail.Text = ""
            Else
                txtOrderContactPersonName.Text = Nz(mobjDRLoadOrder("OrderContactPersonName"))
                ' The phone is formatted against the pickup country held in the same row.
                tfphoOrderContactPersonPhone.SetValue(Nz(mobjDRLoadOrder("OrderContactPersonPhone")), Nz(mobjDRLoadOrder("PickupRequestedCountry")))
                txtOrderContactPersonEmail.Text = Nz(mobjDRLoadOrder("OrderContactPersonEmail"))
            End If
        Catch exp As Exception
            ShowErrorMsg(exp, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every screen control into the order row, then syncs the item grid into LoadOrderItems
    ''' and rebuilds this order's accessorial rows from the check boxes. Any error is rethrown to
    ''' the caller.
    ''' </summary>
    Private Sub AcceptScreenValues()
        Dim drItem, drLoadItem As DataRow
        Dim intCurrentItemID, intCounter As Integer
        Dim dttItems As DataTable
        Dim intMaxItemRows As Integer
        Dim drLoadOrderAccessorial As DataRow
        Try
            With mobjDRLoadOrder

                ' Import wins over Export if both are checked; with neither checked the order is
                ' domestic ("D").
                If Me.optImport.Checked Then
                    .Item("ImportExportDomestic") = "I"
                ElseIf Me.optExport.Checked Then
                    .Item("ImportExportDomestic") = "E"
                Else
                    .Item("ImportExportDomestic") = "D"
                End If

                .Item("OrderNumber") = Trim(txtOrderNumber.Text)
                .Item("ReferenceNumber") = Trim(txtReferenceNumber.Text)
                .Item("LoadOrderReadyStatus") = cboLoadOrderReadyStatus.Text

                ' With no equipment selected, ID 0 and an empty description are stored rather than
                ' leaving the old values.
                If Me.cboEquipmentType.SelectedItem Is Nothing Then
                    .Item("EquipmentTypeID") = 0
                    .Item("EquipmentTypeDescription") = ""
                Else
                    .Item("EquipmentTypeID") = CType(Me.cboEquipmentType.SelectedItem, ComboItem).ID
                    .Item("EquipmentTypeDescription") = CType(Me.cboEquipmentType.SelectedItem, ComboItem).Value
                End If

                ' Begin and end share one date control for pickup and one for dropoff, so only the
                ' times can differ within a window.
                .Item("PickupRequestedDateTimeBeginInt") = datPickupRequested.IntValue
                .Item("PickupRequestedDateTimeBeginTime") = timPickupRequestedBegin.Value

                .Item("PickupRequestedDateTimeEndInt") = datPickupRequested.IntValue
                .Item("PickupRequestedDateTimeEndTime") = timPickupRequestedEnd.Value

                .Item("DropoffRequestedDateTimeBeginInt") = datDropoffRequested.IntValue
                .Item("DropoffRequestedDateTimeBeginTime") = timDropoffRequestedBegin.Value

                .Item("DropoffRequestedDateTimeEndInt") = datDropoffRequested.IntValue
                .Item("DropoffRequestedDateTimeEndTime") = timDropoffRequestedEnd.Value

                .Item("TotalLength") = tfdecTotalLength.Value
                .Item("Mileage") = tfdecMileage.Value

                .Item("OrderContactID") = mintOrderContactID
                .Item("OrderContactCode") = Trim(txtOrderContactCode.Text)
                .Item("OrderContactName") = txtOrderContactName.Text

                .Item("SpecialInstructions") = Trim(txtSpecialInstructions.Text)
                .Item("ProductChargeAmount") = tfdecProductChargeAmount.Value
                .Item("ProductCostAmount") = tfdecProductCostAmount.Value

                .Item("FreightValue") = Me.tfdecFreightValue.Value
                .Item("FreightAllowance") = Me.tfdecFreightAllowance.Value

                .Item("OrderContactPersonName") = Me.txtOrderContactPersonName.Text.Trim
                .Item("OrderContactPersonPhone") = Me.tfphoOrderContactPersonPhone.Text
                .Item("OrderContactPersonEmail") = Me.txtOrderContactPersonEmail.Text.Trim

                ' 3P is tested first, then COL; anything else is saved as prepaid ("PPD").
                If Me.opt3P.Checked Then
                    .Item("MethodOfPayment") = "3P"
                ElseIf Me.optCOL.Checked Then
                    .Item("MethodOfPayment") = "COL"
                Else
                    .Item("MethodOfPayment") = "PPD"
                End If

            End With

            ' The grid is bound to a DataView; the rows are read from the table underneath it.
            dttItems = CType(Me.dgvItems.DataSource, System.Data.DataView).Table
            intCounter = 0
            ' intCounter counts only rows that are not deleted, so ItemSequence stays 1..n without
            ' gaps; grid rows A, deleted B, C get sequences 1 and 2.
            For Each drItem In dttItems.Rows
                If drItem.RowState <> DataRowState.Deleted Then
                    intCounter += 1
                    ' A missing screen ID becomes 0; Rows.Find looks up the primary key of
                    ' LoadOrderItems, and a key with no match is treated as a new item.
                    intCurrentItemID = Nz(drItem("LoadOrderItemScreenID"), 0)

                    drLoadItem = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Find(intCurrentItemID)
                    Dim blnIsNew As Boolean = (drLoadItem Is Nothing)

                    If drLoadItem Is Nothing Then
                        ' New item rows are tied to this order through its LoadOrderScreenID.
                        drLoadItem = mobjLoad.CreateNewOrderItemRow(mobjDRLoadOrder("LoadOrderScreenID"))
                    End If

                    drLoadItem("ItemSequence") = intCounter
                    drLoadItem("ItemCode") = drItem("ItemCode")
                    drLoadItem("ItemDescription") = drItem("ItemDescription")
                    drLoadItem("FreightClass") = drItem("FreightClass")
                    ' An empty package type is saved as "Pallet".
                    drLoadItem("PackageType") = Nz(drItem("PackageType"), "Pallet")
                    drLoadItem("Pallets") = drItem("Pallets")
                    drLoadItem("Pieces") = drItem("Pieces")
                    drLoadItem("Length") = drItem("Length")
                    drLoadItem("Width") = drItem("Width")
                    drLoadItem("Height") = drItem("Height")
                    drLoadItem("ActualWeight") = drItem("ActualWeight")
                    drLoadItem("DimWeight") = drItem("DimWeight")
                    drLoadItem("Cube") = drItem("Cube")
                    drLoadItem("IsStackable") = drItem("IsStackable")
                    drLoadItem("IsHazMat") = drItem("IsHazMat")
                    ' Only newly created rows are added; rows found by Find are already in the
                    ' table and are updated in place.
                    If blnIsNew Then
                        mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drLoadItem)
                    End If
                End If
            Next

            'now delete the deleted items on the screen
            For Each intCurrentItemID In mcolDeleteLoadOrderItems.Values
                ' IDs with no matching row are skipped, so an item added and removed before saving
                ' causes no error.
                drLoadItem = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Find(intCurrentItemID)
                If drLoadItem Is Nothing = False Then
                    drLoadItem.Delete()
                End If
            Next
            ' Clearing the collection stops a later call from deleting the same rows again.
            mcolDeleteLoadOrderItems.Clear()

            ' Every accessorial row of this order is removed and then rebuilt from the check
            ' boxes, so afterwards the table holds exactly one row per checked box.
            intMaxItemRows = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Count - 1
            If intMaxItemRows >= 0 Then
                ' Runs backwards because Delete on a row still in the Added state removes it from
                ' the collection, shifting the indexes of the rows after it.
                For intCounter = intMaxItemRows To 0 Step -1
                    drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows(intCounter)
                    ' Reading a column of a row already marked Deleted throws, so such rows are
                    ' skipped before LoadOrderScreenID is compared.
                    If drLoadOrderAccessorial.RowState <> DataRowState.Deleted Then
                        If drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID Then
                            drLoadOrderAccessorial.Delete()
                        End If
                    End If
                Next
            End If

            ' Each checked box adds one row carrying only the order's screen ID and its charge
            ' code; other columns keep the table's defaults.
            If chkAPD.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "APD"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkMNC.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "MNC"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkAPT.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "APT"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkLFT.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "LFT"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkLGP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "LGP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkIPU.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "IPU"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkIDL.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "IDL"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkRES.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "RES"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkREP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "REP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkHAZ.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "HAZ"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkCSP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "CSP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkCSD.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "CSD"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkLAP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "LAP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkLAD.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "LAD"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If

            If chkTSP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "TSP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkTSD.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "TSD"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If

            If chkAPP.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "APP"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If
            If chkPSH.Checked Then
                drLoadOrderAccessorial = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                drLoadOrderAccessorial("LoadOrderScreenID") = mintLoadOrderScreenID
                drLoadOrderAccessorial("ChargeCode") = "PSH"
                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderAccessorial)
            End If

            ' Totals are recalculated after item and accessorial rows have changed.
            Me.CalculateTotals(0, 0, 0, 0, 0)
        Catch exp As Exception
            ' The caller gets the exception; SaveLoadOrder's handler shows it and returns False.
            Throw exp
        Finally
            If dttItems Is Nothing = False Then dttItems.Dispose()
            dttItems = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when the number is blank and the user declines a temporary one. Otherwise
    ''' a number of the form MMdd-HHmm is generated from the current time, prefixed with the first
    ''' character of the order contact code if there is one: code "XYZ", month 3, day 7, 14:05 gives
    ''' "X0307-1405".
    ''' </summary>
    Private Function CheckOrderNumber() As Boolean
        If Trim(txtOrderNumber.Text) = "" Then
            If MsgBox("An order number must be specified." & ControlChars.CrLf & _
                "If you do not have one, would you like the system to create a temporary one for you?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                If Nz(mobjDRLoadOrder("OrderContactCode")) = "" Then
                    txtOrderNumber.Text = Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c)
                Else
                    txtOrderNumber.Text = Nz(mobjDRLoadOrder("OrderContactCode")).Substring(0, 1) & Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c)
                End If
                ' Stored in the row as well as the box, so the row holds it without another
                ' AcceptScreenValues pass.
                mobjDRLoadOrder("OrderNumber") = txtOrderNumber.Text
            Else
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when the order is saved, or when the form is not standalone and nothing is
    ''' sent. It returns False when validation fails, the order number ends up blank, or any step
    ''' throws; errors are shown to the user.
    ''' </summary>
    Public Function SaveLoadOrder() As Boolean
        Dim lngItemsDeletedArray() As Integer
        Dim objSystemUtilities As ISystemUtilities
        Try
            ' Controls are copied into the row only when something changed; an exception here
            ' skips all later steps.
            If Me.Modified Then
                Me.AcceptScreenValues()
            End If
            ' Exit Function leaves the default Boolean, so a failed validation returns False.
            If ValidateLoadOrder() = False Then Exit Function

            CheckForDuplicateOrderNumber()
            ' Blank here either because it was already blank or because
            ' CheckForDuplicateOrderNumber cleared it on a "Fatal" reply.
            If Trim(txtOrderNumber.Text) = "" Then Exit Function

            If mbStandalone Then
                Dim intLoadOrderID As Integer
                Dim intHoursDiff As Integer

                ' Only an existing order must hold a lock, and that lock is renewed before the
                ' save.
                If mintLoadOrderID <> 0 Then

                    If mlngWriteLockID = 0 Then
                        Throw New Exception("No write lock specified on order.")
                    End If

                    objSystemUtilities = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
                    ' A False renewal and an exception from the service both end up as one message
                    ' prefixed with the reason the save failed.
                    Try
                        If objSystemUtilities.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) = False Then
                            Throw New Exception("Renew write lock failed.")
                        End If
                    Catch ex As Exception
                        Throw New Exception("Unfortunately your changes could not be saved for the following reason:" & vbCrLf & ex.Message)
                    End Try
                End If

                ' Prepares mobjLoad's dataset before it is sent: deleted records are gathered and
                ' the load totals are synced.
                mobjLoad.GetDeletedRecords()
                mobjLoad.SyncLoadTotals(False)

                'now save the load order

                intHoursDiff = clsDataFunctions.GetUTCOffset(DateInterval.Hour)
                ' Orders created on this screen are stamped as manual entries; existing orders
                ' keep their recorded source.
                If Me.AddNew Then
                    With mobjDRLoadOrder
                        .Item("OrderSourceTypeID") = OrderSourceTypeID.SystemIntegration
                        .Item("OrderSourceDescription") = "Manual entry"
                    End With
                End If

                Dim objLoadOrder As ILoadOrders = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), ILoadOrders)
                ' The deleted item IDs are sent alongside the dataset so the server can remove
                ' those items.
                lngItemsDeletedArray = mobjLoad.GetLoadOrderItemsDeleteArray()
                ' The server returns the order's ID, which for a new order is the first nonzero ID
                ' it has.
                intLoadOrderID = objLoadOrder.SaveLoadOrder(pRequestSettings, pobjUser.CompanyID, mobjLoad.SubscriberID, mintLoadOrderScreenID, mobjLoad.LoadDataSet, lngItemsDeletedArray, pobjUser.UserName)
                mobjDRLoadOrder("LoadOrderID") = intLoadOrderID

                ' mintLoadOrderID still holds the value from before the save, so only an order
                ' that existed beforehand, and therefore holds a lock, releases it.
                If mintLoadOrderID <> 0 Then
                    objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                    mlngWriteLockID = 0
                End If

                ' Reloads the form from the saved order ID.
                Me.SetLoadOrder(mobjDRLoadOrder("LoadOrderID"), False)
            End If

            Return True
        Catch exp As Exception
            ShowErrorMsg(exp, False)
            Return False
        Finally
            objSystemUtilities = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the Cancel link's click handler, passing its first link, so cancelling from code
    ''' behaves like clicking Cancel.
    ''' </summary>
    Public Sub CancelLoadOrder()
        Me.lnkCancel_LinkClicked(Me.lnkCancel, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkCancel.Links(0)))
    End Sub

    ''' <summary>
    ''' Asks for confirmation, checks and renews the write lock, then asks the server to delete the
    ''' order. The form closes only when the server reports success and the lock has been released.
    ''' </summary>
    Public Sub DeleteLoadOrder()
        Dim blnOrderDeleted As Boolean
        Dim objSystemUtilities As ISystemUtilities
        Try
            blnOrderDeleted = False
            ' Exit Sub still runs the Finally block, so answering No refreshes the UI without
            ' closing the form.
            If MsgBox("Are you sure you want to delete this order?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = vbNo Then
                Exit Sub
            End If

            objSystemUtilities = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
            Try
                ' Without a lock the order cannot be deleted; this and a failed renewal are
                ' rethrown with a message explaining why the delete failed.
                If mlngWriteLockID = 0 Then
                    Throw New Exception("No write lock specified on order.")
                End If

                If objSystemUtilities.RenewWriteLock(pRequestSettings, "Load Order", mobjDRLoadOrder("LoadOrderID"), mlngWriteLockID) = False Then
                    Throw New Exception("Renew write lock failed.")
                End If
            Catch ex As Exception
                Throw New Exception("This order could not be deleted because of the following reason:" & vbCrLf & ex.Message)
            End Try

            ' The lock is released only when the server returns True; a False result keeps the
            ' form open with its lock ID unchanged.
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), ILoadOrders).DeleteLoadOrder(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRLoadOrder("LoadOrderID"), pobjUser.UserName) Then
                objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                mlngWriteLockID = 0
                blnOrderDeleted = True
            End If
        Catch exp As Exception
            ShowErrorMsg(exp, False)
        Finally
            objSystemUtilities = Nothing
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Modified is cleared before Close; after any failure the form stays open and UpdateUI
            ' refreshes it.
            If blnOrderDeleted Then
                Me.Modified = False
                Me.Close()
            Else
                UpdateUI()
            End If
        End Try
    End Sub
#End Region
End Class
