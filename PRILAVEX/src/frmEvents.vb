' Lists the events recorded against one object, named by a type string and an integer ID, and lets
' the user filter to notes, add a note or call, open an event's text and delete notes or tracking
' updates. ShowEvents stores the type and ID in fields and then routes to the equipment, driver or
' contact loader, or to a generic ISystemUtilities query for any other type. Each loader resolves
' its service through pobjRemotingHelper, rebuilds the columns and binds the first or named table
' with a key column. The add methods save the date, time and comments held in fields that only
' SetEventInfo fills, so those must be set before a dialog returns OK; each dialog gets this form
' as its ReturnForm. Option Compare Text makes every string comparison here case-insensitive, so
' "contact" selects the same branches as "Contact".
Option Compare Text

Imports System.ComponentModel
Imports BridaLin.clsTFEnums

''' <summary>
''' Leans on members of frmTFBase that are not declared here, such as TFInitializeForm, Modified,
''' HasBeenShown, ResizeFormHeight and UpdateUI.
''' </summary>
Public Class frmEvents
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Chooses the service, the column set and the ID column in every handler. Only ShowEvents sets
    ''' it, so until then it is Nothing, which compares equal to an empty string and falls into each
    ''' Case Else branch.
    ''' </summary>
    Private mstrObjectType As String
    ''' <summary>
    ''' Owning object's ID, passed to every load and save. It stays 0 until ShowEvents runs.
    ''' </summary>
    Private mintObjectID As Integer

    ''' <summary>
    ''' These three are written only by SetEventInfo and read by the add methods. They are never
    ''' reset after a save, so an add that is not preceded by a new SetEventInfo call saves the
    ''' previous values again.
    ''' </summary>
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Only stores the values, with no checks. AddEquipmentNote, AddDriverNote and AddContactEvent
    ''' read them after their dialog returns OK.
    ''' </summary>
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, _
            ByVal strEventComments As String)

        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments

    End Sub

    ''' <summary>
    ''' Runs after InitializeComponent, so the base setup can reach the designer-created controls.
    ''' </summary>
    Private Sub InitializeForm()

        TFInitializeForm()

    End Sub

    ''' <summary>
    ''' Each branch clears the list first, so repeated reloads do not stack duplicate columns. Each
    ''' call gives the data column name, the header text, the width, the alignment and a format name
    ''' ("TFDateInt", "TFDateTime" or empty). The contact set reads ContactEventTypeDescription,
    ''' which is why the delete handler switches its type column for contacts. Callers must run this
    ''' before SetDataTable.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With tflvwResults

            Select Case mstrObjectType

                Case "Driver", "Equipment"

                    .TFClear()
                    .TFAddColumn("EventTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("EventDescription", "Event Description", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("EventDateInt", "Event Date", 80, HorizontalAlignment.Center, _
                            "TFDateInt")
                    .TFAddColumn("EventDateTime", "Event Time", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("Comments", "Note/Comments", 150, HorizontalAlignment.Left, "")
                    .TFAddColumn("LocationDescription", "Location", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("LocationCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("LocationState", "State/Loc", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, _
                            "TFDateTime")

                Case "Contact"

                    .TFClear()
                    .TFAddColumn("ContactEventTypeDescription", "Type", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedDate", "Date", 125, HorizontalAlignment.Center, "TFDateTime")
                    .TFAddColumn("EventDescription", "Event Description", 150, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")

                Case Else

                    .TFClear()
                    .TFAddColumn("EventTypeDescription", "Type", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedDate", "Date", 125, HorizontalAlignment.Center, "TFDateTime")
                    .TFAddColumn("EventDescription", "Event Description", 150, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Entry point for loading. The type and ID are stored before dispatch because the three
    ''' object-specific loaders read the fields and take no parameters. Only the generic branch
    ''' passes strObjectType on to the server.
    ''' </summary>
    Public Sub ShowEvents(ByVal strObjectType As String, ByVal intObjectID As Integer)

        Dim objSystemUtilities As BridaLin.ISystemUtilities
        Dim dt As DataTable

        Try

            mstrObjectType = strObjectType
            ' The call link is shown only for contacts, so the sender check in the add handler
            ' matters only in that case.
            lnkAddCall.Visible = (mstrObjectType = "Contact")
            mintObjectID = intObjectID

            If mstrObjectType = "Equipment" Then

                ShowEquipmentEvents()

            ElseIf mstrObjectType = "Driver" Then

                ShowDriverEvents()

            ElseIf mstrObjectType = "Contact" Then

                ShowContactEvents()

            Else

                ' The interface is resolved from its assembly-qualified type name on every load.
                ' No reference is kept between calls.
                objSystemUtilities = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), _
                        BridaLin.ISystemUtilities)

                ' With notes selected, the overload that takes EventTypeID.Note is used. Otherwise
                ' the overload without a type argument returns all events.
                If optShowNotes.Checked Then

                    dt = objSystemUtilities.GetEvents(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, strObjectType, intObjectID, _
                            CInt(BridaLin.clsTFEnums.EventTypeID.Note)).Tables(0)

                Else

                    dt = objSystemUtilities.GetEvents(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, strObjectType, intObjectID).Tables(0)

                End If

                With tflvwResults

                    SetupColumnHeaders()
                    ' "EventID" is the key column here. The view and delete handlers read the same
                    ' column back from the selected row for objects that are not equipment, driver
                    ' or contact.
                    .SetDataTable(dt, "EventID")

                End With

            End If

        Catch ex As Exception

            ' Errors are reported to the user and not rethrown, so a failed load leaves whatever
            ' the list showed before.
            ShowErrorMsg(ex, False)

        Finally

            objSystemUtilities = Nothing
            ' Runs on success and on failure. dt stays Nothing if the fetch threw before assigning
            ' it.
            If Not dt Is Nothing Then dt.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Passes EventTypeID.Note when filtering to notes and 0 otherwise. The table is looked up by
    ''' the name "EquipmentEvents", not by position, and bound with "EquipmentEventID" as its key.
    ''' </summary>
    Private Sub ShowEquipmentEvents()

        Dim objEquipment As BridaLin.IEquipment
        Dim ds As DataSet

        Try

            objEquipment = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), _
                    BridaLin.IEquipment)

            If optShowNotes.Checked Then

                ds = objEquipment.GetEquipmentEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, mintObjectID, CInt(BridaLin.clsTFEnums.EventTypeID.Note))

            Else

                ds = objEquipment.GetEquipmentEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, mintObjectID, 0)

            End If

            With tflvwResults

                SetupColumnHeaders()
                ' DeleteEquipmentEvent later converts the item's Tag straight to an equipment
                ' event ID, so it depends on this key column.
                .SetDataTable(ds.Tables("EquipmentEvents"), "EquipmentEventID")

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            objEquipment = Nothing
            If Not ds Is Nothing Then ds.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors ShowEquipmentEvents for drivers. It reads the "DriverEvents" table and keys it on
    ''' "DriverEventID", which DeleteDriverEvent later reads back from the item Tag.
    ''' </summary>
    Private Sub ShowDriverEvents()

        Dim objDrivers As BridaLin.IDrivers
        Dim ds As DataSet

        Try

            objDrivers = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), _
                    BridaLin.IDrivers)

            If optShowNotes.Checked Then

                ds = objDrivers.GetDriverEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, mintObjectID, CInt(BridaLin.clsTFEnums.EventTypeID.Note))

            Else

                ds = objDrivers.GetDriverEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, mintObjectID, 0)

            End If

            With tflvwResults

                SetupColumnHeaders()
                .SetDataTable(ds.Tables("DriverEvents"), "DriverEventID")

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not ds Is Nothing Then ds.Dispose()
            objDrivers = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Puts 0 in the fourth argument and the contact ID in the fifth, and also sends the user name.
    ''' ItemActivate instead puts an event ID in the fourth argument with 0 in the fifth, and
    ''' AddContactEvent passes -1 to fetch an empty table.
    ''' </summary>
    Private Sub ShowContactEvents()

        Dim objContacts As BridaLin.IContacts
        Dim ds As DataSet

        Try

            objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                    BridaLin.IContacts)

            If optShowNotes.Checked Then

                ds = objContacts.GetContactEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, 0, mintObjectID, CInt(BridaLin.clsTFEnums.EventTypeID.Note), _
                        pobjUser.UserName)
            Else

                ds = objContacts.GetContactEvents(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, 0, mintObjectID, 0, pobjUser.UserName)

            End If

            With tflvwResults

                SetupColumnHeaders()
                .SetDataTable(ds.Tables("ContactEvents"), "ContactEventID")

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not ds Is Nothing Then ds.Dispose()
            objContacts = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' The base runs first, and any error while laying out is swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            ' Height rule: the list fills the client height minus a 4 px gap, the link height and
            ' a 4 px bottom margin. For example, a client height of 400, a list Top of 40 and a
            ' link height of 16 give 400 - 4 - 16 - 4 - 40 = 336. The links then sit at 40 + 336 +
            ' 4 = 380, which leaves 4 px below them.
            If ResizeFormHeight >= Me.MinimumSize.Height Then

                tflvwResults.Height = Me.ClientRectangle.Height - (4) - (lnkAddNote.Height) - (4) - tflvwResults.Top

                lnkAddNote.Top = tflvwResults.Top + tflvwResults.Height + 4
                lnkClose.Top = lnkAddNote.Top
                lnkAddCall.Top = lnkAddNote.Top

            End If

            ' Width rule: the list keeps equal margins on both sides, and the links are
            ' right-aligned with 8 px gaps. For example, a client width of 600 and a Left of 8
            ' give a width of 584. A 50 px close link then starts at 8 + 584 - 50 = 542, and a 60
            ' px note link at 542 - 8 - 60 = 474.
            If ResizeFormWidth >= Me.MinimumSize.Width Then

                tflvwResults.Width = Me.ClientRectangle.Width - (tflvwResults.Left * 2)

                lnkClose.Left = tflvwResults.Left + tflvwResults.Width - (lnkClose.Width)
                lnkAddNote.Left = lnkClose.Left - (8) - (lnkAddNote.Width)
                lnkAddCall.Left = lnkAddNote.Left - 8 - lnkAddCall.Width

            End If

        Catch

            'Do not display error messages for resizing problems.

        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        'This form will never have unsaved changes so we don't ask the user
        '   if they want to exit when they close the form.
        Modified = False

        ' Runs after Modified is cleared, so the base closing logic sees the form as unchanged.
        MyBase.OnClosing(e)

    End Sub

    ''' <summary>
    ''' Handles both links. The sender tells them apart only for contacts, where the call link
    ''' passes the literal type ID 1 and the note link passes EventTypeID.Note.
    ''' </summary>
    Private Sub lnkAddNote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNote.LinkClicked, lnkAddCall.LinkClicked

        Dim frmEvent As frmEvent

        Try

            Select Case mstrObjectType

                Case "Equipment"

                    AddEquipmentNote()

                Case "Driver"

                    AddDriverNote()

                Case "Contact"

                    If sender Is lnkAddCall Then
                        AddContactEvent(1)
                    Else
                        AddContactEvent(CInt(EventTypeID.Note))
                    End If

                Case Else

                    'Shipment, Brokerage, LTLDispatch, or any other type

                    frmEvent = New frmEvent()
                    ' Other object types are handed to frmEvent with this form as ReturnForm. This
                    ' method makes no save call itself; after OK it only reloads through
                    ' ShowEvents.
                    frmEvent.ReturnForm = Me
                    frmEvent.ObjectType = mstrObjectType
                    frmEvent.EventType = "Note"
                    frmEvent.ObjectID = mintObjectID
                    If frmEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                        ShowEvents(mstrObjectType, mintObjectID)
                    End If

            End Select

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' frmEvent is created only in the Case Else branch, so it is Nothing for the other
            ' types and is skipped here.
            If Not frmEvent Is Nothing Then frmEvent.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Opens the generic event dialog set to Note. On OK it saves the SetEventInfo values and fills
    ''' the remaining arguments with zeros and empty strings.
    ''' </summary>
    Private Sub AddEquipmentNote()

        Dim frmGenericEvent As frmGenericEvent

        Try

            frmGenericEvent = New frmGenericEvent("Equipment")
            frmGenericEvent.ReturnForm = Me
            frmGenericEvent.EventTypeID = (BridaLin.clsTFEnums.EventTypeID.Note)

            If frmGenericEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), _
                        BridaLin.IEquipment)

                    .SaveEquipmentEvent(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, 0, mintObjectID, _
                            CInt(BridaLin.clsTFEnums.EventTypeID.Note), _
                            mintEventDate, mstrEventTime, 0, 0, 0, "", "", "", "", "", 0, mstrEventComments, 0, "", pobjUser.UserName)

                End With

                ' Reloads through ShowEquipmentEvents, which keeps the current filter. If the save
                ' throws, the error is shown and the list is not refreshed.
                ShowEquipmentEvents()

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmGenericEvent Is Nothing Then frmGenericEvent.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as AddEquipmentNote against the driver service. SaveDriverEvent takes a shorter
    ''' argument list, so the comments sit in a different position.
    ''' </summary>
    Private Sub AddDriverNote()

        Dim frmGenericEvent As frmGenericEvent

        Try

            frmGenericEvent = New frmGenericEvent("Driver")
            frmGenericEvent.ReturnForm = Me
            frmGenericEvent.EventTypeID = (BridaLin.clsTFEnums.EventTypeID.Note)

            If frmGenericEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), _
                        BridaLin.IDrivers)

                    .SaveDriverEvent(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, 0, mintObjectID, _
                            CInt(BridaLin.clsTFEnums.EventTypeID.Note), _
                            mintEventDate, mstrEventTime, 0, 0, 0, "", "", "", "", "", mstrEventComments, 0, pobjUser.UserName)

                End With

                ShowDriverEvents()

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmGenericEvent Is Nothing Then frmGenericEvent.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The integer is cast to EventTypeID for the dialog, and the same integer is written to
    ''' ContactEventTypeID in the saved row.
    ''' </summary>
    Private Sub AddContactEvent(ByVal intContactEventTypeID As Integer)

        Dim frmGenericEvent As frmGenericEvent

        Try

            frmGenericEvent = New frmGenericEvent("Contact")
            frmGenericEvent.ReturnForm = Me
            frmGenericEvent.EventTypeID = CType(intContactEventTypeID, BridaLin.clsTFEnums.EventTypeID)

            If frmGenericEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                Dim objContacts As BridaLin.IContacts = DirectCast(pobjRemotingHelper.GetObject _
                        (Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                ' Passing -1 here fetches the contact event table only for its structure. The new
                ' row is added to that DataSet and the whole set is sent to SaveContactEvent.
                Dim ds As DataSet = objContacts.GetContactEvents(pRequestSettings, pobjUser.CompanyID, _
                                pobjUser.SubscriberID, -1, 0, 0, pobjUser.UserName)

                ' NewRow follows the fetched table's columns. If any column named below is
                ' missing, the indexer throws and the catch block reports it.
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("ContactEventID") = 0
                dr("ContactEventTypeID") = intContactEventTypeID
                dr("ContactID") = mintObjectID
                dr("EventDescription") = mstrEventComments
                ' Begin and end both take the same date and time, so the saved event has no
                ' duration.
                dr("EventBeginDateInt") = mintEventDate
                dr("EventBeginDateTime") = mstrEventTime
                dr("EventEndDateInt") = mintEventDate
                dr("EventEndDateTime") = mstrEventTime
                ds.Tables(0).Rows.Add(dr)
                objContacts.SaveContactEvent(pRequestSettings, pobjUser.CompanyID, _
                                pobjUser.SubscriberID, ds, pobjUser.UserName)

                ' The list is refreshed only when the save did not throw.
                ShowContactEvents()

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmGenericEvent Is Nothing Then frmGenericEvent.Dispose()

        End Try

    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked

        ' Closing goes through OnClosing, which clears Modified first.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Opening an item re-fetches that event from the server by its ID and shows its
    ''' EventDescription in frmEvent. The list row is used only to read the ID.
    ''' </summary>
    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate

        Dim ds As DataSet
        Dim intEventID As Integer
        Dim dr As DataRow

        Try

            ' SelectedItems(0) throws when nothing is selected. The catch block below reports that
            ' like any other error.
            dr = tflvwResults.GetItem(CStr(tflvwResults.SelectedItems(0).Tag))

            Select Case mstrObjectType

                Case "Equipment"

                    intEventID = Convert.ToInt32(dr("EquipmentEventID"))

                    With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), _
                            BridaLin.IEquipment)
                        ds = .GetEquipmentEvent(pRequestSettings, pobjUser.CompanyID, _
                                pobjUser.SubscriberID, intEventID)
                    End With

                Case "Driver"

                    intEventID = Convert.ToInt32(dr("DriverEventID"))

                    With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), _
                            BridaLin.IDrivers)
                        ds = .GetDriverEvent(pRequestSettings, pobjUser.CompanyID, _
                                pobjUser.SubscriberID, intEventID)
                    End With

                Case "Contact"

                    intEventID = Convert.ToInt32(dr("ContactEventID"))

                    With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                            BridaLin.IContacts)
                        ' The event ID goes in the fourth argument with 0 for the contact, the
                        ' reverse of ShowContactEvents.
                        ds = .GetContactEvents(pRequestSettings, pobjUser.CompanyID, _
                                pobjUser.SubscriberID, intEventID, 0, 0, pobjUser.UserName)
                    End With

                Case Else

                    intEventID = Convert.ToInt32(dr("EventID"))

                    With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), _
                            BridaLin.ISystemUtilities)
                        ds = .GetEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intEventID)
                    End With

            End Select

            ' An empty result is turned into an exception, so it reaches the same error message
            ' path as a failed call.
            If ds.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Event not found.")
            Else
                dr = ds.Tables(0).Rows(0)
            End If

            ' The detail dialog is modal and is disposed as soon as it closes.
            With New frmEvent

                .DisplayNote(Nz(dr("EventDescription")))
                .ShowDialog(pfrmMDIMain)
                .Dispose()

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' ds is Nothing if the type switch or the fetch threw before it was assigned.
            If Not ds Is Nothing Then ds.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected event when Delete is pressed. Exit Sub inside the Try still runs the
    ''' Finally block, so UpdateUI runs even for other keys.
    ''' </summary>
    Private Sub tflvwResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwResults.KeyDown

        Dim dlgRes As MsgBoxResult
        Dim dr As DataRow
        Dim strTypeColumn As String

        Try

            If e.KeyCode <> Keys.Delete Then Exit Sub

            If tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

            ' The list item's Tag is the key used to get its row back from the list view.
            dr = tflvwResults.GetItem(CStr(tflvwResults.SelectedItems(0).Tag))
            ' Contact rows name their type column ContactEventTypeDescription.
            strTypeColumn = IIf(mstrObjectType = "Contact", "ContactEventTypeDescription", "EventTypeDescription")

            'Right now, we only allow Notes or Tracking Update to be deleted
            If dr(strTypeColumn) = "Note" Then
                ' DefaultButton2 makes No the default, so pressing Enter does not delete. Under
                ' Option Compare Text the type test also matches "note" or "NOTE".
                dlgRes = MsgBox("Are you sure you want to delete the selected note?", _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            ElseIf dr(strTypeColumn) = "Tracking" Then
                dlgRes = MsgBox("Are you sure you want to delete the selected tracking update?", _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            Else
                ' Any other type is rejected by throwing, and ShowErrorMsg shows the message.
                Throw New Exception("Events of type '" & dr(strTypeColumn) & "' cannot be deleted.")
            End If

            ' A No answer returns before any server call.
            If dlgRes = MsgBoxResult.No Then Exit Sub

            ' Equipment and driver deletes go through helpers that read the ID from the item Tag.
            ' The contact and generic branches read it from the row's ID column.
            If mstrObjectType = "Equipment" Then

                DeleteEquipmentEvent()

            ElseIf mstrObjectType = "Driver" Then

                DeleteDriverEvent()

            ElseIf mstrObjectType = "Contact" Then

                With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                        BridaLin.IContacts)
                    ' The contact row is removed from the list only when the service returns True.
                    If .DeleteContactEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                            CInt(dr("ContactEventID")), pobjUser.UserName) Then tflvwResults.SelectedItems(0).Remove()
                End With

            Else

                With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), _
                        BridaLin.ISystemUtilities)
                    .DeleteEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                            CInt(dr("EventID")), pobjUser.UserName)
                End With

                ' Only this branch removes the item whatever the server returns. The equipment and
                ' driver helpers and the contact branch remove it only when the server returns True.
                tflvwResults.SelectedItems(0).Remove()

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            dr = Nothing

            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Reads the equipment event ID from the selected item's Tag, which ShowEquipmentEvents keyed
    ''' on EquipmentEventID. The item is removed only when the service returns True.
    ''' </summary>
    Private Sub DeleteEquipmentEvent()

        Dim intEquipmentEventID As Integer
        Dim blnRes As Boolean

        Try

            intEquipmentEventID = CInt(tflvwResults.SelectedItems(0).Tag)

            With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), _
                    BridaLin.IEquipment)

                blnRes = .DeleteEquipmentEvent(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, intEquipmentEventID, pobjUser.UserName)

                If blnRes Then
                    tflvwResults.SelectedItems(0).Remove()
                End If

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' This UpdateUI runs here and again in the Finally block of the key handler that
            ' called it.
            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Driver counterpart of DeleteEquipmentEvent. It takes the ID from the Tag that
    ''' ShowDriverEvents keyed on DriverEventID and removes the item only when the call returns
    ''' True.
    ''' </summary>
    Private Sub DeleteDriverEvent()

        Dim intDriverEventID As Integer
        Dim blnRes As Boolean

        Try

            intDriverEventID = CInt(tflvwResults.SelectedItems(0).Tag)

            With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), _
                    BridaLin.IDrivers)

                blnRes = .DeleteDriverEvent(pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, intDriverEventID, pobjUser.UserName)

                If blnRes Then
                    tflvwResults.SelectedItems(0).Remove()
                End If

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Both options share this handler. It does nothing until the form has been shown, so changing
    ''' an option during setup does not query with no object type or ID set.
    ''' </summary>
    Private Sub optShowNotes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optShowNotes.CheckedChanged, optShowAllEvents.CheckedChanged

        If HasBeenShown Then ShowEvents(mstrObjectType, mintObjectID)

    End Sub

End Class
