Partial Class frmRptBase
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        basFormUtilities.Forms.Remove(Me)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptBase))
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.lnkClearFilters = New System.Windows.Forms.LinkLabel()
        Me.lnkAddFilter = New System.Windows.Forms.LinkLabel()
        Me.cboFilters = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboReportGroupingLevels = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCategoryDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tflvwFilters = New PRILAVEX.ctlTFListview()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.lnkEmail = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkPrint = New System.Windows.Forms.LinkLabel()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.cboReport)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.lnkClearFilters)
        Me.fraMain.Controls.Add(Me.lnkAddFilter)
        Me.fraMain.Controls.Add(Me.cboFilters)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.cboReportGroupingLevels)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtCategoryDescription)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.tflvwFilters)
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(504, 232)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.Location = New System.Drawing.Point(72, 39)
        Me.cboReport.Name = "cboReport"
        Me.cboReport.Size = New System.Drawing.Size(192, 21)
        Me.cboReport.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Report:"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(357, 9)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 58)
        Me.fraSearchIn.TabIndex = 2
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Include"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(17, 37)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(118, 17)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(17, 17)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lnkClearFilters
        '
        Me.lnkClearFilters.AutoSize = True
        Me.lnkClearFilters.Location = New System.Drawing.Point(304, 87)
        Me.lnkClearFilters.Name = "lnkClearFilters"
        Me.lnkClearFilters.Size = New System.Drawing.Size(31, 13)
        Me.lnkClearFilters.TabIndex = 10
        Me.lnkClearFilters.TabStop = True
        Me.lnkClearFilters.Text = "Clear"
        '
        'lnkAddFilter
        '
        Me.lnkAddFilter.AutoSize = True
        Me.lnkAddFilter.Location = New System.Drawing.Point(272, 87)
        Me.lnkAddFilter.Name = "lnkAddFilter"
        Me.lnkAddFilter.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddFilter.TabIndex = 9
        Me.lnkAddFilter.TabStop = True
        Me.lnkAddFilter.Text = "Add"
        '
        'cboFilters
        '
        Me.cboFilters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilters.Location = New System.Drawing.Point(72, 87)
        Me.cboFilters.Name = "cboFilters"
        Me.cboFilters.Size = New System.Drawing.Size(192, 21)
        Me.cboFilters.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Filters:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Parameters and Filters"
        '
        'cboReportGroupingLevels
        '
        Me.cboReportGroupingLevels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportGroupingLevels.Location = New System.Drawing.Point(72, 63)
        Me.cboReportGroupingLevels.Name = "cboReportGroupingLevels"
        Me.cboReportGroupingLevels.Size = New System.Drawing.Size(192, 21)
        Me.cboReportGroupingLevels.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Grouping:"
        '
        'txtCategoryDescription
        '
        Me.txtCategoryDescription.Location = New System.Drawing.Point(72, 16)
        Me.txtCategoryDescription.Name = "txtCategoryDescription"
        Me.txtCategoryDescription.ReadOnly = True
        Me.txtCategoryDescription.Size = New System.Drawing.Size(192, 20)
        Me.txtCategoryDescription.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Category:"
        '
        'tflvwFilters
        '
        Me.tflvwFilters.CanSort = True
        Me.tflvwFilters.CheckedColumnName = Nothing
        Me.tflvwFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFilters.FullRowSelect = True
        Me.tflvwFilters.HideSelection = False
        Me.tflvwFilters.Location = New System.Drawing.Point(8, 136)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(488, 88)
        Me.tflvwFilters.TabIndex = 12
        Me.tflvwFilters.TFDefaultColumnWidths = ""
        Me.tflvwFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwFilters.View = System.Windows.Forms.View.Details
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.lnkEmail)
        Me.panBottom.Controls.Add(Me.lnkCancel)
        Me.panBottom.Controls.Add(Me.lnkPrint)
        Me.panBottom.Controls.Add(Me.chkPreview)
        Me.panBottom.Location = New System.Drawing.Point(8, 240)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(504, 24)
        Me.panBottom.TabIndex = 1
        '
        'lnkEmail
        '
        Me.lnkEmail.AutoSize = True
        Me.lnkEmail.Location = New System.Drawing.Point(368, 4)
        Me.lnkEmail.Name = "lnkEmail"
        Me.lnkEmail.Size = New System.Drawing.Size(35, 13)
        Me.lnkEmail.TabIndex = 1
        Me.lnkEmail.TabStop = True
        Me.lnkEmail.Text = "E-mail"
        Me.lnkEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(456, 4)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPrint
        '
        Me.lnkPrint.AutoSize = True
        Me.lnkPrint.Location = New System.Drawing.Point(416, 4)
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.Size = New System.Drawing.Size(28, 13)
        Me.lnkPrint.TabIndex = 2
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.Text = "Print"
        Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkPreview
        '
        Me.chkPreview.Checked = True
        Me.chkPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreview.Location = New System.Drawing.Point(8, 4)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(88, 16)
        Me.chkPreview.TabIndex = 0
        Me.chkPreview.Text = "Preview"
        '
        'frmRptBase
        '
        Me.ClientSize = New System.Drawing.Size(520, 270)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.fraMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(528, 304)
        Me.Name = "frmRptBase"
        Me.Text = "Report Parameters"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.panBottom.ResumeLayout(False)
        Me.panBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents tflvwFilters As ctlTFListview
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkAddFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFilters As System.Windows.Forms.ComboBox
    Friend WithEvents cboReportGroupingLevels As System.Windows.Forms.ComboBox
    Friend WithEvents lnkClearFilters As System.Windows.Forms.LinkLabel
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents txtCategoryDescription As System.Windows.Forms.TextBox
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
End Class
