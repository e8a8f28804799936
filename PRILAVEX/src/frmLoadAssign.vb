' Shows the stops of one load and lets the user assign drivers and equipment to the checked stops,
' or remove them. SetLoadObject stores the load and calls RefreshScreen, which loads the stops,
' driver assignments and equipment assignments into one DataSet from the remote ILoads service,
' checks every stop, and filters both assignment lists to the checked stops. The add links and
' quick-add boxes set DriverID or EquipmentID, then run AssignDriverToStops or
' AssignEquipmentToStops. Each add or remove shows an event dialog first, sends the stored event
' date, time and comments to the service, and reloads through RefreshScreen. Option Compare Text
' makes the string tests here case-insensitive.
Option Compare Text

Public Class frmLoadAssign
    Inherits frmTFBase

    ''' <summary>
    ''' These flags gate the add and remove links in UpdateUI; they default to False, so the caller
    ''' must set them or every link stays disabled.
    ''' </summary>
    Public CanAssignDrivers As Boolean
    Public CanAssignEquipment As Boolean

    ''' <summary>
    ''' Set only by SetLoadObject; LoadID reports 0 while it is Nothing.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad

    ''' <summary>
    ''' Holds the LoadStops, LoadStopDrivers and LoadStopEquipment tables; RefreshScreen replaces it
    ''' on every reload, and the filtering and open-item code read it.
    ''' </summary>
    Private mobjDSAssignments As DataSet

    ''' <summary>
    ''' AssignDriverToStops and AssignEquipmentToStops read these IDs, so one must be set through
    ''' its property before either method runs.
    ''' </summary>
    Private mintDriverID As Integer
    Private mintEquipmentID As Integer
    ''' <summary>
    ''' Event values passed to every add and delete call; they hold whatever SetEventInfo last
    ''' stored.
    ''' </summary>
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String

    Private mnuDriversOpenDriver As MenuItem
    Private mnuEquipmentOpenEquipment As MenuItem

    ''' <summary>
    ''' True only while the driver quick-add lookup found no match; lnkAddDriver_LinkClicked then
    ''' moves the typed text into the search dialog.
    ''' </summary>
    Private mbDriverQuickAddError As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    Private Sub InitializeForm()
        ' The context menus are created in code, so UpdateUI can show the Open items only when a
        ' row is selected.
        TFInitializeForm()

        tflvwDrivers.ContextMenu = New ContextMenu
        mnuDriversOpenDriver = tflvwDrivers.ContextMenu.MenuItems.Add( _
                    "Open Driver", AddressOf OpenDriver)

        ' Multi-select lets one remove action delete several assignment rows in one pass.
        tflvwDrivers.MultiSelect = True

        tflvwEquipment.ContextMenu = New ContextMenu
        mnuEquipmentOpenEquipment = tflvwEquipment.ContextMenu.MenuItems.Add( _
                    "Open Equipment", AddressOf OpenEquipment)

        tflvwEquipment.MultiSelect = True
    End Sub

    ''' <summary>
    ''' If the first load of data fails, the form disposes itself and skips UpdateUI, so the caller
    ''' must not show it after an error.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)
        Dim bFatalError As Boolean

        Try
            mobjLoad = objLoad

            ' The lists are read from the server by LoadID, so unsaved edits in objLoad are not
            ' reflected in them.
            If objLoad.IsLoadModified Then
                MsgBox("Warning! There are unsaved modifications on this load, which could result in inconsistencies.", MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
            End If

            RefreshScreen()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            bFatalError = True
        Finally
            If bFatalError Then
                Me.Dispose()
            Else
                UpdateUI()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all three lists from the server and rethrows any error to the caller. Each caller
    ''' catches it, including SetLoadObject.
    ''' </summary>
    Private Sub RefreshScreen()
        Dim objLoads As BridaLin.ILoads
        Dim objItem As ListViewItem
        Dim bOldPopulating As Boolean

        Try
            ' The old Populating value is restored in Finally rather than set to False, so a
            ' reload during another populate does not end that one early.
            bOldPopulating = Populating
            Populating = True

            Cursor.Current = Cursors.WaitCursor

            objLoads = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.ILoads,BridaLin")), _
                        BridaLin.ILoads)
            mobjDSAssignments = objLoads.GetLoadDriversAndEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadID, pobjUser.UserName)

            SetupColumnHeaders("tflvwLoadStops")
            tflvwLoadStops.SetDataTable(mobjDSAssignments.Tables("LoadStops"), "LoadStopID")

            ' Check all stops
            For Each objItem In tflvwLoadStops.Items
                ' Checking items fires ItemCheck, which returns at once because Populating is
                ' True.
                objItem.Checked = True
            Next

            ' Update assignment screen
            StopSelectionChanged("")

        Catch ex As Exception
            Throw ex
        Finally
            objLoads = Nothing

            Populating = bOldPopulating

            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public ReadOnly Property LoadID() As Integer
        Get
            If mobjLoad Is Nothing Then
                Return 0
            Else
                Return mobjLoad.LoadID
            End If
        End Get
    End Property

    Public WriteOnly Property DriverID() As Integer
        Set(ByVal Value As Integer)
            mintDriverID = Value
        End Set
    End Property

    Public WriteOnly Property EquipmentID() As Integer
        Set(ByVal Value As Integer)
            mintEquipmentID = Value
        End Set
    End Property

    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments
    End Sub

    ''' <summary>
    ''' Clears the named list and defines its columns. The first argument of each column is the
    ''' field it binds to. A name that matches no case does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        Select Case strListview
            Case "tflvwLoadStops"
                With tflvwLoadStops
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left)
                    .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left)
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center)
                    .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("NumberOfDrivers", "Drivers", 80, HorizontalAlignment.Center, "Integer")
                    .TFAddColumn("NumberOfEquipment", "Equipment", 80, HorizontalAlignment.Center, "Integer")
                End With
            Case "tflvwDrivers"
                With tflvwDrivers
                    .TFClear()
                    .TFAddColumn("LoadEventID", "Event ID", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("StopSequence", "Stop No", 50, HorizontalAlignment.Center, "ID")
                    .TFAddColumn("DriverNumber", "Driver #", 80, HorizontalAlignment.Left)
                    .TFAddColumn("DriverName", "Driver Name", 120, HorizontalAlignment.Left)
                    .TFAddColumn("AssignedBy", "Assigned By", 80, HorizontalAlignment.Left)
                    .TFAddColumn("AssignedDate", "Assigned", 120, HorizontalAlignment.Left, "TFDateTime")
                End With
            Case "tflvwEquipment"
                With tflvwEquipment
                    .TFClear()
                    .TFAddColumn("LoadEventID", "Event ID", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("StopSequence", "Stop No", 50, HorizontalAlignment.Center, "ID")
                    .TFAddColumn("EquipmentNumber", "Equipment #", 80, HorizontalAlignment.Left)
                    .TFAddColumn("EquipmentDescription", "Equipment Desc.", 120, HorizontalAlignment.Left)
                    .TFAddColumn("Category1Name", "Category", 100, HorizontalAlignment.Left)
                    .TFAddColumn("Category2Name", "Sub-Category", 100, HorizontalAlignment.Left)
                    .TFAddColumn("AssignedBy", "Assigned By", 80, HorizontalAlignment.Left)
                    .TFAddColumn("AssignedDate", "Assigned", 120, HorizontalAlignment.Left, "TFDateTime")
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Refills the driver and equipment lists with rows for the given comma-separated LoadStopIDs.
    ''' If the list is empty, it uses the Tags of the checked stops. For example, checked stops
    ''' tagged 12 and 15 give the filter "LoadStopID IN (12,15)", sorted by StopSequence.
    ''' </summary>
    Private Sub StopSelectionChanged(ByVal strLoadStopIDList As String)
        Dim arrRows() As DataRow
        Dim objItem As ListViewItem

        Try
            ' Resetting the headers first clears both lists, so if no stop qualifies they are left
            ' empty.
            SetupColumnHeaders("tflvwDrivers")
            SetupColumnHeaders("tflvwEquipment")

            If strLoadStopIDList = "" Then
                For Each objItem In tflvwLoadStops.CheckedItems
                    If strLoadStopIDList = "" Then
                        strLoadStopIDList = objItem.Tag
                    Else
                        strLoadStopIDList = strLoadStopIDList & "," & objItem.Tag
                    End If
                Next
            End If

            If strLoadStopIDList = "" Then Exit Sub

            strLoadStopIDList = "(" & strLoadStopIDList & ")"

            ' The stop Tags are joined into the filter text as they are, so each Tag must be a
            ' numeric LoadStopID.
            arrRows = mobjDSAssignments.Tables("LoadStopDrivers").Select("LoadStopID IN " & strLoadStopIDList, "StopSequence")
            tflvwDrivers.SetDataTable(arrRows, "LoadStopDriverID")

            arrRows = mobjDSAssignments.Tables("LoadStopEquipment").Select("LoadStopID IN " & strLoadStopIDList, "StopSequence")
            tflvwEquipment.SetDataTable(arrRows, "LoadStopEquipmentID")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            arrRows = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Opens the driver log as a modal child of the main MDI form. A new load with LoadID 0 is
    ''' rejected before the dialog is created. Finally disposes the dialog only if it was created.
    ''' </summary>
    Private Sub lnkDriverLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDriverLog.LinkClicked
        Dim frmTemp As frmLoadDriverLog

        Try
            If mobjLoad.LoadID = 0 Then Throw New Exception("You must save new loads before editing driver information.")

            frmTemp = New frmLoadDriverLog
            frmTemp.ReturnForm = Me
            frmTemp.SetLoadObject(mobjLoad)
            frmTemp.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Add links need permission and at least one checked stop. Remove links also need a selected
    ''' row in their list. The Open menu items appear only while a row is selected.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lnkAddDriver.Enabled = CanAssignDrivers And tflvwLoadStops.CheckedItems.Count > 0
        lnkRemoveDriver.Enabled = CanAssignDrivers And tflvwLoadStops.CheckedItems.Count > 0 And tflvwDrivers.SelectedItems.Count > 0

        lnkAddEquipment.Enabled = CanAssignEquipment And tflvwLoadStops.CheckedItems.Count > 0
        lnkRemoveEquipment.Enabled = CanAssignEquipment And tflvwLoadStops.CheckedItems.Count > 0 And tflvwEquipment.SelectedItems.Count > 0

        mnuDriversOpenDriver.Visible = tflvwDrivers.SelectedItems.Count > 0

        mnuEquipmentOpenEquipment.Visible = tflvwEquipment.SelectedItems.Count > 0

        MyBase.UpdateUI()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)

            ' Width changes are applied only while the resize width is at least the form's minimum
            ' width, so controls never shrink below the designed layout.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraStops.Width = Me.ClientRectangle.Width - (fraStops.Left * 2)
                tflvwLoadStops.Width = fraStops.Width - (tflvwLoadStops.Left * 2)

                fraAssignments.Width = fraStops.Width
                ' The driver list fills the frame except for the button panel to its right and a
                ' 2-pixel gap on each side of the panel. The equipment list and its panels are
                ' then lined up with it.
                tflvwDrivers.Width = fraAssignments.Width - 2 - panDrivers.Width - 2 - tflvwDrivers.Left

                ' Right-aligns the quick-add panel with the right edge of the driver list.
                panQuickAddDriver.Left = tflvwDrivers.Left + tflvwDrivers.Width - panQuickAddDriver.Width

                panDrivers.Left = tflvwDrivers.Left + tflvwDrivers.Width + 2

                tflvwEquipment.Width = tflvwDrivers.Width

                panQuickAddEquipment.Left = tflvwEquipment.Left + tflvwEquipment.Width - panQuickAddEquipment.Width

                panEquipment.Left = panDrivers.Left
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The stops frame gets one third of the height left after margins, and the
                ' assignments frame gets the other two thirds. For example, client height 600 and
                ' fraStops.Top 10 give (600-8-5-10)/3 = 192.3, so the height is 192,
                ' fraAssignments.Height is 384 and fraAssignments.Top is 207.
                fraStops.Height = ((Me.ClientRectangle.Height - (2 * 4) - 5 - fraStops.Top) / 3)
                tflvwLoadStops.Height = fraStops.Height - 5 - tflvwLoadStops.Top

                fraAssignments.Height = fraStops.Height * 2
                fraAssignments.Top = fraStops.Top + fraStops.Height + 5
                ' Equipment takes the upper half of the space left after the driver label and
                ' gaps. The driver list gets the same height below lblDrivers.
                tflvwEquipment.Height = (fraAssignments.Height - 5 - 5 - lblDrivers.Height - 5 - tflvwEquipment.Top) / 2
                tflvwDrivers.Height = tflvwEquipment.Height

                lblDrivers.Top = tflvwEquipment.Top + tflvwEquipment.Height + 5
                lnkDriverLog.Top = lblDrivers.Top - 3
                panQuickAddDriver.Top = lblDrivers.Top
                tflvwDrivers.Top = lblDrivers.Top + lblDrivers.Height + 5
                panDrivers.Top = tflvwDrivers.Top
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so CheckedItems still shows the old state.
    ''' The list is built from the new value of the changed item plus every other checked item. For
    ''' example, with stop 3 checked, checking stop 7 gives "7,3", and unchecking stop 3 when it is
    ''' the only one gives "".
    ''' </summary>
    Private Sub tflvwLoadStops_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwLoadStops.ItemCheck
        Dim strSelectedStops As String
        Dim objItem As ListViewItem

        Try
            ' Ignores checks made while loading and before the form is first shown.
            If Populating Then Exit Sub
            If Not HasBeenShown Then Exit Sub

            strSelectedStops = ""

            If e.NewValue = CheckState.Checked Then
                objItem = tflvwLoadStops.Items(e.Index)
                strSelectedStops = objItem.Tag
            End If

            'cycle stops
            For Each objItem In tflvwLoadStops.CheckedItems
                If objItem.Index <> e.Index Then
                    If strSelectedStops = "" Then
                        strSelectedStops = objItem.Tag
                    Else
                        strSelectedStops = strSelectedStops & "," & objItem.Tag
                    End If
                End If
            Next

            ' With no stops left, only the lists are cleared. Calling StopSelectionChanged with ""
            ' would rebuild from CheckedItems, which still holds the item being unchecked.
            If strSelectedStops = "" Then
                SetupColumnHeaders("tflvwDrivers")
                SetupColumnHeaders("tflvwEquipment")
            Else
                StopSelectionChanged(strSelectedStops)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the driver in mintDriverID to every checked stop. It reads the driver from the
    ''' server first, asks for confirmation if the driver is Unavailable, and stops if
    ''' CheckDriverPhysical returns False. The add call is sent only if the event dialog returns OK,
    ''' and the screen is then reloaded.
    ''' </summary>
    Private Sub AssignDriverToStops()
        Dim arrLoadStops() As Integer
        Dim i As Integer
        Dim frmTemp As frmGenericEvent
        Dim objItem As ListViewItem

        Dim dtemp As DataSet
        Dim drDriver As DataRow

        Dim intStatusID As Integer
        Dim strStatus As String

        Try
            If tflvwLoadStops.CheckedItems.Count = 0 Then Throw New Exception("Please check at least one stop to assign a driver.")

            ' The array is zero-based, so its upper bound is count minus one.
            ReDim arrLoadStops(tflvwLoadStops.CheckedItems.Count - 1)

            i = 0
            For Each objItem In tflvwLoadStops.CheckedItems
                arrLoadStops(i) = objItem.Tag
                i += 1
            Next

            'grab the driver
            dtemp = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers). _
                GetDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDriverID)
            ' An empty result means mintDriverID matched no driver, for example if it was never
            ' set and is still 0.
            If dtemp.Tables(0).Rows.Count = 0 Then Throw New Exception("Driver not found in database.")
            drDriver = dtemp.Tables(0).Rows(0)

            ' A null status becomes 0, which passes the Unavailable test.
            intStatusID = Nz(drDriver("DriverStatusID"), 0)
            strStatus = Nz(drDriver("DriverStatusDescription"))

            'check status
            If intStatusID = BridaLin.clsTFEnums.DriverStatusID.Unavailable Then
                ' DefaultButton2 makes No the default, so pressing Enter cancels the assignment.
                If MsgBox("Driver's status is currently '" & strStatus & "'. Are you sure you want to continue?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            'check phys exp date
            If Not CheckDriverPhysical(drDriver) Then Exit Sub

            frmTemp = New frmGenericEvent("Load")
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                AddDriverToLoadStops(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDriverID, arrLoadStops, mintEventDate, mstrEventTime, mstrEventComments, pobjUser.UserName)

                RefreshScreen()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            objItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Opens the driver search, filtered to Available drivers, and assigns the chosen driver to the
    ''' checked stops when the dialog returns OK. The quick-add box also calls this handler with e
    ''' as Nothing, which works because e is not used.
    ''' </summary>
    Private Sub lnkAddDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddDriver.LinkClicked
        Dim frmTemp As frmDriverSearch

        Try
            If tflvwLoadStops.CheckedItems.Count = 0 Then Throw New Exception("Please check at least one stop to assign a driver.")

            frmTemp = New frmDriverSearch
            frmTemp.SetStatus(BridaLin.clsTFEnums.DriverStatusID.Available)

            ' After a failed quick-add lookup, the typed number becomes the LastName search term
            ' and the box is cleared.
            If mbDriverQuickAddError Then
                frmTemp.LastName = txtDriverNumber.Text
                txtDriverNumber.Text = ""
            End If

            frmTemp.ReturnForm = Me
            frmTemp.Search()
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                AssignDriverToStops()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected driver row after a confirmation and an event dialog. Each row sends
    ''' its own LoadStopDriverID, DriverID and LoadStopID. For 2 checked stops and 1 selected
    ''' driver, the prompt reads "stops/driver".
    ''' </summary>
    Private Sub lnkRemoveDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemoveDriver.LinkClicked
        Dim frmTemp As frmGenericEvent
        Dim objItem As ListViewItem
        Dim drSelectedDriver As DataRow

        Try
            If tflvwDrivers.SelectedItems.Count < 1 Then Exit Sub
            If tflvwLoadStops.CheckedItems.Count < 1 Then Exit Sub

            If MsgBox("Are you sure you want to unassign the selected stop" & _
                    IIf(tflvwLoadStops.CheckedItems.Count = 1, "", "s") & "/driver" & _
                    IIf(tflvwDrivers.SelectedItems.Count = 1, "", "s"), _
                MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            frmTemp = New frmGenericEvent("Driver")
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                For Each objItem In tflvwDrivers.SelectedItems
                    ' The Tag is the key that GetItem uses to return the bound DataRow. A Nothing
                    ' result ends the loop, and rows already deleted stay deleted.
                    drSelectedDriver = tflvwDrivers.GetItem(objItem.Tag)

                    If drSelectedDriver Is Nothing Then Throw New Exception("Could not find driver assignment record in underlying dataset.")

                    CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                        DeleteLoadStopDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drSelectedDriver("LoadStopDriverID")), CInt(drSelectedDriver("DriverID")), CInt(drSelectedDriver("LoadStopID")), mintEventDate, mstrEventTime, mstrEventComments, pobjUser.UserName)
                Next
            End If

            ' The screen is reloaded whatever the event dialog returned.
            RefreshScreen()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drSelectedDriver = Nothing

            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            objItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Assigns the equipment in mintEquipmentID to every checked stop. It asks for confirmation if
    ''' the equipment is OutOfService. It also asks whether to add the equipment's default driver
    ''' and linked equipment, and sends both answers as flags with the add call once the event
    ''' dialog returns OK.
    ''' </summary>
    Private Sub AssignEquipmentToStops()
        Dim intLoadStops() As Integer
        Dim objItem As ListViewItem
        Dim i As Integer
        Dim frmTemp As frmGenericEvent
        Dim bAddDriver As Boolean = False
        Dim bAddLinkedEquipment As Boolean = False

        Dim dtemp As DataSet
        Dim dr As DataRow
        Dim intStatusID As Integer
        Dim strStatus As String
        Dim strDefaultDriverName As String
        Dim strLinkedEquipmentNumber As String

        Try
            If tflvwLoadStops.CheckedItems.Count = 0 Then Throw New Exception("Please check at least one stop to assign equipment.")

            ReDim intLoadStops(tflvwLoadStops.CheckedItems.Count - 1)

            i = 0
            For Each objItem In tflvwLoadStops.CheckedItems
                intLoadStops(i) = objItem.Tag
                i += 1
            Next

            'grab the equipment
            dtemp = CType(pobjRemotingHelper.GetObject( _
            Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment). _
                        GetEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEquipmentID)

            If dtemp.Tables(0).Rows.Count = 0 Then Throw New Exception("An error occurred retrieving equipment information.")
            dr = dtemp.Tables(0).Rows(0)

            intStatusID = Nz(dr("EquipmentStatusID"), 0)
            strStatus = Nz(dr("EquipmentStatusDescription"))

            'check status
            If intStatusID = BridaLin.clsTFEnums.EquipmentStatusID.OutOfService Then
                If MsgBox("Equipment's status is currently '" & strStatus & "'. Are you sure you want to continue?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            'check for linked driver
            If Nz(dr("DefaultDriverID"), 0) <> 0 Then
                strDefaultDriverName = Nz(dr("DefaultDriverName"))

                bAddDriver = MsgBox("Add the driver '" & strDefaultDriverName & "' for selected equipment?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes
            End If

            'check for linked equipment
            If Nz(dr("LinkedEquipmentID"), 0) <> 0 Then
                strLinkedEquipmentNumber = Nz(dr("LinkedEquipmentNumber"))

                bAddLinkedEquipment = MsgBox("Add linked equipment number '" & strLinkedEquipmentNumber & "' for selected equipment?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes
            End If

            frmTemp = New frmGenericEvent("Load")
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                AddEquipmentToLoadStops(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEquipmentID, intLoadStops, mintEventDate, mstrEventTime, mstrEventComments, bAddDriver, bAddLinkedEquipment, pobjUser.UserName)

                RefreshScreen()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            objItem = Nothing
            dr = Nothing
            If Not dtemp Is Nothing Then dtemp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the equipment search, filtered to Available equipment, and assigns the chosen
    ''' equipment to the checked stops when the dialog returns OK.
    ''' </summary>
    Private Sub lnkAddEquipment_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddEquipment.LinkClicked
        Dim frmTemp As frmEquipmentSearch

        Try
            If tflvwLoadStops.CheckedItems.Count = 0 Then Throw New Exception("Please check at least one stop to assign equipment.")

            frmTemp = New frmEquipmentSearch
            frmTemp.SetStatus(BridaLin.clsTFEnums.EquipmentStatusID.Available)
            frmTemp.Search()
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                AssignEquipmentToStops()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected equipment row after a confirmation and an event dialog, sending each
    ''' row's own IDs. It reloads afterwards whatever the dialog returned.
    ''' </summary>
    Private Sub lnkRemoveEquipment_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemoveEquipment.LinkClicked
        Dim frmTemp As frmGenericEvent
        Dim objItem As ListViewItem
        Dim drSelectedEquipment As DataRow

        Try
            If tflvwEquipment.SelectedItems.Count < 1 Then Exit Sub
            If tflvwLoadStops.CheckedItems.Count < 1 Then Exit Sub

            If MsgBox("Are you sure you want to unassign the selected stop" & _
                    IIf(tflvwLoadStops.CheckedItems.Count = 1, "", "s") & "/equipment?", _
                MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            frmTemp = New frmGenericEvent("Equipment")
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = DialogResult.OK Then
                For Each objItem In tflvwEquipment.SelectedItems
                    ' The same Tag-to-DataRow lookup as for drivers. A missing row ends the loop
                    ' with an error.
                    drSelectedEquipment = tflvwEquipment.GetItem(objItem.Tag)

                    If drSelectedEquipment Is Nothing Then Throw New Exception("Could not find equipment assignment record in underlying dataset.")

                    CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                        DeleteLoadStopEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drSelectedEquipment("LoadStopEquipmentID")), CInt(drSelectedEquipment("EquipmentID")), CInt(drSelectedEquipment("LoadStopID")), mintEventDate, mstrEventTime, mstrEventComments, pobjUser.UserName)

                Next
            End If

            RefreshScreen()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drSelectedEquipment = Nothing

            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            objItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' On Enter, looks up the typed driver number. One match sets DriverID and assigns at once. No
    ''' match sets mbDriverQuickAddError and opens the search dialog seeded with the text. Several
    ''' matches raise an error. Any other key only clears the flag and resets Modified.
    ''' </summary>
    Private Sub txtDriverNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDriverNumber.KeyPress
        Dim dtDrivers As DataTable
        Dim bClearQuickAdd As Boolean

        Try
            mbDriverQuickAddError = False

            ' ChrW(Keys.Return) is carriage return, character 13.
            If e.KeyChar = ChrW(Keys.Return) Then
                bClearQuickAdd = True

                dtDrivers = CType(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IDrivers,BridaLin")), _
                        BridaLin.IDrivers).GetDriver( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtDriverNumber.Text).Tables(0)

                If dtDrivers.Rows.Count = 0 Then
                    mbDriverQuickAddError = True
                    ' The flag must be set before this call, because the handler reads it to seed
                    ' the search dialog.
                    lnkAddDriver_LinkClicked(sender, Nothing)
                ElseIf dtDrivers.Rows.Count > 1 Then
                    Throw New Exception("The driver number you entered matched multiple drivers.  You cannot use Quick Add with this driver number.")
                Else
                    DriverID = dtDrivers.Rows(0)("DriverID")
                    AssignDriverToStops()
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Cleared so the next click on the add link opens a normal, unseeded search.
            mbDriverQuickAddError = False

            If Not dtDrivers Is Nothing Then dtDrivers.Dispose()
            dtDrivers = Nothing

            ' The box is cleared only after Enter was pressed; normal typing is kept.
            If bClearQuickAdd Then
                txtDriverNumber.Text = ""
            End If

            ' Modified is reset after every key press in this box.
            Modified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Equipment quick add on Enter. Unlike the driver box, no match raises an error instead of
    ''' opening the search dialog. Exactly one match sets EquipmentID and runs
    ''' AssignEquipmentToStops.
    ''' </summary>
    Private Sub txtEquipmentNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEquipmentNumber.KeyPress
        Dim dtEquipment As DataTable
        Dim bClearQuickAdd As Boolean

        Try
            If e.KeyChar = ChrW(Keys.Return) Then
                bClearQuickAdd = True

                dtEquipment = CType(pobjRemotingHelper.GetObject( _
                    Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment). _
                GetEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtEquipmentNumber.Text).Tables(0)

                If dtEquipment.Rows.Count = 0 Then
                    Throw New Exception("The equipment number you entered was not found.")
                ElseIf dtEquipment.Rows.Count > 1 Then
                    Throw New Exception("The equipment number you entered matched multiple pieces of equipment.  You cannot use Quick Add with this equipment number.")
                Else
                    EquipmentID = dtEquipment.Rows(0)("EquipmentID")
                    AssignEquipmentToStops()
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dtEquipment Is Nothing Then dtEquipment.Dispose()
            dtEquipment = Nothing

            If bClearQuickAdd Then
                txtEquipmentNumber.Text = ""
            End If

            Modified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the driver of the single selected assignment row, read-only. The row Tag is the
    ''' LoadStopDriverID; it is looked up in LoadStopDrivers to get the DriverID. A missing row or a
    ''' null or 0 DriverID raises an error.
    ''' </summary>
    Private Sub OpenDriver(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objItem As ListViewItem
        Dim intLoadStopDriverID As Integer, intDriverID As Integer
        Dim frmTemp As frmDriver

        Try
            ' Exactly one selected row is required; with none or several, nothing happens.
            If tflvwDrivers.SelectedItems.Count <> 1 Then Exit Sub

            objItem = tflvwDrivers.SelectedItems(0)

            intLoadStopDriverID = CInt(objItem.Tag)

            intDriverID = 0
            Dim arrRows() As DataRow = mobjDSAssignments.Tables("LoadStopDrivers").Select("LoadStopDriverID = " & intLoadStopDriverID)
            If arrRows.Length = 0 Then Throw New Exception("Unable to find load stop driver in underlying data table.")

            intDriverID = Nz(arrRows(0)("DriverID"), 0)

            If intDriverID = 0 Then Throw New Exception("There does not appear to be a driver on this stop.")

            frmTemp = New frmDriver

            frmTemp.ReturnForm = Me
            frmTemp.DriverID = intDriverID
            frmTemp.IsReadOnly = True
            frmTemp.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            frmTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Works like OpenDriver, but uses the LoadStopEquipment table, the LoadStopEquipmentID Tag and
    ''' the equipment form.
    ''' </summary>
    Private Sub OpenEquipment(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objItem As ListViewItem
        Dim intLoadStopEquipmentID As Integer, intEquipmentID As Integer
        Dim frmTemp As frmEquipment

        Try
            If tflvwEquipment.SelectedItems.Count <> 1 Then Exit Sub

            objItem = tflvwEquipment.SelectedItems(0)

            intLoadStopEquipmentID = CInt(objItem.Tag)

            intEquipmentID = 0
            Dim arrRows() As DataRow = mobjDSAssignments.Tables("LoadStopEquipment").Select("LoadStopEquipmentID = " & intLoadStopEquipmentID)
            If arrRows.Length = 0 Then Throw New Exception("Unable to find load stop equipment in underlying data table.")

            intEquipmentID = Nz(arrRows(0)("EquipmentID"), 0)

            If intEquipmentID = 0 Then Throw New Exception("There does not appear to be a Equipment on this stop.")

            frmTemp = New frmEquipment

            frmTemp.ReturnForm = Me
            frmTemp.EquipmentID = intEquipmentID
            frmTemp.IsReadOnly = True
            frmTemp.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
            frmTemp = Nothing
        End Try
    End Sub

End Class
