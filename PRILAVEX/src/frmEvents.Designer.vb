Partial Class frmEvents
    Inherits PRILAVEX.frmTFBase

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

    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents optShowNotes As System.Windows.Forms.RadioButton
    Friend WithEvents optShowAllEvents As System.Windows.Forms.RadioButton
    Friend WithEvents lnkAddCall As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddNote As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.lnkAddNote = New System.Windows.Forms.LinkLabel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.optShowNotes = New System.Windows.Forms.RadioButton
        Me.optShowAllEvents = New System.Windows.Forms.RadioButton
        Me.lnkAddCall = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 27)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(224, 99)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'lnkAddNote
        '
        Me.lnkAddNote.AutoSize = True
        Me.lnkAddNote.Location = New System.Drawing.Point(136, 134)
        Me.lnkAddNote.Name = "lnkAddNote"
        Me.lnkAddNote.Size = New System.Drawing.Size(52, 13)
        Me.lnkAddNote.TabIndex = 1
        Me.lnkAddNote.TabStop = True
        Me.lnkAddNote.Text = "Add Note"
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(200, 134)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 13)
        Me.lnkClose.TabIndex = 2
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        '
        'optShowNotes
        '
        Me.optShowNotes.AutoSize = True
        Me.optShowNotes.Checked = True
        Me.optShowNotes.Location = New System.Drawing.Point(10, 4)
        Me.optShowNotes.Name = "optShowNotes"
        Me.optShowNotes.Size = New System.Drawing.Size(83, 17)
        Me.optShowNotes.TabIndex = 3
        Me.optShowNotes.TabStop = True
        Me.optShowNotes.Text = "Show Notes"
        Me.optShowNotes.UseVisualStyleBackColor = True
        '
        'optShowAllEvents
        '
        Me.optShowAllEvents.AutoSize = True
        Me.optShowAllEvents.Location = New System.Drawing.Point(106, 4)
        Me.optShowAllEvents.Name = "optShowAllEvents"
        Me.optShowAllEvents.Size = New System.Drawing.Size(102, 17)
        Me.optShowAllEvents.TabIndex = 4
        Me.optShowAllEvents.Text = "Show All Events"
        Me.optShowAllEvents.UseVisualStyleBackColor = True
        '
        'lnkAddCall
        '
        Me.lnkAddCall.AutoSize = True
        Me.lnkAddCall.Location = New System.Drawing.Point(78, 134)
        Me.lnkAddCall.Name = "lnkAddCall"
        Me.lnkAddCall.Size = New System.Drawing.Size(45, 13)
        Me.lnkAddCall.TabIndex = 5
        Me.lnkAddCall.TabStop = True
        Me.lnkAddCall.Text = "Log Call"
        '
        'frmEvents
        '
        Me.ClientSize = New System.Drawing.Size(273, 187)
        Me.Controls.Add(Me.lnkAddCall)
        Me.Controls.Add(Me.optShowAllEvents)
        Me.Controls.Add(Me.optShowNotes)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.lnkAddNote)
        Me.Controls.Add(Me.tflvwResults)
        Me.MinimumSize = New System.Drawing.Size(248, 160)
        Me.Name = "frmEvents"
        Me.Text = "Events"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
