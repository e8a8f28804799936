' Edits one equipment record in a Windows Forms window, loading it from the remote IEquipment
' service when EquipmentID is assigned and saving it back in SaveEquipment. Two cascading category
' combos decide which attribute controls GetEquipmentAttributes builds at run time in
' panAttributes, and mcolAttributes caches their values by attribute name so entered values
' survive a category switch. The Populating flag stops the change handlers from reacting while
' code fills controls, and Modified together with mintEquipmentID drives UpdateUI. The event links
' open modal dialogs with ReturnForm set to this form, save an equipment event from the stored
' event fields, and then reload the record by assigning EquipmentID again.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmEquipment
    ''' <summary>
    ''' Zero means a new, unsaved record; SaveEquipment sends it as the record key, and UpdateUI and
    ''' the event links use it to tell saved from new.
    ''' </summary>
    Private mintEquipmentID As Integer
    ''' <summary>
    ''' Sent with the main record on save; only the LinkedEquipmentID setter and the zero-ID reset
    ''' change it.
    ''' </summary>
    Private mintLinkedEquipmentID As Integer
    ''' <summary>
    ''' Contact of the record's current location, as loaded; it only pre-fills the change-location
    ''' dialog and is separate from mintLocationContactID, which holds the contact for the event
    ''' being saved.
    ''' </summary>
    Private mintCurrentLocationContactID As Integer
    ''' <summary>
    ''' VB Collection keyed by attribute name, so keys match without regard to case; holds either
    ''' the raw row value (after a refresh) or the string a control produced (after an edit).
    ''' </summary>
    Private mcolAttributes As New Collection
    ''' <summary>
    ''' Comes from the record or from the user's default for a new one; GetEquipmentAttributes reads
    ''' it to choose unit suffixes, and SaveEquipment sends it.
    ''' </summary>
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' The event fields here and below are written only by SetEventInfo, SetLocationEventInfo and
    ''' InitializeForm, and are read when an event is saved.
    ''' </summary>
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String
    Private mintLocationContactID As Integer
    Private mstrLocationDescription As String
    Private mstrLocationCity As String
    Private mstrLocationState As String
    Private mstrLocationZip As String
    Private mstrLocationCountry As String
    ''' <summary>
    ''' Written by the DriverID setter and the zero-ID reset; sent on save.
    ''' </summary>
    Private mintDefaultDriverID As Integer
    ''' <summary>
    ''' Set on the first activation only, so focus is forced into the equipment number just once per
    ''' form.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' True only while the linked-equipment search dialog is open; during that time the EquipmentID
    ''' setter passes the value to LinkedEquipmentID instead of loading a record.
    ''' </summary>
    Private mbLinkedEquipmentActivated As Boolean
    ''' <summary>
    ''' Loaded from the record; StatusChange_LinkClicked uses it to decide whether to ask for
    ''' confirmation.
    ''' </summary>
    Private mintCurrentEquipmentStatusID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because InitializeForm fills cboEquipmentCategory1 and
        ' calls UpdateUI, which reads designer controls.
        InitializeForm()
    End Sub

#Region " Policy Manager "
    Public ReadOnly Property PolicyName() As String
        Get
            Return "Equipment"
        End Get
    End Property
#End Region

#Region " Equipment Properties "
    ' EquipmentID is the primary means of working with equipment.
    ' Set to zero to clear form and start a new record.
    Public Property EquipmentID() As Integer
        Get
            Return mintEquipmentID
        End Get
        Set(ByVal Value As Integer)
            ' Four paths: redirect to the linked-equipment setter, reject a record already open in
            ' another window, clear for a new record when Value is zero, or fetch the row and fill
            ' every control; the Finally block runs on each path, including Exit Property.
            Dim dtrEquipment As DataRow
            Dim dtbEquipment As DataTable
            Dim intIndex As Integer
            Dim frm As Form

            Try
                ' Exit Property still runs the Finally block, which sets Modified to False; this
                ' is why the linked-equipment link handler calls Modify afterwards.
                If mbLinkedEquipmentActivated Then
                    LinkedEquipmentID = Value
                    Exit Property
                End If

                ' If new equipment, always allow into this function.
                If (Value <> 0 And Value <> mintEquipmentID) Then
                    ' Make sure that I'm not about to open an equipment record that is already open.
                    For Each frm In basFormUtilities.Forms
                        ' This form never matches itself here, because its own EquipmentID is
                        ' mintEquipmentID and the If above already requires Value to differ from
                        ' it.
                        If frm.Name = "frmEquipment" Then
                            If CType(frm, frmEquipment).EquipmentID = Value Then
                                ' The duplicate window is disposed before the throw, and the Catch
                                ' then resets mintEquipmentID and shows the message, so the record
                                ' stays open only in the earlier window.
                                Me.Dispose()
                                Throw New Exception("This equipment record is already open.")
                            End If
                        End If
                    Next frm
                End If

                ' Zero starts a new record: the controls are cleared and the user's defaults
                ' applied, and passing False keeps the current contents of mcolAttributes rather
                ' than reloading them from the server.
                If Value = 0 Then
                    ' Clear controls because we're adding a new record.
                    ClearFields(Me)
                    mintEquipmentID = 0
                    mintDefaultDriverID = 0
                    mintLinkedEquipmentID = 0
                    mstrSystemOfMeasurement = basMain.pobjUser.DefaultSystemOfMeasurement
                    txtLocationCountry.Text = basMain.pobjUser.DefaultCountry
                    GetEquipmentAttributes(False)
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' While Populating is True the category combo handlers do nothing, so this
                    ' code sets the combo selections and loads category levels and attributes
                    ' itself, in the order it needs.
                    Populating = True

                    dtbEquipment = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipment(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value).Tables(0)
                    ' An empty result raises an error; the Catch then resets the form to a
                    ' new-record ID of zero.
                    If dtbEquipment.Rows.Count = 0 Then
                        Throw New Exception("Equipment record not found.")
                    End If
                    dtrEquipment = dtbEquipment.Rows(0)

                    mintEquipmentID = Value

                    mintCurrentEquipmentStatusID = CInt(basMain.Nz(dtrEquipment("EquipmentStatusID"), 0))
                    txtEquipmentStatus.Text = basMain.Nz(dtrEquipment("EquipmentStatusDescription"))
                    ' Linear match of each ComboItem.ID against the stored category; if no item
                    ' matches, the combo keeps the selection it already had.
                    With cboEquipmentCategory1
                        For intIndex = 0 To .Items.Count - 1
                            If CType(cboEquipmentCategory1.Items(intIndex), basStringUtils.ComboItem).ID = basMain.Nz(dtrEquipment("EquipmentCategoryID1"), 0) Then
                                .SelectedIndex = intIndex
                                Exit For
                            End If
                        Next intIndex
                    End With
                    ' The level-2 list depends on the level-1 selection just made, so it has to be
                    ' reloaded here before the stored sub-category can be matched in it.
                    GetEquipmentCategories(2)
                    With cboEquipmentCategory2
                        For intIndex = 0 To .Items.Count - 1
                            If CType(cboEquipmentCategory2.Items(intIndex), basStringUtils.ComboItem).ID = basMain.Nz(dtrEquipment("EquipmentCategoryID2"), 0) Then
                                .SelectedIndex = intIndex
                                Exit For
                            End If
                        Next intIndex
                    End With

                    ' Must be set before GetEquipmentAttributes runs below, because the attribute
                    ' labels take their unit suffix from it.
                    mstrSystemOfMeasurement = basMain.Nz(dtrEquipment("SystemOfMeasurement"))
                    txtEquipmentNumber.Text = basMain.Nz(dtrEquipment("EquipmentNumber"))
                    txtEquipmentDescription.Text = basMain.Nz(dtrEquipment("EquipmentDescription"))
                    txtEquipmentMake.Text = basMain.Nz(dtrEquipment("EquipmentMake"))
                    txtEquipmentModel.Text = basMain.Nz(dtrEquipment("EquipmentModel"))
                    tfdecEquipmentYear.Value = basMain.Nz(dtrEquipment("EquipmentYear"))
                    txtVIN.Text = basMain.Nz(dtrEquipment("VIN"))
                    txtAvailableCapacityDescription.Text = basMain.Nz(dtrEquipment("AvailableCapacityDescription"))
                    txtComments.Text = basMain.Nz(dtrEquipment("Comments"))

                    mintCurrentLocationContactID = CInt(basMain.Nz(dtrEquipment("LocationContactID"), 0))
                    txtLocationContactCode.Text = basMain.Nz(dtrEquipment("LocationContactCode"))
                    Dim dtmTemp As Date = basMain.ConvertIntegerToDate(CInt(basMain.Nz(dtrEquipment("LocationEventDateInt"), 0)))
                    ' A time-only VB date literal stands for midnight on 1/1/0001, the empty Date
                    ' value, so a record without a location event date shows a blank field instead
                    ' of that date.
                    If dtmTemp = #12:00:00 AM# Then
                        txtLocationEventDate.Text = ""
                    Else
                        ' Shows the short date followed by the stored time text, separated by a
                        ' space.
                        txtLocationEventDate.Text = FormatDateTime(dtmTemp, DateFormat.ShortDate) & " " & basMain.Nz(dtrEquipment("LocationEventDateTime"))
                    End If
                    txtLocationCity.Text = basMain.Nz(dtrEquipment("LocationCity"))
                    txtLocationState.Text = basMain.Nz(dtrEquipment("LocationState"))
                    txtLocationZip.Text = basMain.Nz(dtrEquipment("LocationZip"))
                    txtLocationCountry.Text = basMain.Nz(dtrEquipment("LocationCountry"))
                    txtLocationDescription.Text = basMain.Nz(dtrEquipment("LocationDescription"))

                    txtLicensePlateNumber.Text = basMain.Nz(dtrEquipment("LicensePlateNumber"))
                    txtRegistrationState.Text = basMain.Nz(dtrEquipment("RegistrationState"))

                    ' Assigning through the property also looks up and shows the driver name, and
                    ' it calls UpdateUI.
                    DriverID = CInt(basMain.Nz(dtrEquipment("DefaultDriverID"), 0))

                    ' Zero clears the link; any other value is looked up to build the display
                    ' text.
                    LinkedEquipmentID = CInt(basMain.Nz(dtrEquipment("LinkedEquipmentID"), 0))

                    ' True discards the cached attribute values and refills the cache from this
                    ' record's stored values.
                    GetEquipmentAttributes(True)
                End If

            Catch ex As Exception
                ' Any failure, including a missing record or a duplicate window, leaves the form
                ' with a new-record ID.
                mintEquipmentID = 0
                ShowErrorMsg(ex, False)
            Finally
                ' dtrEquipment & dtbEquipment were just references to an object in memory, so destroy them here.
                Populating = False
                ' The record has just been loaded and matches the server, so the form starts out
                ' unmodified; this also drops any modification flagged while the controls were
                ' being filled.
                Modified = False
                Cursor.Current = Cursors.Default
                frm = Nothing
                dtrEquipment = Nothing
                If Not (dtbEquipment Is Nothing) Then dtbEquipment.Dispose()
                Me.UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Write-only: stores the link and shows a text built by joining the linked record's non-empty
    ''' equipment number, make and model with single spaces; for example, number "T12", an empty
    ''' make and model "X" give "T12 X".
    ''' </summary>
    Public WriteOnly Property LinkedEquipmentID() As Integer
        Set(ByVal value As Integer)
            Dim dtbEquipment As DataTable
            Dim dtrEquipment As DataRow
            Dim strLinkedEquipmentDesc As String

            Try
                ' Zero clears the link without a server call; Exit Property still runs the Finally
                ' block.
                If value = 0 Then
                    mintLinkedEquipmentID = 0
                    txtLinkedEquipmentDesc.Text = ""
                    Exit Property
                End If

                dtbEquipment = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipment(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, value).Tables(0)
                ' The stored link and its text are cleared before the error is raised, so a failed
                ' lookup never leaves the previous link in place.
                If dtbEquipment.Rows.Count = 0 Then
                    mintLinkedEquipmentID = 0
                    txtLinkedEquipmentDesc.Text = ""
                    Throw New Exception("Equipment record not found.")
                End If
                mintLinkedEquipmentID = value

                dtrEquipment = dtbEquipment.Rows(0)
                If basMain.Nz(dtrEquipment("EquipmentNumber")) <> "" Then
                    ' The string starts as Nothing, which VB compares as equal to "", so no
                    ' leading space is added before the first part.
                    If strLinkedEquipmentDesc <> "" Then strLinkedEquipmentDesc &= " "
                    strLinkedEquipmentDesc &= basMain.Nz(dtrEquipment("EquipmentNumber"))
                End If
                If basMain.Nz(dtrEquipment("EquipmentMake")) <> "" Then
                    If strLinkedEquipmentDesc <> "" Then strLinkedEquipmentDesc &= " "
                    strLinkedEquipmentDesc &= basMain.Nz(dtrEquipment("EquipmentMake"))
                End If
                If basMain.Nz(dtrEquipment("EquipmentModel")) <> "" Then
                    If strLinkedEquipmentDesc <> "" Then strLinkedEquipmentDesc &= " "
                    strLinkedEquipmentDesc &= basMain.Nz(dtrEquipment("EquipmentModel"))
                End If

                txtLinkedEquipmentDesc.Text = strLinkedEquipmentDesc

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not (dtbEquipment Is Nothing) Then dtbEquipment.Dispose()
                dtbEquipment = Nothing
                dtrEquipment = Nothing
            End Try
        End Set
    End Property
#End Region

#Region " Equipment, public routines "

    ' Use this routine whenever adding a new equipment record.
    Public Sub NewEquipment()
        ' The caller's Populating value is saved and restored afterwards, because the EquipmentID
        ' setter sets Populating to False in its Finally block.
        Dim bCurrentlyPopulating As Boolean
        Try
            bCurrentlyPopulating = Populating
            Populating = True

            EquipmentID = 0
            ' Marks the blank record as being edited; UpdateUI then sets AddNew, since
            ' mintEquipmentID is zero and Modified is true.
            Modify()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            Populating = bCurrentlyPopulating
        End Try
    End Sub

    ' This routine allows you to set the event date and time values for the
    ' equipment event status change (in-service, out-of-service).
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
        ' Only stores the values; the status link handler passes them to SaveEquipmentEvent after
        ' its dialog returns OK. The location fields are not touched here, so they keep whatever
        ' was stored last.
        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments
    End Sub

    ' This routine allows you to set the event date, time, and location
    ' information of the change location "event" status change.
    Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String, ByVal strLocationDescription As String, ByVal strLocationCity As String, ByVal strLocationState As String, ByVal strLocationZip As String, ByVal strLocationCountry As String, ByVal intContactID As Integer, ByVal intLoadOrderIDs As Integer())
        ' Copies the dialog's values into the event fields that the change-location and drop
        ' handlers send with SaveEquipmentEvent.
        Try
            mstrEventComments = strEventComments
            mintEventDate = intEventDate
            mstrEventTime = strEventTime
            mstrLocationDescription = strLocationDescription
            mstrLocationCity = strLocationCity
            mstrLocationState = strLocationState
            mstrLocationZip = strLocationZip
            mstrLocationCountry = strLocationCountry
            mintLocationContactID = intContactID
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region " Equipment, private routines "
    ' Opens an equipment record by giving the end-user a list of available equipment to choose from.
    Public Sub OpenEquipment()
        ' Unsaved edits need confirmation first; an existing search window is reused if one is
        ' open, otherwise a new one is created, and it is shown modally with ReturnForm set to
        ' this form.
        Dim frmSearch As frmEquipmentSearch

        Try
            If Modified Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Make the search form.
            frmSearch = CType(basFormUtilities.Forms.Find("frmEquipmentSearch"), frmEquipmentSearch)
            ' The search window is found by its name string in the shared form list.
            If frmSearch Is Nothing Then frmSearch = New frmEquipmentSearch
            ' Display the search form to the operator.
            frmSearch.Visible = False
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(basMain.pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ' Save equipment.
    Public Sub SaveEquipment()
        ' Validates the required fields, saves the main record, replaces the attribute values, and
        ' then reloads the saved record through EquipmentID; any failure shows a message and
        ' leaves the form's contents in place.
        Dim objEquipment As BridaLin.IEquipment
        Dim ctlControl As Windows.Forms.Control
        Dim intEquipmentID As Integer
        Dim strValue As String
        Dim bBoundValue As Boolean
        Dim astrTemp() As String

        Try
            ' Validate values that we must have!
            If Trim(txtEquipmentNumber.Text) = "" Then
                ' Checks run in a fixed order and the first failure stops the save, so the user
                ' sees one message at a time.
                Throw New Exception("Please specify equipment number.")
            End If
            If Trim(txtEquipmentDescription.Text) = "" Then
                Throw New Exception("Please specify equipment description.")
            End If
            If cboEquipmentCategory1.SelectedItem Is Nothing Then
                Throw New Exception("Please select equipment category.")
            Else
                ' The blank first item has ID 0, so choosing it counts as having no category.
                If CType(cboEquipmentCategory1.SelectedItem, basStringUtils.ComboItem).ID = 0 Then
                    Throw New Exception("Please select equipment category.")
                End If
            End If
            If Trim(txtEquipmentMake.Text) = "" Then
                Throw New Exception("Please specify equipment make.")
            End If
            If Trim(txtEquipmentModel.Text) = "" Then
                Throw New Exception("Please specify equipment model.")
            End If
            If Trim(txtVIN.Text) = "" Then
                Throw New Exception("Please specify equipment VIN.")
            End If

            ' A sub-category is required when the selected category has sub-categories.
            If cboEquipmentCategory2.Items.Count > 1 Then
                If cboEquipmentCategory2.SelectedItem Is Nothing Then
                    Throw New Exception("Please select equipment sub-category.")
                Else
                    If CType(cboEquipmentCategory2.SelectedItem, basStringUtils.ComboItem).ID = 0 Then
                        Throw New Exception("Please select equipment sub-category.")
                    End If
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            ' Save main equipment record.
            objEquipment = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)
            ' Returns the record's ID; for a new record (mintEquipmentID = 0) this is the newly
            ' created ID, and every later call in this method uses it.
            intEquipmentID = objEquipment.SaveEquipment(basMain.pRequestSettings, mintEquipmentID, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                        mstrSystemOfMeasurement, mintDefaultDriverID, mintLinkedEquipmentID, CType(cboEquipmentCategory1.SelectedItem, basStringUtils.ComboItem).ID, CType(cboEquipmentCategory2.SelectedItem, basStringUtils.ComboItem).ID, _
                        txtEquipmentNumber.Text.Trim, txtEquipmentDescription.Text.Trim, txtEquipmentMake.Text.Trim, txtEquipmentModel.Text.Trim, CInt(tfdecEquipmentYear.Value), txtVIN.Text.Trim, _
                        txtLicensePlateNumber.Text.Trim, txtRegistrationState.Text.Trim, txtAvailableCapacityDescription.Text.Trim, txtComments.Text.Trim, basMain.pobjUser.UserName)
            ' Delete attribute values that were previously set for this equipment but are not being used any longer.
            ' (Happens when user changes the equipment category and/or sub-category.)
            If mintEquipmentID <> 0 Then objEquipment.DeleteEquipmentAttributes(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intEquipmentID, basMain.pobjUser.UserName)
            ' Now save all attributes, current and updated.
            For Each ctlControl In panAttributes.Controls
                ' Only CheckBox, ComboBox and ctlTFDecimal controls carry values; the labels in
                ' the panel leave bBoundValue False and are skipped.
                bBoundValue = False
                If TypeOf ctlControl Is CheckBox Then
                    ' With Option Strict Off the Boolean converts to the string "True" or "False".
                    strValue = CType(ctlControl, CheckBox).Checked
                    bBoundValue = True
                ElseIf TypeOf ctlControl Is ComboBox Then
                    strValue = CType(ctlControl, ComboBox).Text
                    bBoundValue = True
                ElseIf TypeOf ctlControl Is ctlTFDecimal Then
                    strValue = CType(ctlControl, ctlTFDecimal).Value
                    bBoundValue = True
                End If
                If bBoundValue Then
                    ' The Tag is "attributeID\attributeName", so a Tag of "17\Length" sends
                    ' attribute ID 17.
                    astrTemp = Split(ctlControl.Tag, "\")
                    objEquipment.SaveEquipmentAttribute(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intEquipmentID, CInt(astrTemp(0)), strValue, basMain.pobjUser.UserName)
                End If
            Next ctlControl

            ' Update controls for current equipment record.
            Me.EquipmentID = intEquipmentID
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ctlControl = Nothing
            objEquipment = Nothing
            Me.UpdateUI()
        End Try
    End Sub

    ' Clear changes in prep for open, new, etc.
    Public Sub CancelEquipment()
        ' A record that was never saved has nothing to go back to, so cancelling closes the form;
        ' a saved record is reloaded from the server, which discards the edits.
        If mintEquipmentID = 0 Then
            ' We're cancelling a NEW record, so close the form.
            Me.Close()
        Else
            ' We're cancelling an EXISTING record, so revert all changes made by resetting the value.
            Modified = False
            Me.EquipmentID = mintEquipmentID
            Me.UpdateUI()
        End If
    End Sub

    ' Delete equipment using current values.
    Public Sub DeleteEquipment()
        Try
            ' Nothing is deleted unless the user answers Yes.
            If MsgBox("Are you sure you want to delete this equipment record?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor

            With CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)
                ' The form closes only when the server reports success; Modified is cleared first
                ' so the form no longer reports unsaved changes as it closes.
                If .DeleteEquipment(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintEquipmentID, basMain.pobjUser.UserName) Then
                    Modified = False
                    Me.Close()
                End If
            End With
        Catch ex As Exception
            ' CATCH ANY SERVER SIDE ERRORS AND CONVERT TO LOCAL ERROR HANDLING.
            ShowErrorMsg(ex, False)
        Finally
            Me.UpdateUI()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Private, support routines (non-callable as form methods). "
    ' Initialize the form (start a new equipment record)
    Private Sub InitializeForm()
        Dim dtbCustomer As DataTable

        Try
            ' Base initialization runs before the fields are reset and the level-1 categories are
            ' loaded.
            TFInitializeForm()

            ' Assign some global value.
            mintEquipmentID = 0
            mintLinkedEquipmentID = 0
            mintEventDate = 0
            mstrEventTime = ""
            mintLocationContactID = 0
            mstrLocationDescription = ""
            mstrLocationCity = ""
            mstrLocationState = ""
            mstrLocationZip = ""
            mstrLocationCountry = ""
            mstrEventComments = ""

            ' Populate the category list.
            GetEquipmentCategories(1)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (dtbCustomer Is Nothing) Then dtbCustomer.Dispose()
            dtbCustomer = Nothing

            ' The Finally block leaves the new form unmodified and not populating, whether or not
            ' setup succeeded.
            Modified = False
            Populating = False
            Me.UpdateUI()
        End Try
    End Sub

    ' Fill the category combo box of the given level.
    Private Sub GetEquipmentCategories(ByVal intLevel As Integer)
        ' Level 1 loads the categories for parent 0; level 2 loads the children of the level-1
        ' selection. For example, selecting a level-1 category with ID 5 that has two
        ' sub-categories gives a level-2 list of three items: the blank item plus the two.
        Dim dtrEquipmentCategory As DataRow
        Dim dtbEquipmentCategories As DataTable
        Dim cboEquipmentCategoryLevel As ComboBox
        Dim cboParentEquipmentCategoryLevel As ComboBox
        Dim bCurrentlyPopulating As Boolean

        Try
            bCurrentlyPopulating = Populating
            ' The previous Populating value is restored in the Finally block, so a caller that was
            ' already populating stays so.
            Populating = True

            Dim intParentID As Integer = 0
            If intLevel = 1 Then
                cboEquipmentCategoryLevel = cboEquipmentCategory1
                cboParentEquipmentCategoryLevel = Nothing
            ElseIf intLevel = 2 Then
                cboEquipmentCategoryLevel = cboEquipmentCategory2
                cboParentEquipmentCategoryLevel = cboEquipmentCategory1
            End If

            If cboParentEquipmentCategoryLevel IsNot Nothing Then
                If cboParentEquipmentCategoryLevel.SelectedItem IsNot Nothing Then _
                    intParentID = CType(cboParentEquipmentCategoryLevel.SelectedItem, basStringUtils.ComboItem).ID
                ' Without a parent choice the level-2 list is emptied (count 0) and no server call
                ' is made; SaveEquipment and GetEquipmentAttributes both treat that count as
                ' having no sub-category.
                If intParentID = 0 Then
                    cboEquipmentCategoryLevel.Items.Clear()
                    Exit Sub
                End If
            End If

            dtbEquipmentCategories = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentCategories(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intParentID).Tables(0)

            With cboEquipmentCategoryLevel
                .Items.Clear()
                ' The blank item with ID 0 comes first, so "nothing chosen" is always available
                ' and is what the validation checks for.
                .Items.Add(New basStringUtils.ComboItem("", 0))
                For Each dtrEquipmentCategory In dtbEquipmentCategories.Rows
                    .Items.Add(New basStringUtils.ComboItem(basMain.Nz(dtrEquipmentCategory("CategoryName")), CInt(basMain.Nz(dtrEquipmentCategory("EquipmentCategoryID"), 0))))
                Next dtrEquipmentCategory
                ' Selecting the blank item happens while Populating is True, so the combo's
                ' SelectedIndexChanged handler does nothing.
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dtrEquipmentCategory = Nothing
            If Not (dtbEquipmentCategories Is Nothing) Then dtbEquipmentCategories.Dispose()
            dtbEquipmentCategories = Nothing
            cboEquipmentCategoryLevel = Nothing
            cboParentEquipmentCategoryLevel = Nothing
            Populating = bCurrentlyPopulating
        End Try
    End Sub

    ' Get a list of attributes for a particular equipment category.
    Private Sub GetEquipmentAttributes(ByVal bRefreshValues As Boolean)
        ' Rebuilds the attribute controls for the selected category pair. True reloads
        ' mcolAttributes from the record's stored values; False takes each control's value from
        ' mcolAttributes by attribute name and falls back to a default when the name is missing.
        Dim dtbAttributes As DataTable
        Dim dtrAttribute As DataRow
        Dim intEquipmentCategory1 As Integer = 0
        Dim intEquipmentCategory2 As Integer = 0
        Dim ctlAttributeValue As Windows.Forms.Control
        Dim tlbAttributeName As Label
        Dim intAttributeControlBound As Integer
        Dim intAttributeControlWidth As Integer
        Dim astrAttributeValues() As String
        Dim intIndex As Integer
        Dim strValue As String
        Dim strMeasurementAttribute As String
        Dim strVolumeAttribute As String
        Dim strWeightAttribute As String

        Try
            If bRefreshValues Then
                ' If we're loading a new equipment record, then we must remove all members
                ' in the collection so that the next time a value is requested, it will
                ' either get the newly-created member, or it will generate an error that
                ' we'll trap.)
                For intIndex = 1 To mcolAttributes.Count
                    ' Index 1 is removed Count times, because the collection shrinks and
                    ' re-indexes after each removal; Count is read once, when the loop starts.
                    mcolAttributes.Remove(1)
                Next intIndex
            End If

            ' How many lines required?
            If cboEquipmentCategory1.SelectedItem IsNot Nothing Then _
                intEquipmentCategory1 = CType(cboEquipmentCategory1.SelectedItem, basStringUtils.ComboItem).ID
            If cboEquipmentCategory2.SelectedItem IsNot Nothing Then _
                intEquipmentCategory2 = CType(cboEquipmentCategory2.SelectedItem, basStringUtils.ComboItem).ID

            ' Get the attributes.
            '
            '***************************************************************************************
            ' Note:  It is possible that both category1 and category2 is empty. 
            '        In this case, here is to avoid them calling this procedure 
            '        when they make the selection.
            '***************************************************************************************
            If intEquipmentCategory1 = 0 Then
                panAttributes.Controls.Clear()
                Exit Sub
            End If

            ' When sub-categories exist but none is chosen the panel is left empty, matching the
            ' sub-category rule in SaveEquipment.
            If intEquipmentCategory2 = 0 Then
                If cboEquipmentCategory2.Items.Count > 1 Then
                    panAttributes.Controls.Clear()
                    Exit Sub
                End If
            End If

            ' mintEquipmentID is passed so that each returned row can carry this record's stored
            ' value in its Value column.
            dtbAttributes = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentAttributes(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintEquipmentID, intEquipmentCategory1, intEquipmentCategory2).Tables(0)

            ' Put each attribute on the screen.
            ' Configure each attribute type and function based on the field type.
            intAttributeControlBound = 8
            intAttributeControlWidth = 0
            panAttributes.Controls.Clear()
            For Each dtrAttribute In dtbAttributes.Rows
                ' Option Compare Text makes these type names, and the unit checks below, match
                ' without regard to case.
                Select Case Nz(dtrAttribute("AttributeType"))

                    Case "Boolean"
                        ctlAttributeValue = New CheckBox
                        ctlAttributeValue.Height = 19
                        If bRefreshValues Then
                            ' On refresh the cache stores the raw row value; otherwise a name
                            ' missing from the cache makes Collection.Item throw, and the catch
                            ' falls back to unchecked.
                            strValue = CStr(Nz(dtrAttribute("Value"), False))
                            mcolAttributes.Add(Nz(dtrAttribute("Value")), Nz(dtrAttribute("AttributeName")))
                        Else
                            Try
                                strValue = CStr(mcolAttributes.Item(Nz(dtrAttribute("AttributeName"))))
                            Catch ex As Exception
                                strValue = "False"
                            End Try
                        End If
                        CType(ctlAttributeValue, CheckBox).Checked = CBool(strValue)
                        ' The handler is attached only after the initial value is set, so building
                        ' the control does not count as a user edit.
                        AddHandler CType(ctlAttributeValue, CheckBox).CheckedChanged, AddressOf AttributeValueChanged

                    Case "List"
                        ctlAttributeValue = New ComboBox
                        CType(ctlAttributeValue, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                        ' The value list is comma-separated, for example "Steel,Aluminum" gives
                        ' the items "", "Steel", "Aluminum"; the leading blank item lets the user
                        ' leave the value unset.
                        astrAttributeValues = Split(Nz(dtrAttribute("AttributeValues")), ",")
                        CType(ctlAttributeValue, ComboBox).Items.Add("")
                        For intIndex = 0 To astrAttributeValues.GetUpperBound(0)
                            CType(ctlAttributeValue, ComboBox).Items.Add(astrAttributeValues(intIndex))
                        Next intIndex
                        ctlAttributeValue.Height = 19
                        If bRefreshValues Then
                            strValue = Nz(dtrAttribute("Value"))
                            mcolAttributes.Add(Nz(dtrAttribute("Value")), Nz(dtrAttribute("AttributeName")))
                        Else
                            Try
                                strValue = CStr(mcolAttributes.Item(Nz(dtrAttribute("AttributeName"))))
                            Catch ex As Exception
                                strValue = ""
                            End Try
                        End If

                        ' On a drop-down list, setting Text selects the item whose text matches.
                        CType(ctlAttributeValue, ComboBox).Text = strValue
                        AddHandler CType(ctlAttributeValue, ComboBox).SelectedIndexChanged, AddressOf Me.AttributeValueChanged

                    Case "Number"
                        ctlAttributeValue = New ctlTFDecimal
                        CType(ctlAttributeValue, ctlTFDecimal).AutoSize = False
                        ctlAttributeValue.Height = 19
                        CType(ctlAttributeValue, ctlTFDecimal).ClearOnZero = True
                        If bRefreshValues Then
                            strValue = CStr(Nz(dtrAttribute("Value"), 0))
                            mcolAttributes.Add(Nz(dtrAttribute("Value"), 0), Nz(dtrAttribute("AttributeName")))
                        Else
                            Try
                                strValue = CStr(mcolAttributes.Item(Nz(dtrAttribute("AttributeName"))))
                            Catch ex As Exception
                                strValue = "0"
                            End Try
                        End If
                        ' A number missing from the cache falls back to "0".
                        CType(ctlAttributeValue, ctlTFDecimal).Value = CDec(strValue)
                        AddHandler CType(ctlAttributeValue, ctlTFDecimal).TextChanged, AddressOf AttributeValueChanged

                    Case Else
                        ' An unknown type stops the build: the rows already added stay in the
                        ' panel and the Catch shows the message.
                        Throw New Exception("Attribute type '" & Nz(dtrAttribute("AttributeType")) & "' is not supported.")

                End Select
                tlbAttributeName = New Label
                tlbAttributeName.AutoSize = True
                tlbAttributeName.Text = Nz(dtrAttribute("AttributeName"))

                ' For Length, Width, Height, Diameter, Max Cube, Max Weight, append the unit of measurement type to the label
                If mstrSystemOfMeasurement = "Metric" Then
                    strMeasurementAttribute = " (m)"
                    strVolumeAttribute = " (m³)"
                    strWeightAttribute = " (kg)"
                Else
                    strMeasurementAttribute = " (ft)"
                    strVolumeAttribute = " (ft³)"
                    strWeightAttribute = " (lbs)"
                End If
                If UCase(tlbAttributeName.Text) = "LENGTH" _
                        Or UCase(tlbAttributeName.Text) = "WIDTH" _
                        Or UCase(tlbAttributeName.Text) = "HEIGHT" _
                        Or UCase(tlbAttributeName.Text) = "DIAMETER" _
                        Then
                    tlbAttributeName.Text &= strMeasurementAttribute
                ElseIf UCase(tlbAttributeName.Text) = "MAX CUBE" Then
                    tlbAttributeName.Text &= strVolumeAttribute
                ElseIf UCase(tlbAttributeName.Text) = "MAX WEIGHT" Then
                    tlbAttributeName.Text &= strWeightAttribute
                End If

                tlbAttributeName.Left = 8
                ' Tracks the widest label so that all value controls can later line up in a single
                ' column.
                If tlbAttributeName.Width > intAttributeControlWidth Then intAttributeControlWidth = tlbAttributeName.Width
                panAttributes.Controls.Add(ctlAttributeValue)
                panAttributes.Controls.Add(tlbAttributeName)
                ' Tag value is refernced within save event so that the field can be identified by the stored procedure.
                ctlAttributeValue.Tag = Nz(dtrAttribute("EquipmentCategoryAttributeID"), 0) & "\" & Nz(dtrAttribute("AttributeName"))
                ctlAttributeValue.Top = intAttributeControlBound
                tlbAttributeName.Top = intAttributeControlBound
                intAttributeControlBound += ctlAttributeValue.Height + 8
            Next dtrAttribute
            ' A count of zero here means the server returned no attribute rows, because each row
            ' adds two controls.
            If panAttributes.Controls.Count = 0 Then
                tlbAttributeName = New Label
                tlbAttributeName.Text = "No additional attributes available."
                tlbAttributeName.Left = 8
                tlbAttributeName.Top = 8
                tlbAttributeName.AutoSize = True
                panAttributes.Controls.Add(tlbAttributeName)
            Else
                For Each ctlAttributeValue In panAttributes.Controls
                    If Not (TypeOf ctlAttributeValue Is Label) Then
                        ' Value controls start 8 pixels to the right of the widest label; for
                        ' example, a widest label of 90 puts them at Left 106.
                        ctlAttributeValue.Left = 8 + intAttributeControlWidth + 8
                    End If
                Next ctlAttributeValue

                ' Add the regular label control in the empty space.
                tlbAttributeName = New Label
                tlbAttributeName.Text = "  "
                tlbAttributeName.Top = intAttributeControlBound
                panAttributes.Controls.Add(tlbAttributeName)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dtrAttribute = Nothing
            If Not (dtbAttributes Is Nothing) Then dtbAttributes.Dispose()
            dtbAttributes = Nothing
            ' This releases the object; therefore, it should be referenced last.
            ctlAttributeValue = Nothing
        End Try
    End Sub

    ' Attributes can be any number of dynamic controls created at run time by the GetEquipmentAttributes routine.
    ' The Tag property is referred to to identify the information to be saved.
    Private Sub AttributeValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Records a user edit of a run-time attribute control in mcolAttributes, keyed by the name
        ' part of its Tag, so that rebuilding the panel after a category change keeps the value.
        Dim astrTemp() As String
        Dim strValue As String

        Try
            ' Changes made by code while Populating is True are not treated as edits.
            If Not Populating Then
                Modify()
                ' sender is typed Object, so reading its tag is late-bound and relies on Option
                ' Strict Off.
                astrTemp = Split(sender.tag, "\")
                If TypeOf sender Is CheckBox Then
                    strValue = CStr(CType(sender, CheckBox).Checked)
                ElseIf TypeOf sender Is ComboBox Then
                    strValue = CType(sender, ComboBox).Text
                ElseIf TypeOf sender Is ctlTFDecimal Then
                    strValue = CStr(CType(sender, ctlTFDecimal).Value)
                Else
                    Throw New Exception("Attribute control '" & TypeName(sender) & "' not supported.")
                End If
                Try
                    ' A Collection entry can't be overwritten in place, so the old entry is
                    ' removed first; the removal throws when no entry exists yet, and that case is
                    ' ignored.
                    mcolAttributes.Remove(astrTemp(1))
                Catch ex2 As Exception
                    ' Don't do anything; just reset the value because it hasn't been set yet.
                End Try
                mcolAttributes.Add(strValue, astrTemp(1))
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ' Update controls based on current values.
    Public Overrides Sub UpdateUI()
        Try
            ' AddNew is true only for a record that has never been saved and already has edits.
            AddNew = mintEquipmentID = 0 And Modified

            With basMain.pfrmMDIMain
                .SetApplicationFunction("File.New", True)           ' Always enabled
                .SetApplicationFunction("File.Open", True)          ' Always enabled
                ' Save and Undo require pending edits, and Save and Delete are disabled for
                ' read-only use; Delete also needs a saved record.
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)         ' Disabled
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintEquipmentID <> 0 And Not IsReadOnly)
            End With

            ' These event actions require a saved record with no pending edits, because each one
            ' ends by reloading the record, which would discard unsaved changes.
            lnkChangeLocation.Enabled = mintEquipmentID <> 0 And Not Modified
            lnkDrop.Enabled = mintEquipmentID <> 0 And Not Modified
            lnkOutOfService.Enabled = mintEquipmentID <> 0 And Not Modified
            lnkAvailable.Enabled = mintEquipmentID <> 0 And Not Modified

            ' Showing the event history reads saved data only, so pending edits don't block it.
            lnkEvents.Enabled = mintEquipmentID <> 0

            MyBase.UpdateUI()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' A new category changes both the sub-category list and the attribute set; passing False keeps
    ''' cached values, so attributes shared by both categories keep what the user entered.
    ''' </summary>
    Private Sub cboEquipmentCategory1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEquipmentCategory1.SelectedIndexChanged
        If Not Populating Then
            ' Reloading the level-2 list selects its blank item under Populating, so the level-2
            ' handler does not start a second rebuild.
            GetEquipmentCategories(2)
            GetEquipmentAttributes(False)
        End If
    End Sub

    Private Sub cboEquipmentCategory2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEquipmentCategory2.SelectedIndexChanged
        If Not Populating Then GetEquipmentAttributes(False)
    End Sub

    Private Sub tabEquipment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabEquipment.Click
        OnResize(New EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the location dialog pre-filled with the current location and contact; on OK, saves a
    ''' LocationUpdate event from the stored event fields and reloads the record so the new location
    ''' shows.
    ''' </summary>
    Private Sub lnkChangeLocation_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeLocation.LinkClicked
        Dim frmEvent As frmLocationEvent

        Try
            frmEvent = New frmLocationEvent(Nothing, "Equipment")
            With frmEvent
                Dim intEventTypeID As Integer = BridaLin.clsTFEnums.EventTypeID.LocationUpdate
                .EventTypeID = intEventTypeID
                .ReturnForm = Me
                .LocationContactID = mintCurrentLocationContactID
                .LocationContactCode = Me.txtLocationContactCode.Text
                .LocationDescription = Me.txtLocationDescription.Text
                .LocationCity = Me.txtLocationCity.Text
                .LocationState = Me.txtLocationState.Text
                .LocationZip = Me.txtLocationZip.Text
                .LocationCountry = Me.txtLocationCountry.Text
                If frmEvent.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    With CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)
                        ' The equipment status argument is 0 here; only the status links pass a
                        ' status ID.
                        .SaveEquipmentEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, Me.mintEquipmentID, intEventTypeID, _
                                mintEventDate, mstrEventTime, 0, 0, mintLocationContactID, mstrLocationDescription, mstrLocationCity, _
                                mstrLocationState, mstrLocationZip, mstrLocationCountry, 0, mstrEventComments, 0, "", basMain.pobjUser.UserName)
                    End With
                    Me.EquipmentID = mintEquipmentID
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so the handler disposes
            ' it here.
            If Not (frmEvent Is Nothing) Then frmEvent.Dispose()
            frmEvent = Nothing
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Like the change-location handler, but records an EquipmentDropped event and pre-fills only
    ''' the location text, not the current contact.
    ''' </summary>
    Private Sub lnkDrop_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDrop.LinkClicked
        Dim frmEvent As frmLocationEvent

        Try
            frmEvent = New frmLocationEvent(Nothing, "Equipment")
            frmEvent.ReturnForm = Me
            With frmEvent
                Dim intEventTypeID As Integer = BridaLin.clsTFEnums.EventTypeID.EquipmentDropped
                .EventTypeID = intEventTypeID
                .LocationDescription = Me.txtLocationDescription.Text
                .LocationCity = Me.txtLocationCity.Text
                .LocationState = Me.txtLocationState.Text
                .LocationZip = Me.txtLocationZip.Text
                .LocationCountry = Me.txtLocationCountry.Text
                If frmEvent.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    With CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)
                        .SaveEquipmentEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, Me.mintEquipmentID, intEventTypeID, _
                                mintEventDate, mstrEventTime, 0, 0, mintLocationContactID, mstrLocationDescription, mstrLocationCity, _
                                mstrLocationState, mstrLocationZip, mstrLocationCountry, 0, mstrEventComments, 0, "", basMain.pobjUser.UserName)
                    End With
                    Me.EquipmentID = mintEquipmentID
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmEvent Is Nothing) Then frmEvent.Dispose()
            frmEvent = Nothing
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkEvents_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEvents.LinkClicked
        Dim fEvent As frmEvents
        Try
            fEvent = New frmEvents
            ' Lists the events stored for this record; nothing is saved, so the record is not
            ' reloaded afterwards.
            fEvent.ShowEvents("Equipment", mintEquipmentID)
            fEvent.ReturnForm = Me
            fEvent.ShowDialog(basMain.pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If fEvent IsNot Nothing Then fEvent.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Serves both status links; the sender decides whether the target status is Available or
    ''' OutOfService.
    ''' </summary>
    Private Sub StatusChange_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAvailable.LinkClicked, lnkOutOfService.LinkClicked
        Dim frmEvent As frmGenericEvent
        Dim intEquipmentStatusID As Integer

        Try
            If sender Is lnkAvailable Then
                intEquipmentStatusID = BridaLin.clsTFEnums.EquipmentStatusID.Available
            ElseIf sender Is lnkOutOfService Then
                intEquipmentStatusID = BridaLin.clsTFEnums.EquipmentStatusID.OutOfService
            Else
                Throw New Exception("Unrecognized event requested.")
            End If

            ' Changing the status of equipment that is dropped, loaded or reserved needs
            ' confirmation, and No is the default button; exiting here still runs the Finally
            ' block, which skips Dispose because no dialog was created.
            If (mintCurrentEquipmentStatusID = BridaLin.clsTFEnums.EquipmentStatusID.Dropped) Or _
                    (mintCurrentEquipmentStatusID = BridaLin.clsTFEnums.EquipmentStatusID.Loaded) Or _
                    (mintCurrentEquipmentStatusID = BridaLin.clsTFEnums.EquipmentStatusID.Reserved) Then
                If MsgBoxResult.No = MsgBox("Equipment's status is currently '" + txtEquipmentStatus.Text + "'. Are you sure you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) Then
                    Exit Sub
                End If
            End If

            frmEvent = New frmGenericEvent("Equipment")
            frmEvent.ReturnForm = Me

            Dim intEventTypeID As Integer = BridaLin.clsTFEnums.EventTypeID.StatusChange
            frmEvent.EventTypeID = intEventTypeID
            If frmEvent.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                With CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)
                    ' The chosen status ID is passed in the argument that the location handlers
                    ' leave at 0.
                    .SaveEquipmentEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, Me.mintEquipmentID, intEventTypeID, _
                            mintEventDate, mstrEventTime, 0, 0, mintLocationContactID, mstrLocationDescription, mstrLocationCity, _
                            mstrLocationState, mstrLocationZip, mstrLocationCountry, 0, mstrEventComments, intEquipmentStatusID, "", basMain.pobjUser.UserName)
                End With
                Me.EquipmentID = mintEquipmentID
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmEvent IsNot Nothing Then frmEvent.Dispose()
            UpdateUI()
        End Try
    End Sub
#End Region

#Region " Default Driver "
    ''' <summary>
    ''' Lets the user pick a default driver through the driver search dialog; the form is marked
    ''' modified only if the driver actually changed.
    ''' </summary>
    Private Sub lnkDefaultDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaultDriver.LinkClicked
        Dim fDriverSearch As frmDriverSearch
        Dim intPreviousDriverID As Integer

        Try
            intPreviousDriverID = mintDefaultDriverID
            fDriverSearch = New frmDriverSearch()
            fDriverSearch.ReturnForm = Me
            fDriverSearch.ShowDialog(Me)
            ' mintDefaultDriverID is private, so any change made while the dialog was open came
            ' through this form's own members.
            If mintDefaultDriverID <> intPreviousDriverID Then
                Me.Modify()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not fDriverSearch Is Nothing Then
                fDriverSearch.Dispose()
            End If
            fDriverSearch = Nothing
            Me.UpdateUI()
        End Try

    End Sub

    Public WriteOnly Property DriverID() As Integer
        Set(ByVal Value As Integer)
            Dim dtbDriver As DataTable
            Try
                ' The ID is stored before the lookup, so it stays set even if the lookup fails.
                mintDefaultDriverID = Value
                dtbDriver = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriver(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintDefaultDriverID).Tables(0)
                ' Only a single matching row fills the name; any other row count leaves the name
                ' blank.
                If dtbDriver.Rows.Count = 1 Then
                    txtDefaultDriverName.Text = dtbDriver.Rows(0)("DriverName")
                Else
                    txtDefaultDriverName.Text = ""
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                dtbDriver = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    Private Sub lnkClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClear.LinkClicked
        ' Zero clears the driver name, and the save then sends 0 as the default driver.
        DriverID = 0
        Me.Modify()
        Me.UpdateUI()
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        ' This EQUIPMENT form is activated via the menu and other functions
        ' called operator-entered events.  This prevents the form from being
        ' called more than once during those events.  This also allows assigning
        ' focus right away rather than relying on after the form load event has occurred.
        If Not mbActivated Then
            mbActivated = True
            txtEquipmentNumber.Focus()
        End If

        ' Make sure that the TFBase class also does whatever is needed.
        ' Since this routine overrides the base routine, it doesn't automatically call base routines.
        MyBase.OnActivated(e)
    End Sub
#End Region

#Region " Linked Equipment "
    Private Sub lnkLinkedEquipment_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLinkedEquipment.LinkClicked
        Dim fEquipmentSearch As frmEquipmentSearch

        Try
            ' While this flag is set, any assignment to this form's EquipmentID sets the linked
            ' equipment instead of loading another record.
            mbLinkedEquipmentActivated = True
            fEquipmentSearch = New frmEquipmentSearch()
            fEquipmentSearch.ReturnForm = Me
            fEquipmentSearch.ShowDialog(Me)

            If fEquipmentSearch.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Needed because the redirected EquipmentID assignment clears Modified in its
                ' Finally block.
                Me.Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (fEquipmentSearch Is Nothing) Then fEquipmentSearch.Dispose()
            Me.UpdateUI()
            ' Cleared last, in Finally, so later EquipmentID assignments load records normally
            ' even if the dialog failed.
            mbLinkedEquipmentActivated = False
        End Try
    End Sub

    Private Sub lnkClearLinkedEquipment_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearLinkedEquipment.LinkClicked
        ' Clears the stored link and its text; the cleared link is sent on the next save.
        LinkedEquipmentID = 0
        Me.Modify()
        Me.UpdateUI()
    End Sub
#End Region

End Class
