Option Compare Text

Imports BridaLin.ClientObjects
Imports System.Linq

Public Class frmPostDAT
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Stores the load or quote that the posting belongs to and the load invoice screen ID, then
    ''' fills the equipment list. Whichever of objLoad or objQuote is Nothing decides the text of
    ''' the refresh link and which object lnkRefreshValues_LinkClicked asks for fresh bid values, so
    ''' one of the two must be supplied. The bid row itself is set only by SetBidDataset.
    ''' </summary>
    Public Sub New(ByVal strSystemOfMeasurement As String, ByRef objQuote As clsQuote, ByRef objLoad As clsLoad, ByVal intLoadInvoiceScreenID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        mstrSystemOfMeasurement = strSystemOfMeasurement
        mobjLoad = objLoad
        mintLoadInvoiceScreenID = intLoadInvoiceScreenID
        mobjQuote = objQuote

        ' InitializeForm runs after the fields are assigned because it reads mobjLoad to choose
        ' the refresh link text.
        InitializeForm()
    End Sub

#End Region

    ''' <summary>
    ''' Holds the bid dataset passed to SetBidDataset. Its "Bids" table's first row (mobjDRBid) is
    ''' what RefreshScreenFromBid shows, and what SendRequest writes back and saves when no bid
    ''' exists yet.
    ''' </summary>
    Private mobjDSBid As DataSet
    Private mobjDRBid As DataRow
    ''' <summary>
    ''' A value of 0 means no saved bid exists yet. In that case SendRequest calls SaveBid before
    ''' building the record, and the cancel and history links refuse to act.
    ''' </summary>
    Private mintBidID As Integer
    ''' <summary>
    ''' Holds one of the three action codes declared below. It is written at the start of the load
    ''' record and passed to SaveDATPosting.
    ''' </summary>
    Private mstrAction As String
    ''' <summary>
    ''' Holds the ID of the latest stored posting for the bid, or 0 if there is none. It decides
    ''' whether the screen is filled from the bid or from that posting, and it drives the post link
    ''' text and the cancel link enablement in UpdateUI.
    ''' </summary>
    Private mintMostRecentPostingID As Integer
    Private mstrSystemOfMeasurement As String
    Private mobjLoad As clsLoad
    ''' <summary>
    ''' Passed to mobjLoad.UpdateBidValues when the user refreshes values from the load.
    ''' </summary>
    Private mintLoadInvoiceScreenID As Integer
    Private mobjQuote As clsQuote

    ''' <summary>
    ''' These credentials are captured when the screen is filled, from the current user for a new
    ''' posting or from the stored posting for an existing one. ValidatePost compares them with the
    ''' user's current values, so nothing is sent once they differ.
    ''' </summary>
    Private mstrDATUserName As String
    Private mstrDATPassword As String
    Private mstrDATSubAccountNumber As String
    Private mstrDATPhoneNumber As String

    ''' <summary>
    ''' Action codes for update, post and cancel. The cancel code makes SendRequest write a shorter
    ''' load record.
    ''' </summary>
    Private Const DAT_LOAD_UPDATE As String = "LU"
    Private Const DAT_LOAD_POST As String = "LP"
    Private Const DAT_LOAD_CANCEL As String = "LC"

    ''' <summary>
    ''' Populating is held True while the combo is filled, and Finally resets both Populating and
    ''' Modified. Loading values therefore never leaves the form marked as changed, even when the
    ''' lookup call throws.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtLookups As DataTable
        Dim drLookup As DataRow

        Try
            MyBase.TFInitializeForm()
            MyBase.Populating = True

            ' Starts every run with no bid, no posting and no action; SetBidDataset fills these
            ' later.
            mintBidID = 0
            mintMostRecentPostingID = 0
            mstrAction = ""

            If Not mobjLoad Is Nothing Then
                lnkRefreshValues.Text = "Refresh Values From Load"
            Else
                lnkRefreshValues.Text = "Refresh Values From Quote"
            End If

            Dim objLookups As BridaLin.ILookups
            ' The lookup service is resolved through the remoting helper by its interface type
            ' name. The bid and system services are resolved the same way elsewhere in this class.
            objLookups = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin"))

            With cboEquipmentType
                .Items.Clear()
                ' The blank first item has the value "". ValidatePost rejects it, and
                ' SetBidDataset selects it for new postings, so the user must pick a real
                ' equipment type.
                .Items.Add(New basStringUtils.ComboItem("", 0, ""))
            End With

            dtLookups = objLookups.GetDATEquipmentTypes(pRequestSettings,
                                                        basMain.pobjUser.CompanyID,
                                                        basMain.pobjUser.SubscriberID).Tables(0)

            For Each drLookup In dtLookups.Rows
                ' Each item's value is the EquipmentCode. RefreshScreenFromPosting matches against
                ' this code, and SendRequest writes it as a 2-character field.
                cboEquipmentType.Items.Add(New basStringUtils.ComboItem(drLookup("EquipmentCode"), 0, drLookup("EquipmentDescription")))
            Next

        Catch ex As Exception
            Throw ex
        Finally
            MyBase.Populating = False
            Me.Modified = False
            drLookup = Nothing

            ' dtLookups is still Nothing when the lookup call fails before assignment, hence the
            ' check.
            If Not dtLookups Is Nothing Then
                dtLookups.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Expects a "Bids" table with at least one row; an empty table throws at Rows(0) and the error
    ''' propagates to the caller. When BidID is 0, existing bids for the same load, order and
    ''' invoice are searched, so reopening the form reuses an earlier posting bid instead of
    ''' creating a second one.
    ''' </summary>
    Public Sub SetBidDataset(ByVal objDSBid As DataSet)
        Try
            Me.Populating = True

            mobjDSBid = objDSBid
            mobjDRBid = mobjDSBid.Tables("Bids").Rows(0)

            ' nz maps a null BidID to 0, which triggers the search for an existing posting bid
            ' below.
            mintBidID = nz(mobjDRBid("BidID"), 0)

            Dim objBids As BridaLin.IBids
            objBids = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin"))

            If mintBidID = 0 Then
                With objBids.GetBids(pRequestSettings,
                                     basMain.pobjUser.CompanyID,
                                     basMain.pobjUser.SubscriberID,
                                     nz(mobjDRBid("LoadID"), 0),
                                     nz(mobjDRBid("CustomerOrderID"), 0),
                                     nz(mobjDRBid("LoadInvoiceID"), 0)).Tables(0)


                    For Each drBid As DataRow In .Rows
                        ' Under Option Compare Text both comparisons ignore case. The first row
                        ' that matches wins, and the user is told that sends will update that
                        ' posting.
                        If nz(drBid("BidType")) = "Post" And nz(drBid("AgentContactPersonName")) = "DAT" Then
                            mintBidID = drBid("BidID")

                            If Not mobjLoad Is Nothing Then
                                MsgBox("There is an existing DAT posting for this load. You can make updates to this posting.")
                            Else
                                MsgBox("There is an existing DAT posting for this quote. You can make updates to this posting.")
                            End If

                            Exit For
                        End If
                    Next
                End With
            End If

            ' Reset before the lookup, so a bid that has no postings falls into the new-posting
            ' branch.
            mintMostRecentPostingID = 0

            If mintBidID > 0 Then
                ' Only when exactly one row comes back is its DATPostingID taken. Zero rows or
                ' several rows leave the ID at 0, and the screen is treated as never sent.
                With objBids.GetDATPostings(pRequestSettings,
                                            basMain.pobjUser.CompanyID,
                                            basMain.pobjUser.SubscriberID,
                                            mintBidID,
                                            True).Tables(0)
                    If .Rows.Count = 1 Then
                        mintMostRecentPostingID = .Rows(0)("DATPostingID")
                    End If
                End With
            End If

            If mintMostRecentPostingID = 0 Then
                lblNotes.Text = "This request has not been sent."

                ' For a new posting the contact details, account number and four credential fields
                ' come from the logged-in user. ValidatePost then passes unless the user's
                ' settings change while the form is open.
                txtContactPersonName.Text = basMain.pobjUser.FirstName & " " & basMain.pobjUser.LastName
                tfphoContactPersonPhone.SetValue(basMain.pobjUser.PhoneNumber, basMain.pobjUser.DefaultCountry)

                txtAccountNumber.Text = basMain.pobjUser.DATAccountNumber

                mstrDATPassword = basMain.pobjUser.DATPassword
                mstrDATUserName = basMain.pobjUser.DATUserName
                mstrDATSubAccountNumber = basMain.pobjUser.DATSubAccountNumber
                mstrDATPhoneNumber = basMain.pobjUser.DATPhoneNumber

                tfdecPaymentAmount.Value = 0

                ' Selects the blank equipment entry, so a new posting starts with no type chosen.
                If cboEquipmentType.Items.Count > 0 Then
                    cboEquipmentType.SelectedIndex = 0
                End If

                ' mintMostRecentPostingID is still 0 at this point, so RefreshScreenFromBid sets
                ' the action to LP.
                RefreshScreenFromBid()
            Else
                RefreshScreenFromPosting()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Me.Modified = False
            Me.Populating = False

            ' UpdateUI runs in Finally, so the link text and cancel enablement match
            ' mintMostRecentPostingID even after a failure.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the route, size, date and comment fields from the bid row to the screen and picks LP
    ''' or LU by whether a posting exists. It also runs after a refresh rewrites the bid row.
    ''' Equipment type, contact and payment amount are left alone, so the user's entries in those
    ''' fields survive a refresh.
    ''' </summary>
    Private Sub RefreshScreenFromBid()
        Try
            With mobjDRBid
                If mintMostRecentPostingID = 0 Then
                    mstrAction = DAT_LOAD_POST
                    txtAction.Text = mstrAction & " - Load Post"
                Else
                    mstrAction = DAT_LOAD_UPDATE
                    txtAction.Text = mstrAction & " - Load Update"
                End If

                ' On this path tfdecID shows the BidID. RefreshScreenFromPosting shows LoadNumber
                ' there instead, and SendRequest shows a newly saved BidID.
                tfdecID.Value = CDec(nz(.Item("BidID"), 0))
                ' The six city, state and zip columns are read without nz, so they must hold
                ' values; a null raises an error that ShowErrorMsg reports.
                txtOriginCity.Text = .Item("OriginCity")
                txtOriginState.Text = .Item("OriginState")
                txtOriginZip.Text = .Item("OriginZip")
                txtDestinationCity.Text = .Item("DestinationCity")
                txtDestinationState.Text = .Item("DestinationState")
                txtDestinationZip.Text = .Item("DestinationZip")
                tfdecMileage.Value = CDec(nz(.Item("Mileage"), 0))
                tfdecActualWeight.Value = CDec(nz(.Item("ActualWeight"), 0))
                tfdecCube.Value = CDec(nz(.Item("Cube"), 0))
                tfdecStops.Value = CDec(nz(.Item("NumberOfStops"), 0))
                ' Dates go through the integer IntValue form and times through a separate value;
                ' nz turns nulls into 0 or a default.
                datPickupRequestedDate.IntValue = nz(.Item("PickupRequestedDateTimeBeginInt"), 0)
                timPickupRequestedTime.Value = nz(.Item("PickupRequestedDateTimeBeginTime"))
                datDropoffRequestedDate.IntValue = nz(.Item("DropoffRequestedDateTimeBeginInt"), 0)
                timDropoffRequestedTime.Value = nz(.Item("DropoffRequestedDateTimeBeginTime"))
                txtSpecialInstructions.Text = nz(.Item("Comments"))
                tfdecLength.Value = CDec(nz(.Item("Length"), 0))
                tfdecStops.Value = CDec(nz(.Item("NumberOfStops"), 0))
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Clears fraMain, then reloads every field, including the credentials, from the single posting
    ''' row for mintMostRecentPostingID. Anything other than exactly one row throws, ShowErrorMsg
    ''' reports it, and the fields stay cleared. The column names differ from the bid row, for
    ''' example StartingCity, Distance, Weight and Stops.
    ''' </summary>
    Private Sub RefreshScreenFromPosting()
        Dim dtPosting As DataTable
        Dim drPosting As DataRow
        Dim objComboItem As basStringUtils.ComboItem

        Try
            Dim objBids As BridaLin.IBids
            objBids = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin"))

            MyBase.ClearFields(fraMain)

            dtPosting = objBids.GetDATPosting(pRequestSettings,
                                              basMain.pobjUser.CompanyID,
                                              basMain.pobjUser.SubscriberID,
                                              mintMostRecentPostingID).Tables(0)

            If dtPosting.Rows.Count = 1 Then
                drPosting = dtPosting.Rows(0)
            Else
                Throw New Exception("The posting could be found in the underlying data table.")
            End If

            With drPosting
                txtAccountNumber.Text = nz(.Item("DATAccountNumber"))

                ' Once a posting exists, every later send is an update unless the user cancels.
                mstrAction = DAT_LOAD_UPDATE

                ' Taking the credentials from the stored posting rather than the user lets
                ' ValidatePost detect a change made since the original send.
                mstrDATUserName = nz(.Item("DATUserName"))
                mstrDATPassword = nz(.Item("DATPassword"))
                mstrDATSubAccountNumber = nz(.Item("DATSubAccountNumber"))
                mstrDATPhoneNumber = nz(.Item("DATPhoneNumber"))

                txtAction.Text = mstrAction & " - Load Update"
                tfdecID.Value = CDec(nz(.Item("LoadNumber"), 0))

                lblNotes.Text = "Last post sent: "

                ' The notes read "Last post sent: " followed by the short date when
                ' TransmissionDateInt is set and the stored time text when present. Trim removes
                ' the trailing space when only the date is present.
                If nz(.Item("TransmissionDateInt"), Nothing) <> Nothing Then lblNotes.Text &= FormatDateTime(ConvertIntegerToDate(.Item("TransmissionDateInt")), DateFormat.ShortDate) & " "
                If Not nz(.Item("TransmissionDateTime")) = "" Then lblNotes.Text &= .Item("TransmissionDateTime").ToString
                lblNotes.Text = Trim(lblNotes.Text)

                txtOriginCity.Text = nz(.Item("StartingCity"))
                txtOriginState.Text = nz(.Item("StartingState"))
                txtOriginZip.Text = nz(.Item("StartingZip"))
                txtDestinationCity.Text = nz(.Item("DestinationCity"))
                txtDestinationState.Text = nz(.Item("DestinationState"))
                txtDestinationZip.Text = nz(.Item("DestinationZip"))
                tfdecMileage.Value = CDec(nz(.Item("Distance"), 0))
                tfdecActualWeight.Value = CDec(nz(.Item("Weight"), 0))
                datPickupRequestedDate.IntValue = nz(.Item("PickupDateInt"), 0)
                timPickupRequestedTime.Value = nz(.Item("PickupDateTime"))
                datDropoffRequestedDate.IntValue = nz(.Item("DeliveryDateInt"), 0)
                timDropoffRequestedTime.Value = nz(.Item("DeliveryDateTime"))
                txtSpecialInstructions.Text = nz(.Item("SpecialInformation"))
                txtContactPersonName.Text = nz(.Item("PointOfContact"))
                ' The phone is set through Text here, whereas new postings use SetValue with the
                ' user's default country.
                tfphoContactPersonPhone.Text = nz(.Item("PointOfContactPhone"))
                tfdecLength.Value = CDec(nz(.Item("Length"), 0))
                tfdecStops.Value = CDec(nz(.Item("Stops"), 0))
                tfdecCube.Value = CDec(nz(.Item("Cube"), 0))
                tfdecPaymentAmount.Value = CDec(nz(.Item("PaymentAmount"), 0))

                ' Matches by equipment code, ignoring case under Option Compare Text. When no item
                ' matches, the loop leaves the selection unchanged.
                For Each objComboItem In cboEquipmentType.Items
                    If objComboItem.Value = nz(.Item("EquipmentCode")) Then
                        cboEquipmentType.SelectedItem = objComboItem
                        Exit For
                    End If
                Next

                ' Any value other than "P", including null, selects Full.
                If nz(.Item("PartialOrFull")) = "P" Then
                    radPartial.Checked = True
                Else
                    radFull.Checked = True
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dtPosting Is Nothing Then
                dtPosting.Dispose()
            End If

            drPosting = Nothing
            objComboItem = Nothing

            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Modified is cleared before the Cancel result is set, so closing this way discards edits
    ''' without the form flagging them as unsaved.
    ''' </summary>
    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkPost_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPost.LinkClicked
        Call SendRequest()
    End Sub

    ''' <summary>
    ''' Validates, saves the bid if it is new, builds a fixed-width text of a header line, a load
    ''' line and a footer, and writes it to a temp file. It then records the posting, sends the file
    ''' bytes through SendFtpFile, stamps the posting with the send time and updates the bid status.
    ''' A posting row is recorded before the transfer and gets its time stamp only after SendFtpFile
    ''' returns True. DialogResult becomes OK only when every step succeeds; any exception is shown,
    ''' and DialogResult is left as it was.
    ''' </summary>
    Private Sub SendRequest()
        Dim objBids As BridaLin.IBids
        Dim lngPostID As Integer
        Dim objData As System.Text.StringBuilder
        Dim strFinalSubAccount As String
        Dim i As Integer
        Dim objStreamWriter As IO.StreamWriter
        Dim strTempFileName As String
        Dim strReservedFileName As String
        Dim objSystem As BridaLin.ISystemUtilities
        Dim objStream As IO.FileStream

        Try
            Call ValidatePost()

            objBids = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin"))

            objSystem = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            ' GetTempFileName creates an empty file with a unique name, and only that name is
            ' reused to build a .txt name carrying the company and subscriber IDs. For example,
            ' "tmp1A2B.tmp" with company 5 and subscriber 12 gives
            ' "DATPOSTING_CO5_SU12_tmp1A2B.txt" in the temp folder. Finally deletes both files.
            strReservedFileName = System.IO.Path.GetTempFileName
            strTempFileName = System.IO.Path.GetTempPath & "DATPOSTING_CO" & basMain.pobjUser.CompanyID & "_SU" & basMain.pobjUser.SubscriberID & "_" & System.IO.Path.GetFileNameWithoutExtension(strReservedFileName) & ".txt"

            If System.IO.File.Exists(strTempFileName) Then
                System.IO.File.Delete(strTempFileName)
            End If

            objStreamWriter = New IO.StreamWriter(strTempFileName)
            objData = New System.Text.StringBuilder

            ' With no saved bid, the screen's route, mileage and weight are copied into the bid
            ' row and the dataset is saved. This gives the posting a BidID, which the load record
            ' and SaveDATPosting both use.
            If mintBidID = 0 Then
                With mobjDRBid
                    .Item("OriginCity") = txtOriginCity.Text
                    .Item("OriginState") = txtOriginState.Text
                    .Item("DestinationCity") = txtDestinationCity.Text
                    .Item("DestinationState") = txtDestinationState.Text
                    .Item("Mileage") = tfdecMileage.Value
                    .Item("ActualWeight") = tfdecActualWeight.Value
                End With

                mintBidID = objBids.SaveBid(pRequestSettings,
                                            basMain.pobjUser.CompanyID,
                                            basMain.pobjUser.SubscriberID,
                                            mobjDSBid,
                                            basMain.pobjUser.UserName)

                tfdecID.Value = CDec(mintBidID)
            End If

            'Start header record
            objData.Append("SO")

            'Account
            If mstrDATSubAccountNumber = "" Then
                ' An empty sub-account number is replaced by the fixed value "00002".
                strFinalSubAccount = "00002"
            Else
                ' Each character becomes its Asc code in decimal, with a "0" between codes.
                ' strFinalSubAccount starts as Nothing, which VB treats as equal to "", so no "0"
                ' comes before the first code. For example, "AB" gives "65" & "0" & "66" =
                ' "65066".
                For i = 0 To Len(mstrDATSubAccountNumber) - 1
                    If strFinalSubAccount <> "" Then strFinalSubAccount &= "0"
                    strFinalSubAccount &= Asc(mstrDATSubAccountNumber.Substring(i, 1))
                Next
            End If

            ' The header holds account number, ".002." and the encoded sub-account, padded with
            ' spaces to 16, then the password padded to 16. It uses the user's current values,
            ' which ValidatePost has already checked against the screen and the stored fields.
            objData.Append(basStringUtils.PadString(basMain.pobjUser.DATAccountNumber & ".002." & strFinalSubAccount, 16, " ", True))
            objData.Append(basStringUtils.PadString(basMain.pobjUser.DATPassword, 16, " ", True))

            'Transaction type
            objData.Append("F")

            'DAT category
            objData.Append("M")

            objData.Append(vbCrLf)

            'Load record
            Dim strStatus As String

            ' The cancel record holds only the action, "02", "L" and the bid ID padded with "0" to
            ' 8 characters, and it sets the bid status to "Canceled". Post and update records use
            ' "03" and the full field layout below, and set the status to "Active".
            If mstrAction = DAT_LOAD_CANCEL Then
                objData.Append(mstrAction)
                objData.Append("02")
                objData.Append("L")
                objData.Append(basStringUtils.PadString(mintBidID.ToString, 8, "0", False))

                strStatus = "Canceled"
            Else
                strStatus = "Active"

                objData.Append(mstrAction)
                objData.Append("03")
                objData.Append("L")
                objData.Append(basStringUtils.PadString(mintBidID.ToString, 8, "0", False))
                objData.Append(Space(8))

                ' Every text field follows the same rule: cut to its width if longer, otherwise
                ' padded with spaces to exactly that width. This keeps each field at a fixed
                ' position in the record.
                If basMain.pobjUser.UserName.Length > 10 Then
                    objData.Append(basMain.pobjUser.UserName.Substring(0, 10))
                Else
                    objData.Append(basStringUtils.PadString(basMain.pobjUser.UserName, 10, " ", True))
                End If

                ' ValidatePost has already ensured that a non-blank ComboItem is selected before
                ' this cast.
                objData.Append(basStringUtils.PadString(DirectCast(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value.ToString, 2, " ", True))

                If txtOriginCity.Text.Length > 14 Then
                    objData.Append(txtOriginCity.Text.Substring(0, 14))
                Else
                    objData.Append(basStringUtils.PadString(txtOriginCity.Text, 14, " ", True))
                End If

                If txtOriginState.Text.Length > 2 Then
                    objData.Append(txtOriginState.Text.Substring(0, 2))
                Else
                    objData.Append(basStringUtils.PadString(txtOriginState.Text, 2, " ", True))
                End If

                ' Hyphens are removed before sizing the 9-character zip field, so "12345-6789" is
                ' written as its 9 digits.
                If txtOriginZip.Text.Replace("-", "").Length > 9 Then
                    objData.Append(txtOriginZip.Text.Replace("-", "").Substring(0, 9))
                Else
                    objData.Append(basStringUtils.PadString(txtOriginZip.Text.Replace("-", ""), 9, " ", True))
                End If

                If txtDestinationCity.Text.Length > 14 Then
                    objData.Append(txtDestinationCity.Text.Substring(0, 14))
                Else
                    objData.Append(basStringUtils.PadString(txtDestinationCity.Text, 14, " ", True))
                End If

                If txtDestinationState.Text.Length > 2 Then
                    objData.Append(txtDestinationState.Text.Substring(0, 2))
                Else
                    objData.Append(basStringUtils.PadString(txtDestinationState.Text, 2, " ", True))
                End If

                If txtDestinationZip.Text.Replace("-", "").Length > 9 Then
                    objData.Append(txtDestinationZip.Text.Replace("-", "").Substring(0, 9))
                Else
                    objData.Append(basStringUtils.PadString(txtDestinationZip.Text.Replace("-", ""), 9, " ", True))
                End If

                'Contact phone
                If basStringUtils.NumbersOnly(tfphoContactPersonPhone.Text).Length > 10 Then
                    objData.Append(basStringUtils.NumbersOnly(tfphoContactPersonPhone.Text).Substring(0, 10))
                Else
                    objData.Append(basStringUtils.PadString(basStringUtils.NumbersOnly(tfphoContactPersonPhone.Text), 10, " ", True))
                End If

                ' Writes 6 characters starting at index 2 of the integer form of the date,
                ' dropping its first two digits; that integer must be at least 8 digits long or
                ' Substring throws.
                If datPickupRequestedDate.Value = Nothing Then
                    objData.Append(Space(6))
                Else
                    objData.Append(ConvertDateToInteger(CDate(datPickupRequestedDate.Value)).ToString.Substring(2, 6))
                End If

                ' Partial loads write "P" plus three spaces; full loads leave the 4-character
                ' field blank.
                If radPartial.Checked Then
                    objData.Append("P   ")
                Else
                    objData.Append("    ")
                End If

                objData.Append("1 ")

                ' Numbers are converted with CInt, which rounds half to even, then cut or padded.
                ' Cutting keeps the leading digits, so a weight of 1234567 is written as "123456".
                ' The widths are 3 for length, 6 for weight, 4 for cube and 2 for stops.
                If CInt(tfdecLength.Value).ToString.Length > 3 Then
                    objData.Append(CInt(tfdecLength.Value).ToString.Substring(0, 3))
                Else
                    objData.Append(basStringUtils.PadString(CInt(tfdecLength.Value).ToString, 3, " ", True))
                End If

                If CInt(tfdecActualWeight.Value).ToString.Length > 6 Then
                    objData.Append(CInt(tfdecActualWeight.Value).ToString.Substring(0, 6))
                Else
                    objData.Append(basStringUtils.PadString(CInt(tfdecActualWeight.Value).ToString, 6, " ", True))
                End If

                If CInt(tfdecCube.Value).ToString.Length > 4 Then
                    objData.Append(CInt(tfdecCube.Value).ToString.Substring(0, 4))
                Else
                    objData.Append(basStringUtils.PadString(CInt(tfdecCube.Value).ToString, 4, " ", True))
                End If

                If CInt(tfdecStops.Value).ToString.Length > 2 Then
                    objData.Append(CInt(tfdecStops.Value).ToString.Substring(0, 2))
                Else
                    objData.Append(basStringUtils.PadString(CInt(tfdecStops.Value).ToString, 2, " ", True))
                End If

                'Number of destinations
                objData.Append(Space(5))

                'Trailing dimensions
                objData.Append(" ")
                ' Filler spaces hold the positions of the unused trailing dimension fields.
                objData.Append(Space(4))
                objData.Append(Space(5))
                objData.Append(Space(4))
                objData.Append(Space(5))

                'Unit numbers
                objData.Append(Space(70))

                'Comments
                Dim strComments As String = ""

                ' The special instructions are split over two 70-character fields, and any text
                ' beyond 140 characters is dropped. For example, a 100-character text gives its
                ' first 70 characters, then the remaining 30 padded to 70.
                If txtSpecialInstructions.Text.Length > 70 Then
                    objData.Append(txtSpecialInstructions.Text.Substring(0, 70))
                    strComments = txtSpecialInstructions.Text.Substring(70, txtSpecialInstructions.Text.Length - 70)
                Else
                    objData.Append(basStringUtils.PadString(txtSpecialInstructions.Text, 70, " ", True))
                    strComments = ""
                End If

                If strComments.Length > 70 Then
                    objData.Append(strComments.Substring(0, 70))
                Else
                    objData.Append(basStringUtils.PadString(strComments, 70, " ", True))
                End If
            End If

            ' The load line ends with CRLF; the "OF" footer is written with no line break after
            ' it.
            objData.Append(vbCrLf)

            'Footer
            objData.Append("OF")

            ' The writer is closed here so the file can be reopened for reading below; Finally
            ' closes it again only on error paths.
            objStreamWriter.Write(objData.ToString)
            objStreamWriter.Flush()
            objStreamWriter.Close()
            objStreamWriter.Dispose()

            ' Passes 0 as the posting ID and keeps the returned ID for the second call after the
            ' transfer. The stored credentials are the mstr fields, the partial or full flag is
            ' "P" or "F", and mintBidID appears twice in the argument list.
            lngPostID = objBids.SaveDATPosting(pRequestSettings,
                                               basMain.pobjUser.CompanyID,
                                               basMain.pobjUser.SubscriberID,
                                               0,
                                               mintBidID,
                                               mstrAction,
                                               mstrDATUserName,
                                               mstrDATPassword,
                                               txtAccountNumber.Text,
                                               mstrDATSubAccountNumber,
                                               mstrDATPhoneNumber,
                                               txtOriginCity.Text,
                                               txtOriginState.Text,
                                               txtOriginZip.Text,
                                               txtDestinationCity.Text,
                                               txtDestinationState.Text,
                                               txtDestinationZip.Text,
                                               tfdecMileage.Value,
                                               tfdecActualWeight.Value,
                                               tfdecLength.Value,
                                               CInt(tfdecStops.Value),
                                               tfdecCube.Value,
                                               tfdecPaymentAmount.Value,
                                               CInt(datPickupRequestedDate.IntValue),
                                               timPickupRequestedTime.Value,
                                               CInt(datDropoffRequestedDate.IntValue),
                                               timDropoffRequestedTime.Value,
                                               DirectCast(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value,
                                               txtSpecialInstructions.Text,
                                               IIf(radPartial.Checked, "P", "F"),
                                               txtContactPersonName.Text,
                                               tfphoContactPersonPhone.Text,
                                               1,
                                               mintBidID,
                                               basMain.pobjUser.UserName)

            objStream = New IO.FileStream(strTempFileName, IO.FileMode.Open, IO.FileAccess.Read)

            ' The buffer is sized from the file length so the exact written text is sent; a single
            ' Read call is relied on to fill it.
            Dim bytBinaryStream(CInt(objStream.Length) - 1) As Byte

            objStream.Read(bytBinaryStream, 0, objStream.Length)

            objStream.Close()
            objStream.Dispose()

            ' The file is sent under its bare name without the folder path, using the stored user
            ' name and password.
            If Not objSystem.SendFtpFile(pRequestSettings,
                                         basMain.pobjUser.CompanyID,
                                         basMain.pobjUser.SubscriberID,
                                         "na-ftp.dat.com",
                                         mstrDATUserName,
                                         mstrDATPassword,
                                         System.IO.Path.GetFileName(strTempFileName),
                                         bytBinaryStream,
                                         basMain.pobjUser.UserName) Then

                ' Raising here skips the time stamp, the status change and the OK result.
                Throw New Exception("FTP operation failed. Please contact support.")
            End If

            ' Stamps posting lngPostID with the current integer date, the short time and the local
            ' temp file path.
            objBids.SaveDATPosting(pRequestSettings,
                                   basMain.pobjUser.CompanyID,
                                   basMain.pobjUser.SubscriberID,
                                   lngPostID,
                                   ConvertDateToInteger(Now),
                                   FormatDateTime(Now, DateFormat.ShortTime),
                                   strTempFileName,
                                   basMain.pobjUser.UserName)

            ' Sets the bid status to the "Active" or "Canceled" value chosen while building the
            ' load record.
            objBids.UpdateBidStatus(pRequestSettings,
                                    basMain.pobjUser.CompanyID,
                                    basMain.pobjUser.SubscriberID,
                                    mintBidID,
                                    strStatus,
                                    basMain.pobjUser.UserName)

            Me.Modified = False
            ' The OK result closes the modal form and tells lnkCancelPosting_LinkClicked that the
            ' send succeeded.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
                objStreamWriter.Dispose()
            End If

            If Not objStream Is Nothing Then
                objStream.Close()
                objStream.Dispose()
            End If

            ' Deletion failures of type IOException are ignored so cleanup does not replace the
            ' error already shown; other exception types still escape Finally.
            Try
                If System.IO.File.Exists(strTempFileName) Then System.IO.File.Delete(strTempFileName)
                If System.IO.File.Exists(strReservedFileName) Then System.IO.File.Delete(strReservedFileName)
            Catch exDelete As System.IO.IOException
            End Try

            objData = Nothing
            objBids = Nothing
            objSystem = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Throws on the first failed check, and the caller shows the message. The credential-change
    ''' checks run first and ignore case under Option Compare Text. Next come the required
    ''' credentials, where the account number must be exactly 6 characters after trimming. Last come
    ''' the route, pickup date, phone, equipment type and load type.
    ''' </summary>
    Private Sub ValidatePost()
        Try
            If basMain.pobjUser.DATAccountNumber <> txtAccountNumber.Text Then
                Throw New Exception("Your DAT Account Number has changed since this posting was submitted.")
            ElseIf basMain.pobjUser.DATPassword <> mstrDATPassword Then
                Throw New Exception("Your DAT password has changed since this posting was submitted.")
            ElseIf basMain.pobjUser.DATUserName <> mstrDATUserName Then
                Throw New Exception("Your DAT user name has changed since this posting was submitted.")
            ElseIf basMain.pobjUser.DATSubAccountNumber <> mstrDATSubAccountNumber Then
                Throw New Exception("Your DAT sub account number has changed since this posting was submitted.")
            ElseIf basMain.pobjUser.DATPhoneNumber <> mstrDATPhoneNumber Then
                Throw New Exception("Your DAT phone number has changed since this posting was submitted.")
            ElseIf txtAccountNumber.Text.Trim.Length <> 6 Then
                Throw New Exception("A 6-digit account number must be specified in User Options to post loads to DAT.")
            ElseIf mstrDATUserName.Trim = "" Then
                Throw New Exception("DAT user name must be specified in User Options.")
            ElseIf mstrDATPassword.Trim = "" Then
                Throw New Exception("DAT password must be specified in User Options.")
            ElseIf mstrDATPhoneNumber.Trim = "" Then
                Throw New Exception("DAT phone number must be specified in User Options.")
            ElseIf txtOriginCity.Text = "" Then
                Throw New Exception("You must enter an origin city.")
            ElseIf txtOriginState.Text = "" Then
                Throw New Exception("You must enter an origin state.")
            ElseIf txtDestinationCity.Text = "" Then
                Throw New Exception("You must enter a destination city.")
            ElseIf txtDestinationState.Text = "" Then
                Throw New Exception("You must a destination state.")
            ElseIf datPickupRequestedDate.Value = Nothing Then
                Throw New Exception("You must enter a pickup date.")
            ElseIf tfphoContactPersonPhone.Text = "" Then
                Throw New Exception("You must enter a contact person phone number.")
            ElseIf cboEquipmentType.SelectedItem Is Nothing OrElse DirectCast(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value = "" Then
                Throw New Exception("You must select an equipment type.")
            ElseIf radFull.Checked = False And radPartial.Checked = False Then
                Throw New Exception("You must select partial or full before posting.")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows "Post Load" until a posting exists and "Update Posting" afterwards, and enables the
    ''' cancel link only when there is a posting to cancel.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            MyBase.UpdateUI()

            lnkPost.Text = IIf(mintMostRecentPostingID = 0,
                               "Post Load",
                               "Update Posting")

            lnkCancelPosting.Enabled = (mintMostRecentPostingID > 0)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the web site in the default browser; errors, such as a missing handler, are shown
    ''' instead of being thrown.
    ''' </summary>
    Private Sub lnkAccessWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccessWeb.LinkClicked
        Try
            Process.Start("http://www.datconnect.com")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a saved bid. Switches the action to LC so SendRequest writes the short cancel
    ''' record. If the send does not end with OK, the previous action is restored so a later Post
    ''' still sends LP or LU.
    ''' </summary>
    Private Sub lnkCancelPosting_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelPosting.LinkClicked
        Try
            If mintBidID = 0 Then
                Throw New Exception("This posting cannot be canceled because it has never been submitted.")
            End If

            Dim strPreviousAction As String = mstrAction

            mstrAction = DAT_LOAD_CANCEL

            SendRequest()

            If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
                mstrAction = strPreviousAction
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the posting history for this bid as a modal dialog owned by pfrmMDIMain. It needs a
    ''' saved bid, which exists only after a first send or a found posting.
    ''' </summary>
    Private Sub lnkPostingHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPostingHistory.LinkClicked
        Try
            If mintBidID = 0 Then
                Throw New Exception("You are unable to view history because a DAT bid could not be found." & vbCrLf & "Once the request is sent, a bid will be created.")
            End If

            Dim frmPostingHistory As New frmPostingHistory("DAT")
            frmPostingHistory.BidID = mintBidID
            frmPostingHistory.ReturnForm = Me
            frmPostingHistory.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Has the quote or the load rewrite the bid dataset, then reloads the screen from the bid row.
    ''' That reload also resets the action to LP or LU according to mintMostRecentPostingID.
    ''' </summary>
    Private Sub lnkRefreshValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefreshValues.LinkClicked
        Try
            If mobjLoad Is Nothing Then
                mobjQuote.UpdateBidValues(mobjDSBid)
            Else
                mobjLoad.UpdateBidValues(mobjDSBid, mintLoadInvoiceScreenID)
            End If

            RefreshScreenFromBid()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
