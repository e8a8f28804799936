' Edits one bid or one load-board posting. The data is a bid row plus a "BidCharges" table in a
' DataSet that the caller passes to SetBidDataSet, and panels are laid out by bid type and request
' state. A caller constructs the form, binds data with SetBidDataSet, then shows it. The first
' activation runs LayoutScreen, which reads the bid type, and lnkOk later validates and copies
' control values back into that same DataSet. Contact, charge-code, rate-type and posting data
' come from remote service interfaces obtained through pobjRemotingHelper. Grid edits pass through
' Charges_ColumnChanging, which fills the code, description, quantity and percentage amounts, and
' then through Charges_RowChanged, which recalculates amounts, ChargeIDs and the total. Both rely
' on Populating and a few member flags to ignore their own writes. Option Compare Text makes the
' string = and Select Case comparisons in this file case-insensitive, so "Post", "Agent", "Metric"
' and the unit names match regardless of case.
Option Compare Text

Public Class frmBid
    Inherits PRILAVEX.frmTFBase

#Region " Member Variables "

    ''' <summary>
    ''' True when the form creates a new request rather than editing an existing bid. Together with
    ''' mstrBidType it decides which panels LayoutScreen shows, which checks ValidateBid applies and
    ''' which columns lnkOk writes back.
    ''' </summary>
    Private mbIsNewRequest As Boolean
    ''' <summary>
    ''' Bid type read from the bid row in SetBidDataSet. Only the value "Post" is ever tested, and
    ''' every other value takes the bid-request path. Until SetBidDataSet runs it is Nothing, which
    ''' VB compares as an empty string, so UpdateUI treats the form as a bid.
    ''' </summary>
    Private mstrBidType As String
    ''' <summary>
    ''' Agent (carrier) contact ID, with 0 meaning none. It changes only through the AgentContactID
    ''' setter, lnkStopContact requires it to be nonzero, and lnkOk copies it into the bid row.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Last agent code accepted by AgentContactID. txtAgentContactCode_Leave restores the text box
    ''' to this value when a typed code is not found.
    ''' </summary>
    Private mstrAgentContactCode As String
    ''' <summary>
    ''' TFConnector value from the agent's contact row. AgentContactID blanks it whenever no agent
    ''' is set.
    ''' </summary>
    Private mstrAgentTFConnector As String
    ''' <summary>
    ''' Set by TextChanged when the user types in the agent code box while not Populating. It is
    ''' cleared on Enter and after Leave, so a service lookup runs on Leave only when the text was
    ''' actually edited.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Bill-to contact ID, with 0 meaning none. It is set through BillToContactID or directly by
    ''' the ContactID setter, and lnkOk writes it into the bid row.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Last bill-to code accepted by BillToContactID, restored on Leave when a typed code is not
    ''' found.
    ''' </summary>
    Private mstrBillToContactCode As String
    ''' <summary>
    ''' Bill-to counterpart of mbAgentCodeModified, with the same Enter, TextChanged and Leave
    ''' cycle.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    ''' <summary>
    ''' The caller's DataSet, held by reference. Tables(0) row 0 is the bid and "BidCharges" holds
    ''' its charges, and every edit on this form is written straight into these objects.
    ''' </summary>
    Private mobjDSBid As DataSet
    ''' <summary>
    ''' Totals copied once from the stored bid row in SetBidDataSet. Charges_ColumnChanging uses
    ''' them as default quantities when a charge's units change. Changing the quantity boxes
    ''' afterwards does not update these fields.
    ''' </summary>
    Private mdecTotalPallets As Decimal
    Private mdecTotalPieces As Decimal
    Private mdecTotalActualWeight As Decimal
    Private mdecTotalDimWeight As Decimal
    Private mdecTotalCube As Decimal
    Private mdecNumberOfStops As Decimal
    Private mdecTotalMileage As Decimal
    ''' <summary>
    ''' The "BidCharges" table of mobjDSBid, shown in the grid through a DataView. SetBidDataSet
    ''' must set it before SetupTableStyle runs, because that method checks every existing charge
    ''' against the lookup list.
    ''' </summary>
    Private mobjDTCharges As DataTable
    ''' <summary>
    ''' The value "Metric" switches labels to metric units, and any other value uses imperial
    ''' labels. The value is also passed to the recipients control, the rate-type lookup and the
    ''' mileage calculator.
    ''' </summary>
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' Local charge-code list built by SetupTableStyle. It holds the GetCharges result, a blank row
    ''' with ChargeID 0, and any codes found on existing charges or typed later that the list
    ''' lacked. It maps codes to ChargeIDs and fills the description dropdown.
    ''' </summary>
    Private mobjDTChargeCodes As DataTable
    ''' <summary>
    ''' Makes OnActivated lay out the screen and set focus only on the first activation, not each
    ''' time the form regains focus.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Holds "Origin" or "Destination". EditAddress sets it before opening the address dialog so
    ''' that SetAddress writes the matching group of columns.
    ''' </summary>
    Private mstrAddressType As String
    ''' <summary>
    ''' True while Charges_ColumnChanging handles a ChargeCode change. Its own write to
    ''' ChargeDescription re-enters the handler, and this flag stops that nested call from writing
    ''' ChargeCode back. SetBidDataSet resets it to False.
    ''' </summary>
    Private mbInColumnChangingChargeCodeEvent As Boolean
    ''' <summary>
    ''' Set by OnClosing when the form is not modified. While it is True, Charges_RowChanged returns
    ''' at once, so row events raised during closing neither set Modified nor touch the total.
    ''' </summary>
    Private mbClosing As Boolean
    ''' <summary>
    ''' Active flag of the load-board posting loaded in SetBidDataSet. It chooses the toggle link's
    ''' text and the direction in which lnkPostingToggleActive switches the posting and the bid
    ''' status.
    ''' </summary>
    Private mbPostingIsActive As Boolean
    ''' <summary>
    ''' ID of the load-board posting, 0 until SetBidDataSet loads one for an existing posting.
    ''' lnkPostingToggleActive passes it back when saving.
    ''' </summary>
    Private mintLoadBoardPostingID As Integer
    ''' <summary>
    ''' Holds "Agent" or "BillTo", set when a contact search is opened. The ContactID setter uses it
    ''' to decide which contact to update.
    ''' </summary>
    Private mstrContactType As String

#End Region

#Region " Windows Form Designer Generated Code "
    Public Sub New(ByVal bIsNewRequest As Boolean, ByVal strSystemOfMeasurement As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mbIsNewRequest = bIsNewRequest
        ' Both constructor arguments are stored before InitializeForm runs. The form still needs
        ' SetBidDataSet before it is shown, since the bid type and data come only from there.
        mstrSystemOfMeasurement = strSystemOfMeasurement
        InitializeForm()
    End Sub
#End Region

#Region " Public Functionality "

    ''' <summary>
    ''' Decides which panels are visible and stacks the visible ones top to bottom, 8 pixels apart
    ''' at left 6. It then sizes the client area to fit the last one. A posting shows bid info and
    ''' posting info, a new request shows bid info and recipients, and an existing bid shows
    ''' carrier, bid info and charges. OnActivated calls it on the first activation, so mstrBidType
    ''' must already be set by SetBidDataSet.
    ''' </summary>
    Private Sub LayoutScreen()
        Try
            Dim intTop As Integer
            Dim intHeight As Integer
            Dim intWidth As Integer
            Dim bShowCarrier As Boolean
            Dim bShowBidInfo As Boolean
            Dim bShowRecipients As Boolean
            Dim bShowCharges As Boolean
            Dim bShowPostingInfo As Boolean = False

            If mstrBidType = "Post" Then
                bShowCarrier = False
                bShowBidInfo = True
                bShowPostingInfo = True
                bShowRecipients = False
                bShowCharges = False
            Else
                If mbIsNewRequest Then
                    bShowCarrier = False
                    bShowBidInfo = True
                    bShowRecipients = True
                    bShowCharges = False
                Else
                    bShowCarrier = True
                    bShowBidInfo = True
                    bShowRecipients = False
                    bShowCharges = True
                End If
            End If

            ' Recipients are never shown when the form was opened from the message browser,
            ' whatever the bid type or request state.
            If TypeOf Me.ReturnForm Is frmMessageBrowser Then
                bShowRecipients = False
            End If

            panCarrier.Visible = bShowCarrier
            panBidInfo.Visible = bShowBidInfo
            fraRecipients.Visible = bShowRecipients
            panCharges.Visible = bShowCharges
            panPostingInfo.Visible = bShowPostingInfo

            ' intTop, intHeight and intWidth track the last visible panel placed, and each
            ' following panel goes 8 pixels below its bottom. For example, with the carrier
            ' hidden, panBidInfo lands at 0+0+8 = 8, and if its height is 120, recipients land at
            ' 8+120+8 = 136.
            intTop = 0
            intHeight = 0
            intWidth = 0

            If bShowCarrier Then
                panCarrier.Top = intTop + 8
                panCarrier.Left = 6
                intTop = panCarrier.Top
                intHeight = panCarrier.Height
                intWidth = panCarrier.Width
            End If

            If bShowBidInfo Then
                panBidInfo.Top = intTop + intHeight + 8
                panBidInfo.Left = 6
                intTop = panBidInfo.Top
                intHeight = panBidInfo.Height
                intWidth = panBidInfo.Width
            End If

            If bShowRecipients Then
                fraRecipients.Top = intTop + intHeight + 8
                fraRecipients.Left = 6
                ' Recipients and charges are forced to fixed sizes here. The carrier, bid info and
                ' posting panels keep their designer sizes.
                fraRecipients.Height = 186
                fraRecipients.Width = 445
                intTop = fraRecipients.Top
                intHeight = fraRecipients.Height
                intWidth = fraRecipients.Width
            End If

            If bShowCharges Then
                panCharges.Top = intTop + intHeight + 8
                panCharges.Left = 6
                panCharges.Height = 137
                panCharges.Width = 407
                intTop = panCharges.Top
                intHeight = panCharges.Height
                intWidth = panCharges.Width
            End If

            If bShowPostingInfo Then
                panPostingInfo.Top = intTop + intHeight + 8
                panPostingInfo.Left = 6
                intTop = panPostingInfo.Top
                intHeight = panPostingInfo.Height
                intWidth = panPostingInfo.Width
            End If

            ' The bid status labels are hidden for postings, because the posting panel shows its
            ' own active state and dates.
            lblBidStatusLabel.Visible = Not bShowPostingInfo
            lblBidState.Visible = Not bShowPostingInfo

            ' The height covers the last visible panel, the OK/Cancel panel and a 20-pixel margin,
            ' and the width follows the last visible panel. For example, charges at Top 144 with
            ' height 137 and an OK panel 30 high give a client height of 144+137+30+20 = 331.
            Dim intHGT As Integer = intTop + intHeight + panOkCancel.Height + 20
            Dim intWDT As Integer = fraMain.Left * 2 + intWidth + 50
            Me.ClientSize = New System.Drawing.Size(intWDT, intHGT)

            ' The laid-out size becomes the minimum, so OnResize only ever stretches panels beyond
            ' it.
            Me.MinimumSize = Me.Size

            ' OnResize is called directly to stretch the controls to the new client size. It does
            ' nothing while Populating is True.
            OnResize(Nothing)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Routes a chosen contact ID according to mstrContactType. "Agent" goes through
    ''' AgentContactID, with its lookup and UI refresh, while "BillTo" only stores the ID in
    ''' mintBillToContactID without a lookup. Any other value throws, including the case where no
    ''' search has been opened yet.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            If mstrContactType = "Agent" Then
                AgentContactID = Value
            ElseIf mstrContactType = "BillTo" Then
                mintBillToContactID = Value
            Else
                Throw New Exception("Invalid contact type.")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loads the agent contact by ID and refreshes the code, name, connector, default contact
    ''' person and the service combo. A value of 0 or a missing record clears them. Errors are shown
    ''' rather than thrown, and Finally always sets Modified and calls UpdateUI, which is why
    ''' SetBidDataSet resets Modified after calling it.
    ''' </summary>
    Public WriteOnly Property AgentContactID() As Integer
        Set(ByVal Value As Integer)
            Dim objContact As BridaLin.IContacts
            Dim objDT As DataTable
            Dim objDR As DataRow
            Try
                Dim blnGetPerson As Boolean
                Dim lngCurrentContactID As Int32
                Dim lngContactServiceID As Integer

                blnGetPerson = False

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The previous ID is kept so that setting the same contact again preserves the
                ' service the user had selected, instead of jumping to the contact's default
                ' service.
                lngCurrentContactID = mintAgentContactID

                If Value = 0 Then
                    mintAgentContactID = 0
                Else
                    objContact = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                    objDT = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, Value, False).Tables(0)
                    ' A missing record clears the agent after telling the user, exactly as if 0
                    ' had been passed.
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        Value = 0
                        mintAgentContactID = 0
                    Else
                        mintAgentContactID = Nz(objDT.Rows(0)("ContactID"), 0)
                    End If
                End If

                ' The branch depends on mintAgentContactID rather than Value, so both an explicit
                ' 0 and a failed lookup clear the fields. In the else branch, objDT still holds
                ' the contact row fetched above.
                If mintAgentContactID = 0 Then
                    txtAgentContactCode.Text = ""
                    txtAgentContactName.Text = ""
                    mstrAgentTFConnector = ""
                    cboContactService.Items.Clear()
                Else
                    blnGetPerson = True
                    ' The contact's ContactServiceID is the default service. For example, if
                    ' contact 42 is already set with service 7 selected and 42 is set again, 7
                    ' stays selected instead of the default.
                    lngContactServiceID = Nz(objDT.Rows(0)("ContactServiceID"), 0)
                    If lngCurrentContactID = Nz(objDT.Rows(0)("ContactID"), 0) Then
                        If Not cboContactService.SelectedItem Is Nothing Then
                            lngContactServiceID = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).ID
                        End If
                    End If
                    txtAgentContactCode.Text = Nz(objDT.Rows(0)("ContactCode"))
                    txtAgentContactName.Text = Nz(objDT.Rows(0)("ContactName"))
                    mstrAgentTFConnector = Nz(objDT.Rows(0)("TFConnector"))

                    ' The contact's default person is looked up through ContactPersonID only when
                    ' the ID is positive. SetBidDataSet later overwrites the person name with the
                    ' bid's own AgentContactPersonName.
                    If Nz(objDT.Rows(0)("ContactPersonID"), 0) > 0 Then
                        ContactPersonID = Nz(objDT.Rows(0)("ContactPersonID"), 0)
                    End If

                End If

                ' Saved so that a rejected code typed later can be restored on Leave.
                mstrAgentContactCode = txtAgentContactCode.Text

                If blnGetPerson Then
                    ' Get Services for this Contact.

                    objDT = objContact.GetContactServices(pRequestSettings, _
                        pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID).Tables(0)

                    ' The list starts with a blank item of ID 0, so a service ID of 0 selects the
                    ' blank entry. An ID that matches no item leaves nothing selected, and lnkOk
                    ' also saves that as service 0.
                    With cboContactService
                        .Items.Clear()
                        .Items.Add(New basStringUtils.ComboItem("", 0))
                        For Each objDR In objDT.Rows
                            .Items.Add(New basStringUtils.ComboItem(CType(objDR("ServiceDescription"), _
                                String), CType(objDR("ContactServiceID"), Integer)))
                        Next
                        ' The combo is still rebuilt, holding only the blank item, when the
                        ' contact has no services. The message is only a warning.
                        If objDT.Rows.Count = 0 Then
                            MsgBox("Warning! The specified carrier does not have any services.", _
                                MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        End If

                        .DropDownWidth = 200
                        For Each item As basStringUtils.ComboItem In .Items
                            If item.ID = lngContactServiceID Then
                                .SelectedItem = item
                                Exit For
                            End If
                        Next
                    End With
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                Modified = True
                UpdateUI()
                Windows.Forms.Cursor.Current = Cursors.Default
                objContact = Nothing
                If Not objDT Is Nothing Then objDT.Dispose()
                objDR = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same lookup pattern as AgentContactID, for the bill-to contact, without services, person or
    ''' connector. A value of 0 or a missing record clears the code and name. Modified is set and
    ''' UpdateUI runs in every case, including on error.
    ''' </summary>
    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal Value As Integer)
            Dim objDT As DataTable
            Try
                Dim objContact As BridaLin.IContacts

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                If Value = 0 Then
                    mintBillToContactID = 0
                Else
                    objContact = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                    objDT = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, Value, False).Tables(0)
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        Value = 0
                        mintBillToContactID = 0
                    Else
                        mintBillToContactID = Nz(objDT.Rows(0)("ContactID"), 0)
                    End If
                End If

                If mintBillToContactID = 0 Then
                    txtBillToContactCode.Text = ""
                    txtBillToContactName.Text = ""
                Else
                    txtBillToContactCode.Text = Nz(objDT.Rows(0)("ContactCode"))
                    txtBillToContactName.Text = Nz(objDT.Rows(0)("ContactName"))
                End If

                ' Saved so that txtBillToContactCode_Leave can restore the last accepted code
                ' after an invalid entry.
                mstrBillToContactCode = txtBillToContactCode.Text

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                Modified = True
                UpdateUI()
                Windows.Forms.Cursor.Current = Cursors.Default
                If Not objDT Is Nothing Then objDT.Dispose()

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Looks up a contact person by ID and puts the name into txtAgentContactPersonName. A value of
    ''' 0 or no matching row gives an empty name. Modified is set only when no exception occurs,
    ''' because the assignment sits inside the Try.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)
            Dim objDT As DataTable
            Try
                Dim strContactPersonName As String
                Dim objContact As BridaLin.IContacts

                If Value = 0 Then
                    strContactPersonName = ""
                Else
                    objContact = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                    objDT = objContact.GetContactPerson(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, Value).Tables(0)

                    If objDT.Rows.Count = 0 Then
                        strContactPersonName = ""
                    Else
                        strContactPersonName = Nz(objDT.Rows(0)("ContactPersonName"))
                    End If
                End If

                txtAgentContactPersonName.Text = strContactPersonName
                Modified = True
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not objDT Is Nothing Then objDT.Dispose()
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Binds a bid DataSet to the form. It keeps the reference, sets unit labels and enabling,
    ''' loads contacts and text fields, sets the title and posting details, caches totals and builds
    ''' the charges grid. Populating is True throughout so change handlers ignore the loading, and
    ''' Finally clears it and leaves Modified False. If any step throws, it shows the error and
    ''' returns False, for example when an existing posting has no single load-board record.
    ''' </summary>
    Public Function SetBidDataSet(ByRef objDSBid As DataSet) As Boolean
        Dim frmStops As frmBidStops
        Dim blnReadOnly As Boolean
        Dim objDSLoadBoardPosting As DataSet
        Dim objDVCharges As DataView
        Dim objItem As basStringUtils.ComboItem
        Try
            Dim objDR As DataRow

            blnReadOnly = False
            ' Populating suppresses the code-box TextChanged flags, the charge row recalculation
            ' and OnResize while controls and rows are being filled.
            Populating = True

            lnkPostingToggleActive.Visible = False
            mbPostingIsActive = False
            mintLoadBoardPostingID = 0

            ' The form keeps the caller's object rather than a copy. lnkOk's writes, SetAddress
            ' and grid edits are therefore visible to the caller through the reference it passed.
            mobjDSBid = objDSBid
            ' The bid is the first row of the first table. An empty table throws here, and the
            ' method returns False after showing the message.
            objDR = mobjDSBid.Tables(0).Rows(0)
            ' -------------------------------------------------------------------
            ' - set member vars so they don't keep on recalculating
            ' -------------------------------------------------------------------
            mstrBidType = CStr(objDR("BidType"))

            If mstrSystemOfMeasurement = "Metric" Then
                lnkMileage.Text = "Distance (Km):"
                lblCube.Text = "Cube (m" & ChrW(179) & "):"
                lblActualWeight.Text = "Act. Wt. (kg):"
                lblDimWeight.Text = "Dim Wt. (kg):"
                lblLength.Text = "Length (m):"
            Else
                lnkMileage.Text = "Mileage:"
                lblCube.Text = "Cube (ft" & ChrW(179) & "):"
                lblActualWeight.Text = "Act. Wt. (lbs):"
                lblDimWeight.Text = "Dim Wt. (lbs):"
                lblLength.Text = "Length (ft):"
            End If

            ' For an existing bid (BidID not 0), the panels, recipients control and OK link follow
            ' the form's read-only state. A new bid keeps its designer enabling.
            If Nz(objDR("BidID") <> 0) Then
                SetControlsEnabled(panCarrier, Not Me.IsReadOnly)
                SetControlsEnabled(panBidInfo, Not Me.IsReadOnly)
                SetControlsEnabled(panCharges, Not Me.IsReadOnly)
                Me.ctlBidRecipients.SetEnabled = Not Me.IsReadOnly
                Me.SetControlEnabled(Me.lnkOk, Not Me.IsReadOnly)
            End If

            ' -------------------------------------------------------------------
            ' - bind controls to data
            ' -------------------------------------------------------------------

            AgentContactID = Nz(objDR("AgentContactID"), 0)

            ' select the service in the combobox that was sent. If that service doesn't
            ' match any of the ones returned for this agent then a blank item will be selected.
            For Each objItem In cboContactService.Items
                ' AgentContactID has just rebuilt the combo for this agent, so this match against
                ' the bid's stored service ID overrides whatever default it selected.
                If objItem.ID = Nz(objDR("AgentContactServiceID"), 0) Then
                    cboContactService.SelectedItem = objItem
                    Exit For
                End If
            Next

            ' BillToContactID performs its own lookup and sets Modified, which the end of this
            ' method resets.
            BillToContactID = Nz(objDR("BillToContactID"), 0)

            ' Replaces any default person name that AgentContactID filled in from the contact
            ' record.
            txtAgentContactPersonName.Text = Nz(objDR("AgentContactPersonName"))
            txtReferenceNumber.Text = Nz(objDR("ReferenceNumber"))
            txtComments.Text = Nz(objDR("Comments"))
            ' The label starts from the stored BidAmount. CalculateBidTotal near the end replaces
            ' it with the sum of the charge rows.
            lblTotalAmount.Text = "Total Amount: " & Format(Nz(objDR("BidAmount"), 0), "Currency")

            txtOriginAddress.Text = Nz(objDR("OriginAddress"))

            ' Pickup and dropoff dates load from the Begin integer columns only. lnkOk writes that
            ' same date into both the Begin and End columns.
            datPickupRequested.IntValue = objDR("PickupRequestedDateTimeBeginInt")
            timPickupRequestedBegin.Value = Nz(objDR("PickupRequestedDateTimeBeginTime"))
            timPickupRequestedEnd.Value = Nz(objDR("PickupRequestedDateTimeEndTime"))

            datDropoffRequested.IntValue = objDR("DropoffRequestedDateTimeBeginInt")
            timDropoffRequestedBegin.Value = Nz(objDR("DropoffRequestedDateTimeBeginTime"))
            timDropoffRequestedEnd.Value = Nz(objDR("DropoffRequestedDateTimeEndTime"))

            txtDestinationAddress.Text = Nz(objDR("DestinationAddress"))

            tfdecMileage.Value = Nz(objDR("Mileage"), 0)
            tfdecPieces.Value = Nz(objDR("Pieces"), 0)
            tfdecPallets.Value = Nz(objDR("Pallets"), 0)

            tfdecActualWeight.Value = Nz(objDR("ActualWeight"), 0)
            tfdecDimWeight.Value = Nz(objDR("DimWeight"), 0)
            tfdecCube.Value = Nz(objDR("Cube"), 0)
            tfdecLength.Value = Nz(objDR("Length"), 0)

            tfdecNumberOfStops.Value = Nz(objDR("NumberOfStops"), 0)

            lblBidState.Text = Nz(objDR("BidState"))
            ctlBidRecipients.SystemOfMeasurement = mstrSystemOfMeasurement
            If mbIsNewRequest Then
                ' Only add default carriers if this is a new bid.
                ctlBidRecipients.BidDataset = mobjDSBid
            End If

            txtRateReferenceNumber.Text = objDR("RateReferenceNumber").ToString()
            datRateExpirationDateTime.IntValue = Nz(objDR("RateExpirationDateTimeInt"), 0)
            txtCommodityDescription.Text = Nz(objDR("CommodityDescription"))
            txtPackageTypeDescription.Text = Nz(objDR("PackageTypeDescription"))
            txtEquipmentRequirements.Text = Nz(objDR("EquipmentRequirements"))
            tfdecBidAmount.Value = Nz(objDR("BidAmount"), 0)
            tfdecServiceGuideTransitDays.Value = Nz(objDR("ServiceGuideTransitDays"), 0)

            ' -------------------------------------------------------------------
            ' - set window title
            ' -------------------------------------------------------------------
            objDR = Nothing

            ' The window title depends on the bid type and on whether BidID is 0. It reads new or
            ' edit posting for postings, and new bid request or edit bid otherwise.
            If mstrBidType = "Post" Then
                If mobjDSBid.Tables(0).Rows(0)("BidID") = 0 Then
                    Me.Text = "Create New Posting"
                    lblPostingIsActive.Text = ""
                    lblPostingPostedDate.Text = ""
                    lblPostingRemovedDate.Text = ""
                Else
                    Me.Text = "Edit Posting"

                    ' Try to retrieve the load board posting record.
                    objDSLoadBoardPosting = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids).GetLoadBoardPostingByBidID( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        CType(mobjDSBid.Tables(0).Rows(0)("BidID"), Integer))

                    ' Exactly one posting row is required for an existing posting. Zero or several
                    ' rows throw, and the method returns False after showing the message.
                    If objDSLoadBoardPosting.Tables(0).Rows.Count = 1 Then
                        With objDSLoadBoardPosting.Tables(0).Rows(0)
                            mbPostingIsActive = CType(Nz(.Item("IsActive"), False), Boolean)
                            mintLoadBoardPostingID = CType(.Item("LoadBoardPostingID"), Integer)
                            ' An active posting shows "Active" with the link "Remove Posting", and
                            ' an inactive one shows "Inactive" with "Re-Activate Posting".
                            lblPostingIsActive.Text = CType(IIf(mbPostingIsActive, "Active", "Inactive"), String)
                            lnkPostingToggleActive.Visible = True
                            lnkPostingToggleActive.Text = CType(IIf(mbPostingIsActive, "Remove Posting", "Re-Activate Posting"), String)

                            If IsDBNull(.Item("PostedDate")) Then
                                lblPostingPostedDate.Text = ""
                            Else
                                lblPostingPostedDate.Text = .Item("PostedDate").ToString()
                            End If
                            If IsDBNull(.Item("RemovedDate")) Then
                                lblPostingRemovedDate.Text = ""
                            Else
                                lblPostingRemovedDate.Text = .Item("RemovedDate").ToString()
                            End If
                        End With
                    Else
                        Throw New Exception("An error occurred retrieving posting details.")
                    End If
                End If

            Else
                If mobjDSBid.Tables(0).Rows(0)("BidID") = 0 Then
                    Me.Text = "Request New Bids"
                Else
                    Me.Text = "Edit Bid"
                End If
            End If

            ' " (Read Only)" is appended after the title is chosen, whichever of the four titles
            ' applies.
            Me.Text &= IIf(Me.IsReadOnly, " (Read Only)", "")

            ' -------------------------------------------------------------------
            ' - calculate totals
            ' -------------------------------------------------------------------
            mdecTotalPallets = Nz(mobjDSBid.Tables(0).Rows(0)("Pallets"), 0)
            ' These cached values feed the default quantities in Charges_ColumnChanging. They come
            ' from the stored row, not from the boxes filled above, so they match as long as the
            ' user has not edited those boxes.
            mdecTotalPieces = Nz(mobjDSBid.Tables(0).Rows(0)("Pieces"), 0)
            mdecTotalActualWeight = Nz(mobjDSBid.Tables(0).Rows(0)("ActualWeight"), 0)
            mdecTotalDimWeight = Nz(mobjDSBid.Tables(0).Rows(0)("DimWeight"), 0)
            mdecTotalCube = Nz(mobjDSBid.Tables(0).Rows(0)("Cube"), 0)
            mdecTotalMileage = Nz(mobjDSBid.Tables(0).Rows(0)("Mileage"), 0)
            mdecNumberOfStops = Nz(mobjDSBid.Tables(0).Rows(0)("NumberOfStops"), 0)

            ' --------------------------------------------------------------------
            ' - charges data grid
            ' --------------------------------------------------------------------
            mobjDTCharges = mobjDSBid.Tables("BidCharges")
            ' Runs after mobjDTCharges is set, because it checks every existing charge's ChargeID
            ' against the lookup list it builds.
            SetupTableStyle()

            objDVCharges = New DataView(mobjDTCharges)
            grdCharges.DataSource = objDVCharges
            grdCharges.SetDataBinding(objDVCharges, "")

            ' RowChanged and RowDeleting both go to Charges_RowChanged, which tells them apart by
            ' e.Action. The handlers attach to the table itself, so rows changed in code raise
            ' them too, not only edits made in the grid.
            AddHandler CType(grdCharges.DataSource, DataView).Table.RowChanged, New DataRowChangeEventHandler(AddressOf Charges_RowChanged)
            AddHandler CType(grdCharges.DataSource, DataView).Table.RowDeleting, New DataRowChangeEventHandler(AddressOf Charges_RowChanged)
            AddHandler CType(grdCharges.DataSource, DataView).Table.ColumnChanging, New DataColumnChangeEventHandler(AddressOf Charges_ColumnChanging)

            ' A read-only form blocks adding, editing and deleting charge rows through the view.
            CType(grdCharges.DataSource, DataView).AllowNew = Not Me.IsReadOnly
            CType(grdCharges.DataSource, DataView).AllowEdit = Not Me.IsReadOnly
            CType(grdCharges.DataSource, DataView).AllowDelete = Not Me.IsReadOnly

            ' 0 is passed because nothing is being deleted. The label now shows the sum of
            ' ChargeAmount over all non-deleted rows.
            CalculateBidTotal(0)

            ' Reset because AgentContactID and BillToContactID set Modified while loading.
            Modified = False
            mbInColumnChangingChargeCodeEvent = False

            Return True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            ' Modified is cleared even when loading failed, and Populating ends before the final
            ' UpdateUI.
            Modified = False
            If Not blnReadOnly Then
                UpdateUI()
            End If
            If Not frmStops Is Nothing Then frmStops.Dispose()
            frmStops = Nothing
            objDVCharges = Nothing
            objItem = Nothing
            Populating = False
            If Not objDSLoadBoardPosting Is Nothing Then objDSLoadBoardPosting.Dispose()

            UpdateUI()
        End Try
    End Function

    ''' <summary>
    ''' Builds the charge-code lookup list and the grid's column styles for the "BidCharges" table:
    ''' code, description dropdown, unit charge, units dropdown, quantity, read-only amount and
    ''' comments. Errors are shown rather than thrown. If a lookup fails before the style is
    ''' installed, the grid keeps whatever style it had.
    ''' </summary>
    Private Sub SetupTableStyle()
        Try
            Dim objDGTS As DataGridTableStyle
            Dim objDGCS As DataGridTextBoxColumn
            Dim objDGCBC As ChargeCodeDataGridComboBoxColumn

            Dim objDGCSCombo As PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn
            Dim objDT As DataTable
            Dim objDR As DataRow
            Dim objDRCode As DataRow
            Dim objLookups As BridaLin.ILookups
            Dim intChargeID As Integer
            Dim blnChargeCodeFound As Boolean
            Dim objNewDR As DataRow

            objLookups = CType(pobjRemotingHelper.GetObject( _
                Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

            mobjDTChargeCodes = New DataTable("ChargeCodes")
            ' The GetCharges result replaces the empty table created on the line above.
            mobjDTChargeCodes = objLookups.GetCharges(pRequestSettings, _
                pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, False).Tables(0)

            ' The blank entry with ChargeID 0 gives a code-less row something to match, and gives
            ' the description dropdown an empty choice.
            objNewDR = mobjDTChargeCodes.NewRow()
            objNewDR("ChargeID") = 0
            objNewDR("ChargeCode") = ""
            objNewDR("ChargeDescription") = ""
            mobjDTChargeCodes.Rows.Add(objNewDR)


            ' Every existing charge's ChargeID must be in the lookup list so that its description
            ' can show and Charges_RowChanged can map its code. Missing IDs are fetched one at a
            ' time from the service.
            For Each objDR In mobjDTCharges.Rows
                intChargeID = CType(objDR("ChargeID"), Integer)
                ' - check to make sure ChargeID is in our table...
                blnChargeCodeFound = False
                For Each objDRCode In mobjDTChargeCodes.Rows
                    If objDRCode("ChargeID") = intChargeID Then
                        blnChargeCodeFound = True
                        Exit For
                    End If
                Next

                If Not blnChargeCodeFound Then
                    ' - The charge ID was not found in our table...get the charge code for it
                    '   and add it to our table.
                    objDT = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberLoginID, intChargeID).Tables(0)

                    ' A charge the service cannot return is reported by its code and left out of
                    ' the lookup list. The charge row itself stays on the bid.
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Charge code '" & Nz(objDR("ChargeCode")) & _
                            "' could not be retrieved from the database.", _
                            MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    Else
                        objNewDR = mobjDTChargeCodes.NewRow()
                        objNewDR("ChargeID") = objDT.Rows(0)("ChargeID")
                        objNewDR("ChargeCode") = objDT.Rows(0)("ChargeCode")
                        objNewDR("ChargeDescription") = objDT.Rows(0)("ChargeDescription")
                        mobjDTChargeCodes.Rows.Add(objNewDR)
                    End If
                End If
            Next

            ' AcceptChanges marks the added rows Unchanged. Lookups elsewhere skip only Deleted
            ' rows, so these rows remain usable.
            mobjDTChargeCodes.AcceptChanges()

            ' - main table setup
            objDGTS = New DataGridTableStyle()
            ' The MappingName must equal the table name "BidCharges", or the grid will not apply
            ' this style.
            objDGTS.MappingName = "BidCharges"

            ' - charge code
            objDGCS = New DataGridTextBoxColumn()
            With objDGCS
                .NullText = ""
                .MappingName = "ChargeCode"
                .HeaderText = "Code"
                .Width = 40
            End With
            objDGTS.GridColumnStyles.Add(objDGCS)

            ' - charge description
            objDGCBC = New ChargeCodeDataGridComboBoxColumn()
            ' The description dropdown is sorted by description, and each item carries its
            ' ChargeID. This lets Charges_ColumnChanging map a picked description back to its
            ' code.
            With objDGCBC
                .NullText = ""
                .MappingName = "ChargeDescription"
                .HeaderText = "Charge Description"
                .Width = 120
                For Each objDR In mobjDTChargeCodes.Select("", "ChargeDescription")
                    .ColumnComboBox.Items.Add(New basStringUtils.ComboItem(CType(objDR("ChargeDescription"), String), CType(objDR("ChargeID"), Integer)))
                Next
                .ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                .ColumnComboBox.DropDownWidth = 200
            End With
            objDGTS.GridColumnStyles.Add(objDGCBC)

            ' - unit charge
            objDGCS = New DataGridTextBoxColumn()
            With objDGCS
                .NullText = ""
                .MappingName = "UnitCharge"
                .HeaderText = "Unit Charge"
                .Format = "0.00"
            End With
            objDGTS.GridColumnStyles.Add(objDGCS)

            ' - charge units
            objDGCSCombo = New DataGridTextBoxCombo.DataGridComboBoxColumn()

            With objDGCSCombo
                .MappingName = "ChargeUnits"
                .HeaderText = "Units"
                .Width = 120

                Dim objCombo As DataGridTextBoxCombo.NoKeyUpCombo
                ' Unit choices come from GetRateTypes for the current measurement system, with a
                ' blank first item for no units. Charges_ColumnChanging matches these
                ' descriptions, such as "Per Mile" or "Per Kilo".
                objDT = objLookups.GetRateTypes(pRequestSettings, mstrSystemOfMeasurement).Tables(0)

                objCombo = .ColumnComboBox
                objCombo.DropDownStyle = ComboBoxStyle.DropDownList
                objCombo.Items.Clear()
                objCombo.Items.Add("")
                For Each objDR In objDT.Rows
                    objCombo.Items.Add(objDR("RateTypeDescription"))
                Next
                objCombo.SelectedIndex = 0
                objCombo = Nothing
            End With

            objDGTS.GridColumnStyles.Add(objDGCSCombo)

            ' - charge unit quantity
            objDGCS = New DataGridTextBoxColumn()
            With objDGCS
                .NullText = ""
                .MappingName = "ChargeUnitQuantity"
                .HeaderText = "Quantity"
            End With
            objDGTS.GridColumnStyles.Add(objDGCS)

            ' - charge amount
            objDGCS = New DataGridTextBoxColumn()
            With objDGCS
                .NullText = ""
                .MappingName = "ChargeAmount"
                .HeaderText = "Charge Amt"
                .Format = "c"
                ' ChargeAmount cannot be edited in the grid. It is computed by
                ' CalculateRowChargeTotals, and for percentage units also in
                ' Charges_ColumnChanging.
                .ReadOnly = True
            End With
            objDGTS.GridColumnStyles.Add(objDGCS)

            ' - comments
            objDGCS = New DataGridTextBoxColumn()
            With objDGCS
                .NullText = ""
                .MappingName = "ChargeComments"
                .HeaderText = "Comments"
            End With
            objDGTS.GridColumnStyles.Add(objDGCS)

            ' - set the table style into the data grid
            grdCharges.TableStyles.Clear()
            grdCharges.TableStyles.Add(objDGTS)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

#End Region

#Region " Private Functionality "

    ''' <summary>
    ''' Runs the base initialization with Populating True, so this form's handlers that check
    ''' Populating ignore anything it triggers. It then ends with UpdateUI. Exceptions are rethrown
    ''' to the constructor.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            Populating = True
            MyBase.TFInitializeForm()
        Catch ex As Exception

            Throw ex

        Finally
            Populating = False
            UpdateUI()

        End Try
    End Sub

    ''' <summary>
    ''' Labels the amount field "Current Offer:" for postings and "Bid Amount:" otherwise. The field
    ''' is editable only on a posting that is not read-only, because for bids lnkOk derives the
    ''' amount from the summed charges.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lblBidAmount.Text = CStr(IIf(mstrBidType = "Post", "Current Offer:", "Bid Amount:"))
        tfdecBidAmount.Enabled = mstrBidType = "Post" And Not Me.IsReadOnly
        MyBase.UpdateUI()
    End Sub

#End Region

#Region " Event Sinks "

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Modified is cleared before DialogResult closes the form, so OnClosing treats the form as
        ' unmodified. Grid edits already made stay in the caller's charges table.
        Me.Modified = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validates, copies control values into the bid row and closes with OK. ValidateBid throws on
    ''' any failure. That exception is caught and shown, the form stays open, and the bid row is
    ''' left unchanged.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objDR As DataRow
        Try
            Dim decBidAmount As Decimal
            Dim objDRBid As DataRow

            Me.ValidateBid()

            objDRBid = mobjDSBid.Tables(0).Rows(0)

            With objDRBid
                ' The Begin and End columns of each window receive the same date integer, and only
                ' the times differ.
                .Item("PickupRequestedDateTimeBeginInt") = datPickupRequested.IntValue
                .Item("PickupRequestedDateTimeBeginTime") = timPickupRequestedBegin.Value

                .Item("PickupRequestedDateTimeEndInt") = datPickupRequested.IntValue
                .Item("PickupRequestedDateTimeEndTime") = timPickupRequestedEnd.Value

                .Item("DropoffRequestedDateTimeBeginInt") = datDropoffRequested.IntValue
                .Item("DropoffRequestedDateTimeBeginTime") = timDropoffRequestedBegin.Value

                .Item("DropoffRequestedDateTimeEndInt") = datDropoffRequested.IntValue
                .Item("DropoffRequestedDateTimeEndTime") = timDropoffRequestedEnd.Value

                .Item("Mileage") = tfdecMileage.Value
                .Item("Pieces") = tfdecPieces.Value
                .Item("Pallets") = tfdecPallets.Value
                .Item("ActualWeight") = tfdecActualWeight.Value
                .Item("DimWeight") = tfdecDimWeight.Value
                .Item("Cube") = tfdecCube.Value
                .Item("Length") = tfdecLength.Value

                .Item("NumberOfStops") = tfdecNumberOfStops.Value

                .Item("Comments") = txtComments.Text
                .Item("PackageTypeDescription") = txtPackageTypeDescription.Text
                .Item("CommodityDescription") = txtCommodityDescription.Text
                .Item("EquipmentRequirements") = txtEquipmentRequirements.Text
                .Item("ServiceGuideTransitDays") = tfdecServiceGuideTransitDays.Value

                ' For a posting, only the offer amount is copied from its field, and carrier and
                ' charge columns are left as they were.
                If mstrBidType = "Post" Then
                    .Item("BidAmount") = tfdecBidAmount.Value
                Else
                    ' A new bid request writes no carrier, service, reference or amount. Only an
                    ' existing bid gets those columns.
                    If Not mbIsNewRequest Then
                        ' - compute total charges
                        For Each objDR In mobjDSBid.Tables("BidCharges").Rows
                            If objDR.RowState <> DataRowState.Deleted Then
                                decBidAmount += Nz(objDR("ChargeAmount"), 0)
                            End If
                        Next

                        .Item("BillToContactID") = mintBillToContactID
                        .Item("AgentContactID") = mintAgentContactID

                        ' With no selection the service is saved as 0, the same as choosing the
                        ' blank item.
                        If cboContactService.SelectedItem Is Nothing Then
                            .Item("AgentContactServiceID") = 0
                        Else
                            .Item("AgentContactServiceID") = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).ID
                        End If

                        .Item("AgentContactPersonName") = txtAgentContactPersonName.Text
                        .Item("ReferenceNumber") = txtReferenceNumber.Text

                        .Item("BidAmount") = decBidAmount
                        .Item("RateReferenceNumber") = txtRateReferenceNumber.Text
                        ' The carrier name, service description and SCAC columns are blanked on
                        ' every save of an existing bid.
                        .Item("CarrierName") = ""
                        .Item("CarrierServiceDescription") = ""
                        .Item("CarrierSCAC") = ""
                        .Item("RateExpirationDateTimeInt") = datRateExpirationDateTime.IntValue

                        ' Set the rate expiration time...
                        If datRateExpirationDateTime.IntValue = 0 Then
                            ' If date was invalid clear time too.
                            .Item("RateExpirationDateTimeTime") = ""
                        Else
                            ' ...always to the end of the day.
                            .Item("RateExpirationDateTimeTime") = "23:59"
                        End If

                    End If

                End If
            End With
            objDRBid = Nothing

            ' Modified is cleared before OK closes the form, so OnClosing sets mbClosing and later
            ' row events are ignored.
            Me.Modified = False
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objDR = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Flags typing in either code box. The flag is not set while Populating, so code that fills
    ''' the boxes does not cause a lookup on Leave.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.TextChanged, txtBillToContactCode.TextChanged
        If Not Me.Populating Then
            If sender Is txtAgentContactCode Then
                mbAgentCodeModified = True
            ElseIf sender Is txtBillToContactCode Then
                mbBillToCodeModified = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the flag on entry, so leaving the box without typing skips the service call.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Enter, txtBillToContactCode.Enter
        If sender Is txtAgentContactCode Then
            mbAgentCodeModified = False
        Else
            mbBillToCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves an edited agent code box. A blank code clears the agent. Any other
    ''' code is looked up by code under SearchContextSubscriberID, while ID lookups use
    ''' SubscriberID. A match goes through AgentContactID, and no match restores the last accepted
    ''' code and returns focus to the box.
    ''' </summary>
    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Leave
        Dim objDT As DataTable
        Try
            If mbAgentCodeModified Then
                ' Trim makes a code of only spaces count as blank, which clears the agent.
                If Trim(txtAgentContactCode.Text) = "" Then
                    AgentContactID = 0
                Else
                    objDT = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SearchContextSubscriberID, txtAgentContactCode.Text).Tables(0)

                    ' -------------------------------------------------------
                    ' - Carrier code field is being tabbed out of.
                    ' - If code is valid then get the carrier info.
                    ' -------------------------------------------------------
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Restoring the text raises TextChanged, which sets the flag again, so the
                        ' flag is cleared right after. Finally clears it once more.
                        txtAgentContactCode.Text = mstrAgentContactCode
                        mbAgentCodeModified = False
                        txtAgentContactCode.Focus()
                    Else
                        AgentContactID = CType(objDT.Rows(0)("ContactID"), Integer)
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            mbAgentCodeModified = False
            If Not objDT Is Nothing Then objDT.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Bill-to counterpart of txtAgentContactCode_Leave. A blank code clears the bill-to, a found
    ''' code goes through BillToContactID, and an unknown code restores mstrBillToContactCode and
    ''' keeps focus.
    ''' </summary>
    Private Sub txtBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Leave
        Dim objDT As DataTable
        Try
            If mbBillToCodeModified Then
                If Trim(txtBillToContactCode.Text) = "" Then
                    BillToContactID = 0
                Else
                    objDT = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SearchContextSubscriberID, txtBillToContactCode.Text).Tables(0)

                    ' -------------------------------------------------------
                    ' - Carrier code field is being tabbed out of.
                    ' - If code is valid then get the carrier info.
                    ' -------------------------------------------------------
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' As on the agent side, restoring the text re-raises TextChanged, so the
                        ' flag is reset immediately afterwards.
                        txtBillToContactCode.Text = mstrBillToContactCode
                        mbBillToCodeModified = False
                        txtBillToContactCode.Focus()
                    Else
                        BillToContactID = CType(objDT.Rows(0)("ContactID"), Integer)
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            mbBillToCodeModified = False
            If Not objDT Is Nothing Then objDT.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search modally for either the agent or the bill-to contact, seeded with
    ''' the current code. mstrContactType is set before the dialog opens, so the ContactID setter
    ''' updates the matching contact while this form is the dialog's ReturnForm.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked
        Dim frm As frmContactSearch
        Try
            frm = New frmContactSearch

            frm.MdiParent = Nothing
            frm.ReturnForm = Me

            If sender Is lnkGetAgentCode Then
                mstrContactType = "Agent"
                frm.ContactType = "Agent"
                frm.ContactCode = txtAgentContactCode.Text
            Else
                mstrContactType = "BillTo"
                frm.ContactType = "BillTo"
                frm.ContactCode = txtBillToContactCode.Text
            End If

            frm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            frm.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact-person picker for the current agent, seeded with the current person name.
    ''' With no agent set it throws before creating the dialog, and the message is shown instead.
    ''' </summary>
    Private Sub lnkStopContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStopContact.LinkClicked
        Dim frm As frmContactPersons
        Try
            If mintAgentContactID = 0 Then
                Throw New Exception("Carrier has not been specified.")
            End If


            frm = New frmContactPersons()

            frm.ReturnForm = Me
            frm.ContactID = mintAgentContactID
            frm.ContactPersonName = txtAgentContactPersonName.Text
            frm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not frm Is Nothing Then frm.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Runs before a charge cell value is stored. A new ChargeCode is resolved against
    ''' mobjDTChargeCodes, then against the service, to fill the description and type or blank the
    ''' code. A description picked from the dropdown writes its code. A new units value sets the
    ''' quantity from the cached totals and, for percentage units, the amount. Errors are shown, not
    ''' thrown.
    ''' </summary>
    Private Sub Charges_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        Dim objDT As DataTable
        Dim objForm As Form
        Dim objItem As basStringUtils.ComboItem
        Try
            Dim objLookups As BridaLin.ILookups
            Dim dclUnitQuantity As Decimal
            Dim strChargeCode As String
            Dim strChargeDescription As String
            Dim objNewDR As DataRow
            Dim objColumnStyle As ChargeCodeDataGridComboBoxColumn
            Dim aobjDR() As DataRow

            ' --- charge code column
            objLookups = CType(pobjRemotingHelper.GetObject( _
                Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

            If e.Column.ColumnName = "ChargeCode" Then

                ' Set before ChargeDescription is written below, because that write raises this
                ' handler again for the description column.
                mbInColumnChangingChargeCodeEvent = True

                ' An empty code clears the description and type. Charges_RowChanged later sets
                ' ChargeID to 0, since no lookup row has a matching non-empty code.
                If Nz(e.ProposedValue) = "" Then
                    e.Row("ChargeDescription") = ""
                    e.Row("ChargeType") = ""

                Else
                    strChargeCode = CType(e.ProposedValue, String)

                    ' --- find charge code in our charge code table...first
                    aobjDR = mobjDTChargeCodes.Select("ChargeCode='" & Replace(strChargeCode, "'", "''") & "'")

                    If aobjDR.Length = 0 Then ' --- get the charge from the database
                        objDT = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, strChargeCode).Tables(0)

                        ' An unknown code is replaced with an empty proposed value, so the cell
                        ' ends up blank along with its description and type.
                        If objDT.Rows.Count = 0 Then
                            e.ProposedValue = ""
                            e.Row("ChargeDescription") = ""
                            e.Row("ChargeType") = ""
                        Else ' - log new charge code to the array so that the 
                            '      ChargeCodeChanged event can later find the charge code
                            '      without having to go back to the db

                            strChargeCode = Nz(objDT.Rows(0)("ChargeCode"))
                            strChargeDescription = Nz(objDT.Rows(0)("ChargeDescription"))

                            objColumnStyle = New ChargeCodeDataGridComboBoxColumn()
                            ' The description combo is refilled from the enlarged list, still
                            ' sorted by description, so the newly fetched charge can be picked and
                            ' mapped by its ID.
                            objColumnStyle = CType(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn)

                            objNewDR = mobjDTChargeCodes.NewRow()
                            objNewDR("ChargeID") = objDT.Rows(0)("ChargeID")
                            objNewDR("ChargeCode") = strChargeCode
                            objNewDR("ChargeDescription") = objDT.Rows(0)("ChargeDescription")
                            ' The fetched charge is added to the list so later code lookups and
                            ' Charges_RowChanged's ChargeID mapping find it without another
                            ' service call.
                            mobjDTChargeCodes.Rows.Add(objNewDR)
                            mobjDTChargeCodes.AcceptChanges()

                            objColumnStyle.ColumnComboBox.Items.Clear()
                            For Each objNewDR In mobjDTChargeCodes.Select("", "ChargeDescription")
                                objColumnStyle.ColumnComboBox.Items.Add(New basStringUtils.ComboItem(CType(objNewDR("ChargeDescription"), String), CType(objNewDR("ChargeID"), Integer)))
                            Next

                            ' The proposed value becomes the code exactly as the lookup returned
                            ' it, so the stored cell matches the lookup row used for ChargeID
                            ' mapping.
                            e.ProposedValue = strChargeCode
                            e.Row("ChargeDescription") = strChargeDescription
                            e.Row("ChargeType") = Nz(objDT.Rows(0)("ChargeType"))
                        End If
                    Else
                        strChargeCode = Nz(aobjDR(0)("ChargeCode"))
                        strChargeDescription = Nz(aobjDR(0)("ChargeDescription"))
                        e.Row("ChargeDescription") = strChargeDescription
                        e.Row("ChargeType") = Nz(aobjDR(0)("ChargeType"))
                        e.ProposedValue = strChargeCode
                    End If
                End If

                mbInColumnChangingChargeCodeEvent = False

            ElseIf e.Column.ColumnName = "ChargeDescription" Then
                ' - When user selects a charge description from the dropdown, set the 
                '   charge code into the cell also
                objItem = CType(CType(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn).ColumnComboBox.SelectedItem, basStringUtils.ComboItem)
                ' The ChargeID comes from the combo's selected item, not from e.ProposedValue.
                ' While mbInColumnChangingChargeCodeEvent is True the code is left alone, because
                ' a ChargeCode change caused this write.
                If Not objItem Is Nothing Then
                    For Each objNewDR In mobjDTChargeCodes.Rows
                        If objNewDR("ChargeID") = objItem.ID Then
                            If mbInColumnChangingChargeCodeEvent Then Exit For
                            e.Row("ChargeCode") = objNewDR("ChargeCode")
                            Exit For
                        End If
                    Next
                End If

            ElseIf e.Column.ColumnName = "ChargeUnits" Then
                ' The quantity is recomputed only when the units actually change. Weight units
                ' take actual or dim weight, distance units take mileage, and piece and pallet
                ' units take those counts. Any other unit, including blank, gives 0.
                If e.ProposedValue <> e.Row("ChargeUnits") Then
                    Select Case e.ProposedValue
                        Case "Per Pound", "Per CWT", "Per Kilo" : dclUnitQuantity = mdecTotalActualWeight
                        Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)" : dclUnitQuantity = mdecTotalDimWeight
                        Case "Per Mile", "Per Km" : dclUnitQuantity = mdecTotalMileage
                        Case "Per Stop"
                            dclUnitQuantity = mdecNumberOfStops
                            ' The first two stops are free: 2 or fewer stops give a quantity of 0,
                            ' and 5 stops give 3.
                            dclUnitQuantity = CType(IIf(dclUnitQuantity <= 2, 0, dclUnitQuantity - 2), Decimal)
                        Case "Per Piece" : dclUnitQuantity = mdecTotalPieces
                        Case "Per Pallet" : dclUnitQuantity = mdecTotalPallets
                        Case Else : dclUnitQuantity = 0
                    End Select
                    ' The quantity is written into the row first, because the percentage
                    ' calculation below reads it back from the row.
                    e.Row("ChargeUnitQuantity") = dclUnitQuantity

                    Select Case e.ProposedValue
                        ' During ColumnChanging the row still holds the old units, so the proposed
                        ' units are passed explicitly. Other unit types get their amount from
                        ' Charges_RowChanged once the row change is committed.
                        Case "% of Net", "% of Gross"
                            e.Row("ChargeAmount") = BridaLin.ClientObjects.clsDataFunctions.CalculateChargeAmount(CType(Nz(e.Row("UnitCharge"), 0), Decimal), _
                                                                                            CType(Nz(e.Row("ChargeUnitQuantity"), 0), Decimal), _
                                                                                            CType(e.ProposedValue, String), Nz(e.Row("ChargeType")), _
                                                                                            e.Row.Table, pintCurrencyPrecision)
                    End Select

                    ' Refresh makes the grid show the quantity and amount just written into other
                    ' columns of the same row.
                    grdCharges.Refresh()

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not objDT Is Nothing Then objDT.Dispose()
            objDT = Nothing
            If Not objForm Is Nothing Then objForm.Dispose()
            objForm = Nothing
            objItem = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Computes one row's ChargeAmount from its unit charge, quantity, units and type using the
    ''' shared CalculateChargeAmount, passing the whole charges table. It then calls
    ''' RecalculateDependentCharges on that table. Populating is True meanwhile, so these writes do
    ''' not re-enter Charges_RowChanged.
    ''' </summary>
    Private Sub CalculateRowChargeTotals(ByRef objDR As DataRow)
        Try
            Populating = True

            objDR("ChargeAmount") = BridaLin.ClientObjects.clsDataFunctions.CalculateChargeAmount(CType(Nz(objDR("UnitCharge"), 0), Decimal), _
                                                                            CType(Nz(objDR("ChargeUnitQuantity"), 0), Decimal), _
                                                                            Nz(objDR("ChargeUnits")), Nz(objDR("ChargeType")), _
                                                                            objDR.Table, pintCurrencyPrecision)

            RecalculateDependentCharges(objDR.Table)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Populating = False

        End Try
    End Sub

    ' - validate outgoing bid...make sure it has everything to ship it in the morning
    Private Function ValidateBid() As Boolean
        ' Checks in this order: commodity, equipment and handling-unit descriptions must be
        ' non-empty. Postings need nothing more, new requests need at least one recipient, and
        ' existing bids need a carrier and a nonzero ChargeID on every non-deleted charge. Each
        ' failure throws with a user message, and success returns True.
        Try
            Dim objDR As DataRow

            If txtCommodityDescription.Text = "" Then
                Throw New Exception("Please enter commodity description.")
            ElseIf txtEquipmentRequirements.Text = "" Then
                Throw New Exception("Please enter equipment requirements.")
            ElseIf txtPackageTypeDescription.Text = "" Then
                Throw New Exception("Please enter handling unit description.")
            ElseIf mstrBidType = "Post" Then

            Else
                If mbIsNewRequest Then
                    If ctlBidRecipients.RecipientCount = 0 Then
                        Throw New Exception("You cannot create a bid request without any recipients.")
                    End If
                Else
                    If mintAgentContactID = 0 Then
                        Throw New Exception("Please specify carrier.")
                    End If

                    For Each objDR In mobjDSBid.Tables("BidCharges").Rows
                        ' - make sure charges have a our charge code (not the carriers)
                        If objDR.RowState <> DataRowState.Deleted Then
                            ' Charges_RowChanged sets ChargeID to 0 when a row's code is not in
                            ' mobjDTChargeCodes, and this check catches such rows.
                            If Nz(objDR("ChargeID"), 0) = 0 Then
                                Throw New Exception("All charges must have a charge code specified before you can save this bid.")
                            End If
                        End If
                    Next
                End If
            End If

            Return True

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' Handles both RowChanged and RowDeleting on the charges table. Outside Populating and
    ''' closing, it marks the form modified and recalculates an added or changed row's amount. It
    ''' also maps the row's ChargeCode to a ChargeID through mobjDTChargeCodes, using 0 when the
    ''' code is absent, and refreshes the total label.
    ''' </summary>
    Private Sub Charges_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Try
            Dim objDR2 As DataRow
            Dim objLookups As BridaLin.ILookups
            Dim strChargeCode As String
            Dim intChargeID As Integer
            Dim dclChargeAmount As Decimal
            Dim blnCodeValid As Boolean
            Dim blnChargeCodeFound As Boolean

            ' Returns before any work once OnClosing has set mbClosing, so events raised while
            ' closing an unmodified form change nothing.
            If mbClosing Then Exit Sub

            dclChargeAmount = 0
            blnCodeValid = False

            If Not Me.Populating Then
                Try
                    objLookups = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

                    strChargeCode = Nz(e.Row("ChargeCode"))
                    intChargeID = 0
                    If strChargeCode <> "" Then
                        For Each objDR2 In mobjDTChargeCodes.Rows
                            If objDR2.RowState <> DataRowState.Deleted AndAlso _
                                objDR2("ChargeCode") = strChargeCode Then
                                intChargeID = objDR2("ChargeID")
                                Exit For
                            End If
                        Next
                    End If

                    Modified = True
                    If e.Action = DataRowAction.Add Then
                        CalculateRowChargeTotals(e.Row)
                        blnCodeValid = True
                    ElseIf e.Action = DataRowAction.Delete Then
                        ' RowDeleting fires before the row becomes Deleted, so CalculateBidTotal
                        ' still counts it. With rows of 100 and 40 and the 40 row being deleted,
                        ' the loop sums 140, and adding -40 shows 100.
                        dclChargeAmount = (-1) * Nz(e.Row("ChargeAmount"), 0)
                    ElseIf e.Action = DataRowAction.Change Then
                        CalculateRowChargeTotals(e.Row)
                        blnCodeValid = True
                    End If

                    If blnCodeValid Then
                        ' - Make sure ChargeID is valid
                        blnChargeCodeFound = False
                        ' Codes are compared with Option Compare Text, so a code that differs only
                        ' in case still matches, and the row takes that lookup row's ChargeID.
                        For Each objDR2 In mobjDTChargeCodes.Rows
                            If objDR2.RowState <> DataRowState.Deleted AndAlso _
                                Nz(objDR2("ChargeCode")) = Nz(e.Row("ChargeCode")) Then
                                blnChargeCodeFound = True
                                ' Populating is set around the ChargeID write so that the
                                ' RowChanged event it raises is ignored.
                                Populating = True
                                e.Row("ChargeID") = objDR2("ChargeID")
                                Populating = False
                                Exit For
                            End If
                        Next
                        If Not blnChargeCodeFound Then
                            e.Row("ChargeID") = 0
                        End If
                    End If

                    CalculateBidTotal(dclChargeAmount)
                    OnResize(New EventArgs)

                Catch ex As Exception
                    ShowErrorMsg(ex, False)

                Finally
                    UpdateUI()

                End Try
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the sum of ChargeAmount over non-deleted rows plus an adjustment. Callers pass 0
    ''' except during a deletion, when they pass the negated amount. Only the label changes, and
    ''' lnkOk sets the bid row's BidAmount separately.
    ''' </summary>
    Private Sub CalculateBidTotal(ByVal decAddOrDeletedAmount As Decimal)
        Dim objDR As DataRow
        Try
            Dim decTotalChargeAmount As Decimal

            decTotalChargeAmount = 0

            For Each objDR In CType(grdCharges.DataSource, DataView).Table.Rows
                If objDR.RowState <> DataRowState.Deleted Then
                    decTotalChargeAmount += Nz(objDR("ChargeAmount"), 0)
                End If
            Next

            lblTotalAmount.Text = "Total Amount: " & Format(decTotalChargeAmount + decAddOrDeletedAmount, "Currency")

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objDR = Nothing
            ' The total label is right-aligned by OnResize, so it is re-placed after its text, and
            ' possibly its width, changes.
            OnResize(New EventArgs)

        End Try
    End Sub

    ''' <summary>
    ''' Lays out the screen only on the first activation, by which time SetBidDataSet has set the
    ''' bid type, and puts focus in the agent code box.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        If Not mbActivated Then
            mbActivated = True
            LayoutScreen()
            Me.txtAgentContactCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stretches the main frame, OK panel, recipients, charges panel and grid to the client size.
    ''' Each direction is handled only while the form is at least its minimum size in that
    ''' direction, and nothing happens while Populating. Exceptions raised here are discarded.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            If Not Me.Populating Then
                MyBase.OnResize(e)

                If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                    fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)
                    panOkCancel.Width = fraMain.Width

                    ' Cancel is right-aligned 5 pixels in, and OK sits 10 pixels to its left. For
                    ' example, a 400-wide panel with a 50-wide Cancel and a 30-wide OK puts Cancel
                    ' at 345 and OK at 305.
                    lnkCancel.Left = panOkCancel.Width - lnkCancel.Width - 5
                    lnkOk.Left = lnkCancel.Left - lnkOk.Width - 10

                    fraRecipients.Width = fraMain.Width - 15
                    ctlBidRecipients.Width = fraRecipients.Width - 10
                    panCharges.Width = fraMain.Width - 15
                    grdCharges.Width = panCharges.Width - (grdCharges.Left * 2)
                    lblTotalAmount.Left = panCharges.Width - lblTotalAmount.Width - 5

                End If

                If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                    ' Heights are set from the bottom up. The OK panel sits 10 pixels above the
                    ' bottom and the frame fills down to it. The charges panel reaches 10 pixels
                    ' above the frame's bottom, the total label sits at the panel's bottom, and
                    ' the grid fills the space above the label.
                    panOkCancel.Top = Me.ClientSize.Height - panOkCancel.Height - 10
                    fraMain.Height = panOkCancel.Top - (fraMain.Top * 2) - 3

                    panCharges.Height = fraMain.Height - panCharges.Top - 10

                    lblTotalAmount.Top = panCharges.Height - lblTotalAmount.Height - 2
                    grdCharges.Height = lblTotalAmount.Top - (grdCharges.Top * 2) - 5

                    ' Recipient resizing occurs in ctlBidRecipients.

                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the address dialog for the origin or the destination, seeded with that address's parts
    ''' from the bid row. mstrAddressType is set first so that SetAddress writes to the matching
    ''' columns. On OK, the text box is reloaded from the row's formatted address column.
    ''' </summary>
    Private Sub EditAddress(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditDestination.LinkClicked, lnkEditOrigin.LinkClicked
        Dim frm As frmAddress
        Dim objDR As DataRow
        Try
            frm = New frmAddress()
            frm.ReturnForm = Me

            objDR = mobjDSBid.Tables("Bids").Rows(0)

            ' sender is an Object, so .name is resolved late-bound at run time. Any sender not
            ' named lnkEditOrigin is treated as the destination link.
            If sender.name = "lnkEditOrigin" Then
                mstrAddressType = "Origin"
                frm.SetAddress(Nz(objDR("OriginName")), _
                               Nz(objDR("OriginStreet")), _
                               Nz(objDR("OriginCity")), _
                               Nz(objDR("OriginState")), _
                               Nz(objDR("OriginZip")), _
                               Nz(objDR("OriginCountry")))
            Else
                mstrAddressType = "Destination"
                frm.SetAddress(Nz(objDR("DestinationName")), _
                               Nz(objDR("DestinationStreet")), _
                               Nz(objDR("DestinationCity")), _
                               Nz(objDR("DestinationState")), _
                               Nz(objDR("DestinationZip")), _
                               Nz(objDR("DestinationCountry")))
            End If

            If frm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                If sender.name = "lnkEditOrigin" Then
                    txtOriginAddress.Text = CType(objDR("OriginAddress"), String)
                Else
                    txtDestinationAddress.Text = CType(objDR("DestinationAddress"), String)
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not frm Is Nothing Then frm.Dispose()
            frm = Nothing
            UpdateUI()

        End Try
    End Sub

    ''' <summary>
    ''' Writes the name, street, city, state, zip, country and formatted address into either the
    ''' Origin or the Destination columns of the bid row, according to mstrAddressType. Any value
    ''' other than "Origin", including Nothing, writes the destination. Errors are shown rather than
    ''' thrown.
    ''' </summary>
    Public Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, _
       ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, _
       ByVal strFormattedAddress As String)

        Try
            Dim objDR As DataRow
            objDR = mobjDSBid.Tables("Bids").Rows(0)
            If mstrAddressType = "Origin" Then

                objDR("OriginName") = strName
                objDR("OriginStreet") = strStreet
                objDR("OriginCity") = strCity
                objDR("OriginState") = strState
                objDR("OriginZip") = strZip
                objDR("OriginCountry") = strCountry
                objDR("OriginAddress") = strFormattedAddress
            Else

                objDR("DestinationName") = strName
                objDR("DestinationStreet") = strStreet
                objDR("DestinationCity") = strCity
                objDR("DestinationState") = strState
                objDR("DestinationZip") = strZip
                objDR("DestinationCountry") = strCountry
                objDR("DestinationAddress") = strFormattedAddress
            End If
            objDR = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Puts a mileage value into the mileage box, marks the form modified through Modify, and
    ''' refreshes the UI. The value reaches the bid row only when lnkOk copies the box.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            tfdecMileage.Value = Value
            Modify()
            UpdateUI()
        End Set
    End Property

    ''' <summary>
    ''' Opens the mileage calculator with the origin zip as stop 1 and the destination zip as stop
    ''' 2. It calculates before showing the dialog and marks the form modified only if the user
    ''' confirms with OK.
    ''' </summary>
    Private Sub lnkMileage_LinkClicked(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMileage.LinkClicked

        Dim frm As frmMileageCalculator

        Try
            frm = New frmMileageCalculator
            frm.SystemOfMeasurement = mstrSystemOfMeasurement

            With frm
                .SetStopZipCode(1, Nz(mobjDSBid.Tables(0).Rows(0)("OriginZip")))
                .SetStopZipCode(2, Nz(mobjDSBid.Tables(0).Rows(0)("DestinationZip")))
                .CalculateMileage()
                .ReturnForm = Me

                If .ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                    Me.Modified = True
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not frm Is Nothing Then frm.Dispose()
            frm = Nothing
            UpdateUI()

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' mbClosing is set only when Modified is False and is never reset on this form. Once it is
    ''' set, Charges_RowChanged ignores every later row event.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Modified Then
            ' - set this flag so that if the user changed the data in the grid,
            '   but then reverted it back, then don't consider the grid to have been
            '   changed
            mbClosing = True
        End If

        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Flips the load-board posting's active flag and the bid's status through IBids, then reports
    ''' the result and closes with OK. The status becomes "Canceled" when removing and "Active" when
    ''' re-activating. Both calls use mbPostingIsActive as loaded in SetBidDataSet, and a failure in
    ''' either call is shown, leaving the form open.
    ''' </summary>
    Private Sub lnkPostingToggleActive_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPostingToggleActive.LinkClicked
        Try
            Dim strRemovedDate As String
            Dim objIBids As BridaLin.IBids = CType(pobjRemotingHelper.GetObject( _
                Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

            ' Toggle the the load board posting active flag.
            objIBids.SaveLoadBoardPosting(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, mintLoadBoardPostingID, _
                CType(mobjDSBid.Tables(0).Rows(0).Item("BidID"), Integer), _
                CType(IIf(mbPostingIsActive, "False", "True"), Boolean), "", pobjUser.UserName)

            ' Toggle the bid status.
            strRemovedDate = CType(IIf(mbPostingIsActive, "Canceled", "Active"), String)

            ' strRemovedDate holds the new status text, not a date. It is "Canceled" when an
            ' active posting is removed and "Active" otherwise.
            objIBids.UpdateBidStatus(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, CType(mobjDSBid.Tables(0).Rows(0).Item("BidID"), Integer), _
                strRemovedDate, pobjUser.UserName)

            If mbPostingIsActive Then
                MsgBox("Posting removed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            Else
                MsgBox("Posting re-activated.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If

            ' Modified is cleared so that closing with OK does not treat the form as holding
            ' unsaved edits, since the changes were saved through the service.
            Modified = False
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub


End Class
