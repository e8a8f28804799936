Option Strict Off
Option Explicit On
Partial Class frmSalesRepSearch
	Inherits frmTFBase

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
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
	Public WithEvents lblSearchResults As System.Windows.Forms.Label
	Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents txtMiddleName As ctlTFTextBox
    Public WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents tflvwSalesReps As ctlTFListview
    Public WithEvents txtTaxIDNumber As ctlTFTextBox
    Public WithEvents txtFirstName As ctlTFTextBox
    Public WithEvents txtLastName As ctlTFTextBox
    Public WithEvents lblTaxIDNumber As System.Windows.Forms.Label
    Public WithEvents lblFirstName As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.fraSearchIn = New System.Windows.Forms.GroupBox()
		Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
		Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
		Me.lnkCancel = New System.Windows.Forms.LinkLabel()
		Me.lnkFind = New System.Windows.Forms.LinkLabel()
		Me.txtMiddleName = New ctlTFTextBox()
		Me.lblMiddleName = New System.Windows.Forms.Label()
		Me.tflvwSalesReps = New ctlTFListview()
		Me.txtTaxIDNumber = New ctlTFTextBox()
		Me.txtFirstName = New ctlTFTextBox()
		Me.txtLastName = New ctlTFTextBox()
		Me.lblTaxIDNumber = New System.Windows.Forms.Label()
		Me.lblFirstName = New System.Windows.Forms.Label()
		Me.lblLastName = New System.Windows.Forms.Label()
		Me.lblSearchResults = New System.Windows.Forms.Label()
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
		Me.fraMain.Controls.Add(Me.txtMiddleName)
		Me.fraMain.Controls.Add(Me.lblMiddleName)
		Me.fraMain.Controls.Add(Me.tflvwSalesReps)
		Me.fraMain.Controls.Add(Me.txtTaxIDNumber)
		Me.fraMain.Controls.Add(Me.txtFirstName)
		Me.fraMain.Controls.Add(Me.txtLastName)
		Me.fraMain.Controls.Add(Me.lblTaxIDNumber)
		Me.fraMain.Controls.Add(Me.lblFirstName)
		Me.fraMain.Controls.Add(Me.lblLastName)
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
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Search:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fraSearchIn
		'
		Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
		Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
		Me.fraSearchIn.Location = New System.Drawing.Point(208, 8)
		Me.fraSearchIn.Name = "fraSearchIn"
		Me.fraSearchIn.Size = New System.Drawing.Size(208, 35)
		Me.fraSearchIn.TabIndex = 9
		Me.fraSearchIn.TabStop = False
		'
		'optSearchInSubscriber
		'
		Me.optSearchInSubscriber.Checked = True
		Me.optSearchInSubscriber.Location = New System.Drawing.Point(110, 12)
		Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
		Me.optSearchInSubscriber.Size = New System.Drawing.Size(94, 17)
		Me.optSearchInSubscriber.TabIndex = 1
		Me.optSearchInSubscriber.TabStop = True
		Me.optSearchInSubscriber.Text = "My Subscriber"
		'
		'optSearchInCompany
		'
		Me.optSearchInCompany.Location = New System.Drawing.Point(8, 12)
		Me.optSearchInCompany.Name = "optSearchInCompany"
		Me.optSearchInCompany.Size = New System.Drawing.Size(102, 17)
		Me.optSearchInCompany.TabIndex = 0
		Me.optSearchInCompany.Text = "Entire Company"
		'
		'lnkCancel
		'
		Me.lnkCancel.Location = New System.Drawing.Point(421, 40)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(59, 16)
		Me.lnkCancel.TabIndex = 11
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkFind
		'
		Me.lnkFind.Location = New System.Drawing.Point(421, 16)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(59, 16)
		Me.lnkFind.TabIndex = 10
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtMiddleName
		'
		Me.txtMiddleName.AcceptsReturn = True
		Me.txtMiddleName.AlwaysReadOnly = False
		Me.txtMiddleName.BackColor = System.Drawing.SystemColors.Window
		Me.txtMiddleName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMiddleName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMiddleName.Location = New System.Drawing.Point(56, 88)
		Me.txtMiddleName.MaxLength = 0
		Me.txtMiddleName.Name = "txtMiddleName"
		Me.txtMiddleName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMiddleName.Size = New System.Drawing.Size(144, 19)
		Me.txtMiddleName.TabIndex = 7
		'
		'lblMiddleName
		'
		Me.lblMiddleName.AutoSize = True
		Me.lblMiddleName.BackColor = System.Drawing.SystemColors.Control
		Me.lblMiddleName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMiddleName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMiddleName.Location = New System.Drawing.Point(8, 88)
		Me.lblMiddleName.Name = "lblMiddleName"
		Me.lblMiddleName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMiddleName.Size = New System.Drawing.Size(41, 13)
		Me.lblMiddleName.TabIndex = 6
		Me.lblMiddleName.Text = "Middle:"
		Me.lblMiddleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tflvwSalesReps
		'
		Me.tflvwSalesReps.CanSort = True
		Me.tflvwSalesReps.CheckedColumnName = Nothing
		Me.tflvwSalesReps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwSalesReps.FullRowSelect = True
		Me.tflvwSalesReps.HideSelection = False
		Me.tflvwSalesReps.Location = New System.Drawing.Point(8, 128)
		Me.tflvwSalesReps.MultiSelect = False
		Me.tflvwSalesReps.Name = "tflvwSalesReps"
		Me.tflvwSalesReps.Size = New System.Drawing.Size(472, 112)
		Me.tflvwSalesReps.TabIndex = 13
		Me.tflvwSalesReps.TFDefaultColumnWidths = ""
		Me.tflvwSalesReps.UseCompatibleStateImageBehavior = False
		Me.tflvwSalesReps.View = System.Windows.Forms.View.Details
		'
		'txtTaxIDNumber
		'
		Me.txtTaxIDNumber.AcceptsReturn = True
		Me.txtTaxIDNumber.AlwaysReadOnly = False
		Me.txtTaxIDNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaxIDNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxIDNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxIDNumber.Location = New System.Drawing.Point(56, 16)
		Me.txtTaxIDNumber.MaxLength = 0
		Me.txtTaxIDNumber.Name = "txtTaxIDNumber"
		Me.txtTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxIDNumber.Size = New System.Drawing.Size(104, 19)
		Me.txtTaxIDNumber.TabIndex = 1
		'
		'txtFirstName
		'
		Me.txtFirstName.AcceptsReturn = True
		Me.txtFirstName.AlwaysReadOnly = False
		Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstName.Location = New System.Drawing.Point(56, 64)
		Me.txtFirstName.MaxLength = 0
		Me.txtFirstName.Name = "txtFirstName"
		Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstName.Size = New System.Drawing.Size(144, 19)
		Me.txtFirstName.TabIndex = 5
		'
		'txtLastName
		'
		Me.txtLastName.AcceptsReturn = True
		Me.txtLastName.AlwaysReadOnly = False
		Me.txtLastName.BackColor = System.Drawing.SystemColors.Window
		Me.txtLastName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLastName.Location = New System.Drawing.Point(56, 40)
		Me.txtLastName.MaxLength = 0
		Me.txtLastName.Name = "txtLastName"
		Me.txtLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLastName.Size = New System.Drawing.Size(144, 19)
		Me.txtLastName.TabIndex = 3
		'
		'lblTaxIDNumber
		'
		Me.lblTaxIDNumber.AutoSize = True
		Me.lblTaxIDNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTaxIDNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTaxIDNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxIDNumber.Location = New System.Drawing.Point(8, 16)
		Me.lblTaxIDNumber.Name = "lblTaxIDNumber"
		Me.lblTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaxIDNumber.Size = New System.Drawing.Size(43, 13)
		Me.lblTaxIDNumber.TabIndex = 0
		Me.lblTaxIDNumber.Text = "Tax ID:"
		Me.lblTaxIDNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblFirstName
		'
		Me.lblFirstName.AutoSize = True
		Me.lblFirstName.BackColor = System.Drawing.SystemColors.Control
		Me.lblFirstName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFirstName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFirstName.Location = New System.Drawing.Point(8, 64)
		Me.lblFirstName.Name = "lblFirstName"
		Me.lblFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFirstName.Size = New System.Drawing.Size(32, 13)
		Me.lblFirstName.TabIndex = 4
		Me.lblFirstName.Text = "First:"
		Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
		Me.lblLastName.Size = New System.Drawing.Size(31, 13)
		Me.lblLastName.TabIndex = 2
		Me.lblLastName.Text = "Last:"
		Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSearchResults
		'
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 112)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
		Me.lblSearchResults.TabIndex = 12
		Me.lblSearchResults.Text = "Search Results"
		Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmSalesRepSearch
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(504, 254)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(512, 288)
		Me.Name = "frmSalesRepSearch"
		Me.Text = "Search Sales Reps"
		Me.fraMain.ResumeLayout(False)
		Me.fraMain.PerformLayout()
		Me.fraSearchIn.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
End Class
