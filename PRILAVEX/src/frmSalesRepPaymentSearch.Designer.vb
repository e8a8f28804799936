<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesRepPaymentSearch
    Inherits frmTFBase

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
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.tfdecARTransactionID = New ctlTFDecimal()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.txtReceiptNumberTo = New ctlTFTextBox()
        Me.txtReceiptNumberFrom = New ctlTFTextBox()
        Me.txtBillToName = New ctlTFTextBox()
        Me.txtBillToCode = New ctlTFTextBox()
        Me.datReceiptDateTo = New ctlTFDate()
        Me.datReceiptDateFrom = New ctlTFDate()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lnkSearch = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.tflvwResults = New ctlTFListview()
        Me.fraSearch.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(510, 288)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 11
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(462, 288)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 16)
        Me.lnkOk.TabIndex = 10
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraSearch
        '
        Me.fraSearch.Controls.Add(Me.tfdecARTransactionID)
        Me.fraSearch.Controls.Add(Me.fraSearchIn)
        Me.fraSearch.Controls.Add(Me.txtReceiptNumberTo)
        Me.fraSearch.Controls.Add(Me.txtReceiptNumberFrom)
        Me.fraSearch.Controls.Add(Me.txtBillToName)
        Me.fraSearch.Controls.Add(Me.txtBillToCode)
        Me.fraSearch.Controls.Add(Me.datReceiptDateTo)
        Me.fraSearch.Controls.Add(Me.datReceiptDateFrom)
        Me.fraSearch.Controls.Add(Me.lnkGetBillToCode)
        Me.fraSearch.Controls.Add(Me.Label4)
        Me.fraSearch.Controls.Add(Me.Label2)
        Me.fraSearch.Controls.Add(Me.Label7)
        Me.fraSearch.Controls.Add(Me.Label12)
        Me.fraSearch.Controls.Add(Me.lnkSearch)
        Me.fraSearch.Controls.Add(Me.Label5)
        Me.fraSearch.Location = New System.Drawing.Point(6, 2)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Size = New System.Drawing.Size(555, 115)
        Me.fraSearch.TabIndex = 8
        Me.fraSearch.TabStop = False
        '
        'tfdecARTransactionID
        '
        Me.tfdecARTransactionID.AlwaysReadOnly = False
        Me.tfdecARTransactionID.ClearOnZero = True
        Me.tfdecARTransactionID.DecimalCharacter = "."
        Me.tfdecARTransactionID.Location = New System.Drawing.Point(88, 14)
        Me.tfdecARTransactionID.Name = "tfdecARTransactionID"
        Me.tfdecARTransactionID.NumberOfDecimals = 0
        Me.tfdecARTransactionID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecARTransactionID.TabIndex = 1
        Me.tfdecARTransactionID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecARTransactionID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearchIn.Location = New System.Drawing.Point(356, 11)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 58)
        Me.fraSearchIn.TabIndex = 17
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Pymts For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 35)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 15)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'txtReceiptNumberTo
        '
        Me.txtReceiptNumberTo.AcceptsReturn = True
        Me.txtReceiptNumberTo.AlwaysReadOnly = False
        Me.txtReceiptNumberTo.BackColor = System.Drawing.Color.White
        Me.txtReceiptNumberTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReceiptNumberTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumberTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReceiptNumberTo.Location = New System.Drawing.Point(240, 62)
        Me.txtReceiptNumberTo.MaxLength = 0
        Me.txtReceiptNumberTo.Name = "txtReceiptNumberTo"
        Me.txtReceiptNumberTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReceiptNumberTo.Size = New System.Drawing.Size(88, 21)
        Me.txtReceiptNumberTo.TabIndex = 10
        '
        'txtReceiptNumberFrom
        '
        Me.txtReceiptNumberFrom.AcceptsReturn = True
        Me.txtReceiptNumberFrom.AlwaysReadOnly = False
        Me.txtReceiptNumberFrom.BackColor = System.Drawing.Color.White
        Me.txtReceiptNumberFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReceiptNumberFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumberFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReceiptNumberFrom.Location = New System.Drawing.Point(88, 62)
        Me.txtReceiptNumberFrom.MaxLength = 0
        Me.txtReceiptNumberFrom.Name = "txtReceiptNumberFrom"
        Me.txtReceiptNumberFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReceiptNumberFrom.Size = New System.Drawing.Size(88, 21)
        Me.txtReceiptNumberFrom.TabIndex = 8
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(180, 38)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(148, 20)
        Me.txtBillToName.TabIndex = 6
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
        Me.txtBillToCode.Location = New System.Drawing.Point(88, 38)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillToCode.TabIndex = 5
        '
        'datReceiptDateTo
        '
        Me.datReceiptDateTo.DateFormat = "MM/dd/yyyy"
        Me.datReceiptDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReceiptDateTo.IntValue = CType(0, Object)
        Me.datReceiptDateTo.Location = New System.Drawing.Point(240, 86)
        Me.datReceiptDateTo.Name = "datReceiptDateTo"
        Me.datReceiptDateTo.ReadOnly = False
        Me.datReceiptDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datReceiptDateTo.TabIndex = 14
        Me.datReceiptDateTo.Value = CType(New System.DateTime(CType(0, Long)), Object)
        '
        'datReceiptDateFrom
        '
        Me.datReceiptDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datReceiptDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReceiptDateFrom.IntValue = CType(0, Object)
        Me.datReceiptDateFrom.Location = New System.Drawing.Point(88, 86)
        Me.datReceiptDateFrom.Name = "datReceiptDateFrom"
        Me.datReceiptDateFrom.ReadOnly = False
        Me.datReceiptDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datReceiptDateFrom.TabIndex = 12
        Me.datReceiptDateFrom.Value = CType(New System.DateTime(CType(0, Long)), Object)
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 38)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(56, 13)
        Me.lnkGetBillToCode.TabIndex = 4
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Sales Rep"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "through"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "through"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Check Dates"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "ID"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSearch
        '
        Me.lnkSearch.Location = New System.Drawing.Point(498, 15)
        Me.lnkSearch.Name = "lnkSearch"
        Me.lnkSearch.Size = New System.Drawing.Size(48, 16)
        Me.lnkSearch.TabIndex = 18
        Me.lnkSearch.TabStop = True
        Me.lnkSearch.Text = "Search"
        Me.lnkSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Check/Ref #s"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(6, 116)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(555, 168)
        Me.fraResults.TabIndex = 9
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Search Results"
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 16)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(540, 145)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmSalesRepPaymentSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 312)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.fraResults)
        Me.Name = "frmSalesRepPaymentSearch"
        Me.Text = "Search Sales Rep Payments"
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.fraResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraSearch As System.Windows.Forms.GroupBox
    Friend WithEvents tfdecARTransactionID As ctlTFDecimal
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents txtReceiptNumberTo As ctlTFTextBox
    Public WithEvents txtReceiptNumberFrom As ctlTFTextBox
    Friend WithEvents txtBillToName As ctlTFTextBox
    Public WithEvents txtBillToCode As ctlTFTextBox
    Friend WithEvents datReceiptDateTo As ctlTFDate
    Friend WithEvents datReceiptDateFrom As ctlTFDate
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lnkSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwResults As ctlTFListview
End Class
