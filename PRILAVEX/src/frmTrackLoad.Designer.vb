Partial Class frmTrackLoad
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

  Friend WithEvents lnkSaveTrackingInfo As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkUpdatePickupDateTime As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkUpdatePODDateTime As System.Windows.Forms.LinkLabel
  Friend WithEvents optShowNotifications As System.Windows.Forms.RadioButton
  Friend WithEvents lnkSendTrackingUpdate As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtStatusDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtPickupDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents cboPRONumber As System.Windows.Forms.ComboBox
  Friend WithEvents txtOriginalTerminal As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtWeight As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtCurrentStatus As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtPieces As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtDestTerminal As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtDeliveryDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtConsignee As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtShipper As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtPodName As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtPONumber As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtPodDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtBOLNumber As PRILAVEX.ctlTFTextBox
  Friend WithEvents tabMain As System.Windows.Forms.TabControl
  Friend WithEvents pagEvents As System.Windows.Forms.TabPage
  Friend WithEvents lnkGetTrackingInfo As System.Windows.Forms.LinkLabel
  Friend WithEvents pagCarrier As System.Windows.Forms.TabPage
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents txtCarrierName As PRILAVEX.ctlTFTextBox
  Friend WithEvents txtSCAC As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents lnkAddTracking As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkDeleteNote As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkAddNote As System.Windows.Forms.LinkLabel
  Friend WithEvents tflvwEvents As PRILAVEX.ctlTFListview
  Friend WithEvents panEvents As System.Windows.Forms.Panel
  Friend WithEvents optShowNotes As System.Windows.Forms.RadioButton
  Friend WithEvents optShowTracking As System.Windows.Forms.RadioButton
  Friend WithEvents optShowAllEvents As System.Windows.Forms.RadioButton
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents txtServiceType As PRILAVEX.ctlTFTextBox
  Friend WithEvents tflvwTrackingDetails As PRILAVEX.ctlTFListview
  Friend WithEvents fraFreightBill As System.Windows.Forms.GroupBox
  Friend WithEvents fraCarrierInfo As System.Windows.Forms.GroupBox
  Friend WithEvents fraTrackingDetails As System.Windows.Forms.GroupBox
  Friend WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cboPRONumber = New System.Windows.Forms.ComboBox()
    Me.txtBOLNumber = New PRILAVEX.ctlTFTextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.txtPodDate = New PRILAVEX.ctlTFTextBox()
    Me.txtPONumber = New PRILAVEX.ctlTFTextBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.txtComments = New PRILAVEX.ctlTFTextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txtOriginalTerminal = New PRILAVEX.ctlTFTextBox()
    Me.txtWeight = New PRILAVEX.ctlTFTextBox()
    Me.txtCurrentStatus = New PRILAVEX.ctlTFTextBox()
    Me.txtPieces = New PRILAVEX.ctlTFTextBox()
    Me.txtDestTerminal = New PRILAVEX.ctlTFTextBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtDeliveryDate = New PRILAVEX.ctlTFTextBox()
    Me.txtConsignee = New PRILAVEX.ctlTFTextBox()
    Me.txtShipper = New PRILAVEX.ctlTFTextBox()
    Me.txtPickupDate = New PRILAVEX.ctlTFTextBox()
    Me.txtPodName = New PRILAVEX.ctlTFTextBox()
    Me.txtStatusDate = New PRILAVEX.ctlTFTextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.tabMain = New System.Windows.Forms.TabControl()
    Me.pagEvents = New System.Windows.Forms.TabPage()
    Me.optShowNotifications = New System.Windows.Forms.RadioButton()
    Me.optShowAllEvents = New System.Windows.Forms.RadioButton()
    Me.optShowTracking = New System.Windows.Forms.RadioButton()
    Me.optShowNotes = New System.Windows.Forms.RadioButton()
    Me.panEvents = New System.Windows.Forms.Panel()
    Me.lnkAddTracking = New System.Windows.Forms.LinkLabel()
    Me.lnkDeleteNote = New System.Windows.Forms.LinkLabel()
    Me.lnkAddNote = New System.Windows.Forms.LinkLabel()
    Me.tflvwEvents = New PRILAVEX.ctlTFListview()
    Me.pagCarrier = New System.Windows.Forms.TabPage()
    Me.fraTrackingDetails = New System.Windows.Forms.GroupBox()
    Me.tflvwTrackingDetails = New PRILAVEX.ctlTFListview()
    Me.fraCarrierInfo = New System.Windows.Forms.GroupBox()
    Me.lnkUpdatePODDateTime = New System.Windows.Forms.LinkLabel()
    Me.lnkUpdatePickupDateTime = New System.Windows.Forms.LinkLabel()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.txtServiceType = New PRILAVEX.ctlTFTextBox()
    Me.fraFreightBill = New System.Windows.Forms.GroupBox()
    Me.lnkSaveTrackingInfo = New System.Windows.Forms.LinkLabel()
    Me.lnkGetTrackingInfo = New System.Windows.Forms.LinkLabel()
    Me.txtSCAC = New PRILAVEX.ctlTFTextBox()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.txtCarrierName = New PRILAVEX.ctlTFTextBox()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.lnkSendTrackingUpdate = New System.Windows.Forms.LinkLabel()
    Me.lnkClose = New System.Windows.Forms.LinkLabel()
    Me.tabMain.SuspendLayout()
    Me.pagEvents.SuspendLayout()
    Me.panEvents.SuspendLayout()
    Me.pagCarrier.SuspendLayout()
    Me.fraTrackingDetails.SuspendLayout()
    Me.fraCarrierInfo.SuspendLayout()
    Me.fraFreightBill.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(8, 16)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(80, 16)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "PRO Number:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'cboPRONumber
    '
    Me.cboPRONumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPRONumber.Location = New System.Drawing.Point(104, 16)
    Me.cboPRONumber.Name = "cboPRONumber"
    Me.cboPRONumber.Size = New System.Drawing.Size(160, 21)
    Me.cboPRONumber.TabIndex = 1
    '
    'txtBOLNumber
    '
    Me.txtBOLNumber.AlwaysReadOnly = True
    Me.txtBOLNumber.Location = New System.Drawing.Point(430, 124)
    Me.txtBOLNumber.Name = "txtBOLNumber"
    Me.txtBOLNumber.ReadOnly = True
    Me.txtBOLNumber.Size = New System.Drawing.Size(90, 20)
    Me.txtBOLNumber.TabIndex = 19
    Me.txtBOLNumber.TabStop = False
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Location = New System.Drawing.Point(6, 196)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(64, 13)
    Me.Label17.TabIndex = 26
    Me.Label17.Text = "POD Name:"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtPodDate
    '
    Me.txtPodDate.AlwaysReadOnly = False
    Me.txtPodDate.Location = New System.Drawing.Point(430, 196)
    Me.txtPodDate.Name = "txtPodDate"
    Me.txtPodDate.Size = New System.Drawing.Size(90, 20)
    Me.txtPodDate.TabIndex = 29
    Me.txtPodDate.TabStop = False
    '
    'txtPONumber
    '
    Me.txtPONumber.AlwaysReadOnly = True
    Me.txtPONumber.Location = New System.Drawing.Point(430, 148)
    Me.txtPONumber.Name = "txtPONumber"
    Me.txtPONumber.ReadOnly = True
    Me.txtPONumber.Size = New System.Drawing.Size(90, 20)
    Me.txtPONumber.TabIndex = 21
    Me.txtPONumber.TabStop = False
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(8, 220)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(59, 13)
    Me.Label15.TabIndex = 30
    Me.Label15.Text = "Comments:"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtComments
    '
    Me.txtComments.AlwaysReadOnly = True
    Me.txtComments.Location = New System.Drawing.Point(104, 220)
    Me.txtComments.Multiline = True
    Me.txtComments.Name = "txtComments"
    Me.txtComments.ReadOnly = True
    Me.txtComments.Size = New System.Drawing.Size(416, 64)
    Me.txtComments.TabIndex = 31
    Me.txtComments.TabStop = False
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(390, 148)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(35, 13)
    Me.Label9.TabIndex = 20
    Me.Label9.Text = "PO #:"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(6, 77)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(88, 13)
    Me.Label10.TabIndex = 4
    Me.Label10.Text = "Original Terminal:"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtOriginalTerminal
    '
    Me.txtOriginalTerminal.AlwaysReadOnly = True
    Me.txtOriginalTerminal.Location = New System.Drawing.Point(104, 77)
    Me.txtOriginalTerminal.Name = "txtOriginalTerminal"
    Me.txtOriginalTerminal.ReadOnly = True
    Me.txtOriginalTerminal.Size = New System.Drawing.Size(160, 20)
    Me.txtOriginalTerminal.TabIndex = 5
    Me.txtOriginalTerminal.TabStop = False
    '
    'txtWeight
    '
    Me.txtWeight.AlwaysReadOnly = True
    Me.txtWeight.Location = New System.Drawing.Point(267, 148)
    Me.txtWeight.Name = "txtWeight"
    Me.txtWeight.ReadOnly = True
    Me.txtWeight.Size = New System.Drawing.Size(90, 20)
    Me.txtWeight.TabIndex = 17
    Me.txtWeight.TabStop = False
    '
    'txtCurrentStatus
    '
    Me.txtCurrentStatus.AlwaysReadOnly = False
    Me.txtCurrentStatus.Location = New System.Drawing.Point(104, 172)
    Me.txtCurrentStatus.Name = "txtCurrentStatus"
    Me.txtCurrentStatus.Size = New System.Drawing.Size(254, 20)
    Me.txtCurrentStatus.TabIndex = 23
    Me.txtCurrentStatus.TabStop = False
    '
    'txtPieces
    '
    Me.txtPieces.AlwaysReadOnly = True
    Me.txtPieces.Location = New System.Drawing.Point(267, 124)
    Me.txtPieces.Name = "txtPieces"
    Me.txtPieces.ReadOnly = True
    Me.txtPieces.Size = New System.Drawing.Size(90, 20)
    Me.txtPieces.TabIndex = 15
    Me.txtPieces.TabStop = False
    '
    'txtDestTerminal
    '
    Me.txtDestTerminal.AlwaysReadOnly = True
    Me.txtDestTerminal.Location = New System.Drawing.Point(360, 77)
    Me.txtDestTerminal.Name = "txtDestTerminal"
    Me.txtDestTerminal.ReadOnly = True
    Me.txtDestTerminal.Size = New System.Drawing.Size(160, 20)
    Me.txtDestTerminal.TabIndex = 7
    Me.txtDestTerminal.TabStop = False
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(6, 172)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(77, 13)
    Me.Label11.TabIndex = 22
    Me.Label11.Text = "Current Status:"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(208, 124)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(42, 13)
    Me.Label12.TabIndex = 14
    Me.Label12.Text = "Pieces:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(208, 148)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(44, 13)
    Me.Label13.TabIndex = 16
    Me.Label13.Text = "Weight:"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(272, 77)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(78, 13)
    Me.Label14.TabIndex = 6
    Me.Label14.Text = "Dest. Terminal:"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(272, 19)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(60, 13)
    Me.Label8.TabIndex = 2
    Me.Label8.Text = "Consignee:"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(6, 148)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(82, 13)
    Me.Label7.TabIndex = 12
    Me.Label7.Text = "Sched. Delivery"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtDeliveryDate
    '
    Me.txtDeliveryDate.AlwaysReadOnly = False
    Me.txtDeliveryDate.Location = New System.Drawing.Point(104, 148)
    Me.txtDeliveryDate.Name = "txtDeliveryDate"
    Me.txtDeliveryDate.Size = New System.Drawing.Size(90, 20)
    Me.txtDeliveryDate.TabIndex = 13
    Me.txtDeliveryDate.TabStop = False
    '
    'txtConsignee
    '
    Me.txtConsignee.AlwaysReadOnly = True
    Me.txtConsignee.Location = New System.Drawing.Point(360, 19)
    Me.txtConsignee.Multiline = True
    Me.txtConsignee.Name = "txtConsignee"
    Me.txtConsignee.ReadOnly = True
    Me.txtConsignee.Size = New System.Drawing.Size(160, 56)
    Me.txtConsignee.TabIndex = 3
    Me.txtConsignee.TabStop = False
    '
    'txtShipper
    '
    Me.txtShipper.AlwaysReadOnly = True
    Me.txtShipper.Location = New System.Drawing.Point(104, 19)
    Me.txtShipper.Multiline = True
    Me.txtShipper.Name = "txtShipper"
    Me.txtShipper.ReadOnly = True
    Me.txtShipper.Size = New System.Drawing.Size(160, 56)
    Me.txtShipper.TabIndex = 1
    Me.txtShipper.TabStop = False
    '
    'txtPickupDate
    '
    Me.txtPickupDate.AlwaysReadOnly = False
    Me.txtPickupDate.Location = New System.Drawing.Point(104, 124)
    Me.txtPickupDate.Name = "txtPickupDate"
    Me.txtPickupDate.Size = New System.Drawing.Size(90, 20)
    Me.txtPickupDate.TabIndex = 11
    Me.txtPickupDate.TabStop = False
    '
    'txtPodName
    '
    Me.txtPodName.AlwaysReadOnly = True
    Me.txtPodName.Location = New System.Drawing.Point(104, 196)
    Me.txtPodName.Name = "txtPodName"
    Me.txtPodName.ReadOnly = True
    Me.txtPodName.Size = New System.Drawing.Size(254, 20)
    Me.txtPodName.TabIndex = 27
    Me.txtPodName.TabStop = False
    '
    'txtStatusDate
    '
    Me.txtStatusDate.AlwaysReadOnly = True
    Me.txtStatusDate.Location = New System.Drawing.Point(430, 172)
    Me.txtStatusDate.Name = "txtStatusDate"
    Me.txtStatusDate.ReadOnly = True
    Me.txtStatusDate.Size = New System.Drawing.Size(90, 20)
    Me.txtStatusDate.TabIndex = 25
    Me.txtStatusDate.TabStop = False
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(384, 124)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(41, 13)
    Me.Label5.TabIndex = 18
    Me.Label5.Text = "BOL #:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(6, 19)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(46, 13)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "Shipper:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(357, 172)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(66, 13)
    Me.Label3.TabIndex = 24
    Me.Label3.Text = "Status Date:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'tabMain
    '
    Me.tabMain.Controls.Add(Me.pagEvents)
    Me.tabMain.Controls.Add(Me.pagCarrier)
    Me.tabMain.Location = New System.Drawing.Point(8, 8)
    Me.tabMain.Name = "tabMain"
    Me.tabMain.SelectedIndex = 0
    Me.tabMain.Size = New System.Drawing.Size(550, 456)
    Me.tabMain.TabIndex = 0
    '
    'pagEvents
    '
    Me.pagEvents.Controls.Add(Me.optShowNotifications)
    Me.pagEvents.Controls.Add(Me.optShowAllEvents)
    Me.pagEvents.Controls.Add(Me.optShowTracking)
    Me.pagEvents.Controls.Add(Me.optShowNotes)
    Me.pagEvents.Controls.Add(Me.panEvents)
    Me.pagEvents.Controls.Add(Me.tflvwEvents)
    Me.pagEvents.Location = New System.Drawing.Point(4, 22)
    Me.pagEvents.Name = "pagEvents"
    Me.pagEvents.Size = New System.Drawing.Size(542, 430)
    Me.pagEvents.TabIndex = 1
    Me.pagEvents.Text = "Tracking Log"
    '
    'optShowNotifications
    '
    Me.optShowNotifications.Location = New System.Drawing.Point(208, 8)
    Me.optShowNotifications.Name = "optShowNotifications"
    Me.optShowNotifications.Size = New System.Drawing.Size(118, 16)
    Me.optShowNotifications.TabIndex = 2
    Me.optShowNotifications.Text = "Show Notifications"
    '
    'optShowAllEvents
    '
    Me.optShowAllEvents.Location = New System.Drawing.Point(326, 8)
    Me.optShowAllEvents.Name = "optShowAllEvents"
    Me.optShowAllEvents.Size = New System.Drawing.Size(104, 16)
    Me.optShowAllEvents.TabIndex = 3
    Me.optShowAllEvents.Text = "Show All Events"
    '
    'optShowTracking
    '
    Me.optShowTracking.Checked = True
    Me.optShowTracking.Location = New System.Drawing.Point(8, 8)
    Me.optShowTracking.Name = "optShowTracking"
    Me.optShowTracking.Size = New System.Drawing.Size(104, 18)
    Me.optShowTracking.TabIndex = 0
    Me.optShowTracking.TabStop = True
    Me.optShowTracking.Text = "Show Tracking"
    '
    'optShowNotes
    '
    Me.optShowNotes.Location = New System.Drawing.Point(112, 8)
    Me.optShowNotes.Name = "optShowNotes"
    Me.optShowNotes.Size = New System.Drawing.Size(96, 16)
    Me.optShowNotes.TabIndex = 1
    Me.optShowNotes.Text = "Show Notes"
    '
    'panEvents
    '
    Me.panEvents.Controls.Add(Me.lnkAddTracking)
    Me.panEvents.Controls.Add(Me.lnkDeleteNote)
    Me.panEvents.Controls.Add(Me.lnkAddNote)
    Me.panEvents.Location = New System.Drawing.Point(424, 32)
    Me.panEvents.Name = "panEvents"
    Me.panEvents.Size = New System.Drawing.Size(73, 64)
    Me.panEvents.TabIndex = 5
    '
    'lnkAddTracking
    '
    Me.lnkAddTracking.Location = New System.Drawing.Point(1, 21)
    Me.lnkAddTracking.Name = "lnkAddTracking"
    Me.lnkAddTracking.Size = New System.Drawing.Size(72, 17)
    Me.lnkAddTracking.TabIndex = 1
    Me.lnkAddTracking.TabStop = True
    Me.lnkAddTracking.Text = "Add Tracking"
    Me.lnkAddTracking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lnkDeleteNote
    '
    Me.lnkDeleteNote.Location = New System.Drawing.Point(1, 44)
    Me.lnkDeleteNote.Name = "lnkDeleteNote"
    Me.lnkDeleteNote.Size = New System.Drawing.Size(72, 15)
    Me.lnkDeleteNote.TabIndex = 2
    Me.lnkDeleteNote.TabStop = True
    Me.lnkDeleteNote.Text = "Delete"
    Me.lnkDeleteNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lnkAddNote
    '
    Me.lnkAddNote.Location = New System.Drawing.Point(1, 0)
    Me.lnkAddNote.Name = "lnkAddNote"
    Me.lnkAddNote.Size = New System.Drawing.Size(72, 15)
    Me.lnkAddNote.TabIndex = 0
    Me.lnkAddNote.TabStop = True
    Me.lnkAddNote.Text = "Add Note"
    Me.lnkAddNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'tflvwEvents
    '
    Me.tflvwEvents.CanSort = True
    Me.tflvwEvents.CheckedColumnName = Nothing
    Me.tflvwEvents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tflvwEvents.FullRowSelect = True
    Me.tflvwEvents.HideSelection = False
    Me.tflvwEvents.Location = New System.Drawing.Point(8, 32)
    Me.tflvwEvents.MultiSelect = False
    Me.tflvwEvents.Name = "tflvwEvents"
    Me.tflvwEvents.Size = New System.Drawing.Size(408, 304)
    Me.tflvwEvents.TabIndex = 4
    Me.tflvwEvents.TFDefaultColumnWidths = ""
    Me.tflvwEvents.UseCompatibleStateImageBehavior = False
    Me.tflvwEvents.View = System.Windows.Forms.View.Details
    '
    'pagCarrier
    '
    Me.pagCarrier.Controls.Add(Me.fraTrackingDetails)
    Me.pagCarrier.Controls.Add(Me.fraCarrierInfo)
    Me.pagCarrier.Controls.Add(Me.fraFreightBill)
    Me.pagCarrier.Location = New System.Drawing.Point(4, 22)
    Me.pagCarrier.Name = "pagCarrier"
    Me.pagCarrier.Size = New System.Drawing.Size(542, 430)
    Me.pagCarrier.TabIndex = 0
    Me.pagCarrier.Text = "Carrier Tracking Info"
    '
    'fraTrackingDetails
    '
    Me.fraTrackingDetails.Controls.Add(Me.tflvwTrackingDetails)
    Me.fraTrackingDetails.Location = New System.Drawing.Point(8, 360)
    Me.fraTrackingDetails.Name = "fraTrackingDetails"
    Me.fraTrackingDetails.Size = New System.Drawing.Size(528, 67)
    Me.fraTrackingDetails.TabIndex = 2
    Me.fraTrackingDetails.TabStop = False
    Me.fraTrackingDetails.Text = "Events"
    '
    'tflvwTrackingDetails
    '
    Me.tflvwTrackingDetails.CanSort = True
    Me.tflvwTrackingDetails.CheckedColumnName = Nothing
    Me.tflvwTrackingDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tflvwTrackingDetails.FullRowSelect = True
    Me.tflvwTrackingDetails.HideSelection = False
    Me.tflvwTrackingDetails.Location = New System.Drawing.Point(8, 16)
    Me.tflvwTrackingDetails.MultiSelect = False
    Me.tflvwTrackingDetails.Name = "tflvwTrackingDetails"
    Me.tflvwTrackingDetails.Size = New System.Drawing.Size(512, 44)
    Me.tflvwTrackingDetails.TabIndex = 0
    Me.tflvwTrackingDetails.TFDefaultColumnWidths = ""
    Me.tflvwTrackingDetails.UseCompatibleStateImageBehavior = False
    Me.tflvwTrackingDetails.View = System.Windows.Forms.View.Details
    '
    'fraCarrierInfo
    '
    Me.fraCarrierInfo.Controls.Add(Me.lnkUpdatePODDateTime)
    Me.fraCarrierInfo.Controls.Add(Me.lnkUpdatePickupDateTime)
    Me.fraCarrierInfo.Controls.Add(Me.Label21)
    Me.fraCarrierInfo.Controls.Add(Me.txtServiceType)
    Me.fraCarrierInfo.Controls.Add(Me.txtConsignee)
    Me.fraCarrierInfo.Controls.Add(Me.txtShipper)
    Me.fraCarrierInfo.Controls.Add(Me.Label4)
    Me.fraCarrierInfo.Controls.Add(Me.Label8)
    Me.fraCarrierInfo.Controls.Add(Me.txtDestTerminal)
    Me.fraCarrierInfo.Controls.Add(Me.Label14)
    Me.fraCarrierInfo.Controls.Add(Me.Label10)
    Me.fraCarrierInfo.Controls.Add(Me.txtOriginalTerminal)
    Me.fraCarrierInfo.Controls.Add(Me.txtWeight)
    Me.fraCarrierInfo.Controls.Add(Me.txtPieces)
    Me.fraCarrierInfo.Controls.Add(Me.Label12)
    Me.fraCarrierInfo.Controls.Add(Me.Label13)
    Me.fraCarrierInfo.Controls.Add(Me.txtCurrentStatus)
    Me.fraCarrierInfo.Controls.Add(Me.Label11)
    Me.fraCarrierInfo.Controls.Add(Me.Label5)
    Me.fraCarrierInfo.Controls.Add(Me.txtBOLNumber)
    Me.fraCarrierInfo.Controls.Add(Me.txtPONumber)
    Me.fraCarrierInfo.Controls.Add(Me.Label9)
    Me.fraCarrierInfo.Controls.Add(Me.txtPickupDate)
    Me.fraCarrierInfo.Controls.Add(Me.Label7)
    Me.fraCarrierInfo.Controls.Add(Me.txtDeliveryDate)
    Me.fraCarrierInfo.Controls.Add(Me.txtPodName)
    Me.fraCarrierInfo.Controls.Add(Me.Label17)
    Me.fraCarrierInfo.Controls.Add(Me.txtPodDate)
    Me.fraCarrierInfo.Controls.Add(Me.txtStatusDate)
    Me.fraCarrierInfo.Controls.Add(Me.Label3)
    Me.fraCarrierInfo.Controls.Add(Me.Label15)
    Me.fraCarrierInfo.Controls.Add(Me.txtComments)
    Me.fraCarrierInfo.Location = New System.Drawing.Point(8, 72)
    Me.fraCarrierInfo.Name = "fraCarrierInfo"
    Me.fraCarrierInfo.Size = New System.Drawing.Size(528, 288)
    Me.fraCarrierInfo.TabIndex = 1
    Me.fraCarrierInfo.TabStop = False
    Me.fraCarrierInfo.Text = "Carrier Tracking Information"
    '
    'lnkUpdatePODDateTime
    '
    Me.lnkUpdatePODDateTime.AutoSize = True
    Me.lnkUpdatePODDateTime.Location = New System.Drawing.Point(364, 196)
    Me.lnkUpdatePODDateTime.Name = "lnkUpdatePODDateTime"
    Me.lnkUpdatePODDateTime.Size = New System.Drawing.Size(59, 13)
    Me.lnkUpdatePODDateTime.TabIndex = 32
    Me.lnkUpdatePODDateTime.TabStop = True
    Me.lnkUpdatePODDateTime.Text = "POD Date:"
    '
    'lnkUpdatePickupDateTime
    '
    Me.lnkUpdatePickupDateTime.AutoSize = True
    Me.lnkUpdatePickupDateTime.Location = New System.Drawing.Point(6, 127)
    Me.lnkUpdatePickupDateTime.Name = "lnkUpdatePickupDateTime"
    Me.lnkUpdatePickupDateTime.Size = New System.Drawing.Size(69, 13)
    Me.lnkUpdatePickupDateTime.TabIndex = 10
    Me.lnkUpdatePickupDateTime.TabStop = True
    Me.lnkUpdatePickupDateTime.Text = "Pickup Date:"
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Location = New System.Drawing.Point(6, 100)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(73, 13)
    Me.Label21.TabIndex = 8
    Me.Label21.Text = "Service Type:"
    Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtServiceType
    '
    Me.txtServiceType.AlwaysReadOnly = True
    Me.txtServiceType.Location = New System.Drawing.Point(104, 100)
    Me.txtServiceType.Name = "txtServiceType"
    Me.txtServiceType.ReadOnly = True
    Me.txtServiceType.Size = New System.Drawing.Size(160, 20)
    Me.txtServiceType.TabIndex = 9
    Me.txtServiceType.TabStop = False
    '
    'fraFreightBill
    '
    Me.fraFreightBill.Controls.Add(Me.lnkSaveTrackingInfo)
    Me.fraFreightBill.Controls.Add(Me.cboPRONumber)
    Me.fraFreightBill.Controls.Add(Me.Label2)
    Me.fraFreightBill.Controls.Add(Me.lnkGetTrackingInfo)
    Me.fraFreightBill.Controls.Add(Me.txtSCAC)
    Me.fraFreightBill.Controls.Add(Me.Label20)
    Me.fraFreightBill.Controls.Add(Me.txtCarrierName)
    Me.fraFreightBill.Controls.Add(Me.Label19)
    Me.fraFreightBill.Controls.Add(Me.txtAgentContactCode)
    Me.fraFreightBill.Controls.Add(Me.Label18)
    Me.fraFreightBill.Location = New System.Drawing.Point(8, 2)
    Me.fraFreightBill.Name = "fraFreightBill"
    Me.fraFreightBill.Size = New System.Drawing.Size(528, 66)
    Me.fraFreightBill.TabIndex = 0
    Me.fraFreightBill.TabStop = False
    Me.fraFreightBill.Text = "Select freight bill to track"
    '
    'lnkSaveTrackingInfo
    '
    Me.lnkSaveTrackingInfo.AutoSize = True
    Me.lnkSaveTrackingInfo.Location = New System.Drawing.Point(455, 29)
    Me.lnkSaveTrackingInfo.Name = "lnkSaveTrackingInfo"
    Me.lnkSaveTrackingInfo.Size = New System.Drawing.Size(53, 13)
    Me.lnkSaveTrackingInfo.TabIndex = 9
    Me.lnkSaveTrackingInfo.TabStop = True
    Me.lnkSaveTrackingInfo.Text = "Save Info"
    '
    'lnkGetTrackingInfo
    '
    Me.lnkGetTrackingInfo.AutoSize = True
    Me.lnkGetTrackingInfo.Location = New System.Drawing.Point(455, 12)
    Me.lnkGetTrackingInfo.Name = "lnkGetTrackingInfo"
    Me.lnkGetTrackingInfo.Size = New System.Drawing.Size(35, 13)
    Me.lnkGetTrackingInfo.TabIndex = 8
    Me.lnkGetTrackingInfo.TabStop = True
    Me.lnkGetTrackingInfo.Text = "Track"
    '
    'txtSCAC
    '
    Me.txtSCAC.AlwaysReadOnly = True
    Me.txtSCAC.Location = New System.Drawing.Point(360, 40)
    Me.txtSCAC.Name = "txtSCAC"
    Me.txtSCAC.ReadOnly = True
    Me.txtSCAC.Size = New System.Drawing.Size(90, 20)
    Me.txtSCAC.TabIndex = 7
    Me.txtSCAC.TabStop = False
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Location = New System.Drawing.Point(272, 40)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(38, 13)
    Me.Label20.TabIndex = 6
    Me.Label20.Text = "SCAC:"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtCarrierName
    '
    Me.txtCarrierName.AlwaysReadOnly = True
    Me.txtCarrierName.Location = New System.Drawing.Point(104, 40)
    Me.txtCarrierName.Name = "txtCarrierName"
    Me.txtCarrierName.ReadOnly = True
    Me.txtCarrierName.Size = New System.Drawing.Size(160, 20)
    Me.txtCarrierName.TabIndex = 3
    Me.txtCarrierName.TabStop = False
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Location = New System.Drawing.Point(8, 40)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(40, 13)
    Me.Label19.TabIndex = 2
    Me.Label19.Text = "Carrier:"
    Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtAgentContactCode
    '
    Me.txtAgentContactCode.AlwaysReadOnly = True
    Me.txtAgentContactCode.Location = New System.Drawing.Point(360, 16)
    Me.txtAgentContactCode.Name = "txtAgentContactCode"
    Me.txtAgentContactCode.ReadOnly = True
    Me.txtAgentContactCode.Size = New System.Drawing.Size(90, 20)
    Me.txtAgentContactCode.TabIndex = 5
    Me.txtAgentContactCode.TabStop = False
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Location = New System.Drawing.Point(272, 16)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(75, 13)
    Me.Label18.TabIndex = 4
    Me.Label18.Text = "Contact Code:"
    Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lnkSendTrackingUpdate
    '
    Me.lnkSendTrackingUpdate.AutoSize = True
    Me.lnkSendTrackingUpdate.Location = New System.Drawing.Point(400, 465)
    Me.lnkSendTrackingUpdate.Name = "lnkSendTrackingUpdate"
    Me.lnkSendTrackingUpdate.Size = New System.Drawing.Size(70, 13)
    Me.lnkSendTrackingUpdate.TabIndex = 1
    Me.lnkSendTrackingUpdate.TabStop = True
    Me.lnkSendTrackingUpdate.Text = "Send Update"
    '
    'lnkClose
    '
    Me.lnkClose.AutoSize = True
    Me.lnkClose.Location = New System.Drawing.Point(478, 465)
    Me.lnkClose.Name = "lnkClose"
    Me.lnkClose.Size = New System.Drawing.Size(33, 13)
    Me.lnkClose.TabIndex = 2
    Me.lnkClose.TabStop = True
    Me.lnkClose.Text = "Close"
    '
    'frmTrackLoad
    '
    Me.ClientSize = New System.Drawing.Size(565, 484)
    Me.Controls.Add(Me.lnkClose)
    Me.Controls.Add(Me.lnkSendTrackingUpdate)
    Me.Controls.Add(Me.tabMain)
    Me.MinimumSize = New System.Drawing.Size(573, 504)
    Me.Name = "frmTrackLoad"
    Me.Text = "TFTrack™"
    Me.tabMain.ResumeLayout(False)
    Me.pagEvents.ResumeLayout(False)
    Me.panEvents.ResumeLayout(False)
    Me.pagCarrier.ResumeLayout(False)
    Me.fraTrackingDetails.ResumeLayout(False)
    Me.fraCarrierInfo.ResumeLayout(False)
    Me.fraCarrierInfo.PerformLayout()
    Me.fraFreightBill.ResumeLayout(False)
    Me.fraFreightBill.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
