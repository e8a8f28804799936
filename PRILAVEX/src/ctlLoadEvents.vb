' Shows the event history of one load, fetched from the remote ILoads service, in a list whose
' columns and filter follow the option buttons. Setting LoadID loads the list, and so does each
' change of option once the list has been shown. The Add Note and Add Tracking links open dialogs
' and, on OK, save events built from the fields that the Set...Info methods stored, so those
' setters must have run before the dialog closes with OK. Otherwise the save uses whatever values
' were stored last. Delete removes one selected note or tracking row through the service and from
' the list. With Option Compare Text, string comparisons in this file ignore case.
Option Compare Text

Imports BridaLin


Public Class ctlLoadEvents

#Region "Fields"

    ''' <summary>
    ''' Owner form for the add dialogs, which also receive it as their own ReturnForm.
    ''' </summary>
    Private mfrmReturnForm As Form
    Private mintLoadID As Integer

    ''' <summary>
    ''' Event values are kept here between a Set...Info call and the save in a link handler. They
    ''' are never cleared, so a later save reuses them if no setter runs again.
    ''' </summary>
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String

    Private mstrLocationDescription As String
    Private mstrLocationCity As String
    Private mstrLocationState As String
    Private mstrLocationZip As String
    Private mstrLocationCountry As String
    Private mintLocationContactID As Integer

    ''' <summary>
    ''' One tracking event is saved for each element. The array stays Nothing until
    ''' SetLocationEventInfo is called.
    ''' </summary>
    Private mintEventLoadOrderIDs() As Integer
    Private mintEventLoadStopID As Integer

#End Region

#Region " Constructors "

    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent because SetupColumnHeaders reads the option buttons and
        ' the list, which must already exist.
        InitializeControl()
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The setter reloads the list straight away, even when the value is unchanged.
    ''' </summary>
    Public Property LoadID() As Integer
        Get
            Return mintLoadID
        End Get
        Set(ByVal value As Integer)
            mintLoadID = value

            GetLoadEvents()

        End Set
    End Property

    Public Property ReturnForm() As Form
        Get
            Return mfrmReturnForm
        End Get
        Set(ByVal Value As Form)
            mfrmReturnForm = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Stores only what the note save needs: date, time and comments.
    ''' </summary>
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments
    End Sub

    Public Sub SetLoadEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String, ByVal intLoadStopID As Integer)
        Try

            mstrEventComments = strEventComments
            mintEventDate = intEventDate
            mstrEventTime = strEventTime
            mintEventLoadStopID = intLoadStopID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the location fields and load order IDs read by the tracking save. The array reference
    ''' is kept, not copied, so later changes by the caller show up here.
    ''' </summary>
    Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String, ByVal strLocationDescription As String,
                           ByVal strLocationCity As String, ByVal strLocationState As String, ByVal strLocationZip As String, ByVal strLocationCountry As String,
                           ByVal intContactID As Integer, ByVal intLoadOrderIDs() As Integer)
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
            mintEventLoadOrderIDs = intLoadOrderIDs

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Chooses an event-type code from the options and calls the service. It then rebuilds the
    ''' columns for the current option before binding the rows, keyed on LoadEventID.
    ''' </summary>
    Private Sub GetLoadEvents()
        Dim objLoad As ILoads
        Dim dtEvents As DataTable

        Try

            Dim intEventType As Integer
            ' The codes are passed to the service as they are. The All and Tracking options both
            ' give 0, but Tracking never uses it because it takes the separate tracking call
            ' below.
            If optShowNotes.Checked Then
                intEventType = 5
            ElseIf optShowNotifications.Checked Then
                intEventType = -10
            Else
                intEventType = 0
            End If

            ' A service proxy is resolved from the assembly-qualified type name on every load.
            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

            If optShowTracking.Checked Then
                dtEvents = objLoad.GetLoadTrackingEvents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID, 0, pobjUser.UserName).Tables(0)
            Else
                dtEvents = objLoad.GetLoadEvents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID, intEventType).Tables(0)
            End If

            SetupColumnHeaders()
            tflvwEvents.SetDataTable(dtEvents, New String() {"LoadEventID"})

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objLoad = Nothing
            ' dtEvents is still Nothing if the fetch threw before assignment, hence the check.
            If dtEvents IsNot Nothing Then
                dtEvents.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles all four option buttons. Switching options raises CheckedChanged on both the button
    ''' being cleared and the one being set, so one switch can reload twice. The HasBeenShown guard
    ''' stops loads before the list is first displayed.
    ''' </summary>
    Private Sub optDisplayEvents_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optShowNotes.CheckedChanged, optShowTracking.CheckedChanged, optShowAllEvents.CheckedChanged, optShowNotifications.CheckedChanged
        If tflvwEvents.HasBeenShown Then
            GetLoadEvents()
        End If
    End Sub

    Private Sub InitializeControl()
        SetupColumnHeaders()
    End Sub


    Public Sub ResizeControl()
        OnResize(New EventArgs)
    End Sub

    Public Sub UpdateUI()
        ' Deletion works on exactly one row, so the link is enabled only for a single selection.
        lnkDeleteNote.Enabled = (tflvwEvents.SelectedItems.Count = 1)
    End Sub

    Private Sub tflvwEvents_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwEvents.MouseUp
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Lays out the frame, list and link panel. For example, with Width 600, fraEvents.Left 8,
    ''' panLinks.Width 100 and tflvwEvents.Left 6: the frame becomes 584 wide, the list
    ''' 584-5-100-5-6 = 468, and the panel goes to Left 6+468+5 = 479.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Below the minimum size, that dimension keeps its last layout.
            If Me.Width >= MinimumSize.Width Then
                fraEvents.Width = Me.Width - (fraEvents.Left * 2)
                tflvwEvents.Width = fraEvents.Width - 5 - panLinks.Width - 5 - tflvwEvents.Left
                panLinks.Left = tflvwEvents.Left + tflvwEvents.Width + 5
            End If

            If Me.Height >= MinimumSize.Height Then
                fraEvents.Height = Me.Height - fraEvents.Top
                tflvwEvents.Height = fraEvents.Height - tflvwEvents.Top - 5
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' TFClear runs first, so repeated calls replace the columns instead of adding more. The
    ''' tracking layout adds the Ordered By and Order # columns; the rest match the other layout.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwEvents

            If optShowTracking.Checked Then
                .TFClear()
                .TFAddColumn("EventTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("EventDateInt", "Event Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("EventDateTime", "Event Time", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("EventDescription", "Event Description", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("OrderContactCode", "Ordered By", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("OrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("Comments", "Note/Comments", 150, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationDescription", "Location", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationCity", "City", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationState", "State/Loc", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")
            Else
                .TFClear()
                .TFAddColumn("EventTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("EventDateInt", "Event Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("EventDateTime", "Event Time", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("EventDescription", "Event Description", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("Comments", "Note/Comments", 150, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationDescription", "Location", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationCity", "City", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LocationState", "State/Loc", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Opens a note dialog. On OK it saves one Note event for this load, with zero order and stop
    ''' IDs and empty location fields, then reloads the list.
    ''' </summary>
    Private Sub lnkAddNote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNote.LinkClicked
        Dim objEvent As frmGenericEvent

        Try

            objEvent = New frmGenericEvent("Load")
            objEvent.ReturnForm = mfrmReturnForm
            Dim intEventTypeID As Integer = clsTFEnums.EventTypeID.Note
            objEvent.EventTypeID = intEventTypeID
            If objEvent.ShowDialog(mfrmReturnForm) = DialogResult.OK Then
                Dim objLoad As ILoads = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
                ' Date, time and comments come from this control's fields, not from the dialog
                ' object.
                objLoad.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, 0, intEventTypeID, mintEventDate, mstrEventTime, 0, "", "", "", "", "", mstrEventComments, pobjUser.UserName)
                GetLoadEvents()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objEvent IsNot Nothing Then objEvent.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fetches this load's orders to fill the tracking dialog and shows that dialog owned by
    ''' pfrmMDIMain. On OK it saves one Tracking event per stored load order ID, then reloads the
    ''' list.
    ''' </summary>
    Private Sub lnkAddTracking_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddTracking.LinkClicked
        Dim objEvent As frmLocationEvent

        Try

            Dim objLoadOrder As ILoadOrders
            objLoadOrder = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), ILoadOrders)

            Dim dsLoadOrders As DataSet
            dsLoadOrders = objLoadOrder.GetLoadOrders(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID)

            objEvent = New frmLocationEvent(dsLoadOrders.Tables("LoadOrders"), "Load")

            Dim intEventTypeID As Integer = clsTFEnums.EventTypeID.Tracking

            objEvent.EventTypeID = intEventTypeID
            objEvent.ReturnForm = mfrmReturnForm

            If objEvent.ShowDialog(pfrmMDIMain) = DialogResult.OK Then

                Dim i As Integer
                ' If mintEventLoadOrderIDs is still Nothing, UBound throws and the Catch shows the
                ' error, so nothing is saved. A new proxy is resolved on each pass.
                For i = 0 To UBound(mintEventLoadOrderIDs)

                    Dim objLoad As ILoads = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
                    objLoad.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, mintEventLoadOrderIDs(i), intEventTypeID, mintEventDate, mstrEventTime, 0, mstrLocationDescription, mstrLocationCity, mstrLocationState, mstrLocationZip, mstrLocationCountry, mstrEventComments, pobjUser.UserName)

                Next i

                GetLoadEvents()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objEvent IsNot Nothing Then objEvent.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only Note and Tracking rows can be deleted; any other type raises an exception that the
    ''' Catch shows. The prompts default to No. The row is removed from the list directly instead of
    ''' reloading.
    ''' </summary>
    Private Sub lnkDeleteNote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteNote.LinkClicked
        Dim enmAnswer As MsgBoxResult
        Dim drCurrent As DataRow

        Try
            If tflvwEvents.SelectedItems.Count <> 1 Then Exit Sub

            ' The selected item's Tag is the key GetItem uses to find its backing DataRow.
            drCurrent = tflvwEvents.GetItem(CStr(tflvwEvents.SelectedItems.Item(0).Tag))

            ' The row value is compared to the enum through implicit conversion of the Object
            ' field.
            If drCurrent("EventTypeID") = clsTFEnums.EventTypeID.Note Then
                enmAnswer = MsgBox("Are you sure you want to delete the selected note?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            ElseIf drCurrent("EventTypeID") = clsTFEnums.EventTypeID.Tracking Then
                enmAnswer = MsgBox("Are you sure you want to delete the selected tracking update?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            Else
                Throw New Exception("Events of type '" & drCurrent("EventTypeDescription") & "' cannot be deleted.")
            End If

            If enmAnswer = MsgBoxResult.No Then Exit Sub

            Dim objLoad As ILoads = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
            objLoad.DeleteLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drCurrent("LoadEventID"), pobjUser.UserName)
            tflvwEvents.SelectedItems.Item(0).Remove()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drCurrent = Nothing

            ' Runs on every exit path, so the delete link matches the selection after a removal, a
            ' cancel or an error.
            UpdateUI()
        End Try
    End Sub

#End Region


End Class
