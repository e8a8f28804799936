<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlTFBidsNew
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
        Me.tabBids = New System.Windows.Forms.TabControl()
        Me.pagBids = New System.Windows.Forms.TabPage()
        Me.panBidLinks = New System.Windows.Forms.Panel()
        Me.lnkNewResponse = New System.Windows.Forms.LinkLabel()
        Me.lnkSendBid = New System.Windows.Forms.LinkLabel()
        Me.lnkAcceptBid = New System.Windows.Forms.LinkLabel()
        Me.lnkNewRequest = New System.Windows.Forms.LinkLabel()
        Me.lnkEditBid = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteBid = New System.Windows.Forms.LinkLabel()
        Me.tflvwBids = New PRILAVEX.ctlTFListview()
        Me.pagPosts = New System.Windows.Forms.TabPage()
        Me.panPostingLinks = New System.Windows.Forms.Panel()
        Me.lnkNewPosting = New System.Windows.Forms.LinkLabel()
        Me.lnkEditPosting = New System.Windows.Forms.LinkLabel()
        Me.tflvwPosts = New PRILAVEX.ctlTFListview()
        Me.pagPreview = New System.Windows.Forms.TabPage()
        Me.ctlViewer = New PRILAVEX.ctlReportViewerActiveReports()
        Me.lnkSendRejectionNotification = New System.Windows.Forms.LinkLabel()
        Me.tabBids.SuspendLayout()
        Me.pagBids.SuspendLayout()
        Me.panBidLinks.SuspendLayout()
        Me.pagPosts.SuspendLayout()
        Me.panPostingLinks.SuspendLayout()
        Me.pagPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabBids
        '
        Me.tabBids.Controls.Add(Me.pagBids)
        Me.tabBids.Controls.Add(Me.pagPosts)
        Me.tabBids.Controls.Add(Me.pagPreview)
        Me.tabBids.Location = New System.Drawing.Point(4, 3)
        Me.tabBids.Name = "tabBids"
        Me.tabBids.SelectedIndex = 0
        Me.tabBids.Size = New System.Drawing.Size(348, 199)
        Me.tabBids.TabIndex = 0
        '
        'pagBids
        '
        Me.pagBids.Controls.Add(Me.panBidLinks)
        Me.pagBids.Controls.Add(Me.tflvwBids)
        Me.pagBids.Location = New System.Drawing.Point(4, 22)
        Me.pagBids.Name = "pagBids"
        Me.pagBids.Padding = New System.Windows.Forms.Padding(3)
        Me.pagBids.Size = New System.Drawing.Size(340, 173)
        Me.pagBids.TabIndex = 0
        Me.pagBids.Text = "Bids"
        Me.pagBids.UseVisualStyleBackColor = True
        '
        'panBidLinks
        '
        Me.panBidLinks.Controls.Add(Me.lnkSendRejectionNotification)
        Me.panBidLinks.Controls.Add(Me.lnkNewResponse)
        Me.panBidLinks.Controls.Add(Me.lnkSendBid)
        Me.panBidLinks.Controls.Add(Me.lnkAcceptBid)
        Me.panBidLinks.Controls.Add(Me.lnkNewRequest)
        Me.panBidLinks.Controls.Add(Me.lnkEditBid)
        Me.panBidLinks.Controls.Add(Me.lnkDeleteBid)
        Me.panBidLinks.Location = New System.Drawing.Point(228, 3)
        Me.panBidLinks.Name = "panBidLinks"
        Me.panBidLinks.Size = New System.Drawing.Size(105, 164)
        Me.panBidLinks.TabIndex = 1
        '
        'lnkNewResponse
        '
        Me.lnkNewResponse.Location = New System.Drawing.Point(5, 23)
        Me.lnkNewResponse.Name = "lnkNewResponse"
        Me.lnkNewResponse.Size = New System.Drawing.Size(98, 16)
        Me.lnkNewResponse.TabIndex = 1
        Me.lnkNewResponse.TabStop = True
        Me.lnkNewResponse.Text = "New Response"
        Me.lnkNewResponse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSendBid
        '
        Me.lnkSendBid.Location = New System.Drawing.Point(4, 42)
        Me.lnkSendBid.Name = "lnkSendBid"
        Me.lnkSendBid.Size = New System.Drawing.Size(98, 16)
        Me.lnkSendBid.TabIndex = 2
        Me.lnkSendBid.TabStop = True
        Me.lnkSendBid.Text = "Send"
        Me.lnkSendBid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAcceptBid
        '
        Me.lnkAcceptBid.Location = New System.Drawing.Point(4, 61)
        Me.lnkAcceptBid.Name = "lnkAcceptBid"
        Me.lnkAcceptBid.Size = New System.Drawing.Size(98, 16)
        Me.lnkAcceptBid.TabIndex = 3
        Me.lnkAcceptBid.TabStop = True
        Me.lnkAcceptBid.Text = "Accept"
        Me.lnkAcceptBid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkNewRequest
        '
        Me.lnkNewRequest.Location = New System.Drawing.Point(5, 4)
        Me.lnkNewRequest.Name = "lnkNewRequest"
        Me.lnkNewRequest.Size = New System.Drawing.Size(98, 16)
        Me.lnkNewRequest.TabIndex = 0
        Me.lnkNewRequest.TabStop = True
        Me.lnkNewRequest.Text = "Request New"
        Me.lnkNewRequest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditBid
        '
        Me.lnkEditBid.Location = New System.Drawing.Point(5, 80)
        Me.lnkEditBid.Name = "lnkEditBid"
        Me.lnkEditBid.Size = New System.Drawing.Size(98, 16)
        Me.lnkEditBid.TabIndex = 4
        Me.lnkEditBid.TabStop = True
        Me.lnkEditBid.Text = "Edit"
        Me.lnkEditBid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteBid
        '
        Me.lnkDeleteBid.Location = New System.Drawing.Point(5, 99)
        Me.lnkDeleteBid.Name = "lnkDeleteBid"
        Me.lnkDeleteBid.Size = New System.Drawing.Size(98, 16)
        Me.lnkDeleteBid.TabIndex = 5
        Me.lnkDeleteBid.TabStop = True
        Me.lnkDeleteBid.Text = "Delete"
        Me.lnkDeleteBid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwBids
        '
        Me.tflvwBids.CanSort = True
        Me.tflvwBids.CheckedColumnName = Nothing
        Me.tflvwBids.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwBids.FullRowSelect = True
        Me.tflvwBids.HideSelection = False
        Me.tflvwBids.Location = New System.Drawing.Point(6, 7)
        Me.tflvwBids.MultiSelect = False
        Me.tflvwBids.Name = "tflvwBids"
        Me.tflvwBids.Size = New System.Drawing.Size(216, 160)
        Me.tflvwBids.TabIndex = 0
        Me.tflvwBids.TFDefaultColumnWidths = ""
        Me.tflvwBids.UseCompatibleStateImageBehavior = False
        Me.tflvwBids.View = System.Windows.Forms.View.Details
        '
        'pagPosts
        '
        Me.pagPosts.Controls.Add(Me.panPostingLinks)
        Me.pagPosts.Controls.Add(Me.tflvwPosts)
        Me.pagPosts.Location = New System.Drawing.Point(4, 22)
        Me.pagPosts.Name = "pagPosts"
        Me.pagPosts.Padding = New System.Windows.Forms.Padding(3)
        Me.pagPosts.Size = New System.Drawing.Size(340, 132)
        Me.pagPosts.TabIndex = 1
        Me.pagPosts.Text = "Postings"
        Me.pagPosts.UseVisualStyleBackColor = True
        '
        'panPostingLinks
        '
        Me.panPostingLinks.Controls.Add(Me.lnkNewPosting)
        Me.panPostingLinks.Controls.Add(Me.lnkEditPosting)
        Me.panPostingLinks.Location = New System.Drawing.Point(228, 4)
        Me.panPostingLinks.Name = "panPostingLinks"
        Me.panPostingLinks.Size = New System.Drawing.Size(90, 92)
        Me.panPostingLinks.TabIndex = 1
        '
        'lnkNewPosting
        '
        Me.lnkNewPosting.Location = New System.Drawing.Point(5, 4)
        Me.lnkNewPosting.Name = "lnkNewPosting"
        Me.lnkNewPosting.Size = New System.Drawing.Size(82, 16)
        Me.lnkNewPosting.TabIndex = 0
        Me.lnkNewPosting.TabStop = True
        Me.lnkNewPosting.Text = "New Posting"
        Me.lnkNewPosting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditPosting
        '
        Me.lnkEditPosting.Location = New System.Drawing.Point(5, 23)
        Me.lnkEditPosting.Name = "lnkEditPosting"
        Me.lnkEditPosting.Size = New System.Drawing.Size(82, 16)
        Me.lnkEditPosting.TabIndex = 1
        Me.lnkEditPosting.TabStop = True
        Me.lnkEditPosting.Text = "View/Edit"
        Me.lnkEditPosting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwPosts
        '
        Me.tflvwPosts.CanSort = True
        Me.tflvwPosts.CheckedColumnName = Nothing
        Me.tflvwPosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPosts.FullRowSelect = True
        Me.tflvwPosts.HideSelection = False
        Me.tflvwPosts.Location = New System.Drawing.Point(7, 6)
        Me.tflvwPosts.MultiSelect = False
        Me.tflvwPosts.Name = "tflvwPosts"
        Me.tflvwPosts.Size = New System.Drawing.Size(215, 120)
        Me.tflvwPosts.TabIndex = 0
        Me.tflvwPosts.TFDefaultColumnWidths = ""
        Me.tflvwPosts.UseCompatibleStateImageBehavior = False
        Me.tflvwPosts.View = System.Windows.Forms.View.Details
        '
        'pagPreview
        '
        Me.pagPreview.Controls.Add(Me.ctlViewer)
        Me.pagPreview.Location = New System.Drawing.Point(4, 22)
        Me.pagPreview.Name = "pagPreview"
        Me.pagPreview.Size = New System.Drawing.Size(340, 132)
        Me.pagPreview.TabIndex = 2
        Me.pagPreview.Text = "Preview Bid Request"
        Me.pagPreview.UseVisualStyleBackColor = True
        '
        'ctlViewer
        '
        Me.ctlViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ctlViewer.DefaultEmailTo = Nothing
        Me.ctlViewer.DefaultExportFileName = Nothing
        Me.ctlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlViewer.ExportEnabled = False
        Me.ctlViewer.Location = New System.Drawing.Point(0, 0)
        Me.ctlViewer.Name = "ctlViewer"
        Me.ctlViewer.ParentForm = Nothing
        Me.ctlViewer.PrintPreview = True
        Me.ctlViewer.ReportKey = Nothing
        Me.ctlViewer.ReportTitle = Nothing
        Me.ctlViewer.Size = New System.Drawing.Size(340, 132)
        Me.ctlViewer.TabIndex = 0
        '
        'lnkSendRejectionNotification
        '
        Me.lnkSendRejectionNotification.Location = New System.Drawing.Point(5, 118)
        Me.lnkSendRejectionNotification.Name = "lnkSendRejectionNotification"
        Me.lnkSendRejectionNotification.Size = New System.Drawing.Size(98, 33)
        Me.lnkSendRejectionNotification.TabIndex = 6
        Me.lnkSendRejectionNotification.TabStop = True
        Me.lnkSendRejectionNotification.Text = "Send Rejection Notification"
        Me.lnkSendRejectionNotification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlTFBidsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabBids)
        Me.Name = "ctlTFBidsNew"
        Me.Size = New System.Drawing.Size(359, 205)
        Me.tabBids.ResumeLayout(False)
        Me.pagBids.ResumeLayout(False)
        Me.panBidLinks.ResumeLayout(False)
        Me.pagPosts.ResumeLayout(False)
        Me.panPostingLinks.ResumeLayout(False)
        Me.pagPreview.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabBids As System.Windows.Forms.TabControl
    Friend WithEvents pagBids As System.Windows.Forms.TabPage
    Friend WithEvents tflvwBids As PRILAVEX.ctlTFListview
    Friend WithEvents pagPosts As System.Windows.Forms.TabPage
    Friend WithEvents tflvwPosts As PRILAVEX.ctlTFListview
    Friend WithEvents panPostingLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkNewPosting As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditPosting As System.Windows.Forms.LinkLabel
    Friend WithEvents panBidLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkAcceptBid As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNewRequest As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditBid As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteBid As System.Windows.Forms.LinkLabel
    Friend WithEvents pagPreview As System.Windows.Forms.TabPage
    Friend WithEvents lnkSendBid As System.Windows.Forms.LinkLabel
    Friend WithEvents ctlViewer As PRILAVEX.ctlReportViewerActiveReports
    Friend WithEvents lnkNewResponse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSendRejectionNotification As System.Windows.Forms.LinkLabel

End Class
