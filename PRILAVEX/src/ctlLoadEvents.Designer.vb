<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLoadEvents
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.fraEvents = New System.Windows.Forms.GroupBox()
        Me.optShowAllEvents = New System.Windows.Forms.RadioButton()
        Me.optShowTracking = New System.Windows.Forms.RadioButton()
        Me.optShowNotes = New System.Windows.Forms.RadioButton()
        Me.panLinks = New System.Windows.Forms.Panel()
        Me.lnkAddTracking = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteNote = New System.Windows.Forms.LinkLabel()
        Me.lnkAddNote = New System.Windows.Forms.LinkLabel()
        Me.tflvwEvents = New PRILAVEX.ctlTFListview()
        Me.optShowNotifications = New System.Windows.Forms.RadioButton()
        Me.fraEvents.SuspendLayout()
        Me.panLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraEvents
        '
        Me.fraEvents.Controls.Add(Me.optShowNotifications)
        Me.fraEvents.Controls.Add(Me.optShowAllEvents)
        Me.fraEvents.Controls.Add(Me.optShowTracking)
        Me.fraEvents.Controls.Add(Me.optShowNotes)
        Me.fraEvents.Controls.Add(Me.panLinks)
        Me.fraEvents.Controls.Add(Me.tflvwEvents)
        Me.fraEvents.Location = New System.Drawing.Point(3, 3)
        Me.fraEvents.Name = "fraEvents"
        Me.fraEvents.Size = New System.Drawing.Size(438, 147)
        Me.fraEvents.TabIndex = 0
        Me.fraEvents.TabStop = False
        Me.fraEvents.Text = "Notes / Events"
        '
        'optShowAllEvents
        '
        Me.optShowAllEvents.AutoSize = True
        Me.optShowAllEvents.Location = New System.Drawing.Point(307, 19)
        Me.optShowAllEvents.Name = "optShowAllEvents"
        Me.optShowAllEvents.Size = New System.Drawing.Size(102, 17)
        Me.optShowAllEvents.TabIndex = 3
        Me.optShowAllEvents.Text = "Show All Events"
        Me.optShowAllEvents.UseVisualStyleBackColor = True
        '
        'optShowTracking
        '
        Me.optShowTracking.AutoSize = True
        Me.optShowTracking.Location = New System.Drawing.Point(93, 19)
        Me.optShowTracking.Name = "optShowTracking"
        Me.optShowTracking.Size = New System.Drawing.Size(97, 17)
        Me.optShowTracking.TabIndex = 1
        Me.optShowTracking.Text = "Show Tracking"
        Me.optShowTracking.UseVisualStyleBackColor = True
        '
        'optShowNotes
        '
        Me.optShowNotes.AutoSize = True
        Me.optShowNotes.Checked = True
        Me.optShowNotes.Location = New System.Drawing.Point(8, 19)
        Me.optShowNotes.Name = "optShowNotes"
        Me.optShowNotes.Size = New System.Drawing.Size(83, 17)
        Me.optShowNotes.TabIndex = 0
        Me.optShowNotes.TabStop = True
        Me.optShowNotes.Text = "Show Notes"
        Me.optShowNotes.UseVisualStyleBackColor = True
        '
        'panLinks
        '
        Me.panLinks.Controls.Add(Me.lnkAddTracking)
        Me.panLinks.Controls.Add(Me.lnkDeleteNote)
        Me.panLinks.Controls.Add(Me.lnkAddNote)
        Me.panLinks.Location = New System.Drawing.Point(357, 42)
        Me.panLinks.Name = "panLinks"
        Me.panLinks.Size = New System.Drawing.Size(73, 64)
        Me.panLinks.TabIndex = 5
        '
        'lnkAddTracking
        '
        Me.lnkAddTracking.Location = New System.Drawing.Point(1, 21)
        Me.lnkAddTracking.Name = "lnkAddTracking"
        Me.lnkAddTracking.Size = New System.Drawing.Size(72, 17)
        Me.lnkAddTracking.TabIndex = 1
        Me.lnkAddTracking.TabStop = True
        Me.lnkAddTracking.Text = "Add Tracking"
        Me.lnkAddTracking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteNote
        '
        Me.lnkDeleteNote.Location = New System.Drawing.Point(1, 44)
        Me.lnkDeleteNote.Name = "lnkDeleteNote"
        Me.lnkDeleteNote.Size = New System.Drawing.Size(72, 15)
        Me.lnkDeleteNote.TabIndex = 2
        Me.lnkDeleteNote.TabStop = True
        Me.lnkDeleteNote.Text = "Delete"
        Me.lnkDeleteNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddNote
        '
        Me.lnkAddNote.Location = New System.Drawing.Point(1, 0)
        Me.lnkAddNote.Name = "lnkAddNote"
        Me.lnkAddNote.Size = New System.Drawing.Size(72, 15)
        Me.lnkAddNote.TabIndex = 0
        Me.lnkAddNote.TabStop = True
        Me.lnkAddNote.Text = "Add Note"
        Me.lnkAddNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwEvents
        '
        Me.tflvwEvents.CanSort = True
        Me.tflvwEvents.CheckedColumnName = Nothing
        Me.tflvwEvents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEvents.FullRowSelect = True
        Me.tflvwEvents.HideSelection = False
        Me.tflvwEvents.Location = New System.Drawing.Point(8, 42)
        Me.tflvwEvents.MultiSelect = False
        Me.tflvwEvents.Name = "tflvwEvents"
        Me.tflvwEvents.Size = New System.Drawing.Size(343, 86)
        Me.tflvwEvents.TabIndex = 4
        Me.tflvwEvents.TFDefaultColumnWidths = ""
        Me.tflvwEvents.UseCompatibleStateImageBehavior = False
        Me.tflvwEvents.View = System.Windows.Forms.View.Details
        '
        'optShowNotifications
        '
        Me.optShowNotifications.AutoSize = True
        Me.optShowNotifications.Location = New System.Drawing.Point(192, 19)
        Me.optShowNotifications.Name = "optShowNotifications"
        Me.optShowNotifications.Size = New System.Drawing.Size(113, 17)
        Me.optShowNotifications.TabIndex = 2
        Me.optShowNotifications.Text = "Show Notifications"
        Me.optShowNotifications.UseVisualStyleBackColor = True
        '
        'ctlLoadEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fraEvents)
        Me.Name = "ctlLoadEvents"
        Me.Size = New System.Drawing.Size(447, 142)
        Me.fraEvents.ResumeLayout(False)
        Me.fraEvents.PerformLayout()
        Me.panLinks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraEvents As GroupBox
    Friend WithEvents panLinks As Panel
    Friend WithEvents lnkAddTracking As LinkLabel
    Friend WithEvents lnkDeleteNote As LinkLabel
    Friend WithEvents lnkAddNote As LinkLabel
    Friend WithEvents tflvwEvents As ctlTFListview
    Friend WithEvents optShowAllEvents As RadioButton
    Friend WithEvents optShowTracking As RadioButton
    Friend WithEvents optShowNotes As RadioButton
    Friend WithEvents optShowNotifications As RadioButton
End Class
