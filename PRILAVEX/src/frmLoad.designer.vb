Partial Class frmLoad
    Inherits frmTFBase

    Friend WithEvents txtLoadStatus As ctlTFTextBox
    Friend WithEvents lnkToggleLoadCanceled As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLoadAssign As System.Windows.Forms.LinkLabel

    Private mbInitialized As Boolean = False

    Friend WithEvents lnkLoadStopOrderItems As System.Windows.Forms.LinkLabel
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tfdecTotalLength As PRILAVEX.ctlTFDecimal
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtAgentContactPersonEmail As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkAllocateCosts As System.Windows.Forms.LinkLabel
    Friend WithEvents chkPickupOrDropoffIsScheduled As System.Windows.Forms.CheckBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtAppointmentNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents lblTotalCostBalance As System.Windows.Forms.Label
    Public WithEvents lblTotalChargeBalance As System.Windows.Forms.Label
    Public WithEvents lblTotalCostBalanceData As System.Windows.Forms.Label
    Public WithEvents lblTotalChargeBalanceData As System.Windows.Forms.Label
    Friend WithEvents chkBOLOrNotificationSent As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCreateCostAdvance As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreateChargeAdvance As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUpdateWorkflowStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDispatch As System.Windows.Forms.LinkLabel
    Public WithEvents lnkAssign As System.Windows.Forms.LinkLabel
    Public WithEvents txtAssignedToUser As PRILAVEX.ctlTFTextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtWorkflowStatusNotes As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkTFTrack As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSalesReps As System.Windows.Forms.LinkLabel

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Friend WithEvents imlMain As System.Windows.Forms.ImageList
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecLoadID As ctlTFDecimal
    Friend WithEvents panMainLinks As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagOrders As System.Windows.Forms.TabPage
    Friend WithEvents pagInvoices As System.Windows.Forms.TabPage
    Friend WithEvents pagStops As System.Windows.Forms.TabPage
    Friend WithEvents fraStops As System.Windows.Forms.GroupBox
    Friend WithEvents lnkLoadStopsDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLoadStopsEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLoadStopsAddDrop As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLoadStopsAddPick As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdLoadStopsMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdLoadStopsMoveUp As System.Windows.Forms.Button
    Friend WithEvents tflvwStops As PRILAVEX.ctlTFListview
    Public WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkAdjustCharge As System.Windows.Forms.LinkLabel
    Friend WithEvents panChargesButtons As System.Windows.Forms.Panel
    Friend WithEvents lnkPrintCharge As System.Windows.Forms.LinkLabel

End Class
