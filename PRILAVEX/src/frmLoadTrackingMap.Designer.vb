Partial Class frmLoadTrackingMap
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents picMap As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picMap = New System.Windows.Forms.PictureBox()
        Me.lnkPanNorth = New System.Windows.Forms.LinkLabel()
        Me.lnkPanSouth = New System.Windows.Forms.LinkLabel()
        Me.lnkPanEast = New System.Windows.Forms.LinkLabel()
        Me.lnkPanWest = New System.Windows.Forms.LinkLabel()
        Me.lnkZoomIn = New System.Windows.Forms.LinkLabel()
        Me.lnkZoomOut = New System.Windows.Forms.LinkLabel()
        Me.lnkPanSouthWest = New System.Windows.Forms.LinkLabel()
        Me.lnkPanSouthEast = New System.Windows.Forms.LinkLabel()
        Me.lnkPanNorthEast = New System.Windows.Forms.LinkLabel()
        Me.lnkPanNorthWest = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'picMap
        '
        Me.picMap.Location = New System.Drawing.Point(16, 16)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(688, 336)
        Me.picMap.TabIndex = 1
        Me.picMap.TabStop = False
        '
        'lnkPanNorth
        '
        Me.lnkPanNorth.Location = New System.Drawing.Point(340, 0)
        Me.lnkPanNorth.Name = "lnkPanNorth"
        Me.lnkPanNorth.Size = New System.Drawing.Size(12, 12)
        Me.lnkPanNorth.TabIndex = 3
        Me.lnkPanNorth.TabStop = True
        Me.lnkPanNorth.Text = "N"
        Me.lnkPanNorth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPanSouth
        '
        Me.lnkPanSouth.Location = New System.Drawing.Point(340, 352)
        Me.lnkPanSouth.Name = "lnkPanSouth"
        Me.lnkPanSouth.Size = New System.Drawing.Size(12, 12)
        Me.lnkPanSouth.TabIndex = 4
        Me.lnkPanSouth.TabStop = True
        Me.lnkPanSouth.Text = "S"
        Me.lnkPanSouth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPanEast
        '
        Me.lnkPanEast.Location = New System.Drawing.Point(704, 176)
        Me.lnkPanEast.Name = "lnkPanEast"
        Me.lnkPanEast.Size = New System.Drawing.Size(12, 12)
        Me.lnkPanEast.TabIndex = 5
        Me.lnkPanEast.TabStop = True
        Me.lnkPanEast.Text = "E"
        Me.lnkPanEast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPanWest
        '
        Me.lnkPanWest.Location = New System.Drawing.Point(0, 180)
        Me.lnkPanWest.Name = "lnkPanWest"
        Me.lnkPanWest.Size = New System.Drawing.Size(12, 12)
        Me.lnkPanWest.TabIndex = 6
        Me.lnkPanWest.TabStop = True
        Me.lnkPanWest.Text = "W"
        Me.lnkPanWest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkZoomIn
        '
        Me.lnkZoomIn.Location = New System.Drawing.Point(136, 352)
        Me.lnkZoomIn.Name = "lnkZoomIn"
        Me.lnkZoomIn.Size = New System.Drawing.Size(72, 12)
        Me.lnkZoomIn.TabIndex = 9
        Me.lnkZoomIn.TabStop = True
        Me.lnkZoomIn.Text = "Zoom In"
        Me.lnkZoomIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkZoomOut
        '
        Me.lnkZoomOut.Location = New System.Drawing.Point(512, 352)
        Me.lnkZoomOut.Name = "lnkZoomOut"
        Me.lnkZoomOut.Size = New System.Drawing.Size(56, 12)
        Me.lnkZoomOut.TabIndex = 10
        Me.lnkZoomOut.TabStop = True
        Me.lnkZoomOut.Text = "Zoom Out"
        Me.lnkZoomOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPanSouthWest
        '
        Me.lnkPanSouthWest.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPanSouthWest.Location = New System.Drawing.Point(0, 352)
        Me.lnkPanSouthWest.Name = "lnkPanSouthWest"
        Me.lnkPanSouthWest.Size = New System.Drawing.Size(16, 16)
        Me.lnkPanSouthWest.TabIndex = 11
        Me.lnkPanSouthWest.TabStop = True
        Me.lnkPanSouthWest.Text = "SW"
        '
        'lnkPanSouthEast
        '
        Me.lnkPanSouthEast.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPanSouthEast.Location = New System.Drawing.Point(704, 352)
        Me.lnkPanSouthEast.Name = "lnkPanSouthEast"
        Me.lnkPanSouthEast.Size = New System.Drawing.Size(16, 16)
        Me.lnkPanSouthEast.TabIndex = 12
        Me.lnkPanSouthEast.TabStop = True
        Me.lnkPanSouthEast.Text = "SE"
        '
        'lnkPanNorthEast
        '
        Me.lnkPanNorthEast.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPanNorthEast.Location = New System.Drawing.Point(704, 0)
        Me.lnkPanNorthEast.Name = "lnkPanNorthEast"
        Me.lnkPanNorthEast.Size = New System.Drawing.Size(16, 16)
        Me.lnkPanNorthEast.TabIndex = 13
        Me.lnkPanNorthEast.TabStop = True
        Me.lnkPanNorthEast.Text = "NE"
        '
        'lnkPanNorthWest
        '
        Me.lnkPanNorthWest.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPanNorthWest.Location = New System.Drawing.Point(0, 0)
        Me.lnkPanNorthWest.Name = "lnkPanNorthWest"
        Me.lnkPanNorthWest.Size = New System.Drawing.Size(24, 16)
        Me.lnkPanNorthWest.TabIndex = 14
        Me.lnkPanNorthWest.TabStop = True
        Me.lnkPanNorthWest.Text = "NW"
        '
        'frmLoadTrackingMap
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(722, 368)
        Me.Controls.Add(Me.lnkPanNorthWest)
        Me.Controls.Add(Me.lnkPanNorthEast)
        Me.Controls.Add(Me.lnkPanSouthEast)
        Me.Controls.Add(Me.lnkPanSouthWest)
        Me.Controls.Add(Me.lnkZoomOut)
        Me.Controls.Add(Me.lnkZoomIn)
        Me.Controls.Add(Me.picMap)
        Me.Controls.Add(Me.lnkPanSouth)
        Me.Controls.Add(Me.lnkPanWest)
        Me.Controls.Add(Me.lnkPanEast)
        Me.Controls.Add(Me.lnkPanNorth)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadTrackingMap"
        Me.Text = "Tracking Map"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkPanNorth As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanSouth As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanEast As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanWest As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkZoomIn As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkZoomOut As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanSouthWest As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanSouthEast As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanNorthEast As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPanNorthWest As System.Windows.Forms.LinkLabel
End Class
