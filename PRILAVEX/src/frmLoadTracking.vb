Option Compare Text
Imports BridaLin
Imports BridaLin.ClientObjects
Imports BridaLin.clsTFEnums

''' <summary>
''' Option Compare Text makes every "=" and "&lt;&gt;" string test in this file case-insensitive.
''' That covers the tracking-type tests, the menu-caption tests and the status-description test in
''' RefreshLoadRow.
''' </summary>
Public Class frmLoadTracking
    ''' <summary>
    ''' Public permission switches that the menu and open handlers read. UpdateUI uses them to show
    ''' or hide context-menu items, and OpenLoad, OpenQuote and ToggleQuoteCanceled also check them
    ''' as guards before acting. InitializeForm sets every switch except CanCreateARTransaction to
    ''' True. A caller that wants narrower rights has to set these fields after construction. The
    ''' new values take effect at the next UpdateUI run, which happens on every selection, tab or
    ''' tracking-type change.
    ''' </summary>
    Public CanViewQuote As Boolean
    Public CanEditQuote As Boolean
    Public CanCreateLoadFromQuote As Boolean
    Public CanViewLoad As Boolean
    Public CanEditLoad As Boolean
    Public CanViewLoadOrder As Boolean
    Public CanEditLoadOrder As Boolean
    Public CanAssignCarrier As Boolean
    Public CanCreateARTransaction As Boolean

    ''' <summary>
    ''' The mode is "Loads", "Drivers" or "Equipment" and follows the selected tab.
    ''' </summary>
    Private mstrToggleMode As String
    ''' <summary>
    ''' The list view that belongs to the current mode. UpdateUI assigns it, and every menu handler
    ''' except PrintDeliveryNotification, ViewLoadEvents' load branch, UpdatePRONumber and
    ''' CopyPRONumber reads the selection from it. It stays Nothing until UpdateUI first runs at the
    ''' end of the TrackingType setter. After that it changes only when UpdateUI runs again with a
    ''' different mstrToggleMode.
    ''' </summary>
    Private mtflvwActiveListView As ctlTFListview
    Private mbdemoMode As Boolean
    ''' <summary>
    ''' These flags record which tabs the current tracking type shows. The TrackingType setter sets
    ''' them, and RefreshScreen reads them to fall back to Loads when the remembered tab is gone.
    ''' mbLoadsVisible is always set to True, because the Loads page is never removed.
    ''' </summary>
    Private mbLoadsVisible As Boolean = False
    Private mbDriversVisible As Boolean = False
    Private mbEquipmentVisible As Boolean = False

    ''' <summary>
    ''' This is a stored integer exposed through LoadInvoiceScreenID. Setting it has no side effect
    ''' in this class.
    ''' </summary>
    Private mintLoadInvoiceScreenID As Integer
    ''' <summary>
    ''' This is the fixed size of every tracking-type button. InitializeForm steps the next button's
    ''' x position by this width plus one. The setter draws each image into a bitmap of the button's
    ''' actual Width and Height, so changing these constants also changes the bitmap size.
    ''' </summary>
    Private Const TRACKINGTYPEBUTTON_WIDTH As Integer = 75
    Private Const TRACKINGTYPEBUTTON_HEIGHT As Integer = 62
    Private Const TRACKINGTYPEBUTTON_SELECTEDCOLOR As String = "Gray"
    Private Const TRACKINGTYPEBUTTON_UNSELECTEDCOLOR As String = "Silver"
    ''' <summary>
    ''' These page indices are valid only while the pages stay in the order Loads, Drivers,
    ''' Equipment. When Drivers and Equipment are removed, index 0 is the only one left.
    ''' RefreshScreen avoids selecting 1 or 2 in that case because its fallback resets the mode to
    ''' Loads first.
    ''' </summary>
    Private Const TAB_LOADS As Integer = 0
    Private Const TAB_DRIVERS As Integer = 1
    Private Const TAB_EQUIPMENT As Integer = 2
    ''' <summary>
    ''' Set only by UpdateUI from the current single selection. The menu and activate handlers trust
    ''' it, so UpdateUI must run after every selection or mode change.
    ''' </summary>
    Private mtypItemType As basFormUtilities.ListviewItemType
    ''' <summary>
    ''' This is the current tracking type. It is either a fixed view name (Current Quotes, Unrouted
    ''' Orders, Quick Search, On Hold) or a load status description from the lookup. It decides the
    ''' window title, which tabs exist, which service call GetLoads makes and with which columns,
    ''' and which status column UpdateUI reads. All comparisons on it are case-insensitive because
    ''' of Option Compare Text.
    ''' </summary>
    Private mstrTrackingType As String
    ''' <summary>
    ''' These fields hold references to the context-menu items created in InitializeForm, so
    ''' UpdateUI can change their visibility and caption later. Several handlers (OpenLoad,
    ''' OpenQuote, EditPickupOrDropoff, AssignToAgent) branch on the sender's caption. The captions
    ''' UpdateUI writes are therefore part of the behaviour, not only display text.
    ''' </summary>
    Private mmnuOpenLoad As System.Windows.Forms.MenuItem
    Private mmnuMarkAsDelivered As System.Windows.Forms.MenuItem
    Private mmnuTFTrack As System.Windows.Forms.MenuItem
    Private mmnuPrintDeliveryNotification As System.Windows.Forms.MenuItem
    Private mmnuOpenDriver As System.Windows.Forms.MenuItem
    Private mmnuOpenEquipment As System.Windows.Forms.MenuItem
    Private mmnuEditPickupOrDropoff As System.Windows.Forms.MenuItem
    Private mmnuDispatchLoad As System.Windows.Forms.MenuItem
    Private mmnuPickupLoad As System.Windows.Forms.MenuItem
    Private mmnuAssignCarrier As System.Windows.Forms.MenuItem
    Private mmnuToggleLoadCanceled As System.Windows.Forms.MenuItem
    Private mmnuOpenQuote As System.Windows.Forms.MenuItem
    Private mmnuOpenBids As System.Windows.Forms.MenuItem
    Private mmnuOpenQuoteBids As System.Windows.Forms.MenuItem
    Private mmnuCreateNewLoad As System.Windows.Forms.MenuItem
    Private mmnuCreateARAdvance As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These are lazy-load flags, one per tab. Each Get method sets its flag only after its grid
    ''' has been bound, and the TrackingType setter clears all three. tabTracking_Click reads them
    ''' to decide whether a tab must be fetched on the visit.
    ''' </summary>
    Private mblnLoadsPopulated As Boolean = False
    Private mblnDriversPopulated As Boolean = False
    Private mblnEquipmentPopulated As Boolean = False
    Private mmnuAddNote As System.Windows.Forms.MenuItem
    Private mmnuLoadEvents As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' mmnuAssignQuoteToAgent stays Nothing unless the company test in InitializeForm passes. This
    ''' is one reason UpdateUI checks every menu field for Nothing before touching it.
    ''' </summary>
    Private mmnuUpdatePRONumber As MenuItem
    Private mmnuAssignQuoteToAgent As MenuItem
    Private mmnuCopyPRONumber As MenuItem
    Private mmnuPrintBOL As MenuItem
    Private mmnuPrintCarrierRateConfirmation As MenuItem
    ''' <summary>
    ''' This flag is written by the worker-thread callback and polled by GetLoads.
    ''' </summary>
    Private mbSearchComplete As Boolean
    ''' <summary>
    ''' Holds the result of the last Quick Search fetch. The callback writes it on the pool thread,
    ''' and GetLoads reads it on the UI thread once mbSearchComplete turns True. The value Nothing
    ''' signals that the fetch failed and the error has already been shown.
    ''' </summary>
    Private mobDSConsolidated As DataSet
    ''' <summary>
    ''' These fields hold the date, time and comments most recently reported by an event dialog
    ''' through SetEventInfo or SetLoadEventInfo. AddNote passes them unchanged to SaveLoadEvent for
    ''' every selected load. They are not cleared between notes.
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


    Private mintEventLoadOrderIDs() As Integer
    Private mintEventLoadStopID As Integer

#Region " Code Added by Modeling Tool "


    ''' <summary>
    ''' InitializeForm uses the designer controls, so it must run after InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal strTrackingType As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The type has to be stored before InitializeForm runs. InitializeForm builds the buttons
        ' and menus first and then reassigns this field through the TrackingType property, which
        ' is where the view is actually built.
        mstrTrackingType = strTrackingType
        Call InitializeForm()
    End Sub
#End Region

    ''' <summary>
    ''' Reading the property returns the stored string. Writing it rebuilds the view for the new
    ''' type in a fixed order: title, layout of the search label or button panel, tab set, Loads tab
    ''' caption, every button image, cleared lazy flags, a refresh of the active tab, and finally
    ''' UpdateUI. It is reached from InitializeForm, from TrackingTypeButton_CheckedChanged, and
    ''' from any outside caller that sets it.
    ''' </summary>
    Public Property TrackingType() As String
        Get
            TrackingType = mstrTrackingType
        End Get

        Set(ByVal Value As String)
            Dim obj As Control
            Dim objRadioButton As RadioButton
            Dim objBitmap As Bitmap
            Dim objGraphics As Graphics
            Dim objOldImage As Image
            Dim intYPos As Integer
            Dim intWidth As Integer
            Dim intLineY As Integer
            Dim intLineWidth As Integer
            Dim strText As String
            Dim strLabel As String
            Dim objColor As Color
            Dim objBrush As Brush

            Try
                ' DoEvents lets the wait cursor paint before the slower redraw and fetch. It also
                ' lets any pending messages, including queued clicks, run at this point, before
                ' the new type has been stored.
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mstrTrackingType = Value
                ' Matching is case-insensitive, so a lookup description that differs only in case
                ' still gets its specific title. Any type not listed here, such as On Hold or a
                ' status with a different description, falls through to the generic "Track" title.
                Select Case mstrTrackingType
                    Case "Current Quotes"
                        Me.Text = "Current Quotes"
                    Case "Unrouted Orders"
                        Me.Text = "Unrouted Orders"
                    Case "Available"
                        Me.Text = "Assign Available"
                    Case "Assigned"
                        Me.Text = "Track - Assigned"
                    Case "Dispatched"
                        Me.Text = "Track - Dispatched"
                    Case "In Transit"
                        Me.Text = "Track - In Transit"
                    Case "Delivered"
                        Me.Text = "Track - Delivered"
                    Case "Quick Search"
                        Me.Text = "Quick Search Results"
                    Case Else
                        Me.Text = "Track"
                End Select

                ' Quick Search shows its label in place of the button panel and the map link. The
                ' tab control is moved so it sits 5 pixels below whichever of the two is visible.
                If mstrTrackingType = "Quick Search" Then
                    tabTracking.Top = lblQuickSearch.Top + lblQuickSearch.Height + 5
                    lblQuickSearch.Visible = True
                    panTrackingTypes.Visible = False
                    lnkMapCurrentView.Visible = False
                Else
                    tabTracking.Top = panTrackingTypes.Top + panTrackingTypes.Height + 5
                    lblQuickSearch.Visible = False
                    panTrackingTypes.Visible = True
                    lnkMapCurrentView.Visible = True
                End If

                ' The visibility flags are reset to the Loads-only state before the branch below.
                ' Only types that get the extra pages turn the Drivers and Equipment flags back
                ' on.
                mbLoadsVisible = True
                mbDriversVisible = False
                mbEquipmentVisible = False
                Try
                    ' Drivers and Equipment are removed first and re-added only where they apply.
                    ' This keeps them in order Loads, Drivers, Equipment at indices 0, 1, 2, which
                    ' RefreshScreen relies on.
                    tabTracking.TabPages.Remove(tabPageDrivers)
                    tabTracking.TabPages.Remove(tabPageEquipment)
                Catch
                End Try

                ' Quick Search, Delivered, Unrouted Orders and Current Quotes show only the first
                ' tab. Every other tracking type also gets Drivers and Equipment.
                If mstrTrackingType = "Quick Search" Then
                    mbDriversVisible = False
                    mbEquipmentVisible = False
                ElseIf (mstrTrackingType <> "Delivered") And (mstrTrackingType <> "Unrouted Orders") And (mstrTrackingType <> "Current Quotes") Then
                    mbDriversVisible = True
                    mbEquipmentVisible = True
                    'Populate drivers and equipment tabs 
                    tabTracking.TabPages.Add(tabPageDrivers)
                    tabTracking.TabPages.Add(tabPageEquipment)
                End If

                ' The first page is reused for all three kinds of data, and only its caption says
                ' which kind it holds. GetLoads overrides this caption again for Quick Search.
                If mstrTrackingType = "Current Quotes" Then
                    tabPageLoads.Text = "Quotes"
                ElseIf mstrTrackingType = "Unrouted Orders" Then
                    tabPageLoads.Text = "Orders"
                Else
                    tabPageLoads.Text = "Loads"
                End If

                ' Every RadioButton in the panel is redrawn on each type change, so the highlight
                ' always follows the current type. Other controls in the panel are skipped. Each
                ' pass creates a new bitmap per button.
                For Each obj In panTrackingTypes.Controls
                    If TypeOf obj Is RadioButton Then
                        objRadioButton = obj
                        objBitmap = New Bitmap(objRadioButton.Width, objRadioButton.Height)
                        objGraphics = Graphics.FromImage(objBitmap)

                        ' The Tag holds the tracking type string that InitializeForm assigned.
                        ' Spaces in it become line breaks in the drawn label.
                        strText = CStr(objRadioButton.Tag)
                        ' Spaces become line breaks so multi-word tags wrap on the 75-pixel
                        ' button. "In Transit" is the one tag kept on a single line.
                        strLabel = IIf(strText = "In Transit", strText, strText.Replace(" ", vbCrLf))

                        ' These drawing values are fixed literals rather than the size constants.
                        ' 52 is the y position of the band's centre line, 75 is the band length
                        ' from x 0, 15 is the pen width, and 44 is the y used for the second
                        ' string.
                        intYPos = 52
                        intWidth = 75
                        intLineY = 15
                        intLineWidth = 44
                        ' The button whose Tag equals the current tracking type gets the bold
                        ' label and highlight colour. All other buttons are redrawn in the
                        ' unselected style.
                        If strText = mstrTrackingType Then
                            ' The selected button gets the highlight colour for its band and the
                            ' inactive-caption colour for its background. Every other button gets
                            ' ControlDark for both, so only one button looks selected at a time.
                            objColor = SystemColors.Highlight
                            Using objFont As New Font("Arial", 9, FontStyle.Bold)
                                objGraphics.DrawString(strLabel, objFont, Brushes.Black, 5, 10)
                            End Using
                            CType(obj, RadioButton).BackColor = SystemColors.InactiveCaption
                        Else
                            objColor = SystemColors.ControlDark
                            Using objFont As New Font("Arial", 9)
                                objGraphics.DrawString(strLabel, objFont, Brushes.Black, 5, 10)
                            End Using
                            CType(obj, RadioButton).BackColor = SystemColors.ControlDark
                        End If

                        strLabel = ""
                        objBrush = Brushes.Black
                        ' The band is a 15-pixel-wide pen stroke centred on y = 52. It covers
                        ' about y 44.5 to 59.5 of the 62-pixel-high button, under the label drawn
                        ' at y 10.
                        Using objPen As New Pen(objColor, intLineY)
                            objGraphics.DrawLine(objPen, 0, intYPos, intWidth, intYPos)
                        End Using
                        Using objFont As New Font("Arial", 8, FontStyle.Bold)
                            objGraphics.DrawString(strLabel, objFont, objBrush, 2, intLineWidth)
                        End Using
                        ' The Graphics object is disposed before its bitmap is handed to the
                        ' button, so drawing on this bitmap is finished at this point.
                        objGraphics.Dispose()

                        ' The old image is read before the new bitmap is assigned and disposed
                        ' only afterwards. This way the button never holds a disposed image. On
                        ' the first pass there is no old image and nothing is disposed.
                        objOldImage = objRadioButton.Image
                        objRadioButton.Image = objBitmap
                        If objOldImage IsNot Nothing Then objOldImage.Dispose()
                    End If
                Next

                ' Clearing the populated flags makes each tab fetch again for the new tracking
                ' type the first time it is clicked. RefreshScreen below fills only the active
                ' tab.
                mblnLoadsPopulated = False
                mblnDriversPopulated = False
                mblnEquipmentPopulated = False

                ' RefreshScreen fetches only the tab for the current mstrToggleMode. If that tab
                ' does not exist for the new type, it falls back to Loads.
                RefreshScreen()

            Catch ex As Exception
                ' The error is rethrown to the caller. The Finally block below still restores the
                ' cursor and runs UpdateUI before the exception leaves the setter.
                Throw ex
            Finally
                objGraphics = Nothing
                objColor = Nothing
                obj = Nothing
                objBitmap = Nothing
                objRadioButton = Nothing
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' UpdateUI runs even when the refresh throws, so the menus always match whatever
                ' the list now holds.
                Call UpdateUI()
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Plain stored value with no side effects on this form.
    ''' </summary>
    Public Property LoadInvoiceScreenID() As Integer
        Get
            Return mintLoadInvoiceScreenID
        End Get
        Set(ByVal Value As Integer)
            mintLoadInvoiceScreenID = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs once from the constructor. It sets the default rights, appends the load, driver and
    ''' equipment context-menu items, and creates the tracking-type buttons: the two fixed views,
    ''' one per status from the load-status lookup, then On Hold. It then lays out the frames and
    ''' links to the right of the button panel, restores saved filters, and finally applies the
    ''' tracking type through the property. Any exception is rethrown, so a failed lookup fails the
    ''' constructor.
    ''' </summary>
    Private Sub InitializeForm()
        Dim intTop As Integer = 0
        Dim objButtonRadioButton As RadioButton
        Dim objData As DataSet
        Dim objRow As DataRow

        Try
            ' Populating stays True while the buttons and menus are built, so tabTracking_Click
            ' ignores clicks during setup.
            Populating = True
            ' Base-form setup runs before the menus are built, since the items below are appended
            ' to the list views' existing context menus.
            Call MyBase.TFInitializeForm()

            KeyPreview = True

            ' All view and edit rights start as True. CanCreateARTransaction is never set here, so
            ' "Receive Advance" stays hidden unless the caller sets it.
            CanViewQuote = True
            CanEditQuote = True
            CanCreateLoadFromQuote = True
            CanViewLoad = True
            CanEditLoad = True
            CanViewLoadOrder = True
            CanEditLoadOrder = True
            CanAssignCarrier = True

            ' Items are appended after whatever entries the context menu already has. UpdateUI
            ' later hides everything except "Export Contents" whenever the selection is not a
            ' single row.
            mmnuOpenLoad = tflvwLoads.ContextMenu.MenuItems.Add("Open Load", AddressOf OpenLoad)
            mmnuOpenQuote = tflvwLoads.ContextMenu.MenuItems.Add("Open Quote", AddressOf OpenQuote)
            mmnuAddNote = tflvwLoads.ContextMenu.MenuItems.Add("Add Note", AddressOf AddNote)
            mmnuLoadEvents = tflvwLoads.ContextMenu.MenuItems.Add("View Notes/Events", AddressOf ViewLoadEvents)

            ' This item reads the LoadID column of the selected row, so UpdateUI offers it only
            ' when the selected item is a load.
            mmnuTFTrack = tflvwLoads.ContextMenu.MenuItems.Add("TFTrack™", AddressOf TrackLoad)
            mmnuAssignCarrier = tflvwLoads.ContextMenu.MenuItems.Add("Assign Carrier", AddressOf AssignCarrier)
            ' Two items share the caption "Go to Bids". This one routes to OpenLoad and the next
            ' to OpenQuote, and UpdateUI shows only the one that matches the selected item type.
            mmnuOpenBids = tflvwLoads.ContextMenu.MenuItems.Add("Go to Bids", AddressOf OpenLoad)
            mmnuOpenQuoteBids = tflvwLoads.ContextMenu.MenuItems.Add("Go to Bids", AddressOf OpenQuote)
            ' Create New Load works on a quote row. It turns the first selected quote into a new
            ' load through the quote form.
            mmnuCreateNewLoad = tflvwLoads.ContextMenu.MenuItems.Add("Create New Load", AddressOf CreateNewLoad)
            ' The starting caption is a placeholder. UpdateUI switches it between pickup and
            ' delivery, and EditPickupOrDropoff reads it back to choose the stop.
            mmnuEditPickupOrDropoff = tflvwLoads.ContextMenu.MenuItems.Add("Edit/Schedule Pickup", AddressOf EditPickupOrDropoff)
            mmnuDispatchLoad = tflvwLoads.ContextMenu.MenuItems.Add("Dispatch", AddressOf DispatchLoad)
            mmnuPickupLoad = tflvwLoads.ContextMenu.MenuItems.Add("Pick Up", AddressOf PickupLoad)
            mmnuMarkAsDelivered = tflvwLoads.ContextMenu.MenuItems.Add("Mark As Delivered", AddressOf MarkLoadAsDelivered)
            mmnuPrintDeliveryNotification = tflvwLoads.ContextMenu.MenuItems.Add("Print Delivery Notification", AddressOf PrintDeliveryNotification)
            ' Receive Advance stays hidden unless CanCreateARTransaction is set and the selected
            ' item is a load.
            mmnuCreateARAdvance = tflvwLoads.ContextMenu.MenuItems.Add("Receive Advance", AddressOf CreateARAdvance)
            mmnuUpdatePRONumber = tflvwLoads.ContextMenu.MenuItems.Add("Update Carrier Tracking #", AddressOf UpdatePRONumber)
            mmnuCopyPRONumber = tflvwLoads.ContextMenu.MenuItems.Add("Copy Carrier Tracking #", AddressOf CopyPRONumber)
            ' Both print items reuse OpenLoad, which picks the action from the caption text.
            ' Renaming either caption turns it into a plain "Open Load".
            mmnuPrintBOL = tflvwLoads.ContextMenu.MenuItems.Add("Print BOL", AddressOf OpenLoad)
            mmnuPrintCarrierRateConfirmation = tflvwLoads.ContextMenu.MenuItems.Add("Print Carrier Rate Conf", AddressOf OpenLoad)

            ' Built only for this company with no search-context subscriber. UpdateUI repeats the
            ' same test for visibility, and both places must change together.
            If pobjUser.CompanyID = 4 AndAlso pobjUser.SearchContextSubscriberID = 0 Then
                ' This item is added without a handler because it only serves as the parent of the
                ' agent submenu.
                mmnuAssignQuoteToAgent = tflvwLoads.ContextMenu.MenuItems.Add("Assign to Agent")
                ' AssignToAgent maps this caption to a subscriber ID. A new agent caption needs a
                ' matching branch there.
                mmnuAssignQuoteToAgent.MenuItems.Add(New MenuItem("Example Agency", AddressOf AssignToAgent))
            End If

            ' The driver and equipment lists each get one open item. Double-clicking a row in
            ' those lists calls the same handlers.
            mmnuOpenDriver = tflvwDrivers.ContextMenu.MenuItems.Add("Open Driver", AddressOf OpenDriver)
            mmnuOpenEquipment = tflvwEquipment.ContextMenu.MenuItems.Add("Open Equipment", AddressOf OpenEquipment)


            ' This item is added with a placeholder caption. UpdateUI rewrites it to the Cancel or
            ' Re-Open form for a quote, order or load. ToggleLoadCanceled routes by mtypItemType
            ' and does not look at the caption.
            mmnuToggleLoadCanceled = tflvwLoads.ContextMenu.MenuItems.Add("Cancel", AddressOf ToggleLoadCanceled)

            ' The fixed view buttons come first, Current Quotes at x 0 and Unrouted Orders at x
            ' 76, followed by the status buttons.
            objButtonRadioButton = New RadioButton
            objButtonRadioButton.BackColor = SystemColors.Window
            ' intTop is used as the x coordinate here. All buttons sit at y 0 in the panel.
            objButtonRadioButton.Location = New Point(intTop, 0)
            objButtonRadioButton.Size = New System.Drawing.Size(TRACKINGTYPEBUTTON_WIDTH, TRACKINGTYPEBUTTON_HEIGHT)
            objButtonRadioButton.Appearance = System.Windows.Forms.Appearance.Button
            objButtonRadioButton.Tag = "Current Quotes"
            AddHandler objButtonRadioButton.CheckedChanged, AddressOf TrackingTypeButton_CheckedChanged
            panTrackingTypes.Controls.Add(objButtonRadioButton)
            ' Buttons run left to right, 75 pixels wide with a 1-pixel gap. Button n (from 0)
            ' starts at x = 76·n, so the fourth button sits at x = 228.
            intTop = intTop + objButtonRadioButton.Width + 1

            objButtonRadioButton = New RadioButton
            objButtonRadioButton.BackColor = SystemColors.Window
            objButtonRadioButton.Location = New Point(intTop, 0)
            objButtonRadioButton.Size = New System.Drawing.Size(TRACKINGTYPEBUTTON_WIDTH, TRACKINGTYPEBUTTON_HEIGHT)
            objButtonRadioButton.Appearance = System.Windows.Forms.Appearance.Button
            objButtonRadioButton.Tag = "Unrouted Orders"
            AddHandler objButtonRadioButton.CheckedChanged, AddressOf TrackingTypeButton_CheckedChanged
            panTrackingTypes.Controls.Add(objButtonRadioButton)
            intTop = intTop + objButtonRadioButton.Width + 1

            ' The load-status lookup is fetched through the remoting helper. Its row order decides
            ' the order of the status buttons between Unrouted Orders and On Hold. An exception
            ' here propagates out of InitializeForm.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetLoadStatuses(pRequestSettings)
            For Each objRow In objData.Tables(0).Rows
                ' Canceled and Deleted statuses get no button. A missing LoadStatusID counts as 0.
                If Nz(objRow("LoadStatusID"), 0) <> clsTFEnums.LoadStatusID.Canceled And Nz(objRow("LoadStatusID"), 0) <> clsTFEnums.LoadStatusID.LostOrReturned Then
                    objButtonRadioButton = New RadioButton
                    objButtonRadioButton.BackColor = SystemColors.Window
                    objButtonRadioButton.Location = New Point(intTop, 0)
                    objButtonRadioButton.Size = New System.Drawing.Size(TRACKINGTYPEBUTTON_WIDTH, TRACKINGTYPEBUTTON_HEIGHT)
                    objButtonRadioButton.Appearance = System.Windows.Forms.Appearance.Button
                    ' The status description becomes both the button Tag and the tracking type
                    ' string. It is passed to GetFollowupLoads, compared in RefreshLoadRow, and
                    ' must equal one of the Select Case literals to get a specific title.
                    objButtonRadioButton.Tag = Nz(objRow("LoadStatusDescription"))
                    AddHandler objButtonRadioButton.CheckedChanged, AddressOf TrackingTypeButton_CheckedChanged
                    panTrackingTypes.Controls.Add(objButtonRadioButton)
                    intTop = intTop + objButtonRadioButton.Width + 1
                End If
            Next

            ' "On Hold" is always added last, whatever the lookup returns. GetLoads checks this
            ' exact string to label the notes column "Hold Reason".
            objButtonRadioButton = New RadioButton
            objButtonRadioButton.BackColor = SystemColors.Window
            objButtonRadioButton.Location = New Point(intTop, 0)
            objButtonRadioButton.Size = New System.Drawing.Size(TRACKINGTYPEBUTTON_WIDTH, TRACKINGTYPEBUTTON_HEIGHT)
            objButtonRadioButton.Appearance = System.Windows.Forms.Appearance.Button
            objButtonRadioButton.Tag = "On Hold"
            AddHandler objButtonRadioButton.CheckedChanged, AddressOf TrackingTypeButton_CheckedChanged
            panTrackingTypes.Controls.Add(objButtonRadioButton)
            intTop = intTop + objButtonRadioButton.Width + 1

            ' The panel is sized to fit the buttons, and the frames and links are shifted right of
            ' it. With 8 buttons the panel is 608 wide and fraSearchIn starts at 8 + 608 + 10 =
            ' 626.
            Me.panTrackingTypes.Width = intTop
            Me.fraSearchIn.Left = Me.panTrackingTypes.Left + Me.panTrackingTypes.Width + 10
            Me.fraFilters.Left = Me.fraSearchIn.Left + Me.fraSearchIn.Width + 5
            Me.lnkMapCurrentView.Left = Me.fraFilters.Left + Me.fraFilters.Width + 5
            ' The refresh link shares its left edge with the map link. Their vertical positions
            ' come from the designer.
            Me.lnkRefresh.Left = Me.lnkMapCurrentView.Left

            ' Populating is cleared before the TrackingType assignment below. This leaves tab
            ' clicks after setup free to lazy-load.
            Populating = False

            ' The mode must be set before the property assignment below. RefreshScreen fetches
            ' nothing when the mode matches none of its three names.
            mstrToggleMode = "Loads"

            ' Filter choices are restored from the per-user VB settings store. RefreshScreen
            ' writes them back after every refresh.
            chkAssignedToMeOnly.Checked = IIf(GetSetting(pstrApplicationName, "ScreenValues", "LoadTracking.AssignedToMeOnly", "False") = "True", True, False)
            ' Because of Option Compare Text, a stored "true" or "TRUE" also counts as checked.
            ' Any other stored value leaves the box clear.
            chkBrokerageOnly.Checked = IIf(GetSetting(pstrApplicationName, "ScreenValues", "LoadTracking.BrokerageOnly", "False") = "True", True, False)
            ' The contact code is restored exactly as saved. GetLoads trims it before building the
            ' filter.
            txtLoadOrderContactCode.Text = GetSetting(pstrApplicationName, "ScreenValues", "LoadTracking.LoadOrderContactCode", "")
            ' Assigning the property runs the full setter, which builds the button images and
            ' loads the first tab. The constructor only stored the string.
            Me.TrackingType = mstrTrackingType

        Catch ex As Exception
            Throw ex
        Finally
            objButtonRadioButton = Nothing
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Handler shared by every tracking-type button. The sender's Tag carries the new type string.
    ''' </summary>
    Private Sub TrackingTypeButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objButton As RadioButton
        Try
            objButton = sender
            ' CheckedChanged fires on both the button losing the check and the one gaining it.
            ' Acting only on the checked one means one click causes one reload.
            If objButton.Checked Then Me.TrackingType = objButton.Tag
        Catch ex As Exception
            Throw ex
        Finally
            objButton = Nothing
            ' UpdateUI runs in Finally for both events of one click, the one for the button losing
            ' its check and the one for the button gaining it. It therefore runs twice per change.
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Re-fetches only the tab for the current mode, selects that tab, and saves the filter
    ''' controls. It is called from the TrackingType setter, F5 and the refresh link. It leaves the
    ''' other tabs' populated flags alone, so after an F5 on Loads, an already filled Drivers tab
    ''' keeps its earlier rows.
    ''' </summary>
    Private Sub RefreshScreen()
        If mstrToggleMode = "Loads" Then
            Call GetLoads()
        ElseIf mstrToggleMode = "Drivers" Then
            ' If the current tab is hidden for the new tracking type, the view falls back to
            ' Loads.
            If mbDriversVisible Then
                Call GetDrivers()
            Else
                mstrToggleMode = "Loads"
                Call GetLoads()
            End If
        ElseIf mstrToggleMode = "Equipment" Then
            If mbEquipmentVisible Then
                Call GetEquipment()
            Else
                mstrToggleMode = "Loads"
                Call GetLoads()
            End If
        End If
        Select Case mstrToggleMode
            Case Is = "Loads"
                ' Setting SelectedIndex in code does not raise the Click event.
                ' tabTracking_Click's lazy loading is therefore not triggered, and the fetch above
                ' is what fills the tab.
                tabTracking.SelectedIndex = TAB_LOADS
            Case Is = "Drivers"
                tabTracking.SelectedIndex = TAB_DRIVERS
            Case Is = "Equipment"
                tabTracking.SelectedIndex = TAB_EQUIPMENT
        End Select
        ' Filters are saved after every refresh, even when the fetch failed and the error was only
        ' shown.
        SaveSetting(pstrApplicationName, "ScreenValues", "LoadTracking.AssignedToMeOnly", IIf(chkAssignedToMeOnly.Checked = True, "True", "False"))
        SaveSetting(pstrApplicationName, "ScreenValues", "LoadTracking.BrokerageOnly", IIf(chkBrokerageOnly.Checked = True, "True", "False"))
        SaveSetting(pstrApplicationName, "ScreenValues", "LoadTracking.LoadOrderContactCode", txtLoadOrderContactCode.Text)
    End Sub

    ''' <summary>
    ''' Starts the consolidated search and returns at once. GetLoads then waits on mbSearchComplete
    ''' while pumping messages.
    ''' </summary>
    Private Sub QuickSearch()
        Dim blnReturnValue As Boolean
        Dim dlgtAsyncCall As clsAsyncBOCalls.GetFollowupItemsConsolidatedDelegate
        Dim dlgAsyncCallBack As AsyncCallback


        Try
            ' Reset here as well as in GetLoads. This stops a True left over from an earlier
            ' search from ending the new wait early.
            mbSearchComplete = False

            dlgtAsyncCall = New clsAsyncBOCalls.GetFollowupItemsConsolidatedDelegate(AddressOf (New clsAsyncBOCalls).GetFollowupItemsConsolidated)
            ' QuickSearchComplete is the only code that sets mbSearchComplete. Apart from a cancel
            ' on the progress form, it is the only way GetLoads' wait loop ends.
            dlgAsyncCallBack = AddressOf Me.QuickSearchComplete

            ' BeginInvoke runs GetFollowupItemsConsolidated on a thread-pool thread and calls
            ' QuickSearchComplete there, not on the UI thread. Only mobDSConsolidated and
            ' mbSearchComplete pass between the two.
            dlgtAsyncCall.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dlgAsyncCallBack, Nothing)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the pool thread when the fetch ends. It recovers the original delegate from the
    ''' AsyncResult because EndInvoke must be called on that delegate to obtain the DataSet and
    ''' finish the asynchronous call.
    ''' </summary>
    Public Sub QuickSearchComplete(ByVal ar As IAsyncResult)
        'Delegate to sub that gets called after QuickSearch subroutine has completed its asynchronous search fetch

        Dim objResult As System.Runtime.Remoting.Messaging.AsyncResult
        Dim dlgtAsyncCall As clsAsyncBOCalls.GetFollowupItemsConsolidatedDelegate

        Try
            objResult = ar
            dlgtAsyncCall = objResult.AsyncDelegate
            ' EndInvoke returns the DataSet or rethrows whatever the remote call threw. The flag
            ' is set on both paths; otherwise the wait loop in GetLoads would only end through
            ' Cancel.
            mobDSConsolidated = dlgtAsyncCall.EndInvoke(ar)
            mbSearchComplete = True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            ' Nothing tells GetLoads that the fetch failed. GetLoads then exits without touching
            ' the list.
            mobDSConsolidated = Nothing
            mbSearchComplete = True
        End Try
    End Sub


    ''' <summary>
    ''' Fills the Loads tab for the current tracking type. It first builds XML query filters from
    ''' the contact code and the two check boxes. It then takes one of four paths: the asynchronous
    ''' Quick Search, current quotes, unrouted orders, or the status-based load fetch for every
    ''' other type. Each path clears the list, adds its own columns and binds its own key column.
    ''' UpdateUI and the menu handlers depend on which columns each path provides. Errors are shown
    ''' rather than thrown.
    ''' </summary>
    Public Sub GetLoads()
        Dim objOperator As Control
        Dim objParams As Object()
        Dim objData As DataSet
        Dim objList As ctlTFListview
        Dim dtGrid As DataTable
        ' The progress form is created on every call but is shown only on the Quick Search path.
        Dim objSearchProgress As New frmSearchProgress
        Dim intSearchSubscriberID As Integer
        Dim filQueryFilter As clsQueryFilter
        Dim strFilters() As String
        Dim alstFilters As New ArrayList
        Dim intCounter As Integer

        Try
            ' A subscriber ID of 0 searches the whole company, while any other value limits
            ' results to the user's subscriber.
            If optSearchInCompany.Checked = True Then
                intSearchSubscriberID = 0
            Else
                intSearchSubscriberID = pobjUser.SubscriberID
            End If

            ' Whitespace-only input adds no filter. Otherwise the trimmed code must match exactly.
            If Me.txtLoadOrderContactCode.Text.Trim <> "" Then
                filQueryFilter = New clsQueryFilter
                With filQueryFilter
                    .QueryFilterCategory = ""
                    .ColumnName = "OrderContactCode"
                    .Operator = "="
                    .Value = New Object() {Me.txtLoadOrderContactCode.Text.Trim}
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtText
                End With
                alstFilters.Add(filQueryFilter)
            End If

            ' This filter compares the assignment column with the user's own login ID as a number.
            ' It narrows the list to items assigned to the current user.
            If Me.chkAssignedToMeOnly.Checked Then
                filQueryFilter = New clsQueryFilter
                With filQueryFilter
                    .QueryFilterCategory = ""
                    .ColumnName = "AssignedToSubscriberLoginID"
                    .Operator = "="
                    .Value = New Object() {pobjUser.SubscriberLoginID}
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
                End With
                alstFilters.Add(filQueryFilter)
            End If

            ' This filter keeps only rows whose load type equals the Brokerage enum value.
            If Me.chkBrokerageOnly.Checked Then
                filQueryFilter = New clsQueryFilter
                With filQueryFilter
                    .QueryFilterCategory = ""
                    .ColumnName = "LoadTypeID"
                    .Operator = "="
                    .Value = New Object() {clsTFEnums.LoadTypeID.Brokerage}
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
                End With
                alstFilters.Add(filQueryFilter)
            End If

            ' Each active filter is sent as its XML form. With no filters strFilters stays
            ' Nothing, and that is what the service receives.
            Dim intIndex As Integer
            If alstFilters.Count > 0 Then
                ' The array gets one slot per filter, so with all three filters active it runs
                ' from 0 to 2.
                ReDim strFilters(alstFilters.Count - 1)
                For intIndex = 0 To alstFilters.Count - 1
                    filQueryFilter = alstFilters(intIndex)
                    strFilters(intIndex) = filQueryFilter.GetXML
                Next
            End If


            ' The target is always the loads list, whatever mstrToggleMode is.
            ' optSearchIn_CheckedChanged therefore refreshes the loads grid even while another tab
            ' is showing.
            objList = tflvwLoads

            ' Quick Search passes none of the filters or the search-in option. QuickSearch always
            ' uses the user's own subscriber.
            If mstrTrackingType = "Quick Search" Then
                ' The Loads tab caption changes to show that this result mixes three kinds of
                ' rows.
                tabPageLoads.Text = "Unrouted Orders, Current Quotes, Loads"

                mbSearchComplete = False
                QuickSearch()

                ' The progress form is an MDI child that refers back to this form through
                ' ReturnForm. Its Canceled property is the second way out of the wait loop below.
                With objSearchProgress
                    .MdiParent = pfrmMDIMain
                    .ReturnForm = Me
                    .Show()
                    .Focus()
                    .StartProgressBar()
                    ' Pump messages until the worker callback sets mbSearchComplete or the user
                    ' cancels the progress form. The form stays responsive, but this call does not
                    ' return until one of the two happens.
                    Do : Application.DoEvents() : Loop While Not mbSearchComplete AndAlso Not .Canceled
                    .Close()
                End With

                ' A canceled wait leaves the list as it was and does not set mblnLoadsPopulated.
                ' The callback can still finish later and replace mobDSConsolidated.
                If Not mbSearchComplete Then Exit Sub
                If mobDSConsolidated Is Nothing Then Exit Sub

                dtGrid = mobDSConsolidated.Tables(0)


                objList.TFClear()
                ' DataSource comes first, so each item's Text is the source label. UpdateUI maps
                ' that label to a quote, an order or a load.
                objList.TFAddColumn("DataSource", "Source", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactCode", "Ordered By", 60, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderNumber", "Order #", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Age", "How Old", 120, HorizontalAlignment.Left, "")
                objList.TFAddColumn("StatusDescription", "Status", 120, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedLocation", "Pickup Location", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("DropoffRequestedLocation", "Delivery Location", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("DropoffRequestedDateTimeBeginInt", "Deliv. Date", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(2)")
                objList.TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")

                ' Each row's Tag is its key value. Handlers that read Tag directly as an ID assume
                ' the key is the ID column they expect.
                objList.SetDataTable(dtGrid, New String() {"ConsolidatedID"})

            ElseIf mstrTrackingType = "Current Quotes" Then
                ' Besides the company, the search subscriber, the 0 and the filters, the request
                ' also carries today's date converted by ConvertDateToInteger and the current
                ' short time string.
                objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).GetFollowupCustomerOrders(pRequestSettings, pobjUser.CompanyID, intSearchSubscriberID, 0, strFilters, ConvertDateToInteger(Today()), Now.ToShortTimeString)

                objList.TFClear()
                ' The first column here is CustomerOrderID, so in this view an item's Text is the
                ' quote ID and not a source label as in Quick Search.
                objList.TFAddColumn("CustomerOrderID", "Quote ID", 40, HorizontalAlignment.Left, "ID")
                objList.TFAddColumn("AssignedToName", "Assigned To", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactCode", "Ordered By", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderNumber", "Order #", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactPersonName", "Order Contact", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CustomerOrderStatusDescriptionWithReason", "Status", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Age", "How Old", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstItem", "First Item", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("ShipperName", "Shipper", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Origin", "Origin", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("Mileage", "Dist.", 50, HorizontalAlignment.Center, "Decimal(0)")
                objList.TFAddColumn("IsHazMat", "Haz?", 50, HorizontalAlignment.Center, "Y/N")
                objList.TFAddColumn("ConsigneeName", "Consignee", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Destination", "Destination", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("EquipmentTypeDescription", "Equipment", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(0)")
                objList.TFAddColumn("DropoffRequestedDateTimeBeginInt", "Deliv. Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("BidsRequested", "Bids Req.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("BidsReceived", "Bids Rec.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("Posts", "Posts", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("TentativeCarrier", "Carrier", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("TotalCostAmount", "Cost", 80, HorizontalAlignment.Center, "Currency")
                objList.TFAddColumn("MethodOfPayment", "Pymt", 50, HorizontalAlignment.Left, "")
                objList.TFAddColumn("ReferenceNumber", "Ref #", 50, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactPersonPhone", "Phone", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")


                ' Keyed on CustomerOrderID, which AddNote, ViewLoadEvents and AssignToAgent read
                ' straight from the item Tag.
                objList.SetDataTable(objData.Tables("CustomerOrders"), New String() {"CustomerOrderID"})
            ElseIf mstrTrackingType = "Unrouted Orders" Then
                ' Unrouted orders are fetched with the search subscriber, the filters and the user
                ' name. Unlike the quote call, no date or time is sent.
                objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).GetUnroutedLoadOrders(pRequestSettings, pobjUser.CompanyID, intSearchSubscriberID, strFilters, pobjUser.UserName)

                'Change headers
                objList.TFClear()
                objList.TFAddColumn("LoadOrderID", "Ord. ID", 40, HorizontalAlignment.Left, "ID")
                objList.TFAddColumn("AssignedToName", "Assigned To", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactCode", "Ordered By", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderNumberWithStatus", "Order #", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactPersonName", "Order Contact", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("WorkflowStatusNotes", "Notes", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Age", "How Old", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstItem", "First Item", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedName", "Shipper", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedLocation", "Origin", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("Mileage", "Dist.", 50, HorizontalAlignment.Center, "Decimal(0)")
                objList.TFAddColumn("IsHazMat", "Haz?", 50, HorizontalAlignment.Center, "Y/N")
                objList.TFAddColumn("DropoffRequestedName", "Consignee", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("DropoffRequestedLocation", "Destination", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("EquipmentTypeDescription", "Equipment", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(0)")
                objList.TFAddColumn("DropoffRequestedDateTimeBeginInt", "Deliv. Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("BidsRequested", "Bids Req.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("BidsReceived", "Bids Rec.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("Posts", "Posts", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("FreightValue", "Value", 80, HorizontalAlignment.Left, "Currency")
                objList.TFAddColumn("FreightAllowance", "Allowance", 80, HorizontalAlignment.Left, "Currency")
                objList.TFAddColumn("MethodOfPayment", "Pymt", 50, HorizontalAlignment.Left, "")
                objList.TFAddColumn("ReferenceNumber", "Ref #", 50, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OrderContactPersonPhone", "Phone", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")

                ' The order list is keyed on LoadOrderID. OpenLoad, AssignCarrier and
                ' ToggleLoadOrderCanceled look up the selected row by this key.
                objList.SetDataTable(objData.Tables("LoadOrders"), New String() {"LoadOrderID"})
            Else
                ' The tracking type string is sent as the status name to fetch. The 0 sits in the
                ' slot where RefreshLoadRow passes a single LoadID.
                objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetFollowupLoads(pRequestSettings, pobjUser.CompanyID, intSearchSubscriberID, mstrTrackingType, 0, strFilters)

                'Change headers
                objList.TFClear()
                objList.TFAddColumn("LoadID", "Load ID", 40, HorizontalAlignment.Left, "ID")
                objList.TFAddColumn("AssignedToName", "Assigned To", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstOrderContactCode", "1st Ordered By", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstOrderNumberWithStatus", "Order #", 40, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstOrderContactPersonName", "1st Order Contact", 100, HorizontalAlignment.Left, "")
                If mstrTrackingType = "On Hold" Then
                    objList.TFAddColumn("WorkflowStatusNotes", "Hold Reason", 100, HorizontalAlignment.Left, "")
                Else
                    objList.TFAddColumn("WorkflowStatusNotes", "Notes", 100, HorizontalAlignment.Left, "")
                End If
                objList.TFAddColumn("Age", "How Old", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstItem", "First Item", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("OriginName", "Shipper", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Origin", "Origin", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("ScheduledPickupDateTimeBeginInt", "Pickup Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                objList.TFAddColumn("PickupIsScheduled", "Sched?", 50, HorizontalAlignment.Center, "Y/N")
                objList.TFAddColumn("PickupBOLOrNotificationSent", "BOL Sent?", 50, HorizontalAlignment.Center, "Y/N")
                objList.TFAddColumn("DestinationName", "Consignee", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("Destination", "Destination", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstCarrierDriverContact", "1st Carrier", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("FirstCostPRONumberDisplay", "1st PRO", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("ServiceGuideTransitDays", "Est. Days", 80, HorizontalAlignment.Left, "")
                ' Delivered loads show the proof-of-delivery date in place of the requested
                ' delivery date. Further down they also show the last delivery notification in
                ' place of the last tracking notification.
                If mstrTrackingType = "Delivered" Then
                    objList.TFAddColumn("DropoffPODDateTimeInt", "Delivered", 80, HorizontalAlignment.Center, "TFDateInt")
                Else
                    objList.TFAddColumn("ScheduledDropoffDateTimeBeginInt", "Deliv. Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                End If
                objList.TFAddColumn("BidsRequested", "Bids Req.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("BidsReceived", "Bids Rec.", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("Posts", "Posts", 80, HorizontalAlignment.Center, "Integer")
                objList.TFAddColumn("ChargeReceiptTotalAmount", "Amt Recd", 80, HorizontalAlignment.Left, "Currency")
                objList.TFAddColumn("CostPaymentTotalAmount", "Amt Paid", 80, HorizontalAlignment.Left, "Currency")
                objList.TFAddColumn("TotalActualWeight", "Weight", 50, HorizontalAlignment.Left, "Decimal(0)")
                objList.TFAddColumn("NumberOfStops", "Stops", 50, HorizontalAlignment.Center, "Integer")
                If mstrTrackingType = "Delivered" Then
                    objList.TFAddColumn("LastDeliveryNotification", "Deliv. Not. Sent", 100, HorizontalAlignment.Left, "TFDateTime")
                Else
                    objList.TFAddColumn("LastTrackingNotification", "Track Not. Sent", 100, HorizontalAlignment.Left, "TFDateTime")
                End If
                objList.TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Left, "")
                objList.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")

                ' Keyed on LoadID, which PrintDeliveryNotification and ViewLoadEvents read
                ' straight from the item Tag.
                objList.SetDataTable(objData.Tables("Loads"), New String() {"LoadID"})
            End If

            ' Set only when the fetch succeeds, because an exception skips this line. The next tab
            ' click then tries again.
            mblnLoadsPopulated = True


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' On the Quick Search path objData is never assigned. Only the quote, order and load
            ' paths dispose their DataSet here.
            If Not objData Is Nothing Then objData.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Fills the Drivers tab for the current tracking type and keys the rows on DriverID for
    ''' OpenDriver. On error the message is shown and mblnDriversPopulated stays False, so the next
    ''' click on the tab tries again.
    ''' </summary>
    Private Sub GetDrivers()
        Dim objData As DataSet
        Dim objList As ctlTFListview

        Try
            ' Drivers and equipment always use the user's own subscriber. They ignore the
            ' search-in option and the filters.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetFollowupDrivers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mstrTrackingType)

            objList = tflvwDrivers

            objList.TFClear()
            objList.TFAddColumn("DriverNumber", "Driver #", 100, HorizontalAlignment.Left, "")
            objList.TFAddColumn("DriverName", "Name", 140, HorizontalAlignment.Left, "")
            objList.TFAddColumn("DriverPhone1", "Phone 1", 90, HorizontalAlignment.Left, "")
            objList.TFAddColumn("DriverPhone2", "Alt Phone", 90, HorizontalAlignment.Left, "")
            objList.TFAddColumn("LastKnownLocation", "Last Known Location", 240, HorizontalAlignment.Left, "")

            objList.SetDataTable(objData.Tables("Drivers"), New String() {"DriverID"})

            mblnDriversPopulated = True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objData Is Nothing Then objData.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the Equipment tab the same way as GetDrivers, keyed on EquipmentID for OpenEquipment.
    ''' It also uses only the user's own subscriber and ignores the filters.
    ''' </summary>
    Private Sub GetEquipment()
        Dim objData As DataSet
        Dim objList As ctlTFListview

        Try
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetFollowupEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mstrTrackingType)

            objList = tflvwEquipment

            objList.TFClear()
            objList.TFAddColumn("EquipmentNumber", "Equipment #", 100, HorizontalAlignment.Left, "")
            objList.TFAddColumn("EquipmentDescription", "Description", 140, HorizontalAlignment.Left, "")
            objList.TFAddColumn("EquipmentMake", "Make", 130, HorizontalAlignment.Left, "")
            objList.TFAddColumn("EquipmentModel", "Model", 90, HorizontalAlignment.Left, "")
            objList.TFAddColumn("Category1Name", "Category", 90, HorizontalAlignment.Left, "")
            objList.TFAddColumn("Category2Name", "Sub-Category", 90, HorizontalAlignment.Left, "")
            objList.TFAddColumn("LastKnownLocation", "Last Known Location", 240, HorizontalAlignment.Left, "")
            objList.TFAddColumn("DefaultDriverName", "Default Driver", 140, HorizontalAlignment.Left, "")

            objList.SetDataTable(objData.Tables("Equipment"), New String() {"EquipmentID"})
            mblnEquipmentPopulated = True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objData Is Nothing Then objData.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shared handler for Open Load or Open Order, the load version of Go to Bids, Print BOL, Print
    ''' Carrier Rate Conf, and double-click on a row that is not a quote. It branches first on
    ''' mtypItemType and then, for loads, on the sender's caption. UpdateUI sets mtypItemType to
    ''' None unless exactly one row is selected, so with several rows selected neither branch runs
    ''' and nothing opens.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim objForm As frmTFBase
        Dim objItem As ListViewItem

        Try
            If mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                ' Missing rights end the call silently, with no message.
                If Not CanViewLoadOrder Then Exit Sub
                If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub
                For Each objItem In mtflvwActiveListView.SelectedItems
                    intLoadID = mtflvwActiveListView.GetItem(objItem.Tag).Item("LoadOrderID")

                    objForm = New frmLoadOrder
                    objForm.MdiParent = pfrmMDIMain
                    ' The False argument is passed through to the order form. Success is judged
                    ' only by the LoadOrderID comparison that follows.
                    CType(objForm, frmLoadOrder).SetLoadOrder(intLoadID, False)

                    ' The form is shown only if it actually loaded the requested order. Otherwise
                    ' it is disposed without being shown.
                    If CType(objForm, frmLoadOrder).LoadOrderID = intLoadID Then
                        objForm.Show()
                    Else
                        objForm.Dispose()
                    End If
                Next
            ElseIf mtypItemType = basFormUtilities.ListviewItemType.Load Then
                If Not CanViewLoad Then Exit Sub
                If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

                For Each objItem In mtflvwActiveListView.SelectedItems
                    intLoadID = mtflvwActiveListView.GetItem(objItem.Tag).Item("LoadID")

                    objForm = New frmLoad
                    objForm.MdiParent = pfrmMDIMain
                    ' Assigning LoadID makes the form load that load. The comparison below is the
                    ' only success check.
                    CType(objForm, frmLoad).LoadID = intLoadID

                    ' If the form holds a different LoadID after the assignment, the load did not
                    ' load, and the form is disposed without being shown.
                    If CType(objForm, frmLoad).LoadID = intLoadID Then
                        ' The handler branches on the menu caption. "Go to Bids", "Print BOL" and
                        ' "Print Carrier Rate Conf" must match the captions given in
                        ' InitializeForm, and any other caption just opens the load.
                        If CType(sender, MenuItem).Text = "Go to Bids" Then
                            'Display Bids screen
                            If CType(objForm, frmLoad).lnkBids.Enabled Then
                                ' The form's own bids link handler is called directly with an
                                ' event built from the link's first entry. This opens the bids
                                ' screen as if the user had clicked the link on the load form.
                                Call CType(objForm, frmLoad).lnkBids_LinkClicked(CType(objForm, frmLoad).lnkBids, New LinkLabelLinkClickedEventArgs(CType(objForm, frmLoad).lnkBids.Links(0)))
                                ' After the bids dialog the load form is kept only when a bid was
                                ' accepted. Otherwise it is discarded.
                                If CType(objForm, frmLoad).BidAccepted Then
                                    objForm.Show()
                                    objForm.Focus()
                                Else
                                    objForm.Dispose()
                                End If
                            Else
                                objForm.Dispose()
                                ' The form is disposed before the throw. The exception then
                                ' reaches the Catch, which shows it and skips any remaining
                                ' selected rows.
                                Throw New Exception("Bids are not currently accessible for this load.")
                            End If
                        ElseIf CType(sender, MenuItem).Text = "Print BOL" Then
                            If CType(objForm, frmLoad).tflvwCosts.Items.Count = 0 Then
                                objForm.Dispose()
                                Throw New Exception("There are no carrier freight bills on this load.")
                            Else
                                objForm.Show()
                                objForm.Focus()
                                ' The first row of the costs list is taken as the freight bill to
                                ' print, and its Tag is that bill's ID.
                                CType(objForm, frmLoad).PrintBOL(CType(CType(objForm, frmLoad).tflvwCosts.Items(0).Tag, Integer))
                            End If
                        ElseIf CType(sender, MenuItem).Text = "Print Carrier Rate Conf" Then
                            If CType(objForm, frmLoad).tflvwCosts.Items.Count = 0 Then
                                objForm.Dispose()
                                Throw New Exception("There are no carrier freight bills on this load.")
                            Else
                                objForm.Show()
                                objForm.Focus()
                                ' This uses the same first-row rule as Print BOL. The "Cost"
                                ' argument is passed to the form's rate confirmation method
                                ' together with the freight bill ID.
                                CType(objForm, frmLoad).PrintRateConfirmation("Cost", CType(CType(objForm, frmLoad).tflvwCosts.Items(0).Tag, Integer))
                            End If
                        Else
                            objForm.Show()
                        End If

                    Else
                        objForm.Dispose()
                    End If
                Next

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
            objForm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Opens one driver form per selected row, with no rights check. It is reached from the Open
    ''' Driver item and from double-click on the drivers list.
    ''' </summary>
    Private Sub OpenDriver(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intDriverID As Integer
        Dim objForm As frmDriver
        Dim objItem As ListViewItem

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            For Each objItem In mtflvwActiveListView.SelectedItems
                intDriverID = mtflvwActiveListView.GetItem(objItem.Tag).Item("DriverID")

                objForm = New frmDriver
                objForm.MdiParent = pfrmMDIMain
                objForm.DriverID = intDriverID

                ' A driver form that did not load the requested ID is disposed without being
                ' shown.
                If objForm.DriverID = intDriverID Then
                    objForm.Show()
                Else
                    objForm.Dispose()
                End If
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Opens one equipment form per selected row, with the same load-and-compare check as
    ''' OpenDriver.
    ''' </summary>
    Private Sub OpenEquipment(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intEquipmentID As Integer
        Dim objForm As frmEquipment
        Dim objItem As ListViewItem

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            For Each objItem In mtflvwActiveListView.SelectedItems

                intEquipmentID = mtflvwActiveListView.GetItem(objItem.Tag).Item("EquipmentID")

                objForm = New frmEquipment
                objForm.MdiParent = pfrmMDIMain
                objForm.EquipmentID = intEquipmentID

                If objForm.EquipmentID = intEquipmentID Then
                    objForm.Show()
                Else
                    objForm.Dispose()
                End If

            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the tracking dialog modally for the first selected row only, even when several rows
    ''' are selected. The dialog is disposed in Finally after it closes or fails.
    ''' </summary>
    Private Sub TrackLoad(ByVal sender As Object, ByVal e As EventArgs)
        Dim objTrackLoadForm As frmTrackLoad
        Dim intLoadID As Integer

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")


            objTrackLoadForm = New frmTrackLoad
            objTrackLoadForm.LoadID = intLoadID
            objTrackLoadForm.ReturnForm = Me
            ' The dialog is shown without an owner, and ReturnForm lets it refer back to this
            ' screen.
            objTrackLoadForm.ShowDialog()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objTrackLoadForm Is Nothing Then objTrackLoadForm.Dispose()
            objTrackLoadForm = Nothing
        End Try
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' The tab control stretches with a margin equal to its Left on both sides. At a client
            ' width of 932 and Left 8 it becomes 916 wide.
            If Me.ResizeFormWidth >= MinimumSize.Width Then
                Me.tabTracking.Width = ClientSize.Width - Me.tabTracking.Left * 2
            End If

            If Me.ResizeFormHeight >= MinimumSize.Height Then
                ' This leaves an 8-pixel bottom margin below the tab control.
                Me.tabTracking.Height = ClientSize.Height - 8 - Me.tabTracking.Top
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Marks the first selected load as delivered through a load form that is never shown. Only the
    ''' first row is used, even if several are selected.
    ''' </summary>
    Private Sub MarkLoadAsDelivered(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim objForm As frmLoad

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")

            ' The load form is never shown. It exists only to load the load and run DeliverStops,
            ' and it is disposed in Finally.
            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain
            objForm.LoadID = intLoadID

            If objForm.LoadID = intLoadID Then
                ' A load with no stops raises an error before DeliverStops is called. The form is
                ' still disposed in Finally.
                If objForm.tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If

                ' Refresh the row only when delivery succeeded. RefreshLoadRow removes it if the
                ' load has left this status.
                If objForm.DeliverStops() Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Prints the delivery confirmation report once for each order contact with a proof of delivery
    ''' on the first selected load. It always reads from tflvwLoads, not from the active list. The
    ''' report definition is fetched once and reused for every contact, and only the parameter
    ''' collection changes between prints.
    ''' </summary>
    Private Sub PrintDeliveryNotification(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim objData As DataSet
        Dim dtContacts As DataTable
        Dim intOrderContactID As Integer
        Dim colReportParameters As New Collection
        Dim blnOnePrinted As Boolean = True
        Dim blnDidPrint As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Exit Sub inside the Try still runs Finally, so the cursor is restored and UpdateUI
            ' runs even when no row is selected.
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = tflvwLoads.GetItem(tflvwLoads.SelectedItems(0).Tag).Item("LoadID")

            ' The report is looked up by its fixed name "DeliveryConfirmation" for the user's
            ' company and subscriber.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "DeliveryConfirmation", pobjUser.UserName)

            ' The report definition is taken from row 0 of the returned table. An empty result
            ' stops the print before any contact is fetched.
            If objData.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Delivery Notification.")

            dtContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).GetDeliveredLoadOrderContacts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadID, 0).Tables(0)

            If dtContacts.Rows.Count > 0 Then
                For Each dr As DataRow In dtContacts.Rows

                    intOrderContactID = dr.Item("OrderContactID")

                    ' Company and subscriber are passed as their own values, while the load and
                    ' contact IDs are converted to strings. All four parameters are marked as
                    ' Number.
                    colReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                    colReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                    colReportParameters.Add(New BridaLin.clsReportParameter("@LoadID", intLoadID.ToString, "Number"))
                    colReportParameters.Add(New BridaLin.clsReportParameter("@OrderContactID", intOrderContactID.ToString, "Number"))

                    With objData.Tables(0).Rows(0)
                        ' Each report field goes through Nz before it is passed to PrintReport.
                        ' The same definition row is used for every contact.
                        If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), colReportParameters, blnOnePrinted, Nz(.Item("ReportKey")), Nothing, False, "", "") Then
                            blnDidPrint = True
                        Else
                            ' A failed or declined print stops the remaining contacts, so nothing
                            ' after this contact is printed.
                            Exit Sub
                        End If
                    End With

                    ' The loop bound is read once, so four parameters mean Remove(1) runs four
                    ' times. The 1-based Collection ends up empty for the next contact.
                    For ctr As Integer = 1 To colReportParameters.Count
                        colReportParameters.Remove(1)
                    Next
                Next
            Else
                Throw New Exception("No order contacts with a valid POD were returned.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Only the contacts table is disposed here. The report DataSet is not disposed in this
            ' method.
            If dtContacts IsNot Nothing Then dtContacts.Dispose()


            colReportParameters = Nothing
            ' UpdateUI runs here only when nothing was printed.
            If Not blnDidPrint Then Call UpdateUI()

            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Brings the screen state in line with the current mode and selection. It first picks the
    ''' active list from the mode. For a single selected row it then derives mtypItemType and a
    ''' status ID from that row, reading the status from the column the current grid carries. After
    ''' that it shows, hides and re-captions each menu item from type, status and the Can flags, and
    ''' finally calls the base UpdateUI. Callers rely on it running after every selection, tab or
    ''' type change.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Dim objMenuItem As MenuItem
        Dim intStatusID As Integer = 0
        Dim drLoad As DataRow
        Dim strLoadOrQuote As String

        Try

            Select Case mstrToggleMode
                ' In Loads mode the item type is not set here. The selection step below derives it
                ' from the row.
                Case Is = "Loads"
                    mtflvwActiveListView = tflvwLoads

                ' For drivers and equipment the type is set here, but the selection check below
                ' resets it to None unless exactly one row is selected.
                Case Is = "Drivers"
                    mtflvwActiveListView = tflvwDrivers
                    mtypItemType = basFormUtilities.ListviewItemType.Driver

                Case Is = "Equipment"
                    mtflvwActiveListView = tflvwEquipment
                    mtypItemType = basFormUtilities.ListviewItemType.Equipment
            End Select

            ' The map reads the Destination and LoadID columns, which exist only in the loads
            ' grid. It is therefore off for quotes, orders and Quick Search.
            lnkMapCurrentView.Enabled = (mstrTrackingType <> "Current Quotes" And mstrTrackingType <> "Unrouted Orders" And mstrTrackingType <> "Quick Search")

            If mtflvwActiveListView.SelectedItems.Count = 1 Then
                ' GetItem maps the item's Tag, the key value set by SetDataTable, back to the full
                ' data row. The row can also hold columns that are not displayed.
                drLoad = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag)

                If mstrToggleMode = "Loads" Then
                    If mstrTrackingType = "Current Quotes" Then
                        ' Each view keeps its status in a different column: CustomerOrderStatusID
                        ' for quotes, LoadOrderStatusID for orders, StatusID in Quick Search and
                        ' LoadStatusID for the status-based load views.
                        intStatusID = drLoad.Item("CustomerOrderStatusID")
                        mtypItemType = basFormUtilities.ListviewItemType.quote
                    ElseIf mstrTrackingType = "Unrouted Orders" Then
                        intStatusID = drLoad.Item("LoadOrderStatusID")
                        mtypItemType = basFormUtilities.ListviewItemType.LoadOrder
                    ElseIf mstrTrackingType = "Quick Search" Then

                        ' In Quick Search the first column is DataSource, so the item's Text is
                        ' the source label. "Quote" and "Unrouted Order" map to those types, and
                        ' any other text is treated as a load.
                        strLoadOrQuote = mtflvwActiveListView.SelectedItems(0).Text

                        If strLoadOrQuote = "Quote" Then
                            mtypItemType = basFormUtilities.ListviewItemType.quote
                        ElseIf strLoadOrQuote = "Unrouted Order" Then
                            mtypItemType = basFormUtilities.ListviewItemType.LoadOrder
                        Else
                            mtypItemType = basFormUtilities.ListviewItemType.Load
                        End If

                        intStatusID = drLoad.Item("StatusID")
                    Else
                        intStatusID = drLoad.Item("LoadStatusID")
                        mtypItemType = basFormUtilities.ListviewItemType.Load
                    End If
                End If
            Else
                mtypItemType = basFormUtilities.ListviewItemType.None
                intStatusID = 0
            End If

            ' With zero or several rows selected, every item except "Export Contents" is hidden.
            ' Exit Sub then also skips MyBase.UpdateUI, though the Finally block still runs.
            If mtflvwActiveListView.SelectedItems.Count <> 1 Then
                ' Hidden items stay hidden until the next single-row selection, when each item
                ' gets its visibility again below.
                For Each objMenuItem In mtflvwActiveListView.ContextMenu.MenuItems
                    If objMenuItem.Text = "Export Contents" Then
                        '-- leave visible
                    Else
                        objMenuItem.Visible = False
                        Continue For
                    End If

                Next
                Exit Sub
            End If

            'Adjust menu display according to selected item and screen permissions
            If mmnuOpenQuote IsNot Nothing Then mmnuOpenQuote.Visible = (CanViewQuote And mtypItemType = basFormUtilities.ListviewItemType.quote)
            If mmnuOpenQuoteBids IsNot Nothing Then mmnuOpenQuoteBids.Visible = (CanViewQuote And mtypItemType = basFormUtilities.ListviewItemType.quote)
            If mmnuCreateNewLoad IsNot Nothing Then mmnuCreateNewLoad.Visible = (CanCreateLoadFromQuote And mtypItemType = basFormUtilities.ListviewItemType.quote)
            If mmnuAssignQuoteToAgent IsNot Nothing Then mmnuAssignQuoteToAgent.Visible = (mtypItemType = basFormUtilities.ListviewItemType.quote And pobjUser.SearchContextSubscriberID = 0 And pobjUser.CompanyID = 4)

            ' For orders and loads the caption changes and visibility follows the matching view
            ' right. OpenLoad itself goes by mtypItemType, not by these two captions.
            If mmnuOpenLoad IsNot Nothing Then
                If mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                    mmnuOpenLoad.Text = "Open Order"
                    mmnuOpenLoad.Visible = CanViewLoadOrder
                ElseIf mtypItemType = basFormUtilities.ListviewItemType.Load Then
                    mmnuOpenLoad.Text = "Open Load"
                    mmnuOpenLoad.Visible = CanViewLoad
                Else
                    mmnuOpenLoad.Visible = False
                End If
            End If

            ' Notes and the events view are offered for loads and quotes only, not for unrouted
            ' orders.
            If mmnuAddNote IsNot Nothing Then mmnuAddNote.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load Or mtypItemType = basFormUtilities.ListviewItemType.quote)
            If mmnuLoadEvents IsNot Nothing Then mmnuLoadEvents.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load Or mtypItemType = basFormUtilities.ListviewItemType.quote)
            If mmnuOpenBids IsNot Nothing Then mmnuOpenBids.Visible = (CanViewLoad And mtypItemType = basFormUtilities.ListviewItemType.Load)
            If mmnuTFTrack IsNot Nothing Then mmnuTFTrack.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load)
            ' The delivery notification item is offered only for a load whose status is Delivered,
            ' since its report prints contacts with a proof of delivery.
            If mmnuPrintDeliveryNotification IsNot Nothing Then mmnuPrintDeliveryNotification.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And intStatusID = clsTFEnums.LoadStatusID.Delivered)
            ' For example, a Dispatched load with CanEditLoad shows Mark As Delivered, while an
            ' Available, Canceled or already Delivered load hides it.
            If mmnuMarkAsDelivered IsNot Nothing Then mmnuMarkAsDelivered.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And CanEditLoad And intStatusID <> clsTFEnums.LoadStatusID.Available And intStatusID <> clsTFEnums.LoadStatusID.Canceled And intStatusID <> clsTFEnums.LoadStatusID.Delivered)
            If mmnuDispatchLoad IsNot Nothing Then
                ' Dispatch is offered for Assigned or Dispatched loads. The caption changes to
                ' "Un-Dispatch" for Dispatched, but DispatchLoad does not read it.
                mmnuDispatchLoad.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And CanEditLoad And (intStatusID = clsTFEnums.LoadStatusID.Assigned Or intStatusID = clsTFEnums.LoadStatusID.Dispatched))
                If intStatusID = clsTFEnums.LoadStatusID.Dispatched Then
                    mmnuDispatchLoad.Text = "Un-Dispatch"
                Else
                    mmnuDispatchLoad.Text = "Dispatch"
                End If
            End If
            ' Pick Up uses the same rule as Dispatch: a load that is Assigned or Dispatched, and
            ' edit rights.
            If mmnuPickupLoad IsNot Nothing Then mmnuPickupLoad.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And CanEditLoad And (intStatusID = clsTFEnums.LoadStatusID.Assigned Or intStatusID = clsTFEnums.LoadStatusID.Dispatched))
            If mmnuEditPickupOrDropoff IsNot Nothing Then
                mmnuEditPickupOrDropoff.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And CanEditLoad And (intStatusID = clsTFEnums.LoadStatusID.Assigned Or intStatusID = clsTFEnums.LoadStatusID.Dispatched))
                ' This caption decides which stop EditPickupOrDropoff edits. Assigned gives the
                ' pickup stop, and Dispatched gives the delivery stop.
                If intStatusID = clsTFEnums.LoadStatusID.Assigned Then
                    mmnuEditPickupOrDropoff.Text = "Edit/Schedule Pickup"
                Else
                    mmnuEditPickupOrDropoff.Text = "Edit/Schedule Delivery"
                End If
            End If

            If mmnuToggleLoadCanceled IsNot Nothing Then
                ' Each item type gets its own caption pair and its own edit right. The Canceled
                ' test compares the row's status with the LoadStatusID value for all three types.
                If mtypItemType = basFormUtilities.ListviewItemType.quote Then
                    'quote cancelation
                    If intStatusID = clsTFEnums.LoadStatusID.Canceled Then
                        mmnuToggleLoadCanceled.Text = "Re-Open Quote"
                    Else
                        mmnuToggleLoadCanceled.Text = "Cancel Quote"
                    End If
                    mmnuToggleLoadCanceled.Visible = CanEditQuote
                ElseIf mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                    If intStatusID = clsTFEnums.LoadStatusID.Canceled Then
                        mmnuToggleLoadCanceled.Text = "Re-Open Order"
                    Else
                        mmnuToggleLoadCanceled.Text = "Cancel Order"
                    End If
                    mmnuToggleLoadCanceled.Visible = CanEditLoadOrder
                ElseIf mtypItemType = basFormUtilities.ListviewItemType.Load Then
                    If intStatusID = clsTFEnums.LoadStatusID.Canceled Then
                        mmnuToggleLoadCanceled.Text = "Re-Open Load"
                    Else
                        mmnuToggleLoadCanceled.Text = "Cancel Load"
                    End If
                    mmnuToggleLoadCanceled.Visible = CanEditLoad
                Else
                    mmnuToggleLoadCanceled.Visible = False
                End If
            End If

            If mmnuAssignCarrier IsNot Nothing Then
                If mtypItemType = basFormUtilities.ListviewItemType.quote Then
                    ' Quotes and loads can be given a carrier while Available or Assigned. Orders
                    ' can only while Available.
                    mmnuAssignCarrier.Visible = Me.CanAssignCarrier And (intStatusID = clsTFEnums.LoadStatusID.Available Or intStatusID = clsTFEnums.LoadStatusID.Assigned)
                ElseIf mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                    mmnuAssignCarrier.Visible = Me.CanAssignCarrier And intStatusID = clsTFEnums.LoadStatusID.Available
                ElseIf mtypItemType = basFormUtilities.ListviewItemType.Load Then
                    mmnuAssignCarrier.Visible = Me.CanAssignCarrier And (intStatusID = clsTFEnums.LoadStatusID.Available Or intStatusID = clsTFEnums.LoadStatusID.Assigned)
                Else
                    mmnuAssignCarrier.Visible = False
                End If

            End If

            ' Receive Advance needs both a load row and CanCreateARTransaction, which
            ' InitializeForm leaves False.
            If mmnuCreateARAdvance IsNot Nothing Then mmnuCreateARAdvance.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load And CanCreateARTransaction)
            If mmnuOpenDriver IsNot Nothing Then mmnuOpenDriver.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Driver)
            If mmnuOpenEquipment IsNot Nothing Then mmnuOpenEquipment.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Equipment)
            ' Updating the tracking number uses the carrier-assignment right. Copying it needs no
            ' right at all.
            If mmnuUpdatePRONumber IsNot Nothing Then mmnuUpdatePRONumber.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load) And CanAssignCarrier
            If mmnuCopyPRONumber IsNot Nothing Then mmnuCopyPRONumber.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load)
            ' Both print items need a load that has moved past Available and is not Canceled,
            ' together with CanAssignCarrier.
            If mmnuPrintBOL IsNot Nothing Then mmnuPrintBOL.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load) And CanAssignCarrier _
                                                                        And (intStatusID <> clsTFEnums.LoadStatusID.Available) And (intStatusID <> clsTFEnums.LoadStatusID.Canceled)
            If mmnuPrintCarrierRateConfirmation IsNot Nothing Then mmnuPrintCarrierRateConfirmation.Visible = (mtypItemType = basFormUtilities.ListviewItemType.Load) And CanAssignCarrier _
                                                                   And (intStatusID <> clsTFEnums.LoadStatusID.Available) And (intStatusID <> clsTFEnums.LoadStatusID.Canceled)

            ' The base UpdateUI runs only on the single-selection path. The early exit above skips
            ' it.
            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objMenuItem = Nothing
        End Try
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' This screen holds no edits, so Modified is cleared before the base close handling runs.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub frmLoadTracking_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets F5 reach the form even while a child control has focus.
        If e.KeyCode = Keys.F5 Then
            Call RefreshScreen()
        End If
    End Sub

    Private Sub tabTracking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTracking.Click
        ' The populated flags make this lazy: a tab fetches only on its first visit after a
        ' tracking-type change. Populating blocks re-entry while the fetch runs.
        If Populating Or Not Me.HasBeenShown Then Exit Sub

        Populating = True

        ' Comparing the selected page object rather than an index keeps this correct whether or
        ' not the Drivers and Equipment pages are present.
        If tabTracking.SelectedTab Is Me.tabPageLoads Then
            mstrToggleMode = "Loads"
            If Not mblnLoadsPopulated Then GetLoads()
        ElseIf tabTracking.SelectedTab Is Me.tabPageDrivers Then
            mstrToggleMode = "Drivers"
            If Not mblnDriversPopulated Then GetDrivers()
        ElseIf tabTracking.SelectedTab Is Me.tabPageEquipment Then
            mstrToggleMode = "Equipment"
            If Not mblnEquipmentPopulated Then GetEquipment()
        End If

        Populating = False
    End Sub

    ''' <summary>
    ''' Double-click or Enter on a loads row opens the row according to the type UpdateUI last
    ''' derived from the selection.
    ''' </summary>
    Private Sub tflvwLoads_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoads.ItemActivate
        If mtypItemType = basFormUtilities.ListviewItemType.quote Then
            ' The menu item is passed as sender because the handlers read sender's Text. "Open
            ' Order" and "Open Load" both lead to a plain open.
            OpenQuote(mmnuOpenLoad, New EventArgs)
        Else
            OpenLoad(mmnuOpenLoad, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Double-click in the drivers list behaves like the Open Driver item.
    ''' </summary>
    Private Sub tflvwDrivers_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwDrivers.ItemActivate
        OpenDriver(mmnuOpenDriver, New EventArgs)
    End Sub

    Private Sub tflvwEquipment_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwEquipment.ItemActivate
        OpenEquipment(mmnuOpenEquipment, New EventArgs)
    End Sub

    ''' <summary>
    ''' Runs the carrier or routing dialog of the selected quote, order or load on a form that is
    ''' loaded but not shown here. The form class follows mtypItemType. Quotes and orders use
    ''' PerformRouting, and loads use AssignCarrier with 0 and an empty string. A False result, a
    ''' failed load or an exception marks the attempt as failed.
    ''' </summary>
    Private Sub AssignCarrier(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intItemID As Integer
        Dim fraBase As frmTFBase
        Dim drItem As DataRow
        Dim blnError As Boolean = False
        Dim frmInvoices As frmLoadInvoices

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            drItem = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag)

            If mtypItemType = basFormUtilities.ListviewItemType.quote Then
                fraBase = New frmQuote
                fraBase.MdiParent = pfrmMDIMain

                intItemID = drItem.Item("CustomerOrderID")

                With CType(fraBase, frmQuote)
                    .SetQuoteID(intItemID, False)

                    If .QuoteID = intItemID Then
                        'Display assign carrier dialog
                        If Not .PerformRouting() Then
                            blnError = True
                            ' Exit Sub inside the Try still runs Finally. Because blnError is
                            ' True, the form is disposed there.
                            Exit Sub
                        End If
                    Else
                        ' A quote that did not load sets the error flag without a message, so
                        ' Finally disposes the form silently.
                        blnError = True
                    End If
                End With
            ElseIf mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                fraBase = New frmLoadOrder
                fraBase.MdiParent = pfrmMDIMain

                intItemID = drItem.Item("LoadOrderID")

                With CType(fraBase, frmLoadOrder)
                    .SetLoadOrder(intItemID, False)

                    If .LoadOrderID = intItemID Then
                        If Not .PerformRouting() Then
                            blnError = True
                            Exit Sub
                        End If
                    Else
                        blnError = True
                    End If
                End With
            ElseIf mtypItemType = basFormUtilities.ListviewItemType.Load Then
                fraBase = New frmLoad
                fraBase.MdiParent = pfrmMDIMain

                intItemID = drItem.Item("LoadID")

                With CType(fraBase, frmLoad)
                    .LoadID = intItemID

                    If .LoadID = intItemID Then
                        'Display assign carrier dialog
                        If Not .AssignCarrier(0, "") Then
                            blnError = True
                            Exit Sub
                        End If
                    Else
                        blnError = True
                    End If
                End With
            End If

        Catch ex As Exception
            blnError = True
            ShowErrorMsg(ex, False)
        Finally
            drItem = Nothing
            ' The form is disposed only when routing failed or an error was raised. After
            ' successful routing it is left open.
            If blnError AndAlso fraBase IsNot Nothing Then fraBase.Dispose()

            If frmInvoices IsNot Nothing Then frmInvoices.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches or un-dispatches a single load through a hidden load form. Selecting several rows
    ''' raises an error instead of acting on the first one.
    ''' </summary>
    Private Sub DispatchLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID, intLoadStopID As Integer
        Dim objForm As frmLoad

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then Throw New Exception("Cannot dispatch multiple loads. Please select one load.")

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain
            objForm.LoadID = intLoadID

            If objForm.LoadID = intLoadID Then
                If objForm.tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If

                ' Only the first stop in the load's stop list is dispatched.
                intLoadStopID = CType(objForm.tflvwStops.Items(0).Tag, Integer)

                ' After a successful dispatch the row is refreshed. RefreshLoadRow removes the row
                ' if the load's status no longer matches the current tracking type.
                If objForm.DispatchStop(intLoadStopID) Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as DispatchLoad, but PickupStops is applied to the whole load rather than to
    ''' one stop. objForm is typed as Form, so each use is cast to frmLoad.
    ''' </summary>
    Private Sub PickupLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim objForm As Form

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then Throw New Exception("Cannot pickup multiple loads. Please select one load.")

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain
            CType(objForm, frmLoad).LoadID = intLoadID

            If CType(objForm, frmLoad).LoadID = intLoadID Then

                ' The stop check comes before PickupStops. A load without stops raises an error
                ' and is never passed to PickupStops.
                If CType(objForm, frmLoad).tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If

                If CType(objForm, frmLoad).PickupStops Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Routes quotes and orders to their own toggle methods and handles loads here. For a load it
    ''' reads the expected status from the grid, reloads the load, rejects a status mismatch, asks
    ''' for confirmation only when cancelling, then toggles through the load form and refreshes the
    ''' row with RefreshListViewRow.
    ''' </summary>
    Private Sub ToggleLoadCanceled(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim objForm As frmLoad
        Dim drLoad As DataRow
        Dim intExpectedStatusID As Integer

        Try
            If mtypItemType = basFormUtilities.ListviewItemType.quote Then
                ToggleQuoteCanceled()
                Exit Sub
            ElseIf mtypItemType = basFormUtilities.ListviewItemType.LoadOrder Then
                ToggleLoadOrderCanceled()
                Exit Sub
            End If

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            drLoad = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag)
            intLoadID = drLoad.Item("LoadID")

            ' Quick Search rows carry status in StatusID, and the status-based load views carry it
            ' in LoadStatusID.
            If mstrTrackingType = "Quick Search" Then
                intExpectedStatusID = drLoad.Item("StatusID")
            Else
                intExpectedStatusID = drLoad.Item("LoadStatusID")
            End If

            Cursor.Current = Cursors.WaitCursor

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain
            objForm.LoadID = intLoadID

            If objForm.LoadID = intLoadID Then
                ' The row's status must still match the freshly loaded status. This keeps a stale
                ' grid from cancelling or reopening the wrong state.
                If intExpectedStatusID <> objForm.LoadObject.LoadDataRow.Item("LoadStatusID") Then
                    Throw New Exception("Load is not in expected status. Please refresh your search results.")
                End If

                If intExpectedStatusID <> clsTFEnums.LoadStatusID.Canceled Then
                    ' Confirmation is asked only when cancelling, not when reopening, and No is
                    ' the default button.
                    If MsgBox("Are you sure you want to cancel this load and all associated orders?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
                End If

                ' The row is refreshed only if the toggle succeeded. Finally disposes the hidden
                ' form either way.
                If objForm.ToggleLoadCanceled Then
                    Call RefreshListViewRow(mtflvwActiveListView, mtflvwActiveListView.SelectedItems(0).Tag, mtypItemType)
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
            drLoad = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds parallel arrays of destination text and LoadID from every row in the active list, not
    ''' only the selection. It passes them to the map form with the red truck icon, shows the form,
    ''' and then calls DisplayMap.
    ''' </summary>
    Private Sub lnkMapCurrentView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMapCurrentView.LinkClicked
        Dim objMapForm As frmLoadTrackingMap
        Dim drItem As DataRow
        Dim objItem As ListViewItem
        Dim astrLocations() As String
        Dim astrRecords() As String
        Dim intLoop As Integer
        Dim strTrackingType As String

        Try
            objMapForm = New frmLoadTrackingMap
            objMapForm.MdiParent = pfrmMDIMain

            objMapForm.ReturnForm = Me

            ' The map depends on the tab mode, not the tracking type. Drivers and Equipment lead
            ' to messages in place of a map.
            strTrackingType = mstrToggleMode

            Select Case strTrackingType
                Case Is = "Loads"
                    ReDim astrLocations(mtflvwActiveListView.Items.Count)
                    ReDim astrRecords(mtflvwActiveListView.Items.Count)
                    intLoop = 0
                    For Each objItem In mtflvwActiveListView.Items
                        drItem = mtflvwActiveListView.GetItem(objItem.Tag)
                        astrLocations(intLoop) = Nz(drItem("Destination"))
                        astrRecords(intLoop) = Nz(drItem("LoadID"))
                        intLoop = intLoop + 1
                    Next

                    'Set map contents
                    objMapForm.SetMappingContext(astrLocations, astrRecords, frmLoadTrackingMap.MapIcon.RedTruck)
                    objMapForm.Show()
                    objMapForm.DisplayMap()

                Case Is = "Drivers"
                    Throw New Exception("Drivers map coming soon!")
                Case Is = "Equipment"
                    Throw New Exception("Equipment map coming soon!")
            End Select
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Cancels or reopens one unrouted order through a load order form. The load ID, order ID and
    ''' expected status are read with Nz defaults of 0, so a missing LoadID counts as not yet on a
    ''' load.
    ''' </summary>
    Private Sub ToggleLoadOrderCanceled()
        Dim intLoadID As Integer
        Dim intLoadOrderID As Integer
        Dim intExpectedStatusID As Integer
        Dim objForm As frmLoadOrder
        Dim drLoadOrder As DataRow
        Dim blnSuccess As Boolean = False

        Try
            If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub

            drLoadOrder = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag)
            ' A selected item whose key has no matching row raises an error before any form is
            ' created.
            If drLoadOrder Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")

            Cursor.Current = Cursors.WaitCursor

            intLoadID = Nz(drLoadOrder.Item("LoadID"), 0)
            intLoadOrderID = Nz(drLoadOrder.Item("LoadOrderID"), 0)
            If mstrTrackingType = "Quick Search" Then
                intExpectedStatusID = Nz(drLoadOrder.Item("StatusID"), 0)
            Else
                intExpectedStatusID = Nz(drLoadOrder.Item("LoadOrderStatusID"), 0)
            End If

            ' Orders already placed on a load cannot be cancelled or reopened from this screen.
            If intLoadID <> 0 Then Throw New Exception("This order has already been added to a load.")

            objForm = New frmLoadOrder
            objForm.MdiParent = pfrmMDIMain
            objForm.SetLoadOrder(intLoadOrderID, False)

            Dim intNewStatusID As Integer
            ' Reopening a cancelled order sets it to Available, and any other status becomes
            ' Canceled.
            If intExpectedStatusID = LoadOrderStatusID.Canceled Then
                intNewStatusID = LoadOrderStatusID.Available
            Else
                intNewStatusID = LoadOrderStatusID.Canceled
            End If

            ' Both the expected and the new status are passed, so the order form can check the
            ' expected status before it changes anything.
            If objForm.ToggleLoadOrderCanceled(intExpectedStatusID, intNewStatusID) Then
                Call RefreshListViewRow(mtflvwActiveListView, mtflvwActiveListView.SelectedItems(0).Tag, mtypItemType)
            Else
                ' Setting blnSuccess here keeps Finally from disposing the form that is being
                ' shown so the user can deal with the failed toggle.
                blnSuccess = True
                objForm.Show()
                objForm.Focus()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing AndAlso Not blnSuccess Then objForm.Dispose()
            drLoadOrder = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the first selected quote on a form that is not shown and calls AddQuoteToLoad with 0.
    ''' The form is disposed only when the quote failed to load.
    ''' </summary>
    Private Sub CreateNewLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intQuoteID As Integer
        Dim objForm As frmQuote

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            intQuoteID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("CustomerOrderID")

            objForm = New frmQuote
            objForm.MdiParent = pfrmMDIMain

            objForm.SetQuoteID(intQuoteID, False)
            If objForm.QuoteID = intQuoteID Then
                'Create New Load
                objForm.AddQuoteToLoad(0)
            Else
                objForm.Dispose()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens one quote form per selected row, or the bids screen when the sender's caption is "Go
    ''' to Bids". The Open Quote item, the quote Go to Bids item and double-click on a quote row all
    ''' lead here. Double-click passes mmnuOpenLoad, whose caption is never "Go to Bids", so it
    ''' always opens the quote plainly.
    ''' </summary>
    Private Sub OpenQuote(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intQuoteID As Integer
        Dim objForm As frmQuote
        Dim objListViewItem As ListViewItem
        Dim blnGoToBids As Boolean

        Try
            If Not CanViewQuote Then Exit Sub
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub
            ' The caption is read once before the loop, so every selected quote is handled the
            ' same way.
            blnGoToBids = (CType(sender, MenuItem).Text = "Go to Bids")

            For Each objListViewItem In mtflvwActiveListView.SelectedItems

                intQuoteID = mtflvwActiveListView.GetItem(objListViewItem.Tag).Item("CustomerOrderID")

                objForm = New frmQuote
                objForm.MdiParent = pfrmMDIMain

                objForm.SetQuoteID(intQuoteID, False)
                If objForm.QuoteID = intQuoteID Then
                    If blnGoToBids Then
                        'Display Bids screen
                        If objForm.lnkBids.Enabled Then
                            objForm.lnkBids_LinkClicked(objForm.lnkBids, New LinkLabelLinkClickedEventArgs(objForm.lnkBids.Links(0)))
                            If objForm.BidAccepted Then
                                objForm.Show()
                                objForm.Focus()
                            Else
                                objForm.Dispose()
                            End If
                        Else
                            ' This throw does not dispose the loaded form. The Catch then skips
                            ' any remaining selected rows.
                            Throw New Exception("Bids are not currently accessible for this quote.")
                        End If
                    Else
                        objForm.Show()
                    End If
                Else
                    objForm.Dispose()
                End If

            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objListViewItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Cancels or reopens a quote by calling the quote form's own cancel link handler after a
    ''' stale-status check. Which direction the toggle goes is left to the quote form.
    ''' </summary>
    Private Sub ToggleQuoteCanceled()
        Dim intLoadID As Integer
        Dim objForm As frmQuote
        Dim intExpectedOrderStatusID As Integer
        Dim blnSuccess As Boolean = False
        Dim dr As DataRow

        Try
            ' Missing edit rights end the call silently.
            If Not CanEditQuote Then Exit Sub
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            For Each itm As ListViewItem In mtflvwActiveListView.SelectedItems

                dr = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag)
                ' Despite its name, intLoadID holds the quote's CustomerOrderID throughout this
                ' method.
                intLoadID = dr.Item("CustomerOrderID")

                If mstrTrackingType = "Quick Search" Then
                    intExpectedOrderStatusID = Nz(dr.Item("StatusID"), 0)
                Else
                    intExpectedOrderStatusID = Nz(dr.Item("CustomerOrderStatusID"), 0)
                End If


                objForm = New frmQuote
                objForm.MdiParent = pfrmMDIMain

                objForm.SetQuoteID(intLoadID, False)

                If objForm.QuoteID = intLoadID Then

                    ' This is the same stale-status check as for loads, using the quote's freshly
                    ' loaded status.
                    If intExpectedOrderStatusID <> Nz(objForm.QuoteDataSet.Tables(0).Rows(0).Item("CustomerOrderStatusID"), 0) Then
                        Throw New Exception("Quote is not in expected status.")
                    End If

                    'Toggle canceled
                    If objForm.lnkCancelOrder.Enabled Then
                        Call objForm.lnkCancelOrder_LinkClicked(objForm.lnkCancelOrder, New LinkLabelLinkClickedEventArgs(objForm.lnkCancelOrder.Links(0)))
                        ' The quote form is disposed right after its cancel action, before the row
                        ' is refreshed.
                        objForm.Dispose()
                        Call RefreshListViewRow(mtflvwActiveListView, mtflvwActiveListView.SelectedItems(0).Tag, mtypItemType)
                    Else
                        Throw New Exception("Selected action is not currently available for this quote.")
                    End If
                Else
                    objForm.Dispose()
                End If

            Next

        Catch ex As Exception
            ' On error, blnSuccess marks the form for disposal in Finally.
            blnSuccess = True
            ShowErrorMsg(ex, False)
        Finally
            If blnSuccess AndAlso objForm IsNot Nothing Then objForm.Dispose()
            dr = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Called back by the note dialog through ReturnForm. AddNote reads these fields after the
    ''' dialog returns OK.
    ''' </summary>
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)
        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments
    End Sub

    ''' <summary>
    ''' Does the same as SetEventInfo and also stores a stop ID. AddNote reads only the date, time
    ''' and comments.
    ''' </summary>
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
    ''' Receives an advance against the single open charge invoice of the first selected load.
    ''' Invoices are fetched with the user's search-context subscriber, not SubscriberID. The
    ''' advance dialog is modal and owned by the MDI parent, and the row is refreshed only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub CreateARAdvance(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objAdvance As frmARAdvance
        Dim intLoadID As Integer
        Dim dsLoadInvoices As DataSet
        Dim drOpenBatchItems() As DataRow

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub
            If mtflvwActiveListView.SelectedItems.Count > 1 Then Throw New Exception("Cannot create A/R advance for multiple loads. Please select one load.")

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")

            'Get open charge invoice
            'This assumes that each A/R Batch is associated with only one load, and a load has only one invoice

            dsLoadInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, intLoadID)

            ' Exactly one open charge invoice is required. None or several raise an error, and the
            ' advance is then left to the load screen.
            drOpenBatchItems = dsLoadInvoices.Tables("LoadInvoices").Select("(LoadInvoiceType='Charge') AND (InvoiceStatus='Open')")

            If drOpenBatchItems.Length = 0 Then
                Throw New Exception("No open customer freight bills are associated with this load.")
            ElseIf drOpenBatchItems.Length > 1 Then
                Throw New Exception("More than one open customer freight bill is associated with this load. Open the load to receive the advance against the correct freight bill.")
            Else
                objAdvance = New frmARAdvance

                ' The invoice ID and bill-to contact both come from the one matching invoice row.
                objAdvance.LoadInvoiceID = drOpenBatchItems(0).Item("LoadInvoiceID")
                objAdvance.BillToContactID = drOpenBatchItems(0).Item("BillToContactID")
                objAdvance.ReturnForm = Me

                If objAdvance.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objAdvance Is Nothing Then objAdvance.Dispose()
            If Not dsLoadInvoices Is Nothing Then dsLoadInvoices.Dispose()
            drOpenBatchItems = Nothing
            objAdvance = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' For loads, the generic event dialog reports back through SetEventInfo, and this method saves
    ''' one event per selected load with those values. For quotes, frmEvent is opened for the single
    ''' quote and nothing is saved here after it closes.
    ''' </summary>
    Private Sub AddNote(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objEventForm As frmGenericEvent
        Dim objLoads As ILoads
        Dim intEventTypeID As Integer
        Dim intLoadCounter As Integer
        Dim objItem As ListViewItem
        Dim intLoadID As Integer
        Dim frmEventForm As frmEvent
        Dim intCustomerOrderID As Integer

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            ' Quote notes go through frmEvent and take one quote at a time. Load notes are saved
            ' once per selected load with the same text, date and time.
            If mstrTrackingType = "Current Quotes" Then
                'Quick add note
                If mtflvwActiveListView.SelectedItems.Count > 1 Then
                    Throw New Exception("Adding notes to multiple quotes is not supported. Please select one quote.")
                End If
                intCustomerOrderID = mtflvwActiveListView.SelectedItems(0).Tag

                frmEventForm = New frmEvent
                With frmEventForm
                    .ReturnForm = Me
                    .ObjectType = "Customer Order"
                    .EventType = "Note"
                    .ObjectID = intCustomerOrderID
                    .ShowDialog(pfrmMDIMain)
                End With
            Else
                objEventForm = New frmGenericEvent("Load")
                objEventForm.ReturnForm = Me
                intEventTypeID = clsTFEnums.EventTypeID.Note '5 = note
                objEventForm.EventTypeID = intEventTypeID
                If objEventForm.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                    'Save another loadevent
                    objLoads = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
                    For Each objItem In mtflvwActiveListView.SelectedItems
                        intLoadID = mtflvwActiveListView.GetItem(objItem.Tag).Item("LoadID")
                        ' Apart from the load ID, each call sends the same event type, date, time
                        ' and comments, with zeros and empty strings in the remaining slots.
                        objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, intLoadID, 0, 0, intEventTypeID, mintEventDate, mstrEventTime, 0, "", "", "", "", "", mstrEventComments, pobjUser.UserName)
                    Next
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objEventForm Is Nothing Then objEventForm.Dispose()
            If frmEventForm IsNot Nothing Then frmEventForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the quote event list when the view is Current Quotes or the selected item is a quote.
    ''' Otherwise it shows the load event list for the single selected load. Both dialogs are modal
    ''' and disposed in Finally.
    ''' </summary>
    Private Sub ViewLoadEvents(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadOrderID As Integer
        Dim objEventsForm As frmLoadEvents
        Dim intLoadID As Integer
        Dim objQuoteEvents As frmEvents
        Dim intQuoteID As Integer

        Try
            ' The second test covers quote rows in Quick Search, where mstrTrackingType is not
            ' Current Quotes.
            If mstrTrackingType = "Current Quotes" OrElse mtypItemType = basFormUtilities.ListviewItemType.quote Then
                intQuoteID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("CustomerOrderID")
                objQuoteEvents = New frmEvents
                objQuoteEvents.ReturnForm = Me
                objQuoteEvents.ShowEvents("Customer Order", intQuoteID)
                objQuoteEvents.ShowDialog(pfrmMDIMain)
            Else
                If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub

                ' The load branch reads from tflvwLoads directly rather than from the active list.
                intLoadID = tflvwLoads.GetItem(tflvwLoads.SelectedItems(0).Tag).Item("LoadID")

                objEventsForm = New frmLoadEvents
                objEventsForm.ReturnForm = Me
                objEventsForm.LoadID = intLoadID
                objEventsForm.ShowDialog(pfrmMDIMain)
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If objEventsForm IsNot Nothing Then objEventsForm.Dispose()
            If objQuoteEvents IsNot Nothing Then objQuoteEvents.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. One switch raises two CheckedChanged events, so
    ''' GetLoads runs twice. HasBeenShown skips the events raised during setup.
    ''' </summary>
    Private Sub optSearchIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSearchInCompany.CheckedChanged, optSearchInSubscriber.CheckedChanged
        If Me.HasBeenShown Then GetLoads()
    End Sub

    ''' <summary>
    ''' Re-reads one load after an action. It updates the row, removes it when the load's status no
    ''' longer matches the tracking type, or leaves the list unchanged. In Quick Search it uses
    ''' RefreshListViewRow with the current item type instead.
    ''' </summary>
    Private Sub RefreshLoadRow(ByVal itm As ListViewItem)
        Dim intLoadID As Integer
        Dim objData As DataSet

        Try
            If mstrTrackingType = "Quick Search" Then
                Call RefreshListViewRow(mtflvwActiveListView, itm.Tag, mtypItemType)
                Exit Sub
            End If
            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")
            ' The single load is fetched across the whole company, whatever the search-in option
            ' is.
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetFollowupLoads(pRequestSettings, pobjUser.CompanyID, 0, mstrTrackingType, intLoadID)

            If objData.Tables(0).Rows.Count = 1 Then
                ' A reloaded load that no longer has the current status is removed from the view.
                ' A result with no row or several rows leaves the list unchanged.
                If objData.Tables(0).Rows(0).Item("LoadStatusDescription") = mstrTrackingType Then
                    Call mtflvwActiveListView.UpdateRow(itm.Tag, objData.Tables(0).Rows(0))
                Else
                    Call mtflvwActiveListView.RemoveRow(mtflvwActiveListView.SelectedItems(0).Tag)
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads one quote with the current search-in choice. It updates the row or removes it,
    ''' depending on how many rows come back. AssignToAgent calls it after a reassignment.
    ''' </summary>
    Private Sub RefreshQuoteRow(ByVal itm As ListViewItem)
        Dim intCustomerOrderID As Integer
        Dim objData As DataSet
        Dim intSearchSubscriberID As Integer

        Try

            If optSearchInCompany.Checked = True Then
                intSearchSubscriberID = 0
            Else
                intSearchSubscriberID = pobjUser.SubscriberID
            End If

            intCustomerOrderID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("CustomerOrderID")
            objData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).GetFollowupOrders(pRequestSettings, pobjUser.CompanyID, intSearchSubscriberID, intCustomerOrderID)

            ' A quote that no longer comes back as exactly one row is removed from the list.
            If objData.Tables(0).Rows.Count = 1 Then
                Call mtflvwActiveListView.UpdateRow(itm.Tag, objData.Tables(0).Rows(0))
            Else
                Call mtflvwActiveListView.RemoveRow(mtflvwActiveListView.SelectedItems(0).Tag)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the single pickup or delivery stop of one load through the schedule dialog. It works
    ''' on a client-side load object rather than a hidden load form, and saves that object only
    ''' after the dialog returns OK.
    ''' </summary>
    Private Sub EditPickupOrDropoff(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fraSchedule As frmLoadStopSchedule
        Dim intLoadID As Integer
        Dim drFilteredRows() As DataRow
        Dim strPickupOrDropoff As String
        Dim objLoad As BridaLin.ClientObjects.clsLoad
        Dim strWarnings As String
        Dim strInfos As String

        Try
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot edit multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("LoadID")

            objLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
            objLoad.LoadID = intLoadID

            ' The stop type comes from the caption UpdateUI set. Only the two literal captions are
            ' accepted, so the Select filter below is built from "P" or "D" and never from user
            ' text.
            If CType(sender, MenuItem).Text = "Edit/Schedule Pickup" Then
                strPickupOrDropoff = "P"
            ElseIf CType(sender, MenuItem).Text = "Edit/Schedule Delivery" Then
                strPickupOrDropoff = "D"
            Else
                Throw New Exception("Error! Menu selection not recognized.")
            End If

            drFilteredRows = objLoad.LoadDataSet.Tables("LoadStops").Select("(PickupOrDropoff='" & strPickupOrDropoff & "')")

            ' The schedule dialog needs exactly one stop of the chosen type. A load with several
            ' must be edited on the load screen.
            If drFilteredRows.Length = 0 Then
                Throw New Exception("No " & IIf(strPickupOrDropoff = "P", "pickup", "delivery") & " stop found.")
            ElseIf drFilteredRows.Length > 1 Then
                Throw New Exception("Multiple " & IIf(strPickupOrDropoff = "P", "pickup", "delivery") & " stops found. Please open load to edit.")
            End If

            fraSchedule = New frmLoadStopSchedule
            ' The dialog is given the load object and the stop's screen ID, so any edits it makes
            ' land in the same object that SaveLoad later saves.
            fraSchedule.SetLoadStop(objLoad, drFilteredRows(0).Item("LoadStopScreenID"))
            fraSchedule.ReturnForm = Me

            If fraSchedule.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' The load is saved only after the dialog returns OK, and the row is refreshed
                ' only if the save succeeds.
                If objLoad.SaveLoad(True, True, True, strWarnings, strInfos, True) Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not fraSchedule Is Nothing Then fraSchedule.Dispose()
            objLoad = Nothing
            drFilteredRows = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets the carrier tracking number on the selected load's first cost invoice. The prompt
    ''' appears before the selection is checked, so it shows even when the selection is not a single
    ''' row.
    ''' </summary>
    Private Sub UpdatePRONumber(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strPRONumber As String
        Dim intLoadInvoiceID As Integer

        Try
            strPRONumber = InputBox("Enter actual carrier tracking number:", pstrMsgBoxTitle)

            ' A cancelled or empty InputBox returns "", so no update is made.
            If strPRONumber = "" Then Exit Sub
            If tflvwLoads.SelectedItems.Count <> 1 Then Exit Sub

            ' The data row holds FirstCostLoadInvoiceID even though no visible column shows it,
            ' because GetItem returns the full row.
            intLoadInvoiceID = tflvwLoads.GetItem(tflvwLoads.SelectedItems(0).Tag).Item("FirstCostLoadInvoiceID")
            ' Only the first cost invoice is updated. An ID of 0 means there is none, and the
            ' update is skipped.
            If intLoadInvoiceID = 0 Then Exit Sub

            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).UpdateLoadInvoicePRONumber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadInvoiceID, strPRONumber, pobjUser.UserName) Then
                ' After a successful update the row is re-read so the displayed number changes.
                ' RefreshLoadRow may remove the row if the load's status has changed.
                Call RefreshLoadRow(tflvwLoads.SelectedItems(0))
            Else
                Throw New Exception("Update failed.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub CopyPRONumber(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strProNumber As String

        Try
            If tflvwLoads.SelectedItems.Count <> 1 Then Exit Sub

            ' A DBNull value becomes an empty string through ToString, so a missing number also
            ' reaches the blank check below.
            strProNumber = tflvwLoads.GetItem(tflvwLoads.SelectedItems(0).Tag).Item("FirstCostPRONumberDisplay").ToString.Trim
            ' Clipboard.SetText throws on an empty string, so a blank number gets a plain message
            ' instead.
            If strProNumber = "" Then Throw New Exception("Tracking # is blank.")

            Windows.Forms.Clipboard.SetText(strProNumber)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected quote to another subscriber, chosen by the caption of the submenu item
    ''' clicked. It then reports success and refreshes the row through RefreshQuoteRow.
    ''' </summary>
    Private Sub AssignToAgent(sender As Object, e As EventArgs)
        Dim intCustomerOrderID As Integer
        Dim intSubscriberID As Integer

        Try
            If mstrTrackingType = "Current Quotes" OrElse mstrTrackingType = "Quick Search" Then
                If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub
                intCustomerOrderID = mtflvwActiveListView.GetItem(mtflvwActiveListView.SelectedItems(0).Tag).Item("CustomerOrderID")
                ' Each agent caption maps to a fixed subscriber ID. Any caption without a branch
                ' here raises an error before the service is called.
                If CType(sender, MenuItem).Text = "Example Agency" Then
                    intSubscriberID = 53
                Else
                    Throw New Exception("Unrecognized agent.")
                End If

            End If


            CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).ChangeCustomerOrderSubscriber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intCustomerOrderID, intSubscriberID, pobjUser.UserName)


            MessageBox.Show("Quote assigned.", pstrMsgBoxTitle)
            Call RefreshQuoteRow(mtflvwActiveListView.SelectedItems(0))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' The refresh link does the same as F5: a full RefreshScreen of the current tab.
    ''' </summary>
    Private Sub lnkRefresh_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked
        Call Me.RefreshScreen()
    End Sub
End Class
