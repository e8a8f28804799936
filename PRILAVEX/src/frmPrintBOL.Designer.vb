<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintBOL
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
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkPrint = New System.Windows.Forms.LinkLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagNew = New System.Windows.Forms.TabPage()
        Me.panOptions = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optFreightCountedByBlank = New System.Windows.Forms.RadioButton()
        Me.optFreightCountedByDriverPieces = New System.Windows.Forms.RadioButton()
        Me.optFreightCountedByDriverPalletsSTC = New System.Windows.Forms.RadioButton()
        Me.optFreightCountedByShipper = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optTrailerLoadedByBlank = New System.Windows.Forms.RadioButton()
        Me.optTrailerLoadedByDriver = New System.Windows.Forms.RadioButton()
        Me.optTrailerLoadedByShipper = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPRONumber = New System.Windows.Forms.Label()
        Me.lblReferenceBOLNumber = New System.Windows.Forms.Label()
        Me.lblMasterBOLNumber = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPRONumberLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tflvwBOLStops = New ctlTFListview()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.txtComments = New ctlTFTextBox()
        Me.pagHistory = New System.Windows.Forms.TabPage()
        Me.tflvwBOLHistory = New ctlTFListview()
        Me.lnkTenderBOL = New System.Windows.Forms.LinkLabel()
        Me.lmkEmailBOL = New System.Windows.Forms.LinkLabel()
        Me.lblCODAmount = New System.Windows.Forms.Label()
        Me.tabMain.SuspendLayout()
        Me.pagNew.SuspendLayout()
        Me.panOptions.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pagHistory.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(373, 340)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPrint
        '
        Me.lnkPrint.AutoSize = True
        Me.lnkPrint.Location = New System.Drawing.Point(333, 340)
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.Size = New System.Drawing.Size(28, 13)
        Me.lnkPrint.TabIndex = 3
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.Text = "Print"
        Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagNew)
        Me.tabMain.Controls.Add(Me.pagHistory)
        Me.tabMain.Location = New System.Drawing.Point(5, 5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(477, 332)
        Me.tabMain.TabIndex = 0
        '
        'pagNew
        '
        Me.pagNew.Controls.Add(Me.lblCODAmount)
        Me.pagNew.Controls.Add(Me.panOptions)
        Me.pagNew.Controls.Add(Me.Label3)
        Me.pagNew.Controls.Add(Me.lblPRONumber)
        Me.pagNew.Controls.Add(Me.lblReferenceBOLNumber)
        Me.pagNew.Controls.Add(Me.lblMasterBOLNumber)
        Me.pagNew.Controls.Add(Me.Label2)
        Me.pagNew.Controls.Add(Me.Label1)
        Me.pagNew.Controls.Add(Me.lblPRONumberLabel)
        Me.pagNew.Controls.Add(Me.Label7)
        Me.pagNew.Controls.Add(Me.tflvwBOLStops)
        Me.pagNew.Controls.Add(Me.lblComments)
        Me.pagNew.Controls.Add(Me.txtComments)
        Me.pagNew.Location = New System.Drawing.Point(4, 22)
        Me.pagNew.Name = "pagNew"
        Me.pagNew.Padding = New System.Windows.Forms.Padding(3)
        Me.pagNew.Size = New System.Drawing.Size(469, 306)
        Me.pagNew.TabIndex = 0
        Me.pagNew.Text = "Create New BOL"
        Me.pagNew.UseVisualStyleBackColor = True
        '
        'panOptions
        '
        Me.panOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOptions.Controls.Add(Me.Panel2)
        Me.panOptions.Controls.Add(Me.Panel1)
        Me.panOptions.Location = New System.Drawing.Point(9, 246)
        Me.panOptions.Name = "panOptions"
        Me.panOptions.Size = New System.Drawing.Size(454, 53)
        Me.panOptions.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optFreightCountedByBlank)
        Me.Panel2.Controls.Add(Me.optFreightCountedByDriverPieces)
        Me.Panel2.Controls.Add(Me.optFreightCountedByDriverPalletsSTC)
        Me.Panel2.Controls.Add(Me.optFreightCountedByShipper)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(3, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(444, 18)
        Me.Panel2.TabIndex = 1
        '
        'optFreightCountedByBlank
        '
        Me.optFreightCountedByBlank.AutoSize = True
        Me.optFreightCountedByBlank.Location = New System.Drawing.Point(102, 1)
        Me.optFreightCountedByBlank.Name = "optFreightCountedByBlank"
        Me.optFreightCountedByBlank.Size = New System.Drawing.Size(52, 17)
        Me.optFreightCountedByBlank.TabIndex = 1
        Me.optFreightCountedByBlank.TabStop = True
        Me.optFreightCountedByBlank.Text = "Blank"
        Me.optFreightCountedByBlank.UseVisualStyleBackColor = True
        '
        'optFreightCountedByDriverPieces
        '
        Me.optFreightCountedByDriverPieces.AutoSize = True
        Me.optFreightCountedByDriverPieces.Location = New System.Drawing.Point(341, 1)
        Me.optFreightCountedByDriverPieces.Name = "optFreightCountedByDriverPieces"
        Me.optFreightCountedByDriverPieces.Size = New System.Drawing.Size(90, 17)
        Me.optFreightCountedByDriverPieces.TabIndex = 4
        Me.optFreightCountedByDriverPieces.TabStop = True
        Me.optFreightCountedByDriverPieces.Text = "Driver/Pieces"
        Me.optFreightCountedByDriverPieces.UseVisualStyleBackColor = True
        '
        'optFreightCountedByDriverPalletsSTC
        '
        Me.optFreightCountedByDriverPalletsSTC.AutoSize = True
        Me.optFreightCountedByDriverPalletsSTC.Location = New System.Drawing.Point(223, 1)
        Me.optFreightCountedByDriverPalletsSTC.Name = "optFreightCountedByDriverPalletsSTC"
        Me.optFreightCountedByDriverPalletsSTC.Size = New System.Drawing.Size(113, 17)
        Me.optFreightCountedByDriverPalletsSTC.TabIndex = 3
        Me.optFreightCountedByDriverPalletsSTC.TabStop = True
        Me.optFreightCountedByDriverPalletsSTC.Text = "Driver/Pallets STC"
        Me.optFreightCountedByDriverPalletsSTC.UseVisualStyleBackColor = True
        '
        'optFreightCountedByShipper
        '
        Me.optFreightCountedByShipper.AutoSize = True
        Me.optFreightCountedByShipper.Location = New System.Drawing.Point(156, 1)
        Me.optFreightCountedByShipper.Name = "optFreightCountedByShipper"
        Me.optFreightCountedByShipper.Size = New System.Drawing.Size(61, 17)
        Me.optFreightCountedByShipper.TabIndex = 2
        Me.optFreightCountedByShipper.TabStop = True
        Me.optFreightCountedByShipper.Text = "Shipper"
        Me.optFreightCountedByShipper.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(-1, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Freight Counted By:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optTrailerLoadedByBlank)
        Me.Panel1.Controls.Add(Me.optTrailerLoadedByDriver)
        Me.Panel1.Controls.Add(Me.optTrailerLoadedByShipper)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(3, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(444, 18)
        Me.Panel1.TabIndex = 0
        '
        'optTrailerLoadedByBlank
        '
        Me.optTrailerLoadedByBlank.AutoSize = True
        Me.optTrailerLoadedByBlank.Location = New System.Drawing.Point(102, -1)
        Me.optTrailerLoadedByBlank.Name = "optTrailerLoadedByBlank"
        Me.optTrailerLoadedByBlank.Size = New System.Drawing.Size(52, 17)
        Me.optTrailerLoadedByBlank.TabIndex = 1
        Me.optTrailerLoadedByBlank.TabStop = True
        Me.optTrailerLoadedByBlank.Text = "Blank"
        Me.optTrailerLoadedByBlank.UseVisualStyleBackColor = True
        '
        'optTrailerLoadedByDriver
        '
        Me.optTrailerLoadedByDriver.AutoSize = True
        Me.optTrailerLoadedByDriver.Location = New System.Drawing.Point(223, -1)
        Me.optTrailerLoadedByDriver.Name = "optTrailerLoadedByDriver"
        Me.optTrailerLoadedByDriver.Size = New System.Drawing.Size(53, 17)
        Me.optTrailerLoadedByDriver.TabIndex = 3
        Me.optTrailerLoadedByDriver.TabStop = True
        Me.optTrailerLoadedByDriver.Text = "Driver"
        Me.optTrailerLoadedByDriver.UseVisualStyleBackColor = True
        '
        'optTrailerLoadedByShipper
        '
        Me.optTrailerLoadedByShipper.AutoSize = True
        Me.optTrailerLoadedByShipper.Location = New System.Drawing.Point(156, -1)
        Me.optTrailerLoadedByShipper.Name = "optTrailerLoadedByShipper"
        Me.optTrailerLoadedByShipper.Size = New System.Drawing.Size(61, 17)
        Me.optTrailerLoadedByShipper.TabIndex = 2
        Me.optTrailerLoadedByShipper.TabStop = True
        Me.optTrailerLoadedByShipper.Text = "Shipper"
        Me.optTrailerLoadedByShipper.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(-1, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Trailer Loaded By:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "COD Amt:"
        '
        'lblPRONumber
        '
        Me.lblPRONumber.AutoSize = True
        Me.lblPRONumber.Location = New System.Drawing.Point(281, 12)
        Me.lblPRONumber.Name = "lblPRONumber"
        Me.lblPRONumber.Size = New System.Drawing.Size(25, 13)
        Me.lblPRONumber.TabIndex = 5
        Me.lblPRONumber.Text = "000"
        '
        'lblReferenceBOLNumber
        '
        Me.lblReferenceBOLNumber.AutoSize = True
        Me.lblReferenceBOLNumber.Location = New System.Drawing.Point(105, 36)
        Me.lblReferenceBOLNumber.Name = "lblReferenceBOLNumber"
        Me.lblReferenceBOLNumber.Size = New System.Drawing.Size(25, 13)
        Me.lblReferenceBOLNumber.TabIndex = 3
        Me.lblReferenceBOLNumber.Text = "000"
        '
        'lblMasterBOLNumber
        '
        Me.lblMasterBOLNumber.AutoSize = True
        Me.lblMasterBOLNumber.Location = New System.Drawing.Point(105, 12)
        Me.lblMasterBOLNumber.Name = "lblMasterBOLNumber"
        Me.lblMasterBOLNumber.Size = New System.Drawing.Size(25, 13)
        Me.lblMasterBOLNumber.TabIndex = 1
        Me.lblMasterBOLNumber.Text = "000"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Customer BOL #:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Master BOL #:"
        '
        'lblPRONumberLabel
        '
        Me.lblPRONumberLabel.AutoSize = True
        Me.lblPRONumberLabel.Location = New System.Drawing.Point(225, 12)
        Me.lblPRONumberLabel.Name = "lblPRONumberLabel"
        Me.lblPRONumberLabel.Size = New System.Drawing.Size(43, 13)
        Me.lblPRONumberLabel.TabIndex = 4
        Me.lblPRONumberLabel.Text = "PRO #:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Choose Stops to Include"
        '
        'tflvwBOLStops
        '
        Me.tflvwBOLStops.CanSort = True
        Me.tflvwBOLStops.CheckBoxes = True
        Me.tflvwBOLStops.CheckedColumnName = Nothing
        Me.tflvwBOLStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwBOLStops.FullRowSelect = True
        Me.tflvwBOLStops.HideSelection = False
        Me.tflvwBOLStops.Location = New System.Drawing.Point(9, 80)
        Me.tflvwBOLStops.MultiSelect = False
        Me.tflvwBOLStops.Name = "tflvwBOLStops"
        Me.tflvwBOLStops.Size = New System.Drawing.Size(384, 77)
        Me.tflvwBOLStops.TabIndex = 9
        Me.tflvwBOLStops.TFDefaultColumnWidths = ""
        Me.tflvwBOLStops.UseCompatibleStateImageBehavior = False
        Me.tflvwBOLStops.View = System.Windows.Forms.View.Details
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.Location = New System.Drawing.Point(9, 161)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(99, 13)
        Me.lblComments.TabIndex = 10
        Me.lblComments.Text = "Special Instructions"
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.Location = New System.Drawing.Point(9, 180)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(384, 61)
        Me.txtComments.TabIndex = 11
        '
        'pagHistory
        '
        Me.pagHistory.Controls.Add(Me.tflvwBOLHistory)
        Me.pagHistory.Location = New System.Drawing.Point(4, 22)
        Me.pagHistory.Name = "pagHistory"
        Me.pagHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.pagHistory.Size = New System.Drawing.Size(469, 306)
        Me.pagHistory.TabIndex = 1
        Me.pagHistory.Text = "BOL History"
        Me.pagHistory.UseVisualStyleBackColor = True
        '
        'tflvwBOLHistory
        '
        Me.tflvwBOLHistory.CanSort = True
        Me.tflvwBOLHistory.CheckedColumnName = Nothing
        Me.tflvwBOLHistory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwBOLHistory.FullRowSelect = True
        Me.tflvwBOLHistory.HideSelection = False
        Me.tflvwBOLHistory.Location = New System.Drawing.Point(8, 6)
        Me.tflvwBOLHistory.MultiSelect = False
        Me.tflvwBOLHistory.Name = "tflvwBOLHistory"
        Me.tflvwBOLHistory.Size = New System.Drawing.Size(384, 238)
        Me.tflvwBOLHistory.TabIndex = 0
        Me.tflvwBOLHistory.TFDefaultColumnWidths = ""
        Me.tflvwBOLHistory.UseCompatibleStateImageBehavior = False
        Me.tflvwBOLHistory.View = System.Windows.Forms.View.Details
        '
        'lnkTenderBOL
        '
        Me.lnkTenderBOL.AutoSize = True
        Me.lnkTenderBOL.Location = New System.Drawing.Point(76, 340)
        Me.lnkTenderBOL.Name = "lnkTenderBOL"
        Me.lnkTenderBOL.Size = New System.Drawing.Size(65, 13)
        Me.lnkTenderBOL.TabIndex = 2
        Me.lnkTenderBOL.TabStop = True
        Me.lnkTenderBOL.Text = "Tender BOL"
        Me.lnkTenderBOL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lmkEmailBOL
        '
        Me.lmkEmailBOL.AutoSize = True
        Me.lmkEmailBOL.Location = New System.Drawing.Point(6, 340)
        Me.lmkEmailBOL.Name = "lmkEmailBOL"
        Me.lmkEmailBOL.Size = New System.Drawing.Size(56, 13)
        Me.lmkEmailBOL.TabIndex = 1
        Me.lmkEmailBOL.TabStop = True
        Me.lmkEmailBOL.Text = "Email BOL"
        Me.lmkEmailBOL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCODAmount
        '
        Me.lblCODAmount.AutoSize = True
        Me.lblCODAmount.Location = New System.Drawing.Point(281, 36)
        Me.lblCODAmount.Name = "lblCODAmount"
        Me.lblCODAmount.Size = New System.Drawing.Size(25, 13)
        Me.lblCODAmount.TabIndex = 13
        Me.lblCODAmount.Text = "000"
        '
        'frmPrintBOL
        '
        Me.ClientSize = New System.Drawing.Size(485, 357)
        Me.Controls.Add(Me.lmkEmailBOL)
        Me.Controls.Add(Me.lnkTenderBOL)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkPrint)
        Me.MinimumSize = New System.Drawing.Size(424, 320)
        Me.Name = "frmPrintBOL"
        Me.Text = "Print BOL"
        Me.tabMain.ResumeLayout(False)
        Me.pagNew.ResumeLayout(False)
        Me.pagNew.PerformLayout()
        Me.panOptions.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pagHistory.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkCancel As LinkLabel
    Friend WithEvents tabMain As TabControl
    Friend WithEvents pagNew As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents lblPRONumber As Label
    Friend WithEvents lblReferenceBOLNumber As Label
    Friend WithEvents lblMasterBOLNumber As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblPRONumberLabel As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents tflvwBOLStops As ctlTFListview
    Friend WithEvents lblComments As Label
    Friend WithEvents txtComments As ctlTFTextBox
    Friend WithEvents pagHistory As TabPage
    Friend WithEvents tflvwBOLHistory As ctlTFListview
    Friend WithEvents panOptions As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents optFreightCountedByDriverPieces As RadioButton
    Friend WithEvents optFreightCountedByDriverPalletsSTC As RadioButton
    Friend WithEvents optFreightCountedByShipper As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optTrailerLoadedByDriver As RadioButton
    Friend WithEvents optTrailerLoadedByShipper As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents optFreightCountedByBlank As RadioButton
    Friend WithEvents optTrailerLoadedByBlank As RadioButton
    Friend WithEvents lnkTenderBOL As LinkLabel
    Friend WithEvents lmkEmailBOL As LinkLabel
    Friend WithEvents lblCODAmount As Label
    Friend WithEvents lnkPrint As LinkLabel
End Class
