' Drives a dialog that posts a bid from a load or a quote to an external load board as a one-row
' CSV file attached to an email, and that records each posting through the remote IBids service.
' The constructor stores the load or quote and fills the equipment list; the caller must then call
' SetBidDataset, which finds the bid's ID and latest posting and fills the screen from the posting
' if one exists, otherwise from the bid row. The Post and cancel links both go through
' SendRequest: it validates, saves a new bid first so it has an ID, writes and sends the file,
' saves the posting record and then updates the bid's status. Option Compare Text makes every
' string = and <> in this file case-insensitive.
Option Compare Text

Public Class frmPost104MarketplaceLoad
    Inherits PRILAVEX.frmTFBase


#Region "Member Variables"
    ''' <summary>
    ''' Bid DataSet handed in by SetBidDataset; its "Bids" table must hold at least one row, and row
    ''' 0 is the one this form reads and edits.
    ''' </summary>
    Private mobjDSBid As DataSet
    Private mobjDRBid As DataRow
    ''' <summary>
    ''' Zero until a saved bid is known; SendRequest saves the bid and stores the new ID here when
    ''' it is still zero.
    ''' </summary>
    Private mintBidID As Integer
    ''' <summary>
    ''' Action code written to the file's Action column and saved with the posting; it holds one of
    ''' the three constants below once the screen is filled.
    ''' </summary>
    Private mstrAction As String
    ''' <summary>
    ''' Zero means the bid has never been posted, which switches the screen to add mode and disables
    ''' cancelling in UpdateUI.
    ''' </summary>
    Private mintMostRecentPostingID As Integer
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' Exactly one of mobjLoad and mobjQuote is expected to be set; the refresh link and the label
    ''' texts test mobjLoad to choose between them.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mobjQuote As BridaLin.ClientObjects.clsQuote
    Private mintLoadInvoiceScreenID As Integer
#End Region

#Region "Enums and Constants"
    ''' <summary>
    ''' Codes sent as the first CSV column: add for a first posting, update for a later one, and
    ''' delete for a cancel.
    ''' </summary>
    Private Const ITS_ADD_LOAD As String = "LA"
    Private Const ITS_UPDATE_LOAD As String = "LU"
    Private Const ITS_DELETE_LOAD As String = "LD"
#End Region

#Region "Constructors"

    ''' <summary>
    ''' The load, quote and screen ID are only stored here; no bid data is read until SetBidDataset
    ''' is called.
    ''' </summary>
    Public Sub New(ByVal strSystemOfMeasurement As String, ByRef objQuote As BridaLin.ClientObjects.clsQuote, ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)
        MyBase.New()
        InitializeComponent()
        tfphoContactPersonPhone.SetValue("", basMain.pobjUser.DefaultCountry)
        mstrSystemOfMeasurement = strSystemOfMeasurement
        mobjLoad = objLoad
        mintLoadInvoiceScreenID = intLoadInvoiceScreenID
        mobjQuote = objQuote

        ' Runs after the fields are stored, because InitializeForm reads mobjLoad to choose the
        ' refresh link's text.
        InitializeForm()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Resets the bid and posting state and fills the equipment combo from the remote lookup
    ''' service; any exception is rethrown to the constructor's caller.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objDT As DataTable
        Dim objDR As DataRow

        Try
            TFInitializeForm()
            ' Populating is held true while controls are filled, and Modified is cleared in the
            ' Finally block, so the form starts out unmodified.
            Me.Populating = True
            mintBidID = 0
            mintMostRecentPostingID = 0
            mstrAction = ""
            If Not mobjLoad Is Nothing Then
                lnkRefreshValues.Text = "Refresh Values From Load"
            Else
                lnkRefreshValues.Text = "Refresh Values From Quote"
            End If

            'Populate the equipment type combo
            Dim objLookups As BridaLin.ILookups = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
            Me.cboEquipmentType.Items.Clear()
            ' A blank first item with an empty value lets the screen show no equipment choice;
            ' ValidatePost rejects that empty value.
            Me.cboEquipmentType.Items.Add(New basStringUtils.ComboItem("", 0, ""))
            objDT = objLookups.GetInternetTruckstopEquipmentTypes(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID).Tables(0)
            For Each objDR In objDT.Rows
                ' Each item keeps the equipment code as its value, which RefreshScreenFromPosting
                ' matches and SendRequest writes, with the description as its display text.
                Me.cboEquipmentType.Items.Add(New basStringUtils.ComboItem(CStr(objDR("EquipmentCode")), 0, CStr(objDR("EquipmentDescription"))))
            Next
        Catch exp As Exception
            Throw (exp)
        Finally
            Me.Populating = False
            Me.Modified = False
            objDR = Nothing
            If Not objDT Is Nothing Then objDT.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Must be called after construction and before posting. It settles mintBidID and
    ''' mintMostRecentPostingID, then fills the screen from the posting when one exists and from the
    ''' bid row otherwise; exceptions are rethrown.
    ''' </summary>
    Public Sub SetBidDataset(ByVal objDSBid As DataSet)
        Dim objDT As DataTable
        Dim objDR As DataRow
        Dim objBids As BridaLin.IBids

        Try
            Me.Populating = True
            mobjDSBid = objDSBid
            ' Throws if the table is missing or empty, and the exception goes to the caller.
            mobjDRBid = mobjDSBid.Tables("Bids").Rows(0)
            mintBidID = CInt(basMain.Nz(mobjDRBid("BidID"), 0))

            'First, let's determine if this load has already been posted.  If so,
            ' we'll need to enable that posting.
            objBids = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            If mintBidID = 0 Then
                ' Only a dataset without a bid ID triggers this search, which looks up existing
                ' bids by the row's load, customer order and load invoice IDs, each treated as 0
                ' when null.
                objDT = objBids.GetBids(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, CInt(basMain.Nz(mobjDRBid("LoadID"), 0)), CInt(basMain.Nz(mobjDRBid("CustomerOrderID"), 0)), CInt(basMain.Nz(mobjDRBid("LoadInvoiceID"), 0))).Tables(0)
                For Each objDR In objDT.Rows
                    ' The first bid that is a posting made for the load board is taken, and the
                    ' loop ends there; both comparisons ignore case under Option Compare Text.
                    If basMain.Nz(objDR("BidType")) = "Post" And basMain.Nz(objDR("AgentContactPersonName")) = "Internet Truckstop" Then
                        'This is a posted bid, let's grab the bid ID.
                        mintBidID = CInt(objDR("BidID"))
                        If Not mobjLoad Is Nothing Then
                            MsgBox("There is an existing Internet Truckstop posting for this load. You can make updates to this posting.")
                        Else
                            MsgBox("There is an existing Internet Truckstop posting for this quote. You can make updates to this posting.")
                        End If
                        Exit For
                    End If
                Next
            End If

            'Next, check for a posting.  Since a bid has a many to many relationship
            ' with posting, determine if this bid has ever been posted.  If so,
            ' we want to get the latest posting.
            mintMostRecentPostingID = 0
            If mintBidID > 0 Then
                objDT = objBids.GetInternetTruckstopPostings(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintBidID, True).Tables(0)
                ' A posting ID is kept only when exactly one row comes back; zero or several rows
                ' leave it at 0, so the screen is then filled from the bid.
                If objDT.Rows.Count = 1 Then
                    mintMostRecentPostingID = CInt(objDT.Rows(0)("InternetTruckstopPostingID"))
                End If
            End If

            'If no posting was found for this bid, then we want to load up a bunch of fields.
            If mintMostRecentPostingID = 0 Then
                ' Defaults for a first posting come from the signed-in user, since the bid row has
                ' no contact or account fields.
                lblNotes.Text = "This request has not been sent."
                txtContactPersonName.Text = basMain.pobjUser.FirstName & " " & basMain.pobjUser.LastName
                Me.tfphoContactPersonPhone.SetValue(basMain.pobjUser.PhoneNumber, basMain.pobjUser.DefaultCountry)
                txtAccountNumber.Text = basMain.pobjUser.InternetTruckstopAccountNumber

                tfdecPaymentAmount.Value = 0
                ' Index 0 is the blank item added in InitializeForm, so no equipment is chosen
                ' yet.
                If Me.cboEquipmentType.Items.Count > 0 Then Me.cboEquipmentType.SelectedIndex = 0

                Call RefreshScreenFromBid()
            Else
                Call RefreshScreenFromPosting()
            End If

        Catch exp As Exception
            Throw (exp)
        Finally
            ' Clearing Modified and calling UpdateUI here runs even on failure, so the link texts
            ' always match the posting ID found.
            Me.Modified = False
            Me.Populating = False
            Me.UpdateUI()
            objDT = Nothing
            objBids = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies the route, dates, weight and notes from row 0 of the bid table onto the screen. The
    ''' action follows the posting ID, so SetBidDataset always gets the add code, while the refresh
    ''' link gets the update code once a posting exists. Errors are shown, not rethrown.
    ''' </summary>
    Private Sub RefreshScreenFromBid()
        Dim objDR As DataRow

        Try
            'Get the data row
            objDR = mobjDRBid

            'Set the action
            If mintMostRecentPostingID = 0 Then
                mstrAction = ITS_ADD_LOAD
                txtAction.Text = mstrAction & " - Load Add"
            Else
                mstrAction = ITS_UPDATE_LOAD
                txtAction.Text = mstrAction & " - Load Update"
            End If
            ' The ID box shows the bid ID, and that same number is sent as the Load Number column.
            tfdecID.Value = CDec(basMain.Nz(objDR("BidID"), 0))

            'Set origin info
            txtOriginCity.Text = CStr(objDR("OriginCity"))
            txtOriginState.Text = CStr(objDR("OriginState"))

            'Set destination info
            txtDestinationCity.Text = CStr(objDR("DestinationCity"))
            txtDestinationState.Text = CStr(objDR("DestinationState"))
            tfdecMileage.Value = CDec(basMain.Nz(objDR("Mileage"), 0))
            tfdecActualWeight.Value = CDec(basMain.Nz(objDR("ActualWeight"), 0))
            tfdecStops.Value = CDec(basMain.Nz(objDR("NumberOfStops"), 0))

            'Set pickup info
            datPickupRequestedDate.IntValue = basMain.Nz(objDR("PickupRequestedDateTimeBeginInt"), 0)
            timPickupRequestedTime.Value = basMain.Nz(objDR("PickupRequestedDateTimeBeginTime"))
            datDropoffRequestedDate.IntValue = basMain.Nz(objDR("DropoffRequestedDateTimeBeginInt"), 0)
            timDropoffRequestedTime.Value = basMain.Nz(objDR("DropoffRequestedDateTimeBeginTime"))

            'Set other info
            txtSpecialInstructions.Text = basMain.Nz(objDR("Comments"))
            tfdecLength.Value = CDec(basMain.Nz(objDR("Length"), 0))
            tfdecStops.Value = CDec(basMain.Nz(objDR("NumberOfStops"), 0))
            objDR = Nothing

        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        Finally
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Clears the main frame and reloads every field from the single stored posting row, so a
    ''' repeat post starts from what was last sent. A missing posting raises an error that is shown,
    ''' leaving the cleared screen in place.
    ''' </summary>
    Private Sub RefreshScreenFromPosting()
        Dim objBids As BridaLin.IBids
        Dim objDR As DataRow
        Dim objDT As DataTable
        Dim objItem As basStringUtils.ComboItem

        Try
            objBids = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

            'Clear out all fields
            ClearFields(fraMain)

            'Get the data row
            objDT = objBids.GetInternetTruckstopPosting(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintMostRecentPostingID).Tables(0)
            If objDT.Rows.Count = 1 Then
                objDR = objDT.Rows(0)
            Else
                ' No row, or several rows, for the posting ID counts as not found.
                Throw New Exception("The posting could not be found in the underlying data table.")
            End If

            'Load the values from the database
            With objDR
                txtAccountNumber.Text = basMain.Nz(.Item("TruckstopAccount"))
                ' A screen loaded from a posting always resends as an update.
                mstrAction = ITS_UPDATE_LOAD
                txtAction.Text = mstrAction & " - Load Update"
                ' The posting's load number is the bid ID that SendRequest wrote, so the ID box
                ' keeps its meaning.
                tfdecID.Value = CDec(basMain.Nz(.Item("LoadNumber"), 0))

                'First, add the sent/transmission Date/time to the notes text label.
                lblNotes.Text = "Last post sent: "
                ' The note is built from whatever parts exist; with a date and a time it reads
                ' "Last post sent: <date> <time>", and the Trim drops the trailing space when the
                ' time is empty.
                If Nz(.Item("TransmissionDateInt"), Nothing) <> Nothing Then
                    lblNotes.Text &= FormatDateTime(ConvertIntegerToDate(.Item("TransmissionDateInt")), vbShortDate) & " "
                End If
                If Nz(.Item("TransmissionDateTime")) <> "" Then
                    lblNotes.Text &= .Item("TransmissionDateTime").ToString()
                End If
                lblNotes.Text = Trim(lblNotes.Text)

                txtOriginCity.Text = basMain.Nz(.Item("StartingCity"))
                txtOriginState.Text = basMain.Nz(.Item("StartingState"))
                txtDestinationCity.Text = basMain.Nz(.Item("DestinationCity"))
                txtDestinationState.Text = basMain.Nz(.Item("DestinationState"))
                tfdecMileage.Value = CDec(basMain.Nz(.Item("Distance"), 0))
                tfdecActualWeight.Value = CDec(basMain.Nz(.Item("Weight"), 0))
                datPickupRequestedDate.IntValue = basMain.Nz(.Item("PickupDateInt"), 0)
                timPickupRequestedTime.Value = basMain.Nz(.Item("PickupDateTime"))
                datDropoffRequestedDate.IntValue = basMain.Nz(.Item("DeliveryDateInt"), 0)
                timDropoffRequestedTime.Value = basMain.Nz(.Item("DeliveryDateTime"))
                txtSpecialInstructions.Text = basMain.Nz(.Item("SpecialInformation"))
                txtContactPersonName.Text = basMain.Nz(.Item("PointOfContact"))
                ' The phone text goes straight into the control, unlike the bid path, which calls
                ' SetValue with the user's default country.
                Me.tfphoContactPersonPhone.Text = basMain.Nz(.Item("PointOfContactPhone"))
                tfdecLength.Value = CDec(basMain.Nz(.Item("Length"), 0))
                tfdecStops.Value = CDec(basMain.Nz(.Item("Stops"), 0))
                tfdecPaymentAmount.Value = CDec(.Item("PaymentAmount"))
                ' The saved equipment code is matched against the combo items' values; with no
                ' match the selection is left as ClearFields left it.
                For Each objItem In cboEquipmentType.Items
                    If objItem.Value = basMain.Nz(.Item("EquipmentCode")) Then
                        cboEquipmentType.SelectedItem = objItem
                        Exit For
                    End If
                Next
                ' Any value other than "P" or "p", including an empty one, selects full.
                If basMain.Nz(.Item("PartialOrFull")) = "P" Then
                    radPartial.Checked = True
                Else
                    radFull.Checked = True
                End If
            End With

        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        Finally
            If Not objDT Is Nothing Then objDT.Dispose()
            objDR = Nothing
            objItem = Nothing
            UpdateUI()
        End Try
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkPost_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPost.LinkClicked
        Call SendRequest()
    End Sub

    ''' <summary>
    ''' Posts the current screen. ValidatePost runs first, so a failed check writes and saves
    ''' nothing. Otherwise the steps run in order: save a new bid, write the CSV, save the posting,
    ''' email the file, mark the posting as sent and set the bid status. Every error is caught and
    ''' shown, and DialogResult is set to OK only when all steps finish.
    ''' </summary>
    Private Sub SendRequest()
        Dim strFilename As String
        Dim objStreamWriter As IO.StreamWriter
        Dim strDelimiter As String
        Dim strQuote As String
        Dim strString As String
        Dim frmSendEmail As frmSendEmail
        Dim objBids As BridaLin.IBids
        Dim intInternetTruckstopPostingID As Integer
        Dim strTempFile As String

        Try

            objBids = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            strDelimiter = ","
            strQuote = """"

            'Validate before all else
            Call ValidatePost()

            'Create the file
            strTempFile = IO.Path.GetTempFileName()
            ' The temp file name only makes the CSV name unique; with company 12, subscriber 3 and
            ' a temp file named tmp1A2B.tmp, the file becomes ITSv2_0_CO12_SU3_tmp1A2B.csv in the
            ' temp folder.
            strFilename = IO.Path.GetTempPath & "ITSv2_0_CO" & basMain.pobjUser.CompanyID & "_SU" & basMain.pobjUser.SubscriberID & "_" & IO.Path.GetFileNameWithoutExtension(strTempFile) & ".csv"
            If IO.File.Exists(strFilename) Then IO.File.Delete(strFilename)

            'Create the hand file for this load.
            objStreamWriter = New IO.StreamWriter(strFilename)

            'First, we need to make sure the Bid table is saved.  Otherwise, we will have trouble
            ' generating the Internet Truckstop load ID.
            If mintBidID = 0 Then
                With mobjDRBid
                    'Let's update some specific fields
                    .Item("OriginCity") = txtOriginCity.Text
                    .Item("OriginState") = txtOriginState.Text
                    .Item("DestinationCity") = txtDestinationCity.Text
                    .Item("DestinationState") = txtDestinationState.Text
                    .Item("Mileage") = tfdecMileage.Value
                    .Item("ActualWeight") = tfdecActualWeight.Value
                    'Save the bid
                    mintBidID = objBids.SaveBid(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mobjDSBid, basMain.pobjUser.UserName)
                    tfdecID.Value = mintBidID
                End With
            End If

            'Write the load data
            strString = strQuote & "Action" & strQuote & strDelimiter
            strString &= strQuote & "10-4 Account" & strQuote & strDelimiter
            strString &= strQuote & "Starting City" & strQuote & strDelimiter
            strString &= strQuote & "Starting State" & strQuote & strDelimiter
            strString &= strQuote & "Destination City" & strQuote & strDelimiter
            strString &= strQuote & "Destination State" & strQuote & strDelimiter
            strString &= strQuote & "Distance" & strQuote & strDelimiter
            strString &= strQuote & "Weight" & strQuote & strDelimiter
            strString &= strQuote & "Length" & strQuote & strDelimiter
            strString &= strQuote & "Stops" & strQuote & strDelimiter
            strString &= strQuote & "Payment Amount" & strQuote & strDelimiter
            strString &= strQuote & "Pickup Date" & strQuote & strDelimiter
            strString &= strQuote & "Pickup Time" & strQuote & strDelimiter
            strString &= strQuote & "Delivery Date" & strQuote & strDelimiter
            strString &= strQuote & "Delivery Time" & strQuote & strDelimiter
            strString &= strQuote & "Type of Equipment" & strQuote & strDelimiter
            strString &= strQuote & "Special Information" & strQuote & strDelimiter
            strString &= strQuote & "Partial or Full" & strQuote & strDelimiter
            strString &= strQuote & "Point of Contact" & strQuote & strDelimiter
            strString &= strQuote & "Point of Contact Phone" & strQuote & strDelimiter
            strString &= strQuote & "Quantity" & strQuote & strDelimiter
            strString &= strQuote & "Load Number" & strQuote & strDelimiter
            strString &= strQuote & "Radius Starting City" & strQuote & strDelimiter
            strString &= strQuote & "Radius Destination City" & strQuote & strDelimiter
            strString &= strQuote & "Percentage Full" & strQuote & strDelimiter
            strString &= strQuote & "Min Miles" & strQuote & strDelimiter
            strString &= strQuote & "Desired Direction" & strQuote
            strString &= ControlChars.CrLf
            strString &= strQuote & mstrAction & strQuote & strDelimiter
            strString &= strQuote & txtAccountNumber.Text & strQuote & strDelimiter
            strString &= strQuote & txtOriginCity.Text & strQuote & strDelimiter
            strString &= strQuote & txtOriginState.Text & strQuote & strDelimiter
            strString &= strQuote & txtDestinationCity.Text & strQuote & strDelimiter
            strString &= strQuote & txtDestinationState.Text & strQuote & strDelimiter
            strString &= strQuote & tfdecMileage.Value & strQuote & strDelimiter
            strString &= strQuote & tfdecActualWeight.Value & strQuote & strDelimiter
            strString &= strQuote & tfdecLength.Value & strQuote & strDelimiter
            strString &= strQuote & tfdecStops.Value & strQuote & strDelimiter
            strString &= strQuote & tfdecPaymentAmount.Value & strQuote & strDelimiter
            ' An empty pickup date blanks both the date and time columns, so the column count
            ' stays at 27.
            If datPickupRequestedDate.Value = Nothing Then
                strString &= strQuote & strQuote & strDelimiter
                strString &= strQuote & strQuote & strDelimiter
            Else
                strString &= strQuote & FormatDateTime(datPickupRequestedDate.Value, vbShortDate) & strQuote & strDelimiter
                strString &= strQuote & timPickupRequestedTime.Value & strQuote & strDelimiter
            End If
            If datDropoffRequestedDate.Value = Nothing Then
                strString &= strQuote & strQuote & strDelimiter
                strString &= strQuote & strQuote & strDelimiter
            Else
                strString &= strQuote & FormatDateTime(datDropoffRequestedDate.Value, vbShortDate) & strQuote & strDelimiter
                strString &= strQuote & timDropoffRequestedTime.Value & strQuote & strDelimiter
            End If
            If Me.cboEquipmentType.SelectedItem Is Nothing Then
                strString &= strQuote & strQuote & strDelimiter
            Else
                strString &= strQuote & CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value & strQuote & strDelimiter
            End If
            ' Embedded double quotes in free text are turned into single quotes so they cannot end
            ' the quoted field; for example, a 6" pipe becomes 6' pipe.
            strString &= strQuote & Replace(txtSpecialInstructions.Text, """", "'") & strQuote & strDelimiter
            strString &= strQuote & IIf(radPartial.Checked, "P", "F") & strQuote & strDelimiter
            strString &= strQuote & Replace(txtContactPersonName.Text, """", "'") & strQuote & strDelimiter
            strString &= strQuote & Replace(tfphoContactPersonPhone.Text, """", "'") & strQuote & strDelimiter
            ' Quantity is always 1, and the Load Number column carries the bid ID.
            strString &= strQuote & "1" & strQuote & strDelimiter
            strString &= strQuote & mintBidID & strQuote & strDelimiter
            ' The radius, percentage full, minimum miles and direction columns are sent empty.
            strString &= strQuote & strQuote & strDelimiter
            strString &= strQuote & strQuote & strDelimiter
            strString &= strQuote & strQuote & strDelimiter
            strString &= strQuote & strQuote & strDelimiter
            strString &= strQuote & strQuote
            strString &= ControlChars.CrLf
            objStreamWriter.Write(strString)

            'flush
            objStreamWriter.Flush()
            ' The writer is closed before the file is attached and sent, so all data is on disk
            ' first.
            objStreamWriter.Close()
            objStreamWriter.Dispose()

            'Save the posting, and get the posting ID.
            intInternetTruckstopPostingID = objBids.SaveInternetTruckstopPosting(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, mintBidID, mstrAction, txtAccountNumber.Text, txtOriginCity.Text, txtOriginState.Text, txtDestinationCity.Text, txtDestinationState.Text, tfdecMileage.Value, tfdecActualWeight.Value, tfdecLength.Value, tfdecStops.Value, tfdecPaymentAmount.Value, CInt(datPickupRequestedDate.IntValue), timPickupRequestedTime.Value, CInt(datDropoffRequestedDate.IntValue), timDropoffRequestedTime.Value, CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value, txtSpecialInstructions.Text, IIf(radPartial.Checked, "P", "F"), txtContactPersonName.Text, Me.tfphoContactPersonPhone.Text, 1, mintBidID, basMain.pobjUser.UserName)

            'Switch to email
            frmSendEmail = New frmSendEmail
            With frmSendEmail
                ' The email form is handed the CSV path; the file must still exist when SendEmail
                ' runs, since the Finally block deletes it afterwards.
                .ReturnForm = Me
                .ClearEmailToAddress()
                .AddAttachment(strFilename)
                .AddEmailTo("posts@truckstop.com")
                .SetBody("Posting")
                .SendEmail()
            End With

            'Update the posting record as sent so we know when this bid was posted.
            objBids.SaveInternetTruckstopPosting(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intInternetTruckstopPostingID, basMain.ConvertDateToInteger(Now()), FormatDateTime(Now(), vbShortTime), IO.Path.GetFileName(strFilename), basMain.pobjUser.UserName)

            'Let's update the bid status if we can.
            Dim strNewStatus As String
            ' A cancel marks the bid Canceled; an add or update marks it Active.
            If mstrAction = ITS_DELETE_LOAD Then
                strNewStatus = "Canceled"
            Else
                strNewStatus = "Active"
            End If
            objBids.UpdateBidStatus(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintBidID, strNewStatus, basMain.pobjUser.UserName)
            Me.Modified = False
            ' Setting DialogResult closes the form when it is shown with ShowDialog, and
            ' lnkRemoveFromWeb checks this value to tell success from failure.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        Finally
            ' Runs on every path. The writer and email form are released, and both the CSV and the
            ' placeholder temp file are removed; only IO errors from the deletes are ignored.
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
                objStreamWriter.Dispose()
            End If
            If Not frmSendEmail Is Nothing Then
                frmSendEmail.Dispose()
            End If
            Try
                If IO.File.Exists(strFilename) Then IO.File.Delete(strFilename)
                If IO.File.Exists(strTempFile) Then IO.File.Delete(strTempFile)
            Catch exDelete As IO.IOException
            End Try
            objBids = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Throws on the first failed check, and SendRequest shows the message. Checks run in order, so
    ''' a changed account number is reported before an empty one; the account comparison ignores
    ''' case under Option Compare Text.
    ''' </summary>
    Private Sub ValidatePost()

        Try

            'If any field does not complete successfully, an error will be thrown.
            '------------------------------------------------------------------
            'Ensure that the account hasn't changed since this load was posted.
            If txtAccountNumber.Text <> basMain.pobjUser.InternetTruckstopAccountNumber Then Throw New Exception("Your 10-4 Account Number has changed since this posting was submitted.")
            If txtAccountNumber.Text = "" Then Throw New Exception("An account number is required to post loads to the 10-4 Marketplace.")
            If txtOriginCity.Text = "" Then Throw New Exception("You must enter an origin city.")
            If txtOriginState.Text = "" Then Throw New Exception("You must enter an origin state.")
            If txtDestinationCity.Text = "" Then Throw New Exception("You must enter a destination city.")
            If txtDestinationState.Text = "" Then Throw New Exception("You must enter a destination state.")
            If datPickupRequestedDate.Value = Nothing Then Throw New Exception("You must enter a pickup date.")
            If Me.tfphoContactPersonPhone.Text = "" Then Throw New Exception("You must enter a contact person phone number.")
            ' Rejects both no selection and the blank first item, whose value is empty.
            If cboEquipmentType.SelectedItem Is Nothing OrElse CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value = "" Then Throw New Exception("You must select an equipment type.")
            If radFull.Checked = False And radPartial.Checked = False Then Throw New Exception("You must select partial or full before posting.")


        Catch exp As Exception
            Throw (exp)
        End Try
    End Sub

    ''' <summary>
    ''' Link state follows mintMostRecentPostingID: with 0 the link reads "Post Load" and cancelling
    ''' is disabled; with any posted ID it reads "Update Posting" and cancelling is enabled.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            MyBase.UpdateUI()
            lnkPost.Text = IIf(mintMostRecentPostingID = 0, "Post Load", "Update Posting")
            lnkCancelPosting.Enabled = mintMostRecentPostingID > 0
        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        End Try
    End Sub

    Private Sub lnkAccessWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccessWeb.LinkClicked
        Try
            ' Opens the service's website through the shell, so it uses the default browser;
            ' failures are shown, not thrown.
            System.Diagnostics.Process.Start("http://www.truckstop.com")
        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels a posting by sending the same request with the delete code. The link is enabled only
    ''' when a posting exists, and the bid ID check stops cancelling a bid that was never saved.
    ''' </summary>
    Private Sub lnkRemoveFromWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelPosting.LinkClicked
        Try
            If mintBidID = 0 Then Throw New Exception("This posting cannot be canceled because it has never been submitted.")
            Dim strPreviousAction As String = mstrAction
            mstrAction = ITS_DELETE_LOAD
            Call SendRequest()
            ' SendRequest shows its own errors instead of throwing, so a result other than OK is
            ' the only sign of failure; the earlier action is then restored so a later Post does
            ' not send a delete.
            If Me.DialogResult <> Windows.Forms.DialogResult.OK Then mstrAction = strPreviousAction
        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the posting history for this bid as a modal dialog owned by the main MDI window; an
    ''' unsaved bid has no history to show.
    ''' </summary>
    Private Sub lnkPostingHistory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPostingHistory.LinkClicked
        Dim frmPostingHistory As frmPostingHistory

        Try
            If mintBidID = 0 Then Throw New Exception("You are unable to view history because a 10-4 Marketplace bid could not be found." & vbNewLine & "Once the request is sent, a bid will be created.")
            frmPostingHistory = New frmPostingHistory("10-4 Marketplace")
            With frmPostingHistory
                .BidID = mintBidID
                .ReturnForm = Me
            End With
            frmPostingHistory.ShowDialog(basMain.pfrmMDIMain)

        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        End Try
    End Sub

    ''' <summary>
    ''' The bid dataset is passed to the quote's or the load's UpdateBidValues, with the load also
    ''' getting the load invoice screen ID; the screen is then refilled from row 0 of the bid table,
    ''' keeping an update action when a posting exists.
    ''' </summary>
    Private Sub lnkRefreshValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefreshValues.LinkClicked
        Try

            If mobjLoad Is Nothing Then
                mobjQuote.UpdateBidValues(mobjDSBid)
            Else
                mobjLoad.UpdateBidValues(mobjDSBid, mintLoadInvoiceScreenID)
            End If
            RefreshScreenFromBid()

        Catch exp As Exception
            basErrorHandler.ShowErrorMsg(exp, False)
        End Try
    End Sub


#End Region

End Class
