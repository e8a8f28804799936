' Implements the user options dialog. It loads the current user's defaults from remote service
' interfaces, builds a panel of generated label and combo box rows for each load type, and writes
' everything back when OK is clicked. The Populating flag is shared state: it stays True while
' values are filled in by code, so change handlers neither call Modify nor re-run the property
' setters. Lookup combos must be filled before LoadTypeID and EquipmentTypeID are assigned,
' because those setters search the items. Generated combos are found again at save time by a name
' that ends in the load type ID. Option Compare Text makes every string = comparison in this file
' case-insensitive, including the "Yes", "Charge", "Cost" and control-name tests.
Option Compare Text

Imports System.IO
Imports BridaLin

''' <summary>
''' Modal options dialog. lnkOk sets DialogResult to OK only after every save succeeds, and the
''' cancel link sets Cancel without saving anything.
''' </summary>
Public Class frmUserOptions
    Inherits frmTFBase

    Private mintServiceID As Integer
    ''' <summary>
    ''' Last load type ID accepted by the LoadTypeID setter. The combo's change handler compares the
    ''' selection against it so the setter only runs when the ID really changes.
    ''' </summary>
    Private mintLoadTypeID As Integer
    ''' <summary>
    ''' Last equipment type ID accepted by the EquipmentTypeID setter; it plays the same role as
    ''' mintLoadTypeID.
    ''' </summary>
    Private mintEquipmentTypeID As Integer
    ''' <summary>
    ''' Default bill-to contact ID that lnkOk saves. lnkOk reads this field, not the text box, so
    ''' typed text counts only once ContactID or the Leave handler has resolved it. 0 means no
    ''' contact.
    ''' </summary>
    Private mintDefaultBillToContactID As Integer
    ''' <summary>
    ''' Set by TextChanged when the user types, and cleared on Enter and at the end of Leave. It
    ''' tells the Leave handler whether a lookup is needed.
    ''' </summary>
    Private mbDefaultBillToContactCodeModified As Boolean
    ''' <summary>
    ''' Raw signature image bytes, taken from the stored image row or from a file picked in
    ''' cmdBrowse_Click. lnkOk saves them only when this is not Nothing.
    ''' </summary>
    Private mbytDigitalSignature As Byte()
    ''' <summary>
    ''' Last contact code that resolved to a contact. The Leave handler writes it back into the text
    ''' box when a typed code fails.
    ''' </summary>
    Private mstrDefaultBillToContactCode As String
    ''' <summary>
    ''' UserImageID of the stored signature row, or 0 when none was found. It is passed to
    ''' SaveUserImage.
    ''' </summary>
    Private mintDigitalSignatureImageID As Integer

    ''' <summary>
    ''' InitializeForm must come after InitializeComponent because it fills and reads the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Turns a contact ID into its code through the contacts service and stores both. A value of 0
    ''' clears the contact without calling the service.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim dtbContacts As DataTable
            Dim bPopulating As Boolean

            Try
                ' The caller's Populating value is saved and restored so this setter works during
                ' loading and later calls alike. Forcing Populating to True stops the text box
                ' write from setting mbDefaultBillToContactCodeModified.
                bPopulating = Populating
                Populating = True

                ' Exit Property still runs the Finally block, so Populating is restored on this
                ' path too.
                If Value = 0 Then
                    mstrDefaultBillToContactCode = ""
                    txtDefaultBillToContactCode.Text = ""
                    mintDefaultBillToContactID = 0
                    Exit Property
                End If

                dtbContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                ' An empty result throws, and the Catch shows it. The stored ID, code and text
                ' keep their previous values.
                If dtbContacts.Rows.Count = 0 Then
                    Throw New Exception("Unable to retrieve contact record from database.")
                Else
                    ' Modify runs only when the caller was not already populating. The initial
                    ' load from InitializeForm is therefore not counted as an edit, while a later
                    ' assignment is.
                    If Not bPopulating Then Modify()
                    mstrDefaultBillToContactCode = Nz(dtbContacts.Rows(0).Item("ContactCode"))
                    txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
                    mintDefaultBillToContactID = Value
                    ' The text now matches a resolved contact, so the next Leave skips the lookup.
                    mbDefaultBillToContactCodeModified = False
                End If
            Catch exExcept As Exception
                ShowErrorMsg(exExcept, False)
            Finally
                Populating = bPopulating
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes txtTFConnector directly and has no backing field.
    ''' </summary>
    Public Property TFConnector() As String
        Get
            TFConnector = txtTFConnector.Text
        End Get
        Set(ByVal Value As String)
            txtTFConnector.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared handler for every generated combo. It is attached with AddHandler only after each
    ''' combo's initial SelectedIndex is set, so the starting selection never triggers it.
    ''' </summary>
    Private Sub LoadTypePreferenceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Populating Then Call Modify()
    End Sub
    ''' <summary>
    ''' Fills the dialog from pobjUser and the services with Populating held True. Populating is set
    ''' back to False only at the end of the Try, and UpdateUI runs in Finally either way.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtbGLCodes As DataTable
        Dim dtbAllContacts As DataTable
        Dim rowEquipments As DataRow
        Dim oUser As IUsers
        Dim dtbUserPrefs As DataTable
        Dim drowLoadType As DataRow
        Dim drowContact As DataRow
        Dim drowGLCode As DataRow
        Dim intTop As Integer
        Dim cboDropDown As ComboBox
        Dim intBillAsContactID As Integer
        Dim intDefaultChargeInvoiceGLCodeID As Integer
        Dim intDefaultCostInvoiceGLCodeID As Integer
        Dim lblLabel As Label
        Dim selectedRows() As DataRow
        Dim lngFileSize As Integer
        Dim objStream As MemoryStream

        Try
            MyBase.TFInitializeForm()
            Populating = True

            ' Reset so that a user without a stored signature row saves with image ID 0.
            mintDigitalSignatureImageID = 0

            tfcouDefaultCountry.Value = pobjUser.DefaultCountry

            txtTFConnector.Text = pobjUser.DefaultTFConnector

            chkUseDigitalSignature.Checked = pobjUser.UseDigitalSignature

            ' The blank first entry allows an empty selection, which lnkOk rejects with "A default
            ' system of measurement is required."
            With cboSystemOfMeasurement
                .Items.Clear()
                .Items.Add("")
                .Items.Add("English")
                .Items.Add("Metric")
            End With

            ' These combos hold plain "Yes"/"No" strings. lnkOk maps the text back to a Boolean by
            ' comparing it with "Yes", so any other text becomes False.
            With cboUseWizardForNewLoads
                .Items.Add("Yes")
                .Items.Add("No")
            End With

            With cboSendWebOrderCreatedNotification
                .Items.Add("Yes")
                .Items.Add("No")
            End With

            With cboSendWebQuoteRequestNotification
                .Items.Add("Yes")
                .Items.Add("No")
            End With

            'Populate equipment type drop down
            dtbAllContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            ' The first item, with ID 0, is the empty choice. lnkOk refuses ID 0 as a default
            ' equipment type. The table variable dtbAllContacts holds equipment types here and
            ' load types next, before it holds contacts.
            With cboEquipmentType
                .Items.Clear()
                .Items.Add(New ComboItem("", 0, ""))
                For Each rowEquipments In dtbAllContacts.Rows
                    .Items.Add(New ComboItem(rowEquipments.Item("EquipmentTypeDescription"), rowEquipments.Item("EquipmentTypeID")))
                Next
            End With

            'Populate load type drop down
            dtbAllContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            ' Same pattern as equipment types, reusing rowEquipments for load type rows. ID 0 is
            ' again the empty choice that lnkOk refuses.
            With cboLoadType
                .Items.Clear()
                .Items.Add(New ComboItem("", 0, ""))
                For Each rowEquipments In dtbAllContacts.Rows
                    .Items.Add(New ComboItem(rowEquipments.Item("LoadTypeDescription"), rowEquipments.Item("LoadTypeID")))
                Next
            End With

            'Populate GL code arrays
            dtbGLCodes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

            'Populate the text boxes with the user's default preferences
            cboSystemOfMeasurement.Text = pobjUser.DefaultSystemOfMeasurement
            txtInternetTruckstopAccountNumber.Text = pobjUser.InternetTruckstopAccountNumber
            txtGetLoadedUserName.Text = pobjUser.GetLoadedUserName
            txtGetLoadedEmailAddress.Text = pobjUser.GetLoadedEmailAddress
            txtDATAccountNumber.Text = pobjUser.DATAccountNumber
            txtDATPassword.Text = pobjUser.DATPassword
            txtDATUserName.Text = pobjUser.DATUserName
            txtDATSubAccountNumber.Text = pobjUser.DATSubAccountNumber
            txtDATPhoneNumber.Text = pobjUser.DATPhoneNumber
            ' These setters search the combos filled above. An ID that is not listed selects item
            ' 0 and stores ID 0. For example, DefaultLoadTypeID 7 with no item of ID 7 leaves the
            ' blank entry selected, and OK then fails with "A default load type is required."
            LoadTypeID = pobjUser.DefaultLoadTypeID
            EquipmentTypeID = pobjUser.DefaultEquipmentTypeID
            ' Calls the contacts service. Populating is True here, so the setter does not call
            ' Modify.
            ContactID = pobjUser.DefaultBillToContactID
            ' The three Boolean preferences are shown as "Yes"/"No" text in their combos.
            If pobjUser.UseWizardForNewLoads Then
                cboUseWizardForNewLoads.Text = "Yes"
            Else
                cboUseWizardForNewLoads.Text = "No"
            End If

            If pobjUser.SendWebOrderCreatedNotification Then
                cboSendWebOrderCreatedNotification.Text = "Yes"
            Else
                cboSendWebOrderCreatedNotification.Text = "No"
            End If

            If pobjUser.SendWebQuoteRequestNotification Then
                cboSendWebQuoteRequestNotification.Text = "Yes"
            Else
                cboSendWebQuoteRequestNotification.Text = "No"
            End If

            'Populate the load type options tab
            intTop = 8
            'clear out the load type options
            panLoadTypePreferences.Controls.Clear()
            ' This one service object serves both the load type preference query and the image
            ' query below.
            oUser = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin")), IUsers)

            'Get user preferences for load types setup by user
            dtbUserPrefs = oUser.GetUserLoadTypePreferences(pRequestSettings, pobjUser.SubscriberLoginID).Tables(0)
            'Get contact records for populating billing contact dropdowns
            dtbAllContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).FindContacts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", "", "", "", "", "", "", "", "", 0, False, False, False, False, False, True, True, 0, 0, 0, "", False, False, "").Tables(0)

            'Loop through all load types set up by the user and add the controls
            'for the load type options tab
            intTop = 0
            ' Each row of the user's load type preferences produces one block: an underlined
            ' header label, then three label/combo pairs. intTop is a vertical cursor that gains 5
            ' before each block and, after each control, becomes that control's Top plus Height
            ' plus 3. For example, starting from 0, the header sits at 5; if it is 14 pixels high,
            ' the next pair starts at 22.
            For Each drowLoadType In dtbUserPrefs.Rows
                intTop += 5
                'Add the label for the load type description
                lblLabel = New Label
                ' The load type ID is used as a name suffix and as the Tag. lnkOk finds header
                ' labels by "lblLoadType" in the name, reads the ID from Tag, then finds the three
                ' combos by exact name with the same suffix. These name patterns must stay in step
                ' with lnkOk.
                lblLabel.Name = "lblLoadType_" & Nz(drowLoadType.Item("LoadTypeID"), 0)
                lblLabel.Tag = Nz(drowLoadType.Item("LoadTypeID"), 0)
                lblLabel.AutoSize = True
                lblLabel.Text = Nz(drowLoadType.Item("LoadTypeDescription"))
                lblLabel.Left = 1
                lblLabel.Font = New Font("Arial", 8, FontStyle.Italic Or FontStyle.Underline)
                lblLabel.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(lblLabel)
                intTop = lblLabel.Top + lblLabel.Height + 3

                'Add the bill as contact drop down
                lblLabel = New Label()
                ' The caption labels get no Name, so lnkOk's header test passes over them.
                lblLabel.Width = 150
                lblLabel.Text = "Bill As Contact:"
                lblLabel.Left = 5
                lblLabel.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(lblLabel)
                cboDropDown = New ComboBox
                cboDropDown.DropDownStyle = ComboBoxStyle.DropDownList
                cboDropDown.Height = 19
                cboDropDown.Left = 155
                ' -1 means no contact matched yet.
                intBillAsContactID = -1
                cboDropDown.Name = "cboBillAsContactID_" & Nz(drowLoadType.Item("LoadTypeID"), 0)
                cboDropDown.Tag = Nz(drowLoadType.Item("LoadTypeID"), 0)
                ' Index 0 is the empty choice, with ID 0, which lnkOk saves as "no contact".
                cboDropDown.Items.Add(New ComboItem("", 0, ""))
                For Each drowContact In dtbAllContacts.Rows
                    cboDropDown.Items.Add(New ComboItem(Nz(drowContact.Item("ContactCode")), Nz(drowContact.Item("ContactID"), 0)))
                    ' Count - 1 right after an Add is the index of the item just added. For
                    ' example, with the blank item at 0, contact 12 at 1 and contact 30 at 2, a
                    ' BillAsContactID of 30 gives index 2. If several contacts match, the last one
                    ' wins.
                    If CInt(Nz(drowContact.Item("ContactID"), 0)) = CInt(Nz(drowLoadType.Item("BillAsContactID"), 0)) Then intBillAsContactID = cboDropDown.Items.Count - 1
                Next
                ' With no match, the blank item is selected, so the saved ID becomes 0.
                If intBillAsContactID >= 0 Then
                    cboDropDown.SelectedIndex = intBillAsContactID
                Else
                    cboDropDown.SelectedIndex = 0
                End If
                ' The handler is attached after the initial selection so that filling the combo is
                ' not reported as a change.
                AddHandler cboDropDown.SelectedIndexChanged, AddressOf LoadTypePreferenceChanged
                cboDropDown.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(cboDropDown)
                intTop = cboDropDown.Top + cboDropDown.Height + 3

                'Add default charge invoice GL code
                lblLabel = New Label
                lblLabel.Width = 150
                lblLabel.Text = "Charge Invoice GL Code:"
                lblLabel.Left = 5
                lblLabel.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(lblLabel)
                cboDropDown = New ComboBox
                cboDropDown.DropDownStyle = ComboBoxStyle.DropDownList
                cboDropDown.Height = 19
                cboDropDown.Left = 155
                intDefaultChargeInvoiceGLCodeID = -1
                cboDropDown.Name = "cboDefaultChargeInvoiceGLCodeID_" & Nz(drowLoadType.Item("LoadTypeID"), 0)
                cboDropDown.Tag = Nz(drowLoadType.Item("LoadTypeID"), 0)
                cboDropDown.Items.Add(New ComboItem("", 0, ""))
                For Each drowGLCode In dtbGLCodes.Rows
                    ' Only GL rows whose LoadInvoiceType equals "Charge" are listed. Indices
                    ' therefore count charge rows alone, after the blank entry.
                    If drowGLCode.Item("LoadInvoiceType") = "Charge" Then
                        cboDropDown.Items.Add(New ComboItem(Nz(drowGLCode.Item("GLCode")), Nz(drowGLCode.Item("GLCodeID"), 0)))
                        ' Same Count - 1 indexing as the contact combo, matched against the load
                        ' type's default charge GL code.
                        If CInt(Nz(drowGLCode.Item("GLCodeID"), 0)) = CInt(Nz(drowLoadType.Item("DefaultChargeInvoiceGLCodeID"), 0)) Then intDefaultChargeInvoiceGLCodeID = cboDropDown.Items.Count - 1
                    End If
                Next
                If intDefaultChargeInvoiceGLCodeID >= 0 Then
                    cboDropDown.SelectedIndex = intDefaultChargeInvoiceGLCodeID
                Else
                    cboDropDown.SelectedIndex = 0
                End If
                AddHandler cboDropDown.SelectedIndexChanged, AddressOf LoadTypePreferenceChanged
                cboDropDown.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(cboDropDown)
                intTop = cboDropDown.Top + cboDropDown.Height + 3

                'Add default cost invoice GL code
                lblLabel = New Label
                lblLabel.Width = 150
                lblLabel.Text = "Cost Invoice GL Code:"
                lblLabel.Left = 5
                lblLabel.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(lblLabel)
                cboDropDown = New ComboBox
                cboDropDown.DropDownStyle = ComboBoxStyle.DropDownList
                cboDropDown.Height = 19
                cboDropDown.Left = 155
                intDefaultCostInvoiceGLCodeID = -1
                cboDropDown.Name = "cboDefaultCostInvoiceGLCodeID_" & Nz(drowLoadType.Item("LoadTypeID"), 0)
                cboDropDown.Tag = Nz(drowLoadType.Item("LoadTypeID"), 0)
                cboDropDown.Items.Add(New ComboItem("", 0, ""))
                For Each drowGLCode In dtbGLCodes.Rows
                    ' Same as the charge combo, but filtered to "Cost" rows and matched against
                    ' DefaultCostInvoiceGLCodeID.
                    If drowGLCode.Item("LoadInvoiceType") = "Cost" Then
                        cboDropDown.Items.Add(New ComboItem(Nz(drowGLCode.Item("GLCode")), Nz(drowGLCode.Item("GLCodeID"), 0)))
                        If CInt(Nz(drowGLCode.Item("GLCodeID"), 0)) = CInt(Nz(drowLoadType.Item("DefaultCostInvoiceGLCodeID"), 0)) Then intDefaultCostInvoiceGLCodeID = cboDropDown.Items.Count - 1
                    End If
                Next
                If intDefaultCostInvoiceGLCodeID >= 0 Then
                    cboDropDown.SelectedIndex = intDefaultCostInvoiceGLCodeID
                Else
                    cboDropDown.SelectedIndex = 0
                End If
                AddHandler cboDropDown.SelectedIndexChanged, AddressOf LoadTypePreferenceChanged
                cboDropDown.Top = intTop
                Me.panLoadTypePreferences.Controls.Add(cboDropDown)
                intTop = cboDropDown.Top + cboDropDown.Height + 3
            Next

            'Get GetLoaded Signature graphic
            dtbUserPrefs = oUser.GetUserImages(pRequestSettings, pobjUser.SubscriberLoginID).Tables(0)
            ' dtbUserPrefs now holds the user's image rows. Only the first row whose GraphicType
            ' is "Digital Signature" is used.
            selectedRows = dtbUserPrefs.Select("GraphicType='Digital Signature'")
            If selectedRows.Length > 0 Then
                Dim drow As DataRow = selectedRows(0)
                ' The row's ID is kept so lnkOk can pass it back to SaveUserImage.
                mintDigitalSignatureImageID = CType(drow("UserImageID"), Integer)
                ' The old picture is disposed before it is replaced, which frees its resources.
                If Not picDigitalSignature.Image Is Nothing Then picDigitalSignature.Image.Dispose()
                picDigitalSignature.Image = Nothing
                ' When the image column is empty, mbytDigitalSignature stays Nothing and lnkOk
                ' skips saving a signature.
                If Not Nz(drow.Item("UserImage"), Nothing) Is Nothing Then
                    mbytDigitalSignature = CType(drow("UserImage"), Byte())
                    lngFileSize = UBound(mbytDigitalSignature)
                    ' An undecodable image only triggers a warning, so the rest of loading
                    ' continues. The bytes stay in mbytDigitalSignature and are saved again on OK.
                    Try
                        objStream = New MemoryStream(mbytDigitalSignature, 0, lngFileSize)
                        picDigitalSignature.Image = Image.FromStream(objStream)
                    Catch
                        MsgBox("Warning: Digital signature cannot be displayed.  The image may be corrupt or of an unsupported image type.", _
                                MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                    End Try
                End If
                drow = Nothing
            End If

            ' Cleared only once every control is filled, so no handler fired during loading counts
            ' as a user edit.
            Populating = False
        Catch exExcept As Exception
            ShowErrorMsg(exExcept, False)
        Finally
            ' The Finally block disposes the tables and then calls UpdateUI, whether loading
            ' succeeded or not.
            If Not dtbUserPrefs Is Nothing Then dtbUserPrefs.Dispose()
            oUser = Nothing
            rowEquipments = Nothing
            selectedRows = Nothing
            objStream = Nothing
            If Not dtbAllContacts Is Nothing Then dtbAllContacts.Dispose()
            drowContact = Nothing
            lblLabel = Nothing
            If Not objStream Is Nothing Then
                objStream.Close()
                objStream.Dispose()
            End If
            UpdateUI()
        End Try
    End Sub

    Private Sub txtTFConnector_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtTFConnector.KeyUp
        ' Delete or Backspace empties the whole field. The connector is therefore either a
        ' complete value or blank, never partly edited text.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            txtTFConnector.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the connector search modally, owned by the main MDI window, with this form as
    ''' ReturnForm. The search form is disposed once it closes.
    ''' </summary>
    Private Sub lnkTFConnector_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTFConnector.LinkClicked
        Dim objTFConnectorSearch As frmTFConnectorSearch

        Try
            objTFConnectorSearch = New frmTFConnectorSearch
            objTFConnectorSearch.ReturnForm = Me
            objTFConnectorSearch.ShowDialog(basMain.pfrmMDIMain)
        Catch exExcept As Exception
            ShowErrorMsg(exExcept, False)
        Finally
            If Not objTFConnectorSearch Is Nothing Then objTFConnectorSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input, saves the main preferences, saves one row per load type block, saves
    ''' the signature, then calls GetUserPreferences and closes with OK. Any exception, validation
    ''' included, shows a message and leaves the dialog open, because DialogResult stays unset.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            Dim oUser As IUsers
            Dim intTempLoadTypeID As Integer
            Dim intTempEquipmentID As Integer
            Dim strTempSystemOfMeasurment As String
            Dim bWebOrderNotification As Boolean
            Dim bWebQuoteNotification As Boolean
            Dim bUseWizardLoads As Boolean
            Dim intBillAsContactID As Integer
            Dim intChargeInvoiceGLCodeID As Integer
            Dim intCostInvoiceGLCodeID As Integer

            ' Validation failures are thrown so the Catch below displays them. Nothing has been
            ' saved at this point.
            If cboSystemOfMeasurement.Text = "" Then Throw New Exception("A default system of measurement is required.")
            strTempSystemOfMeasurment = cboSystemOfMeasurement.Text

            ' Comparing with "Yes" is case-insensitive under Option Compare Text.
            bUseWizardLoads = (cboUseWizardForNewLoads.Text = "Yes")
            bWebOrderNotification = (cboSendWebOrderCreatedNotification.Text = "Yes")
            bWebQuoteNotification = (cboSendWebQuoteRequestNotification.Text = "Yes")

            ' ID 0 is the blank first item added in InitializeForm.
            If DirectCast(cboLoadType.SelectedItem, ComboItem).ID = 0 Then Throw New Exception("A default load type is required.")
            intTempLoadTypeID = DirectCast(cboLoadType.SelectedItem, ComboItem).ID

            If DirectCast(cboEquipmentType.SelectedItem, ComboItem).ID = 0 Then Throw New Exception("A default equipment type is required.")
            intTempEquipmentID = DirectCast(cboEquipmentType.SelectedItem, ComboItem).ID

            oUser = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin")), IUsers)
            ' The default bill-to contact is saved from mintDefaultBillToContactID, so text typed
            ' without a successful Leave lookup is not saved.
            oUser.SaveUserPreferences(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.SubscriberLoginID, _
                CStr(tfcouDefaultCountry.Value), txtTFConnector.Text, intTempLoadTypeID, intTempEquipmentID, strTempSystemOfMeasurment, Trim(txtInternetTruckstopAccountNumber.Text), mintDefaultBillToContactID, bUseWizardLoads, bWebOrderNotification, bWebQuoteNotification, txtGetLoadedUserName.Text, txtGetLoadedEmailAddress.Text, txtDATAccountNumber.Text, txtDATPassword.Text, txtDATUserName.Text, txtDATSubAccountNumber.Text, txtDATPhoneNumber.Text, chkUseDigitalSignature.Checked, txt104UserName.Text, txt104Password.Text)

            'Save user preferences for each load type
            For Each ctlControl As Control In panLoadTypePreferences.Controls
                ' Only the header labels contain "lblLoadType" in their names. Caption labels have
                ' empty names and combo names start with "cbo".
                If ctlControl.Name.IndexOf("lblLoadType") >= 0 Then
                    intTempLoadTypeID = Convert.ToInt32(ctlControl.Tag)
                    ' Each ID resets to 0, so a combo that cannot be found is saved as 0.
                    intBillAsContactID = 0
                    intChargeInvoiceGLCodeID = 0
                    intCostInvoiceGLCodeID = 0
                    ' Each of the three searches scans the whole panel, which holds 7 controls per
                    ' load type. With 4 load types, that is up to 28 controls per search. The name
                    ' test is case-insensitive under Option Compare Text.
                    For Each ctlControl2 As Control In panLoadTypePreferences.Controls
                        If ctlControl2.Name = "cboBillAsContactID_" & intTempLoadTypeID Then
                            intBillAsContactID = DirectCast(CType(ctlControl2, ComboBox).SelectedItem, ComboItem).ID
                            Exit For
                        End If
                    Next
                    For Each ctlControl2 As Control In panLoadTypePreferences.Controls
                        If ctlControl2.Name = "cboDefaultChargeInvoiceGLCodeID_" & intTempLoadTypeID Then
                            intChargeInvoiceGLCodeID = DirectCast(CType(ctlControl2, ComboBox).SelectedItem, ComboItem).ID
                            Exit For
                        End If
                    Next
                    For Each ctlControl2 As Control In panLoadTypePreferences.Controls
                        If ctlControl2.Name = "cboDefaultCostInvoiceGLCodeID_" & intTempLoadTypeID Then
                            intCostInvoiceGLCodeID = DirectCast(CType(ctlControl2, ComboBox).SelectedItem, ComboItem).ID
                            Exit For
                        End If
                    Next
                    ' One save call is made per load type, whether or not any of its combos
                    ' changed.
                    oUser.SaveUserLoadTypePreference(pRequestSettings, pobjUser.SubscriberLoginID, intTempLoadTypeID, intBillAsContactID, _
                            intChargeInvoiceGLCodeID, intCostInvoiceGLCodeID)
                End If
            Next

            'save digital signature
            If Not (mbytDigitalSignature Is Nothing) Then
                ' mintDigitalSignatureImageID is 0 when no stored signature row was found during
                ' loading.
                oUser.SaveUserImage(pRequestSettings, pobjUser.SubscriberLoginID, mintDigitalSignatureImageID, "Digital Signature", mbytDigitalSignature)
            End If

            ' Reached only if every save above succeeded. A throw skips this call, the Modified
            ' reset and the OK result.
            GetUserPreferences()
            Modified = False
            ' Setting DialogResult on a modal form closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch exExcept As Exception
            ShowErrorMsg(exExcept, False)
        End Try
    End Sub

    ''' <summary>
    ''' Called at the end of InitializeForm and after each search dialog closes. It adds nothing to
    ''' the base behaviour.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' The setter selects the combo item whose ID matches and records that ID. When nothing
    ''' matches, it falls back to item 0. With no items at all, nothing changes.
    ''' </summary>
    Public Property LoadTypeID() As Integer
        Get
            LoadTypeID = mintLoadTypeID
        End Get
        Set(ByVal Value As Integer)
            Dim cmbSelectedItem As ComboItem
            Dim bPopulating As Boolean
            Dim bControlFound As Boolean

            Try
                bPopulating = Populating
                ' Populating is forced True so that selecting the item does not re-enter through
                ' cboLoadType_SelectedIndexChanged. The old value is restored afterwards, so calls
                ' made during InitializeForm leave Populating True.
                Populating = True

                ' The loop treats every item as a ComboItem, which holds for all items added in
                ' InitializeForm.
                For Each cmbSelectedItem In cboLoadType.Items
                    If cmbSelectedItem.ID = Value Then
                        cboLoadType.SelectedItem = cmbSelectedItem
                        bControlFound = True
                        Exit For
                    End If
                Next cmbSelectedItem

                If bControlFound Then
                    mintLoadTypeID = Value
                Else
                    ' Example: a Value of 9 that is not in the list selects index 0 and stores
                    ' that item's ID, 0 for the blank entry.
                    If cboLoadType.Items.Count > 0 Then
                        cboLoadType.SelectedIndex = 0
                        mintLoadTypeID = CType(cboLoadType.Items(0), ComboItem).ID
                    End If
                End If
            Catch exExcept As Exception
                ShowErrorMsg(exExcept, False)
            Finally
                cmbSelectedItem = Nothing
                Populating = bPopulating
            End Try
        End Set
    End Property

    ''' <summary>
    ''' When the user picks an item, the setter runs only if the ID differs from mintLoadTypeID. The
    ''' setter's own selection change is ignored because it sets Populating.
    ''' </summary>
    Private Sub cboLoadType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboLoadType.SelectedIndexChanged
        If Not Populating Then
            With cboLoadType
                If DirectCast(.SelectedItem, ComboItem).ID <> mintLoadTypeID Then LoadTypeID = CType(.Items(.SelectedIndex), ComboItem).ID
            End With
        End If
    End Sub

    ''' <summary>
    ''' Works exactly like LoadTypeID, against cboEquipmentType and mintEquipmentTypeID.
    ''' </summary>
    Public Property EquipmentTypeID() As Integer
        Get
            EquipmentTypeID = mintEquipmentTypeID
        End Get
        Set(ByVal Value As Integer)
            Dim cmbSelectedItem As ComboItem
            Dim bPopulating As Boolean
            Dim bControlFound As Boolean

            Try
                bPopulating = Populating
                Populating = True

                For Each cmbSelectedItem In cboEquipmentType.Items
                    If cmbSelectedItem.ID = Value Then
                        cboEquipmentType.SelectedItem = cmbSelectedItem
                        bControlFound = True
                        Exit For
                    End If
                Next cmbSelectedItem

                If bControlFound Then
                    mintEquipmentTypeID = Value
                Else
                    If cboEquipmentType.Items.Count > 0 Then
                        cboEquipmentType.SelectedIndex = 0
                        mintEquipmentTypeID = CType(cboEquipmentType.Items(0), ComboItem).ID
                    End If
                End If
            Catch exExcept As Exception
                ShowErrorMsg(exExcept, False)
            Finally
                cmbSelectedItem = Nothing
                Populating = bPopulating
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Works like cboLoadType_SelectedIndexChanged, keeping mintEquipmentTypeID in step with a
    ''' selection made by the user.
    ''' </summary>
    Private Sub cboEquipmentType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboEquipmentType.SelectedIndexChanged
        If Not Populating Then
            With cboEquipmentType
                If DirectCast(.SelectedItem, ComboItem).ID <> mintEquipmentTypeID _
                        Then EquipmentTypeID = CType(.Items(.SelectedIndex), ComboItem).ID
            End With
        End If
    End Sub

    Private Sub txtDefaultBillToContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDefaultBillToContactCode.Enter
        ' Clearing the flag on entry means Leave only looks up a code that was typed during this
        ' visit.
        mbDefaultBillToContactCodeModified = False
    End Sub

    Private Sub txtDefaultBillToContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDefaultBillToContactCode.TextChanged
        ' Text written by ContactID or by the Leave handler happens with Populating True, so it
        ' does not count as typing.
        If Not Populating Then mbDefaultBillToContactCodeModified = True
    End Sub

    ''' <summary>
    ''' Resolves a typed contact code when the user leaves the box. A blank box clears the contact,
    ''' a known code sets the ID and code, and an unknown code restores the last accepted code.
    ''' </summary>
    Private Sub txtDefaultBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtDefaultBillToContactCode.Leave
        Dim dtbContacts As DataTable
        Dim bPopulating As Boolean
        ' Holds CStr(False) or CStr(True), which CBool in the Finally block turns back into a
        ' Boolean.
        Dim bRevert As String

        Try
            bRevert = CStr(False)

            ' Unchanged text skips the service call.
            If Not mbDefaultBillToContactCodeModified Then Exit Sub

            bPopulating = Populating

            ' A blank entry goes through ContactID = 0, which clears the ID, the code and the text
            ' without a lookup.
            If Trim(txtDefaultBillToContactCode.Text) = "" Then
                'blank entered into control
                ContactID = 0
            Else
                ' Looks the contact up by code using SearchContextSubscriberID, unlike the
                ' ContactID setter, which looks up by ID using SubscriberID. Only the first row
                ' returned is used.
                dtbContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtDefaultBillToContactCode.Text)).Tables(0)
                If dtbContacts.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")
                ' Populating is set before the text box is rewritten so that TextChanged does not
                ' set the flag again. Modify is called directly because this is a real user edit.
                Populating = True
                Modify()
                mintDefaultBillToContactID = Nz(dtbContacts.Rows(0).Item("ContactID"), 0)
                mstrDefaultBillToContactCode = Nz(dtbContacts.Rows(0).Item("ContactCode"))
                txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
            End If
        Catch exExcept As Exception
            bRevert = CStr(True)
            ShowErrorMsg(exExcept, False)
        Finally
            ' Example: the last accepted code is "C100" and the user types "C999", which is not
            ' found. The box shows "C100" again, focus returns to it, and the stored ID is
            ' unchanged.
            If CBool(bRevert) Then
                txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
                txtDefaultBillToContactCode.Focus()
            End If
            ' Cleared on every path, so leaving the box again does not repeat the lookup.
            mbDefaultBillToContactCodeModified = False
            Populating = bPopulating
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search modally, limited by ContactType "BillTo" and with this form as
    ''' ReturnForm. The search form is disposed once it closes.
    ''' </summary>
    Private Sub lnkGetDefaultBillToContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnkGetDefaultBillToContact.LinkClicked
        Dim objContactSearch As frmContactSearch

        Try
            objContactSearch = New frmContactSearch
            objContactSearch.ContactType = "BillTo"
            objContactSearch.ReturnForm = Me
            objContactSearch.ShowDialog(basMain.pfrmMDIMain)
        Catch exExcept As Exception
            ShowErrorMsg(exExcept, False)
        Finally
            If Not objContactSearch Is Nothing Then objContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file. It loads the file's bytes into mbytDigitalSignature for
    ''' lnkOk to save and shows the image in picDigitalSignature.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim dlgFileOpen As OpenFileDialog = New OpenFileDialog
        Dim fsImage As System.IO.FileStream = Nothing
        Dim imgSignature As Image = Nothing
        Dim memStream As System.IO.MemoryStream = Nothing

        Try

            'show open file dialog
            If dlgFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Modify()
            Else
                ' Cancelling the file dialog exits here. The Finally block still runs its cleanup.
                Exit Sub
            End If
            'get image file
            fsImage = New System.IO.FileStream(dlgFileOpen.FileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            Dim bytImage(fsImage.Length) As System.Byte
            fsImage.Read(bytImage, 0, fsImage.Length)

            mbytDigitalSignature = bytImage
            memStream = New System.IO.MemoryStream(mbytDigitalSignature, 0, fsImage.Length)
            imgSignature = Image.FromStream(memStream)

            'display image
            picDigitalSignature.Image = New Bitmap(imgSignature)

            'housecleaning
            memStream.Close()
            fsImage.Close()

        Catch exExcept As Exception
            ShowErrorMsg(exExcept, False)
        Finally
            ' The streams are closed again here so they are released even when an exception
            ' skipped the closes in the Try.
            If Not fsImage Is Nothing Then
                fsImage.Close()
                fsImage.Dispose()
            End If
            If Not memStream Is Nothing Then
                memStream.Close()
                memStream.Dispose()
            End If
            dlgFileOpen = Nothing
            imgSignature = Nothing
        End Try
    End Sub


End Class
