<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditCardSearch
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
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.lnkGetContactCode = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.txtContactName = New PRILAVEX.ctlTFTextBox()
        Me.txtContactCode = New PRILAVEX.ctlTFTextBox()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.txtCreditCardName = New PRILAVEX.ctlTFTextBox()
        Me.lblRateProfileDescription = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkGetContactCode)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.txtContactName)
        Me.fraMain.Controls.Add(Me.txtContactCode)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtCreditCardName)
        Me.fraMain.Controls.Add(Me.lblRateProfileDescription)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, -3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(426, 260)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkGetContactCode
        '
        Me.lnkGetContactCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetContactCode.Name = "lnkGetContactCode"
        Me.lnkGetContactCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetContactCode.TabIndex = 0
        Me.lnkGetContactCode.TabStop = True
        Me.lnkGetContactCode.Text = "Contact:"
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(378, 16)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 16)
        Me.lnkFind.TabIndex = 5
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtContactName
        '
        Me.txtContactName.AlwaysReadOnly = True
        Me.txtContactName.Location = New System.Drawing.Point(144, 16)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.ReadOnly = True
        Me.txtContactName.Size = New System.Drawing.Size(208, 21)
        Me.txtContactName.TabIndex = 2
        Me.txtContactName.TabStop = False
        '
        'txtContactCode
        '
        Me.txtContactCode.AcceptsReturn = True
        Me.txtContactCode.AlwaysReadOnly = False
        Me.txtContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactCode.Location = New System.Drawing.Point(72, 16)
        Me.txtContactCode.MaxLength = 0
        Me.txtContactCode.Name = "txtContactCode"
        Me.txtContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactCode.Size = New System.Drawing.Size(65, 21)
        Me.txtContactCode.TabIndex = 1
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 82)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(392, 168)
        Me.tflvwResults.TabIndex = 7
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtCreditCardName
        '
        Me.txtCreditCardName.AcceptsReturn = True
        Me.txtCreditCardName.AlwaysReadOnly = False
        Me.txtCreditCardName.BackColor = System.Drawing.Color.White
        Me.txtCreditCardName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCreditCardName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditCardName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCreditCardName.Location = New System.Drawing.Point(72, 39)
        Me.txtCreditCardName.MaxLength = 0
        Me.txtCreditCardName.Name = "txtCreditCardName"
        Me.txtCreditCardName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCreditCardName.Size = New System.Drawing.Size(280, 21)
        Me.txtCreditCardName.TabIndex = 4
        '
        'lblRateProfileDescription
        '
        Me.lblRateProfileDescription.AutoSize = True
        Me.lblRateProfileDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateProfileDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRateProfileDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateProfileDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateProfileDescription.Location = New System.Drawing.Point(8, 39)
        Me.lblRateProfileDescription.Name = "lblRateProfileDescription"
        Me.lblRateProfileDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRateProfileDescription.Size = New System.Drawing.Size(38, 13)
        Me.lblRateProfileDescription.TabIndex = 3
        Me.lblRateProfileDescription.Text = "Name:"
        Me.lblRateProfileDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 66)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
        Me.lblSearchResults.TabIndex = 6
        Me.lblSearchResults.Text = "Search Results:"
        '
        'frmCreditCardSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 263)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(455, 301)
        Me.Name = "frmCreditCardSearch"
        Me.Text = "Search Credit Cards"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkGetContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents txtContactName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents txtCreditCardName As PRILAVEX.ctlTFTextBox
    Public WithEvents lblRateProfileDescription As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
End Class
