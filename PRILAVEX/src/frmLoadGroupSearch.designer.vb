<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadGroupSearch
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
        Me.lnkGetBillToContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox()
        Me.txtPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboLoadGroupStatus = New System.Windows.Forms.ComboBox()
        Me.tfdecLoadGroupID = New PRILAVEX.ctlTFDecimal()
        Me.datCreatedDateEnd = New PRILAVEX.ctlTFDate()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.datCreatedDateBegin = New PRILAVEX.ctlTFDate()
        Me.lblCreatedDate = New System.Windows.Forms.Label()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwLoadGroups = New PRILAVEX.ctlTFListview()
        Me.txtLoadGroupDescription = New PRILAVEX.ctlTFTextBox()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lnkGetAgentContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkGetAgentContactCode)
        Me.fraMain.Controls.Add(Me.txtAgentContactCode)
        Me.fraMain.Controls.Add(Me.lnkGetBillToContactCode)
        Me.fraMain.Controls.Add(Me.txtBillToContactCode)
        Me.fraMain.Controls.Add(Me.txtPRONumber)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.tfdecLoadID)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.cboLoadGroupStatus)
        Me.fraMain.Controls.Add(Me.tfdecLoadGroupID)
        Me.fraMain.Controls.Add(Me.datCreatedDateEnd)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.datCreatedDateBegin)
        Me.fraMain.Controls.Add(Me.lblCreatedDate)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwLoadGroups)
        Me.fraMain.Controls.Add(Me.txtLoadGroupDescription)
        Me.fraMain.Controls.Add(Me.lblZipCode)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Controls.Add(Me.lblCity)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 1)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(816, 305)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkGetBillToContactCode
        '
        Me.lnkGetBillToContactCode.AutoSize = True
        Me.lnkGetBillToContactCode.Location = New System.Drawing.Point(582, 23)
        Me.lnkGetBillToContactCode.Name = "lnkGetBillToContactCode"
        Me.lnkGetBillToContactCode.Size = New System.Drawing.Size(57, 13)
        Me.lnkGetBillToContactCode.TabIndex = 12
        Me.lnkGetBillToContactCode.TabStop = True
        Me.lnkGetBillToContactCode.Text = "Customer:"
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AcceptsReturn = True
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToContactCode.Location = New System.Drawing.Point(645, 20)
        Me.txtBillToContactCode.MaxLength = 40
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToContactCode.Size = New System.Drawing.Size(72, 21)
        Me.txtBillToContactCode.TabIndex = 13
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(484, 43)
        Me.txtPRONumber.MaxLength = 40
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPRONumber.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(399, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "PRO Number:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.tfdecLoadID.Location = New System.Drawing.Point(484, 19)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadID.TabIndex = 11
        Me.tfdecLoadID.Tag = ""
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(399, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Load ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(184, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Status:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoadGroupStatus
        '
        Me.cboLoadGroupStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadGroupStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadGroupStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadGroupStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadGroupStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadGroupStatus.Location = New System.Drawing.Point(231, 19)
        Me.cboLoadGroupStatus.Name = "cboLoadGroupStatus"
        Me.cboLoadGroupStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadGroupStatus.Size = New System.Drawing.Size(159, 21)
        Me.cboLoadGroupStatus.TabIndex = 3
        '
        'tfdecLoadGroupID
        '
        Me.tfdecLoadGroupID.AcceptsReturn = True
        Me.tfdecLoadGroupID.AlwaysReadOnly = False
        Me.tfdecLoadGroupID.BackColor = System.Drawing.Color.White
        Me.tfdecLoadGroupID.ClearOnZero = True
        Me.tfdecLoadGroupID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecLoadGroupID.DecimalCharacter = "."
        Me.tfdecLoadGroupID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecLoadGroupID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecLoadGroupID.Location = New System.Drawing.Point(93, 19)
        Me.tfdecLoadGroupID.MaxLength = 0
        Me.tfdecLoadGroupID.Name = "tfdecLoadGroupID"
        Me.tfdecLoadGroupID.NumberOfDecimals = 0
        Me.tfdecLoadGroupID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadGroupID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadGroupID.TabIndex = 1
        Me.tfdecLoadGroupID.Tag = ""
        Me.tfdecLoadGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'datCreatedDateEnd
        '
        Me.datCreatedDateEnd.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateEnd.IntValue = CType(0, Object)
        Me.datCreatedDateEnd.Location = New System.Drawing.Point(231, 67)
        Me.datCreatedDateEnd.Name = "datCreatedDateEnd"
        Me.datCreatedDateEnd.ReadOnly = False
        Me.datCreatedDateEnd.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateEnd.TabIndex = 9
        Me.datCreatedDateEnd.Value = CType(New Date(0L), Object)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(184, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "through"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCreatedDateBegin
        '
        Me.datCreatedDateBegin.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateBegin.IntValue = CType(0, Object)
        Me.datCreatedDateBegin.Location = New System.Drawing.Point(93, 67)
        Me.datCreatedDateBegin.Name = "datCreatedDateBegin"
        Me.datCreatedDateBegin.ReadOnly = False
        Me.datCreatedDateBegin.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateBegin.TabIndex = 7
        Me.datCreatedDateBegin.Value = CType(New Date(0L), Object)
        '
        'lblCreatedDate
        '
        Me.lblCreatedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCreatedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreatedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreatedDate.Location = New System.Drawing.Point(8, 67)
        Me.lblCreatedDate.Name = "lblCreatedDate"
        Me.lblCreatedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreatedDate.Size = New System.Drawing.Size(72, 17)
        Me.lblCreatedDate.TabIndex = 6
        Me.lblCreatedDate.Text = "Created:"
        Me.lblCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(750, 20)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(43, 16)
        Me.lnkFind.TabIndex = 18
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwLoadGroups
        '
        Me.tflvwLoadGroups.CanSort = True
        Me.tflvwLoadGroups.CheckedColumnName = Nothing
        Me.tflvwLoadGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadGroups.FullRowSelect = True
        Me.tflvwLoadGroups.HideSelection = False
        Me.tflvwLoadGroups.Location = New System.Drawing.Point(8, 112)
        Me.tflvwLoadGroups.MultiSelect = False
        Me.tflvwLoadGroups.Name = "tflvwLoadGroups"
        Me.tflvwLoadGroups.Size = New System.Drawing.Size(425, 184)
        Me.tflvwLoadGroups.TabIndex = 20
        Me.tflvwLoadGroups.TFDefaultColumnWidths = ""
        Me.tflvwLoadGroups.UseCompatibleStateImageBehavior = False
        Me.tflvwLoadGroups.View = System.Windows.Forms.View.Details
        '
        'txtLoadGroupDescription
        '
        Me.txtLoadGroupDescription.AcceptsReturn = True
        Me.txtLoadGroupDescription.AlwaysReadOnly = False
        Me.txtLoadGroupDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadGroupDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadGroupDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadGroupDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadGroupDescription.Location = New System.Drawing.Point(93, 43)
        Me.txtLoadGroupDescription.MaxLength = 40
        Me.txtLoadGroupDescription.Name = "txtLoadGroupDescription"
        Me.txtLoadGroupDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadGroupDescription.Size = New System.Drawing.Size(297, 21)
        Me.txtLoadGroupDescription.TabIndex = 5
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblZipCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZipCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZipCode.Location = New System.Drawing.Point(8, 19)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZipCode.Size = New System.Drawing.Size(80, 13)
        Me.lblZipCode.TabIndex = 0
        Me.lblZipCode.Text = "Load Group ID:"
        Me.lblZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 96)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(112, 17)
        Me.lblSearchResults.TabIndex = 19
        Me.lblSearchResults.Text = "Search Results:"
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(8, 43)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(68, 17)
        Me.lblCity.TabIndex = 4
        Me.lblCity.Text = "Description:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentContactCode
        '
        Me.lnkGetAgentContactCode.AutoSize = True
        Me.lnkGetAgentContactCode.Location = New System.Drawing.Point(582, 43)
        Me.lnkGetAgentContactCode.Name = "lnkGetAgentContactCode"
        Me.lnkGetAgentContactCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentContactCode.TabIndex = 16
        Me.lnkGetAgentContactCode.TabStop = True
        Me.lnkGetAgentContactCode.Text = "Carrier:"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(645, 43)
        Me.txtAgentContactCode.MaxLength = 40
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(72, 21)
        Me.txtAgentContactCode.TabIndex = 17
        '
        'frmLoadGroupSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 329)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(850, 367)
        Me.Name = "frmLoadGroupSearch"
        Me.Text = "Search Load Groups"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwLoadGroups As PRILAVEX.ctlTFListview
    Public WithEvents txtLoadGroupDescription As ctlTFTextBox
    Public WithEvents lblZipCode As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents datCreatedDateEnd As ctlTFDate
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents datCreatedDateBegin As ctlTFDate
    Public WithEvents lblCreatedDate As System.Windows.Forms.Label
    Public WithEvents tfdecLoadGroupID As ctlTFDecimal
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cboLoadGroupStatus As System.Windows.Forms.ComboBox
    Public WithEvents txtPRONumber As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents tfdecLoadID As ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtBillToContactCode As ctlTFTextBox
    Friend WithEvents lnkGetAgentContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtAgentContactCode As ctlTFTextBox
End Class
