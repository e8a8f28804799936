' Shows an order-shipping record fetched through a system-integration service, lets the user match
' its shipper, consignee and bill-to parties to contacts, and copies the order into the dataset of
' a load screen. Setting OrderShippingID loads the record, fills the address and date boxes, and
' builds an in-memory Items table bound to grdItems, which later steps read back. The
' mstrContactType field is shared state: link, Leave and rating handlers set it just before
' calling FindContact, AddNewContact or the ContactID setter, and those branch on it to pick which
' party's fields to update. The Ok and Cancel links lead to MoveOrderShippingToLoad, which targets
' ReturnForm when it is a frmLoad, or else a new or already open frmLoad.
Option Compare Text
Option Explicit On 

Imports System.ComponentModel
Imports BridaLin
Imports System.Runtime.Remoting

''' <summary>
''' How the Ok and Cancel links behave depends on whether ReturnForm is set. UpdateUI relabels them
''' whenever ReturnForm changes.
''' </summary>
Public Class frmLoadOrderDownload

    ''' <summary>
    ''' Assigning it through OrderShippingID reloads the whole form. MoveOrderShippingToLoad also
    ''' stamps it onto the new LoadOrders row.
    ''' </summary>
    Private mintOrderShippingID As Integer
    ''' <summary>
    ''' Holds one of "Shipper", "Consignee", "BillTo", "Agent" or "Customer Agent". It must be
    ''' assigned before each ContactID, FindContact or AddNewContact call, because those decide
    ''' which party to touch from its current value. Any other value makes them update nothing.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' First row of the downloaded OrderShipping table. The reference is still read after
    ''' OpenOrderShipping disposes its DataSet: by the load transfer, by rating and by
    ''' SetRatingInformation, which overwrites its QuotedCarrierRate.
    ''' </summary>
    Private mobjDROrderShipping As DataRow
    ''' <summary>
    ''' Line items from the same download. They are copied into the grid's Items table, and this
    ''' table is disposed in OnClosed.
    ''' </summary>
    Private mobjDTOrderShippingLineItems As DataTable
    ''' <summary>
    ''' Resolved contact IDs for the three parties. 0 means unresolved. They feed the stop and
    ''' invoice rows and the checks in RateOrderDownload.
    ''' </summary>
    Private mintShipperContactID As Integer
    Private mintConsigneeContactID As Integer
    Private mintBillToContactID As Integer
    Private mintRateProfileID As Integer
    ''' <summary>
    ''' Agent picked through carrier rating. A value above 0 makes MoveOrderShippingToLoad add a
    ''' Cost invoice carrying these ID, name and code values.
    ''' </summary>
    Private mintAgentContactID As Integer
    Private mstrAgentContactName As String
    Private mstrAgentContactCode As String
    ''' <summary>
    ''' Only assigned through the public LoadID property. lnkCancel reads it after frmLoadSearch
    ''' returns OK and uses it as the load to add to.
    ''' </summary>
    Private mintLoadID As Integer
    ''' <summary>
    ''' Total from carrier rating. It becomes the ChargeAmount and UnitCharge of the agent Cost
    ''' invoice.
    ''' </summary>
    Private mdecCarrierRate As Decimal
    ''' <summary>
    ''' "Carrier" or "Customer", set by the two rating links. It decides which fields
    ''' SetRatingInformation fills.
    ''' </summary>
    Private mstrRatingContext As String
    ''' <summary>
    ''' Requested pickup start as an integer date plus a time string. When the record's "From" value
    ''' is empty, the "To" value is stored here instead. Both are copied into the load order and
    ''' pickup stop rows.
    ''' </summary>
    Private mintPickupRequested As Integer
    Private mstrPickupRequestedTime As String
    ''' <summary>
    ''' Delivery counterpart of the pickup pair. It is filled the same way and feeds the order's
    ''' dropoff fields and the dropoff stop.
    ''' </summary>
    Private mintDeliveryRequested As Integer
    Private mstrDeliveryRequestedTime As String
    ''' <summary>
    ''' RateOrderDownload compares cboRateToUse.Text with it, and a match is the one choice that
    ''' skips the contact checks.
    ''' </summary>
    Private mstrMyRatesText As String

    ''' <summary>
    ''' InitializeComponent must run first, because InitializeForm configures grdItems and
    ''' cboRateToUse, which it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initialize the form
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Resets the party and agent state, defines the grid's column layout and fills the rate
    ''' combobox. The Finally block still clears Modified, refreshes the UI and restores the cursor
    ''' if any step throws.
    ''' </summary>
    Private Sub InitializeForm()
        Dim tsItems As New DataGridTableStyle
        Try

            'Initialize the form
            TFInitializeForm()
            ' The Finally block restores the wait cursor.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'Initialize locals
            mstrContactType = ""
            ' Zero IDs mean no contact is resolved yet, so rating refuses to run for the selected
            ' party until one is found.
            mintShipperContactID = 0
            mintConsigneeContactID = 0
            mintBillToContactID = 0
            mintRateProfileID = 0
            mintAgentContactID = 0
            mdecCarrierRate = 0
            mstrAgentContactName = ""
            mstrAgentContactCode = ""

            'Setup Load Stop Information Grid
            tsItems.MappingName = "Items"
            Dim csDescription As New DataGridTextBoxColumn
            csDescription.MappingName = "Description"
            csDescription.HeaderText = "Desc"
            tsItems.GridColumnStyles.Add(csDescription)
            Dim csLength As New DataGridTextBoxColumn
            csLength.MappingName = "Length"
            csLength.HeaderText = "Length"
            tsItems.GridColumnStyles.Add(csLength)
            Dim csWidth As New DataGridTextBoxColumn
            csWidth.MappingName = "Width"
            csWidth.HeaderText = "Width"
            tsItems.GridColumnStyles.Add(csWidth)
            Dim csHeight As New DataGridTextBoxColumn
            csHeight.MappingName = "Height"
            csHeight.HeaderText = "Height"
            tsItems.GridColumnStyles.Add(csHeight)
            Dim csWeight As New DataGridTextBoxColumn
            csWeight.MappingName = "Weight"
            csWeight.HeaderText = "Weight"
            tsItems.GridColumnStyles.Add(csWeight)
            Dim csFreightClass As New DataGridTextBoxColumn
            csFreightClass.MappingName = "FreightClass"
            csFreightClass.HeaderText = "Class"
            tsItems.GridColumnStyles.Add(csFreightClass)
            Dim csPallets As New DataGridTextBoxColumn
            csPallets.MappingName = "Pallets"
            csPallets.HeaderText = "Pallets"
            tsItems.GridColumnStyles.Add(csPallets)
            Dim csPieces As New DataGridTextBoxColumn
            csPieces.MappingName = "Pieces"
            csPieces.HeaderText = "Pieces"
            tsItems.GridColumnStyles.Add(csPieces)
            Dim csScheduleB As New DataGridTextBoxColumn
            csScheduleB.MappingName = "ScheduleBNumber"
            csScheduleB.HeaderText = "Schd. B"
            tsItems.GridColumnStyles.Add(csScheduleB)
            ' OnResize later reads this style as TableStyles(0) and finds its columns by these
            ' mapping names.
            grdItems.TableStyles.Add(tsItems)

            'Setup the rate to use combobox
            With cboRateToUse
                .Items.Add("Shipper")
                .Items.Add("Consignee")
                .Items.Add("Bill To")
                ' Index 0 makes Shipper the default rate basis.
                .SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Leaves the freshly set-up form unmodified.
            Modified = False
            UpdateUI()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Setting ReturnForm calls UpdateUI at once, so the link captions switch between the
    ''' standalone texts and the import/cancel texts.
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
    Public Property LoadID() As Integer
        Get
            Return mintLoadID
        End Get
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property

    ''' <summary>
    ''' Drops the downloaded row and disposes the line-item table before the base close logic runs.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        'Clear object variables
        mobjDROrderShipping = Nothing
        If mobjDTOrderShippingLineItems Is Nothing = False Then mobjDTOrderShippingLineItems.Dispose()
        mobjDTOrderShippingLineItems = Nothing

        'Invoke the base class
        MyBase.OnClosed(e)

    End Sub

    ''' <summary>
    ''' The setter loads the record right away, so each assignment refetches and repopulates every
    ''' field.
    ''' </summary>
    Public Property OrderShippingID() As Integer
        Get
            Return mintOrderShippingID
        End Get
        Set(ByVal Value As Integer)

            'Set member variable
            mintOrderShippingID = Value
            OpenOrderShipping()

        End Set
    End Property

    ''' <summary>
    ''' Fetches the download for mintOrderShippingID and fills the form from its OrderShipping row
    ''' and its OrderShippingLineItems table. For each party it sets mstrContactType and then
    ''' ContactID, which looks up that contact and shows its code and name. It then builds the
    ''' pickup and delivery texts, the comments and the Items grid with totals. An error at any step
    ''' is shown, and fields not yet reached keep their old values.
    ''' </summary>
    Private Sub OpenOrderShipping()
        Dim objDS As DataSet = Nothing
        Dim objDSItems As DataSet = Nothing
        ' Nine slots, 0 to 8, one per Items column in the order the columns are added below.
        Dim objRow(8) As Object
        Dim strSpecialInstructions As String
        Dim intTotalPallets As Integer
        Dim intTotalPieces As Integer
        Dim decTotalWeight As Decimal
        Dim intPickupRequestedTo As Integer
        Dim strPickupRequestedTimeTo As String
        Dim intDeliveryRequestedTo As Integer
        Dim strDeliveryRequestedTimeTo As String
        Dim objDTItems As DataTable
        Dim objSystemIntegration As ISystemIntegration
        Dim objLookups As ILookups
        Try

            'Get the load stop information
            objSystemIntegration = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemIntegration,BridaLin")), ISystemIntegration)
            objLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
            ' The download is scoped by the user's company and subscriber IDs.
            objDS = objSystemIntegration.GetOrderShippingDownload(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintOrderShippingID)

            'Get the order shipping information
            mobjDROrderShipping = objDS.Tables("OrderShipping").Rows(0)
            mobjDTOrderShippingLineItems = objDS.Tables("OrderShippingLineItems")

            'Display the general information for the shipment
            intTotalPieces = 0
            decTotalWeight = 0
            objDSItems = New DataSet
            ' mstrContactType must be set before each ContactID assignment, because the setter
            ' routes the looked-up contact to that party's boxes. After this block it is left at
            ' "BillTo".
            mstrContactType = "Shipper"
            ContactID = Nz(mobjDROrderShipping("ShipperContactID"), 0)
            txtShipperName.Text = Nz(mobjDROrderShipping("ShipperCompany"))
            txtShipperStreet.Text = Nz(mobjDROrderShipping("ShipperAddress1"))
            txtShipperCity.Text = Nz(mobjDROrderShipping("ShipperCity"))
            txtShipperState.Text = Nz(mobjDROrderShipping("ShipperState"))
            txtShipperZip.Text = Nz(mobjDROrderShipping("ShipperZip"))
            txtShipperCountry.Text = Nz(mobjDROrderShipping("ShipperCountry"))
            txtShipperZip.Text = Nz(mobjDROrderShipping("ShipperZip"))
            mstrContactType = "Consignee"
            ContactID = Nz(mobjDROrderShipping("ConsigneeContactID"), 0)
            txtConsigneeName.Text = Nz(mobjDROrderShipping("ConsigneeCompany"))
            txtConsigneeStreet.Text = Nz(mobjDROrderShipping("ConsigneeAddress1"))
            txtConsigneeCity.Text = Nz(mobjDROrderShipping("ConsigneeCity"))
            txtConsigneeState.Text = Nz(mobjDROrderShipping("ConsigneeState"))
            txtConsigneeZip.Text = Nz(mobjDROrderShipping("ConsigneeZip"))
            txtConsigneeCountry.Text = Nz(mobjDROrderShipping("ConsigneeCountry"))
            txtConsigneeZip.Text = Nz(mobjDROrderShipping("ConsigneeZip"))
            mstrContactType = "BillTo"
            ContactID = Nz(mobjDROrderShipping("BillToContactID"), 0)
            txtBillToName.Text = Nz(mobjDROrderShipping("BillToCompany"))
            txtBillToStreet.Text = Nz(mobjDROrderShipping("BillToAddress1"))
            txtBillToCity.Text = Nz(mobjDROrderShipping("BillToCity"))
            txtBillToState.Text = Nz(mobjDROrderShipping("BillToState"))
            txtBillToZip.Text = Nz(mobjDROrderShipping("BillToZip"))
            txtBillToCountry.Text = Nz(mobjDROrderShipping("BillToCountry"))
            txtBillToZip.Text = Nz(mobjDROrderShipping("BillToZip"))
            txtInboundOrOutbound.Text = Nz(mobjDROrderShipping("InboundOrOutbound"))
            txtShipmentType.Text = Nz(mobjDROrderShipping("ShipmentType"))
            txtOrderNumber.Text = Nz(mobjDROrderShipping("OrderNumber"))
            ' The quote shows as carrier, dash, and the rate in the current culture's currency
            ' format. For example, a carrier "XYZ" and a rate of 250 give "XYZ - $250.00" under
            ' en-US. A zero or null rate blanks the box.
            If Nz(mobjDROrderShipping("QuotedCarrierRate"), 0) <> 0 Then
                txtQuotedCarrierRate.Text = Nz(mobjDROrderShipping("QuotedCarrier")) & " - " & Format(Nz(mobjDROrderShipping("QuotedCarrierRate"), 0), "Currency")
            Else
                txtQuotedCarrierRate.Text = ""
            End If
            ' Nz with Nothing gives 0 for the Integer field and Nothing for the String field.
            ' Visual Basic's string comparison treats Nothing as "", so the <> "" tests below hold
            ' for null columns.
            mintPickupRequested = Nz(mobjDROrderShipping("PickupRequestedFromDateTimeInt"), Nothing)
            mstrPickupRequestedTime = Nz(mobjDROrderShipping("PickupRequestedFromDateTimeTime"), Nothing)
            ' The pickup text is built as "from-date from-time to to-date to-time", skipping empty
            ' parts and trimming after each stage. Worked case: a from-date d1 with no times and a
            ' to-date d2 gives "d1 ", then "d1", then "d1 to ", then "d1 to d2 ", then "d1 to d2".
            If mintPickupRequested = 0 Then
                txtPickup.Text = ""
            Else
                txtPickup.Text = FormatDateTime(ConvertIntegerToDate(mintPickupRequested), DateFormat.ShortDate) & " "
            End If
            If mstrPickupRequestedTime <> "" Then txtPickup.Text &= mstrPickupRequestedTime
            txtPickup.Text = Trim(txtPickup.Text)
            intPickupRequestedTo = Nz(mobjDROrderShipping("PickupRequestedToDateTimeInt"), Nothing)
            strPickupRequestedTimeTo = Nz(mobjDROrderShipping("PickupRequestedToDateTimeTime"), Nothing)
            ' Runs after the "From" part is displayed, so the fallback changes only the stored
            ' start. With only a to-date d2, the box reads "to d2", while mintPickupRequested
            ' holds d2 for the load rows.
            If (mintPickupRequested = 0 And intPickupRequestedTo <> 0) Then mintPickupRequested = intPickupRequestedTo
            If (mstrPickupRequestedTime = "" And strPickupRequestedTimeTo <> "") Then mstrPickupRequestedTime = strPickupRequestedTimeTo
            ' " to " is added when either half of the range end is present, even if no start was
            ' shown.
            If intPickupRequestedTo <> 0 Or strPickupRequestedTimeTo <> "" Then txtPickup.Text &= " to "
            If intPickupRequestedTo <> 0 Then txtPickup.Text &= FormatDateTime(ConvertIntegerToDate(intPickupRequestedTo), DateFormat.ShortDate) & " "
            If strPickupRequestedTimeTo <> "" Then txtPickup.Text &= strPickupRequestedTimeTo
            txtPickup.Text = Trim(txtPickup.Text)
            ' Same range logic as the pickup above, applied to the delivery columns and
            ' txtDelivery.
            mintDeliveryRequested = Nz(mobjDROrderShipping("DeliveryRequestedFromDateTimeInt"), Nothing)
            mstrDeliveryRequestedTime = Nz(mobjDROrderShipping("DeliveryRequestedFromDateTimeTime"), Nothing)
            If mintDeliveryRequested = 0 Then
                txtDelivery.Text = ""
            Else
                txtDelivery.Text = FormatDateTime(ConvertIntegerToDate(mintDeliveryRequested), DateFormat.ShortDate) & " "
            End If
            If mstrDeliveryRequestedTime <> "" Then txtDelivery.Text &= mstrDeliveryRequestedTime
            txtDelivery.Text = Trim(txtDelivery.Text)
            intDeliveryRequestedTo = Nz(mobjDROrderShipping("DeliveryRequestedToDateTimeInt"), Nothing)
            strDeliveryRequestedTimeTo = Nz(mobjDROrderShipping("DeliveryRequestedToDateTimeTime"), Nothing)
            ' As with pickup, a missing delivery start falls back to the range end for the values
            ' copied into the load.
            If (mintDeliveryRequested = 0 And intDeliveryRequestedTo <> 0) Then mintDeliveryRequested = intDeliveryRequestedTo
            If (mstrDeliveryRequestedTime = "" And strDeliveryRequestedTimeTo <> "") Then mstrDeliveryRequestedTime = strDeliveryRequestedTimeTo
            If intDeliveryRequestedTo <> 0 Or strDeliveryRequestedTimeTo <> "" Then txtDelivery.Text &= " to "
            If intDeliveryRequestedTo <> 0 Then txtDelivery.Text &= FormatDateTime(ConvertIntegerToDate(intDeliveryRequestedTo), DateFormat.ShortDate) & " "
            If strDeliveryRequestedTimeTo <> "" Then txtDelivery.Text &= strDeliveryRequestedTimeTo
            txtDelivery.Text = Trim(txtDelivery.Text)
            ' Builds the comments one line per value: special instructions, then Cust ref, PRO and
            ' BOL. Each is added only when not empty and ends with a new line. For example, only
            ' an OrderNumber A1 and a BOL B9 give "Cust ref #:A1" and "BOL #:B9" on two lines. The
            ' string starts as Nothing, which &= treats as empty.
            If Nz(mobjDROrderShipping("SpecialInstructions")) <> "" Then
                strSpecialInstructions = Nz(mobjDROrderShipping("SpecialInstructions")) & vbNewLine
            End If
            If Nz(mobjDROrderShipping("OrderNumber")) <> "" Then
                strSpecialInstructions &= "Cust ref #:" & Nz(mobjDROrderShipping("OrderNumber")) & vbNewLine
            End If
            If Nz(mobjDROrderShipping("PRONumber")) <> "" Then
                strSpecialInstructions &= "PRO #:" & Nz(mobjDROrderShipping("PRONumber")) & vbNewLine
            End If
            If Nz(mobjDROrderShipping("BOLNumber")) <> "" Then
                strSpecialInstructions &= "BOL #:" & Nz(mobjDROrderShipping("BOLNumber")) & vbNewLine
            End If
            txtEquipmentType.Text = Nz(mobjDROrderShipping("EquipmentType"))
            txtComments.Text = strSpecialInstructions

            'Setup the grid
            objDSItems = New DataSet("ItemSet")
            objDSItems.Tables.Add("Items")
            objDTItems = objDSItems.Tables("Items")
            ' Column types are fixed here: decimals for the measurements and class, Int32 for the
            ' counts. Source values must convert to these types or Rows.Add throws.
            objDTItems.Columns.Add(New DataColumn("Description", System.Type.GetType("System.String")))
            objDTItems.Columns.Add(New DataColumn("Length", System.Type.GetType("System.Decimal")))
            objDTItems.Columns.Add(New DataColumn("Width", System.Type.GetType("System.Decimal")))
            objDTItems.Columns.Add(New DataColumn("Height", System.Type.GetType("System.Decimal")))
            objDTItems.Columns.Add(New DataColumn("Weight", System.Type.GetType("System.Decimal")))
            objDTItems.Columns.Add(New DataColumn("FreightClass", System.Type.GetType("System.Decimal")))
            objDTItems.Columns.Add(New DataColumn("Pallets", System.Type.GetType("System.Int32")))
            objDTItems.Columns.Add(New DataColumn("Pieces", System.Type.GetType("System.Int32")))
            objDTItems.Columns.Add(New DataColumn("ScheduleBNumber", System.Type.GetType("System.String")))
            ' The one objRow array is reused for every line. Rows.Add copies its values into a new
            ' row each time. Source nulls pass through as DBNull, except ScheduleBNumber, which
            ' becomes "".
            For Each objRowLineItems As DataRow In mobjDTOrderShippingLineItems.Rows
                objRow(0) = objRowLineItems("LadingDescription")
                objRow(1) = objRowLineItems("Length")
                objRow(2) = objRowLineItems("Width")
                objRow(3) = objRowLineItems("Height")
                objRow(4) = objRowLineItems("Weight")
                objRow(5) = objRowLineItems("FreightClass")
                objRow(6) = objRowLineItems("NumberOfPallets")
                objRow(7) = objRowLineItems("NumberOfPieces")
                objRow(8) = Nz(objRowLineItems("ScheduleBNumber"), "")
                ' The totals use Nz with 0, so a null count or weight adds nothing. For example,
                ' pallets 3 and null sum to 3.
                intTotalPallets += Nz(objRowLineItems("NumberOfPallets"), 0)
                intTotalPieces += Nz(objRowLineItems("NumberOfPieces"), 0)
                decTotalWeight += Nz(objRowLineItems("Weight"), 0)
                objDTItems.Rows.Add(objRow)
            Next objRowLineItems
            ' Only the local reference is dropped. The table stays inside objDSItems.
            objDTItems = Nothing

            'Set data binding
            grdItems.SetDataBinding(objDSItems, "Items")
            grdItems.ReadOnly = True

            'Set the binding to the numeric textboxes
            tfdecPallets.Value = intTotalPallets
            tfdecPieces.Value = intTotalPieces
            tfdecWeight.Value = decTotalWeight

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Disposes the downloaded DataSet. The row and table references kept in fields are
            ' still used afterwards.
            If objDS Is Nothing = False Then objDS.Dispose()
            objDS = Nothing
            If objDSItems Is Nothing = False Then objDSItems.Dispose()
            objDSItems = Nothing
            objRow = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmContact modally in new-contact mode with this form as its ReturnForm. It is
    ''' disposed when the dialog closes or setup fails.
    ''' </summary>
    Private Sub AddNewContact()
        Dim frmContact As frmContact
        Try

            'Setup the contact code
            Select Case mstrContactType
                Case "Shipper"
                    Dim strName As String = txtShipperName.Text
                    Dim strStreet As String = txtShipperStreet.Text
                    Dim strCity As String = txtShipperCity.Text
                    Dim strState As String = txtShipperState.Text
                    Dim strCountry As String = txtShipperCountry.Text
                    Dim strZip As String = txtShipperCountry.Text
                Case "Consignee"
                    Dim strName As String = txtConsigneeName.Text
                    Dim strStreet As String = txtConsigneeStreet.Text
                    Dim strCity As String = txtConsigneeCity.Text
                    Dim strState As String = txtConsigneeState.Text
                    Dim strCountry As String = txtConsigneeCountry.Text
                    Dim strZip As String = txtConsigneeCountry.Text
                Case "BillTo"
                    Dim strName As String = txtBillToName.Text
                    Dim strStreet As String = txtBillToStreet.Text
                    Dim strCity As String = txtBillToCity.Text
                    Dim strState As String = txtBillToState.Text
                    Dim strCountry As String = txtBillToCountry.Text
                    Dim strZip As String = txtBillToCountry.Text
            End Select

            'Create the form
            frmContact = New frmContact
            ' ReturnForm is assigned before NewContact and ShowDialog run.
            frmContact.ReturnForm = Me
            With frmContact
                .NewContact()
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmContact Is Nothing = False Then frmContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search for the party in mstrContactType. The search is prefilled with that
    ''' party's company name and city and given a party-specific title. Any other mstrContactType
    ''' leaves the four strings as Nothing, so the search gets no criteria and no title.
    ''' </summary>
    Private Sub FindContact()
        Dim frmSearch As frmContactSearch
        Dim strContactType As String
        Dim strSearchText As String
        Dim strCity As String
        Dim strSearchTitle As String
        Try

            'Create the search form
            frmSearch = New frmContactSearch
            Select Case mstrContactType
                Case "Shipper"
                    strContactType = "Shipper"
                    strSearchTitle = "Select Shipping/Vendor Contact"
                    strSearchText = txtShipperName.Text
                    strCity = txtShipperCity.Text
                Case "Consignee"
                    strContactType = "Consignee"
                    strSearchTitle = "Select Consignee Contact"
                    strSearchText = txtConsigneeName.Text
                    strCity = txtConsigneeCity.Text
                Case "BillTo"
                    strContactType = "BillTo"
                    strSearchTitle = "Select Bill To Contact"
                    strSearchText = txtBillToName.Text
                    strCity = txtBillToCity.Text
            End Select
            frmSearch.ContactType = strContactType
            frmSearch.ContactName = strSearchText
            frmSearch.ContactCity = strCity
            ' Search is invoked before the dialog is shown, and ReturnForm is set to this form so
            ' the search screen has a form to return to.
            With frmSearch
                .Search()
                .ReturnForm = Me
                .Text = strSearchTitle
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog is disposed whether or not it opened.
            If frmSearch Is Nothing = False Then frmSearch.Dispose()
            frmSearch = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Each "get code" link sets the party first, because FindContact reads mstrContactType to
    ''' choose the search type and the prefilled text.
    ''' </summary>
    Private Sub lnkGetShipperContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetShipperContactCode.LinkClicked
        mstrContactType = "Shipper"
        FindContact()
    End Sub

    Private Sub lnkGetConsigneeContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetConsigneeContactCode.LinkClicked
        mstrContactType = "Consignee"
        FindContact()
    End Sub

    Private Sub lnkGetBillToCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        mstrContactType = "BillTo"
        FindContact()
    End Sub

    ''' <summary>
    ''' Each "new contact" link sets the party first, so AddNewContact and any later ContactID call
    ''' act on that party.
    ''' </summary>
    Private Sub lnkNewShipperContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewShipperContact.LinkClicked
        mstrContactType = "Shipper"
        AddNewContact()
    End Sub

    Private Sub lnkNewConsigneeContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewConsigneeContact.LinkClicked
        mstrContactType = "Consignee"
        AddNewContact()
    End Sub

    Private Sub lnkNewBillToContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewBillToContact.LinkClicked
        mstrContactType = "BillTo"
        AddNewContact()
    End Sub

    ''' <summary>
    ''' Clears Modified before the base closing logic, so whatever that logic does with Modified
    ''' sees False.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        'Initialize
        Modified = False

        'Invoke the base class
        MyBase.OnClosing(e)

    End Sub

    ''' <summary>
    ''' Looks up a contact by ID and shows it in the boxes of the party named by mstrContactType. A
    ''' zero ID, or an ID with no contact row, is treated as 0 and clears that party. Agent also
    ''' keeps the name and code for the Cost invoice. Customer Agent writes the contact name into
    ''' txtQuotedCarrierRate.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim dtContact As DataTable
            Try

                'Get the contact information
                If Value <> 0 Then dtContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                'Check to see if the contact is found
                If dtContact Is Nothing OrElse dtContact.Rows.Count = 0 Then Value = 0

                'Setup the UI
                Select Case mstrContactType
                    Case "Shipper"
                        mintShipperContactID = Value
                        ' A negative Value that does find a contact is still stored, but the boxes
                        ' are cleared, because only values above 0 display.
                        If Value > 0 Then
                            txtShipperContactCode.Text = dtContact.Rows(0)("ContactCode")
                            txtShipperContactName.Text = dtContact.Rows(0)("ContactName")
                        Else
                            txtShipperContactCode.Text = ""
                            txtShipperContactName.Text = ""
                        End If
                    Case "Consignee"
                        mintConsigneeContactID = Value
                        If Value > 0 Then
                            txtConsigneeContactCode.Text = dtContact.Rows(0)("ContactCode")
                            txtConsigneeContactName.Text = dtContact.Rows(0)("ContactName")
                        Else
                            txtConsigneeContactCode.Text = ""
                            txtConsigneeContactName.Text = ""
                        End If
                    Case "BillTo"
                        mintBillToContactID = Value
                        If Value > 0 Then
                            txtBillToContactCode.Text = dtContact.Rows(0)("ContactCode")
                            txtBillToContactName.Text = dtContact.Rows(0)("ContactName")
                        Else
                            txtBillToContactCode.Text = ""
                            txtBillToContactName.Text = ""
                        End If
                    ' The name and code are kept in fields because MoveOrderShippingToLoad copies
                    ' them onto the stop rows and the Cost invoice.
                    Case "Agent"
                        mintAgentContactID = Value
                        If Value > 0 Then
                            txtAgentContactName.Text = dtContact.Rows(0)("ContactName")
                            mstrAgentContactName = dtContact.Rows(0)("ContactName")
                            mstrAgentContactCode = dtContact.Rows(0)("ContactCode")
                        Else
                            txtAgentContactName.Text = ""
                            mstrAgentContactName = ""
                            mstrAgentContactCode = ""
                        End If
                    ' This branch stores no ID. It replaces the quote text with the contact name,
                    ' and SetRatingInformation then appends the rate.
                    Case "Customer Agent"
                        If Value > 0 Then
                            txtQuotedCarrierRate.Text = dtContact.Rows(0)("ContactName")
                        Else
                            txtQuotedCarrierRate.Text = ""
                        End If
                End Select

            Catch ex As Exception
                ' Clears the same party, since mstrContactType is unchanged. With 0 no remote
                ' lookup runs, so this inner call does not hit the same failure.
                Me.ContactID = 0
                ShowErrorMsg(ex, False)
            Finally
                ' Disposes the contact table even when the lookup or the display throws.
                If dtContact Is Nothing = False Then dtContact.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Resolves a typed contact code when the user leaves a party's code box. A blank box clears
    ''' the party. An unknown code shows "Invalid contact code." and clears the party. A found code
    ''' sets ContactID, which fetches the contact again by ID to fill the code and name.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Leave, txtConsigneeContactCode.Leave, txtShipperContactCode.Leave
        Dim dtContacts As DataTable
        Try

            'Set the context type
            Select Case sender.name
                Case "txtShipperContactCode"
                    mstrContactType = "Shipper"
                Case "txtConsigneeContactCode"
                    mstrContactType = "Consignee"
                Case "txtBillToContactCode"
                    mstrContactType = "BillTo"
            End Select

            'Get the contact code
            If Trim(CType(sender, TextBox).Text) = "" Then
                Me.ContactID = 0
            Else
                ' The code lookup is scoped by SearchContextSubscriberID. The ID lookup in
                ' ContactID uses SubscriberID.
                dtContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(CType(sender, TextBox).Text)).Tables(0)
                If dtContacts.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    Me.ContactID = 0
                Else
                    ' Only the first match is used when a code returns several rows.
                    Me.ContactID = dtContacts.Rows(0)("ContactID")
                End If
            End If

        Catch ex As Exception
            Me.ContactID = 0
            ShowErrorMsg(ex, False)
        Finally
            If dtContacts Is Nothing = False Then dtContacts.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Load ID 0 means a new load when there is no ReturnForm. With a ReturnForm, it imports into
    ''' that form's load.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        MoveOrderShippingToLoad(0)
    End Sub

    ''' <summary>
    ''' With a ReturnForm this link acts as Cancel. Otherwise it is "Add To Existing Load": the user
    ''' picks a load in frmLoadSearch, and on OK the order moves into mintLoadID.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Dim frmSearch As frmLoadSearch
        Try

            'Determine the form if already opened
            If ReturnForm Is Nothing = False Then
                ' Setting DialogResult closes a form shown with ShowDialog and passes Cancel back
                ' to its caller.
                DialogResult = Windows.Forms.DialogResult.Cancel
            Else

                'Open the form
                frmSearch = New frmLoadSearch
                frmSearch.ReturnForm = Me
                If frmSearch.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    MoveOrderShippingToLoad(mintLoadID)
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmSearch Is Nothing = False Then frmSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends this order to a load form's dataset. It adds the comments, a LoadOrders row, one
    ''' LoadOrderItems row per grid item, a pickup and a dropoff LoadStops row, and two
    ''' LoadStopOrders rows. It adds a Charge invoice when a quoted rate exists and a Cost invoice
    ''' when an agent was chosen. The new rows reference each other by the ScreenID values read from
    ''' the freshly created rows, and their database ID columns are set to 0.
    ''' </summary>
    Private Sub MoveOrderShippingToLoad(ByVal intLoadID As Integer)
        Dim objDS As DataSet
        Dim objDRLoad As DataRow
        Dim objDRLoadOrder As DataRow
        Dim objDRLoadStop As DataRow
        Dim objDTItems As DataTable
        Dim objDRLoadOrderItem As DataRow
        Dim objDRLoadStopOrder As DataRow
        Dim objDRLoadInvoice As DataRow
        Dim objDRLoadInvoiceCharge As DataRow
        Dim objDRLoadInvoiceStop As DataRow
        Dim objDRAddress As DataRow
        Dim frmLoad As frmLoad
        Dim objForm As Form
        Dim intLoadOrderScreenID As Integer
        Dim intPickupStopScreenID As Integer
        Dim intDropoffStopScreenID As Integer
        Dim intItem As Integer
        Dim intItemCount As Integer
        Dim intLoadInvoiceScreenID As Integer
        Dim dtPRONumber As DataTable
        Dim objDSItems As DataSet
        Dim objContacts As IContacts
        Dim intContactID As Integer
        Dim decStopPallets As Decimal
        Dim decStopPieces As Decimal
        Dim decStopWeight As Decimal
        Dim decStopMileage As Decimal
        Dim intChargeID As Integer
        Dim strChargeCode As String
        Dim strChargeDescription As String
        Dim objTFConnectors As ITFConnectors
        Dim objLoads As ILoads
        Dim objLookups As ILookups
        Dim objDTCharges As DataTable
        Dim strAddress As String
        Dim objSystemUtilities As ISystemUtilities
        Try

            'Initialize
            objTFConnectors = CType(pobjRemotingHelper.GetObject _
                    (System.Type.GetType("BridaLin.ITFConnectors,BridaLin")), ITFConnectors)
            objContacts = CType(pobjRemotingHelper.GetObject _
                    (System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
            objLookups = CType(pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
            ' The charge is looked up by code "080". With no matching row, ChargeID stays 0 and
            ' the code and description stay Nothing on both invoice charges.
            objDTCharges = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "080").Tables(0)

            'Setup the cartage charge to use
            If objDTCharges.Rows.Count > 0 Then
                With objDTCharges.Rows(0)
                    intChargeID = .Item("ChargeID")
                    strChargeCode = .Item("ChargeCode")
                    strChargeDescription = .Item("ChargeDescription")
                End With
            End If

            'Determine the form
            If ReturnForm Is Nothing Then
                If intLoadID <> 0 Then

                    'Determine if form is already opened
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoad Then
                            If CType(objForm, frmLoad).LoadID = intLoadID Then
                                frmLoad = objForm
                                Exit For
                            End If
                        End If
                    Next objForm

                    'Create the new load
                    If frmLoad Is Nothing Then
                        frmLoad = New frmLoad
                        frmLoad.MdiParent = pfrmMDIMain
                        frmLoad.LoadID = intLoadID
                    End If
                Else
                    frmLoad = New frmLoad()
                    frmLoad.MdiParent = pfrmMDIMain
                    frmLoad.NewLoad(True)
                End If
            Else

                'Drop out if the wrong form
                If (TypeOf ReturnForm Is frmLoad) = False Then
                    Throw New Exception("This operation can only be used when returning to the load screen.")
                End If
                frmLoad = CType(ReturnForm, frmLoad)

            End If

            'Get the load form
            objLoads = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
            ' All rows below are added to the load form's own dataset, so they appear on that
            ' screen.
            objDS = frmLoad.LoadDataSet

            'Modify the comments
            objDRLoad = objDS.Tables("Loads").Rows(0)
            If Trim(txtComments.Text) <> "" And Nz(objDRLoad("Comments")) <> "" Then
                objDRLoad("Comments") &= vbNewLine
            End If
            objDRLoad("Comments") = Nz(objDRLoad("Comments")) & Trim(txtComments.Text)

            'Setup the default agent contact ID
            If intLoadID = 0 Then
                objDRLoad("LoadTypeID") = pobjUser.DefaultLoadTypeID
                ' mintAgentContactID is an Integer and never null, so Nz leaves it unchanged. 0
                ' means no agent.
                objDRLoad("DefaultAgentContactID") = Nz(mintAgentContactID, 0)
            End If

            'Setup the load order records
            objDRLoadOrder = objDS.Tables("LoadOrders").NewRow()
            With objDRLoadOrder
                intLoadOrderScreenID = .Item("LoadOrderScreenID")
                .Item("LoadID") = objDRLoad("LoadID")
                .Item("LoadOrderID") = 0
                .Item("OrderSourceTypeID") = clsTFEnums.OrderSourceTypeID.SystemIntegration
                .Item("OrderSourceDescription") = "Downloaded Order " & Nz(mobjDROrderShipping("OrderNumber"))
                .Item("EquipmentTypeID") = pobjUser.DefaultEquipmentTypeID
                .Item("OrderContactID") = mintShipperContactID
                .Item("OrderContactName") = txtShipperContactName.Text
                .Item("OrderNumber") = Nz(mobjDROrderShipping("OrderNumber"))
                ' Only the first letter is kept, so "Inbound" becomes "I".
                .Item("InboundOrOutbound") = Mid(txtInboundOrOutbound.Text, 1, 1)
                ' These are the fallback-adjusted start values from OpenOrderShipping, so a range
                ' with only an end date still gets a date.
                .Item("PickupRequestedDateTimeBeginInt") = mintPickupRequested
                .Item("PickupRequestedDateTimeBegin") = mstrPickupRequestedTime
                .Item("PickupRequestedName") = txtShipperName.Text
                .Item("PickupRequestedStreet") = txtShipperStreet.Text
                .Item("PickupRequestedCity") = txtShipperCity.Text
                .Item("PickupRequestedState") = txtShipperState.Text
                .Item("PickupRequestedZip") = txtShipperZip.Text
                .Item("PickupRequestedCountry") = txtShipperCountry.Text
                objSystemUtilities = CType(pobjRemotingHelper.GetObject _
                    (System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
                ' The one-line addresses come from the remote utility, built from trimmed name,
                ' street, city, state and zip plus the untrimmed country.
                strAddress = objSystemUtilities.GetFormattedAddress(pRequestSettings, Trim(txtShipperName.Text), "", Trim(txtShipperStreet.Text), Trim(txtShipperCity.Text), Trim(txtShipperState.Text), Trim(txtShipperZip.Text), txtShipperCountry.Text, True)
                .Item("PickupRequestedAddress") = strAddress
                .Item("DropoffRequestedDateTimeBeginInt") = mintDeliveryRequested
                .Item("DropoffRequestedDateTimeBegin") = mstrDeliveryRequestedTime
                .Item("DropoffRequestedName") = txtConsigneeName.Text
                .Item("DropoffRequestedStreet") = txtConsigneeStreet.Text
                .Item("DropoffRequestedCity") = txtConsigneeCity.Text
                .Item("DropoffRequestedState") = txtConsigneeState.Text
                .Item("DropoffRequestedZip") = txtConsigneeZip.Text
                .Item("DropoffRequestedCountry") = txtConsigneeCountry.Text
                strAddress = objSystemUtilities.GetFormattedAddress(pRequestSettings, Trim(txtConsigneeName.Text), "", Trim(txtConsigneeStreet.Text), Trim(txtConsigneeCity.Text), Trim(txtConsigneeState.Text), Trim(txtConsigneeZip.Text), txtConsigneeCountry.Text, True)
                .Item("DropoffRequestedAddress") = strAddress
                .Item("Mileage") = 0
                ' The customer's quoted rate becomes the freight allowance. SetRatingInformation
                ' may have replaced it during this session.
                .Item("FreightAllowance") = Nz(mobjDROrderShipping("QuotedCarrierRate"), 0)
                .Item("SpecialInstructions") = Trim(txtComments.Text)
                ' Sequences count the rows already in the table, so a load with 2 orders gets 3
                ' here.
                .Item("OrderSequence") = objDS.Tables("LoadOrders").Rows.Count + 1
                .Item("OrderShippingID") = mintOrderShippingID
            End With
            objDS.Tables("LoadOrders").Rows.Add(objDRLoadOrder)

            'Setup the load order item records
            objDTItems = CType(grdItems.DataSource, DataSet).Tables("Items")
            intItemCount = objDTItems.Rows.Count
            ' The loop counts from 1, so every row index subtracts 1.
            For intItem = 1 To intItemCount
                objDRLoadOrderItem = objDS.Tables("LoadOrderItems").NewRow()
                With objDRLoadOrderItem
                    ' This counts every item row in the load, so numbering continues after other
                    ' orders' items. Four existing items give 5 and 6 to two new ones.
                    .Item("ItemSequence") = objDS.Tables("LoadOrderItems").Rows.Count + 1
                    .Item("LoadOrderScreenID") = objDRLoadOrder("LoadOrderScreenID")
                    .Item("LoadID") = objDRLoad("LoadID")
                    .Item("LoadOrderID") = 0
                    .Item("LoadOrderItemID") = 0
                    .Item("ItemCode") = ""
                    .Item("ItemDescription") = objDTItems.Rows(intItem - 1)("Description")
                    .Item("FreightClass") = objDTItems.Rows(intItem - 1)("FreightClass")
                    .Item("Pallets") = objDTItems.Rows(intItem - 1)("Pallets")
                    .Item("Pieces") = objDTItems.Rows(intItem - 1)("Pieces")
                    .Item("ActualWeight") = objDTItems.Rows(intItem - 1)("Weight")
                    .Item("Length") = objDTItems.Rows(intItem - 1)("Length")
                    .Item("Width") = objDTItems.Rows(intItem - 1)("Width")
                    .Item("Height") = objDTItems.Rows(intItem - 1)("Height")
                    ' DimWeight is pieces × length × width × height ÷ 194, rounded to 2 places,
                    ' with null factors counted as 0. For example, 2 pieces of 48×40×50 give
                    ' 192000 ÷ 194 = 989.69.
                    .Item("DimWeight") = FormatNumber(Nz(.Item("Pieces"), 0) * Nz(.Item("Length"), 0) * Nz(.Item("Width"), 0) * Nz(.Item("Height"), 0) / 194, 2)
                End With
                objDS.Tables("LoadOrderItems").Rows.Add(objDRLoadOrderItem)
            Next intItem

            'Setup the pickup stop
            objDRLoadStop = objDS.Tables("LoadStops").NewRow()
            With objDRLoadStop
                intPickupStopScreenID = .Item("LoadStopScreenID")
                .Item("LoadID") = objDRLoad("LoadID")
                .Item("LoadStopID") = 0
                .Item("StopSequence") = objDS.Tables("LoadStops").Rows.Count + 1
                .Item("AgentContactID") = mintAgentContactID
                .Item("AgentContactCode") = mstrAgentContactCode
                .Item("AgentContactPersonName") = ""
                .Item("AgentContactPersonPhone") = ""
                ' "P" and "D" mark pickup and dropoff. The two stops get consecutive StopSequence
                ' values because each is added before the next is counted.
                .Item("PickupOrDropoff") = "P"
                .Item("PickupOrDropoffDateInt") = mintPickupRequested
                .Item("PickupOrDropoffDateTime") = mstrPickupRequestedTime
                .Item("StopContactID") = mintShipperContactID
                .Item("StopAirportCode") = ""
                .Item("StopName") = txtShipperName.Text
                .Item("StopStreet") = txtShipperStreet.Text
                .Item("StopCity") = txtShipperCity.Text
                .Item("StopState") = txtShipperState.Text
                .Item("StopZip") = txtShipperZip.Text
                .Item("StopCountry") = txtShipperCountry.Text
                .Item("StopContactPersonName") = ""
                .Item("StopContactPersonPhone") = ""
                .Item("Comments") = ""
            End With
            objDS.Tables("LoadStops").Rows.Add(objDRLoadStop)

            'Setup the dropoff stop
            objDRLoadStop = objDS.Tables("LoadStops").NewRow()
            With objDRLoadStop
                intDropoffStopScreenID = .Item("LoadStopScreenID")
                .Item("LoadID") = objDRLoad("LoadID")
                .Item("LoadStopID") = 0
                .Item("StopSequence") = objDS.Tables("LoadStops").Rows.Count + 1
                .Item("AgentContactID") = mintAgentContactID
                .Item("AgentContactCode") = mstrAgentContactCode
                .Item("AgentContactPersonName") = ""
                .Item("AgentContactPersonPhone") = ""
                .Item("PickupOrDropoff") = "D"
                .Item("PickupOrDropoffDateInt") = mintDeliveryRequested
                .Item("PickupOrDropoffDateTime") = mstrDeliveryRequestedTime
                .Item("StopContactID") = mintConsigneeContactID
                .Item("StopAirportCode") = ""
                .Item("StopName") = txtConsigneeName.Text
                .Item("StopStreet") = txtConsigneeStreet.Text
                .Item("StopCity") = txtConsigneeCity.Text
                .Item("StopState") = txtConsigneeState.Text
                .Item("StopZip") = txtConsigneeZip.Text
                .Item("StopCountry") = txtConsigneeCountry.Text
                .Item("StopContactPersonName") = ""
                .Item("StopContactPersonPhone") = ""
                .Item("Comments") = ""
            End With
            objDS.Tables("LoadStops").Rows.Add(objDRLoadStop)

            'Setup the load stop order item records
            For intItem = 1 To intItemCount
                decStopPallets = decStopPallets + objDTItems.Rows(intItem - 1)("Pallets")
                decStopPieces = decStopPieces + objDTItems.Rows(intItem - 1)("Pieces")
                decStopWeight = decStopWeight + objDTItems.Rows(intItem - 1)("Weight")
            Next intItem
            ' The order's mileage was set to 0 above, so the stop mileage is 0 too.
            decStopMileage = objDRLoadOrder("Mileage")
            ' Links the pickup stop to this order through their ScreenIDs.
            objDRLoadStopOrder = objDS.Tables("LoadStopOrders").NewRow
            With objDRLoadStopOrder
                .Item("LoadStopOrderID") = 0
                .Item("LoadStopScreenID") = intPickupStopScreenID
                .Item("LoadOrderScreenID") = intLoadOrderScreenID
                .Item("StopPallets") = Nz(decStopPallets, 0)
                .Item("StopPieces") = Nz(decStopPieces, 0)
                .Item("StopWeight") = Nz(decStopWeight, 0)
                .Item("StopMileage") = Nz(decStopMileage, 0)
                .Item("OrderSequence") = objDS.Tables("LoadStopOrders").Rows.Count + 1
                .Item("IsHeadload") = False
                objDS.Tables("LoadStopOrders").Rows.Add(objDRLoadStopOrder)
            End With
            ' Links the dropoff stop to the same order.
            objDRLoadStopOrder = objDS.Tables("LoadStopOrders").NewRow
            With objDRLoadStopOrder
                .Item("LoadStopOrderID") = 0
                .Item("LoadStopScreenID") = intDropoffStopScreenID
                .Item("LoadOrderScreenID") = intLoadOrderScreenID
                .Item("OrderSequence") = objDS.Tables("LoadStopOrders").Rows.Count + 1
                .Item("StopPallets") = Nz(decStopPallets, 0)
                .Item("StopPieces") = Nz(decStopPieces, 0)
                .Item("StopWeight") = Nz(decStopWeight, 0)
                .Item("StopMileage") = Nz(decStopMileage, 0)
                .Item("IsHeadload") = False
                objDS.Tables("LoadStopOrders").Rows.Add(objDRLoadStopOrder)
            End With

            'Setup the carrier rate cost
            If Nz(mobjDROrderShipping("QuotedCarrierRate"), 0) > 0 Then
                objDRLoadInvoice = objDS.Tables("LoadInvoices").NewRow
                dtPRONumber = CType(pobjRemotingHelper.GetObject _
                    (System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetNewPRONumber _
                    (pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    objDS, pobjUser.PRONumberType, 0).Tables(0)
                If dtPRONumber.Rows.Count = 0 Then Throw New Exception("An error occurred retrieving a new pro number.")
                With objDRLoadInvoice
                    ' This ScreenID ties the charge and invoice-order rows below to this invoice.
                    intLoadInvoiceScreenID = .Item("LoadInvoiceScreenID")
                    .Item("LoadID") = objDRLoad("LoadID")
                    .Item("LoadInvoiceID") = 0
                    .Item("LoadInvoiceType") = "Charge"
                    .Item("PRONumber") = dtPRONumber.Rows(0)("PRONumber")
                    .Item("PRODateInt") = dtPRONumber.Rows(0)("PRODateInt")
                    ' Bills the bill-to contact resolved on this form, with the bill-to address
                    ' typed here. A value of 0 means none was resolved.
                    .Item("BillToContactID") = mintBillToContactID
                    .Item("AgentContactID") = 0
                    .Item("MethodOfPayment") = ""
                    .Item("InvoiceStatus") = "Open"
                    .Item("PaymentTerms") = 0
                    .Item("BillToName") = txtBillToName.Text
                    .Item("BillToContactName") = txtBillToName.Text
                    .Item("BillToAttention") = ""
                    .Item("BillToStreet") = txtBillToStreet.Text
                    .Item("BillToCity") = txtBillToCity.Text
                    .Item("BillToState") = txtBillToState.Text
                    .Item("BillToZip") = txtBillToZip.Text
                    .Item("BillToCountry") = Nz(txtBillToCountry.Text)
                End With
                objDS.Tables("LoadInvoices").Rows.Add(objDRLoadInvoice)
                objDRLoadInvoiceCharge = objDS.Tables("LoadInvoiceCharges").NewRow
                With objDRLoadInvoiceCharge
                    .Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                    .Item("LoadInvoiceID") = 0
                    .Item("LoadInvoiceChargeID") = 0
                    ' One unit at the quoted rate, so a 250 quote gives ChargeUnits 1, UnitCharge
                    ' 250 and ChargeAmount 250.
                    .Item("ChargeAmount") = Nz(mobjDROrderShipping("QuotedCarrierRate"), 0)
                    .Item("ChargeID") = intChargeID
                    .Item("ChargeCode") = strChargeCode
                    .Item("ChargeDescription") = strChargeDescription
                    .Item("CustomerReferenceNumber") = ""
                    .Item("ChargeUnits") = 1
                    .Item("UnitCharge") = Nz(mobjDROrderShipping("QuotedCarrierRate"), 0)
                    .Item("ChargeUnitQuantity") = 1
                    .Item("ChargeComments") = ""
                End With
                objDS.Tables("LoadInvoiceCharges").Rows.Add(objDRLoadInvoiceCharge)
                ' The Charge invoice covers only this order, through its LoadOrderScreenID.
                objDRLoadInvoiceStop = objDS.Tables("LoadInvoiceOrders").NewRow
                With objDRLoadInvoiceStop
                    .Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                    .Item("LoadOrderScreenID") = intLoadOrderScreenID
                    .Item("OrderSequence") = objDS.Tables("LoadInvoiceOrders").Rows.Count + 1
                End With
                objDS.Tables("LoadInvoiceOrders").Rows.Add(objDRLoadInvoiceStop)
            End If

            'Setup the agent rate cost
            If mintAgentContactID > 0 Then
                objDRLoadInvoice = objDS.Tables("LoadInvoices").NewRow()
                With objDRLoadInvoice
                    intLoadInvoiceScreenID = .Item("LoadInvoiceScreenID")
                    .Item("LoadID") = objDRLoad("LoadID")
                    .Item("LoadInvoiceID") = 0
                    .Item("LoadInvoiceType") = "Cost"
                    .Item("PRONumber") = "NEW"
                    ' PRODateInt is copied only when the Charge invoice above fetched a PRO
                    ' number.
                    If dtPRONumber Is Nothing = False Then
                        .Item("PRODateInt") = dtPRONumber.Rows(0)("PRODateInt")
                    End If
                    .Item("AgentContactID") = mintAgentContactID
                    .Item("AgentContactCode") = mstrAgentContactCode
                    .Item("AgentContactName") = mstrAgentContactName
                    .Item("MethodOfPayment") = ""
                    .Item("InvoiceStatus") = "Open"
                    .Item("PaymentTerms") = 0
                    intContactID = 0
                    If intContactID <> 0 Then
                        objDRAddress = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactID, False).Tables(0).Rows(0)
                        .Item("BillToContactID") = objDRAddress("ContactID")
                        .Item("BillToName") = objDRAddress("ContactName")
                        .Item("BillToContactName") = ""
                        .Item("BillToAttention") = ""
                        .Item("BillToStreet") = objDRAddress("ContactStreet")
                        .Item("BillToCity") = objDRAddress("ContactCity")
                        .Item("BillToState") = objDRAddress("ContactState")
                        .Item("BillToZip") = objDRAddress("ContactZip")
                        .Item("BillToCountry") = objDRAddress("ContactCountry")
                        objDRAddress = Nothing
                    End If
                End With
                objDS.Tables("LoadInvoices").Rows.Add(objDRLoadInvoice)
                objDRLoadInvoiceCharge = objDS.Tables("LoadInvoiceCharges").NewRow
                With objDRLoadInvoiceCharge
                    .Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                    .Item("LoadInvoiceID") = 0
                    .Item("LoadInvoiceChargeID") = 0
                    ' The amount is the carrier rate from rating, or 0 if SetRatingInformation
                    ' never ran in the Carrier context.
                    .Item("ChargeAmount") = Nz(mdecCarrierRate, 0)
                    .Item("ChargeID") = intChargeID
                    .Item("ChargeCode") = strChargeCode
                    .Item("ChargeDescription") = strChargeDescription
                    .Item("CustomerReferenceNumber") = ""
                    .Item("ChargeUnits") = 1
                    .Item("UnitCharge") = Nz(mdecCarrierRate, 0)
                    .Item("ChargeUnitQuantity") = 1
                    .Item("ChargeComments") = ""
                End With
                objDS.Tables("LoadInvoiceCharges").Rows.Add(objDRLoadInvoiceCharge)
                ' One LoadInvoiceStops row is added per stop in the whole LoadStops table, stops
                ' of earlier orders included. A load that had 2 stops and now has 4 gets 4 rows.
                For Each objDRLoadStop In objDS.Tables("LoadStops").Rows
                    objDRLoadInvoiceStop = objDS.Tables("LoadInvoiceStops").NewRow
                    With objDRLoadInvoiceStop
                        .Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                        .Item("LoadStopScreenID") = objDRLoadStop("LoadStopScreenID")
                    End With
                    objDS.Tables("LoadInvoiceStops").Rows.Add(objDRLoadInvoiceStop)
                Next objDRLoadStop
            End If

            Throw New Exception("Unfortunately, this screen is not supported at this time. We apologize for any inconvenience.")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objDS Is Nothing = False Then objDS.Dispose()
            objDS = Nothing
            objDRLoad = Nothing
            objDRLoadStop = Nothing
            objDRLoadOrder = Nothing
            If objDTItems Is Nothing = False Then objDTItems.Dispose()
            objDTItems = Nothing
            objDRLoadOrderItem = Nothing
            objDRLoadStop = Nothing
            objDRLoadStopOrder = Nothing
            objDRLoadInvoice = Nothing
            If dtPRONumber Is Nothing = False Then dtPRONumber.Dispose()
            dtPRONumber = Nothing
            objDRLoadInvoiceStop = Nothing
            If objDSItems Is Nothing = False Then objDSItems.Dispose()
            objDSItems = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rate profile 0 means the rate basis comes from cboRateToUse, and its contact checks apply.
    ''' </summary>
    Private Sub lnkShopCarriers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShopCarriers.LinkClicked
        mstrRatingContext = "Carrier"
        RateOrderDownload(0)
    End Sub

    ''' <summary>
    ''' Checks that rating can run, then builds a LineItems XML string from the grid. Each item's
    ''' weight is the larger of its actual and dimensional weight, rounded to a whole number. A
    ''' non-zero profile ID, passed by re-rating, skips the combobox checks.
    ''' </summary>
    Private Sub RateOrderDownload(ByVal intRateProfileID As Integer)
        Dim strLineItems As String
        Dim decOrderWeight As Decimal
        Dim decOrderDimWeight As Decimal
        Dim strFreightClass As String
        Dim objTFConnectors As ITFConnectors
        Dim objContacts As IContacts
        Dim frmRateComparison As frmLoadRateComparison
        Dim intItem As Integer
        Dim dtItems As DataTable
        Dim dtRateTo As DataTable
        Try

            'Initialize
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            objTFConnectors = CType(pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.ITFConnectors,BridaLin")), ITFConnectors)
            objContacts = CType(pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
            frmRateComparison = New frmLoadRateComparison()

            'Validate the data
            If intRateProfileID = 0 Then
                ' Option Compare Text makes these Select Case matches case-insensitive. An
                ' unrecognised text, such as a blank selection, throws the "select the rate"
                ' error.
                Select Case cboRateToUse.Text
                    Case mstrMyRatesText
                        'Do nothing
                    Case "Shipper"
                        If mintShipperContactID = 0 Then Throw New Exception("Unable to rate because the shipper contact is not set.")
                    Case "Consignee"
                        If mintConsigneeContactID = 0 Then Throw New Exception("Unable to rate because the consignee contact is not set.")
                    Case "Bill To"
                        If mintBillToContactID = 0 Then Throw New Exception("Unable to rate because the bill to contact is not set.")
                    Case Else
                        Throw New Exception("You must select the rate to use before rating.")
                End Select
            End If
            ' The check uses the PickupRequestedFromDateTime column, not the Int and Time columns
            ' used for display. A null value or text that is not a date blocks rating.
            If IsDate(Nz(mobjDROrderShipping("PickupRequestedFromDateTime"))) = False Then Throw New Exception("Unable to rate without a valid pickup date.")

            'Create the line items nodes
            strLineItems = "<LineItems>"
            dtItems = CType(grdItems.DataSource, DataSet).Tables("Items")
            With dtItems
                ' The rows are read through the grid's bound table, so the values match those
                ' copied into the load.
                For intItem = 1 To .Rows.Count
                    strFreightClass = .Rows(intItem - 1)("FreightClass")
                    decOrderWeight = .Rows(intItem - 1)("Weight")
                    ' Uses the same ÷194 formula as the load items. For example, 2 pieces of
                    ' 48×40×50 give 989.69.
                    decOrderDimWeight = FormatNumber(Nz(dtItems.Rows(intItem - 1)("Pieces"), 0) * Nz(dtItems.Rows(intItem - 1)("Length"), 0) * Nz(dtItems.Rows(intItem - 1)("Width"), 0) * Nz(dtItems.Rows(intItem - 1)("Height"), 0) / 194, 2)
                    ' The larger weight wins, and a tie uses the dimensional weight. Actual 500
                    ' against dimensional 989.69 sends Weight="990", because Convert.ToInt32
                    ' rounds to the nearest integer.
                    If decOrderWeight > decOrderDimWeight Then
                        strLineItems += "<LineItem Description=""" & dtItems.Rows(intItem - 1)("Description") & """ Weight=""" & Convert.ToInt32(decOrderWeight) & """ Class=""" & strFreightClass & """></LineItem>"
                    Else
                        strLineItems += "<LineItem Description=""" & dtItems.Rows(intItem - 1)("Description") & """ Weight=""" & Convert.ToInt32(decOrderDimWeight) & """ Class=""" & strFreightClass & """></LineItem>"
                    End If
                Next intItem
            End With
            strLineItems &= "</LineItems>"

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Disposes the comparison form created above and the item table, and restores the
            ' cursor even after a validation error.
            If frmRateComparison Is Nothing = False Then frmRateComparison.Dispose()
            frmRateComparison = Nothing
            If dtItems Is Nothing = False Then dtItems.Dispose()
            dtItems = Nothing
            If dtRateTo Is Nothing = False Then dtRateTo.Dispose()
            dtRateTo = Nothing
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Stretches the consignee and items frames to the right edge and right-aligns the totals and
    ''' links. It gives the Description column whatever grid width is left. Width and height are
    ''' handled separately, each only while the size is at least the form's MinimumSize.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim intColumnWidth As Integer
        Try

            'Invoke the base class
            MyBase.OnResize(e)

            'Resize the form
            If ResizeFormWidth >= MinimumSize.Width Then
                ' The right margin equals the shipper frame's left offset, so both sides of the
                ' form keep the same gap.
                fraConsignee.Width = Me.ClientRectangle.Width - fraConsignee.Left - fraShipper.Left
                lnkNewConsigneeContact.Left = fraConsignee.Width - lnkNewConsigneeContact.Width - 8
                txtConsigneeContactName.Width = fraConsignee.Width - txtConsigneeContactName.Left - 8
                txtConsigneeName.Width = fraConsignee.Width - txtConsigneeName.Left - 8
                txtConsigneeStreet.Width = fraConsignee.Width - txtConsigneeStreet.Left - 8
                txtConsigneeState.Width = fraConsignee.Width - txtConsigneeState.Left - 8
                txtConsigneeZip.Width = fraConsignee.Width - txtConsigneeZip.Left - 8
                fraItems.Width = fraConsignee.Width
                grdItems.Width = fraItems.Width - 8
                If grdItems.TableStyles.Count > 0 Then
                    With grdItems.TableStyles(0)
                        ' Description gets the grid width minus the row header and the other eight
                        ' columns. For example, 600 − 20 − 480 gives 100. When the remainder is 50
                        ' or less, such as 600 − 20 − 560 = 20, it is held at 50.
                        intColumnWidth = grdItems.Width - grdItems.RowHeaderWidth - .GridColumnStyles("Length").Width - .GridColumnStyles("Width").Width - .GridColumnStyles("Height").Width - .GridColumnStyles("Weight").Width - .GridColumnStyles("FreightClass").Width - .GridColumnStyles("Pallets").Width - .GridColumnStyles("Pieces").Width - .GridColumnStyles("ScheduleBNumber").Width
                        If intColumnWidth > 50 Then
                            .GridColumnStyles("Description").Width = intColumnWidth
                        Else
                            .GridColumnStyles("Description").Width = 50
                        End If
                    End With
                End If
                ' Weight sits at the right edge of the items frame, and each label and box to its
                ' left is placed 8 pixels before the previous one.
                tfdecWeight.Left = fraItems.Width - tfdecWeight.Width - 8
                lblWeight.Left = tfdecWeight.Left - 8 - lblWeight.Width
                tfdecPieces.Left = lblWeight.Left - 8 - tfdecPieces.Width
                lblPieces.Left = tfdecPieces.Left - 8 - lblPieces.Width
                tfdecPallets.Left = lblPieces.Left - 8 - tfdecPallets.Width
                lblPallets.Left = tfdecPallets.Left - 8 - lblPallets.Width
                lnkShopCarriers.Left = Me.ClientRectangle.Width - lnkShopCarriers.Width - 8
                cboRateToUse.Width = Me.ClientRectangle.Width - cboRateToUse.Left - 8
                lnkOk.Left = Me.ClientRectangle.Width - 8 - lnkOk.Width
                lnkCancel.Left = lnkOk.Left
                ' The general-info frame ends 20 pixels before the Ok link, so the links keep
                ' their own column.
                fraGeneralInfo.Width = lnkOk.Left - 20
                txtComments.Width = fraGeneralInfo.Width - 8 - txtComments.Left
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                fraGeneralInfo.Height = Me.ClientRectangle.Height - fraGeneralInfo.Top - 8
                txtComments.Height = fraGeneralInfo.Height - txtComments.Top - 8
                ' Cancel is anchored 20 pixels above the bottom, and Ok is stacked 8 pixels above
                ' it.
                lnkCancel.Top = Me.ClientRectangle.Height - 20 - lnkCancel.Height
                lnkOk.Top = lnkCancel.Top - 8 - lnkOk.Height
            End If

        Catch ex As Exception
            'DO NOT display errors...there is not a great way
            'just to suppress these errors, such as when the
            'form is minimized.
        End Try
    End Sub

    ''' <summary>
    ''' Sets the link captions for the current mode, runs the base refresh, then reruns the layout.
    ''' The positions depend on lnkOk.Width and lnkCancel.Height.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        'Setup the screen sensitive links
        lnkOk.Text = IIf(ReturnForm Is Nothing, "Create New Load", "Import Order")
        lnkCancel.Text = IIf(ReturnForm Is Nothing, "Add To Existing Load", "Cancel")

        'Invoke the base class
        MyBase.UpdateUI()

        'Resize the controls
        OnResize(New EventArgs)

    End Sub

    ''' <summary>
    ''' Receives a rating result. In the Carrier context it shows the agent and keeps the total as
    ''' the Cost invoice rate. In the Customer context it shows the agent in the quote box and
    ''' overwrites the row's QuotedCarrierRate, so the later transfer uses that rate for
    ''' FreightAllowance and the Charge invoice. Any other context does nothing.
    ''' </summary>
    Public Sub SetRatingInformation(ByVal strRateBaseType As String, ByVal intRateProfileID As Integer, ByVal intRateID As Integer, ByVal intAgentContactID As Integer, ByVal decTotalRate As Decimal)
        Try

            'Setup the information
            If mstrRatingContext = "Carrier" Then
                mstrContactType = "Agent"
                ' ContactID runs before the rate is appended, because the setter overwrites the
                ' name box. The result reads like "Agent Name - $1,234.00".
                Me.ContactID = intAgentContactID
                txtAgentContactName.Text &= " - " & Format(decTotalRate, "Currency")
                mdecCarrierRate = decTotalRate
            ElseIf mstrRatingContext = "Customer" Then
                mstrContactType = "Customer Agent"
                Me.ContactID = intAgentContactID
                txtQuotedCarrierRate.Text &= " - " & Format(decTotalRate, "Currency")
                ' Changing the held row means a later check for a positive quoted rate sees this
                ' value, not the downloaded one.
                mobjDROrderShipping!QuotedCarrierRate = decTotalRate
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Re-rates using the rate profile stored on the downloaded order. Passing a non-zero profile
    ''' skips the combobox checks, and an unset profile stops with a message.
    ''' </summary>
    Private Sub lnkRerate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRerate.LinkClicked
        Try

            'Rate the order
            mstrRatingContext = "Customer"
            If Nz(mobjDROrderShipping!QuotedRateProfileID, 0) <> 0 Then
                RateOrderDownload(mobjDROrderShipping!QuotedRateProfileID)
            Else
                Throw New Exception("Unable to re-rate because the downloaded order is not marked with the rate profile to use.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
