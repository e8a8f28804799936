<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrailerSearch
    Inherits frmTFBase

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

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwTrailers As PRILAVEX.ctlTFListview
    Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents lblDriverNumber As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents txtTrailerDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents txtTrailerNumber As PRILAVEX.ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.fraSearchIn = New System.Windows.Forms.GroupBox
		Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
		Me.optSearchInCompany = New System.Windows.Forms.RadioButton
		Me.lnkCancel = New System.Windows.Forms.LinkLabel
		Me.lnkFind = New System.Windows.Forms.LinkLabel
		Me.tflvwTrailers = New PRILAVEX.ctlTFListview
		Me.txtTrailerDescription = New PRILAVEX.ctlTFTextBox
		Me.txtTrailerNumber = New PRILAVEX.ctlTFTextBox
		Me.lblLastName = New System.Windows.Forms.Label
		Me.lblDriverNumber = New System.Windows.Forms.Label
		Me.lblSearchResults = New System.Windows.Forms.Label
		Me.fraMain.SuspendLayout()
		Me.fraSearchIn.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.Label3)
		Me.fraMain.Controls.Add(Me.fraSearchIn)
		Me.fraMain.Controls.Add(Me.lnkCancel)
		Me.fraMain.Controls.Add(Me.lnkFind)
		Me.fraMain.Controls.Add(Me.tflvwTrailers)
		Me.fraMain.Controls.Add(Me.txtTrailerDescription)
		Me.fraMain.Controls.Add(Me.txtTrailerNumber)
		Me.fraMain.Controls.Add(Me.lblLastName)
		Me.fraMain.Controls.Add(Me.lblDriverNumber)
		Me.fraMain.Controls.Add(Me.lblSearchResults)
		Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(488, 248)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(163, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(44, 13)
		Me.Label3.TabIndex = 45
		Me.Label3.Text = "Search:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fraSearchIn
		'
		Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
		Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
		Me.fraSearchIn.Location = New System.Drawing.Point(208, 8)
		Me.fraSearchIn.Name = "fraSearchIn"
		Me.fraSearchIn.Size = New System.Drawing.Size(208, 29)
		Me.fraSearchIn.TabIndex = 3
		Me.fraSearchIn.TabStop = False
		'
		'optSearchInSubscriber
		'
		Me.optSearchInSubscriber.Checked = True
		Me.optSearchInSubscriber.Location = New System.Drawing.Point(110, 12)
		Me.optSearchInSubscriber.Margin = New System.Windows.Forms.Padding(0)
		Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
		Me.optSearchInSubscriber.Size = New System.Drawing.Size(94, 17)
		Me.optSearchInSubscriber.TabIndex = 5
		Me.optSearchInSubscriber.TabStop = True
		Me.optSearchInSubscriber.Text = "My Subscriber"
		'
		'optSearchInCompany
		'
		Me.optSearchInCompany.Location = New System.Drawing.Point(8, 12)
		Me.optSearchInCompany.Name = "optSearchInCompany"
		Me.optSearchInCompany.Size = New System.Drawing.Size(102, 17)
		Me.optSearchInCompany.TabIndex = 4
		Me.optSearchInCompany.Text = "Entire Company"
		'
		'lnkCancel
		'
		Me.lnkCancel.Location = New System.Drawing.Point(421, 40)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(59, 16)
		Me.lnkCancel.TabIndex = 7
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkFind
		'
		Me.lnkFind.Location = New System.Drawing.Point(421, 16)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(59, 16)
		Me.lnkFind.TabIndex = 6
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tflvwTrailers
		'
		Me.tflvwTrailers.CanSort = True
		Me.tflvwTrailers.CheckedColumnName = Nothing
		Me.tflvwTrailers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwTrailers.FullRowSelect = True
		Me.tflvwTrailers.HideSelection = False
		Me.tflvwTrailers.Location = New System.Drawing.Point(8, 88)
		Me.tflvwTrailers.MultiSelect = False
		Me.tflvwTrailers.Name = "tflvwTrailers"
		Me.tflvwTrailers.Size = New System.Drawing.Size(472, 152)
		Me.tflvwTrailers.TabIndex = 8
		Me.tflvwTrailers.TFDefaultColumnWidths = ""
		Me.tflvwTrailers.UseCompatibleStateImageBehavior = False
		Me.tflvwTrailers.View = System.Windows.Forms.View.Details
		'
		'txtTrailerDescription
		'
		Me.txtTrailerDescription.AcceptsReturn = True
		Me.txtTrailerDescription.AlwaysReadOnly = False
		Me.txtTrailerDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtTrailerDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrailerDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrailerDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTrailerDescription.Location = New System.Drawing.Point(56, 40)
		Me.txtTrailerDescription.MaxLength = 0
		Me.txtTrailerDescription.Name = "txtTrailerDescription"
		Me.txtTrailerDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrailerDescription.Size = New System.Drawing.Size(360, 21)
		Me.txtTrailerDescription.TabIndex = 2
		'
		'txtTrailerNumber
		'
		Me.txtTrailerNumber.AcceptsReturn = True
		Me.txtTrailerNumber.AlwaysReadOnly = False
		Me.txtTrailerNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtTrailerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrailerNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrailerNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTrailerNumber.Location = New System.Drawing.Point(56, 16)
		Me.txtTrailerNumber.MaxLength = 10
		Me.txtTrailerNumber.Name = "txtTrailerNumber"
		Me.txtTrailerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrailerNumber.Size = New System.Drawing.Size(104, 21)
		Me.txtTrailerNumber.TabIndex = 1
		'
		'lblLastName
		'
		Me.lblLastName.AutoSize = True
		Me.lblLastName.BackColor = System.Drawing.SystemColors.Control
		Me.lblLastName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLastName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLastName.Location = New System.Drawing.Point(8, 40)
		Me.lblLastName.Name = "lblLastName"
		Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLastName.Size = New System.Drawing.Size(34, 13)
		Me.lblLastName.TabIndex = 19
		Me.lblLastName.Text = "Desc:"
		Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblDriverNumber
		'
		Me.lblDriverNumber.AutoSize = True
		Me.lblDriverNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblDriverNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDriverNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDriverNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDriverNumber.Location = New System.Drawing.Point(8, 16)
		Me.lblDriverNumber.Name = "lblDriverNumber"
		Me.lblDriverNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDriverNumber.Size = New System.Drawing.Size(48, 13)
		Me.lblDriverNumber.TabIndex = 18
		Me.lblDriverNumber.Text = "Number:"
		Me.lblDriverNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSearchResults
		'
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 72)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
		Me.lblSearchResults.TabIndex = 16
		Me.lblSearchResults.Text = "Search Results"
		Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmTrailerSearch
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(504, 254)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(512, 288)
		Me.Name = "frmTrailerSearch"
		Me.Text = "Search Trailers"
		Me.fraMain.ResumeLayout(False)
		Me.fraMain.PerformLayout()
		Me.fraSearchIn.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
