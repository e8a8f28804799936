Option Explicit On
Option Strict On

Partial Public Class frmInvoiceExport
  Inherits PRILAVEX.frmTFBase

#Region " Class level Declarations"

  ''' <summary>
  ''' Constant; it does not depend on the export shown.
  ''' </summary>
  Public ReadOnly Property PolicyName() As String
    Get
      'PURPOSE:		Return policy name for base form to use
      'PARAMETERS:	None.
      'RETURNS: 	String: policy name to display for this form
      'HISTORY:		04/14/2015
      Return "Invoice Export"
    End Get 'PolicyName
  End Property  'PolicyName() As String

  ''' <summary>
  ''' Both default to False until a caller sets them.
  ''' </summary>
  Public CanViewARInvoice As Boolean
  ''' <summary>
  ''' A caller can only assign these after New returns, by which point the constructor's
  ''' InitializeForm has already run.
  ''' </summary>
  Public CanViewAPInvoice As Boolean

#End Region

#Region " Public Declarations "

  ''' <summary>
  ''' Read-only outside the class; only code inside frmInvoiceExport can change the value, through
  ''' mstrInvoiceType.
  ''' </summary>
  Public ReadOnly Property InvoiceType() As String
    Get
      ' Nothing until mstrInvoiceType is assigned; the property has no setter.
      Return mstrInvoiceType
    End Get
  End Property      ' InvoiceType()

#End Region

#Region " Private Declarations "

  ''' <summary>
  ''' Reads 0 until assigned, as an Integer field.
  ''' </summary>
  Private mintInvoiceExportID As Integer
  Private mmnuViewInvoice As MenuItem
  Private mstrInvoiceType As String
  ''' <summary>
  ''' False until assigned, like the other Boolean fields.
  ''' </summary>
  Private mbSupressMessages As Boolean

#End Region

#Region " Form Methods "

  ''' <summary>
  ''' MyBase.New runs first, so frmTFBase is set up before this form's own controls are built.
  ''' </summary>
  Public Sub New()
    'PURPOSE:      Constructor for the form.
    'PARAMETERS:   none
    'RETURNS:      n/a
    'HISTORY:      Created 04/14/2015

    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Runs after InitializeComponent, so every designer control already exists here.
    InitializeForm()
  End Sub

#End Region

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Components are released only on an explicit Dispose; on the finalizer path disposing is
    ' False. components stays Nothing when the designer registered none.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' Called on both paths, so base-class cleanup always runs.
    MyBase.Dispose(disposing)
  End Sub
  ''' <summary>
  ''' WithEvents lets Handles clauses attach to these controls; Friend keeps them visible within the
  ''' assembly.
  ''' </summary>
  Friend WithEvents fraMain As System.Windows.Forms.GroupBox
  ''' <summary>
  ''' lnkClose and lnkRecreateFile sit at x 449, right of the two field columns at x 78 and 254, and
  ''' are tab stops with TabIndex 13 and 12.
  ''' </summary>
  Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
  Friend WithEvents lnkRecreateFile As System.Windows.Forms.LinkLabel
  ''' <summary>
  ''' Every ctlTFTextBox on this form is set ReadOnly and AlwaysReadOnly with TabStop False, so the
  ''' fields only display values and keyboard tabbing skips them.
  ''' </summary>
  Friend WithEvents txtExportType As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtInvoiceExportID As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtExportDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtExportFileName As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtExportStatus As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtInvoiceExportBatchID As PRILAVEX.ctlTFTextBox
  Friend WithEvents fraDetails As System.Windows.Forms.GroupBox
  ''' <summary>
  ''' MultiSelect False with FullRowSelect means at most one whole row is selected at a time;
  ''' CanSort True is also set on this list view.
  ''' </summary>
  Friend WithEvents tflvwDetails As PRILAVEX.ctlTFListview
  ''' <summary>
  ''' Unlike the Label captions, this caption is a LinkLabel with TabStop True, sitting left of
  ''' txtInvoiceExportBatchID at y 40.
  ''' </summary>
  Friend WithEvents lnkInvoiceExportBatch As System.Windows.Forms.LinkLabel
  ''' <summary>
  ''' A component, not a control, so InitializeComponent creates it but adds it to no Controls
  ''' collection.
  ''' </summary>
  Friend WithEvents dlgSaveFolder As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents txtContentType As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtCreatedDate As PRILAVEX.ctlTFTextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.fraMain = New System.Windows.Forms.GroupBox
    Me.lnkInvoiceExportBatch = New System.Windows.Forms.LinkLabel
    Me.txtInvoiceExportBatchID = New PRILAVEX.ctlTFTextBox
    Me.lnkClose = New System.Windows.Forms.LinkLabel
    Me.lnkRecreateFile = New System.Windows.Forms.LinkLabel
    Me.txtExportType = New PRILAVEX.ctlTFTextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.txtInvoiceExportID = New PRILAVEX.ctlTFTextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.txtExportDate = New PRILAVEX.ctlTFTextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtExportFileName = New PRILAVEX.ctlTFTextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtExportStatus = New PRILAVEX.ctlTFTextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.fraDetails = New System.Windows.Forms.GroupBox
    Me.tflvwDetails = New PRILAVEX.ctlTFListview
    Me.dlgSaveFolder = New System.Windows.Forms.FolderBrowserDialog
    Me.txtContentType = New PRILAVEX.ctlTFTextBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.txtCreatedDate = New PRILAVEX.ctlTFTextBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.fraMain.SuspendLayout()
    Me.fraDetails.SuspendLayout()
    Me.SuspendLayout()
    '
    'fraMain
    '
    Me.fraMain.Controls.Add(Me.txtCreatedDate)
    Me.fraMain.Controls.Add(Me.Label7)
    Me.fraMain.Controls.Add(Me.txtContentType)
    Me.fraMain.Controls.Add(Me.Label5)
    Me.fraMain.Controls.Add(Me.lnkInvoiceExportBatch)
    Me.fraMain.Controls.Add(Me.txtInvoiceExportBatchID)
    Me.fraMain.Controls.Add(Me.lnkClose)
    Me.fraMain.Controls.Add(Me.lnkRecreateFile)
    Me.fraMain.Controls.Add(Me.txtExportType)
    Me.fraMain.Controls.Add(Me.Label4)
    Me.fraMain.Controls.Add(Me.txtInvoiceExportID)
    Me.fraMain.Controls.Add(Me.Label6)
    Me.fraMain.Controls.Add(Me.txtExportDate)
    Me.fraMain.Controls.Add(Me.Label3)
    Me.fraMain.Controls.Add(Me.txtExportFileName)
    Me.fraMain.Controls.Add(Me.Label1)
    Me.fraMain.Controls.Add(Me.txtExportStatus)
    Me.fraMain.Controls.Add(Me.Label2)
    Me.fraMain.Location = New System.Drawing.Point(10, 3)
    Me.fraMain.Name = "fraMain"
    Me.fraMain.Size = New System.Drawing.Size(536, 113)
    Me.fraMain.TabIndex = 0
    Me.fraMain.TabStop = False
    '
    'lnkInvoiceExportBatch
    '
    Me.lnkInvoiceExportBatch.AutoSize = True
    Me.lnkInvoiceExportBatch.Location = New System.Drawing.Point(6, 40)
    Me.lnkInvoiceExportBatch.Name = "lnkInvoiceExportBatch"
    Me.lnkInvoiceExportBatch.Size = New System.Drawing.Size(51, 16)
    Me.lnkInvoiceExportBatch.TabIndex = 16
    Me.lnkInvoiceExportBatch.TabStop = True
    Me.lnkInvoiceExportBatch.Text = "Batch ID:"
    '
    'txtInvoiceExportBatchID
    '
    Me.txtInvoiceExportBatchID.AlwaysReadOnly = True
    Me.txtInvoiceExportBatchID.AutoSize = False
    Me.txtInvoiceExportBatchID.Location = New System.Drawing.Point(78, 40)
    Me.txtInvoiceExportBatchID.Name = "txtInvoiceExportBatchID"
    Me.txtInvoiceExportBatchID.ReadOnly = True
    Me.txtInvoiceExportBatchID.Size = New System.Drawing.Size(96, 19)
    Me.txtInvoiceExportBatchID.TabIndex = 15
    Me.txtInvoiceExportBatchID.TabStop = False
    Me.txtInvoiceExportBatchID.Text = ""
    Me.txtInvoiceExportBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lnkClose
    '
    Me.lnkClose.AutoSize = True
    Me.lnkClose.Location = New System.Drawing.Point(449, 37)
    Me.lnkClose.Name = "lnkClose"
    Me.lnkClose.Size = New System.Drawing.Size(31, 16)
    Me.lnkClose.TabIndex = 13
    Me.lnkClose.TabStop = True
    Me.lnkClose.Text = "Done"
    '
    'lnkRecreateFile
    '
    Me.lnkRecreateFile.AutoSize = True
    Me.lnkRecreateFile.Location = New System.Drawing.Point(449, 15)
    Me.lnkRecreateFile.Name = "lnkRecreateFile"
    Me.lnkRecreateFile.Size = New System.Drawing.Size(78, 16)
    Me.lnkRecreateFile.TabIndex = 12
    Me.lnkRecreateFile.TabStop = True
    Me.lnkRecreateFile.Text = "Re-Create File"
    '
    'txtExportType
    '
    Me.txtExportType.AlwaysReadOnly = True
    Me.txtExportType.AutoSize = False
    Me.txtExportType.Location = New System.Drawing.Point(254, 40)
    Me.txtExportType.Name = "txtExportType"
    Me.txtExportType.ReadOnly = True
    Me.txtExportType.Size = New System.Drawing.Size(144, 19)
    Me.txtExportType.TabIndex = 7
    Me.txtExportType.TabStop = False
    Me.txtExportType.Text = ""
    Me.txtExportType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(186, 40)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(68, 16)
    Me.Label4.TabIndex = 6
    Me.Label4.Text = "Export Type:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtInvoiceExportID
    '
    Me.txtInvoiceExportID.AlwaysReadOnly = True
    Me.txtInvoiceExportID.AutoSize = False
    Me.txtInvoiceExportID.Location = New System.Drawing.Point(78, 15)
    Me.txtInvoiceExportID.Name = "txtInvoiceExportID"
    Me.txtInvoiceExportID.ReadOnly = True
    Me.txtInvoiceExportID.Size = New System.Drawing.Size(96, 19)
    Me.txtInvoiceExportID.TabIndex = 1
    Me.txtInvoiceExportID.TabStop = False
    Me.txtInvoiceExportID.Text = ""
    Me.txtInvoiceExportID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(6, 15)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(54, 16)
    Me.Label6.TabIndex = 0
    Me.Label6.Text = "Export ID:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtExportDate
    '
    Me.txtExportDate.AlwaysReadOnly = True
    Me.txtExportDate.AutoSize = False
    Me.txtExportDate.Location = New System.Drawing.Point(78, 64)
    Me.txtExportDate.Name = "txtExportDate"
    Me.txtExportDate.ReadOnly = True
    Me.txtExportDate.Size = New System.Drawing.Size(96, 19)
    Me.txtExportDate.TabIndex = 3
    Me.txtExportDate.TabStop = False
    Me.txtExportDate.Text = ""
    Me.txtExportDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(6, 64)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(67, 16)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Export Date:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtExportFileName
    '
    Me.txtExportFileName.AlwaysReadOnly = True
    Me.txtExportFileName.AutoSize = False
    Me.txtExportFileName.Location = New System.Drawing.Point(254, 64)
    Me.txtExportFileName.Name = "txtExportFileName"
    Me.txtExportFileName.ReadOnly = True
    Me.txtExportFileName.Size = New System.Drawing.Size(144, 19)
    Me.txtExportFileName.TabIndex = 9
    Me.txtExportFileName.TabStop = False
    Me.txtExportFileName.Text = ""
    Me.txtExportFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(186, 64)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(63, 16)
    Me.Label1.TabIndex = 8
    Me.Label1.Text = "Output File:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtExportStatus
    '
    Me.txtExportStatus.AlwaysReadOnly = True
    Me.txtExportStatus.AutoSize = False
    Me.txtExportStatus.Location = New System.Drawing.Point(254, 16)
    Me.txtExportStatus.Name = "txtExportStatus"
    Me.txtExportStatus.ReadOnly = True
    Me.txtExportStatus.Size = New System.Drawing.Size(144, 19)
    Me.txtExportStatus.TabIndex = 5
    Me.txtExportStatus.TabStop = False
    Me.txtExportStatus.Text = ""
    Me.txtExportStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(186, 16)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(39, 16)
    Me.Label2.TabIndex = 4
    Me.Label2.Text = "Status:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'fraDetails
    '
    Me.fraDetails.Controls.Add(Me.tflvwDetails)
    Me.fraDetails.Location = New System.Drawing.Point(10, 120)
    Me.fraDetails.Name = "fraDetails"
    Me.fraDetails.Size = New System.Drawing.Size(536, 208)
    Me.fraDetails.TabIndex = 1
    Me.fraDetails.TabStop = False
    Me.fraDetails.Text = "Details"
    '
    'tflvwDetails
    '
    Me.tflvwDetails.CanSort = True
    Me.tflvwDetails.CheckedColumnName = Nothing
    Me.tflvwDetails.FullRowSelect = True
    Me.tflvwDetails.HideSelection = False
    Me.tflvwDetails.Location = New System.Drawing.Point(12, 16)
    Me.tflvwDetails.MultiSelect = False
    Me.tflvwDetails.Name = "tflvwDetails"
    Me.tflvwDetails.Size = New System.Drawing.Size(512, 184)
    Me.tflvwDetails.TabIndex = 1
    Me.tflvwDetails.TFDefaultColumnWidths = ""
    Me.tflvwDetails.View = System.Windows.Forms.View.Details
    '
    'txtContentType
    '
    Me.txtContentType.AlwaysReadOnly = True
    Me.txtContentType.AutoSize = False
    Me.txtContentType.Location = New System.Drawing.Point(254, 88)
    Me.txtContentType.Name = "txtContentType"
    Me.txtContentType.ReadOnly = True
    Me.txtContentType.Size = New System.Drawing.Size(144, 19)
    Me.txtContentType.TabIndex = 18
    Me.txtContentType.TabStop = False
    Me.txtContentType.Text = ""
    Me.txtContentType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(186, 88)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(47, 16)
    Me.Label5.TabIndex = 17
    Me.Label5.Text = "Content:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtCreatedDate
    '
    Me.txtCreatedDate.AlwaysReadOnly = True
    Me.txtCreatedDate.AutoSize = False
    Me.txtCreatedDate.Location = New System.Drawing.Point(78, 88)
    Me.txtCreatedDate.Name = "txtCreatedDate"
    Me.txtCreatedDate.ReadOnly = True
    Me.txtCreatedDate.Size = New System.Drawing.Size(96, 19)
    Me.txtCreatedDate.TabIndex = 20
    Me.txtCreatedDate.TabStop = False
    Me.txtCreatedDate.Text = ""
    Me.txtCreatedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(6, 88)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(48, 16)
    Me.Label7.TabIndex = 19
    Me.Label7.Text = "Created:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'frmInvoiceExport
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(552, 342)
    Me.Controls.Add(Me.fraDetails)
    Me.Controls.Add(Me.fraMain)
    Me.MinimumSize = New System.Drawing.Size(560, 352)
    Me.Name = "frmInvoiceExport"
    Me.Text = "Export Results"
    Me.fraMain.ResumeLayout(False)
    Me.fraDetails.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class     ' frmInvoiceExport
