<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAgent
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
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtWebSiteUserName = New PRILAVEX.ctlTFTextBox
        Me.lnkAgentCode = New System.Windows.Forms.LinkLabel
        Me.fraContactAgents = New System.Windows.Forms.GroupBox
        Me.panContactAgents = New System.Windows.Forms.Panel
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.lnkEdit = New System.Windows.Forms.LinkLabel
        Me.lnkAdd = New System.Windows.Forms.LinkLabel
        Me.tflvwContactAgentAccounts = New PRILAVEX.ctlTFListview
        Me.txtWebSitePassword = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWebServicePassword = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWebServiceUserName = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWebServiceAccessKey = New PRILAVEX.ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.fraContactAgents.SuspendLayout()
        Me.panContactAgents.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(141, 9)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(263, 20)
        Me.txtAgentContactName.TabIndex = 2
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.Location = New System.Drawing.Point(51, 9)
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.Size = New System.Drawing.Size(84, 20)
        Me.txtAgentContactCode.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(9, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(109, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Web Site User Name:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWebSiteUserName
        '
        Me.txtWebSiteUserName.AlwaysReadOnly = False
        Me.txtWebSiteUserName.Location = New System.Drawing.Point(121, 34)
        Me.txtWebSiteUserName.Name = "txtWebSiteUserName"
        Me.txtWebSiteUserName.Size = New System.Drawing.Size(84, 20)
        Me.txtWebSiteUserName.TabIndex = 4
        '
        'lnkAgentCode
        '
        Me.lnkAgentCode.AutoSize = True
        Me.lnkAgentCode.Location = New System.Drawing.Point(6, 9)
        Me.lnkAgentCode.Name = "lnkAgentCode"
        Me.lnkAgentCode.Size = New System.Drawing.Size(40, 13)
        Me.lnkAgentCode.TabIndex = 0
        Me.lnkAgentCode.TabStop = True
        Me.lnkAgentCode.Text = "Carrier:"
        Me.lnkAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraContactAgents
        '
        Me.fraContactAgents.Controls.Add(Me.panContactAgents)
        Me.fraContactAgents.Controls.Add(Me.tflvwContactAgentAccounts)
        Me.fraContactAgents.Location = New System.Drawing.Point(9, 115)
        Me.fraContactAgents.Name = "fraContactAgents"
        Me.fraContactAgents.Size = New System.Drawing.Size(395, 216)
        Me.fraContactAgents.TabIndex = 14
        Me.fraContactAgents.TabStop = False
        '
        'panContactAgents
        '
        Me.panContactAgents.Controls.Add(Me.lnkDelete)
        Me.panContactAgents.Controls.Add(Me.lnkEdit)
        Me.panContactAgents.Controls.Add(Me.lnkAdd)
        Me.panContactAgents.Location = New System.Drawing.Point(329, 16)
        Me.panContactAgents.Name = "panContactAgents"
        Me.panContactAgents.Size = New System.Drawing.Size(60, 192)
        Me.panContactAgents.TabIndex = 1
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(2, 53)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(56, 16)
        Me.lnkDelete.TabIndex = 2
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(2, 29)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(56, 16)
        Me.lnkEdit.TabIndex = 1
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(2, 5)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(56, 16)
        Me.lnkAdd.TabIndex = 0
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwContactAgentAccounts
        '
        Me.tflvwContactAgentAccounts.CanSort = True
        Me.tflvwContactAgentAccounts.CheckedColumnName = Nothing
        Me.tflvwContactAgentAccounts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactAgentAccounts.FullRowSelect = True
        Me.tflvwContactAgentAccounts.HideSelection = False
        Me.tflvwContactAgentAccounts.Location = New System.Drawing.Point(8, 16)
        Me.tflvwContactAgentAccounts.MultiSelect = False
        Me.tflvwContactAgentAccounts.Name = "tflvwContactAgentAccounts"
        Me.tflvwContactAgentAccounts.Size = New System.Drawing.Size(317, 192)
        Me.tflvwContactAgentAccounts.TabIndex = 0
        Me.tflvwContactAgentAccounts.TFDefaultColumnWidths = ""
        Me.tflvwContactAgentAccounts.UseCompatibleStateImageBehavior = False
        Me.tflvwContactAgentAccounts.View = System.Windows.Forms.View.Details
        '
        'txtWebSitePassword
        '
        Me.txtWebSitePassword.AlwaysReadOnly = False
        Me.txtWebSitePassword.Location = New System.Drawing.Point(320, 34)
        Me.txtWebSitePassword.Name = "txtWebSitePassword"
        Me.txtWebSitePassword.Size = New System.Drawing.Size(84, 20)
        Me.txtWebSitePassword.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(215, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Web Site Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWebServicePassword
        '
        Me.txtWebServicePassword.AlwaysReadOnly = False
        Me.txtWebServicePassword.Location = New System.Drawing.Point(320, 58)
        Me.txtWebServicePassword.Name = "txtWebServicePassword"
        Me.txtWebServicePassword.Size = New System.Drawing.Size(84, 20)
        Me.txtWebServicePassword.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(215, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Web Svc Password:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWebServiceUserName
        '
        Me.txtWebServiceUserName.AlwaysReadOnly = False
        Me.txtWebServiceUserName.Location = New System.Drawing.Point(121, 58)
        Me.txtWebServiceUserName.Name = "txtWebServiceUserName"
        Me.txtWebServiceUserName.Size = New System.Drawing.Size(84, 20)
        Me.txtWebServiceUserName.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Web Svc User Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWebServiceAccessKey
        '
        Me.txtWebServiceAccessKey.AlwaysReadOnly = False
        Me.txtWebServiceAccessKey.Location = New System.Drawing.Point(121, 82)
        Me.txtWebServiceAccessKey.Name = "txtWebServiceAccessKey"
        Me.txtWebServiceAccessKey.Size = New System.Drawing.Size(84, 20)
        Me.txtWebServiceAccessKey.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Web Svc Access Key:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Accounts"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(348, 334)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 15
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSave
        '
        Me.lnkSave.Location = New System.Drawing.Point(299, 334)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(56, 16)
        Me.lnkSave.TabIndex = 16
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmContactAgent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 357)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtWebServiceAccessKey)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWebServicePassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtWebServiceUserName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWebSitePassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fraContactAgents)
        Me.Controls.Add(Me.lnkAgentCode)
        Me.Controls.Add(Me.txtWebSiteUserName)
        Me.Controls.Add(Me.txtAgentContactName)
        Me.Controls.Add(Me.txtAgentContactCode)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmContactAgent"
        Me.Text = "Carrier Accounts"
        Me.fraContactAgents.ResumeLayout(False)
        Me.panContactAgents.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAgentContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtWebSiteUserName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents fraContactAgents As System.Windows.Forms.GroupBox
    Friend WithEvents panContactAgents As System.Windows.Forms.Panel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwContactAgentAccounts As PRILAVEX.ctlTFListview
    Friend WithEvents txtWebSitePassword As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWebServicePassword As PRILAVEX.ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWebServiceUserName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWebServiceAccessKey As PRILAVEX.ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
End Class
