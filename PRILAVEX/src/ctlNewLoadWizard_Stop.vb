' Edits one pickup or dropoff stop of a load on a wizard page, backed by a single row of the
' load's LoadStops table. SetLoadObject must run first: it finds or creates that row and fills the
' screen from it, and every other member reads or writes the row through mobjDRStop. Picking a
' contact, whether by a typed code, the ContactID or StopContactID setter, copies the contact's
' fields into the row and redisplays them. ContactPersonID and ZipCode likewise accept values from
' outside the page, and SaveValues copies the screen back into the row. The modified flags make
' the Leave handlers look things up only after an edit, and mbContactCodeError makes Valid fail
' after a contact code was not found.
Option Compare Text
Option Strict Off
Option Explicit On
Public Class ctlNewLoadWizard_Stop
    Inherits ctlTFWizardControl

    ''' <summary>
    ''' Load whose dataset holds the stop row; its LoadInvoices table is also walked when the stop
    ''' contact changes.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    ''' <summary>
    ''' The LoadStops row this page edits; the display methods read from it and the setters and
    ''' SaveValues write to it.
    ''' </summary>
    Private mobjDRStop As System.Data.DataRow
    ''' <summary>
    ''' "P" means pickup; any other value is handled as dropoff by the header text and the contact
    ''' search.
    ''' </summary>
    Private mstrPickupOrDropoff As String
    ''' <summary>
    ''' Contact code last accepted for this stop; txtStopCode_Leave compares typed text against it
    ''' to avoid a needless lookup.
    ''' </summary>
    Private mstrStopCode As String
    ''' <summary>
    ''' 0 means no contact is selected.
    ''' </summary>
    Private mintStopContactID As Integer

    ''' <summary>
    ''' Set by TextChanged, cleared on Enter and at the end of each Leave, so a lookup runs only
    ''' when the box was edited since it got focus.
    ''' </summary>
    Private mbStopCodeModified As Boolean
    Private mbStopZipModified As Boolean
    ''' <summary>
    ''' True after a contact lookup found nothing; it makes Valid return False until a later contact
    ''' change clears it.
    ''' </summary>
    Private mbContactCodeError As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs the Leave handler of a focused code or zip box first, since Leave has not fired while
    ''' focus is still inside the box, so a pending bad code is caught before the result is decided.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get

            'If we are in the stop zip code, then return it.
            If Me.ActiveControl Is txtStopZipCode Then
                txtStopZipCode_Leave(New Object, New EventArgs)
            End If

            If Me.ActiveControl Is txtStopCode Then
                txtStopCode_Leave(New Object, New EventArgs)
            End If

            If mbContactCodeError = True Then Return False
            Return True

        End Get
    End Property

    ''' <summary>
    ''' The first LoadStops row whose PickupOrDropoff matches is used. The comparison is
    ''' case-insensitive under Option Compare Text, so "p" also matches "P".
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal strPickupOrDropoff As String)

        Dim drStop As System.Data.DataRow
        Dim frmLoad As PRILAVEX.frmLoad

        Try

            mobjLoad = objLoad
            mstrPickupOrDropoff = strPickupOrDropoff

            'Reload this control
            'First, find the dataset for the stop portion
            For Each drStop In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If drStop("PickupOrDropoff") = strPickupOrDropoff Then
                    mobjDRStop = drStop
                    Exit For
                End If
            Next

            'Create a new dataset if necessary
            If mobjDRStop Is Nothing Then
                ' WizardForm must be a frmNewLoadWizard or this cast throws. The new row is added
                ' to the table so later writes land in the load's dataset.
                frmLoad = CType(Me.WizardForm, PRILAVEX.frmNewLoadWizard).LoadForm
                mobjDRStop = frmLoad.CreateNewStopRow(strPickupOrDropoff)
                mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(mobjDRStop)

            End If
            RefreshScreen()

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' "P" gives the pickup header and "D" gives the Consignee link. Any other value gives the
    ''' dropoff header with the Shipper link.
    ''' </summary>
    Private Sub RefreshScreen()

        Try

            'Set header message - "Enter pickup location" or "Enter dropoff location"
            Me.lblHeaderMessage.Text = "Enter " & _
                    IIf(mstrPickupOrDropoff = "P", "pickup", "dropoff") & " location"

            lnkGetStopCode.Text = IIf(mstrPickupOrDropoff = "D", "Consignee", "Shipper")


            ' A null StopContactID becomes 0 (no contact). Both fields are loaded before the
            ' display calls, because DisplayStopContactInfo puts mstrStopCode into the code box.
            mintStopContactID = CInt(Nz(mobjDRStop("StopContactID"), 0))
            mstrStopCode = Nz(mobjDRStop("StopContactCode"))

            DisplayStopContactInfo()
            DisplayStopContactPersonInfo()



            cboAirportCode.Text = Nz(mobjDRStop("StopAirportCode"))

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Errors are shown rather than rethrown, so a bad column value stops the remaining fields from
    ''' being filled but does not abort the caller.
    ''' </summary>
    Private Sub DisplayStopContactInfo()

        Try

            ' A shipping time counts as set only when it is non-empty, parses as a date, and has a
            ' non-zero hour or minute. A stored time of exactly midnight is therefore shown as if
            ' it were absent.
            Dim dtBeginTime, dtEndTime As DateTime
            Dim bBeginTimeAssigned, bEndTimeAssigned As Boolean

            bBeginTimeAssigned = False
            bEndTimeAssigned = False

            'Set stop name and address
            txtStopCode.Text = mstrStopCode
            txtStopName.Text = Nz(mobjDRStop("StopName"))
            txtStopStreet.Text = Nz(mobjDRStop("StopStreet"))
            txtStopCity.Text = Nz(mobjDRStop("StopCity"))
            txtStopState.Text = Nz(mobjDRStop("StopState"))
            txtStopZipCode.Text = Nz(mobjDRStop("StopZip"))
            tfcouStopCountry.Value = Nz(mobjDRStop("StopCountry"))
            txtSpecialInstructions.Text = Nz(mobjDRStop("StopContactShippingSpecialInstructions"))

            'Set the shipping times
            '=====================================================================
            'Set the begin time
            If Nz(mobjDRStop("StopContactShippingTimeBeginTime")) <> "" Then
                If IsDate(Nz(mobjDRStop("StopContactShippingTimeBeginTime"))) Then
                    dtBeginTime = Nz(mobjDRStop("StopContactShippingTimeBeginTime"))
                    If dtBeginTime.Hour <> 0 Or dtBeginTime.Minute <> 0 Then
                        bBeginTimeAssigned = True
                    End If
                End If
            End If

            If Nz(mobjDRStop("StopContactShippingTimeEndTime")) <> "" Then
                If IsDate(Nz(mobjDRStop("StopContactShippingTimeEndTime"))) Then
                    dtEndTime = Nz(mobjDRStop("StopContactShippingTimeEndTime"))
                    If dtEndTime.Hour <> 0 Or dtEndTime.Minute <> 0 Then
                        bEndTimeAssigned = True
                    End If
                End If
            End If

            ' The raw column text is shown, not the parsed DateTime. For example, begin "8:00 AM"
            ' with end "0:00" gives "Beginning at 8:00 AM", and two empty times clear the box.
            If bBeginTimeAssigned And bEndTimeAssigned Then
                txtShippingTimes.Text = mobjDRStop("StopContactShippingTimeBeginTime") & " - " & _
                        mobjDRStop("StopContactShippingTimeEndTime")
            ElseIf bBeginTimeAssigned And bEndTimeAssigned = False Then
                txtShippingTimes.Text = "Beginning at " & _
                        mobjDRStop("StopContactShippingTimeBeginTime")
            ElseIf bBeginTimeAssigned = False And bEndTimeAssigned Then
                txtShippingTimes.Text = "Ending at " & _
                        mobjDRStop("StopContactShippingTimeEndTime")
            Else
                txtShippingTimes.Text = ""
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Errors are shown rather than rethrown, so a failure in the phone value leaves the fax as it
    ''' was.
    ''' </summary>
    Private Sub DisplayStopContactPersonInfo()

        Try

            txtStopContactPersonName.Text = Nz(mobjDRStop("StopContactPersonName"))

            'Set the stop contact person phone and fax, using the country if available.
            tfphoStopContactPersonPhone.SetValue(Nz(mobjDRStop("StopContactPersonPhone")), Nz(mobjDRStop("StopCountry")))
            tfphoStopContactPersonFax.SetValue(Nz(mobjDRStop("StopContactPersonFax")), Nz(mobjDRStop("StopCountry")))

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Public ReadOnly Property PickupOrDropoff() As String
        Get
            Return mstrPickupOrDropoff
        End Get
    End Property

    ''' <summary>
    ''' Opens the contact search modally over the main window, prefilled with the current code and
    ''' limited to shippers for pickups and consignees otherwise, with the wizard form as its return
    ''' form.
    ''' </summary>
    Private Sub lnkGetStopCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetStopCode.LinkClicked
        Dim frmSelect As frmContactSearch

        Try
            frmSelect = New PRILAVEX.frmContactSearch
            frmSelect.ReturnForm = WizardForm
            frmSelect.ContactCode = txtStopCode.Text

            If mstrPickupOrDropoff = "P" Then
                frmSelect.ContactType = "Shipper"
            Else
                frmSelect.ContactType = "Consignee"
            End If

            frmSelect.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            frmSelect.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Write-only entry point that forwards to the StopContactID setter, so both paths share the
    ''' same lookup and row update.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            StopContactID = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the same ID again does nothing, so reselecting the current contact neither refetches
    ''' it nor overwrites edits made on the screen.
    ''' </summary>
    Public Property StopContactID() As Integer
        Get
            Return mintStopContactID
        End Get
        Set(ByVal Value As Integer)

            Dim dtContact As System.Data.DataTable
            Dim drInvoice As System.Data.DataRow

            Try

                If mintStopContactID <> Value Then

                    mintStopContactID = Value
                    ' Cleared before the lookup so an earlier failure does not outlive a new
                    ' selection.
                    mbContactCodeError = False

                    'Populate the stop contact information
                    If mintStopContactID <> 0 Then

                        ' Looks the contact up by ID under the user's SubscriberID. The code
                        ' lookup in txtStopCode_Leave uses SearchContextSubscriberID instead.
                        dtContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                        If dtContact.Rows.Count = 0 Then
                            mbContactCodeError = True
                        End If
                    End If

                    'If empty contact, clear stop info
                    If mintStopContactID = 0 Or mbContactCodeError = True Then
                        ' Runs for a cleared contact and for an ID that returned no row. Empty
                        ' shipping times make DisplayStopContactInfo show no shipping time.
                        mstrStopCode = ""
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
                        mobjDRStop("StopContactShippingSpecialInstructions") = ""
                        mobjDRStop("StopContactShippingTimeBeginTime") = ""
                        mobjDRStop("StopContactShippingTimeEndTime") = ""

                    Else
                        mbContactCodeError = False

                        mobjDRStop("StopContactID") = mintStopContactID
                        mobjDRStop("ParentStopContactID") = Nz(dtContact.Rows(0)("ParentContactID"), 0)
                        mstrStopCode = CStr(dtContact.Rows(0)("ContactCode"))
                        mobjDRStop("StopContactCode") = mstrStopCode
                        mobjDRStop("StopContactName") = dtContact.Rows(0)("ContactName")
                        mobjDRStop("StopName") = dtContact.Rows(0)("ContactName")
                        mobjDRStop("StopStreet") = dtContact.Rows(0)("ContactStreet")
                        mobjDRStop("StopCity") = dtContact.Rows(0)("ContactCity")
                        mobjDRStop("StopState") = dtContact.Rows(0)("ContactState")
                        mobjDRStop("StopZip") = dtContact.Rows(0)("ContactZip")
                        mobjDRStop("StopCountry") = dtContact.Rows(0)("ContactCountry")
                        mobjDRStop("StopContactPersonName") = dtContact.Rows(0)("ContactPersonName")
                        ' A blank person phone falls back to the contact's main phone. For
                        ' example, person phone "  " with contact phone "5551234" stores
                        ' "5551234". Fax follows the same rule.
                        If Trim(Nz(dtContact.Rows(0)("ContactPersonPhone"))) = "" Then
                            mobjDRStop("StopContactPersonPhone") = Nz(dtContact.Rows(0)("ContactPhone"))
                        Else
                            mobjDRStop("StopContactPersonPhone") = Nz(dtContact.Rows(0)("ContactPersonPhone"))
                        End If
                        If Trim(Nz(dtContact.Rows(0)("ContactPersonFax"))) = "" Then
                            mobjDRStop("StopContactPersonFax") = Nz(dtContact.Rows(0)("ContactFax"))
                        Else
                            mobjDRStop("StopContactPersonFax") = Nz(dtContact.Rows(0)("ContactPersonFax"))
                        End If

                        mobjDRStop("StopContactShippingSpecialInstructions") = Nz(dtContact.Rows(0)("ShippingSpecialInstructions"))
                        mobjDRStop("StopContactShippingTimeBeginTime") = Nz(dtContact.Rows(0)("ShippingTimeBeginTime"))
                        mobjDRStop("StopContactShippingTimeEndTime") = Nz(dtContact.Rows(0)("ShippingTimeEndTime"))

                    End If

                    ' The text boxes still show the previous contact, so they are refreshed from
                    ' the row just written.
                    DisplayStopContactInfo()
                    DisplayStopContactPersonInfo()

                    'Clear invoice bill to info for this screen.
                    For Each drInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                        ' Runs once for every invoice row after each contact change, including a
                        ' change to 0 or a failed lookup.
                        SetLoadInvoiceBillToWithPrompt(mobjLoad, CInt(drInvoice("LoadInvoiceScreenID")), -1)
                    Next

                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                ' Only a lookup for a non-zero ID creates the table, so it may still be Nothing
                ' here.
                If Not dtContact Is Nothing Then
                    dtContact.Dispose()
                End If
                drInvoice = Nothing

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Copies the screen into the stop row. Contact code, contact name, special instructions and
    ''' shipping times are not read from the screen; the row keeps what the StopContactID setter
    ''' stored.
    ''' </summary>
    Public Sub SaveValues()

        'Get the info in the drop down list boxes and set the information in the dataset
        Try

            'If we are in the stop zip code, then return it.
            If Me.ActiveControl Is txtStopZipCode Then
                ' Flushes a pending zip or code edit first, so its lookup runs before the values
                ' are copied; otherwise a typed but unchecked code would be skipped.
                txtStopZipCode_Leave(New Object, New EventArgs)
            End If

            If Me.ActiveControl Is txtStopCode Then
                txtStopCode_Leave(New Object, New EventArgs)
            End If

            With mobjDRStop

                .Item("StopContactID") = mintStopContactID
                .Item("StopAirportCode") = cboAirportCode.Text

                'Get and set stop information
                .Item("StopName") = txtStopName.Text
                .Item("StopStreet") = txtStopStreet.Text
                .Item("StopCity") = txtStopCity.Text
                .Item("StopState") = txtStopState.Text
                .Item("StopZip") = txtStopZipCode.Text
                .Item("StopCountry") = tfcouStopCountry.Value

                'Get and set contact information for the stop
                .Item("StopContactPersonName") = txtStopContactPersonName.Text
                ' Phone and fax are taken from the controls' Text, not from the row values that
                ' DisplayStopContactPersonInfo passed in.
                .Item("StopContactPersonPhone") = tfphoStopContactPersonPhone.Text
                .Item("StopContactPersonFax") = tfphoStopContactPersonFax.Text

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Private Sub lnkStopContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStopContact.LinkClicked
        Dim frmMain As frmContactPersons

        Try

            ' Without a selected contact, the thrown message is shown by ShowErrorMsg instead of
            ' opening the form.
            If mintStopContactID = 0 Then
                If mstrPickupOrDropoff = "P" Then
                    Throw New Exception("No pickup contact has been specified.")
                Else
                    Throw New Exception("No dropoff contact has been specified.")
                End If
            End If

            ' The contact persons form opens modally for the current contact, preselecting the
            ' name now on screen, with the wizard form as its return form.
            frmMain = New frmContactPersons
            frmMain.ReturnForm = Me.WizardForm
            frmMain.ContactID = mintStopContactID
            frmMain.ContactPersonName = txtStopContactPersonName.Text
            frmMain.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not frmMain Is Nothing Then
                frmMain.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the stop's contact person name. Phone and fax are replaced only by non-blank values
    ''' from the lookup.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)

            Dim dtContactPersons As System.Data.DataTable
            Dim strPersonName As String
            Dim strPersonPhone, strPersonFax As String

            Try

                ' For 0, phone and fax stay Nothing. In Visual Basic, Nothing compares equal to
                ' "", so both existing numbers are kept and only the name is cleared.
                If Value = 0 Then
                    strPersonName = ""
                Else
                    dtContactPersons = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                    'Just select the first contact, if we are adding from outside of the form.
                    If dtContactPersons.Rows.Count = 0 Then
                        strPersonName = ""
                        strPersonPhone = ""
                        strPersonFax = ""
                    Else
                        strPersonName = Trim(Nz(dtContactPersons.Rows(0)("ContactPersonName")))
                        strPersonPhone = Trim(Nz(dtContactPersons.Rows(0)("ContactPersonPhone")))
                        strPersonFax = Trim(Nz(dtContactPersons.Rows(0)("ContactPersonFax")))
                    End If
                End If

                mobjDRStop("StopContactPersonName") = strPersonName

                ' A person found with a blank phone keeps the stop's existing phone instead of
                ' blanking it; fax works the same way.
                If strPersonPhone <> "" Then mobjDRStop("StopContactPersonPhone") = strPersonPhone
                If strPersonFax <> "" Then mobjDRStop("StopContactPersonFax") = strPersonFax

                DisplayStopContactPersonInfo()

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                If Not dtContactPersons Is Nothing Then
                    dtContactPersons.Dispose()
                End If
                dtContactPersons = Nothing

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Text set by code, such as DisplayStopContactInfo filling the boxes, also raises TextChanged.
    ''' TriggerTextBox_Enter clears the flag again when the user enters the box.
    ''' </summary>
    Protected Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtStopCode.TextChanged, txtStopZipCode.TextChanged

        Dim strName As String

        strName = CType(sender, System.Windows.Forms.TextBox).Name

        If strName = "txtStopCode" Then
            mbStopCodeModified = True
        ElseIf strName = "txtStopZipCode" Then
            mbStopZipModified = True
        End If

    End Sub

    ''' <summary>
    ''' Clearing on Enter means only typing done during this visit to the box triggers a lookup on
    ''' Leave.
    ''' </summary>
    Protected Sub TriggerTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtStopCode.Enter, txtStopZipCode.Enter

        Dim strName As String

        strName = CType(sender, System.Windows.Forms.TextBox).Name

        If strName = "txtStopCode" Then
            mbStopCodeModified = False
        ElseIf strName = "txtStopZipCode" Then
            mbStopZipModified = False
        End If

    End Sub

    ''' <summary>
    ''' Handles three cases: a blank code clears the contact; the current code typed in other case
    ''' only restores its stored casing; anything else is looked up as a new contact code.
    ''' </summary>
    Private Sub txtStopCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopCode.Leave

        Dim dtContact As System.Data.DataTable

        Try

            ' Cleared only when the code was edited. Only a failed lookup below sets it again.
            If mbStopCodeModified = True Then
                mbContactCodeError = False

                If Trim(txtStopCode.Text) = "" Then
                    Me.StopContactID = 0

                ElseIf Trim(txtStopCode.Text).ToUpper = mstrStopCode.ToUpper Then
                    ' For example, typing "abc" while the code is "ABC" puts "ABC" back with no
                    ' lookup. The TextChanged this raises is undone when Finally resets the flag.
                    txtStopCode.Text = mstrStopCode

                Else
                    'Get the contact info for this contact code.
                    dtContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtStopCode.Text)).Tables(0)

                    If dtContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Redisplay puts the previously accepted code back into the box, replacing
                        ' the invalid text. The flag set by that TextChanged is then reset.
                        DisplayStopContactInfo()
                        mbStopCodeModified = False
                        mbContactCodeError = True

                    Else
                        ' The setter copies the contact into the row and redisplays it. The phone
                        ' and fax fallbacks below then fill only boxes that are still empty.
                        Me.StopContactID = CInt(dtContact.Rows(0)("ContactID"))
                        If tfphoStopContactPersonPhone.Text = "" Then
                            tfphoStopContactPersonPhone.SetValue(Nz(dtContact.Rows(0)("ContactPhone")), Nz(dtContact.Rows(0)("ContactCountry")))
                        End If

                        If tfphoStopContactPersonFax.Text = "" Then
                            tfphoStopContactPersonFax.SetValue(Nz(dtContact.Rows(0)("ContactFax")), Nz(dtContact.Rows(0)("ContactCountry")))
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            ' Resetting in Finally means a second Leave, for example from Valid and then the real
            ' event, does not repeat the lookup.
            ShowErrorMsg(ex, False)

        Finally
            'Reset the code modified flag
            mbStopCodeModified = False

            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
            dtContact = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' After an edit, a blank country takes the user's default. The city and state are then filled
    ''' from the first zip match; no match leaves them unchanged.
    ''' </summary>
    Private Sub txtStopZipCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStopZipCode.Leave
        Dim dtZip As System.Data.DataTable

        Try
            If mbStopZipModified Then

                If Trim(tfcouStopCountry.Value) = "" Then
                    tfcouStopCountry.Value = pobjUser.DefaultCountry
                End If

                ' The lookup also runs for a blank zip, using the trimmed country and zip text.
                dtZip = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(pRequestSettings, pobjUser.CompanyID, Trim(tfcouStopCountry.Value), Trim(txtStopZipCode.Text)).Tables(0)

                If dtZip.Rows.Count > 0 Then
                    txtStopCity.Text = Nz(dtZip.Rows(0).Item("City"))
                    txtStopState.Text = Nz(dtZip.Rows(0).Item("State"))
                End If

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' Reset even after an error, so the same failed zip is not retried on every Leave.
            mbStopZipModified = False

            If Not dtZip Is Nothing Then
                dtZip.Dispose()

            End If
            dtZip = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the phone and fax controls' country in step with the selected country.
    ''' </summary>
    Private Sub tfcouStopCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfcouStopCountry.SelectedIndexChanged
        tfphoStopContactPersonPhone.Country = CStr(tfcouStopCountry.SelectedValue)
        tfphoStopContactPersonFax.Country = CStr(tfcouStopCountry.SelectedValue)
    End Sub

    Private Sub lnkZip_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZip.LinkClicked
        FindZipCode(tfcouStopCountry.Value)
    End Sub

    ''' <summary>
    ''' Opens the zip search modally over the main window with the given country preselected and the
    ''' wizard form as its return form; the form is disposed afterwards.
    ''' </summary>
    Private Sub FindZipCode(ByVal strCountry As String)

        Dim frmMain As frmZipCodesSearch = New frmZipCodesSearch

        Try
            frmMain.Country = strCountry
            frmMain.ReturnForm = Me.WizardForm
            frmMain.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            frmMain.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The country the search returns is applied first. The lookup runs only if this assignment
    ''' changed the text, since TextChanged is what sets the modified flag.
    ''' </summary>
    Default Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            ' A blank country keeps the current selection, which the Leave handler then defaults
            ' to the user's country if it is also blank.
            If Trim(strCountry) <> "" Then tfcouStopCountry.Value = strCountry
            txtStopZipCode.Text = Value
            ' Called directly with Nothing arguments, which the handler never reads.
            txtStopZipCode_Leave(Nothing, Nothing)

        End Set
    End Property

End Class
