' A modal form for sending one freight bid (from a load or a quote) to the Internet Truckstop load
' board by e-mail, as a one-row CSV attachment. Construction loads the equipment list.
' SetBidDataset must be called next: it looks for an earlier posting and fills the screen either
' from the bid row or from that posting. SendRequest validates the screen, creates the bid if
' needed, writes and mails the file, then records the posting and bid status through the remote
' IBids service. All string comparisons in this file ignore case because of Option Compare Text.
Option Compare Text

''' <summary>
''' Uses the inherited Populating and Modified flags and the UpdateUI override. Each remote service
''' is fetched from pobjRemotingHelper by type name when a method needs it.
''' </summary>
Public Class frmPostInternetTruckstop
    Inherits frmTFBase

    ''' <summary>
    ''' Dataset handed to SetBidDataset. It is passed whole to SaveBid and to the quote's or load's
    ''' UpdateBidValues.
    ''' </summary>
    Private mobjDSBid As DataSet
    ''' <summary>
    ''' First row of the "Bids" table in mobjDSBid. RefreshScreenFromBid reads from it, and
    ''' SendRequest writes to it before inserting a new bid.
    ''' </summary>
    Private mobjDRBid As DataRow
    ''' <summary>
    ''' Zero means no bid is known yet. It is set from the bid row, from a matching existing
    ''' posting, or from the ID that SaveBid returns. It is also sent as the Load Number column.
    ''' </summary>
    Private mintBidID As Integer
    ''' <summary>
    ''' Holds one of the three ITS_ action codes. It is written as the first CSV column and stored
    ''' with the posting record.
    ''' </summary>
    Private mstrAction As String
    ''' <summary>
    ''' Zero means nothing has been sent for this bid. This value decides add versus update in
    ''' RefreshScreenFromBid, and the post link text and cancel link state in UpdateUI.
    ''' </summary>
    Private mintMostRecentPostingID As Integer
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' Whether this is set decides the source used by the refresh link and the wording of the
    ''' messages. A load takes priority over the quote whenever both are given.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mobjQuote As BridaLin.ClientObjects.clsQuote
    ''' <summary>
    ''' Passed only to the load's UpdateBidValues when refreshing values from a load.
    ''' </summary>
    Private mintLoadInvoiceScreenID As Integer

    'Constants used for passing an action to the Internet Truckstop interface
    Private Const ITS_ADD_LOAD As String = "LA"     'Documentation says to use "A"
    ''' <summary>
    ''' Chosen whenever a posting already exists, either by RefreshScreenFromPosting or by
    ''' RefreshScreenFromBid when mintMostRecentPostingID is non-zero.
    ''' </summary>
    Private Const ITS_UPDATE_LOAD As String = "LU"  'Documentation says to use "U"
    ''' <summary>
    ''' Only the cancel link sets this action. SendRequest then marks the bid "Canceled" instead of
    ''' "Active".
    ''' </summary>
    Private Const ITS_DELETE_LOAD As String = "LD"

    ''' <summary>
    ''' Stores the caller's quote, load and screen ID, then resets state and fills the equipment
    ''' list through InitializeForm. The screen stays empty until SetBidDataset supplies the bid.
    ''' </summary>
    Public Sub New(ByVal strSystemOfMeasurement As String, ByRef objQuote As BridaLin.ClientObjects.clsQuote, _
                   ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)
        MyBase.New()

        'This call is required by the Win Form Designer.
        InitializeComponent()
        ' Gives the phone control the user's default country before any number is loaded.
        tfphoContactPersonPhone.SetValue("", pobjUser.DefaultCountry)
        'Add any initialization after the InitializeComponent() call

        mstrSystemOfMeasurement = strSystemOfMeasurement
        mobjLoad = objLoad
        mintLoadInvoiceScreenID = intLoadInvoiceScreenID
        mobjQuote = objQuote

        InitializeForm()
    End Sub

    ''' <summary>
    ''' Resets the bid, posting and action state so the form starts as an unsent add. It then fills
    ''' the equipment combo from the remote lookup service. Errors go back to the constructor's
    ''' caller rather than being shown here.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtbEquipment As DataTable = Nothing
        Dim drwEquipment As DataRow
        Dim objLookup As BridaLin.ILookups

        Try
            TFInitializeForm()
            Populating = True

            mintBidID = 0
            mintMostRecentPostingID = 0
            mstrAction = ""

            If mobjLoad IsNot Nothing Then
                ' The link caption follows the same rule as lnkRefreshValues_LinkClicked: a load,
                ' if present, is the refresh source.
                lnkRefreshValues.Text = "Refresh Values From Load"
            Else
                lnkRefreshValues.Text = "Refresh Values From Quote"
            End If

            objLookup = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

            'Populate the equipment types
            cboEquipmentType.Items.Clear()
            ' A blank first entry, with an empty code, represents no equipment selection.
            ' SetBidDataset selects it for new posts, and ValidatePost rejects it.
            cboEquipmentType.Items.Add(New ComboItem("", 0, ""))
            dtbEquipment = objLookup.GetInternetTruckstopEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            For Each drwEquipment In dtbEquipment.Rows
                ' Each item keeps EquipmentCode as its Value. RefreshScreenFromPosting matches on
                ' that Value, and SendRequest writes it to the CSV.
                cboEquipmentType.Items.Add(New ComboItem(CStr(drwEquipment("EquipmentCode")), 0, CStr(drwEquipment("EquipmentDescription"))))
            Next drwEquipment

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success or failure, so the form never stays in populating mode and starts
            ' unmodified.
            Populating = False
            Modified = False
            drwEquipment = Nothing
            If dtbEquipment IsNot Nothing Then dtbEquipment.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Precondition: objDSBid has a "Bids" table with at least one row. When the row has no BidID,
    ''' the bids for its LoadID, CustomerOrderID and LoadInvoiceID are searched for an earlier
    ''' posting. The screen is then filled from that posting's latest send, or from the bid with
    ''' user defaults. Errors are rethrown to the caller.
    ''' </summary>
    Public Sub SetBidDataset(ByVal objDSBid As DataSet)
        'Populate fields of data in objDSBid according to requirements of InternetTruckstop.com interface
        Dim dtbTruckstopPostings As DataTable
        Dim drwTruckstopPosting As DataRow
        Dim objBid As BridaLin.IBids

        Try
            Populating = True

            mobjDSBid = objDSBid
            mobjDRBid = mobjDSBid.Tables("Bids").Rows(0)

            'Check for an existing Internet Truckstop posting (Bid) and look for an existing posting
            mintBidID = CInt(Nz(mobjDRBid("BidID"), 0))
            objBid = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            If mintBidID = 0 Then
                'Check to see if a truckstop posting exists, but the bid id didn't save on the quote form or lost by refresh
                dtbTruckstopPostings = objBid.GetBids(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(Nz(mobjDRBid("LoadID"), 0)), CInt(Nz(mobjDRBid("CustomerOrderID"), 0)), CInt(Nz(mobjDRBid("LoadInvoiceID"), 0))).Tables(0)
                ' Only a "Post" bid whose agent contact name is "Internet Truckstop" counts,
                ' matched without regard to case. The first such row wins, and the user is told
                ' that further sends will update it.
                For Each drwTruckstopPosting In dtbTruckstopPostings.Rows
                    'Check if a posting type bid with ITS as the name exists
                    If Nz(drwTruckstopPosting("BidType")) = "Post" And _
                        Nz(drwTruckstopPosting("AgentContactPersonName")) = "Internet Truckstop" Then
                        mintBidID = CInt(drwTruckstopPosting("BidID")) ' Set the local bidID object to the existent truckstop posting 
                        If mobjLoad IsNot Nothing Then
                            MsgBox("There is an existing Internet Truckstop posting for this load. You can make updates to this posting.")
                        Else
                            MsgBox("There is an existing Internet Truckstop posting for this quote. You can make updates to this posting.")
                        End If
                        Exit For
                    End If
                Next
            End If

            'Now that we have a bidid, find the most recent posting
            mintMostRecentPostingID = 0
            ' The posting ID is taken only when exactly one row comes back. Zero rows, or several,
            ' leave it at 0, and the screen is then treated as an unsent add.
            If mintBidID > 0 Then
                dtbTruckstopPostings = objBid.GetInternetTruckstopPostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, True).Tables(0)
                If dtbTruckstopPostings.Rows.Count = 1 Then
                    mintMostRecentPostingID = CInt(dtbTruckstopPostings.Rows(0)("InternetTruckstopPostingID"))
                End If
            End If

            ' No earlier send exists. Contact, phone and account come from the signed-in user,
            ' payment is zeroed and the blank equipment entry is selected, since none of these are
            ' in the bid row.
            If mintMostRecentPostingID = 0 Then
                'This request has not been sent.  Refresh from the bid
                'Default values
                lblNotes.Text = "This request has not been sent."
                txtContactPersonName.Text = pobjUser.FirstName & " " & pobjUser.LastName
                tfphoContactPersonPhone.SetValue(pobjUser.PhoneNumber, pobjUser.DefaultCountry)
                txtAccountNumber.Text = pobjUser.InternetTruckstopAccountNumber
                tfdecPaymentAmount.Value = 0D

                If cboEquipmentType.Items.Count > 0 Then
                    cboEquipmentType.SelectedIndex = 0
                End If

                ' With mintMostRecentPostingID at 0, this sets the action to add.
                RefreshScreenFromBid()
            Else
                ' An earlier send exists, so every field, including account, contact and payment,
                ' is reloaded from that stored posting.
                RefreshScreenFromPosting()
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Modified = False
            Populating = False
            ' Runs after the fields are set, so the link states reflect the posting ID found
            ' above.
            UpdateUI()
            dtbTruckstopPostings = Nothing
            objBid = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Copies route, size, dates and comments from mobjDRBid onto the screen. Account, contact,
    ''' payment, equipment and partial/full are left as they are. It is called both on first load
    ''' and from the refresh link, so the action is recomputed each time. Errors are shown rather
    ''' than rethrown.
    ''' </summary>
    Private Sub RefreshScreenFromBid()

        Try
            With mobjDRBid
                ' Example: a first-time post gives "LA - Load Add". After a posting exists, the
                ' refresh link gives "LU - Load Update".
                If mintMostRecentPostingID = 0 Then
                    mstrAction = ITS_ADD_LOAD
                    txtAction.Text = mstrAction & " - Load Add"
                Else
                    mstrAction = ITS_UPDATE_LOAD
                    txtAction.Text = mstrAction & " - Load Update"
                End If

                tfdecID.Value = CDec(Nz(.Item("BidID"), 0))
                txtOriginCity.Text = CStr(.Item("OriginCity"))
                txtOriginState.Text = CStr(.Item("OriginState"))
                txtDestinationCity.Text = CStr(.Item("DestinationCity"))
                txtDestinationState.Text = CStr(.Item("DestinationState"))
                tfdecMileage.Value = CDec(Nz(.Item("Mileage"), 0))
                tfdecActualWeight.Value = CDec(Nz(.Item("ActualWeight"), 0))
                tfdecStops.Value = CDec(Nz(.Item("NumberOfStops"), 0))

                ' Dates are stored as integers, and times in separate columns. A null date becomes
                ' 0.
                datPickupRequestedDate.IntValue = Nz(.Item("PickupRequestedDateTimeBeginInt"), 0)
                timPickupRequestedTime.Value = Nz(.Item("PickupRequestedDateTimeBeginTime"))
                datDropoffRequestedDate.IntValue = Nz(.Item("DropoffRequestedDateTimeBeginInt"), 0)
                timDropoffRequestedTime.Value = Nz(.Item("DropoffRequestedDateTimeBeginTime"))

                txtSpecialInstructions.Text = Nz(.Item("Comments"))
                tfdecLength.Value = CDec(Nz(.Item("Length"), 0))
                tfdecStops.Value = CDec(Nz(.Item("NumberOfStops"), 0))

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Clears the main frame and refills it from the single stored posting with ID
    ''' mintMostRecentPostingID. The action is always set to update. The equipment combo must
    ''' already be filled by InitializeForm so the stored code can be matched. Errors are shown
    ''' instead of being thrown.
    ''' </summary>
    Private Sub RefreshScreenFromPosting()
        Dim objBid As BridaLin.IBids
        Dim dtbTruckstopPostings As DataTable = Nothing
        Dim drwTruckstopPosting As DataRow
        Dim objEquipmentItem As ComboItem

        Try
            objBid = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            ClearFields(fraMain)

            'Find the most recent posting
            dtbTruckstopPostings = objBid.GetInternetTruckstopPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                                                        mintMostRecentPostingID).Tables(0)
            ' Exactly one row is expected for a posting ID. Any other count raises an error, which
            ' the catch below displays.
            If dtbTruckstopPostings.Rows.Count = 1 Then
                drwTruckstopPosting = dtbTruckstopPostings.Rows(0)
            Else
                Throw New Exception("The posting could be found in the underlying data table.")
            End If

            With drwTruckstopPosting
                txtAccountNumber.Text = Nz(.Item("TruckstopAccount"))
                mstrAction = ITS_UPDATE_LOAD
                txtAction.Text = mstrAction & " - Load Update"
                ' The stored Load Number, which SendRequest fills with the bid ID, is shown in the
                ' ID field.
                tfdecID.Value = CDec(Nz(.Item("LoadNumber"), 0))

                ' The note is built from the stored send date and time. If either is absent, it is
                ' skipped, and Trim removes the trailing space.
                lblNotes.Text = "Last post sent: "
                If Nz(.Item("TransmissionDateInt"), Nothing) <> Nothing Then lblNotes.Text &= FormatDateTime(ConvertIntegerToDate(CInt(.Item("TransmissionDateInt"))), DateFormat.ShortDate) & " "
                If Nz(.Item("TransmissionDateTime")) <> "" Then lblNotes.Text &= .Item("TransmissionDateTime").ToString()
                lblNotes.Text = Trim(lblNotes.Text)

                txtOriginCity.Text = Nz(.Item("StartingCity"))
                txtOriginState.Text = Nz(.Item("StartingState"))
                txtDestinationCity.Text = Nz(.Item("DestinationCity"))
                txtDestinationState.Text = Nz(.Item("DestinationState"))
                tfdecMileage.Value = CDec(Nz(.Item("Distance"), 0))
                tfdecActualWeight.Value = CDec(Nz(.Item("Weight"), 0))

                datPickupRequestedDate.IntValue = Nz(.Item("PickupDateInt"), 0)
                timPickupRequestedTime.Value = Nz(.Item("PickupDateTime"))
                datDropoffRequestedDate.IntValue = Nz(.Item("DeliveryDateInt"), 0)
                timDropoffRequestedTime.Value = Nz(.Item("DeliveryDateTime"))

                txtSpecialInstructions.Text = Nz(.Item("SpecialInformation"))
                txtContactPersonName.Text = Nz(.Item("PointOfContact"))
                tfphoContactPersonPhone.Text = Nz(.Item("PointOfContactPhone"))

                tfdecLength.Value = CDec(Nz(.Item("Length"), 0))
                tfdecStops.Value = CDec(Nz(.Item("Stops"), 0))
                ' No null default is applied here, so PaymentAmount is expected to hold a value in
                ' every stored posting.
                tfdecPaymentAmount.Value = CDec(.Item("PaymentAmount"))

                'Set the equipment type
                For Each objEquipmentItem In cboEquipmentType.Items
                    ' Items are compared by code. If no item matches, the selection is not changed
                    ' by this loop.
                    If objEquipmentItem.Value = Nz(.Item("EquipmentCode")) Then
                        cboEquipmentType.SelectedItem = objEquipmentItem
                        Exit For
                    End If
                Next objEquipmentItem

                ' Only "P" (either case) means partial. Any other value, including null, selects
                ' full.
                If Nz(.Item("PartialOrFull")) = "P" Then
                    radPartial.Checked = True
                Else
                    radFull.Checked = True
                End If

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtbTruckstopPostings IsNot Nothing Then dtbTruckstopPostings.Dispose()
            drwTruckstopPosting = Nothing
            objEquipmentItem = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the dialog with Cancel. Modified is cleared first, so the close is not treated as
    ''' leaving unsaved edits.
    ''' </summary>
    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Modified = False
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkPost_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPost.LinkClicked
        SendRequest()
    End Sub

    ''' <summary>
    ''' The flow runs in this order: validate, reserve a temp name, insert the bid if none exists,
    ''' write the CSV, record the posting, e-mail the file, stamp the send time, then set the bid
    ''' status. Any exception is shown and the form stays open. Steps already finished before the
    ''' failure are kept; in particular mintBidID keeps a newly saved ID, so a retry does not insert
    ''' the bid again. On success DialogResult becomes OK, and lnkRemoveFromWeb_LinkClicked relies
    ''' on that.
    ''' </summary>
    Private Sub SendRequest()
        Dim strTempFile As String
        Dim strReservedFile As String
        Dim objStream As System.IO.StreamWriter = Nothing
        Dim strFieldSeperator As String
        Dim strTextQualifier As String
        Dim strData As String
        Dim frmSendThisEmail As frmSendEmail = Nothing
        Dim objBid As BridaLin.IBids
        Dim intInternetTruckstopPostingID As Integer
        Dim strStatus As String

        Try
            'Prepare the bid object
            objBid = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            'Define what character will be the delimter for the file and what qualifies a field
            strFieldSeperator = ","
            ' Every field is wrapped in double quotes and separated by commas.
            strTextQualifier = """"
            'Check the fields before save
            ValidatePost()

            'Prepare the email and save the file and then add attachement in the send email
            strReservedFile = System.IO.Path.GetTempFileName
            ' GetTempFileName reserves a unique name, and its base name is reused for the CSV.
            ' Example: company 12, subscriber 3 and a reserved file "tmpAB12.tmp" give
            ' "ITSv2_0_CO12_SU3_tmpAB12.csv" in the temp folder. Both files are deleted in the
            ' Finally block.
            strTempFile = System.IO.Path.GetTempPath() & "ITSv2_0_CO" & pobjUser.CompanyID & "_SU" & _
                pobjUser.SubscriberID & "_" & System.IO.Path.GetFileNameWithoutExtension(strReservedFile) & _
                ".csv"
            If System.IO.File.Exists(strTempFile) Then System.IO.File.Delete(strTempFile)
            objStream = New IO.StreamWriter(strTempFile)

            'Create an unsaved bid if there is no bid
            If mintBidID = 0 Then
                ' Only route, mileage and weight are copied into the bid row before the insert.
                ' The returned ID then serves as both the bid ID and the Load Number.
                With mobjDRBid
                    .Item("OriginCity") = txtOriginCity.Text
                    .Item("OriginState") = txtOriginState.Text
                    .Item("DestinationCity") = txtDestinationCity.Text
                    .Item("DestinationState") = txtDestinationState.Text
                    .Item("Mileage") = tfdecMileage.Value
                    .Item("ActualWeight") = tfdecActualWeight.Value
                    'Run insert
                    mintBidID = objBid.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSBid, pobjUser.UserName)
                    tfdecID.Value = mintBidID
                End With
            End If

            'Set the headers in the file
            strData = strTextQualifier & "Action" & strTextQualifier & strFieldSeperator
            ' The header row has 27 columns. Each is followed by a comma except "Desired
            ' Direction", the last. The data row below must keep the same count and order.
            strData = strData & strTextQualifier & "Truckstop Account" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Starting City" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Starting State" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Destination City" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Destination State" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Distance" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Weight" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Length" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Stops" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Payment Amount" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Pickup Date" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Pickup Time" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Delivery Date" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Delivery Time" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Type of Equipment" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Special Information" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Partial or Full" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Point of Contact" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Point of Contact Phone" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Quantity" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Load Number" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Radius Starting City" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Radius Destination City" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Percentage Full" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Min Miles" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & "Desired Direction" & strTextQualifier
            strData = strData & vbCrLf

            'Set the bid information into the file
            strData = strData & strTextQualifier & mstrAction & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & txtAccountNumber.Text & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & txtOriginCity.Text & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & txtOriginState.Text & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & txtDestinationCity.Text & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & txtDestinationState.Text & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & tfdecMileage.Value & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & tfdecActualWeight.Value & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & tfdecLength.Value & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & tfdecStops.Value & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & tfdecPaymentAmount.Value & strTextQualifier & strFieldSeperator
            ' A missing date writes two empty fields (date and time), so later columns stay
            ' aligned. ValidatePost already requires a pickup date, so only the delivery date can
            ' take this path.
            If datPickupRequestedDate.Value = Nothing Then
                strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
                strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            Else
                ' Dates use the short date format of the machine's culture.
                strData = strData & strTextQualifier & FormatDateTime(CDate(datPickupRequestedDate.Value), DateFormat.ShortDate) & strTextQualifier & strFieldSeperator
                strData = strData & strTextQualifier & timPickupRequestedTime.Value & strTextQualifier & strFieldSeperator
            End If
            If datDropoffRequestedDate.Value = Nothing Then
                strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
                strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            Else
                strData = strData & strTextQualifier & FormatDateTime(CDate(datDropoffRequestedDate.Value), DateFormat.ShortDate) & strTextQualifier & strFieldSeperator
                strData = strData & strTextQualifier & timDropoffRequestedTime.Value & strTextQualifier & strFieldSeperator
            End If
            If cboEquipmentType.SelectedItem Is Nothing Then
                strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            Else
                ' ValidatePost has already rejected a missing or blank equipment selection, so
                ' this branch is the one taken.
                strData = strData & strTextQualifier & CType(cboEquipmentType.SelectedItem, ComboItem).Value & strTextQualifier & strFieldSeperator
            End If
            ' Double quotes in the three free-text fields become single quotes so they cannot
            ' close the quoted field early.
            strData = strData & strTextQualifier & Replace(txtSpecialInstructions.Text, """", "'") & strTextQualifier & strFieldSeperator
            ' Partial writes "P". Any other state writes "F", matching the codes
            ' RefreshScreenFromPosting reads back.
            strData = strData & strTextQualifier & IIf(radPartial.Checked = True, "P", "F") & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & Replace(txtContactPersonName.Text, """", "'") & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & Replace(tfphoContactPersonPhone.Text, """", "'") & strTextQualifier & strFieldSeperator
            ' Quantity is always 1, and Load Number is the bid ID.
            strData = strData & strTextQualifier & "1" & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & mintBidID & strTextQualifier & strFieldSeperator
            ' The last five columns (radius, percentage and direction) are sent empty.
            strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & strTextQualifier & strFieldSeperator
            strData = strData & strTextQualifier & strTextQualifier
            strData = strData & vbCrLf

            'Write the data and close the file
            objStream.Write(strData)
            objStream.Flush()
            objStream.Close()
            ' The file is closed before it is recorded and attached. The Finally block closes the
            ' stream again if an earlier step failed. Next, the posting is saved with ID 0 so that
            ' a new record is created, and the returned posting ID is kept for the update after
            ' sending.
            objStream.Dispose()

            'Add the record to the ITS table
            intInternetTruckstopPostingID = objBid.SaveInternetTruckstopPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintBidID, mstrAction, txtAccountNumber.Text, _
                        txtOriginCity.Text, txtOriginState.Text, txtDestinationCity.Text, txtDestinationState.Text, _
                        tfdecMileage.Value, tfdecActualWeight.Value, tfdecLength.Value, CInt(tfdecStops.Value), tfdecPaymentAmount.Value, CInt(datPickupRequestedDate.IntValue), timPickupRequestedTime.Value, _
                        CInt(datDropoffRequestedDate.IntValue), timDropoffRequestedTime.Value, CType(cboEquipmentType.SelectedItem, ComboItem).Value, txtSpecialInstructions.Text, _
                        IIf(radPartial.Checked = True, "P", "F"), txtContactPersonName.Text, tfphoContactPersonPhone.Text, 1, mintBidID, _
                        pobjUser.UserName)

            ' The e-mail form is used without being shown. Its recipients are cleared, then the
            ' CSV is attached before the service's posting address is added, as the comment below
            ' requires.
            frmSendThisEmail = New frmSendEmail
            frmSendThisEmail.ReturnForm = Me

            ' Clear out any prepopulated email recipients.
            frmSendThisEmail.ClearEmailToAddress()

            'Add the attachment for internet truckstop
            frmSendThisEmail.AddAttachment(strTempFile)

            'Add the email address to the distribution list.  They need to be added after 
            'the attachment
            frmSendThisEmail.AddEmailTo("posts@truckstop.com")
            frmSendThisEmail.SetBody("Posting")

            ' After the send, the second SaveInternetTruckstopPosting overload stamps the new
            ' record with the current date as an integer, the short time and the CSV file name.
            frmSendThisEmail.SendEmail()

            'Update the internet truckstop record to indicate it was sent
            objBid.SaveInternetTruckstopPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInternetTruckstopPostingID, ConvertDateToInteger(Now), FormatDateTime(Now, DateFormat.ShortTime), System.IO.Path.GetFileName(strTempFile), pobjUser.UserName)

            'Update the bid status to indicate if a posting was canceled
            If mstrAction = ITS_DELETE_LOAD Then
                ' A delete action marks the bid "Canceled". An add or an update marks it "Active".
                strStatus = "Canceled"
            Else
                strStatus = "Active"
            End If
            objBid.UpdateBidStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, strStatus, pobjUser.UserName)

            ' Modified is cleared before the OK result closes the form, so the sent values are not
            ' treated as unsaved edits.
            Modified = False

            'Close the form
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objStream IsNot Nothing Then
                objStream.Close()
                objStream.Dispose()
            End If
            If frmSendThisEmail IsNot Nothing Then frmSendThisEmail.Dispose()
            ' Both temp files are removed on every path. IO errors during deletion are ignored so
            ' they cannot hide the outcome of the send.
            Try
                If System.IO.File.Exists(strTempFile) Then System.IO.File.Delete(strTempFile)
                If System.IO.File.Exists(strReservedFile) Then System.IO.File.Delete(strReservedFile)
            Catch exDelete As System.IO.IOException
            End Try
            objBid = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Each check throws an exception with a message for the user. The first failure stops the
    ''' post, and SendRequest's catch displays it. Checks run in a fixed order: account, route,
    ''' pickup date, phone, equipment, then partial/full.
    ''' </summary>
    Private Sub ValidatePost()

        Try
            ' The screen account must equal the user's current account, compared without regard to
            ' case. This applies even to new posts, where the field was filled from that same
            ' value.
            If txtAccountNumber.Text <> pobjUser.InternetTruckstopAccountNumber Then
                Throw New Exception("Your Internet Truckstop Account Number has changed since this posting was submitted.")
            End If

            ' If the user's stored account is itself empty, the check above passes and this check
            ' rejects the post.
            If txtAccountNumber.Text = "" Then
                Throw New Exception("An account number is required to post loads to Internet Truckstop.")
            End If

            If txtOriginCity.Text = "" Then
                Throw New Exception("You must enter an origin city.")
            End If

            If txtOriginState.Text = "" Then
                Throw New Exception("You must enter an origin state.")
            End If

            If txtDestinationCity.Text = "" Then
                Throw New Exception("You must enter a destination city.")
            End If

            If txtDestinationState.Text = "" Then
                Throw New Exception("You must a destination state.")
            End If

            If datPickupRequestedDate.Value = Nothing Then
                Throw New Exception("You must enter a pickup date.")
            End If

            If tfphoContactPersonPhone.Text = "" Then
                Throw New Exception("You must enter a contact person phone number.")
            End If

            ' The blank first entry added in InitializeForm has an empty code, so it counts as no
            ' selection.
            If cboEquipmentType.SelectedItem Is Nothing OrElse CType(cboEquipmentType.SelectedItem, ComboItem).Value = "" Then
                Throw New Exception("You must select an equipment type.")
            End If

            ' Fails only if neither option button is checked. Every refresh from a posting checks
            ' one of them.
            If radFull.Checked = False And radPartial.Checked = False Then
                Throw New Exception("You must select partial or full before posting.")
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Adds posting-dependent link states to the base UI update. It runs after every population and
    ''' refresh, and errors are shown rather than thrown.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Try
            MyBase.UpdateUI()

            ' For example, ID 0 shows "Post Load" with cancelling disabled, and ID 57 shows
            ' "Update Posting" with cancelling enabled.
            lnkPost.Text = CStr(IIf(mintMostRecentPostingID = 0, "Post Load", "Update Posting"))
            lnkCancelPosting.Enabled = (mintMostRecentPostingID > 0)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the load board's website with the shell's default handler for web addresses.
    ''' </summary>
    Private Sub lnkAccessWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccessWeb.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.truckstop.com")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the current screen with the delete action. Cancelling is possible only after a posting
    ''' has been sent, since UpdateUI disables this link otherwise.
    ''' </summary>
    Private Sub lnkRemoveFromWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelPosting.LinkClicked
        Try
            If mintBidID = 0 Then Throw New Exception("This posting cannot be canceled because it has never been submitted.")

            Dim strPreviousAction As String = mstrAction
            mstrAction = ITS_DELETE_LOAD
            SendRequest()
            ' SendRequest reports its own errors and sets OK only on success. Any other result
            ' means the cancel was not sent, so the previous add or update action is restored for
            ' the next post.
            If Me.DialogResult <> Windows.Forms.DialogResult.OK Then mstrAction = strPreviousAction

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the posting history for this bid as a modal child of the main MDI window. It requires
    ''' a known bid ID, which SendRequest creates on the first send.
    ''' </summary>
    Private Sub lnkPostingHistory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPostingHistory.LinkClicked
        Dim frmHistory As frmPostingHistory

        Try
            If mintBidID = 0 Then Throw New Exception("You are unable to view history because an Internet Truckstop bid could not be found." & vbCrLf & "Once the request is sent, a bid will be created.")

            frmHistory = New frmPostingHistory("Internet Truckstop")
            frmHistory.BidID = mintBidID
            frmHistory.ReturnForm = Me

            frmHistory.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Asks the load (if given) or otherwise the quote to update the bid dataset, then redraws the
    ''' bid fields from mobjDRBid, the first Bids row of that same dataset. Fields that
    ''' RefreshScreenFromBid does not set keep their current screen values.
    ''' </summary>
    Private Sub lnkRefreshValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefreshValues.LinkClicked
        Try
            If mobjLoad Is Nothing Then
                mobjQuote.UpdateBidValues(mobjDSBid)
            Else
                ' The load update also receives the screen ID that was passed to the constructor.
                mobjLoad.UpdateBidValues(mobjDSBid, mintLoadInvoiceScreenID)
            End If

            RefreshScreenFromBid()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

End Class
