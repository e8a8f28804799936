<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadOrderImport
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraFreightMaster = New System.Windows.Forms.GroupBox()
        Me.lnkPullQuotes = New System.Windows.Forms.LinkLabel()
        Me.txtLastQuoteNumber = New PRILAVEX.ctlTFTextBox()
        Me.fraPayment = New System.Windows.Forms.GroupBox()
        Me.opt3P = New System.Windows.Forms.RadioButton()
        Me.optCOL = New System.Windows.Forms.RadioButton()
        Me.optPPD = New System.Windows.Forms.RadioButton()
        Me.lnkCreateLoadOrder = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBookingNumber = New PRILAVEX.ctlTFTextBox()
        Me.fraFenvaLixSubscriber = New System.Windows.Forms.GroupBox()
        Me.lnkImportLoad = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal()
        Me.fraFreightMaster.SuspendLayout()
        Me.fraPayment.SuspendLayout()
        Me.fraFenvaLixSubscriber.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraFreightMaster
        '
        Me.fraFreightMaster.Controls.Add(Me.lnkPullQuotes)
        Me.fraFreightMaster.Controls.Add(Me.txtLastQuoteNumber)
        Me.fraFreightMaster.Controls.Add(Me.fraPayment)
        Me.fraFreightMaster.Controls.Add(Me.lnkCreateLoadOrder)
        Me.fraFreightMaster.Controls.Add(Me.Label16)
        Me.fraFreightMaster.Controls.Add(Me.txtBookingNumber)
        Me.fraFreightMaster.Location = New System.Drawing.Point(11, 132)
        Me.fraFreightMaster.Name = "fraFreightMaster"
        Me.fraFreightMaster.Size = New System.Drawing.Size(323, 125)
        Me.fraFreightMaster.TabIndex = 6
        Me.fraFreightMaster.TabStop = False
        Me.fraFreightMaster.Text = "Import From FreightMaster"
        '
        'lnkPullQuotes
        '
        Me.lnkPullQuotes.AutoSize = True
        Me.lnkPullQuotes.Location = New System.Drawing.Point(125, 95)
        Me.lnkPullQuotes.Name = "lnkPullQuotes"
        Me.lnkPullQuotes.Size = New System.Drawing.Size(61, 13)
        Me.lnkPullQuotes.TabIndex = 11
        Me.lnkPullQuotes.TabStop = True
        Me.lnkPullQuotes.Text = "Pull Quotes"
        '
        'txtLastQuoteNumber
        '
        Me.txtLastQuoteNumber.AcceptsReturn = True
        Me.txtLastQuoteNumber.AlwaysReadOnly = False
        Me.txtLastQuoteNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastQuoteNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastQuoteNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastQuoteNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastQuoteNumber.Location = New System.Drawing.Point(9, 95)
        Me.txtLastQuoteNumber.MaxLength = 0
        Me.txtLastQuoteNumber.Name = "txtLastQuoteNumber"
        Me.txtLastQuoteNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastQuoteNumber.Size = New System.Drawing.Size(110, 21)
        Me.txtLastQuoteNumber.TabIndex = 10
        '
        'fraPayment
        '
        Me.fraPayment.Controls.Add(Me.opt3P)
        Me.fraPayment.Controls.Add(Me.optCOL)
        Me.fraPayment.Controls.Add(Me.optPPD)
        Me.fraPayment.Location = New System.Drawing.Point(9, 39)
        Me.fraPayment.Name = "fraPayment"
        Me.fraPayment.Size = New System.Drawing.Size(300, 44)
        Me.fraPayment.TabIndex = 8
        Me.fraPayment.TabStop = False
        Me.fraPayment.Text = "Who Is Paying The Freight Charges?"
        '
        'opt3P
        '
        Me.opt3P.Location = New System.Drawing.Point(204, 15)
        Me.opt3P.Name = "opt3P"
        Me.opt3P.Size = New System.Drawing.Size(78, 18)
        Me.opt3P.TabIndex = 2
        Me.opt3P.Text = "Third Party"
        '
        'optCOL
        '
        Me.optCOL.Location = New System.Drawing.Point(110, 15)
        Me.optCOL.Name = "optCOL"
        Me.optCOL.Size = New System.Drawing.Size(75, 18)
        Me.optCOL.TabIndex = 1
        Me.optCOL.Text = "Consignee"
        '
        'optPPD
        '
        Me.optPPD.Checked = True
        Me.optPPD.Location = New System.Drawing.Point(27, 15)
        Me.optPPD.Name = "optPPD"
        Me.optPPD.Size = New System.Drawing.Size(64, 18)
        Me.optPPD.TabIndex = 0
        Me.optPPD.TabStop = True
        Me.optPPD.Text = "Shipper"
        '
        'lnkCreateLoadOrder
        '
        Me.lnkCreateLoadOrder.AutoSize = True
        Me.lnkCreateLoadOrder.Location = New System.Drawing.Point(217, 19)
        Me.lnkCreateLoadOrder.Name = "lnkCreateLoadOrder"
        Me.lnkCreateLoadOrder.Size = New System.Drawing.Size(92, 13)
        Me.lnkCreateLoadOrder.TabIndex = 9
        Me.lnkCreateLoadOrder.TabStop = True
        Me.lnkCreateLoadOrder.Text = "Create New Order"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(88, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Booking Number:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.AcceptsReturn = True
        Me.txtBookingNumber.AlwaysReadOnly = False
        Me.txtBookingNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtBookingNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBookingNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBookingNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBookingNumber.Location = New System.Drawing.Point(101, 16)
        Me.txtBookingNumber.MaxLength = 0
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.txtBookingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBookingNumber.Size = New System.Drawing.Size(110, 21)
        Me.txtBookingNumber.TabIndex = 7
        '
        'fraFenvaLixSubscriber
        '
        Me.fraFenvaLixSubscriber.Controls.Add(Me.tfdecLoadID)
        Me.fraFenvaLixSubscriber.Controls.Add(Me.lnkImportLoad)
        Me.fraFenvaLixSubscriber.Controls.Add(Me.Label1)
        Me.fraFenvaLixSubscriber.Location = New System.Drawing.Point(11, 1)
        Me.fraFenvaLixSubscriber.Name = "fraFenvaLixSubscriber"
        Me.fraFenvaLixSubscriber.Size = New System.Drawing.Size(323, 125)
        Me.fraFenvaLixSubscriber.TabIndex = 7
        Me.fraFenvaLixSubscriber.TabStop = False
        Me.fraFenvaLixSubscriber.Text = "Import From FenvaLix Subscriber"
        '
        'lnkImportLoad
        '
        Me.lnkImportLoad.AutoSize = True
        Me.lnkImportLoad.Location = New System.Drawing.Point(198, 54)
        Me.lnkImportLoad.Name = "lnkImportLoad"
        Me.lnkImportLoad.Size = New System.Drawing.Size(63, 13)
        Me.lnkImportLoad.TabIndex = 9
        Me.lnkImportLoad.TabStop = True
        Me.lnkImportLoad.Text = "Import Load"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(47, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Load ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AcceptsReturn = True
        Me.tfdecLoadID.AlwaysReadOnly = False
        Me.tfdecLoadID.BackColor = System.Drawing.Color.White
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecLoadID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecLoadID.Location = New System.Drawing.Point(101, 49)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadID.TabIndex = 10
        Me.tfdecLoadID.Tag = "Load\LoadID\="
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frmLoadOrderImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 133)
        Me.Controls.Add(Me.fraFenvaLixSubscriber)
        Me.Controls.Add(Me.fraFreightMaster)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmLoadOrderImport"
        Me.Text = "Import Data"
        Me.fraFreightMaster.ResumeLayout(False)
        Me.fraFreightMaster.PerformLayout()
        Me.fraPayment.ResumeLayout(False)
        Me.fraFenvaLixSubscriber.ResumeLayout(False)
        Me.fraFenvaLixSubscriber.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraFreightMaster As System.Windows.Forms.GroupBox
    Friend WithEvents lnkPullQuotes As System.Windows.Forms.LinkLabel
    Public WithEvents txtLastQuoteNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraPayment As System.Windows.Forms.GroupBox
    Friend WithEvents opt3P As System.Windows.Forms.RadioButton
    Friend WithEvents optCOL As System.Windows.Forms.RadioButton
    Friend WithEvents optPPD As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCreateLoadOrder As System.Windows.Forms.LinkLabel
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtBookingNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraFenvaLixSubscriber As System.Windows.Forms.GroupBox
    Friend WithEvents lnkImportLoad As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents tfdecLoadID As PRILAVEX.ctlTFDecimal
End Class
