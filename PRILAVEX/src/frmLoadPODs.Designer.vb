<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadPODs
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagPickupTimes = New System.Windows.Forms.TabPage()
        Me.panPickupTimes = New System.Windows.Forms.Panel()
        Me.tftimPickupTime = New PRILAVEX.ctlTFTime()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdatPickupDate = New PRILAVEX.ctlTFDate()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPickupTimeNotes = New PRILAVEX.ctlTFTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPickupTimeName = New PRILAVEX.ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tflvwPickups = New PRILAVEX.ctlTFListview()
        Me.pagPODs = New System.Windows.Forms.TabPage()
        Me.panPODs = New System.Windows.Forms.Panel()
        Me.chkDeliveredOnTime = New System.Windows.Forms.CheckBox()
        Me.optPieces = New System.Windows.Forms.RadioButton()
        Me.optPallets = New System.Windows.Forms.RadioButton()
        Me.tfdecPODPalletsSTC = New PRILAVEX.ctlTFDecimal()
        Me.lblPODPalletsSTC = New System.Windows.Forms.Label()
        Me.tfdecPODPieces = New PRILAVEX.ctlTFDecimal()
        Me.tfdecPODPallets = New PRILAVEX.ctlTFDecimal()
        Me.tftimPODTime = New PRILAVEX.ctlTFTime()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfdatPODDate = New PRILAVEX.ctlTFDate()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPODNotes = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPODName = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tflvwPODs = New PRILAVEX.ctlTFListview()
        Me.lnkCancelUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkPickupNow = New System.Windows.Forms.LinkLabel()
        Me.lnkPODNow = New System.Windows.Forms.LinkLabel()
        Me.tabMain.SuspendLayout()
        Me.pagPickupTimes.SuspendLayout()
        Me.panPickupTimes.SuspendLayout()
        Me.pagPODs.SuspendLayout()
        Me.panPODs.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(369, 259)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(327, 259)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(48, 16)
        Me.lnkOk.TabIndex = 3
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagPickupTimes)
        Me.tabMain.Controls.Add(Me.pagPODs)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(416, 248)
        Me.tabMain.TabIndex = 0
        '
        'pagPickupTimes
        '
        Me.pagPickupTimes.Controls.Add(Me.panPickupTimes)
        Me.pagPickupTimes.Controls.Add(Me.tflvwPickups)
        Me.pagPickupTimes.Location = New System.Drawing.Point(4, 22)
        Me.pagPickupTimes.Name = "pagPickupTimes"
        Me.pagPickupTimes.Size = New System.Drawing.Size(408, 222)
        Me.pagPickupTimes.TabIndex = 2
        Me.pagPickupTimes.Text = "Pickup Times"
        '
        'panPickupTimes
        '
        Me.panPickupTimes.Controls.Add(Me.lnkPickupNow)
        Me.panPickupTimes.Controls.Add(Me.tftimPickupTime)
        Me.panPickupTimes.Controls.Add(Me.Label6)
        Me.panPickupTimes.Controls.Add(Me.tfdatPickupDate)
        Me.panPickupTimes.Controls.Add(Me.Label8)
        Me.panPickupTimes.Controls.Add(Me.txtPickupTimeNotes)
        Me.panPickupTimes.Controls.Add(Me.Label9)
        Me.panPickupTimes.Controls.Add(Me.txtPickupTimeName)
        Me.panPickupTimes.Controls.Add(Me.Label10)
        Me.panPickupTimes.Location = New System.Drawing.Point(4, 91)
        Me.panPickupTimes.Name = "panPickupTimes"
        Me.panPickupTimes.Size = New System.Drawing.Size(392, 129)
        Me.panPickupTimes.TabIndex = 72
        '
        'tftimPickupTime
        '
        Me.tftimPickupTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimPickupTime.Location = New System.Drawing.Point(39, 24)
        Me.tftimPickupTime.Name = "tftimPickupTime"
        Me.tftimPickupTime.ReadOnly = False
        Me.tftimPickupTime.Size = New System.Drawing.Size(115, 19)
        Me.tftimPickupTime.TabIndex = 4
        Me.tftimPickupTime.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Time:"
        '
        'tfdatPickupDate
        '
        Me.tfdatPickupDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatPickupDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatPickupDate.IntValue = 20030129
        Me.tfdatPickupDate.Location = New System.Drawing.Point(39, 0)
        Me.tfdatPickupDate.Name = "tfdatPickupDate"
        Me.tfdatPickupDate.ReadOnly = False
        Me.tfdatPickupDate.Size = New System.Drawing.Size(88, 19)
        Me.tfdatPickupDate.TabIndex = 1
        Me.tfdatPickupDate.Value = New Date(2003, 1, 29, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(0, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Date:"
        '
        'txtPickupTimeNotes
        '
        Me.txtPickupTimeNotes.AlwaysReadOnly = False
        Me.txtPickupTimeNotes.Location = New System.Drawing.Point(39, 72)
        Me.txtPickupTimeNotes.Multiline = True
        Me.txtPickupTimeNotes.Name = "txtPickupTimeNotes"
        Me.txtPickupTimeNotes.Size = New System.Drawing.Size(354, 55)
        Me.txtPickupTimeNotes.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Notes:"
        '
        'txtPickupTimeName
        '
        Me.txtPickupTimeName.AlwaysReadOnly = False
        Me.txtPickupTimeName.Location = New System.Drawing.Point(39, 48)
        Me.txtPickupTimeName.Name = "txtPickupTimeName"
        Me.txtPickupTimeName.Size = New System.Drawing.Size(354, 19)
        Me.txtPickupTimeName.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(0, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Name:"
        '
        'tflvwPickups
        '
        Me.tflvwPickups.CanSort = True
        Me.tflvwPickups.CheckedColumnName = Nothing
        Me.tflvwPickups.FullRowSelect = True
        Me.tflvwPickups.HideSelection = False
        Me.tflvwPickups.Location = New System.Drawing.Point(4, 8)
        Me.tflvwPickups.MultiSelect = False
        Me.tflvwPickups.Name = "tflvwPickups"
        Me.tflvwPickups.Size = New System.Drawing.Size(394, 80)
        Me.tflvwPickups.TabIndex = 0
        Me.tflvwPickups.TFDefaultColumnWidths = ""
        Me.tflvwPickups.UseCompatibleStateImageBehavior = False
        Me.tflvwPickups.View = System.Windows.Forms.View.Details
        '
        'pagPODs
        '
        Me.pagPODs.Controls.Add(Me.panPODs)
        Me.pagPODs.Controls.Add(Me.tflvwPODs)
        Me.pagPODs.Location = New System.Drawing.Point(4, 22)
        Me.pagPODs.Name = "pagPODs"
        Me.pagPODs.Size = New System.Drawing.Size(408, 222)
        Me.pagPODs.TabIndex = 1
        Me.pagPODs.Text = "PODs"
        '
        'panPODs
        '
        Me.panPODs.Controls.Add(Me.lnkPODNow)
        Me.panPODs.Controls.Add(Me.chkDeliveredOnTime)
        Me.panPODs.Controls.Add(Me.optPieces)
        Me.panPODs.Controls.Add(Me.optPallets)
        Me.panPODs.Controls.Add(Me.tfdecPODPalletsSTC)
        Me.panPODs.Controls.Add(Me.lblPODPalletsSTC)
        Me.panPODs.Controls.Add(Me.tfdecPODPieces)
        Me.panPODs.Controls.Add(Me.tfdecPODPallets)
        Me.panPODs.Controls.Add(Me.tftimPODTime)
        Me.panPODs.Controls.Add(Me.Label3)
        Me.panPODs.Controls.Add(Me.tfdatPODDate)
        Me.panPODs.Controls.Add(Me.Label2)
        Me.panPODs.Controls.Add(Me.txtPODNotes)
        Me.panPODs.Controls.Add(Me.Label7)
        Me.panPODs.Controls.Add(Me.txtPODName)
        Me.panPODs.Controls.Add(Me.Label1)
        Me.panPODs.Location = New System.Drawing.Point(4, 91)
        Me.panPODs.Name = "panPODs"
        Me.panPODs.Size = New System.Drawing.Size(394, 129)
        Me.panPODs.TabIndex = 56
        '
        'chkDeliveredOnTime
        '
        Me.chkDeliveredOnTime.Location = New System.Drawing.Point(325, 50)
        Me.chkDeliveredOnTime.Name = "chkDeliveredOnTime"
        Me.chkDeliveredOnTime.Size = New System.Drawing.Size(66, 16)
        Me.chkDeliveredOnTime.TabIndex = 13
        Me.chkDeliveredOnTime.Text = "On Time"
        '
        'optPieces
        '
        Me.optPieces.Location = New System.Drawing.Point(159, 24)
        Me.optPieces.Name = "optPieces"
        Me.optPieces.Size = New System.Drawing.Size(58, 16)
        Me.optPieces.TabIndex = 9
        Me.optPieces.Text = "Pieces:"
        '
        'optPallets
        '
        Me.optPallets.Checked = True
        Me.optPallets.Location = New System.Drawing.Point(159, 0)
        Me.optPallets.Name = "optPallets"
        Me.optPallets.Size = New System.Drawing.Size(58, 16)
        Me.optPallets.TabIndex = 5
        Me.optPallets.TabStop = True
        Me.optPallets.Text = "Pallets:"
        '
        'tfdecPODPalletsSTC
        '
        Me.tfdecPODPalletsSTC.AlwaysReadOnly = False
        Me.tfdecPODPalletsSTC.ClearOnZero = False
        Me.tfdecPODPalletsSTC.DecimalCharacter = "."
        Me.tfdecPODPalletsSTC.Location = New System.Drawing.Point(325, 0)
        Me.tfdecPODPalletsSTC.Name = "tfdecPODPalletsSTC"
        Me.tfdecPODPalletsSTC.NumberOfDecimals = 2
        Me.tfdecPODPalletsSTC.Size = New System.Drawing.Size(64, 19)
        Me.tfdecPODPalletsSTC.TabIndex = 8
        Me.tfdecPODPalletsSTC.Text = "0.00"
        Me.tfdecPODPalletsSTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPODPalletsSTC.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPODPalletsSTC
        '
        Me.lblPODPalletsSTC.AutoSize = True
        Me.lblPODPalletsSTC.Location = New System.Drawing.Point(293, 0)
        Me.lblPODPalletsSTC.Name = "lblPODPalletsSTC"
        Me.lblPODPalletsSTC.Size = New System.Drawing.Size(30, 13)
        Me.lblPODPalletsSTC.TabIndex = 7
        Me.lblPODPalletsSTC.Text = "STC:"
        Me.lblPODPalletsSTC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfdecPODPieces
        '
        Me.tfdecPODPieces.AlwaysReadOnly = False
        Me.tfdecPODPieces.ClearOnZero = False
        Me.tfdecPODPieces.DecimalCharacter = "."
        Me.tfdecPODPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecPODPieces.Location = New System.Drawing.Point(223, 24)
        Me.tfdecPODPieces.Name = "tfdecPODPieces"
        Me.tfdecPODPieces.NumberOfDecimals = 2
        Me.tfdecPODPieces.Size = New System.Drawing.Size(64, 19)
        Me.tfdecPODPieces.TabIndex = 10
        Me.tfdecPODPieces.Text = "0.00"
        Me.tfdecPODPieces.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPODPieces.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecPODPallets
        '
        Me.tfdecPODPallets.AlwaysReadOnly = False
        Me.tfdecPODPallets.ClearOnZero = False
        Me.tfdecPODPallets.DecimalCharacter = "."
        Me.tfdecPODPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecPODPallets.Location = New System.Drawing.Point(223, 0)
        Me.tfdecPODPallets.Name = "tfdecPODPallets"
        Me.tfdecPODPallets.NumberOfDecimals = 2
        Me.tfdecPODPallets.Size = New System.Drawing.Size(64, 19)
        Me.tfdecPODPallets.TabIndex = 6
        Me.tfdecPODPallets.Text = "0.00"
        Me.tfdecPODPallets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPODPallets.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tftimPODTime
        '
        Me.tftimPODTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimPODTime.Location = New System.Drawing.Point(39, 24)
        Me.tftimPODTime.Name = "tftimPODTime"
        Me.tftimPODTime.ReadOnly = False
        Me.tftimPODTime.Size = New System.Drawing.Size(115, 19)
        Me.tftimPODTime.TabIndex = 4
        Me.tftimPODTime.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Time:"
        '
        'tfdatPODDate
        '
        Me.tfdatPODDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatPODDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatPODDate.IntValue = 20030129
        Me.tfdatPODDate.Location = New System.Drawing.Point(39, 0)
        Me.tfdatPODDate.Name = "tfdatPODDate"
        Me.tfdatPODDate.ReadOnly = False
        Me.tfdatPODDate.Size = New System.Drawing.Size(88, 19)
        Me.tfdatPODDate.TabIndex = 1
        Me.tfdatPODDate.Value = New Date(2003, 1, 29, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Date:"
        '
        'txtPODNotes
        '
        Me.txtPODNotes.AlwaysReadOnly = False
        Me.txtPODNotes.Location = New System.Drawing.Point(39, 72)
        Me.txtPODNotes.Multiline = True
        Me.txtPODNotes.Name = "txtPODNotes"
        Me.txtPODNotes.Size = New System.Drawing.Size(354, 55)
        Me.txtPODNotes.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(0, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Notes:"
        '
        'txtPODName
        '
        Me.txtPODName.AlwaysReadOnly = False
        Me.txtPODName.Location = New System.Drawing.Point(39, 48)
        Me.txtPODName.Name = "txtPODName"
        Me.txtPODName.Size = New System.Drawing.Size(249, 19)
        Me.txtPODName.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Name:"
        '
        'tflvwPODs
        '
        Me.tflvwPODs.CanSort = True
        Me.tflvwPODs.CheckedColumnName = Nothing
        Me.tflvwPODs.FullRowSelect = True
        Me.tflvwPODs.HideSelection = False
        Me.tflvwPODs.Location = New System.Drawing.Point(4, 8)
        Me.tflvwPODs.MultiSelect = False
        Me.tflvwPODs.Name = "tflvwPODs"
        Me.tflvwPODs.Size = New System.Drawing.Size(394, 80)
        Me.tflvwPODs.TabIndex = 0
        Me.tflvwPODs.TFDefaultColumnWidths = ""
        Me.tflvwPODs.UseCompatibleStateImageBehavior = False
        Me.tflvwPODs.View = System.Windows.Forms.View.Details
        '
        'lnkCancelUpdate
        '
        Me.lnkCancelUpdate.AutoSize = True
        Me.lnkCancelUpdate.Location = New System.Drawing.Point(144, 259)
        Me.lnkCancelUpdate.Name = "lnkCancelUpdate"
        Me.lnkCancelUpdate.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancelUpdate.TabIndex = 2
        Me.lnkCancelUpdate.TabStop = True
        Me.lnkCancelUpdate.Text = "Cancel"
        '
        'lnkUpdate
        '
        Me.lnkUpdate.AutoSize = True
        Me.lnkUpdate.Location = New System.Drawing.Point(16, 259)
        Me.lnkUpdate.Name = "lnkUpdate"
        Me.lnkUpdate.Size = New System.Drawing.Size(122, 13)
        Me.lnkUpdate.TabIndex = 1
        Me.lnkUpdate.TabStop = True
        Me.lnkUpdate.Text = "Update Selected Orders"
        '
        'lnkPickupNow
        '
        Me.lnkPickupNow.AutoSize = True
        Me.lnkPickupNow.Location = New System.Drawing.Point(129, 4)
        Me.lnkPickupNow.Name = "lnkPickupNow"
        Me.lnkPickupNow.Size = New System.Drawing.Size(28, 13)
        Me.lnkPickupNow.TabIndex = 2
        Me.lnkPickupNow.TabStop = True
        Me.lnkPickupNow.Text = "Now"
        '
        'lnkPODNow
        '
        Me.lnkPODNow.AutoSize = True
        Me.lnkPODNow.Location = New System.Drawing.Point(129, 4)
        Me.lnkPODNow.Name = "lnkPODNow"
        Me.lnkPODNow.Size = New System.Drawing.Size(28, 13)
        Me.lnkPODNow.TabIndex = 2
        Me.lnkPODNow.TabStop = True
        Me.lnkPODNow.Text = "Now"
        '
        'frmLoadPODs
        '
        Me.ClientSize = New System.Drawing.Size(432, 278)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkCancelUpdate)
        Me.Controls.Add(Me.lnkUpdate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(440, 312)
        Me.Name = "frmLoadPODs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pickup/POD Information"
        Me.tabMain.ResumeLayout(False)
        Me.pagPickupTimes.ResumeLayout(False)
        Me.panPickupTimes.ResumeLayout(False)
        Me.panPickupTimes.PerformLayout()
        Me.pagPODs.ResumeLayout(False)
        Me.panPODs.ResumeLayout(False)
        Me.panPODs.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagPickupTimes As System.Windows.Forms.TabPage
    Friend WithEvents panPODs As System.Windows.Forms.Panel
    Friend WithEvents optPieces As System.Windows.Forms.RadioButton
    Friend WithEvents optPallets As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecPODPalletsSTC As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblPODPalletsSTC As System.Windows.Forms.Label
    Friend WithEvents tfdecPODPieces As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecPODPallets As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPODNotes As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPODName As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panPickupTimes As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tflvwPickups As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwPODs As PRILAVEX.ctlTFListview
    Friend WithEvents tftimPickupTime As PRILAVEX.ctlTFTime
    Friend WithEvents tfdatPickupDate As PRILAVEX.ctlTFDate
    Friend WithEvents txtPickupTimeNotes As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPickupTimeName As PRILAVEX.ctlTFTextBox
    Friend WithEvents tftimPODTime As PRILAVEX.ctlTFTime
    Friend WithEvents tfdatPODDate As PRILAVEX.ctlTFDate
    Friend WithEvents pagPODs As System.Windows.Forms.TabPage
    Friend WithEvents lnkCancelUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPickupNow As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPODNow As System.Windows.Forms.LinkLabel
    Friend WithEvents chkDeliveredOnTime As System.Windows.Forms.CheckBox
End Class
