' A wizard page that edits one order of a load, plus that order's first item and the load's first
' pickup and dropoff stop rows. All of these are rows in the load's LoadDataSet. SetLoadObject
' must run first: it finds or creates those rows, links the order to both stops, fills the combo
' boxes and calls RefreshScreen to copy row values into the controls. SaveValues writes the
' controls back to the same rows, and Valid checks the contact and the order number before the
' wizard moves on. Contact changes go through txtOrderContactCode_Leave or the ContactID setter
' into OrderContactID, which keeps the cached contact fields in step with the order row.
Option Compare Text

Public Class ctlNewLoadWizard_Order

    ''' <summary>
    ''' The load whose LoadDataSet holds every row this page reads and writes; it is assigned in
    ''' SetLoadObject.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad

    ''' <summary>
    ''' References into the load's tables, so assigning through them changes the dataset directly.
    ''' The item row is the first child item of the order.
    ''' </summary>
    Private mobjDROrder As DataRow
    Private mobjDROrderItem As DataRow
    Private mobjDRPickup As DataRow
    Private mobjDRDropoff As DataRow

    ''' <summary>
    ''' The contact last accepted for the order. Leave compares typed text with this code to skip a
    ''' lookup, and SaveValues writes this ID back to the order row.
    ''' </summary>
    Private mintOrderContactID As Integer
    Private mstrOrderContactCode As String
    ''' <summary>
    ''' Set when a typed contact code is not found. It is cleared at the start of each Leave and
    ''' after a successful OrderContactID set, and Valid fails while it is True.
    ''' </summary>
    Private mbContactCodeError As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Returns False after the first failed check, showing a message box where the check has one.
    ''' Returns True only when the order has a nonzero contact, an order number and no unresolved
    ''' contact code.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get
            ' In case we are in the contact code field, make sure
            'the ContactID for the order gets set.
            If Me.ActiveControl Is Me.txtOrderContactCode Then
                ' If focus is still in the code box, Leave may not have run yet. Calling its
                ' handler here resolves the typed code before the order row is checked.
                Call Me.txtOrderContactCode_Leave(New Object, New System.EventArgs)
            End If

            ' A null contact ID and a zero contact ID both fail, because Nz maps the null to 0.
            If Nz(mobjDROrder.Item("OrderContactID"), 0) = 0 Then
                MsgBox("An order contact is required.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                Return False
            End If

            ' Runs after the contact check because the temporary number it can build uses the
            ' order's contact code.
            If CheckOrderNumber() = False Then
                Return False
            End If

            If mbContactCodeError Then
                Return False
            End If

            ' If we got this far, everything validated.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Acts only when the order-number box is blank after trimming. If the user answers Yes, it
    ''' builds a number of the form MMDD-HHMM. For example, at 15:07 on 5 March it gives
    ''' "0305-1507", or "X0305-1507" when the order's contact code starts with X. If the user
    ''' answers No, it returns False.
    ''' </summary>
    Private Function CheckOrderNumber() As Boolean

        If Trim(txtOrderNumber.Text) = "" Then
            If MsgBox("An order number must be specified." & _
                        vbCrLf & "If you do not have one, would you like the system to create a temporary one for you?", _
                        MsgBoxStyle.YesNo, _
                        pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                ' Reads the contact code from the order row, not from the text box.
                If Nz(mobjDROrder.Item("OrderContactCode")) = "" Then
                    txtOrderNumber.Text = Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & _
                        Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c)
                Else
                    txtOrderNumber.Text = Nz(mobjDROrder.Item("OrderContactCode")).Substring(0, 1) & Now.Month.ToString.PadLeft(2, "0"c) & Now.Day.ToString.PadLeft(2, "0"c) & "-" & _
                        Now.Hour.ToString.PadLeft(2, "0"c) & Now.Minute.ToString.PadLeft(2, "0"c)
                End If

                ' The generated number is stored on the order row as well as shown in the box.
                mobjDROrder.Item("OrderNumber") = txtOrderNumber.Text
            Else
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Must be called before any other member, because every other member uses the row references
    ''' it sets. An exception in it is rethrown to the caller.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)

        Dim dt As System.Data.DataTable
        Dim dr As DataRow
        Dim frm As frmLoad

        Try
            Dim objContacts As BridaLin.IContacts
            ' The contact service is used below both for the parent contact of a new order and for
            ' the default commodity of a new item.
            objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

            mobjLoad = objLoad

            ' Get a reference to the order's pickup.
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                ' Takes the first stop flagged P. Option Compare Text makes this comparison
                ' case-insensitive, so "p" matches too.
                If dr.Item("PickupOrDropoff") = "P" Then    ' Doesn't necessarily mean it's the first stop.
                    mobjDRPickup = dr
                    Exit For
                End If
            Next
            ' A load without a pickup stop, or without a dropoff stop, raises an exception here,
            ' before any order row is created.
            If mobjDRPickup Is Nothing Then
                Throw New Exception("Unable to find pickup in underlying data table.")
            End If

            ' Get a reference to the order's dropoff.
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If dr.Item("PickupOrDropoff") = "D" Then
                    mobjDRDropoff = dr
                    Exit For
                End If
            Next
            If mobjDRDropoff Is Nothing Then
                Throw New Exception("Unable to find dropoff in underlying data table.")
            End If


            ' Get a reference to the order.
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
                ' Only the first LoadOrders row is used; this page edits a single order.
                mobjDROrder = dr
                Exit For
            Next
            If mobjDROrder Is Nothing Then
                frm = CType(Me.WizardForm, frmNewLoadWizard).LoadForm
                mobjDROrder = frm.CreateNewOrderRow(0, "", "")
                ' The payment method chooses the default contact. "3P" leaves it empty, so Valid
                ' will demand one. "COL" copies the dropoff's contact, and any other value copies
                ' the pickup's contact.
                Select Case CType(Me.WizardForm, frmNewLoadWizard).MethodOfPayment
                    Case "3P"
                        'Do nothing.
                    Case "COL"
                        mobjDROrder.Item("OrderContactID") = mobjDRDropoff.Item("StopContactID")
                        mobjDROrder.Item("OrderContactCode") = mobjDRDropoff.Item("StopContactCode")
                        mobjDROrder.Item("OrderContactName") = mobjDRDropoff.Item("StopContactName")
                    Case Else
                        mobjDROrder.Item("OrderContactID") = mobjDRPickup.Item("StopContactID")
                        mobjDROrder.Item("OrderContactCode") = mobjDRPickup.Item("StopContactCode")
                        mobjDROrder.Item("OrderContactName") = mobjDRPickup.Item("StopContactName")
                End Select

                ' The parent contact is looked up only when a nonzero contact was defaulted above.
                If Nz(mobjDROrder.Item("OrderContactID"), 0) <> 0 Then
                    Dim dtContact As System.Data.DataTable
                    dtContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDROrder.Item("OrderContactID"), False).Tables(0)
                    If dtContact.Rows.Count > 0 Then
                        With dtContact.Rows(0)
                            mobjDROrder.Item("ParentOrderContactID") = Nz(.Item("ParentContactID"))
                        End With
                    End If
                End If

                ' Only a newly created row is added; an existing order row is already in the
                ' table.
                mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Add(mobjDROrder)
            End If

            ' Copy associated pickup/dropoff fields to the order.
            mobjDROrder.Item("PickupRequestedName") = mobjDRPickup.Item("StopName")
            mobjDROrder.Item("PickupRequestedStreet") = mobjDRPickup.Item("StopStreet")
            mobjDROrder.Item("PickupRequestedCity") = mobjDRPickup.Item("StopCity")
            mobjDROrder.Item("PickupRequestedState") = mobjDRPickup.Item("StopState")
            mobjDROrder.Item("PickupRequestedZip") = mobjDRPickup.Item("StopZip")
            mobjDROrder.Item("PickupRequestedCountry") = mobjDRPickup.Item("StopCountry")
            mobjDROrder.Item("DropoffRequestedName") = mobjDRDropoff.Item("StopName")
            mobjDROrder.Item("DropoffRequestedStreet") = mobjDRDropoff.Item("StopStreet")
            mobjDROrder.Item("DropoffRequestedCity") = mobjDRDropoff.Item("StopCity")
            mobjDROrder.Item("DropoffRequestedState") = mobjDRDropoff.Item("StopState")
            mobjDROrder.Item("DropoffRequestedZip") = mobjDRDropoff.Item("StopZip")
            mobjDROrder.Item("DropoffRequestedCountry") = mobjDRDropoff.Item("StopCountry")

            ' Get the first item associated with this order (if any).
            For Each dr In mobjDROrder.GetChildRows("LoadOrdersToLoadOrderItems")
                mobjDROrderItem = dr
                Exit For
            Next
            If mobjDROrderItem Is Nothing Then  ' Don't have an item associated yet.
                ' Create one.
                frm = CType(Me.WizardForm, frmNewLoadWizard).LoadForm
                mobjDROrderItem = frm.CreateNewOrderItemRow(mobjDROrder.Item("LoadOrderScreenID"))
                ' Counts every item in the table, not just this order's, before the add. With 2
                ' items already present, the new item gets sequence 3.
                mobjDROrderItem.Item("ItemSequence") = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Count + 1
                mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(mobjDROrderItem)

                ' Set default item values as appropriate.
                If Nz(mobjDRPickup.Item("StopContactID"), 0) > 0 Then
                    Dim dtContact As System.Data.DataTable
                    dtContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRPickup.Item("StopContactID"), False).Tables(0)
                    If dtContact.Rows.Count = 1 Then
                        With dtContact.Rows(0)
                            mobjDROrderItem.Item("ItemDescription") = Nz(.Item("DefaultCommodity"))
                        End With
                    End If
                End If

            End If

            Dim drStopOrder As DataRow

            drStopOrder = Nothing
            ' Do we have an existing stop-order in the pickup?
            For Each dr In mobjDRPickup.GetChildRows("LoadStopsToLoadStopOrders")
                If dr.Item("LoadOrderScreenID") = mobjDROrder.Item("LoadOrderScreenID") Then
                    drStopOrder = dr
                    Exit For
                End If
            Next

            ' If not, create one.
            If drStopOrder Is Nothing Then
                'Create new stop-order row.
                frm = CType(Me.WizardForm, frmNewLoadWizard).LoadForm
                ' The row is created and added through the load form rather than added to the
                ' table directly.
                drStopOrder = frm.CreateNewStopOrderRow(mobjDRPickup.Item("LoadStopScreenID"), mobjDROrder.Item("LoadOrderScreenID"))
                frm.AddLoadStopOrder(drStopOrder, Nothing)
            End If

            ' Reset so that a match found under the pickup is not mistaken for one under the
            ' dropoff.
            drStopOrder = Nothing
            ' Do we have an existing stop-order in the dropoff?
            For Each dr In mobjDRDropoff.GetChildRows("LoadStopsToLoadStopOrders")
                If dr.Item("LoadOrderScreenID") = mobjDROrder.Item("LoadOrderScreenID") Then
                    drStopOrder = dr
                    Exit For
                End If
            Next

            ' If not, create one.
            If drStopOrder Is Nothing Then
                'Create new stop-order row.
                frm = CType(Me.WizardForm, frmNewLoadWizard).LoadForm
                drStopOrder = frm.CreateNewStopOrderRow(mobjDRDropoff.Item("LoadStopScreenID"), mobjDROrder.Item("LoadOrderScreenID"))
                frm.AddLoadStopOrder(drStopOrder, Nothing)
            End If

            ' Populate Equip Types combo box.
            dt = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

            With Me.cboEquipmentType
                .Items.Clear()
                For Each dr In dt.Rows
                    .Items.Add(New basStringUtils.ComboItem(dr.Item("EquipmentTypeDescription"), dr.Item("EquipmentTypeID")))
                Next dr
                If .Items.Count = 0 Then
                    ' An empty equipment list aborts the setup before RefreshScreen runs.
                    Throw New Exception("You must set up at least one equipment type before you can create or edit orders.")
                End If
            End With

            ' Populate freight class combo box.
            basMain.PopulateFreightClassCombo(Me.cboFreightClass)

            ' Decimal places shown by the numeric boxes: two for allowance and length, one for
            ' mileage.
            Me.tfdecFreightAllowance.NumberOfDecimals = 2
            Me.tfdecMileage.NumberOfDecimals = 1
            Me.tfdecTotalLength.NumberOfDecimals = 2

            ' Display/refresh order data on screen.
            RefreshScreen()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies the order and item rows into the controls. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub RefreshScreen()

        Dim cboItemT As basStringUtils.ComboItem
        Dim blnFound As Boolean

        Try
            With mobjDROrder
                txtOrderNumber.Text = Nz(.Item("OrderNumber"))
                txtReferenceNumber.Text = Nz(.Item("ReferenceNumber"))

                ' Item info.

                For Each cboItemT In cboEquipmentType.Items
                    ' A null equipment type counts as 0. If no item's ID matches, the combo keeps
                    ' its previous selection.
                    If cboItemT.ID = Nz(.Item("EquipmentTypeID"), 0) Then
                        cboEquipmentType.SelectedItem = cboItemT
                        Exit For    ' FOUND ONE.  EXIT FOR.
                    End If
                Next

                'Costs tab.
                tfdecFreightAllowance.Value = Nz(.Item("FreightAllowance"), 0)
                tfdecTotalLength.Value = Nz(.Item("TotalLength"), 0)
                tfdecMileage.Value = Nz(.Item("Mileage"), 0)

                ' Pickup/dropoff tab.
                ' Pickup.

                datPickupRequested.IntValue = .Item("PickupRequestedDateTimeBeginInt")
                timPickupRequestedBegin.Value = Nz(.Item("PickupRequestedDateTimeBeginTime"))
                timPickupRequestedEnd.Value = Nz(.Item("PickupRequestedDateTimeEndTime"))

                ' Dropoff.

                datDropoffRequested.IntValue = .Item("DropoffRequestedDateTimeBeginInt")
                timDropoffRequestedBegin.Value = Nz(.Item("DropoffRequestedDateTimeBeginTime"))
                timDropoffRequestedEnd.Value = Nz(.Item("DropoffRequestedDateTimeEndTime"))

                ' Caches the contact that Leave compares against and SaveValues writes back.
                mintOrderContactID = Nz(.Item("OrderContactID"), 0)
                mstrOrderContactCode = Nz(.Item("OrderContactCode"))
                Call DisplayOrderContactInfo()

                ' Special instructions.
                txtSpecialInstructions.Text = Nz(.Item("SpecialInstructions"))

            End With

            With mobjDROrderItem
                txtItemDescription.Text = Nz(.Item("ItemDescription"))
                tfdecPieces.Value = Nz(.Item("Pieces"), 0)
                tfdecPallets.Value = Nz(.Item("Pallets"), 0)
                tfdecActualWeight.Value = Nz(.Item("ActualWeight"), 0)

                ' Freight classes are compared as decimals, so "55" and "55.0" match. Items with
                ' an empty value are skipped because they cannot convert. When nothing matches,
                ' including a null class treated as 0, the first item is selected.
                blnFound = False
                For Each cboItemT In cboFreightClass.Items
                    If cboItemT.Value <> "" Then
                        If CDec(cboItemT.Value) = CDec(Nz(.Item("FreightClass"), 0)) Then
                            cboFreightClass.SelectedItem = cboItemT
                            blnFound = True
                            Exit For    ' FOUND ONE.  EXIT FOR.
                        End If
                    End If
                Next
                If blnFound = False Then
                    cboFreightClass.SelectedIndex = 0
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Shows the cached code but takes the name from the order row. After a failed lookup, the box
    ''' therefore returns to the last accepted code.
    ''' </summary>
    Private Sub DisplayOrderContactInfo()

        Try
            txtOrderContactCode.Text = mstrOrderContactCode
            txtOrderContactName.Text = Nz(mobjDROrder.Item("OrderContactName"))


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Copies control values into the load, order, item and both stop rows. Exceptions are rethrown
    ''' to the caller.
    ''' </summary>
    Public Sub SaveValues()
        ' Should be called when the user navigates forward to the control.
        ' Saves data entry back to our stored order object.

        Try
            ' The special instructions go to the load's Comments as well as to the order's
            ' SpecialInstructions.
            mobjLoad.LoadDataRow.Item("Comments") = Trim(txtSpecialInstructions.Text)

            With mobjDROrder

                .Item("OrderNumber") = Trim(txtOrderNumber.Text)
                .Item("ReferenceNumber") = Trim(txtReferenceNumber.Text)
                ' With no equipment selected, the order gets ID 0 and an empty description; the
                ' stops below get ID 0.
                If cboEquipmentType.SelectedItem Is Nothing Then
                    .Item("EquipmentTypeID") = 0
                    .Item("EquipmentTypeDescription") = ""
                Else
                    .Item("EquipmentTypeID") = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
                    .Item("EquipmentTypeDescription") = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value
                End If
                .Item("PickupRequestedDateTimeBeginInt") = datPickupRequested.IntValue
                .Item("PickupRequestedDateTimeBeginTime") = timPickupRequestedBegin.Value
                .Item("PickupRequestedDateTimeEndTime") = timPickupRequestedEnd.Value
                .Item("DropoffRequestedDateTimeBeginInt") = datDropoffRequested.IntValue
                .Item("DropoffRequestedDateTimeBeginTime") = timDropoffRequestedBegin.Value
                .Item("DropoffRequestedDateTimeEndTime") = timDropoffRequestedEnd.Value

                .Item("TotalLength") = 0

                .Item("FreightAllowance") = Me.tfdecFreightAllowance.Value
                .Item("TotalLength") = Me.tfdecTotalLength.Value
                .Item("Mileage") = Me.tfdecMileage.Value

                ' The ID comes from the cache that OrderContactID maintains, while the code comes
                ' from the text box as typed and trimmed.
                .Item("OrderContactID") = mintOrderContactID
                .Item("OrderContactCode") = Trim(txtOrderContactCode.Text)
                .Item("OrderContactName") = txtOrderContactName.Text

                .Item("SpecialInstructions") = Trim(txtSpecialInstructions.Text)

            End With

            With mobjDROrderItem
                .Item("ItemDescription") = txtItemDescription.Text
                .Item("Pieces") = tfdecPieces.Value
                .Item("Pallets") = tfdecPallets.Value
                .Item("ActualWeight") = tfdecActualWeight.Value
                ' A blank freight class saves as 0. Any other text is converted with CDec, so text
                ' that is not numeric raises an exception.
                If cboFreightClass.Text = "" Then
                    .Item("FreightClass") = 0
                Else
                    .Item("FreightClass") = CDec(cboFreightClass.Text)
                End If
            End With

            ' Both stops get the same requested times and equipment type as the order, keeping the
            ' stop rows in line with it.
            With mobjDRPickup
                .Item("PickupOrDropoffDateTimeBeginInt") = datPickupRequested.IntValue
                .Item("PickupOrDropoffDateTimeBeginTime") = timPickupRequestedBegin.Value
                .Item("PickupOrDropoffDateTimeEndTime") = timPickupRequestedEnd.Value
                If cboEquipmentType.SelectedItem Is Nothing Then
                    .Item("EquipmentTypeID") = 0
                Else
                    .Item("EquipmentTypeID") = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
                End If
            End With

            With mobjDRDropoff
                .Item("PickupOrDropoffDateTimeBeginInt") = datDropoffRequested.IntValue
                .Item("PickupOrDropoffDateTimeBeginTime") = timDropoffRequestedBegin.Value
                .Item("PickupOrDropoffDateTimeEndTime") = timDropoffRequestedEnd.Value
                If cboEquipmentType.SelectedItem Is Nothing Then
                    .Item("EquipmentTypeID") = 0
                Else
                    .Item("EquipmentTypeID") = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search as a modal dialog, reusing an existing instance when one is found.
    ''' Errors are shown to the user, not raised.
    ''' </summary>
    Private Sub lnkGetOrderContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContactCode.LinkClicked
        Dim frm As frmContactSearch

        Try
            frm = CType(basFormUtilities.Forms.Find("frmContactSearch"), frmContactSearch)
            If frm Is Nothing Then
                frm = New frmContactSearch
            End If
            ' A form that is an MDI child or visible cannot be shown with ShowDialog, so it is
            ' hidden and the parent is cleared first.
            frm.Hide()
            frm.MdiParent = Nothing
            ' Passes the wizard as the return form, restricts the search to the BillTo contact
            ' type and prefills it with the current code.
            frm.ReturnForm = Me.WizardForm
            frm.ContactType = "BillTo"
            frm.ContactCode = txtOrderContactCode.Text
            frm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Same as setting OrderContactID.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Me.OrderContactID = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns early when the value equals the cached ID, so no load-form call and no freight-class
    ''' reset happen. Otherwise the load form applies the ID to this order, keyed by
    ''' LoadOrderScreenID. A non-empty returned string is shown as an error, and the cache and the
    ''' flag stay unchanged.
    ''' </summary>
    Public WriteOnly Property OrderContactID() As Integer
        Set(ByVal Value As Integer)
            Dim strError As String
            Dim decClassLD As Decimal
            Dim freightClass As basStringUtils.ComboItem

            Try
                If mintOrderContactID = Value Then
                    Exit Property
                End If

                strError = CType(Me.WizardForm, frmNewLoadWizard).LoadForm.SetOrderContactID(mobjDROrder.Item("LoadOrderScreenID"), Value)
                If strError <> "" Then
                    Throw New Exception(strError)
                End If

                ' The error flag is cleared only after the load form has accepted the contact.
                mbContactCodeError = False

                ' ID and code are read back from the order row, so the cache reflects what the
                ' load form stored there.
                mintOrderContactID = mobjDROrder.Item("OrderContactID")
                mstrOrderContactCode = mobjDROrder.Item("OrderContactCode")
                Call DisplayOrderContactInfo()

                If mintOrderContactID <> 0 Then
                    ' When the contact is nonzero, the freight class combo resets to the item
                    ' table's column default. If no item equals that default, the selection stays
                    ' as it was.
                    decClassLD = Nz(Me.mobjLoad.LoadDataSet.Tables("LoadOrderItems").Columns("FreightClass").DefaultValue, 0)
                    For Each freightClass In cboFreightClass.Items
                        If freightClass.Value <> "" Then
                            If CDec(freightClass.Value) = decClassLD Then
                                cboFreightClass.SelectedItem = freightClass
                                Exit For    ' FOUND ONE.  EXIT FOR.
                            End If
                        End If
                    Next
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Passes the load's measurement system and the pickup and dropoff zip codes to the wizard's
    ''' mileage calculation.
    ''' </summary>
    Private Sub lnkDistance_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDistance.LinkClicked
        CType(Me.WizardForm, frmNewLoadWizard).CalculateMileage(Nz(mobjLoad.LoadDataRow.Item("SystemOfMeasurement")), Nz(mobjDRPickup.Item("StopZip")), Nz(mobjDRDropoff.Item("StopZip")))

    End Sub

    ''' <summary>
    ''' Only updates the box; the order row receives the mileage on the next SaveValues.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            tfdecMileage.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Three cases: a blank code clears the contact to 0, a code equal to the cached one needs no
    ''' lookup, and any other code is searched for.
    ''' </summary>
    Private Sub txtOrderContactCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.Leave
        Dim dt As DataTable = Nothing

        Try

            mbContactCodeError = False
            If Trim(txtOrderContactCode.Text) = "" Then
                Me.OrderContactID = 0
            ElseIf Trim(txtOrderContactCode.Text).ToUpper = mstrOrderContactCode.ToUpper Then
                ' A case-only difference keeps the current contact and restores the stored
                ' spelling of the code.
                txtOrderContactCode.Text = mstrOrderContactCode
            Else
                ' Check for contact code entry.

                ' Try to find the contact code in the system.
                Dim objContacts As BridaLin.IContacts
                objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' The code lookup passes SearchContextSubscriberID, whereas the ID lookups in
                ' SetLoadObject pass SubscriberID.
                dt = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtOrderContactCode.Text)).Tables(0)
                If dt.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

                    ' Reverts the boxes to the last accepted contact. The flag then makes Valid
                    ' fail until a good code is entered.
                    DisplayOrderContactInfo()   ' Clean up the display.
                    mbContactCodeError = True

                Else
                    ' The first matching row's ContactID goes through the setter, which also
                    ' clears the error flag.
                    Me.OrderContactID = dt.Rows(0).Item("ContactID")

                End If
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The lookup table is disposed whether or not the lookup succeeded.
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
        End Try
    End Sub

End Class
