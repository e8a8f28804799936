<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostings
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
        Me.tflvwPosts = New PRILAVEX.ctlTFListview()
        Me.chkShowOnlyMyPostings = New System.Windows.Forms.CheckBox()
        Me.lnkRefresh = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'tflvwPosts
        '
        Me.tflvwPosts.CanSort = True
        Me.tflvwPosts.CheckedColumnName = Nothing
        Me.tflvwPosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPosts.FullRowSelect = True
        Me.tflvwPosts.HideSelection = False
        Me.tflvwPosts.Location = New System.Drawing.Point(3, 29)
        Me.tflvwPosts.MultiSelect = False
        Me.tflvwPosts.Name = "tflvwPosts"
        Me.tflvwPosts.Size = New System.Drawing.Size(540, 301)
        Me.tflvwPosts.TabIndex = 2
        Me.tflvwPosts.TFDefaultColumnWidths = ""
        Me.tflvwPosts.UseCompatibleStateImageBehavior = False
        Me.tflvwPosts.View = System.Windows.Forms.View.Details
        '
        'chkShowOnlyMyPostings
        '
        Me.chkShowOnlyMyPostings.AutoSize = True
        Me.chkShowOnlyMyPostings.Location = New System.Drawing.Point(3, 6)
        Me.chkShowOnlyMyPostings.Name = "chkShowOnlyMyPostings"
        Me.chkShowOnlyMyPostings.Size = New System.Drawing.Size(137, 17)
        Me.chkShowOnlyMyPostings.TabIndex = 0
        Me.chkShowOnlyMyPostings.Text = "Show Only My Postings"
        Me.chkShowOnlyMyPostings.UseVisualStyleBackColor = True
        '
        'lnkRefresh
        '
        Me.lnkRefresh.AutoSize = True
        Me.lnkRefresh.Location = New System.Drawing.Point(503, 7)
        Me.lnkRefresh.Name = "lnkRefresh"
        Me.lnkRefresh.Size = New System.Drawing.Size(44, 13)
        Me.lnkRefresh.TabIndex = 1
        Me.lnkRefresh.TabStop = True
        Me.lnkRefresh.Text = "Refresh"
        Me.lnkRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPostings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 332)
        Me.Controls.Add(Me.lnkRefresh)
        Me.Controls.Add(Me.chkShowOnlyMyPostings)
        Me.Controls.Add(Me.tflvwPosts)
        Me.Name = "frmPostings"
        Me.Text = "Current Postings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tflvwPosts As PRILAVEX.ctlTFListview
    Friend WithEvents chkShowOnlyMyPostings As System.Windows.Forms.CheckBox
    Friend WithEvents lnkRefresh As System.Windows.Forms.LinkLabel
End Class
