<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadOrderSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagFilters = New System.Windows.Forms.TabPage
        Me.lnkClearMoreFilters = New System.Windows.Forms.LinkLabel
        Me.panMoreFilters = New System.Windows.Forms.Panel
        Me.panAddFilter = New System.Windows.Forms.Panel
        Me.lnkAddOrderItemFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddOrderContactFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddGeneralFilter = New System.Windows.Forms.LinkLabel
        Me.tflvwFilters = New PRILAVEX.ctlTFListview
        Me.fraQuickSearch = New System.Windows.Forms.GroupBox
        Me.chkIncludeCanceled = New System.Windows.Forms.CheckBox
        Me.CtlTFTextBox2 = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CtlTFTextBox1 = New PRILAVEX.ctlTFTextBox
        Me.txtDropoffState = New PRILAVEX.ctlTFTextBox
        Me.lblPONumber = New System.Windows.Forms.Label
        Me.txtPickupState = New PRILAVEX.ctlTFTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkUnroutedOnly = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.datCreatedDateTo = New PRILAVEX.ctlTFDate
        Me.datCreatedDateFrom = New PRILAVEX.ctlTFDate
        Me.lblPRODate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datPickupRequestedTo = New PRILAVEX.ctlTFDate
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.datPickupRequestedFrom = New PRILAVEX.ctlTFDate
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox
        Me.lblInvoiceNumber = New System.Windows.Forms.Label
        Me.txtOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.lnkGetOrderContact = New System.Windows.Forms.LinkLabel
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.lblMoreFilters = New System.Windows.Forms.Label
        Me.pagResults = New System.Windows.Forms.TabPage
        Me.tflvwOrders = New PRILAVEX.ctlTFListview
        Me.tabMain.SuspendLayout()
        Me.pagFilters.SuspendLayout()
        Me.panMoreFilters.SuspendLayout()
        Me.panAddFilter.SuspendLayout()
        Me.fraQuickSearch.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.pagResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagFilters)
        Me.tabMain.Controls.Add(Me.pagResults)
        Me.tabMain.Location = New System.Drawing.Point(5, 7)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(597, 415)
        Me.tabMain.TabIndex = 0
        '
        'pagFilters
        '
        Me.pagFilters.Controls.Add(Me.lnkClearMoreFilters)
        Me.pagFilters.Controls.Add(Me.panMoreFilters)
        Me.pagFilters.Controls.Add(Me.fraQuickSearch)
        Me.pagFilters.Controls.Add(Me.lblMoreFilters)
        Me.pagFilters.Location = New System.Drawing.Point(4, 22)
        Me.pagFilters.Name = "pagFilters"
        Me.pagFilters.Size = New System.Drawing.Size(589, 389)
        Me.pagFilters.TabIndex = 0
        Me.pagFilters.Text = "Filters"
        '
        'lnkClearMoreFilters
        '
        Me.lnkClearMoreFilters.AutoSize = True
        Me.lnkClearMoreFilters.Location = New System.Drawing.Point(296, 148)
        Me.lnkClearMoreFilters.Name = "lnkClearMoreFilters"
        Me.lnkClearMoreFilters.Size = New System.Drawing.Size(37, 13)
        Me.lnkClearMoreFilters.TabIndex = 2
        Me.lnkClearMoreFilters.TabStop = True
        Me.lnkClearMoreFilters.Text = "(Clear)"
        '
        'panMoreFilters
        '
        Me.panMoreFilters.Controls.Add(Me.panAddFilter)
        Me.panMoreFilters.Controls.Add(Me.tflvwFilters)
        Me.panMoreFilters.Location = New System.Drawing.Point(8, 164)
        Me.panMoreFilters.Name = "panMoreFilters"
        Me.panMoreFilters.Size = New System.Drawing.Size(529, 220)
        Me.panMoreFilters.TabIndex = 3
        '
        'panAddFilter
        '
        Me.panAddFilter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panAddFilter.Controls.Add(Me.lnkAddOrderItemFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddOrderContactFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddGeneralFilter)
        Me.panAddFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panAddFilter.Location = New System.Drawing.Point(0, 2)
        Me.panAddFilter.Name = "panAddFilter"
        Me.panAddFilter.Size = New System.Drawing.Size(84, 214)
        Me.panAddFilter.TabIndex = 0
        '
        'lnkAddOrderItemFilter
        '
        Me.lnkAddOrderItemFilter.Location = New System.Drawing.Point(5, 72)
        Me.lnkAddOrderItemFilter.Name = "lnkAddOrderItemFilter"
        Me.lnkAddOrderItemFilter.Size = New System.Drawing.Size(71, 16)
        Me.lnkAddOrderItemFilter.TabIndex = 2
        Me.lnkAddOrderItemFilter.TabStop = True
        Me.lnkAddOrderItemFilter.Text = "Item Info"
        Me.lnkAddOrderItemFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderContactFilter
        '
        Me.lnkAddOrderContactFilter.Location = New System.Drawing.Point(5, 40)
        Me.lnkAddOrderContactFilter.Name = "lnkAddOrderContactFilter"
        Me.lnkAddOrderContactFilter.Size = New System.Drawing.Size(71, 16)
        Me.lnkAddOrderContactFilter.TabIndex = 1
        Me.lnkAddOrderContactFilter.TabStop = True
        Me.lnkAddOrderContactFilter.Text = "Ordered By"
        Me.lnkAddOrderContactFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddGeneralFilter
        '
        Me.lnkAddGeneralFilter.Location = New System.Drawing.Point(5, 8)
        Me.lnkAddGeneralFilter.Name = "lnkAddGeneralFilter"
        Me.lnkAddGeneralFilter.Size = New System.Drawing.Size(71, 16)
        Me.lnkAddGeneralFilter.TabIndex = 0
        Me.lnkAddGeneralFilter.TabStop = True
        Me.lnkAddGeneralFilter.Text = "General"
        Me.lnkAddGeneralFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwFilters
        '
        Me.tflvwFilters.CanSort = True
        Me.tflvwFilters.CheckedColumnName = Nothing
        Me.tflvwFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFilters.FullRowSelect = True
        Me.tflvwFilters.HideSelection = False
        Me.tflvwFilters.Location = New System.Drawing.Point(88, 2)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(437, 214)
        Me.tflvwFilters.TabIndex = 1
        Me.tflvwFilters.TFDefaultColumnWidths = ""
        Me.tflvwFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwFilters.View = System.Windows.Forms.View.Details
        '
        'fraQuickSearch
        '
        Me.fraQuickSearch.BackColor = System.Drawing.SystemColors.Control
        Me.fraQuickSearch.Controls.Add(Me.chkIncludeCanceled)
        Me.fraQuickSearch.Controls.Add(Me.CtlTFTextBox2)
        Me.fraQuickSearch.Controls.Add(Me.Label3)
        Me.fraQuickSearch.Controls.Add(Me.CtlTFTextBox1)
        Me.fraQuickSearch.Controls.Add(Me.txtDropoffState)
        Me.fraQuickSearch.Controls.Add(Me.lblPONumber)
        Me.fraQuickSearch.Controls.Add(Me.txtPickupState)
        Me.fraQuickSearch.Controls.Add(Me.Label7)
        Me.fraQuickSearch.Controls.Add(Me.chkUnroutedOnly)
        Me.fraQuickSearch.Controls.Add(Me.Label2)
        Me.fraQuickSearch.Controls.Add(Me.datCreatedDateTo)
        Me.fraQuickSearch.Controls.Add(Me.datCreatedDateFrom)
        Me.fraQuickSearch.Controls.Add(Me.lblPRODate)
        Me.fraQuickSearch.Controls.Add(Me.Label1)
        Me.fraQuickSearch.Controls.Add(Me.datPickupRequestedTo)
        Me.fraQuickSearch.Controls.Add(Me.Label9)
        Me.fraQuickSearch.Controls.Add(Me.txtReferenceNumber)
        Me.fraQuickSearch.Controls.Add(Me.Label5)
        Me.fraQuickSearch.Controls.Add(Me.datPickupRequestedFrom)
        Me.fraQuickSearch.Controls.Add(Me.Label4)
        Me.fraQuickSearch.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraQuickSearch.Controls.Add(Me.txtOrderNumber)
        Me.fraQuickSearch.Controls.Add(Me.lblInvoiceNumber)
        Me.fraQuickSearch.Controls.Add(Me.txtOrderContactCode)
        Me.fraQuickSearch.Controls.Add(Me.lnkGetOrderContact)
        Me.fraQuickSearch.Controls.Add(Me.fraSearchIn)
        Me.fraQuickSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQuickSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQuickSearch.Location = New System.Drawing.Point(8, 4)
        Me.fraQuickSearch.Name = "fraQuickSearch"
        Me.fraQuickSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraQuickSearch.Size = New System.Drawing.Size(570, 142)
        Me.fraQuickSearch.TabIndex = 0
        Me.fraQuickSearch.TabStop = False
        Me.fraQuickSearch.Text = "Quick Search"
        '
        'chkIncludeCanceled
        '
        Me.chkIncludeCanceled.AutoSize = True
        Me.chkIncludeCanceled.Location = New System.Drawing.Point(300, 116)
        Me.chkIncludeCanceled.Name = "chkIncludeCanceled"
        Me.chkIncludeCanceled.Size = New System.Drawing.Size(108, 18)
        Me.chkIncludeCanceled.TabIndex = 20
        Me.chkIncludeCanceled.Text = "Include Canceled"
        '
        'CtlTFTextBox2
        '
        Me.CtlTFTextBox2.AcceptsReturn = True
        Me.CtlTFTextBox2.AlwaysReadOnly = False
        Me.CtlTFTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.CtlTFTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CtlTFTextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlTFTextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtlTFTextBox2.Location = New System.Drawing.Point(87, 115)
        Me.CtlTFTextBox2.MaxLength = 0
        Me.CtlTFTextBox2.Name = "CtlTFTextBox2"
        Me.CtlTFTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CtlTFTextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CtlTFTextBox2.Size = New System.Drawing.Size(103, 21)
        Me.CtlTFTextBox2.TabIndex = 10
        Me.CtlTFTextBox2.Tag = "LoadOrderItem\ItemDescription\LIKE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Contact Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CtlTFTextBox1
        '
        Me.CtlTFTextBox1.AcceptsReturn = True
        Me.CtlTFTextBox1.AlwaysReadOnly = False
        Me.CtlTFTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.CtlTFTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CtlTFTextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlTFTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtlTFTextBox1.Location = New System.Drawing.Point(87, 92)
        Me.CtlTFTextBox1.MaxLength = 0
        Me.CtlTFTextBox1.Name = "CtlTFTextBox1"
        Me.CtlTFTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CtlTFTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CtlTFTextBox1.Size = New System.Drawing.Size(103, 21)
        Me.CtlTFTextBox1.TabIndex = 8
        Me.CtlTFTextBox1.Tag = "LoadOrder\OrderContactPersonName\LIKE"
        '
        'txtDropoffState
        '
        Me.txtDropoffState.AcceptsReturn = True
        Me.txtDropoffState.AlwaysReadOnly = False
        Me.txtDropoffState.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffState.Location = New System.Drawing.Point(287, 44)
        Me.txtDropoffState.MaxLength = 0
        Me.txtDropoffState.Name = "txtDropoffState"
        Me.txtDropoffState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffState.Size = New System.Drawing.Size(88, 21)
        Me.txtDropoffState.TabIndex = 14
        Me.txtDropoffState.Tag = "LoadOrder\DropoffRequestedState\="
        '
        'lblPONumber
        '
        Me.lblPONumber.AutoSize = True
        Me.lblPONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPONumber.Location = New System.Drawing.Point(195, 44)
        Me.lblPONumber.Name = "lblPONumber"
        Me.lblPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPONumber.Size = New System.Drawing.Size(81, 13)
        Me.lblPONumber.TabIndex = 13
        Me.lblPONumber.Text = "Dropoff St/Loc:"
        Me.lblPONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupState
        '
        Me.txtPickupState.AcceptsReturn = True
        Me.txtPickupState.AlwaysReadOnly = False
        Me.txtPickupState.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupState.Location = New System.Drawing.Point(287, 21)
        Me.txtPickupState.MaxLength = 2
        Me.txtPickupState.Name = "txtPickupState"
        Me.txtPickupState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupState.Size = New System.Drawing.Size(88, 21)
        Me.txtPickupState.TabIndex = 12
        Me.txtPickupState.Tag = "LoadOrder\PickupRequestedState\="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(195, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Pickup St/Loc:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUnroutedOnly
        '
        Me.chkUnroutedOnly.Location = New System.Drawing.Point(198, 115)
        Me.chkUnroutedOnly.Name = "chkUnroutedOnly"
        Me.chkUnroutedOnly.Size = New System.Drawing.Size(96, 21)
        Me.chkUnroutedOnly.TabIndex = 19
        Me.chkUnroutedOnly.Text = "Unrouted only"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(439, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCreatedDateTo
        '
        Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateTo.IntValue = 0
        Me.datCreatedDateTo.Location = New System.Drawing.Point(471, 45)
        Me.datCreatedDateTo.Name = "datCreatedDateTo"
        Me.datCreatedDateTo.ReadOnly = False
        Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateTo.TabIndex = 24
        Me.datCreatedDateTo.Tag = "LoadOrder\CreatedDate\<="
        Me.datCreatedDateTo.Value = New Date(CType(0, Long))
        '
        'datCreatedDateFrom
        '
        Me.datCreatedDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateFrom.IntValue = 0
        Me.datCreatedDateFrom.Location = New System.Drawing.Point(471, 21)
        Me.datCreatedDateFrom.Name = "datCreatedDateFrom"
        Me.datCreatedDateFrom.ReadOnly = False
        Me.datCreatedDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateFrom.TabIndex = 22
        Me.datCreatedDateFrom.Tag = "LoadOrder\CreatedDate\>="
        Me.datCreatedDateFrom.Value = New Date(CType(0, Long))
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = True
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(383, 21)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(76, 13)
        Me.lblPRODate.TabIndex = 21
        Me.lblPRODate.Text = "Created Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Commodity:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupRequestedTo
        '
        Me.datPickupRequestedTo.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequestedTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequestedTo.IntValue = 0
        Me.datPickupRequestedTo.Location = New System.Drawing.Point(287, 91)
        Me.datPickupRequestedTo.Name = "datPickupRequestedTo"
        Me.datPickupRequestedTo.ReadOnly = False
        Me.datPickupRequestedTo.Size = New System.Drawing.Size(90, 21)
        Me.datPickupRequestedTo.TabIndex = 18
        Me.datPickupRequestedTo.Tag = "LoadOrder\PickupRequestedDateTimeEnd\<="
        Me.datPickupRequestedTo.Value = New Date(CType(0, Long))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Addl Ref #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.AcceptsReturn = True
        Me.txtReferenceNumber.AlwaysReadOnly = False
        Me.txtReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceNumber.Location = New System.Drawing.Point(87, 68)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReferenceNumber.Size = New System.Drawing.Size(103, 21)
        Me.txtReferenceNumber.TabIndex = 6
        Me.txtReferenceNumber.Tag = "LoadOrder\ReferenceNumber\LIKE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(195, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Pickup Req To:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'datPickupRequestedFrom
        '
        Me.datPickupRequestedFrom.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequestedFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequestedFrom.IntValue = 0
        Me.datPickupRequestedFrom.Location = New System.Drawing.Point(287, 68)
        Me.datPickupRequestedFrom.Name = "datPickupRequestedFrom"
        Me.datPickupRequestedFrom.ReadOnly = False
        Me.datPickupRequestedFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPickupRequestedFrom.TabIndex = 16
        Me.datPickupRequestedFrom.Tag = "LoadOrder\PickupRequestedDateTimeBegin\>="
        Me.datPickupRequestedFrom.Value = New Date(CType(0, Long))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(195, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Pickup Req From:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(81, 0)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 14)
        Me.lnkClearQuickSearch.TabIndex = 0
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(87, 45)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.Size = New System.Drawing.Size(103, 20)
        Me.txtOrderNumber.TabIndex = 4
        Me.txtOrderNumber.Tag = "LoadOrder\OrderNumber\LIKE"
        '
        'lblInvoiceNumber
        '
        Me.lblInvoiceNumber.AutoSize = True
        Me.lblInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceNumber.Location = New System.Drawing.Point(8, 45)
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.lblInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceNumber.Size = New System.Drawing.Size(47, 14)
        Me.lblInvoiceNumber.TabIndex = 3
        Me.lblInvoiceNumber.Text = "Order #:"
        '
        'txtOrderContactCode
        '
        Me.txtOrderContactCode.AcceptsReturn = True
        Me.txtOrderContactCode.AlwaysReadOnly = False
        Me.txtOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactCode.Location = New System.Drawing.Point(87, 21)
        Me.txtOrderContactCode.MaxLength = 0
        Me.txtOrderContactCode.Name = "txtOrderContactCode"
        Me.txtOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactCode.Size = New System.Drawing.Size(103, 21)
        Me.txtOrderContactCode.TabIndex = 2
        Me.txtOrderContactCode.Tag = "LoadOrderContact\ContactCode\="
        '
        'lnkGetOrderContact
        '
        Me.lnkGetOrderContact.AutoSize = True
        Me.lnkGetOrderContact.Location = New System.Drawing.Point(8, 21)
        Me.lnkGetOrderContact.Name = "lnkGetOrderContact"
        Me.lnkGetOrderContact.Size = New System.Drawing.Size(66, 14)
        Me.lnkGetOrderContact.TabIndex = 1
        Me.lnkGetOrderContact.TabStop = True
        Me.lnkGetOrderContact.Text = "Ordered By:"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearchIn.Location = New System.Drawing.Point(423, 76)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 60)
        Me.fraSearchIn.TabIndex = 25
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Orders For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 37)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 17)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 17)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lblMoreFilters
        '
        Me.lblMoreFilters.AutoSize = True
        Me.lblMoreFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoreFilters.Location = New System.Drawing.Point(216, 148)
        Me.lblMoreFilters.Name = "lblMoreFilters"
        Me.lblMoreFilters.Size = New System.Drawing.Size(82, 17)
        Me.lblMoreFilters.TabIndex = 1
        Me.lblMoreFilters.Text = "More Filters"
        Me.lblMoreFilters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pagResults
        '
        Me.pagResults.Controls.Add(Me.tflvwOrders)
        Me.pagResults.Location = New System.Drawing.Point(4, 22)
        Me.pagResults.Name = "pagResults"
        Me.pagResults.Size = New System.Drawing.Size(589, 389)
        Me.pagResults.TabIndex = 1
        Me.pagResults.Text = "Results"
        Me.pagResults.Visible = False
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = True
        Me.tflvwOrders.CheckedColumnName = Nothing
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = True
        Me.tflvwOrders.HideSelection = False
        Me.tflvwOrders.Location = New System.Drawing.Point(8, 8)
        Me.tflvwOrders.MultiSelect = False
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(522, 376)
        Me.tflvwOrders.TabIndex = 0
        Me.tflvwOrders.TFDefaultColumnWidths = ""
        Me.tflvwOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'frmLoadOrderSearch
        '
        Me.ClientSize = New System.Drawing.Size(642, 429)
        Me.Controls.Add(Me.tabMain)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(570, 463)
        Me.Name = "frmLoadOrderSearch"
        Me.Text = "Search Orders"
        Me.tabMain.ResumeLayout(False)
        Me.pagFilters.ResumeLayout(False)
        Me.pagFilters.PerformLayout()
        Me.panMoreFilters.ResumeLayout(False)
        Me.panAddFilter.ResumeLayout(False)
        Me.fraQuickSearch.ResumeLayout(False)
        Me.fraQuickSearch.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.pagResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagFilters As System.Windows.Forms.TabPage
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents lnkClearMoreFilters As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMoreFilters As System.Windows.Forms.Label
    Friend WithEvents panMoreFilters As System.Windows.Forms.Panel
    Friend WithEvents panAddFilter As System.Windows.Forms.Panel
    Friend WithEvents lnkAddOrderItemFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddGeneralFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwFilters As PRILAVEX.ctlTFListview
    Public WithEvents fraQuickSearch As System.Windows.Forms.GroupBox
    Public WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents pagResults As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetOrderContact As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents datCreatedDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents datCreatedDateFrom As PRILAVEX.ctlTFDate
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Friend WithEvents lnkAddOrderContactFilter As System.Windows.Forms.LinkLabel
    Public WithEvents txtOrderContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPickupRequestedTo As PRILAVEX.ctlTFDate
    Friend WithEvents datPickupRequestedFrom As PRILAVEX.ctlTFDate
    Public WithEvents txtOrderNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwOrders As PRILAVEX.ctlTFListview
    Public WithEvents txtDropoffState As PRILAVEX.ctlTFTextBox
    Public WithEvents lblPONumber As System.Windows.Forms.Label
    Public WithEvents txtPickupState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CtlTFTextBox2 As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CtlTFTextBox1 As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkIncludeCanceled As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnroutedOnly As System.Windows.Forms.CheckBox

End Class
