<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportConnectionError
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

    Friend WithEvents fraHeader As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmailTo As ctlTFTextBox
    Friend WithEvents txtEmailBody As ctlTFTextBox
    Friend WithEvents lnkSend As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents fraBody As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSend = New System.Windows.Forms.LinkLabel
        Me.txtEmailTo = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraBody = New System.Windows.Forms.GroupBox
        Me.txtEmailBody = New PRILAVEX.ctlTFTextBox
        Me.fraHeader.SuspendLayout()
        Me.fraBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraHeader
        '
        Me.fraHeader.Controls.Add(Me.Label2)
        Me.fraHeader.Controls.Add(Me.lnkCancel)
        Me.fraHeader.Controls.Add(Me.lnkSend)
        Me.fraHeader.Controls.Add(Me.txtEmailTo)
        Me.fraHeader.Controls.Add(Me.Label1)
        Me.fraHeader.Location = New System.Drawing.Point(8, 2)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Size = New System.Drawing.Size(448, 158)
        Me.fraHeader.TabIndex = 0
        Me.fraHeader.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 32)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Please copy and paste the exception into the textbox below and click send."
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(400, 40)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 8
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSend
        '
        Me.lnkSend.Location = New System.Drawing.Point(400, 16)
        Me.lnkSend.Name = "lnkSend"
        Me.lnkSend.Size = New System.Drawing.Size(40, 16)
        Me.lnkSend.TabIndex = 7
        Me.lnkSend.TabStop = True
        Me.lnkSend.Text = "Send"
        Me.lnkSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmailTo
        '
        Me.txtEmailTo.AlwaysReadOnly = False
        Me.txtEmailTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailTo.Location = New System.Drawing.Point(56, 17)
        Me.txtEmailTo.Name = "txtEmailTo"
        Me.txtEmailTo.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailTo.TabIndex = 1
        Me.txtEmailTo.Text = "info@company.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "To:"
        '
        'fraBody
        '
        Me.fraBody.Controls.Add(Me.txtEmailBody)
        Me.fraBody.Location = New System.Drawing.Point(8, 160)
        Me.fraBody.Name = "fraBody"
        Me.fraBody.Size = New System.Drawing.Size(448, 176)
        Me.fraBody.TabIndex = 9
        Me.fraBody.TabStop = False
        '
        'txtEmailBody
        '
        Me.txtEmailBody.AlwaysReadOnly = False
        Me.txtEmailBody.Location = New System.Drawing.Point(8, 17)
        Me.txtEmailBody.Multiline = True
        Me.txtEmailBody.Name = "txtEmailBody"
        Me.txtEmailBody.Size = New System.Drawing.Size(432, 151)
        Me.txtEmailBody.TabIndex = 10
        Me.txtEmailBody.Text = ""
        '
        'frmReportConnectionError
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(464, 342)
        Me.Controls.Add(Me.fraBody)
        Me.Controls.Add(Me.fraHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(472, 376)
        Me.Name = "frmReportConnectionError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Send Error"
        Me.fraHeader.ResumeLayout(False)
        Me.fraBody.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
