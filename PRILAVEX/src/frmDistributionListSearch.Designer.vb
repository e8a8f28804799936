<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDistributionListSearch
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel
        Me.txtRecipientInfo = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkFind = New System.Windows.Forms.LinkLabel
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.txtListName = New PRILAVEX.ctlTFTextBox
        Me.lblListName = New System.Windows.Forms.Label
        Me.lblSearchResults = New System.Windows.Forms.Label
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraMain.Controls.Add(Me.txtRecipientInfo)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtListName)
        Me.fraMain.Controls.Add(Me.lblListName)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(5, 1)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(610, 276)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Quick Search"
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(80, 0)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearQuickSearch.TabIndex = 0
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'txtRecipientInfo
        '
        Me.txtRecipientInfo.AcceptsReturn = True
        Me.txtRecipientInfo.AlwaysReadOnly = False
        Me.txtRecipientInfo.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecipientInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecipientInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientInfo.Location = New System.Drawing.Point(183, 42)
        Me.txtRecipientInfo.MaxLength = 0
        Me.txtRecipientInfo.Name = "txtRecipientInfo"
        Me.txtRecipientInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientInfo.Size = New System.Drawing.Size(182, 21)
        Me.txtRecipientInfo.TabIndex = 4
        Me.txtRecipientInfo.Tag = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(169, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Recipient Name/Email/Phone/Fax:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(383, 11)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(131, 64)
        Me.fraSearchIn.TabIndex = 5
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Employees For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(12, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(94, 24)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(12, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 24)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(534, 42)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(59, 16)
        Me.lnkCancel.TabIndex = 7
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(534, 18)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(59, 16)
        Me.lnkFind.TabIndex = 6
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 83)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(593, 187)
        Me.tflvwResults.TabIndex = 9
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtListName
        '
        Me.txtListName.AcceptsReturn = True
        Me.txtListName.AlwaysReadOnly = False
        Me.txtListName.BackColor = System.Drawing.SystemColors.Window
        Me.txtListName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtListName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtListName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtListName.Location = New System.Drawing.Point(71, 18)
        Me.txtListName.MaxLength = 0
        Me.txtListName.Name = "txtListName"
        Me.txtListName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtListName.Size = New System.Drawing.Size(294, 21)
        Me.txtListName.TabIndex = 2
        '
        'lblListName
        '
        Me.lblListName.AutoSize = True
        Me.lblListName.BackColor = System.Drawing.SystemColors.Control
        Me.lblListName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblListName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblListName.Location = New System.Drawing.Point(8, 18)
        Me.lblListName.Name = "lblListName"
        Me.lblListName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblListName.Size = New System.Drawing.Size(57, 13)
        Me.lblListName.TabIndex = 1
        Me.lblListName.Text = "List Name:"
        Me.lblListName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 67)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 8
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDistributionListSearch
        '
        Me.AcceptButton = Me.lnkFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(621, 283)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(629, 317)
        Me.Name = "frmDistributionListSearch"
        Me.Text = "Search Distribution Lists"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Public WithEvents txtRecipientInfo As PRILAVEX.ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents txtListName As PRILAVEX.ctlTFTextBox
    Public WithEvents lblListName As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
End Class
