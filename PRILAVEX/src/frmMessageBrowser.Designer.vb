Partial Class frmMessageBrowser
	Inherits frmTFBase

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		pfrmMDIMain.mtmrCheckMessages.Start()
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessageBrowser))
		Me.tflvwMessages = New PRILAVEX.ctlTFListview
		Me.tvwMain = New System.Windows.Forms.TreeView
		Me.fraViewIn = New System.Windows.Forms.GroupBox
		Me.optViewInSubscriber = New System.Windows.Forms.RadioButton
		Me.optViewInCompany = New System.Windows.Forms.RadioButton
		Me.lblResults = New System.Windows.Forms.Label
		Me.imgListMain = New System.Windows.Forms.ImageList(Me.components)
		Me.panMain = New System.Windows.Forms.Panel
		Me.lnkDeclineRequest = New System.Windows.Forms.LinkLabel
		Me.lnkAcceptRequest = New System.Windows.Forms.LinkLabel
		Me.lnkViewMessage = New System.Windows.Forms.LinkLabel
		Me.fraViewIn.SuspendLayout()
		Me.panMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'tflvwMessages
		'
		Me.tflvwMessages.CanSort = True
		Me.tflvwMessages.CheckedColumnName = Nothing
		Me.tflvwMessages.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwMessages.FullRowSelect = True
		Me.tflvwMessages.HideSelection = False
		Me.tflvwMessages.Location = New System.Drawing.Point(184, 8)
		Me.tflvwMessages.MultiSelect = False
		Me.tflvwMessages.Name = "tflvwMessages"
		Me.tflvwMessages.Size = New System.Drawing.Size(392, 296)
		Me.tflvwMessages.TabIndex = 93
		Me.tflvwMessages.TFDefaultColumnWidths = ""
		Me.tflvwMessages.UseCompatibleStateImageBehavior = False
		Me.tflvwMessages.View = System.Windows.Forms.View.Details
		'
		'tvwMain
		'
		Me.tvwMain.Location = New System.Drawing.Point(8, 8)
		Me.tvwMain.Name = "tvwMain"
		Me.tvwMain.Size = New System.Drawing.Size(168, 248)
		Me.tvwMain.TabIndex = 94
		'
		'fraViewIn
		'
		Me.fraViewIn.Controls.Add(Me.optViewInSubscriber)
		Me.fraViewIn.Controls.Add(Me.optViewInCompany)
		Me.fraViewIn.Location = New System.Drawing.Point(8, 264)
		Me.fraViewIn.Name = "fraViewIn"
		Me.fraViewIn.Size = New System.Drawing.Size(168, 56)
		Me.fraViewIn.TabIndex = 95
		Me.fraViewIn.TabStop = False
		Me.fraViewIn.Text = "View Messages For"
		'
		'optViewInSubscriber
		'
		Me.optViewInSubscriber.Location = New System.Drawing.Point(16, 33)
		Me.optViewInSubscriber.Name = "optViewInSubscriber"
		Me.optViewInSubscriber.Size = New System.Drawing.Size(120, 20)
		Me.optViewInSubscriber.TabIndex = 28
		Me.optViewInSubscriber.Text = "Just My Subscriber"
		'
		'optViewInCompany
		'
		Me.optViewInCompany.Checked = True
		Me.optViewInCompany.Location = New System.Drawing.Point(16, 16)
		Me.optViewInCompany.Name = "optViewInCompany"
		Me.optViewInCompany.Size = New System.Drawing.Size(104, 18)
		Me.optViewInCompany.TabIndex = 27
		Me.optViewInCompany.TabStop = True
		Me.optViewInCompany.Text = "Entire Company"
		'
		'lblResults
		'
		Me.lblResults.AutoSize = True
		Me.lblResults.Location = New System.Drawing.Point(192, 304)
		Me.lblResults.Name = "lblResults"
		Me.lblResults.Size = New System.Drawing.Size(114, 13)
		Me.lblResults.TabIndex = 98
		Me.lblResults.Text = "0 Messages, 0 Unread"
		'
		'imgListMain
		'
		Me.imgListMain.ImageStream = CType(resources.GetObject("imgListMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgListMain.TransparentColor = System.Drawing.Color.Transparent
		Me.imgListMain.Images.SetKeyName(0, "NewMessage")
		Me.imgListMain.Images.SetKeyName(1, "ReadMessage")
		Me.imgListMain.Images.SetKeyName(2, "SentMessage")
		'
		'panMain
		'
		Me.panMain.Controls.Add(Me.lnkDeclineRequest)
		Me.panMain.Controls.Add(Me.lnkAcceptRequest)
		Me.panMain.Controls.Add(Me.lnkViewMessage)
		Me.panMain.Location = New System.Drawing.Point(584, 8)
		Me.panMain.Name = "panMain"
		Me.panMain.Size = New System.Drawing.Size(104, 96)
		Me.panMain.TabIndex = 100
		'
		'lnkDeclineRequest
		'
		Me.lnkDeclineRequest.Location = New System.Drawing.Point(8, 56)
		Me.lnkDeclineRequest.Name = "lnkDeclineRequest"
		Me.lnkDeclineRequest.Size = New System.Drawing.Size(88, 16)
		Me.lnkDeclineRequest.TabIndex = 102
		Me.lnkDeclineRequest.TabStop = True
		Me.lnkDeclineRequest.Text = "Decline Request"
		Me.lnkDeclineRequest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAcceptRequest
		'
		Me.lnkAcceptRequest.Location = New System.Drawing.Point(8, 32)
		Me.lnkAcceptRequest.Name = "lnkAcceptRequest"
		Me.lnkAcceptRequest.Size = New System.Drawing.Size(88, 16)
		Me.lnkAcceptRequest.TabIndex = 101
		Me.lnkAcceptRequest.TabStop = True
		Me.lnkAcceptRequest.Text = "Accept Request"
		Me.lnkAcceptRequest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkViewMessage
		'
		Me.lnkViewMessage.Location = New System.Drawing.Point(8, 8)
		Me.lnkViewMessage.Name = "lnkViewMessage"
		Me.lnkViewMessage.Size = New System.Drawing.Size(88, 16)
		Me.lnkViewMessage.TabIndex = 100
		Me.lnkViewMessage.TabStop = True
		Me.lnkViewMessage.Text = "View Msg"
		Me.lnkViewMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmMessageBrowser
		'
		Me.ClientSize = New System.Drawing.Size(696, 326)
		Me.Controls.Add(Me.panMain)
		Me.Controls.Add(Me.lblResults)
		Me.Controls.Add(Me.fraViewIn)
		Me.Controls.Add(Me.tvwMain)
		Me.Controls.Add(Me.tflvwMessages)
		Me.MinimumSize = New System.Drawing.Size(664, 360)
		Me.Name = "frmMessageBrowser"
		Me.Text = "Browse Messages"
		Me.fraViewIn.ResumeLayout(False)
		Me.panMain.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents tflvwMessages As PRILAVEX.ctlTFListview
	Friend WithEvents tvwMain As System.Windows.Forms.TreeView
	Friend WithEvents fraViewIn As System.Windows.Forms.GroupBox
	Friend WithEvents optViewInSubscriber As System.Windows.Forms.RadioButton
	Friend WithEvents optViewInCompany As System.Windows.Forms.RadioButton
	Friend WithEvents lblResults As System.Windows.Forms.Label
	Friend WithEvents imgListMain As System.Windows.Forms.ImageList
	Friend WithEvents panMain As System.Windows.Forms.Panel
	Friend WithEvents lnkViewMessage As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAcceptRequest As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkDeclineRequest As System.Windows.Forms.LinkLabel
#End Region
End Class
