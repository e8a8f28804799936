' Edits one load stop, either a pickup or a dropoff, held in a DataRow that belongs to the
' caller's load DataSet. A caller passes the row to SetStopDataRow or SetClaimStopDataRow, which
' copy its columns into the controls while Populating is set, so the change handlers do not mark
' the form modified. The contact, contact person, zip and airport lookups go through the remoting
' helper. The StopContactID and ContactPersonID setters write their results straight into the row,
' while the zip and airport lookups fill only the controls. The OK link copies every control back
' into the row, saves the stop as the most recent origin or destination, and sets DialogResult;
' Cancel skips that copy but does not undo columns the setters already wrote. Option Compare Text
' makes plain = string tests such as PickupOrDropoff = "P" case-insensitive.
Option Compare Text
Option Explicit On
Imports BridaLin.ClientObjects
''' <summary>
''' The form reads and writes the Populating, Modified, IsReadOnly and AddNew flags, which it does
''' not declare. Every bulk fill sets Populating first and clears Modified afterwards, so only edits
''' made by the user enable the OK link.
''' </summary>
Public Class frmLoadStop
    Inherits PRILAVEX.frmTFBase

'This form is a wrapper for the stuff in the collection...it doesn't really do anything, unless it's called
'and populated.

    Private mintLoadStopID        As Integer
    ''' <summary>
    ''' Set by TextChanged while not populating, cleared on Enter and at the end of Leave. It gates
    ''' the contact lookup in txtStopCode_Leave, so tabbing through the box without typing makes no
    ''' remote call.
    ''' </summary>
    Private mbStopCodeModified   As Boolean
    ''' <summary>
    ''' The last contact code that was accepted. DisplayStopContactInfo shows it, and
    ''' txtStopCode_Leave compares retyped text against it without regard to case.
    ''' </summary>
    Private mstrStopCode          As String
    ''' <summary>
    ''' Zero means no contact. The StopContactID setter compares against this value to skip a fetch
    ''' when the ID has not changed.
    ''' </summary>
    Private mintStopContactID     As Integer
    ''' <summary>
    ''' Works like mbStopCodeModified, but for the zip box; it gates the city and state lookup in
    ''' txtStopZipCode_Leave.
    ''' </summary>
    Private mbStopZipModified      As Boolean
    Private mstrContactPersonType As String

    ''' <summary>
    ''' The caller's load DataSet. It is used for the read-only check and by lnkLastStop to find the
    ''' previous stop, and OnClosed disposes it.
    ''' </summary>
    Private mobjDSLoadSet As DataSet
    ''' <summary>
    ''' The stop row being edited. It is shared with the caller, so lookups and OK write straight
    ''' into the caller's data.
    ''' </summary>
    Private mobjDRStop    As DataRow
    ''' <summary>
    ''' Holds the row's PickupOrDropoff value. Most branches test for "P" and treat any other value
    ''' as a dropoff.
    ''' </summary>
    Private mstrPickupOrDropoff As String
    Private mintLoadStopScreenID As Integer
    Private intIndex As Integer
    ''' <summary>
    ''' Lets OnActivated move focus only on the first activation.
    ''' </summary>
    Private mbActivated As Boolean
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must follow InitializeComponent because it fills cboAirportCode and sets properties on
        ' other controls.
        InitializeForm()

    End Sub

#Region "Public Methods"
    ''' <summary>
    ''' Main entry point when editing a stop of a load. Both arguments are object references, so the
    ''' form edits the caller's row in place and later disposes the DataSet the caller passed in.
    ''' </summary>
    Public Sub SetStopDataRow(ByRef objDR As DataRow, ByRef objDSLoadSet As DataSet)

        Try
            ' Every control assignment below would otherwise fire TextChanged or
            ' SelectedIndexChanged and mark the form modified. The Finally block resets the flag
            ' and clears Modified.
            Me.Populating = True

            mobjDRStop = objDR
            mobjDSLoadSet = objDSLoadSet

            Dim strReadOnly As String
            ' An empty string means the row is editable. Any other text is the reason it is not,
            ' and is shown to the user before IsReadOnly is set.
            strReadOnly = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoadSet, Me.mobjDRStop("LoadStopScreenID"), "LoadStop", pobjUser.UserInfo)
            If strReadOnly <> "" Then
                MsgBox(strReadOnly, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                IsReadOnly = True
            End If

            ' A DBNull in either ID column fails the Integer conversion. The Catch below then
            ' shows the error, and the fields that follow stay unset.
            Me.mintLoadStopScreenID = Me.mobjDRStop("LoadStopScreenID")
            Me.mintLoadStopID = Me.mobjDRStop("LoadStopID")
            With mobjDRStop
                mstrPickupOrDropoff = Nz(.Item("PickupOrDropoff"))

                ' Only "D" (or "d", because of Option Compare Text) gives "Consignee". Any other
                ' value, including an empty one, gives "Shipper".
                Me.lnkGetStopCode.Text = CStr(IIf(Me.mstrPickupOrDropoff = "D", "Consignee", "Shipper"))

                ' Nz is given 0 as the fallback, so a missing contact becomes the no-contact value
                ' 0.
                Me.mintStopContactID = Nz(.Item("StopContactID"), 0)
                mstrStopCode = Nz(.Item("StopContactCode"))

                ' These are the stop's own open and close times. The contact's shipping hours are
                ' shown separately, in txtShippingTimes, by DisplayStopContactInfo.
                Me.timStopOpenTime.Value = Nz(.Item("StopOpenTimeTime"))
                Me.timStopCloseTime.Value = Nz(.Item("StopCloseTimeTime"))

                ' Both display helpers read mobjDRStop and mstrStopCode, so those must be assigned
                ' before these calls.
                Me.DisplayStopContactInfo()

                Me.DisplayStopContactPersonInfo()

                Me.cboAirportCode.Text = Nz(.Item("StopAirportCode"))

            End With


            ' Runs the same read-only query again only when the first pass did not already set
            ' IsReadOnly. The title suffix below uses the resulting value.
            If Me.IsReadOnly = False Then
                IsReadOnly = (clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoadSet, Me.mobjDRStop("LoadStopScreenID"), "LoadStop", pobjUser.UserInfo) <> "")
            End If

            ' Example: PickupOrDropoff "P", StopSequence 2 and read-only give the title "Pickup -
            ' Stop 2 (Read Only)".
            Me.Text = IIf(mobjDRStop.Item("PickupOrDropoff") = "P", "Pickup - ", "Dropoff - ") & "Stop " & mobjDRStop.Item("StopSequence") & IIf(Me.IsReadOnly, " (Read Only)", "")

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Me.Populating = False
            ' Cleared after populating so the OK link starts disabled. UpdateUI then applies that
            ' and the read-only state to the links.
            Me.Modified = False
            UpdateUI()

        End Try

    End Sub
    ''' <summary>
    ''' A lighter entry point that takes no DataSet. It skips the read-only check, the open and
    ''' close time pickers and the lnkGetStopCode caption. mobjDSLoadSet keeps whatever it held
    ''' before, which is Nothing on a new form.
    ''' </summary>
    Public Sub SetClaimStopDataRow(ByRef objDR As DataRow)

        Try
            Me.Populating = True

            mobjDRStop = objDR

            Me.mintLoadStopScreenID = Me.mobjDRStop("LoadStopScreenID")
            Me.mintLoadStopID = Me.mobjDRStop("LoadStopID")
            With mobjDRStop
                mstrPickupOrDropoff = Nz(.Item("PickupOrDropoff"))

                Me.mintStopContactID = Nz(.Item("StopContactID"), 0)
                mstrStopCode = Nz(.Item("StopContactCode"))

                Me.DisplayStopContactInfo()

                Me.DisplayStopContactPersonInfo()

                Me.cboAirportCode.Text = Nz(.Item("StopAirportCode"))
            End With

            ' IsReadOnly is not evaluated here, so it keeps its earlier value. Example: "P" and
            ' read-only give "Pickup  (Read Only)", with no sequence and a double space.
            Me.Text = IIf(mobjDRStop.Item("PickupOrDropoff") = "P", "Pickup ", "Dropoff ") & IIf(Me.IsReadOnly, " (Read Only)", "")
            ' lnkLastStop looks up the previous stop through mobjDSLoadSet, which this entry point
            ' does not set, so the link is hidden.
            Me.lnkLastStop.Visible = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Me.Populating = False
            Me.Modified = False
            UpdateUI()

        End Try

    End Sub
    
    Public ReadOnly Property PickupOrDropoff() As String
        Get
            Return Me.mstrPickupOrDropoff
        End Get
    End Property

    ''' <summary>
    ''' Copies the address columns into the text boxes and builds the shipping-hours text from the
    ''' contact's begin and end times.
    ''' </summary>
    Private Sub DisplayStopContactInfo()

        Try

            Dim dteShipTime As Date
            Dim blnHourAndMinuteSetBegin As Boolean = False
            Dim blnHourAndMinuteSetEnd As Boolean = False

            Me.txtStopCode.Text = mstrStopCode
            Me.txtStopName.Text = Nz(mobjDRStop("StopName"))
            Me.txtStopStreet.Text = Nz(mobjDRStop("StopStreet"))
            Me.txtStopCity.Text = Nz(mobjDRStop("StopCity"))
            Me.txtStopState.Text = Nz(mobjDRStop("StopState"))
            Me.txtStopZipCode.Text = Nz(mobjDRStop("StopZip"))
            Me.tfcouStopCountry.Value = Nz(mobjDRStop("StopCountry"))

            ' A time counts as set only when it is non-empty, parses as a date, and is not exactly
            ' midnight. For example, "00:00" counts as unset.
            If Nz(mobjDRStop("StopContactShippingTimeBeginTime")) <> "" Then
                If IsDate(Nz(mobjDRStop("StopContactShippingTimeBeginTime"))) Then
                    dteShipTime = Nz(mobjDRStop("StopContactShippingTimeBeginTime"))
                    If dteShipTime.Hour <> 0 Or dteShipTime.Minute <> 0 Then
                        blnHourAndMinuteSetBegin = True
                    End If
                End If
            End If

            If Nz(mobjDRStop("StopContactShippingTimeEndTime")) <> "" Then
                If IsDate(Nz(mobjDRStop("StopContactShippingTimeEndTime"))) Then
                    dteShipTime = Nz(mobjDRStop("StopContactShippingTimeEndTime"))
                    If dteShipTime.Hour <> 0 Or dteShipTime.Minute <> 0 Then
                        blnHourAndMinuteSetEnd = True
                    End If
                End If
            End If

            ' Example: begin "08:00" and end "00:00" produce "Beginning at 08:00". When neither
            ' time counts as set, txtShippingTimes keeps its previous text.
            If blnHourAndMinuteSetBegin And blnHourAndMinuteSetEnd Then
                ' The raw column values are concatenated rather than dteShipTime, so the text
                ' shows the times exactly as stored.
                Me.txtShippingTimes.Text = mobjDRStop("StopContactShippingTimeBeginTime") & " - " & mobjDRStop("StopContactShippingTimeEndTime")
            ElseIf blnHourAndMinuteSetBegin And Not blnHourAndMinuteSetEnd Then
                Me.txtShippingTimes.Text = "Beginning at " & mobjDRStop("StopContactShippingTimeBeginTime")
            ElseIf Not blnHourAndMinuteSetBegin And blnHourAndMinuteSetEnd Then
                Me.txtShippingTimes.Text = "Ending at " & mobjDRStop("StopContactShippingTimeEndTime")
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub
    Private Sub DisplayStopContactPersonInfo()

        Try
            Me.txtStopContactPersonName.Text = Nz(mobjDRStop("StopContactPersonName"))
            ' StopCountry is passed to the phone and fax controls along with each number. It is
            ' the same country used for the address.
            Me.tfphoStopContactPersonPhone.SetValue(Nz(mobjDRStop("StopContactPersonPhone")), Nz(mobjDRStop("StopCountry")))
            Me.tfphoStopContactPersonFax.SetValue(Nz(mobjDRStop("StopContactPersonFax")), Nz(mobjDRStop("StopCountry")))
            Me.txtStopContactPersonEmail.Text = Nz(mobjDRStop("StopContactPersonEmail"))

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub
    ''' <summary>
    ''' Receives a contact person ID and copies that person's details into the row, then refreshes
    ''' the display and marks the form modified.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)
            Dim objDT As DataTable
            Dim strContactPersonName As String
            Dim strContactPersonPhone As String
            Dim strContactPersonFax As String
            Dim strContactPersonEmail As String

            Try

                ' For ID 0 only the name is blanked. The phone, fax and email locals stay Nothing,
                ' which VB compares as equal to "", so the guards below keep the row's existing
                ' values.
                If Value = 0 Then
                    strContactPersonName = ""

                Else
                    objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                    ' When no person is found, all four values are blank, so again only the name
                    ' is cleared in the row.
                    If objDT.Rows.Count = 0 Then
                        strContactPersonName = ""
                        strContactPersonPhone = ""
                        strContactPersonFax = ""
                        strContactPersonEmail = ""
                    Else
                        strContactPersonName = Trim(Nz(objDT.Rows(0)("ContactPersonName")))
                        strContactPersonPhone = Trim(Nz(objDT.Rows(0)("ContactPersonPhone")))
                        strContactPersonFax = Trim(Nz(objDT.Rows(0)("ContactPersonFax")))
                        strContactPersonEmail = Trim(Nz(objDT.Rows(0)("ContactPersonEmail")))
                    End If

                End If

                ' The name is always overwritten. Phone, fax and email are replaced only when the
                ' chosen person has a value, so a person with no fax leaves the stop's previous
                ' fax in place.
                mobjDRStop("StopContactPersonName") = strContactPersonName
                If strContactPersonPhone <> "" Then mobjDRStop("StopContactPersonPhone") = strContactPersonPhone
                If strContactPersonFax <> "" Then mobjDRStop("StopContactPersonFax") = strContactPersonFax
                If strContactPersonEmail <> "" Then mobjDRStop("StopContactPersonEmail") = strContactPersonEmail
                Me.DisplayStopContactPersonInfo()
                Me.Modified = True

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                ' objDT stays Nothing on the Value = 0 path, so the guard is required. UpdateUI
                ' then enables OK because Modified was set.
                If Not (objDT Is Nothing) Then objDT.Dispose()
                objDT = Nothing
                Me.UpdateUI()

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Another name for StopContactID that only forwards the value.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Me.StopContactID = Value
        End Set
    End Property
    Public Property StopContactID() As Integer
        Get
            Return Me.mintStopContactID
        End Get
        Set(ByVal Value As Integer)
            Dim objDT As DataTable

            Try

                ' When the ID is unchanged nothing is fetched, so choosing the current contact
                ' again keeps any hand edits already in the row. The field is assigned before the
                ' fetch, so it holds the new ID even if the lookup throws.
                If Me.mintStopContactID <> Value Then
                    Me.mintStopContactID = Value

                    objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    ' No match, which includes Value 0 from a cleared code box, blanks every
                    ' contact-derived column and sets both contact IDs in the row to 0.
                    If objDT.Rows.Count = 0 Then
                        Me.mstrStopCode = ""
                        mobjDRStop("StopContactID") = 0
                        mobjDRStop("ParentStopContactID") = 0
                        mobjDRStop("StopContactCode") = ""
                        mobjDRStop("StopContactName") = ""
                        mobjDRStop("StopName") = ""
                        mobjDRStop("StopStreet") = ""
                        mobjDRStop("StopCity") = ""
                        mobjDRStop("StopState") = ""
                        mobjDRStop("StopZip") = ""
                        mobjDRStop("StopCountry") = ""
                        mobjDRStop("StopContactPersonName") = ""
                        mobjDRStop("StopContactPersonPhone") = ""
                        mobjDRStop("StopContactPersonFax") = ""
                        mobjDRStop("StopContactPersonEmail") = ""
                        mobjDRStop("StopContactShippingTimeBeginTime") = ""
                        mobjDRStop("StopContactShippingTimeEndTime") = ""
                    Else

                        mobjDRStop("StopContactID") = Me.mintStopContactID
                        mobjDRStop("ParentStopContactID") = Nz(objDT.Rows(0)("ParentContactID"), 0)

                        ' CStr throws on a DBNull ContactCode. The Catch below shows the error,
                        ' and any columns not yet written keep their old values.
                        Me.mstrStopCode = CStr(objDT.Rows(0)("ContactCode"))
                        mobjDRStop("StopContactCode") = Me.mstrStopCode
                        mobjDRStop("StopContactName") = objDT.Rows(0)("ContactName")
                        mobjDRStop("StopName") = objDT.Rows(0)("ContactName")
                        mobjDRStop("StopStreet") = objDT.Rows(0)("ContactStreet")
                        mobjDRStop("StopCity") = objDT.Rows(0)("ContactCity")
                        mobjDRStop("StopState") = objDT.Rows(0)("ContactState")
                        mobjDRStop("StopZip") = objDT.Rows(0)("ContactZip")
                        mobjDRStop("StopCountry") = objDT.Rows(0)("ContactCountry")
                        mobjDRStop("StopContactPersonName") = objDT.Rows(0)("ContactPersonName")
                        ' Falls back to the contact's main phone. Example: a person phone of "  "
                        ' trims to "", so ContactPhone is stored instead.
                        If Trim(Nz(objDT.Rows(0)("ContactPersonPhone"))) = "" Then
                            mobjDRStop("StopContactPersonPhone") = Nz(objDT.Rows(0)("ContactPhone"))
                        Else
                            mobjDRStop("StopContactPersonPhone") = Nz(objDT.Rows(0)("ContactPersonPhone"))
                        End If
                        If Trim(Nz(objDT.Rows(0)("ContactPersonFax"))) = "" Then
                            mobjDRStop("StopContactPersonFax") = Nz(objDT.Rows(0)("ContactFax"))
                        Else
                            mobjDRStop("StopContactPersonFax") = Nz(objDT.Rows(0)("ContactPersonFax"))
                        End If
                        mobjDRStop("StopContactPersonEmail") = Nz(objDT.Rows(0)("ContactPersonEmail"))
                        mobjDRStop("StopContactShippingTimeBeginTime") = Nz(objDT.Rows(0)("ShippingTimeBeginTime"))
                        mobjDRStop("StopContactShippingTimeEndTime") = Nz(objDT.Rows(0)("ShippingTimeEndTime"))

                        ' A non-empty shipping time is pushed into the time picker and then read
                        ' back from the picker's Value. The row therefore ends up holding whatever
                        ' the control reports.
                        If mobjDRStop("StopContactShippingTimeBeginTime").ToString <> "" Then
                            Me.timStopOpenTime.Value = mobjDRStop("StopContactShippingTimeBeginTime").ToString()
                            mobjDRStop("StopOpenTimeTime") = Me.timStopOpenTime.Value
                        End If
                        If mobjDRStop("StopContactShippingTimeEndTime").ToString <> "" Then
                            Me.timStopCloseTime.Value = mobjDRStop("StopContactShippingTimeEndTime").ToString
                            mobjDRStop("StopCloseTimeTime") = Me.timStopCloseTime.Value
                        End If


                        ' Comments come from the contact's pickup instructions for a "P" stop and
                        ' from its dropoff instructions otherwise.
                        If mobjDRStop("PickupOrDropoff") = "P" Then
                            mobjDRStop("Comments") = objDT.Rows(0)("PickupInstructions")
                        Else
                            mobjDRStop("Comments") = objDT.Rows(0)("DropoffInstructions")
                        End If


                    End If

                    ' Refreshes the display from the row that was just written. Unlike
                    ' ContactPersonID, this setter does not set Modified itself.
                    Me.DisplayStopContactInfo()
                    Me.DisplayStopContactPersonInfo()
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                If Not (objDT Is Nothing) Then objDT.Dispose()
                objDT = Nothing

            End Try
        End Set
    End Property

    ''' <summary>
    ''' AddNew is true when LoadStopID is 0. OK needs both an edit and write access, while the
    ''' lookup links need only write access.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Me.AddNew = (Me.mintLoadStopID = 0)
        lnkOk.Enabled = Modified And Not IsReadOnly
        lnkGetStopCode.Enabled = Not IsReadOnly
        lnkLastStop.Enabled = Not IsReadOnly
        lnkStopContact.Enabled = Not IsReadOnly
        lnkZip.Enabled = Not IsReadOnly
        MyBase.UpdateUI()

    End Sub

#End Region

    ''' <summary>
    ''' Runs once from New. It loads the airport list into cboAirportCode and sets the initial flag
    ''' values.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objDT As DataTable

        Dim objDR As DataRow

        Try


            TFInitializeForm()

            With lnkLastStop
                .TabStop = False
            End With

            With lnkGetStopCode
                .TabStop = False
            End With
            lnkStopContact.TabStop = False

            lnkZip.TabStop = False

            Me.mbStopCodeModified = False
            Me.mbStopZipModified = False
            Me.mstrStopCode = ""
            Me.mintStopContactID = 0
            Me.mbActivated = False

            Me.txtStopName.ParentForm = Me

            ' Populating stays set while the combo is filled, so
            ' cboAirportCode_SelectedIndexChanged skips its airport lookup.
            Me.Populating = True

            objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAirports,BridaLin")), BridaLin.IAirports).GetAirports(pRequestSettings, pobjUser.CompanyID, 0).Tables(0)

            With cboAirportCode
                .Items.Clear()

                ' The blank first entry lets the user leave the airport empty.
                .Items.Add("")
                For Each objDR In objDT.Rows
                    .Items.Add(objDR("AirportCode"))
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objDR = Nothing
            If Not (objDT Is Nothing) Then objDT.Dispose()
            Me.Populating = False
            Me.Modified = False
            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Runs only for user selections. It marks the form modified and looks up the chosen airport.
    ''' </summary>
    Private Sub cboAirportCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAirportCode.SelectedIndexChanged
        Dim objAirportDR As DataRow
        Dim objDT As DataTable

        Try

            If Me.Populating = False Then
                Me.Modified = True
                UpdateUI()

                objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAirports,BridaLin")), BridaLin.IAirports).GetAirport(pRequestSettings, pobjUser.CompanyID, 0, cboAirportCode.Text).Tables(0)

                If objDT.Rows.Count > 0 Then
                    objAirportDR = objDT.Rows(0)

                    ' Each of city, state and zip is replaced only when the airport has a
                    ' non-empty value, so missing airport data does not wipe an address the user
                    ' typed.
                    If Nz(objAirportDR("AirportCity")) <> "" Then
                        txtStopCity.Text = Nz(objAirportDR("AirportCity"))
                    End If
                    If Nz(objAirportDR("AirportState")) <> "" Then
                        txtStopState.Text = Nz(objAirportDR("AirportState"))
                    End If
                    If Nz(objAirportDR("AirportZip")) <> "" Then
                        txtStopZipCode.Text = Nz(objAirportDR("AirportZip"))
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objAirportDR = Nothing
            If Not (objDT Is Nothing) Then objDT.Dispose()
            objDT = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Both boxes share this handler. The Case strings must match the control names exactly, or
    ''' that box's modified flag is never set.
    ''' </summary>
    Protected Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopCode.TextChanged, _
     txtStopZipCode.TextChanged
        If Me.Populating = False Then
            Select Case CType(sender, TextBox).Name
                Case "txtStopCode"
                    Me.mbStopCodeModified = True

                Case "txtStopZipCode"
                    Me.mbStopZipModified = True


            End Select

            Me.Modified = True
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag on entry means the matching Leave handler acts only on text changed during
    ''' the current visit to the box.
    ''' </summary>
    Protected Sub TriggerTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopCode.Enter, _
         txtStopZipCode.Enter
        'Handles any focus entry into a textbox - decides if change logic should
        'even be attempted.

        Select Case CType(sender, TextBox).Name
            Case "txtStopCode"
                Me.mbStopCodeModified = False

            Case "txtStopZipCode"
                Me.mbStopZipModified = False


        End Select

    End Sub
    ''' <summary>
    ''' Resolves a typed contact code into a contact when focus leaves the code box.
    ''' </summary>
    Private Sub txtStopCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopCode.Leave

        Dim objDT As DataTable

        Try
            If Me.mbStopCodeModified Then
                ' A blank code goes through the StopContactID setter with 0, which clears every
                ' contact column, unless the ID is already 0.
                If Trim(Me.txtStopCode.Text) = "" Then
                    Me.StopContactID = 0

                Else
                    ' Example: typing "abc" when the code is "ABC" restores "ABC" and skips the
                    ' lookup. The Finally block still runs and clears the flag.
                    If Trim(Me.txtStopCode.Text).ToUpper = Me.mstrStopCode.ToUpper Then
                        Me.txtStopCode.Text = Me.mstrStopCode
                        Exit Sub

                    End If
                    ' The search uses SearchContextSubscriberID, while the StopContactID setter's
                    ' fetch by ID uses SubscriberID.
                    objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(Me.txtStopCode.Text)).Tables(0)
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Puts the previous code back into the box. That edit is not made while
                        ' populating, so it raises TextChanged and sets the flag again, which the
                        ' next line clears.
                        Me.DisplayStopContactInfo()
                        Me.mbStopCodeModified = False

                    Else
                        ' The setter fills the row and the display. The contact's main phone and
                        ' fax are then used only where the person fields are still empty.
                        Me.StopContactID = objDT.Rows(0)("ContactID")
                        If Me.tfphoStopContactPersonPhone.Text = "" Then
                            Me.tfphoStopContactPersonPhone.SetValue(Nz(objDT.Rows(0)("ContactPhone")), Nz(objDT.Rows(0)("ContactCountry")))
                        End If

                        If Me.tfphoStopContactPersonFax.Text = "" Then
                            Me.tfphoStopContactPersonFax.SetValue(Nz(objDT.Rows(0)("ContactFax")), Nz(objDT.Rows(0)("ContactCountry")))
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Me.mbStopCodeModified = False
            If Not (objDT Is Nothing) Then objDT.Dispose()
            objDT = Nothing

        End Try

    End Sub

    Protected Overloads Overrides Sub OnClosed(ByVal e As EventArgs)

        ' Disposes the DataSet the caller passed to SetStopDataRow, so it must not be shared with
        ' code that uses it after this form closes.
        If Not mobjDSLoadSet Is Nothing Then mobjDSLoadSet.Dispose()
        mobjDSLoadSet = Nothing

        mobjDRStop = Nothing

        MyBase.OnClosed(e)

    End Sub
    ''' <summary>
    ''' Fills city and state from the zip lookup. It also runs directly from lnkOk and from the
    ''' ZipCode setter.
    ''' </summary>
    Private Sub txtStopZipCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopZipCode.Leave

        Dim objDT As DataTable
        Try
            If Me.mbStopZipModified Then
                ' A blank country defaults to the user's default country before the lookup. When
                ' no zip row is found, city and state are left as they are.
                If Trim(Me.tfcouStopCountry.Value) = "" Then
                    Me.tfcouStopCountry.Value = pobjUser.DefaultCountry

                End If
                objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(pRequestSettings, pobjUser.CompanyID, Trim(Me.tfcouStopCountry.Value), Trim(Me.txtStopZipCode.Text)).Tables(0)

                If objDT.Rows.Count > 0 Then
                    Me.txtStopCity.Text = Nz(objDT.Rows(0)("City"))
                    Me.txtStopState.Text = Nz(objDT.Rows(0)("State"))

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Me.mbStopZipModified = False
            If Not (objDT Is Nothing) Then objDT.Dispose()
            objDT = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Copies the address and contact person from the previous stop in LoadStops.
    ''' </summary>
    Private Sub lnkLastStop_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLastStop.LinkClicked

        Dim objDr As DataRow
        Try
            ' The first stop has no predecessor, so the link does nothing for it.
            If Me.mobjDRStop("StopSequence") = 1 Then
                Exit Sub
            Else
                ' Assumes LoadStops rows are in sequence order starting at 1. Example: stop 3
                ' gives index 3 - 2 = 1, which is the second row, stop 2.
                objDr = mobjDSLoadSet.Tables("LoadStops").Rows(Me.mobjDRStop("StopSequence") - 2)

                ' Order matters here. Setting the airport can fire its lookup, and setting the
                ' contact refills the row from the contact record; the explicit copies that follow
                ' then overwrite both with the previous stop's own values.
                Me.cboAirportCode.Text = Nz(objDr.Item("StopAirportCode"))
                Me.StopContactID = objDr.Item("StopContactID")

                mobjDRStop("StopName") = objDr.Item("StopName")
                mobjDRStop("StopStreet") = objDr.Item("StopStreet")
                mobjDRStop("StopCity") = objDr.Item("StopCity")
                mobjDRStop("StopState") = objDr.Item("StopState")
                mobjDRStop("StopZip") = objDr.Item("StopZip")
                mobjDRStop("StopCountry") = objDr.Item("StopCountry")

                mobjDRStop("StopContactPersonName") = objDr.Item("StopContactPersonName")
                mobjDRStop("StopContactPersonPhone") = objDr.Item("StopContactPersonPhone")
                mobjDRStop("StopContactPersonFax") = objDr.Item("StopContactPersonFax")
                mobjDRStop("StopContactPersonEmail") = objDr.Item("StopContactPersonEmail")

                ' The copies went only into the row, so the controls are refreshed from it.
                Me.DisplayStopContactInfo()

                Me.DisplayStopContactPersonInfo()

                objDr = Nothing

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objRecentLoadStop As PRILAVEX.clsRecentLoadStop
        With Me
            Try
                ' Runs any pending Leave logic for the focused box, so a code or zip that was
                ' typed but not yet left is resolved before the values are saved.
                If .ActiveControl Is txtStopZipCode Then txtStopZipCode_Leave(New Object, New EventArgs())
                If .ActiveControl Is txtStopCode Then txtStopCode_Leave(New Object, New EventArgs())

                With .mobjDRStop
                    ' The controls are the source of truth at this point. Every edited field is
                    ' written back, replacing what the lookups put in the row.
                    .Item("StopContactID") = mintStopContactID

                    .Item("StopAirportCode") = cboAirportCode.Text
                    .Item("StopName") = txtStopName.Text
                    .Item("StopStreet") = txtStopStreet.Text
                    .Item("StopCity") = txtStopCity.Text
                    .Item("StopState") = txtStopState.Text
                    .Item("StopZip") = txtStopZipCode.Text
                    .Item("StopCountry") = tfcouStopCountry.Value

                    .Item("StopContactPersonName") = txtStopContactPersonName.Text
                    .Item("StopContactPersonPhone") = tfphoStopContactPersonPhone.Text
                    .Item("StopContactPersonFax") = tfphoStopContactPersonFax.Text
                    .Item("StopContactPersonEmail") = txtStopContactPersonEmail.Text

                    ' An empty time stores 0 and "". Any set time stores the fixed value 19000101
                    ' in the Int column and the picker value in the Time column.
                    If timStopOpenTime.Value = "" Then
                        .Item("StopOpenTimeInt") = 0
                        .Item("StopOpenTimeTime") = ""
                    Else
                        .Item("StopOpenTimeInt") = 19000101
                        .Item("StopOpenTimeTime") = Me.timStopOpenTime.Value
                    End If
                    If timStopCloseTime.Value = "" Then
                        .Item("StopCloseTimeInt") = 0
                        .Item("StopCloseTimeTime") = ""
                    Else
                        .Item("StopCloseTimeInt") = 19000101
                        .Item("StopCloseTimeTime") = Me.timStopCloseTime.Value
                    End If

                End With

                ' Shared most-recent objects exist for each direction and are created on first
                ' use. SetRecentStop can later copy them into another stop.
                If Me.mstrPickupOrDropoff = "P" Then
                    If pobjMostRecentOrigin Is Nothing Then pobjMostRecentOrigin = New clsRecentLoadStop
                    objRecentLoadStop = pobjMostRecentOrigin
                Else
                    If pobjMostRecentDestination Is Nothing Then pobjMostRecentDestination = New clsRecentLoadStop
                    objRecentLoadStop = pobjMostRecentDestination
                End If

                With objRecentLoadStop
                    .StopContactID = Me.mintStopContactID
                    .StopName = Me.txtStopName.Text
                    .StopStreet = Me.txtStopStreet.Text
                    .StopCity = Me.txtStopCity.Text
                    .StopZip = Me.txtStopZipCode.Text
                    .StopState = Me.txtStopState.Text
                    .StopCountry = Me.tfcouStopCountry.Value
                    .StopContactPersonName = Me.txtStopContactPersonName.Text
                    .StopContactPersonPhone = Me.tfphoStopContactPersonPhone.Text
                    .StopContactPersonFax = Me.tfphoStopContactPersonFax.Text
                    .StopContactPersonEmail = Me.txtStopContactPersonEmail.Text
                    .StopOpenTime = Me.timStopOpenTime.Value
                    .StopCloseTime = Me.timStopCloseTime.Value

                End With
                .Modified = False
                ' Setting DialogResult on a form shown with ShowDialog closes it. Modified is
                ' cleared first.
                .DialogResult = DialogResult.OK

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Closes without copying the controls back into the row.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        With Me
            Try
                .Modified = False
                .DialogResult = DialogResult.Cancel

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Opens the contact search prefilled with the current code and a contact type matching the
    ''' stop. This form is passed as ReturnForm.
    ''' </summary>
    Private Sub lnkGetStopCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetStopCode.LinkClicked
        With Me
            Dim objContact As frmContactSearch

            Try
                objContact = New frmContactSearch

                With objContact
                    .ReturnForm = Me
                    .ContactCode = txtStopCode.Text

                    If Me.mstrPickupOrDropoff = "P" Then
                        .ContactType = "Shipper"
                    Else
                        .ContactType = "Consignee"
                    End If

                    .ShowDialog(basMain.pfrmMDIMain)
                End With

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                objContact.Dispose()
            End Try
        End With

    End Sub
    Private Sub lnkStopContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStopContact.LinkClicked
        With Me
            Dim objContactPersons As frmContactPersons

            Try
                ' A missing contact is reported through the same Catch and ShowErrorMsg path that
                ' handles other failures.
                If Me.mintStopContactID = 0 Then
                    If Me.mstrPickupOrDropoff = "P" Then
                        Throw New Exception("No pickup contact has been specified.")
                    Else
                        Throw New Exception("No dropoff contact has been specified.")
                    End If

                End If
                objContactPersons = New frmContactPersons
                objContactPersons.ReturnForm = Me
                objContactPersons.ContactID = Me.mintStopContactID
                objContactPersons.ContactPersonName = Me.txtStopContactPersonName.Text

                mstrContactPersonType = "Stop"
                objContactPersons.ShowDialog(basMain.pfrmMDIMain)

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                If Not (objContactPersons Is Nothing) Then objContactPersons.Dispose()

            End Try
        End With

    End Sub
    ''' <summary>
    ''' Keeps the phone and fax controls on the selected country. The update is skipped while
    ''' populating because the display helpers already pass StopCountry to SetValue.
    ''' </summary>
    Private Sub tfcouStopCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfcouStopCountry.SelectedIndexChanged
        If Not Me.Populating Then
            Me.tfphoStopContactPersonPhone.Country = Me.tfcouStopCountry.SelectedValue
            Me.tfphoStopContactPersonFax.Country = Me.tfcouStopCountry.SelectedValue

        End If
    End Sub
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        Activate()
        ' Focus goes to the code box only on the first activation. Later activations, such as
        ' returning from a lookup dialog, leave focus where it was.
        If mbActivated = False Then
            mbActivated = True
            txtStopCode.Focus()
        End If
    End Sub

    Private Sub lnkZip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZip.LinkClicked
        FindZipCode(tfcouStopCountry.Value)
    End Sub

    ''' <summary>
    ''' Takes a zip and an optional country and runs the zip lookup directly. A blank country keeps
    ''' the current one.
    ''' </summary>
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            If Trim(strCountry) <> "" Then Me.tfcouStopCountry.Value = strCountry
            Me.txtStopZipCode.Text = Value
            ' The lookup runs only if mbStopZipModified is true. Setting Text sets that flag when
            ' not populating, but TextBox raises no TextChanged when the text is unchanged, so
            ' re-sending the zip already shown does nothing.
            Me.txtStopZipCode_Leave(Nothing, Nothing)
        End Set
    End Property
    ''' <summary>
    ''' Opens the zip search for the given country, with this form as ReturnForm, and disposes it
    ''' afterwards.
    ''' </summary>
    Private Sub FindZipCode(ByVal strCountry As String)
        Dim frmZips As New frmZipCodesSearch
        Try
            ' show the zips search form
            frmZips.Country = strCountry
            frmZips.ReturnForm = Me
            frmZips.ShowDialog(basMain.pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            frmZips.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Applies a recent stop saved by lnkOk. The contact ID is set first so its setter's row fill
    ''' is then overwritten in the controls by the saved values. Backslashes are stripped from the
    ''' name. The row receives these control values only when OK copies them back.
    ''' </summary>
    Public Sub SetRecentStop(ByVal objRecentStop As clsRecentLoadStop)
        Me.StopContactID = objRecentStop.StopContactID
        Me.txtStopName.Text = objRecentStop.StopName.Replace("\", "")
        Me.txtStopStreet.Text = objRecentStop.StopStreet
        Me.txtStopCity.Text = objRecentStop.StopCity
        Me.txtStopZipCode.Text = objRecentStop.StopZip
        Me.txtStopState.Text = objRecentStop.StopState
        Me.tfcouStopCountry.Value = objRecentStop.StopCountry
        Me.txtStopContactPersonName.Text = objRecentStop.StopContactPersonName
        Me.tfphoStopContactPersonPhone.SetValue(objRecentStop.StopContactPersonPhone, objRecentStop.StopCountry)
        Me.tfphoStopContactPersonFax.SetValue(objRecentStop.StopContactPersonFax, objRecentStop.StopCountry)
        Me.txtStopContactPersonEmail.Text = objRecentStop.StopContactPersonEmail
        Me.timStopOpenTime.Value = objRecentStop.StopOpenTime
        Me.timStopCloseTime.Value = objRecentStop.StopCloseTime
        ' Focus moves to OK so the user can accept the recent stop right away.
        Me.lnkOk.Focus()
    End Sub
End Class
