<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewLoadWizard_Intro
    Inherits ctlTFWizardControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panLoadType As System.Windows.Forms.Panel
    Friend WithEvents radRouteOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radMixed As System.Windows.Forms.RadioButton
    Friend WithEvents radDedicated As System.Windows.Forms.RadioButton
    Friend WithEvents radBrokerage As System.Windows.Forms.RadioButton
    Friend WithEvents panStops As System.Windows.Forms.Panel
    Friend WithEvents radMultiStop As System.Windows.Forms.RadioButton
    Friend WithEvents radSinglePickSingleDrop As System.Windows.Forms.RadioButton
    Friend WithEvents panOrders As System.Windows.Forms.Panel
    Friend WithEvents radMultiOrder As System.Windows.Forms.RadioButton
    Friend WithEvents radSingleOrder As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panMethodOfPayment As System.Windows.Forms.Panel
    Friend WithEvents radCOL As System.Windows.Forms.RadioButton
    Friend WithEvents radPPD As System.Windows.Forms.RadioButton
    Friend WithEvents rad3P As System.Windows.Forms.RadioButton
    Friend WithEvents radRouteAndPay As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panLoadType = New System.Windows.Forms.Panel()
        Me.radRouteAndPay = New System.Windows.Forms.RadioButton()
        Me.radRouteOnly = New System.Windows.Forms.RadioButton()
        Me.radMixed = New System.Windows.Forms.RadioButton()
        Me.radDedicated = New System.Windows.Forms.RadioButton()
        Me.radBrokerage = New System.Windows.Forms.RadioButton()
        Me.panStops = New System.Windows.Forms.Panel()
        Me.radMultiStop = New System.Windows.Forms.RadioButton()
        Me.radSinglePickSingleDrop = New System.Windows.Forms.RadioButton()
        Me.panOrders = New System.Windows.Forms.Panel()
        Me.radMultiOrder = New System.Windows.Forms.RadioButton()
        Me.radSingleOrder = New System.Windows.Forms.RadioButton()
        Me.panMethodOfPayment = New System.Windows.Forms.Panel()
        Me.rad3P = New System.Windows.Forms.RadioButton()
        Me.radCOL = New System.Windows.Forms.RadioButton()
        Me.radPPD = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panLoadType.SuspendLayout()
        Me.panStops.SuspendLayout()
        Me.panOrders.SuspendLayout()
        Me.panMethodOfPayment.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "What type of load is this?"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "How many stops are on this load?"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "How many orders are on this load?"
        '
        'panLoadType
        '
        Me.panLoadType.Controls.Add(Me.radRouteAndPay)
        Me.panLoadType.Controls.Add(Me.radRouteOnly)
        Me.panLoadType.Controls.Add(Me.radMixed)
        Me.panLoadType.Controls.Add(Me.radDedicated)
        Me.panLoadType.Controls.Add(Me.radBrokerage)
        Me.panLoadType.Location = New System.Drawing.Point(8, 16)
        Me.panLoadType.Name = "panLoadType"
        Me.panLoadType.Size = New System.Drawing.Size(368, 85)
        Me.panLoadType.TabIndex = 11
        '
        'radRouteAndPay
        '
        Me.radRouteAndPay.Location = New System.Drawing.Point(4, 67)
        Me.radRouteAndPay.Name = "radRouteAndPay"
        Me.radRouteAndPay.Size = New System.Drawing.Size(360, 18)
        Me.radRouteAndPay.TabIndex = 4
        Me.radRouteAndPay.Text = "Route and Pay (billing for freight, use customer's rates with carrier)"
        '
        'radRouteOnly
        '
        Me.radRouteOnly.Location = New System.Drawing.Point(4, 50)
        Me.radRouteOnly.Name = "radRouteOnly"
        Me.radRouteOnly.Size = New System.Drawing.Size(360, 18)
        Me.radRouteOnly.TabIndex = 3
        Me.radRouteOnly.Text = "Route Only (not billing for freight, use customer's rates with carrier)"
        '
        'radMixed
        '
        Me.radMixed.Location = New System.Drawing.Point(4, 34)
        Me.radMixed.Name = "radMixed"
        Me.radMixed.Size = New System.Drawing.Size(360, 18)
        Me.radMixed.TabIndex = 2
        Me.radMixed.Text = "Mixed (using both your equipment and other carriers' equipment)"
        '
        'radDedicated
        '
        Me.radDedicated.Location = New System.Drawing.Point(4, 18)
        Me.radDedicated.Name = "radDedicated"
        Me.radDedicated.Size = New System.Drawing.Size(360, 18)
        Me.radDedicated.TabIndex = 1
        Me.radDedicated.Text = "Dedicated (using your own equipment)"
        '
        'radBrokerage
        '
        Me.radBrokerage.Checked = True
        Me.radBrokerage.Location = New System.Drawing.Point(4, 2)
        Me.radBrokerage.Name = "radBrokerage"
        Me.radBrokerage.Size = New System.Drawing.Size(360, 18)
        Me.radBrokerage.TabIndex = 0
        Me.radBrokerage.TabStop = True
        Me.radBrokerage.Text = "Brokerage (using other carriers' equipment, your rates with carrier)"
        '
        'panStops
        '
        Me.panStops.Controls.Add(Me.radMultiStop)
        Me.panStops.Controls.Add(Me.radSinglePickSingleDrop)
        Me.panStops.Location = New System.Drawing.Point(8, 124)
        Me.panStops.Name = "panStops"
        Me.panStops.Size = New System.Drawing.Size(368, 42)
        Me.panStops.TabIndex = 12
        '
        'radMultiStop
        '
        Me.radMultiStop.Location = New System.Drawing.Point(4, 24)
        Me.radMultiStop.Name = "radMultiStop"
        Me.radMultiStop.Size = New System.Drawing.Size(360, 16)
        Me.radMultiStop.TabIndex = 1
        Me.radMultiStop.Text = "This load has multiple pickups and/or dropoffs"
        '
        'radSinglePickSingleDrop
        '
        Me.radSinglePickSingleDrop.Checked = True
        Me.radSinglePickSingleDrop.Location = New System.Drawing.Point(4, 6)
        Me.radSinglePickSingleDrop.Name = "radSinglePickSingleDrop"
        Me.radSinglePickSingleDrop.Size = New System.Drawing.Size(360, 16)
        Me.radSinglePickSingleDrop.TabIndex = 0
        Me.radSinglePickSingleDrop.TabStop = True
        Me.radSinglePickSingleDrop.Text = "This load has one pickup and one dropoff"
        '
        'panOrders
        '
        Me.panOrders.Controls.Add(Me.radMultiOrder)
        Me.panOrders.Controls.Add(Me.radSingleOrder)
        Me.panOrders.Location = New System.Drawing.Point(8, 187)
        Me.panOrders.Name = "panOrders"
        Me.panOrders.Size = New System.Drawing.Size(368, 40)
        Me.panOrders.TabIndex = 13
        '
        'radMultiOrder
        '
        Me.radMultiOrder.Location = New System.Drawing.Point(4, 22)
        Me.radMultiOrder.Name = "radMultiOrder"
        Me.radMultiOrder.Size = New System.Drawing.Size(360, 16)
        Me.radMultiOrder.TabIndex = 1
        Me.radMultiOrder.Text = "This load has multiple orders"
        '
        'radSingleOrder
        '
        Me.radSingleOrder.Checked = True
        Me.radSingleOrder.Location = New System.Drawing.Point(4, 4)
        Me.radSingleOrder.Name = "radSingleOrder"
        Me.radSingleOrder.Size = New System.Drawing.Size(360, 16)
        Me.radSingleOrder.TabIndex = 0
        Me.radSingleOrder.TabStop = True
        Me.radSingleOrder.Text = "This load has one order"
        '
        'panMethodOfPayment
        '
        Me.panMethodOfPayment.Controls.Add(Me.rad3P)
        Me.panMethodOfPayment.Controls.Add(Me.radCOL)
        Me.panMethodOfPayment.Controls.Add(Me.radPPD)
        Me.panMethodOfPayment.Location = New System.Drawing.Point(8, 246)
        Me.panMethodOfPayment.Name = "panMethodOfPayment"
        Me.panMethodOfPayment.Size = New System.Drawing.Size(128, 56)
        Me.panMethodOfPayment.TabIndex = 15
        '
        'rad3P
        '
        Me.rad3P.Location = New System.Drawing.Point(4, 40)
        Me.rad3P.Name = "rad3P"
        Me.rad3P.Size = New System.Drawing.Size(116, 16)
        Me.rad3P.TabIndex = 2
        Me.rad3P.Text = "3P"
        '
        'radCOL
        '
        Me.radCOL.Location = New System.Drawing.Point(4, 22)
        Me.radCOL.Name = "radCOL"
        Me.radCOL.Size = New System.Drawing.Size(116, 16)
        Me.radCOL.TabIndex = 1
        Me.radCOL.Text = "COL"
        '
        'radPPD
        '
        Me.radPPD.Checked = True
        Me.radPPD.Location = New System.Drawing.Point(4, 4)
        Me.radPPD.Name = "radPPD"
        Me.radPPD.Size = New System.Drawing.Size(116, 16)
        Me.radPPD.TabIndex = 0
        Me.radPPD.TabStop = True
        Me.radPPD.Text = "PPD"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 227)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(360, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "What type of shipment is this?"
        '
        'ctlNewLoadWizard_Intro
        '
        Me.Controls.Add(Me.panMethodOfPayment)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.panOrders)
        Me.Controls.Add(Me.panStops)
        Me.Controls.Add(Me.panLoadType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ctlNewLoadWizard_Intro"
        Me.Size = New System.Drawing.Size(384, 304)
        Me.panLoadType.ResumeLayout(False)
        Me.panStops.ResumeLayout(False)
        Me.panOrders.ResumeLayout(False)
        Me.panMethodOfPayment.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
