Partial Class frmAPTransactionSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraSearch As System.Windows.Forms.GroupBox
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lnkSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPaymentNumberFrom As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPaymentNumberTo As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPaymentDateFrom As PRILAVEX.ctlTFDate
    Friend WithEvents datPaymentDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents tfdecAPTransactionID As PRILAVEX.ctlTFDecimal

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraSearch = New System.Windows.Forms.GroupBox
        Me.tfdecAPTransactionID = New PRILAVEX.ctlTFDecimal
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.txtPaymentNumberFrom = New PRILAVEX.ctlTFTextBox
        Me.txtPaymentNumberTo = New PRILAVEX.ctlTFTextBox
        Me.datPaymentDateFrom = New PRILAVEX.ctlTFDate
        Me.datPaymentDateTo = New PRILAVEX.ctlTFDate
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lnkSearch = New System.Windows.Forms.LinkLabel
        Me.fraResults = New System.Windows.Forms.GroupBox
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.fraSearch.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSearch
        '
        Me.fraSearch.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fraSearch.Controls.Add(Me.Label12)
        Me.fraSearch.Controls.Add(Me.tfdecAPTransactionID)
        Me.fraSearch.Controls.Add(Me.Label3)
        Me.fraSearch.Controls.Add(Me.txtAgentCode)
        Me.fraSearch.Controls.Add(Me.Label5)
        Me.fraSearch.Controls.Add(Me.txtPaymentNumberFrom)
        Me.fraSearch.Controls.Add(Me.Label4)
        Me.fraSearch.Controls.Add(Me.txtPaymentNumberTo)
        Me.fraSearch.Controls.Add(Me.Label7)
        Me.fraSearch.Controls.Add(Me.datPaymentDateFrom)
        Me.fraSearch.Controls.Add(Me.Label2)
        Me.fraSearch.Controls.Add(Me.datPaymentDateTo)
        Me.fraSearch.Controls.Add(Me.fraSearchIn)
        Me.fraSearch.Controls.Add(Me.lnkSearch)
        Me.fraSearch.Location = New System.Drawing.Point(8, 0)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Size = New System.Drawing.Size(555, 115)
        Me.fraSearch.TabIndex = 0
        Me.fraSearch.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "ID"
        '
        'tfdecAPTransactionID
        '
        Me.tfdecAPTransactionID.AlwaysReadOnly = False
        Me.tfdecAPTransactionID.ClearOnZero = True
        Me.tfdecAPTransactionID.DecimalCharacter = "."
        Me.tfdecAPTransactionID.Location = New System.Drawing.Point(88, 14)
        Me.tfdecAPTransactionID.Name = "tfdecAPTransactionID"
        Me.tfdecAPTransactionID.NumberOfDecimals = 0
        Me.tfdecAPTransactionID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecAPTransactionID.TabIndex = 1
        Me.tfdecAPTransactionID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAPTransactionID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Carrier"
        '
        'txtAgentCode
        '
        Me.txtAgentCode.Location = New System.Drawing.Point(88, 38)
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.Size = New System.Drawing.Size(88, 19)
        Me.txtAgentCode.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Check/Ref #s"
        '
        'txtPaymentNumberFrom
        '
        Me.txtPaymentNumberFrom.Location = New System.Drawing.Point(88, 62)
        Me.txtPaymentNumberFrom.Name = "txtPaymentNumberFrom"
        Me.txtPaymentNumberFrom.Size = New System.Drawing.Size(88, 19)
        Me.txtPaymentNumberFrom.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "through"
        '
        'txtPaymentNumberTo
        '
        Me.txtPaymentNumberTo.Location = New System.Drawing.Point(240, 62)
        Me.txtPaymentNumberTo.Name = "txtPaymentNumberTo"
        Me.txtPaymentNumberTo.Size = New System.Drawing.Size(88, 19)
        Me.txtPaymentNumberTo.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Pymt Dates"
        '
        'datPaymentDateFrom
        '
        Me.datPaymentDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPaymentDateFrom.Location = New System.Drawing.Point(88, 86)
        Me.datPaymentDateFrom.Name = "datPaymentDateFrom"
        Me.datPaymentDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPaymentDateFrom.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "through"
        '
        'datPaymentDateTo
        '
        Me.datPaymentDateTo.DateFormat = "MM/dd/yyyy"
        Me.datPaymentDateTo.Location = New System.Drawing.Point(240, 86)
        Me.datPaymentDateTo.Name = "datPaymentDateTo"
        Me.datPaymentDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datPaymentDateTo.TabIndex = 11
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Location = New System.Drawing.Point(356, 11)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 58)
        Me.fraSearchIn.TabIndex = 12
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search TXNs For"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 15)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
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
        'lnkSearch
        '
        Me.lnkSearch.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lnkSearch.Location = New System.Drawing.Point(498, 15)
        Me.lnkSearch.Name = "lnkSearch"
        Me.lnkSearch.Size = New System.Drawing.Size(48, 16)
        Me.lnkSearch.TabIndex = 13
        Me.lnkSearch.TabStop = True
        Me.lnkSearch.Text = "Search"
        Me.lnkSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraResults
        '
        Me.fraResults.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 114)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(555, 190)
        Me.fraResults.TabIndex = 1
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Search Results"
        '
        'tflvwResults
        '
        Me.tflvwResults.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 16)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(540, 166)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmAPTransactionSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 310)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(576, 344)
        Me.Name = "frmAPTransactionSearch"
        Me.Text = "Search A/P Transactions"
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.fraResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
