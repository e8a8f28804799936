' Shows one load's event history and looks up carrier tracking for the load's cost freight bills,
' then writes selected tracking results back to the server. Setting LoadID builds the client load
' object, fills the PRO combo from cost invoice rows and loads the event list. Picking a PRO
' fetches that invoice, fills the carrier fields and calls the tracking service, keeping a copy of
' the reply in mobjDSTrackInfoSet for the save, pickup and POD actions. Dialogs opened here get Me
' as ReturnForm, and after OK the handlers save events from fields that the Set*EventInfo methods
' fill. Option Compare Text makes every String = and <> in this file case-insensitive.
Option Compare Text

Imports BridaLin.clsTFEnums

Partial Public Class frmTrackLoad
  Inherits frmTFBase

  ''' <summary>
  ''' Set on activation and never cleared; option-button changes raised before the form is first
  ''' activated do not fetch events.
  ''' </summary>
  Private mbActivated As Boolean = False
  ''' <summary>
  ''' Holds exactly one table: a copy of table 0 of the last successful tracking reply. It stays
  ''' Nothing until the first lookup succeeds, and the save link is hidden until then.
  ''' SaveCarrierTrackingInfo sends it to the server and reads PODDate and PODName from its row 0.
  ''' </summary>
  Private mobjDSTrackInfoSet As System.Data.DataSet
  ''' <summary>
  ''' Created only by the LoadID setter; the other members read LoadID and LoadDataSet from it, so
  ''' LoadID must be set before any other action on this form.
  ''' </summary>
  Private mobjLoad As BridaLin.ClientObjects.clsLoad
  ''' <summary>
  ''' Added to the tracking-details context menu by InitializeForm; UpdateUI shows it only while
  ''' exactly one detail row is selected.
  ''' </summary>
  Private mmnuUpdatePickupDateTime As MenuItem

#Region "form constructors"
  ''' <summary>
  ''' InitializeComponent must run before InitializeForm, because InitializeForm reads the list
  ''' views, the option buttons and the details context menu it creates.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    InitializeForm()
  End Sub
#End Region
#Region "Load Properties"

#Region "PolicyName"
  Public ReadOnly Property PolicyName() As String
    Get
      Return "Track Load"
    End Get
  End Property
#End Region

#End Region
#Region "LoadID"
  Public Property LoadID() As Integer
    Get
      Return mobjLoad.LoadID
    End Get
    Set(ByVal value As Integer)
      Dim tblLoadInvoices As DataTable
      Dim datRow As DataRow
      Dim strPROOrRef As String

      ' Rebuilds the form for a new load: fresh client load object, PRO combo entries for the cost
      ' freight bills, then the event list.
      Try
        ' Keeps cboPRONumber_SelectedIndexChanged from starting a tracking lookup while the combo
        ' is being filled; it is reset in Finally, even on failure.
        Populating = True
        ' Any earlier tracking reply belongs to a different load, so saving stays off until a new
        ' lookup succeeds.
        lnkSaveTrackingInfo.Visible = False

        mobjLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, _
                                          pobjUser.UserInfo, False, False)
        ' The code reads LoadDataSet right after this assignment, so it relies on this setter
        ' having filled the load's tables.
        mobjLoad.LoadID = value

        tblLoadInvoices = mobjLoad.LoadDataSet.Tables.Item("LoadInvoices")

        Me.Text = "TFTrack™ - Load ID " & mobjLoad.LoadID.ToString

        For Each datRow In tblLoadInvoices.Rows
          ' The carrier's own tracking number is used only when both it and the carrier SCAC are
          ' non-blank; otherwise the PRO number is used. Example: tracking number present but SCAC
          ' blank gives the PRONumber value.
          If datRow("CarrierTrackingNumber").ToString().Trim() <> "" And datRow("CarrierSCAC").ToString().Trim() <> "" Then
            strPROOrRef = datRow("CarrierTrackingNumber").ToString().Trim()
          Else
            strPROOrRef = datRow("PRONumber").ToString().Trim()
          End If
          'Make sure the PRO or Carrier's Tracking Number is set and that this is a COST freight bill
          If strPROOrRef <> "" And Nz(datRow.Item("LoadInvoiceType")).ToUpper = "COST" Then
            ' The entry shows the reference text and carries the LoadInvoiceID, which
            ' TrackLoadInvoice, GetCarrierTrackingInfo and the update methods read back through
            ' the ID property.
            cboPRONumber.Items.Add(New ComboItem(strPROOrRef, Nz(datRow.Item("LoadInvoiceID"), 0)))
          End If
        Next datRow

        ' Uses whichever event option is checked at this point; its errors are shown inside
        ' GetLoadEvents, so the setter still completes.
        GetLoadEvents()

      Catch ex As Exception
        Throw ex
      Finally
        If Not tblLoadInvoices Is Nothing Then
          tblLoadInvoices.Dispose()
        End If
        tblLoadInvoices = Nothing
        datRow = Nothing
        Populating = False
      End Try

    End Set
  End Property
#End Region
#Region "TrackLoadInvoice - Track a specific load invoice (freight bill)"
  ''' <summary>
  ''' Moves to the second tab and selects the combo entry whose ID matches. The selection change
  ''' then runs GetCarrierTrackingInfo through the SelectedIndexChanged handler, as long as
  ''' Populating is off. When no entry matches, the selection is left as it was and no lookup runs.
  ''' </summary>
  Public Sub TrackLoadInvoice(ByVal intLoadInvoiceID As Integer)
    Dim objComboItem As ComboItem
    Try
      Me.tabMain.SelectedIndex = 1

      For Each objComboItem In Me.cboPRONumber.Items
        If objComboItem.ID = intLoadInvoiceID Then
          Me.cboPRONumber.SelectedItem = objComboItem
          Exit For
        End If
      Next objComboItem

    Catch ex As Exception
      Throw ex
    Finally
      objComboItem = Nothing
    End Try

  End Sub
#End Region
  ''' <summary>
  ''' Event values passed back by the event dialogs; the add-note and add-tracking handlers read
  ''' them after the dialog returns OK. mintEventDate holds the date as an integer.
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
#Region "SetEventInfo"
  ''' <summary>
  ''' Sets only date, time and comments; the location fields and order IDs keep whatever an earlier
  ''' call stored.
  ''' </summary>
  Public Sub SetEventInfo(ByVal intEventDate As Integer, _
                                ByVal strEventTime As String, _
                                ByVal strEventComments As String)
    mintEventDate = intEventDate
    mstrEventTime = strEventTime
    mstrEventComments = strEventComments
  End Sub
#End Region
#Region "SetLocationEventInfo"
  ''' <summary>
  ''' One tracking event is saved per element of this array in lnkAddTracking_LinkClicked.
  ''' </summary>
  Private mintEventLoadOrderIDs() As Integer
  ''' <summary>
  ''' Stores every value needed for a location-based tracking event. The order ID array is kept by
  ''' reference, so later changes the caller makes to it are seen here.
  ''' </summary>
  Public Sub SetLocationEventInfo(ByVal intEventDate As Integer, _
                                  ByVal strEventTime As String, _
                                  ByVal strEventComments As String, _
                                  ByVal strLocationDescription As String, _
                                  ByVal strLocationCity As String, _
                                  ByVal strLocationState As String, _
                                  ByVal strLocationZip As String, _
                                  ByVal strLocationCountry As String, _
                                  ByVal intContactID As Integer, _
                                  ByVal intLoadOrderIDs() As Integer)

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
      ' Errors are shown to the user and not passed back to the calling dialog.
      Call basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
#End Region
  Private mintEventLoadStopID As Integer
#Region "SetLoadEventInfo"
  ''' <summary>
  ''' Stores date, time, comments and a stop ID; the location fields and order IDs are left
  ''' unchanged.
  ''' </summary>
  Public Sub SetLoadEventInfo(ByVal intEventDate As Integer, _
                              ByVal strEventTime As String, _
                              ByVal strEventComments As String, _
                              ByVal intLoadStopID As Integer)

    Try
      mstrEventComments = strEventComments
      mintEventDate = intEventDate
      mstrEventTime = strEventTime
      mintEventLoadStopID = intLoadStopID

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
#End Region
#Region "InitializeForm"
  Private Sub InitializeForm()
    Try
      ' The base form setup runs first, before the column and menu setup that depends on it.
      TFInitializeForm()
      SetupColumnHeaders("tflvwEvents")
      SetupColumnHeaders("tflvwTrackingDetails")
      ' Requires a ContextMenu on tflvwTrackingDetails; a missing one throws here and the error
      ' reaches the constructor. The returned MenuItem is kept so UpdateUI can toggle it.
      mmnuUpdatePickupDateTime = tflvwTrackingDetails.ContextMenu.MenuItems.Add("Update Pickup Date/Time", AddressOf UpdatePickupDateTime)

    Catch ex As Exception
      Throw ex
    End Try
  End Sub
#End Region
#Region "SetupColumnHeaders"
  ''' <summary>
  ''' Rebuilds the columns of the named list view; a name not listed here does nothing. Each
  ''' TFAddColumn call gives the data field, header text, width, alignment and a format name.
  ''' </summary>
  Private Sub SetupColumnHeaders(ByVal strListview As String)
    Select Case strListview
      Case "tflvwEvents"
        With tflvwEvents
          ' The tracking view has 12 columns: the 10 of the other views plus Ordered By and Order
          ' # after Event Description. TFClear runs first in both branches, so switching views
          ' replaces columns rather than appending.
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
      ' Field names match the detail table of a tracking reply, which TrackPRONumber binds here.
      Case "tflvwTrackingDetails"
        With tflvwTrackingDetails
          .TFClear()
          .TFAddColumn("EventType", "Type", 80, HorizontalAlignment.Left, "")
          .TFAddColumn("EventDate", "Date/Time", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("EventDescription", "Description", 150, HorizontalAlignment.Left, "")
          .TFAddColumn("EventLocation", "Location", 150, HorizontalAlignment.Left, "")
        End With
    End Select
  End Sub
#End Region


  ''' <summary>
  ''' Runs a tracking lookup whenever the user picks a PRO, except while the LoadID setter is
  ''' filling the combo.
  ''' </summary>
  Private Sub cboPRONumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPRONumber.SelectedIndexChanged
    If Not Me.Populating Then
      Me.GetCarrierTrackingInfo()
    End If
  End Sub
#Region "GetLoadEvents"
  ''' <summary>
  ''' Fetches the load's events from the server for the checked option and binds them to
  ''' tflvwEvents.
  ''' </summary>
  Private Sub GetLoadEvents()
    Dim objLoads As BridaLin.ILoads
    Dim tblLoadEvents As DataTable
    Dim intEventTypeID As Integer

    Try
      ' Notes map to the Note type, the notifications option passes -10 as the type filter, and
      ' all-events or tracking use Undefined. The tracking view does not use this value at all.
      If optShowNotes.Checked = True Then
        intEventTypeID = EventTypeID.Note
      ElseIf optShowNotifications.Checked = True Then
        intEventTypeID = -10
      Else
        intEventTypeID = EventTypeID.Undefined
      End If

      ' The service object is obtained from the remoting helper by assembly-qualified interface
      ' name.
      objLoads = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
      ' Tracking events come from a separate service call with its own result columns, which is
      ' why the column set depends on the same option.
      If optShowTracking.Checked = True Then
        tblLoadEvents = objLoads.GetLoadTrackingEvents(pRequestSettings, pobjUser.CompanyID, _
                                            pobjUser.SubscriberID, Me.mobjLoad.LoadID, _
                                            0, pobjUser.UserName).Tables.Item(0)
      Else
        tblLoadEvents = objLoads.GetLoadEvents(pRequestSettings, pobjUser.CompanyID, _
                                               pobjUser.SubscriberID, Me.mobjLoad.LoadID, _
                                               intEventTypeID).Tables.Item(0)
      End If

      ' Columns are rebuilt before binding, because the column set differs between the tracking
      ' view and the others.
      SetupColumnHeaders("tflvwEvents")
      ' LoadEventID is the key column; the delete handler reads LoadEventID from the row it gets
      ' back through the item's Tag.
      Me.tflvwEvents.SetDataTable(tblLoadEvents, New String() {"LoadEventID"})

    Catch ex As Exception
      ' Errors are shown rather than rethrown, so a failed reload does not break the LoadID setter
      ' or the option handlers.
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      objLoads = Nothing
      If Not tblLoadEvents Is Nothing Then
        tblLoadEvents.Dispose()
      End If
    End Try
  End Sub
#End Region
#Region "TrackPRONumber"
  ''' <summary>
  ''' Queries the tracking service with the SCAC and PRO on screen, shows the reply, binds its
  ''' detail events and caches the reply for saving. GetCarrierTrackingInfo sets txtCarrierName and
  ''' txtSCAC just before this call.
  ''' </summary>
  Private Sub TrackPRONumber()
    Dim dsTFTrackInfo As DataSet
    Dim datRow As DataRow
    Dim ctlControl As Control

    Try

      lnkSaveTrackingInfo.Visible = False
      ' Clears results from an earlier lookup, looking only at direct TextBox children of
      ' fraCarrierInfo. Carrier name and SCAC are kept because they are the inputs for this
      ' lookup.
      For Each ctlControl In fraCarrierInfo.Controls
        If TypeOf ctlControl Is TextBox Then
          If ctlControl.Name <> "txtCarrierName" And ctlControl.Name <> "txtSCAC" Then
            CType(ctlControl, TextBox).Text = ""
          End If
        End If
      Next

      ' The combo's text is sent, not the selected entry's ID.
      If Trim(Me.cboPRONumber.Text) = "" Then
        Throw New Exception("PRO number must be specified to retrieve carrier tracking information.")
      End If

      If Trim(Me.txtSCAC.Text) = "" Then
        Throw New Exception("Carrier SCAC must be specified to retrieve carrier tracking information.")
      End If

      dsTFTrackInfo = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).TFTrack_GetTrackingDataSetByPRO(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.txtSCAC.Text, Me.cboPRONumber.Text, "", "", pobjUser.UserName)

      ' A missing reply, a reply without tables and an empty first table all give the same
      ' message.
      If dsTFTrackInfo Is Nothing Then
        Throw New Exception("TFTrack did not return any results for this shipment.")
      ElseIf dsTFTrackInfo.Tables.Count = 0 Then
        Throw New Exception("TFTrack did not return any results for this shipment.")
      ElseIf dsTFTrackInfo.Tables(0).Rows.Count = 0 Then
        Throw New Exception("TFTrack did not return any results for this shipment.")
      End If

      ' Only the first row of the first table is read for the summary fields.
      datRow = dsTFTrackInfo.Tables(0).Rows(0)

      ' An error reply puts its message in row 0. Throwing here skips the caching below, so the
      ' save link stays hidden and the cache keeps the previous reply.
      If dsTFTrackInfo.Tables(0).TableName = "TFTrackErrors" Then    'The tracking call returned an error
        Throw (New Exception(Nz(datRow("ErrorMessage"))))

      Else    'A good call
        Me.txtStatusDate.Text = Nz(datRow("StatusDate"))
        Me.txtPickupDate.Text = Nz(datRow("PickupOrDropoffDate"))
        Me.txtDeliveryDate.Text = Nz(datRow("EstimatedDeliveryDate"))
        Me.txtDestTerminal.Text = Nz(datRow("DestinationTerminal"))
        Me.txtCurrentStatus.Text = Nz(datRow("CurrentStatus"))
        Me.txtOriginalTerminal.Text = Nz(datRow("OriginalTerminal"))
        Me.txtBOLNumber.Text = Nz(datRow("BOLNumber"))
        Me.txtShipper.Text = Nz(datRow("Shipper"))
        Me.txtConsignee.Text = Nz(datRow("Consignee"))
        Me.txtPieces.Text = Nz(datRow("Pieces"))
        Me.txtWeight.Text = Nz(datRow("Weight"))
        Me.txtPodDate.Text = Nz(datRow("PODDate"))
        Me.txtPodName.Text = Nz(datRow("PODName"))
        Me.txtServiceType.Text = Nz(datRow("ServiceType"))

        ' Builds the comments box from the base comments and then one labelled line for each
        ' non-blank extra field. Example: Comments "Left dock" and Charges "125.00" give "Left
        ' dock", a line break, then "Charges: 125.00" and a line break.
        Me.txtComments.Text = Nz(datRow("Comments"))
        If Nz(datRow("Comments")) <> "" Then
          Me.txtComments.Text &= vbCrLf
        End If
        If Nz(datRow("CurrentTerminal")) <> "" Then
          Me.txtComments.Text &= "CurrentTerminal: " & Nz(datRow("CurrentTerminal")) & vbCrLf
        End If
        If Nz(datRow("Charges")) <> "" Then
          Me.txtComments.Text &= "Charges: " & Nz(datRow("Charges")) & vbCrLf
        End If
        If Nz(datRow("InvoiceStatus")) <> "" Then
          Me.txtComments.Text &= "InvoiceStatus: " & Nz(datRow("InvoiceStatus")) & vbCrLf
        End If
        If Nz(datRow("MethodOfPayment")) <> "" Then
          Me.txtComments.Text &= "MethodOfPayment: " & Nz(datRow("MethodOfPayment")) & vbCrLf
        End If

        ' When the reply has no POD date but its status text contains DELIVERED in any case and a
        ' status date exists, the status date is shown as the POD date. The POD update and the
        ' email then treat the shipment as delivered.
        If Me.txtPodDate.Text = "" And Me.txtStatusDate.Text <> "" And Me.txtCurrentStatus.Text.ToUpper.IndexOf("DELIVERED") >= 0 Then
          Me.txtPodDate.Text = Me.txtStatusDate.Text
        End If

      End If

      SetupColumnHeaders("tflvwTrackingDetails")
      ' Detail events come from the reply's table named TFTrackDetails, keyed by EventNumber.
      Me.tflvwTrackingDetails.SetDataTable(dsTFTrackInfo.Tables("TFTrackDetails"), New String() {"EventNumber"})

      ' Copy() is needed because a DataTable can belong to only one DataSet, and dsTFTrackInfo is
      ' disposed in Finally.
      If mobjDSTrackInfoSet Is Nothing Then
        mobjDSTrackInfoSet = New DataSet("TFTrackSet")
        mobjDSTrackInfoSet.Tables.Add(dsTFTrackInfo.Tables(0).Copy())
      Else
        ' The old table is removed first, so the set always holds one table and Tables(0) is
        ' always the latest reply.
        mobjDSTrackInfoSet.Tables.Remove(mobjDSTrackInfoSet.Tables(0))
        mobjDSTrackInfoSet.AcceptChanges()
        mobjDSTrackInfoSet.Tables.Add(dsTFTrackInfo.Tables(0).Copy())
      End If
      ' Saving becomes possible only here, after a reply has been shown and cached.
      lnkSaveTrackingInfo.Visible = True

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      If Not dsTFTrackInfo Is Nothing Then
        dsTFTrackInfo.Dispose()
      End If
      dsTFTrackInfo = Nothing
      datRow = Nothing
    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Clears Modified before the base closing logic runs, so the base form sees no pending changes
  ''' from this form.
  ''' </summary>
  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    Modified = False
    MyBase.OnClosing(e)
  End Sub

  ''' <summary>
  ''' Lays out the controls from the client size, using 8-pixel gaps between the tab control, the
  ''' bottom links and the form edges.
  ''' </summary>
  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

    Try
      MyBase.OnResize(e)

      ' Widths change only when the tracked size is at least the minimum. Example: client width
      ' 800 with tabMain.Left 8 gives a tab width of 784, and lnkClose ends at its right edge.
      If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
        Me.tabMain.Width = Me.ClientSize.Width - (Me.tabMain.Left * 2)
        ' The events list fills the page width left of panEvents, and the panel is then placed 1
        ' pixel to the right of the list.
        Me.tflvwEvents.Width = Me.pagEvents.Width - Me.panEvents.Width - Me.tflvwEvents.Left - 2
        Me.panEvents.Left = Me.tflvwEvents.Left + Me.tflvwEvents.Width + 1
        Me.fraFreightBill.Width = Me.pagCarrier.Width - (Me.fraFreightBill.Left * 2)
        Me.fraCarrierInfo.Width = Me.fraFreightBill.Width
        Me.fraTrackingDetails.Width = Me.fraFreightBill.Width
        Me.tflvwTrackingDetails.Width = Me.fraTrackingDetails.Width - (Me.tflvwTrackingDetails.Left * 2)
        Me.lnkClose.Left = Me.tabMain.Left + Me.tabMain.Width - Me.lnkClose.Width
        Me.lnkSendTrackingUpdate.Left = Me.lnkClose.Left - 8 - Me.lnkSendTrackingUpdate.Width
      End If

      If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
        ' Example: client height 600, tab top 8, close-link height 16 gives a tab height of 560.
        ' lnkClose.Top then becomes 576, leaving 8 pixels below the link.
        Me.tabMain.Height = Me.ClientSize.Height - 8 - Me.lnkClose.Height - 8 - Me.tabMain.Top
        Me.tflvwEvents.Height = Me.pagEvents.Height - 5 - Me.tflvwEvents.Top
        Me.fraTrackingDetails.Height = Me.pagCarrier.Height - 5 - Me.fraTrackingDetails.Top
        Me.tflvwTrackingDetails.Height = Me.fraTrackingDetails.Height - 5 - Me.tflvwTrackingDetails.Top
        Me.lnkClose.Top = Me.tabMain.Top + Me.tabMain.Height + 8
        Me.lnkSendTrackingUpdate.Top = Me.lnkClose.Top
      End If

    Catch ex As Exception
      'Fail silently...
    End Try

  End Sub

  ''' <summary>
  ''' Runs the layout again on tab change, so the page now shown gets sized from the current form
  ''' size.
  ''' </summary>
  Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
    Me.OnResize(e)
  End Sub

  ''' <summary>
  ''' One handler serves all four options. A radio change raises CheckedChanged on both the button
  ''' turning off and the one turning on, so a single click can reload the events twice.
  ''' </summary>
  Private Sub optDisplayEvents_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optShowNotes.CheckedChanged, optShowTracking.CheckedChanged, optShowNotifications.CheckedChanged, optShowAllEvents.CheckedChanged
    If Not Me.Populating And mbActivated Then
      GetLoadEvents()
    End If
  End Sub

  Private Sub frmTrackLoad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    mbActivated = True
  End Sub

  ''' <summary>
  ''' Opens the note dialog with Me as ReturnForm. On OK it saves a Note event from mintEventDate,
  ''' mstrEventTime and mstrEventComments, passing zeros and blanks for the order, stop and location
  ''' arguments.
  ''' </summary>
  Private Sub lnkAddNote_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNote.LinkClicked
    Dim frmNewNote As frmGenericEvent

    Try
      frmNewNote = New frmGenericEvent("Load")
      frmNewNote.ReturnForm = Me
      Dim intEventTypeID As Integer = EventTypeID.Note
      frmNewNote.EventTypeID = intEventTypeID

      'Show the note dialog
      If frmNewNote.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

        CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).SaveLoadEvent(pRequestSettings, _
                                              pobjUser.CompanyID, _
                                              pobjUser.SubscriberID, _
                                              0, _
                                              mobjLoad.LoadID, _
                                              0, _
                                              0, _
                                              intEventTypeID, _
                                              mintEventDate, _
                                              mstrEventTime, _
                                              0, _
                                              "", _
                                              "", _
                                              "", _
                                              "", _
                                              "", _
                                              mstrEventComments, _
                                              pobjUser.UserName)

        ' When notes are already checked, setting Checked again raises no event, so the reload is
        ' called directly; otherwise checking the option reloads through
        ' optDisplayEvents_CheckedChanged.
        If optShowNotes.Checked = True Then
          GetLoadEvents()
        Else
          optShowNotes.Checked = True
        End If
      End If

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      ' ShowDialog does not dispose the form it shows, so it is disposed here.
      If Not frmNewNote Is Nothing Then
        frmNewNote.Dispose()
      End If
    End Try

  End Sub
#Region "lnkDeleteNote_LinkClicked"
  ''' <summary>
  ''' Deletes the single selected event after the user confirms. Only Note and Tracking events can
  ''' be deleted.
  ''' </summary>
  Private Sub lnkDeleteNote_LinkClicked(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                        Handles lnkDeleteNote.LinkClicked
    Dim intResponse As MsgBoxResult
    Dim datRowSelected As DataRow

    Try
      ' Does nothing unless exactly one row is selected.
      If tflvwEvents.SelectedItems.Count <> 1 Then Exit Sub
      datRowSelected = Me.tflvwEvents.GetItem(CStr(Me.tflvwEvents.SelectedItems(0).Tag))
      If datRowSelected("EventTypeID") = BridaLin.clsTFEnums.EventTypeID.Note Then
        ' DefaultButton2 makes No the default answer.
        intResponse = MsgBox("Are you sure you want to delete the selected note?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
      ElseIf datRowSelected("EventTypeID") = BridaLin.clsTFEnums.EventTypeID.Tracking Then
        intResponse = MsgBox("Are you sure you want to delete the selected tracking update?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
      Else
        ' Any other event type is refused with a message, through the Catch below.
        Throw (New Exception("Events of type '" & datRowSelected("EventTypeDescription") & "' cannot be deleted."))
      End If
      If intResponse = MsgBoxResult.No Then Exit Sub

      CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).DeleteLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, datRowSelected("LoadEventID"), pobjUser.UserName)
      ' After the server delete, only the list item is removed; the event list is not reloaded.
      tflvwEvents.SelectedItems(0).Remove()

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      datRowSelected = Nothing
      ' Runs on both success and failure.
      Call UpdateUI()
    End Try
  End Sub
#End Region
  ''' <summary>
  ''' Opens the location-event dialog for the load's orders. On OK it saves one Tracking event for
  ''' each order ID the dialog passed back through SetLocationEventInfo.
  ''' </summary>
  Private Sub lnkAddTracking_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddTracking.LinkClicked
    Dim frmNewTrackingUpdate As frmLocationEvent
    Dim objLoads As BridaLin.ILoads
    Dim intEventTypeID As Integer
    Dim intCounter As Integer
    Dim dsLoadToTrack As DataSet

    Try
      objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
      ' The load is read fresh from the server, so the dialog gets the stored LoadOrders table
      ' rather than the one held in mobjLoad.
      dsLoadToTrack = objLoads.GetLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mobjLoad.LoadID, False)

      If dsLoadToTrack.Tables(0).Rows.Count = 0 Then
        Throw New Exception("Unable to retrieve load from database.")
      End If

      frmNewTrackingUpdate = New frmLocationEvent(dsLoadToTrack.Tables.Item("LoadOrders"), "Load")
      intEventTypeID = EventTypeID.Tracking
      frmNewTrackingUpdate.EventTypeID = intEventTypeID
      frmNewTrackingUpdate.ReturnForm = Me

      'Show the tracking update dialog
      If frmNewTrackingUpdate.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

        ' Each chosen order gets its own event with the same date, time, location and comments.
        ' Example: order IDs {101, 102} give two SaveLoadEvent calls.
        For intCounter = 0 To UBound(mintEventLoadOrderIDs)
          objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, _
               Me.mobjLoad.LoadID, 0, mintEventLoadOrderIDs(intCounter), intEventTypeID, mintEventDate, _
               mstrEventTime, 0, mstrLocationDescription, mstrLocationCity, mstrLocationState, _
               mstrLocationZip, mstrLocationCountry, mstrEventComments, pobjUser.UserName)

        Next intCounter

        If Me.optShowTracking.Checked = True Then
          'We are already showing tracking notes, so the event handler will not be triggered.  Thus, we need to call GetLoadEvents explicitly:
          GetLoadEvents()

        Else    'Refresh the screen and display tracking notes by simulating the optDisplayEvents_CheckedChanged event:
          Me.optShowTracking.Checked = True
        End If

      End If

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      If Not frmNewTrackingUpdate Is Nothing Then
        frmNewTrackingUpdate.Dispose()
      End If
      objLoads = Nothing

      If Not dsLoadToTrack Is Nothing Then
        dsLoadToTrack.Dispose()
      End If
    End Try

  End Sub

  ''' <summary>
  ''' Runs the same lookup as changing the combo selection, so the current PRO can be tracked again.
  ''' </summary>
  Private Sub lnkGetTrackingInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetTrackingInfo.LinkClicked
    GetCarrierTrackingInfo()
  End Sub
#Region "GetCarrierTrackingInfo"
  ''' <summary>
  ''' Loads the selected freight bill from the server, fills the carrier fields, then calls
  ''' TrackPRONumber. Without a selection it does nothing.
  ''' </summary>
  Private Sub GetCarrierTrackingInfo()
    Dim intLoadInvoiceID As Integer
    Dim tblLoadInvoice As DataTable
    Dim datRow As DataRow

    Try
      If Me.cboPRONumber.SelectedItem Is Nothing Then
        Exit Sub
      End If

      intLoadInvoiceID = CType(Me.cboPRONumber.SelectedItem, ComboItem).ID
      tblLoadInvoice = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetLoadInvoice(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadInvoiceID).Tables(0)

      'We should get one row only:
      If tblLoadInvoice.Rows.Count = 0 Then
        Throw New Exception("Unable to retrieve freight bill from database.")
      End If
      datRow = tblLoadInvoice.Rows(0)

      ' Uses the same rule as the LoadID setter. When the invoice has both a carrier SCAC and a
      ' tracking number, the carrier fields are used; otherwise the agent's name, code and SCAC
      ' are used. A blank agent SCAC then makes TrackPRONumber stop with its SCAC message.
      If datRow("CarrierSCAC").ToString().Trim() <> "" And datRow("CarrierTrackingNumber").ToString().Trim() <> "" Then
        Me.txtCarrierName.Text = Nz(datRow("CarrierName"))
        Me.txtAgentContactCode.Text = Nz(datRow("CarrierSCAC"))
        Me.txtSCAC.Text = Nz(datRow("CarrierSCAC"))
      Else
        Me.txtCarrierName.Text = Nz(datRow("AgentContactName"))
        Me.txtAgentContactCode.Text = Nz(datRow("AgentContactCode"))
        Me.txtSCAC.Text = Nz(datRow("AgentSCACCode"))
      End If


      ' txtSCAC has been set just above, so the lookup uses this invoice's carrier or agent.
      Me.TrackPRONumber()

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      If Not tblLoadInvoice Is Nothing Then
        tblLoadInvoice.Dispose()
      End If
      datRow = Nothing
    End Try
  End Sub
#End Region


  Private Sub lnkSaveTrackingInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSaveTrackingInfo.LinkClicked
    SaveCarrierTrackingInfo()
  End Sub
#Region "SaveCarrierTrackingInfo"
  ''' <summary>
  ''' Sends the cached tracking reply to the server for each saved order on the selected freight
  ''' bill. For orders not yet delivered it then offers to write the reply's POD to their drop-off
  ''' stops.
  ''' </summary>
  Private Sub SaveCarrierTrackingInfo()
    Dim intLoadInvoiceID As Integer
    Dim intLoadInvoiceScreenID As Integer
    Dim objLoads As BridaLin.ILoads
    Dim objLoadOrders As BridaLin.ILoadOrders
    Dim tblLoadInvoice As DataTable
    Dim datRowLoadInvoice As DataRow
    Dim datRowLoadOrder As DataRow
    Dim aryLoadOrderScreenIDs As ArrayList
    Dim intLoadOrderID As Integer
    Dim blnSaveSuccess As Boolean = False

    Dim datPODDateTime As Date
    Dim blnDateIsValid As Boolean
    Dim datRowLoadStop As DataRow

    Try
      If Me.cboPRONumber.SelectedItem Is Nothing Then
        Exit Sub
      End If
      intLoadInvoiceID = CType(Me.cboPRONumber.SelectedItem, ComboItem).ID
      objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
      objLoadOrders = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders)

      intLoadInvoiceScreenID = 0
      ' Finds the invoice's screen ID by scanning the local LoadInvoices rows. When no row
      ' matches, 0 is passed to SetCurrentLoadInvoice.
      For Each datRowLoadInvoice In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
        If datRowLoadInvoice("LoadInvoiceID") = intLoadInvoiceID Then
          intLoadInvoiceScreenID = datRowLoadInvoice("LoadInvoiceScreenID")
          Exit For
        End If
      Next datRowLoadInvoice
      Me.mobjLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)
      aryLoadOrderScreenIDs = Me.mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs

      ' Each order screen ID is looked up with Rows.Find, which uses the LoadOrders table's
      ' primary key. Orders whose LoadOrderID is 0 are skipped.
      For Each intLoadOrderScreenID As Integer In aryLoadOrderScreenIDs
        intLoadOrderID = 0
        datRowLoadOrder = Me.mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
        intLoadOrderID = Nz(datRowLoadOrder("LoadOrderID"))
        If intLoadOrderID <> 0 Then
          ' blnSaveSuccess is overwritten for each order, so the success message and hiding the
          ' link depend on the last capture call made.
          blnSaveSuccess = objLoads.CaptureTFTrackLoadEvent(pRequestSettings, pobjUser.CompanyID, _
                                                            pobjUser.SubscriberID, Me.mobjLoad.LoadID, _
                                                            intLoadOrderID, Me.mobjDSTrackInfoSet, _
                                                            pobjUser.UserName)


          ' Orders already marked Delivered still get the tracking capture but no POD prompt.
          If Convert.ToInt32(Nz(datRowLoadOrder("LoadOrderStatusID"), 0)) <> LoadOrderStatusID.Delivered Then

            If Me.mobjDSTrackInfoSet.Tables.Item(0).Rows(0).Item("PODDate").ToString <> "" Then

              blnDateIsValid = True
              Try
                ' The POD text is parsed with the current culture; if it does not parse, the POD
                ' step is skipped without a message.
                datPODDateTime = Date.Parse(Me.mobjDSTrackInfoSet.Tables.Item(0).Rows(0).Item("PODDate").ToString)
              Catch
                blnDateIsValid = False
              End Try

              If blnDateIsValid Then
                ' Asks once per order whether to update its POD, then whether the delivery was on
                ' time; that answer applies to all the order's drop-off stops.
                If MessageBox.Show("Update POD order # " & datRowLoadOrder("OrderNumber").ToString & "?", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                  Dim booLoadOrderIsOnTime As Boolean
                  Dim datRowLoadStopOrders() As DataRow
                  booLoadOrderIsOnTime = MessageBox.Show("Was the delivery on time?", pstrMsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes

                  ' Stop orders are reached through the LoadOrdersToLoadStopOrders relation.
                  ' Deleted rows are skipped because reading their current values throws, and rows
                  ' with LoadStopOrderID 0 are skipped as unsaved.
                  datRowLoadStopOrders = datRowLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")
                  For intCounter As Integer = 0 To datRowLoadStopOrders.Length - 1
                    With datRowLoadStopOrders(intCounter)
                      If .RowState <> DataRowState.Deleted Then
                        If Nz(.Item("LoadStopOrderID"), 0) <> 0 Then
                          datRowLoadStop = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(.Item("LoadStopScreenID")))
                          ' The stop row is found by its screen ID. With Option Compare Text the
                          ' "D" check also matches a lowercase value.
                          If Not datRowLoadStop Is Nothing AndAlso datRowLoadStop.Item("PickupOrDropoff") = "D" Then
                            ' Passes the stop order, load, stop and order IDs, the reply's POD
                            ' name, the POD date as an integer and the short time string.
                            objLoadOrders.UpdateLoadStopOrderPOD(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                                                 .Item("LoadStopOrderID"), datRowLoadOrder.Item("LoadID"), _
                                                                 datRowLoadStop.Item("LoadStopID"), datRowLoadOrder.Item("LoadOrderID"), _
                                                                 Me.mobjDSTrackInfoSet.Tables.Item(0).Rows(0).Item("PODName").ToString, _
                                                                 ConvertDateToInteger(datPODDateTime), _
            datPODDateTime.ToShortTimeString, "", 0, 0, 0, "", booLoadOrderIsOnTime, "")
                          End If
                        End If
                      End If
                    End With
                  Next intCounter
                End If

              End If

            End If

          End If
        End If
      Next intLoadOrderScreenID

      ' Hiding the link means another save needs a new lookup first, since only TrackPRONumber
      ' shows it again.
      If blnSaveSuccess Then
        Me.lnkSaveTrackingInfo.Visible = False
        MsgBox("Tracking Information Saved Successfully.", , pstrMsgBoxTitle)
      End If

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      If Not tblLoadInvoice Is Nothing Then
        tblLoadInvoice.Dispose()
      End If
      datRowLoadOrder = Nothing
      objLoads = Nothing
    End Try
  End Sub
#End Region
#Region "UpdatePickupDateTime"
  ''' <summary>
  ''' Context-menu handler: parses the date/time of the selected detail row, then applies it as the
  ''' pickup time for the selected freight bill's orders.
  ''' </summary>
  Private Sub UpdatePickupDateTime(ByVal sender As Object, ByVal e As EventArgs)
    Dim datPickupDateTime As Date
    Dim datRow As DataRow

    Try
      If tflvwTrackingDetails.SelectedItems.Count <> 1 Then Exit Sub
      datRow = tflvwTrackingDetails.GetItem(CStr(tflvwTrackingDetails.SelectedItems(0).Tag))
      Try
        ' A parse failure is replaced with a plain message for the user.
        datPickupDateTime = Date.Parse(datRow.Item("EventDate"))
      Catch ex As Exception
        Throw New Exception("Could not parse date/time of selected event.")
      End Try
      UpdatePickupDateTime(datPickupDateTime)
    Catch ex As Exception
      basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
  ''' <summary>
  ''' Needs a selected PRO entry; without one the ID read throws and the error is shown. It uses the
  ''' same invoice-to-order walk as SaveCarrierTrackingInfo, but writes only pickup stops and asks
  ''' for each saved order whether the pickup was on time.
  ''' </summary>
  Private Sub UpdatePickupDateTime(ByVal datPickupDateTime As Object)
    Dim intLoadInvoiceID As Integer
    Dim intLoadInvoiceScreenID As Integer
    Dim objLoads As BridaLin.ILoads
    Dim objLoadOrders As BridaLin.ILoadOrders
    Dim datRowLoadInvoice As DataRow
    Dim datRowLoadOrder As DataRow
    Dim aryLoadOrderScreenIDs As ArrayList
    Dim blnSaveSuccess As Boolean = False

    Dim datRowLoadStop As DataRow

    Try
      intLoadInvoiceID = CType(Me.cboPRONumber.SelectedItem, ComboItem).ID
      objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
      objLoadOrders = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders)

      intLoadInvoiceScreenID = 0
      For Each datRowLoadInvoice In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
        If datRowLoadInvoice("LoadInvoiceID") = intLoadInvoiceID Then
          intLoadInvoiceScreenID = datRowLoadInvoice("LoadInvoiceScreenID")
          Exit For
        End If
      Next datRowLoadInvoice
      Me.mobjLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)
      aryLoadOrderScreenIDs = Me.mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs

      For Each intLoadOrderScreenID As Integer In aryLoadOrderScreenIDs
        datRowLoadOrder = Me.mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
        If CInt(Nz(datRowLoadOrder("LoadOrderID"))) <> 0 Then
          Dim booLoadOrderIsOnTime As Boolean
          Dim datRowLoadStopOrders() As DataRow

          booLoadOrderIsOnTime = MessageBox.Show("Was the pickup for order " & datRowLoadOrder("OrderNumber").ToString & " on time?", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes

          datRowLoadStopOrders = datRowLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")
          For intCounter As Integer = 0 To datRowLoadStopOrders.Length - 1
            With datRowLoadStopOrders(intCounter)
              If .RowState <> DataRowState.Deleted Then
                If Nz(.Item("LoadStopOrderID"), 0) <> 0 Then
                  datRowLoadStop = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(.Item("LoadStopScreenID")))
                  If Not datRowLoadStop Is Nothing AndAlso datRowLoadStop.Item("PickupOrDropoff") = "P" Then    'Make sure we don't wipe out the dropoff date and driver
                    ' The parameter is typed Object, so ToShortTimeString is resolved at run time;
                    ' both callers pass a Date. The POD name argument is blank for pickups.
                    blnSaveSuccess = objLoadOrders.UpdateLoadStopOrderPOD(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, .Item("LoadStopOrderID"), datRowLoadOrder.Item("LoadID"), datRowLoadStop.Item("LoadStopID"), datRowLoadOrder.Item("LoadOrderID"), "", ConvertDateToInteger(datPickupDateTime), datPickupDateTime.ToShortTimeString, "", 0, 0, 0, "", booLoadOrderIsOnTime, "")
                  End If
                End If
              End If
            End With
          Next intCounter
        End If
      Next intLoadOrderScreenID

      ' The message appears only when the last update call made reported success.
      If blnSaveSuccess Then
        MsgBox("Pickup date updated.", , pstrMsgBoxTitle)
      End If

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
  ''' <summary>
  ''' Works like the pickup update, but orders already marked Delivered get an information message
  ''' and are skipped. For the rest it writes the date to drop-off stops, with the POD name taken
  ''' from txtPodName, which the user can edit.
  ''' </summary>
  Private Sub UpdatePODDateTime(ByVal datPODDateTime As Object)
    Dim intLoadInvoiceID As Integer
    Dim intLoadInvoiceScreenID As Integer
    Dim objLoads As BridaLin.ILoads
    Dim objLoadOrders As BridaLin.ILoadOrders
    Dim datRowLoadInvoice As DataRow
    Dim datRowLoadOrder As DataRow
    Dim aryLoadOrderScreenIDs As ArrayList
    Dim blnSaveSuccess As Boolean = False

    Dim datRowLoadStop As DataRow

    Try
      intLoadInvoiceID = CType(Me.cboPRONumber.SelectedItem, ComboItem).ID
      objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
      objLoadOrders = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders)

      intLoadInvoiceScreenID = 0
      For Each datRowLoadInvoice In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
        If datRowLoadInvoice("LoadInvoiceID") = intLoadInvoiceID Then
          intLoadInvoiceScreenID = datRowLoadInvoice("LoadInvoiceScreenID")
          Exit For
        End If
      Next datRowLoadInvoice
      Me.mobjLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)
      aryLoadOrderScreenIDs = Me.mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs

      For Each intLoadOrderScreenID As Integer In aryLoadOrderScreenIDs
        datRowLoadOrder = Me.mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
        If CInt(Nz(datRowLoadOrder("LoadOrderID"))) <> 0 Then
          If Convert.ToInt32(Nz(datRowLoadOrder("LoadOrderStatusID"), 0)) = LoadOrderStatusID.Delivered Then
            MessageBox.Show("Order " & datRowLoadOrder("OrderNumber").ToString & " is already marked as delivered.", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
          Else
            Dim booLoadOrderIsOnTime As Boolean
            Dim datRowLoadStopOrders() As DataRow

            booLoadOrderIsOnTime = MessageBox.Show("Was the delivery for order " & datRowLoadOrder("OrderNumber").ToString & " on time?", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes
            datRowLoadStopOrders = datRowLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")

            For intCounter As Integer = 0 To datRowLoadStopOrders.Length - 1
              With datRowLoadStopOrders(intCounter)
                If .RowState <> DataRowState.Deleted Then
                  If Nz(.Item("LoadStopOrderID"), 0) <> 0 Then
                    datRowLoadStop = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(.Item("LoadStopScreenID")))
                    If Not datRowLoadStop Is Nothing AndAlso datRowLoadStop.Item("PickupOrDropoff") = "D" Then
                      blnSaveSuccess = objLoadOrders.UpdateLoadStopOrderPOD(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, .Item("LoadStopOrderID"), datRowLoadOrder.Item("LoadID"), datRowLoadStop.Item("LoadStopID"), datRowLoadOrder.Item("LoadOrderID"), Me.txtPodName.Text, ConvertDateToInteger(datPODDateTime), datPODDateTime.ToShortTimeString, "", 0, 0, 0, "", booLoadOrderIsOnTime, "")
                    End If
                  End If
                End If
              End With
            Next intCounter
          End If
        End If
      Next intLoadOrderScreenID

      If blnSaveSuccess Then
        MsgBox("POD information updated.", , pstrMsgBoxTitle)
      End If

    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
#End Region
  Public Overrides Sub UpdateUI()
    Try
      ' Checks that the menu item exists before using it, since InitializeForm may not have
      ' created it yet.
      If Me.mmnuUpdatePickupDateTime IsNot Nothing Then
        Me.mmnuUpdatePickupDateTime.Visible = (Me.tflvwTrackingDetails.SelectedItems.Count = 1)
      End If
    Catch ex As Exception
      Call basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub

  ''' <summary>
  ''' Uses the pickup date shown in txtPickupDate. A blank or unparsable value stops with a message
  ''' before any prompt, and nothing is written unless the user answers Yes.
  ''' </summary>
  Private Sub lnkUpdatePickupDateTime_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdatePickupDateTime.LinkClicked
    Dim datPickupDateTime As Date

    Try
      Try
        datPickupDateTime = Date.Parse(txtPickupDate.Text)
      Catch ex As Exception
        Throw New Exception("Pickup date/time value is blank or invalid.")
      End Try
      If MessageBox.Show("Update pickup date/time to this value?", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        Me.UpdatePickupDateTime(datPickupDateTime)
      End If
    Catch ex As Exception
      basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub
  ''' <summary>
  ''' Same flow as the pickup link, but for txtPodDate, which may hold the status date copied in by
  ''' TrackPRONumber.
  ''' </summary>
  Private Sub lnkUpdatePODDateTime_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdatePODDateTime.LinkClicked
    Dim datPODDateTime As Date

    Try
      Try
        datPODDateTime = Date.Parse(Me.txtPodDate.Text)
      Catch ex As Exception
        Throw New Exception("POD date/time value is blank or invalid.")
      End Try
      If MessageBox.Show("Update POD date/time to this value?", pstrMsgBoxTitle, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        Me.UpdatePODDateTime(datPODDateTime)
      End If
    Catch ex As Exception
      basErrorHandler.ShowErrorMsg(ex, False)
    End Try
  End Sub

  ''' <summary>
  ''' Fills the email dialog with a tracking update or delivery notice for this load, addressed to
  ''' every distinct order and stop contact, and shows it modally.
  ''' </summary>
  Private Sub lnkSendTrackingUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSendTrackingUpdate.LinkClicked
    Dim frmSendMail As frmSendEmail
    Dim strBody As String
    Dim colToAddresses As Collection
    Dim strToAddress As String
    Dim rowLoadOrder As DataRow
    Dim booDeliveryNotification As Boolean = False
    Dim datPODDate As DateTime

    Try
      frmSendMail = New frmSendEmail
      With frmSendMail
        If pobjUser.CompanyID <= 4 Then .SetFromEmailAddress("tracking@northwind-freight.example")
        .ReturnForm = Me
        .LoadID = Me.mobjLoad.LoadID

        ' The email is a delivery notice exactly when txtPodDate parses as a date; otherwise it is
        ' a status update.
        Try
          datPODDate = Date.Parse(Me.txtPodDate.Text)
          booDeliveryNotification = True
        Catch
          booDeliveryNotification = False
        End Try

        .EventComments = IIf(booDeliveryNotification, "Delivered", Me.txtCurrentStatus.Text)

        ' CompanyID values of 4 or less get a fixed sender address, subject prefix and greeting;
        ' other companies use the subscriber name.
        If pobjUser.CompanyID <= 4 Then
          .SetSubject("Northwind Load ID " & Me.mobjLoad.LoadID & " - " & IIf(booDeliveryNotification, "Delivery Notification", "Tracking Update"))
        Else
          .SetSubject(pobjUser.SubscriberName & " Load ID " & Me.mobjLoad.LoadID & " - " & IIf(booDeliveryNotification, "Delivery Notification", "Tracking Update"))
        End If

        If pobjUser.CompanyID <= 4 Then
          strBody = "Thank you for shipping with Northwind Freight!"
        Else
          strBody = "Thank you for shipping with " & pobjUser.SubscriberName & "!"
        End If
        ' Example for a status update: greeting, blank line, update sentence, blank line, then
        ' Carrier, Carrier Tracking # (the combo text), Current Status and Estimated Delivery Date
        ' lines.
        If booDeliveryNotification Then
          strBody &= ControlChars.CrLf & ControlChars.CrLf & "Your shipment, Load ID " & Me.mobjLoad.LoadID & ", has been delivered:"
        Else
          strBody &= ControlChars.CrLf & ControlChars.CrLf & "We have a tracking update for your shipment, Load ID " & Me.mobjLoad.LoadID & ":"
        End If

        strBody &= ControlChars.CrLf & ControlChars.CrLf
        strBody &= "Carrier: " & Me.txtCarrierName.Text
        strBody &= ControlChars.CrLf & "Carrier Tracking #: " & Me.cboPRONumber.Text
        If booDeliveryNotification Then
          strBody &= ControlChars.CrLf & "Delivery Date: " & datPODDate.ToString
        Else
          strBody &= ControlChars.CrLf & "Current Status: " & Me.txtCurrentStatus.Text
          strBody &= ControlChars.CrLf & "Estimated Delivery Date: " & Me.txtDeliveryDate.Text
        End If

        If booDeliveryNotification Then
          ' Company ID 4 gets an extra closing sentence; other delivery notices end with a generic
          ' thank-you.
          If pobjUser.CompanyID = 4 Then
            strBody &= ControlChars.CrLf & ControlChars.CrLf & "Please visit www.northwind-freight.example for future shipments. We appreciate your business!"
          Else
            strBody &= ControlChars.CrLf & ControlChars.CrLf & "We appreciate your business!"
          End If
        End If

        .SetBody(strBody)

        ' Each address is used as its own Collection key, so adding a repeat throws; the empty
        ' Catch drops it and each address is added only once.
        colToAddresses = New Collection
        For Each rowLoadOrder In Me.mobjLoad.LoadDataSet.Tables.Item("LoadOrders").Rows
          If rowLoadOrder.Item("OrderContactPersonEmail").ToString <> "" Then
            Try
              colToAddresses.Add(rowLoadOrder.Item("OrderContactPersonEmail").ToString, rowLoadOrder.Item("OrderContactPersonEmail").ToString)
            Catch
            End Try
          End If
        Next rowLoadOrder
        ' Stop contact addresses go into the same collection, so an address shared by an order
        ' contact and a stop contact is listed once.
        For Each rowLoadOrder In Me.mobjLoad.LoadDataSet.Tables.Item("LoadStops").Rows
          If rowLoadOrder.Item("StopContactPersonEmail").ToString <> "" Then
            Try
              colToAddresses.Add(rowLoadOrder.Item("StopContactPersonEmail").ToString, rowLoadOrder.Item("StopContactPersonEmail").ToString)
            Catch
            End Try
          End If
        Next rowLoadOrder

        For Each strToAddress In colToAddresses
          .AddEmailTo(strToAddress)
        Next strToAddress

        ' The email method is set just before the dialog opens; the dialog is disposed in Finally
        ' whatever the user does.
        .EmailMethod = frmSendEmail.eEmailMethod.TrackingUpdateEmail
        .ShowDialog(pfrmMDIMain)
      End With

    Catch ex As Exception
      basErrorHandler.ShowErrorMsg(ex, False)
    Finally
      If Not frmSendMail Is Nothing Then
        frmSendMail.Dispose()
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Closing runs OnClosing, which clears Modified first.
  ''' </summary>
  Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
    Me.Close()
  End Sub
End Class
