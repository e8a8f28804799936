<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemMessage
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

    Friend WithEvents grpSystemMessage As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtSubject As PRILAVEX.ctlTFTextBox
    Public WithEvents txtAuthor As PRILAVEX.ctlTFTextBox
    Public WithEvents txtMessageDate As PRILAVEX.ctlTFTextBox
    Public WithEvents txtMessage As ctlTFTextBox
    Friend WithEvents lnkTest As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpSystemMessage = New System.Windows.Forms.GroupBox
        Me.lnkTest = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMessage = New PRILAVEX.ctlTFTextBox
        Me.txtMessageDate = New PRILAVEX.ctlTFTextBox
        Me.txtAuthor = New PRILAVEX.ctlTFTextBox
        Me.txtSubject = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpSystemMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSystemMessage
        '
        Me.grpSystemMessage.Controls.Add(Me.lnkTest)
        Me.grpSystemMessage.Controls.Add(Me.Label4)
        Me.grpSystemMessage.Controls.Add(Me.txtMessage)
        Me.grpSystemMessage.Controls.Add(Me.txtMessageDate)
        Me.grpSystemMessage.Controls.Add(Me.txtAuthor)
        Me.grpSystemMessage.Controls.Add(Me.txtSubject)
        Me.grpSystemMessage.Controls.Add(Me.Label3)
        Me.grpSystemMessage.Controls.Add(Me.Label2)
        Me.grpSystemMessage.Controls.Add(Me.Label1)
        Me.grpSystemMessage.Location = New System.Drawing.Point(8, 8)
        Me.grpSystemMessage.Name = "grpSystemMessage"
        Me.grpSystemMessage.Size = New System.Drawing.Size(472, 320)
        Me.grpSystemMessage.TabIndex = 0
        Me.grpSystemMessage.TabStop = False
        '
        'lnkTest
        '
        Me.lnkTest.Location = New System.Drawing.Point(8, 168)
        Me.lnkTest.Name = "lnkTest"
        Me.lnkTest.Size = New System.Drawing.Size(40, 23)
        Me.lnkTest.TabIndex = 9
        Me.lnkTest.TabStop = True
        Me.lnkTest.Text = "Notify"
        Me.lnkTest.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Message:"
        '
        'txtMessage
        '
        Me.txtMessage.AlwaysReadOnly = True
        Me.txtMessage.AutoSize = False
        Me.txtMessage.Location = New System.Drawing.Point(64, 72)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(400, 240)
        Me.txtMessage.TabIndex = 7
        Me.txtMessage.Text = ""
        '
        'txtMessageDate
        '
        Me.txtMessageDate.AlwaysReadOnly = True
        Me.txtMessageDate.AutoSize = False
        Me.txtMessageDate.Location = New System.Drawing.Point(344, 40)
        Me.txtMessageDate.Name = "txtMessageDate"
        Me.txtMessageDate.ReadOnly = True
        Me.txtMessageDate.Size = New System.Drawing.Size(120, 19)
        Me.txtMessageDate.TabIndex = 6
        Me.txtMessageDate.Text = ""
        '
        'txtAuthor
        '
        Me.txtAuthor.AlwaysReadOnly = True
        Me.txtAuthor.AutoSize = False
        Me.txtAuthor.Location = New System.Drawing.Point(64, 40)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.ReadOnly = True
        Me.txtAuthor.Size = New System.Drawing.Size(168, 19)
        Me.txtAuthor.TabIndex = 5
        Me.txtAuthor.Text = ""
        '
        'txtSubject
        '
        Me.txtSubject.AlwaysReadOnly = True
        Me.txtSubject.AutoSize = False
        Me.txtSubject.Location = New System.Drawing.Point(64, 16)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.ReadOnly = True
        Me.txtSubject.Size = New System.Drawing.Size(400, 19)
        Me.txtSubject.TabIndex = 4
        Me.txtSubject.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Subject:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Author:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(264, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Headline Date:"
        '
        'frmSystemMessage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 334)
        Me.Controls.Add(Me.grpSystemMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmSystemMessage"
        Me.Text = "System Message"
        Me.grpSystemMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
