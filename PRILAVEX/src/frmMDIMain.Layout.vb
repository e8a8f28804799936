Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' StartForm creates this timer with a 300 ms interval and starts it, so it is Nothing until
    ''' StartForm runs. WithEvents lets a Tick handler be bound to it with a Handles clause.
    ''' </summary>
    Public WithEvents mtmrUI As System.Windows.Forms.Timer
    ''' <summary>
    ''' StartForm creates and starts this timer with a 30-minute interval. Like the other timers
    ''' here, it is a Windows Forms timer, so its ticks run on the UI thread.
    ''' </summary>
    Public WithEvents mtmrAutoUpdate As System.Windows.Forms.Timer
    ''' <summary>
    ''' StartForm creates this timer with a one-second interval and starts it right after the UI and
    ''' auto-update timers.
    ''' </summary>
    Public WithEvents mtmrCheckSession As System.Windows.Forms.Timer
    ''' <summary>
    ''' StartForm creates this timer last, also ticking every 1000 ms. If any earlier step in
    ''' StartForm throws, its Catch skips every timer start, and this one stays Nothing.
    ''' </summary>
    Public WithEvents mtmrCheckMessages As System.Windows.Forms.Timer
    Private WithEvents mMDIClient As System.Windows.Forms.MdiClient

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIMain))
        Me.statMain = New System.Windows.Forms.StatusBar()
        Me.stpanMessages = New System.Windows.Forms.StatusBarPanel()
        Me.stPanDateTime = New System.Windows.Forms.StatusBarPanel()
        Me.barMain = New OutlookBar.OutlookBar()
        Me.imlOutlookBar = New System.Windows.Forms.ImageList(Me.components)
        Me.catOrders = New OutlookBar.OutlookBarCategory()
        Me.btnOrders_New = New OutlookBar.OutlookBarButton()
        Me.btnOrders_Search = New OutlookBar.OutlookBarButton()
        Me.btnOrders_Unrouted = New OutlookBar.OutlookBarButton()
        Me.btnOrders_Import = New OutlookBar.OutlookBarButton()
        Me.catQuotes = New OutlookBar.OutlookBarCategory()
        Me.btnQuotes_New = New OutlookBar.OutlookBarButton()
        Me.btnQuotes_Search = New OutlookBar.OutlookBarButton()
        Me.btnQuotes_Current = New OutlookBar.OutlookBarButton()
        Me.catLoads = New OutlookBar.OutlookBarCategory()
        Me.btnLoads_NewClassic = New OutlookBar.OutlookBarButton()
        Me.btnLoads_NewWizard = New OutlookBar.OutlookBarButton()
        Me.btnLoads_Search = New OutlookBar.OutlookBarButton()
        Me.btnLoads_Consolidate = New OutlookBar.OutlookBarButton()
        Me.btnLoads_Recurring = New OutlookBar.OutlookBarButton()
        Me.btnLoads_LoadGroups_Search = New OutlookBar.OutlookBarButton()
        Me.catTrack = New OutlookBar.OutlookBarCategory()
        Me.btnTrack_Available = New OutlookBar.OutlookBarButton()
        Me.btnTrack_Assigned = New OutlookBar.OutlookBarButton()
        Me.btnTrack_Dispatched = New OutlookBar.OutlookBarButton()
        Me.btnTrack_InTransit = New OutlookBar.OutlookBarButton()
        Me.btnTrack_Delivered = New OutlookBar.OutlookBarButton()
        Me.btnTrack_OnHold = New OutlookBar.OutlookBarButton()
        Me.catPayables = New OutlookBar.OutlookBarCategory()
        Me.btnPayables_CloseOut = New OutlookBar.OutlookBarButton()
        Me.btnPayables_SearchInvoices = New OutlookBar.OutlookBarButton()
        Me.btnPayables_PrintChecks = New OutlookBar.OutlookBarButton()
        Me.btnPayables_SearchPayments = New OutlookBar.OutlookBarButton()
        Me.btnPayables_EnterPayments = New OutlookBar.OutlookBarButton()
        Me.catReceivables = New OutlookBar.OutlookBarCategory()
        Me.btnReceivables_CloseOut = New OutlookBar.OutlookBarButton()
        Me.btnReceivables_SearchInvoices = New OutlookBar.OutlookBarButton()
        Me.btnReceivables_SearchInvoiceBatches = New OutlookBar.OutlookBarButton()
        Me.btnReceivables_PrintInvoices = New OutlookBar.OutlookBarButton()
        Me.btnReceivables_SearchReceipts = New OutlookBar.OutlookBarButton()
        Me.btnReceivables_EnterReceipts = New OutlookBar.OutlookBarButton()
        Me.catAudits = New OutlookBar.OutlookBarCategory()
        Me.btnAudits_New = New OutlookBar.OutlookBarButton()
        Me.btnAudits_Search = New OutlookBar.OutlookBarButton()
        Me.btnAudits_CreateBatches = New OutlookBar.OutlookBarButton()
        Me.btnAudits_SearchBatchGroups = New OutlookBar.OutlookBarButton()
        Me.catClaims = New OutlookBar.OutlookBarCategory()
        Me.btnClaims_New = New OutlookBar.OutlookBarButton()
        Me.btnClaims_Search = New OutlookBar.OutlookBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.stpanMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stPanDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'statMain
        '
        Me.statMain.Location = New System.Drawing.Point(0, 427)
        Me.statMain.Name = "statMain"
        Me.statMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stpanMessages, Me.stPanDateTime})
        Me.statMain.ShowPanels = True
        Me.statMain.Size = New System.Drawing.Size(624, 24)
        Me.statMain.TabIndex = 3
        '
        'stpanMessages
        '
        Me.stpanMessages.Name = "stpanMessages"
        Me.stpanMessages.Width = 475
        '
        'stPanDateTime
        '
        Me.stPanDateTime.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.stPanDateTime.Name = "stPanDateTime"
        Me.stPanDateTime.Text = "Jan 1 2003 5:30 PM"
        Me.stPanDateTime.Width = 165
        '
        'barMain
        '
        Me.barMain.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.barMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.barMain.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.barMain.ImageList = Me.imlOutlookBar
        Me.barMain.Location = New System.Drawing.Point(0, 0)
        Me.barMain.Name = "barMain"
        Me.barMain.SelectedCategory = Nothing
        Me.barMain.Size = New System.Drawing.Size(80, 427)
        Me.barMain.TabIndex = 2
        '
        'imlOutlookBar
        '
        Me.imlOutlookBar.ImageStream = CType(resources.GetObject("imlOutlookBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlOutlookBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlOutlookBar.Images.SetKeyName(0, "")
        Me.imlOutlookBar.Images.SetKeyName(1, "")
        Me.imlOutlookBar.Images.SetKeyName(2, "")
        Me.imlOutlookBar.Images.SetKeyName(3, "")
        Me.imlOutlookBar.Images.SetKeyName(4, "")
        Me.imlOutlookBar.Images.SetKeyName(5, "")
        Me.imlOutlookBar.Images.SetKeyName(6, "TFOrder.ico")
        '
        'catOrders
        '
        Me.catOrders.Buttons.Add(Me.btnOrders_New)
        Me.catOrders.Buttons.Add(Me.btnOrders_Search)
        Me.catOrders.Buttons.Add(Me.btnOrders_Unrouted)
        Me.catOrders.Buttons.Add(Me.btnOrders_Import)
        Me.catOrders.Text = "Orders"
        '
        'btnOrders_New
        '
        Me.btnOrders_New.ImageIndex = 6
        Me.btnOrders_New.Tag = "Manage.Orders.New"
        Me.btnOrders_New.Text = "New"
        '
        'btnOrders_Search
        '
        Me.btnOrders_Search.ImageIndex = 6
        Me.btnOrders_Search.Tag = "Manage.Orders.Search"
        Me.btnOrders_Search.Text = "Search"
        '
        'btnOrders_Unrouted
        '
        Me.btnOrders_Unrouted.ImageIndex = 6
        Me.btnOrders_Unrouted.Tag = "Manage.Orders.Unrouted"
        Me.btnOrders_Unrouted.Text = "Unrouted"
        '
        'btnOrders_Import
        '
        Me.btnOrders_Import.ImageIndex = 6
        Me.btnOrders_Import.Tag = "Manage.Orders.Import"
        Me.btnOrders_Import.Text = "Import"
        '
        'catQuotes
        '
        Me.catQuotes.Buttons.Add(Me.btnQuotes_New)
        Me.catQuotes.Buttons.Add(Me.btnQuotes_Search)
        Me.catQuotes.Buttons.Add(Me.btnQuotes_Current)
        Me.catQuotes.Text = "Quotes"
        '
        'btnQuotes_New
        '
        Me.btnQuotes_New.ImageIndex = 0
        Me.btnQuotes_New.Tag = "Manage.Quotes.New"
        Me.btnQuotes_New.Text = "New"
        '
        'btnQuotes_Search
        '
        Me.btnQuotes_Search.ImageIndex = 0
        Me.btnQuotes_Search.Tag = "Manage.Quotes.Search"
        Me.btnQuotes_Search.Text = "Search"
        '
        'btnQuotes_Current
        '
        Me.btnQuotes_Current.ImageIndex = 0
        Me.btnQuotes_Current.Tag = "Manage.Quotes.Current"
        Me.btnQuotes_Current.Text = "Current"
        '
        'catLoads
        '
        Me.catLoads.Buttons.Add(Me.btnLoads_NewClassic)
        Me.catLoads.Buttons.Add(Me.btnLoads_NewWizard)
        Me.catLoads.Buttons.Add(Me.btnLoads_Search)
        Me.catLoads.Buttons.Add(Me.btnLoads_Consolidate)
        Me.catLoads.Buttons.Add(Me.btnLoads_Recurring)
        Me.catLoads.Buttons.Add(Me.btnLoads_LoadGroups_Search)
        Me.catLoads.Text = "Loads"
        '
        'btnLoads_NewClassic
        '
        Me.btnLoads_NewClassic.ImageIndex = 1
        Me.btnLoads_NewClassic.Tag = "Manage.Loads.NewClassic"
        Me.btnLoads_NewClassic.Text = "New (Classic)"
        '
        'btnLoads_NewWizard
        '
        Me.btnLoads_NewWizard.ImageIndex = 1
        Me.btnLoads_NewWizard.Tag = "Manage.Loads.NewWizard"
        Me.btnLoads_NewWizard.Text = "New (Wizard)"
        '
        'btnLoads_Search
        '
        Me.btnLoads_Search.ImageIndex = 1
        Me.btnLoads_Search.Tag = "Manage.Loads.Search"
        Me.btnLoads_Search.Text = "Search"
        '
        'btnLoads_Consolidate
        '
        Me.btnLoads_Consolidate.ImageIndex = 1
        Me.btnLoads_Consolidate.Tag = "Manage.Loads.Consolidate"
        Me.btnLoads_Consolidate.Text = "Consolidate"
        '
        'btnLoads_Recurring
        '
        Me.btnLoads_Recurring.ImageIndex = 1
        Me.btnLoads_Recurring.Tag = "Manage.Loads.Recurring"
        Me.btnLoads_Recurring.Text = "Recurring"
        '
        'btnLoads_LoadGroups_Search
        '
        Me.btnLoads_LoadGroups_Search.ImageIndex = 1
        Me.btnLoads_LoadGroups_Search.Tag = "Manage.Loads.LoadGroups.Search"
        Me.btnLoads_LoadGroups_Search.Text = "Groups"
        '
        'catTrack
        '
        Me.catTrack.Buttons.Add(Me.btnTrack_Available)
        Me.catTrack.Buttons.Add(Me.btnTrack_Assigned)
        Me.catTrack.Buttons.Add(Me.btnTrack_Dispatched)
        Me.catTrack.Buttons.Add(Me.btnTrack_InTransit)
        Me.catTrack.Buttons.Add(Me.btnTrack_Delivered)
        Me.catTrack.Buttons.Add(Me.btnTrack_OnHold)
        Me.catTrack.Text = "Track"
        '
        'btnTrack_Available
        '
        Me.btnTrack_Available.ImageIndex = 2
        Me.btnTrack_Available.Tag = "Manage.Track.Available"
        Me.btnTrack_Available.Text = "Available"
        '
        'btnTrack_Assigned
        '
        Me.btnTrack_Assigned.ImageIndex = 2
        Me.btnTrack_Assigned.Tag = "Manage.Track.Assigned"
        Me.btnTrack_Assigned.Text = "Assigned"
        '
        'btnTrack_Dispatched
        '
        Me.btnTrack_Dispatched.ImageIndex = 2
        Me.btnTrack_Dispatched.Tag = "Manage.Track.Dispatched"
        Me.btnTrack_Dispatched.Text = "Dispatched"
        '
        'btnTrack_InTransit
        '
        Me.btnTrack_InTransit.ImageIndex = 2
        Me.btnTrack_InTransit.Tag = "Manage.Track.InTransit"
        Me.btnTrack_InTransit.Text = "In Transit"
        '
        'btnTrack_Delivered
        '
        Me.btnTrack_Delivered.ImageIndex = 2
        Me.btnTrack_Delivered.Tag = "Manage.Track.Delivered"
        Me.btnTrack_Delivered.Text = "Delivered"
        '
        'btnTrack_OnHold
        '
        Me.btnTrack_OnHold.ImageIndex = 2
        Me.btnTrack_OnHold.Tag = "Manage.Track.OnHold"
        Me.btnTrack_OnHold.Text = "On Hold"
        '
        'catPayables
        '
        Me.catPayables.Buttons.Add(Me.btnPayables_CloseOut)
        Me.catPayables.Buttons.Add(Me.btnPayables_SearchInvoices)
        Me.catPayables.Buttons.Add(Me.btnPayables_PrintChecks)
        Me.catPayables.Buttons.Add(Me.btnPayables_SearchPayments)
        Me.catPayables.Buttons.Add(Me.btnPayables_EnterPayments)
        Me.catPayables.Text = "Payables"
        '
        'btnPayables_CloseOut
        '
        Me.btnPayables_CloseOut.ImageIndex = 3
        Me.btnPayables_CloseOut.Tag = "Manage.Payables.CloseOut"
        Me.btnPayables_CloseOut.Text = "Close Out"
        '
        'btnPayables_SearchInvoices
        '
        Me.btnPayables_SearchInvoices.ImageIndex = 3
        Me.btnPayables_SearchInvoices.Tag = "Manage.Payables.SearchInvoices"
        Me.btnPayables_SearchInvoices.Text = "Search Invoices"
        '
        'btnPayables_PrintChecks
        '
        Me.btnPayables_PrintChecks.ImageIndex = 3
        Me.btnPayables_PrintChecks.Tag = "Manage.Payables.PrintChecks"
        Me.btnPayables_PrintChecks.Text = "Print Checks"
        '
        'btnPayables_SearchPayments
        '
        Me.btnPayables_SearchPayments.ImageIndex = 3
        Me.btnPayables_SearchPayments.Tag = "Manage.Payables.SearchPayments"
        Me.btnPayables_SearchPayments.Text = "Search Payments"
        '
        'btnPayables_EnterPayments
        '
        Me.btnPayables_EnterPayments.ImageIndex = 3
        Me.btnPayables_EnterPayments.Tag = "Manage.Payables.EnterPayments"
        Me.btnPayables_EnterPayments.Text = "Enter Payments"
        '
        'catReceivables
        '
        Me.catReceivables.Buttons.Add(Me.btnReceivables_CloseOut)
        Me.catReceivables.Buttons.Add(Me.btnReceivables_SearchInvoices)
        Me.catReceivables.Buttons.Add(Me.btnReceivables_SearchInvoiceBatches)
        Me.catReceivables.Buttons.Add(Me.btnReceivables_PrintInvoices)
        Me.catReceivables.Buttons.Add(Me.btnReceivables_SearchReceipts)
        Me.catReceivables.Buttons.Add(Me.btnReceivables_EnterReceipts)
        Me.catReceivables.Text = "Receivables"
        '
        'btnReceivables_CloseOut
        '
        Me.btnReceivables_CloseOut.ImageIndex = 3
        Me.btnReceivables_CloseOut.Tag = "Manage.Receivables.CloseOut"
        Me.btnReceivables_CloseOut.Text = "Close Out"
        '
        'btnReceivables_SearchInvoices
        '
        Me.btnReceivables_SearchInvoices.ImageIndex = 3
        Me.btnReceivables_SearchInvoices.Tag = "Manage.Receivables.SearchInvoices"
        Me.btnReceivables_SearchInvoices.Text = "Search Invoices"
        '
        'btnReceivables_SearchInvoiceBatches
        '
        Me.btnReceivables_SearchInvoiceBatches.ImageIndex = 3
        Me.btnReceivables_SearchInvoiceBatches.Tag = "Manage.Receivables.SearchInvoiceBatches"
        Me.btnReceivables_SearchInvoiceBatches.Text = "Search Invoice Batches"
        '
        'btnReceivables_PrintInvoices
        '
        Me.btnReceivables_PrintInvoices.ImageIndex = 3
        Me.btnReceivables_PrintInvoices.Tag = "Manage.Receivables.PrintInvoices"
        Me.btnReceivables_PrintInvoices.Text = "Print Invoices"
        '
        'btnReceivables_SearchReceipts
        '
        Me.btnReceivables_SearchReceipts.ImageIndex = 3
        Me.btnReceivables_SearchReceipts.Tag = "Manage.Receivables.SearchReceipts"
        Me.btnReceivables_SearchReceipts.Text = "Search Receipts"
        '
        'btnReceivables_EnterReceipts
        '
        Me.btnReceivables_EnterReceipts.ImageIndex = 3
        Me.btnReceivables_EnterReceipts.Tag = "Manage.Receivables.EnterReceipts"
        Me.btnReceivables_EnterReceipts.Text = "Enter Receipts"
        '
        'catAudits
        '
        Me.catAudits.Buttons.Add(Me.btnAudits_New)
        Me.catAudits.Buttons.Add(Me.btnAudits_Search)
        Me.catAudits.Buttons.Add(Me.btnAudits_CreateBatches)
        Me.catAudits.Buttons.Add(Me.btnAudits_SearchBatchGroups)
        Me.catAudits.Text = "Audits"
        '
        'btnAudits_New
        '
        Me.btnAudits_New.ImageIndex = 4
        Me.btnAudits_New.Tag = "Manage.Audits.New"
        Me.btnAudits_New.Text = "New"
        '
        'btnAudits_Search
        '
        Me.btnAudits_Search.ImageIndex = 4
        Me.btnAudits_Search.Tag = "Manage.Audits.Search"
        Me.btnAudits_Search.Text = "Search"
        '
        'btnAudits_CreateBatches
        '
        Me.btnAudits_CreateBatches.ImageIndex = 4
        Me.btnAudits_CreateBatches.Tag = "Manage.Audits.Batches.CreateBatches"
        Me.btnAudits_CreateBatches.Text = "Create Pymt Batches"
        '
        'btnAudits_SearchBatchGroups
        '
        Me.btnAudits_SearchBatchGroups.ImageIndex = 4
        Me.btnAudits_SearchBatchGroups.Tag = "Manage.Audits.Batches.SearchBatchGroups"
        Me.btnAudits_SearchBatchGroups.Text = "Search Pymt Batch Groups"
        '
        'catClaims
        '
        Me.catClaims.Buttons.Add(Me.btnClaims_New)
        Me.catClaims.Buttons.Add(Me.btnClaims_Search)
        Me.catClaims.Text = "Claims"
        '
        'btnClaims_New
        '
        Me.btnClaims_New.ImageIndex = 5
        Me.btnClaims_New.Tag = "Manage.Claims.New"
        Me.btnClaims_New.Text = "New"
        '
        'btnClaims_Search
        '
        Me.btnClaims_Search.ImageIndex = 5
        Me.btnClaims_Search.Tag = "Manage.Claims.Search"
        Me.btnClaims_Search.Text = "Search"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Print")
        Me.ImageList1.Images.SetKeyName(1, "Save")
        Me.ImageList1.Images.SetKeyName(2, "Copy")
        Me.ImageList1.Images.SetKeyName(3, "Cut")
        Me.ImageList1.Images.SetKeyName(4, "Delete")
        Me.ImageList1.Images.SetKeyName(5, "Paste")
        Me.ImageList1.Images.SetKeyName(6, "NewProject")
        Me.ImageList1.Images.SetKeyName(7, "OpenFile")
        Me.ImageList1.Images.SetKeyName(8, "Undo")
        '
        'frmMDIMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(624, 451)
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.statMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 57)
        Me.Name = "frmMDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Application Title"
        CType(Me.stpanMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stPanDateTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' PrintAPTransactionPrintBatch reads mintNextCheckNumber after its check-number dialog closes
    ''' with OK. That dialog's ReturnForm is this form. The value is passed as the starting check
    ''' number when the batch is renumbered.
    ''' </summary>
    Public WriteOnly Property NextCheckNumber() As Integer
        Set(ByVal Value As Integer)
            ' The value is only stored here. This property can be set but not read.
            mintNextCheckNumber = Value
        End Set
    End Property

    Public ReadOnly Property MenuHeight() As Integer
        Get
            ' This is the bottom edge of the ToolStrip plus a 30 pixel margin. For example, Top 0
            ' and Height 25 give 55. ToolStrip must be assigned before this is read.
            MenuHeight = ToolStrip.Top + ToolStrip.Height + 30
        End Get
    End Property

    ''********************************************************************************
    ' MonitorCutCopyPasteFunctions
    ' Purpose:		Enables or Disables the Cut, Copy, Paste and Delete Functions
    ' Calling Sub:	VB Timer
    '********************************************************************************
    Public Sub MonitorCutCopyPasteFunctions()
        ' Despite its name, True here means every edit action is turned off.
        Dim blnOK As Boolean
        Dim blnAllowPaste As Boolean
        Dim blnAllowCopy As Boolean
        Dim blnAllowCut As Boolean

        Try
            ' This stays Nothing when no child form is active. The Else branch below uses it only
            ' after it has been confirmed to be a TextBox.
            Dim objOpenControl As Control

            MdiChildren.GetEnumerator()
            ' Start by assuming nothing is editable. Only a focused TextBox in the active child
            ' clears this flag.
            blnOK = True

            ' ActiveMdiChild is Nothing when no child form is open.
            If Not ActiveMdiChild Is Nothing Then
                ' Only the focused control of the active child form is examined. Focus on the main
                ' form's own controls leaves all edit actions off.
                objOpenControl = ActiveMdiChild.ActiveControl

                If Not objOpenControl Is Nothing Then
                    ' TypeOf also matches classes derived from TextBox. Every other kind of
                    ' control, such as combo boxes or grids, leaves the edit actions disabled.
                    If TypeOf objOpenControl Is TextBox Then
                        ' Clearing the flag only for a TextBox is what lets the Else branch cast
                        ' objOpenControl to TextBox without a type error.
                        blnOK = False
                    End If
                End If
            End If

            ' blnOK still True means there is no active child or its focused control is not a
            ' TextBox, so all edit actions are turned off.
            If blnOK Then
                blnAllowPaste = False
                blnAllowCopy = False
                blnAllowCut = False
            Else
                '      ...and the field is not empty and the form is not read only...
                blnAllowPaste = ClipboardGetText() <> "" And objOpenControl.Enabled And Not CType(objOpenControl, TextBox).ReadOnly
                '      ...allow copying if something is selected.
                blnAllowCopy = CType(objOpenControl, TextBox).SelectionLength > 0
                '      ...allow cut if there is something selected and the form is not read only
                blnAllowCut = CType(objOpenControl, TextBox).SelectionLength > 0 And Not CType(objOpenControl, TextBox).ReadOnly
                ' This processes queued window messages before the Finally block runs, so other
                ' event handlers may run at this point.
                System.Windows.Forms.Application.DoEvents()
            End If

        Catch err As Exception
            ' The error is reported but not rethrown. The Finally block still updates the Edit
            ' buttons, and the caller, a timer according to the header, carries on.
            ShowErrorMsg(err, False)

        Finally
            ' These run in the Finally block so that the Edit buttons are updated on every pass,
            ' even after an error. Any flag not yet assigned when the error happened stays False
            ' and its button is turned off.
            SetApplicationFunction("Edit.Paste", blnAllowPaste)
            SetApplicationFunction("Edit.Copy", blnAllowCopy)
            SetApplicationFunction("Edit.Cut", blnAllowCut)
            ' Delete follows the Cut flag, so it is enabled only when text is selected in a text
            ' box that is not read only.
            SetApplicationFunction("Edit.Delete", blnAllowCut)

        End Try

    End Sub

    ''********************************************************************************
    ' SetMessageBarText
    ' Purpose:		Sets the Text to be Displayed on the Message Bar
    ' Calling Sub:	Several
    '********************************************************************************
    Public Sub SetMessageBarText(ByVal str As String)
        ' The message goes to the wider left panel, 475 of the bar's 624 pixels. The date and time
        ' panel is left unchanged.
        stpanMessages.Text = str
        ' DoEvents lets the status panel repaint right away, even when the caller is still busy on
        ' the UI thread.
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''********************************************************************************
    ' ResetToolbar
    ' Purpose:		Turns off all buttons that are active when the form loads
    ' Calling Sub:	Setup
    '********************************************************************************
    Public Sub ResetToolbar()
        ' This turns off every File action. A failure is shown to the user but is not raised to
        ' the caller.
        Try
            ' Only the File keys are reset here. The Edit keys are set repeatedly by
            ' MonitorCutCopyPasteFunctions.
            SetApplicationFunction("File.New", False)
            SetApplicationFunction("File.Open", False)
            SetApplicationFunction("File.Save", False)
            SetApplicationFunction("File.Delete", False)
            SetApplicationFunction("File.Undo", False)
            SetApplicationFunction("File.Print", False)

        Catch err As Exception
            ' A failure part-way through leaves the File actions after the failing call in their
            ' previous state. For example, an error on File.Save skips Delete, Undo and Print.
            ShowErrorMsg(err, False)

        End Try
    End Sub

    '*****************************************************************************************************
    '* Property      : Parameters
    '* Comments      : Collection Paramters for the Application run on startup
    '*        Property Parameters is used to enter any paramters the VB Application is required to pass in
    '*****************************************************************************************************
    Public WriteOnly Property Parameters() As Collection
        Set(ByVal Value As Collection)
            ' This stores a reference to the caller's Collection, so later changes to it are seen
            ' here.
            mcolParameters = Value
        End Set
    End Property

End Class
