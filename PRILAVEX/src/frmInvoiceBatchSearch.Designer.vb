<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceBatchSearch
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
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtInvoiceNumber = New PRILAVEX.ctlTFTextBox
		Me.chkReturnCosts = New System.Windows.Forms.CheckBox
		Me.chkReturnCharges = New System.Windows.Forms.CheckBox
		Me.datCreatedDateTo = New PRILAVEX.ctlTFDate
		Me.datCreatedDateFrom = New PRILAVEX.ctlTFDate
		Me.Label9 = New System.Windows.Forms.Label
		Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
		Me.txtBillToName = New PRILAVEX.ctlTFTextBox
		Me.txtBillToCode = New PRILAVEX.ctlTFTextBox
		Me.tfdecInvoiceID = New PRILAVEX.ctlTFDecimal
		Me.Label1 = New System.Windows.Forms.Label
		Me.lnkSearch = New System.Windows.Forms.LinkLabel
		Me.tflvwResults = New PRILAVEX.ctlTFListview
		Me.Label8 = New System.Windows.Forms.Label
		Me.tfdecInvoiceBatchID = New PRILAVEX.ctlTFDecimal
		Me.Label3 = New System.Windows.Forms.Label
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.Controls.Add(Me.Label2)
		Me.fraMain.Controls.Add(Me.txtInvoiceNumber)
		Me.fraMain.Controls.Add(Me.chkReturnCosts)
		Me.fraMain.Controls.Add(Me.chkReturnCharges)
		Me.fraMain.Controls.Add(Me.datCreatedDateTo)
		Me.fraMain.Controls.Add(Me.datCreatedDateFrom)
		Me.fraMain.Controls.Add(Me.Label9)
		Me.fraMain.Controls.Add(Me.lnkGetBillToCode)
		Me.fraMain.Controls.Add(Me.txtBillToName)
		Me.fraMain.Controls.Add(Me.txtBillToCode)
		Me.fraMain.Controls.Add(Me.tfdecInvoiceID)
		Me.fraMain.Controls.Add(Me.Label1)
		Me.fraMain.Controls.Add(Me.lnkSearch)
		Me.fraMain.Controls.Add(Me.tflvwResults)
		Me.fraMain.Controls.Add(Me.Label8)
		Me.fraMain.Controls.Add(Me.tfdecInvoiceBatchID)
		Me.fraMain.Controls.Add(Me.Label3)
		Me.fraMain.Location = New System.Drawing.Point(6, -2)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(504, 220)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(343, 61)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(59, 13)
		Me.Label2.TabIndex = 13
		Me.Label2.Text = "Inv/Ref #:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtInvoiceNumber
		'
		Me.txtInvoiceNumber.AcceptsReturn = True
		Me.txtInvoiceNumber.AlwaysReadOnly = False
		Me.txtInvoiceNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtInvoiceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInvoiceNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInvoiceNumber.Location = New System.Drawing.Point(402, 61)
		Me.txtInvoiceNumber.MaxLength = 0
		Me.txtInvoiceNumber.Name = "txtInvoiceNumber"
		Me.txtInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInvoiceNumber.Size = New System.Drawing.Size(88, 21)
		Me.txtInvoiceNumber.TabIndex = 14
		'
		'chkReturnCosts
		'
		Me.chkReturnCosts.Location = New System.Drawing.Point(392, 39)
		Me.chkReturnCosts.Name = "chkReturnCosts"
		Me.chkReturnCosts.Size = New System.Drawing.Size(46, 16)
		Me.chkReturnCosts.TabIndex = 9
		Me.chkReturnCosts.Text = "A/P"
		'
		'chkReturnCharges
		'
		Me.chkReturnCharges.Location = New System.Drawing.Point(346, 39)
		Me.chkReturnCharges.Name = "chkReturnCharges"
		Me.chkReturnCharges.Size = New System.Drawing.Size(46, 16)
		Me.chkReturnCharges.TabIndex = 8
		Me.chkReturnCharges.Text = "A/R"
		'
		'datCreatedDateTo
		'
		Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
		Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datCreatedDateTo.IntValue = 0
		Me.datCreatedDateTo.Location = New System.Drawing.Point(248, 38)
		Me.datCreatedDateTo.Name = "datCreatedDateTo"
		Me.datCreatedDateTo.ReadOnly = False
		Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
		Me.datCreatedDateTo.TabIndex = 7
		Me.datCreatedDateTo.Value = New Date(CType(0, Long))
		'
		'datCreatedDateFrom
		'
		Me.datCreatedDateFrom.DateFormat = "MM/dd/yyyy"
		Me.datCreatedDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datCreatedDateFrom.IntValue = 0
		Me.datCreatedDateFrom.Location = New System.Drawing.Point(84, 38)
		Me.datCreatedDateFrom.Name = "datCreatedDateFrom"
		Me.datCreatedDateFrom.ReadOnly = False
		Me.datCreatedDateFrom.Size = New System.Drawing.Size(90, 21)
		Me.datCreatedDateFrom.TabIndex = 5
		Me.datCreatedDateFrom.Value = New Date(CType(0, Long))
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(192, 38)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(45, 13)
		Me.Label9.TabIndex = 6
		Me.Label9.Text = "through"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkGetBillToCode
		'
		Me.lnkGetBillToCode.AutoSize = True
		Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 61)
		Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
		Me.lnkGetBillToCode.Size = New System.Drawing.Size(39, 13)
		Me.lnkGetBillToCode.TabIndex = 10
		Me.lnkGetBillToCode.TabStop = True
		Me.lnkGetBillToCode.Text = "Bill To:"
		Me.lnkGetBillToCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtBillToName
		'
		Me.txtBillToName.AlwaysReadOnly = True
		Me.txtBillToName.Location = New System.Drawing.Point(175, 61)
		Me.txtBillToName.Name = "txtBillToName"
		Me.txtBillToName.ReadOnly = True
		Me.txtBillToName.Size = New System.Drawing.Size(161, 20)
		Me.txtBillToName.TabIndex = 12
		Me.txtBillToName.TabStop = False
		'
		'txtBillToCode
		'
		Me.txtBillToCode.AcceptsReturn = True
		Me.txtBillToCode.AlwaysReadOnly = False
		Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBillToCode.Location = New System.Drawing.Point(84, 61)
		Me.txtBillToCode.MaxLength = 0
		Me.txtBillToCode.Name = "txtBillToCode"
		Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
		Me.txtBillToCode.TabIndex = 11
		'
		'tfdecInvoiceID
		'
		Me.tfdecInvoiceID.AlwaysReadOnly = False
		Me.tfdecInvoiceID.ClearOnZero = True
		Me.tfdecInvoiceID.DecimalCharacter = "."
		Me.tfdecInvoiceID.Location = New System.Drawing.Point(248, 16)
		Me.tfdecInvoiceID.Name = "tfdecInvoiceID"
		Me.tfdecInvoiceID.NumberOfDecimals = 0
		Me.tfdecInvoiceID.Size = New System.Drawing.Size(88, 20)
		Me.tfdecInvoiceID.TabIndex = 3
		Me.tfdecInvoiceID.TabStop = False
		Me.tfdecInvoiceID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecInvoiceID.Value = New Decimal(CType(CType(0, Long), Long))
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(187, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(59, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Invoice ID:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkSearch
		'
		Me.lnkSearch.AutoSize = True
		Me.lnkSearch.Location = New System.Drawing.Point(459, 16)
		Me.lnkSearch.Name = "lnkSearch"
		Me.lnkSearch.Size = New System.Drawing.Size(41, 13)
		Me.lnkSearch.TabIndex = 16
		Me.lnkSearch.TabStop = True
		Me.lnkSearch.Text = "Search"
		'
		'tflvwResults
		'
		Me.tflvwResults.CanSort = True
		Me.tflvwResults.CheckedColumnName = Nothing
		Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwResults.FullRowSelect = True
		Me.tflvwResults.HideSelection = False
		Me.tflvwResults.Location = New System.Drawing.Point(8, 87)
		Me.tflvwResults.MultiSelect = False
		Me.tflvwResults.Name = "tflvwResults"
		Me.tflvwResults.Size = New System.Drawing.Size(490, 122)
		Me.tflvwResults.TabIndex = 15
		Me.tflvwResults.TFDefaultColumnWidths = ""
		Me.tflvwResults.UseCompatibleStateImageBehavior = False
		Me.tflvwResults.View = System.Windows.Forms.View.Details
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(8, 38)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(73, 13)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Created Date:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfdecInvoiceBatchID
		'
		Me.tfdecInvoiceBatchID.AlwaysReadOnly = False
		Me.tfdecInvoiceBatchID.ClearOnZero = True
		Me.tfdecInvoiceBatchID.DecimalCharacter = "."
		Me.tfdecInvoiceBatchID.Location = New System.Drawing.Point(84, 16)
		Me.tfdecInvoiceBatchID.Name = "tfdecInvoiceBatchID"
		Me.tfdecInvoiceBatchID.NumberOfDecimals = 0
		Me.tfdecInvoiceBatchID.Size = New System.Drawing.Size(88, 20)
		Me.tfdecInvoiceBatchID.TabIndex = 1
		Me.tfdecInvoiceBatchID.TabStop = False
		Me.tfdecInvoiceBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecInvoiceBatchID.Value = New Decimal(CType(CType(0, Long), Long))
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(8, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(73, 13)
		Me.Label3.TabIndex = 0
		Me.Label3.Text = "Inv. Batch ID:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmInvoiceBatchSearch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(514, 222)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(530, 260)
		Me.Name = "frmInvoiceBatchSearch"
		Me.Text = "Search Invoice Batches"
		Me.fraMain.ResumeLayout(False)
		Me.fraMain.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents datCreatedDateTo As PRILAVEX.ctlTFDate
	Friend WithEvents datCreatedDateFrom As PRILAVEX.ctlTFDate
	Public WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
	Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
	Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
	Friend WithEvents tfdecInvoiceID As PRILAVEX.ctlTFDecimal
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lnkSearch As System.Windows.Forms.LinkLabel
	Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents tfdecInvoiceBatchID As PRILAVEX.ctlTFDecimal
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents chkReturnCosts As System.Windows.Forms.CheckBox
	Friend WithEvents chkReturnCharges As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtInvoiceNumber As PRILAVEX.ctlTFTextBox
End Class
