Imports System.Data.SqlClient
Imports TFConnect.BL
Partial Class frmQuote
    Inherits frmTFBase

    Public WithEvents txtBillToContactCode As ctlTFTextBox
    Friend WithEvents tfcouBillToCountry As ctlTFCountry
    Public WithEvents txtBillToZip As ctlTFTextBox
    Public WithEvents txtBillToState As ctlTFTextBox
    Public WithEvents txtBillToCity As ctlTFTextBox
    Public WithEvents txtBillToStreet As ctlTFTextBox
    Public WithEvents txtBillToName As ctlTFTextBox
    Friend WithEvents pagRating As System.Windows.Forms.TabPage
    Friend WithEvents lnkEvents As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBids As System.Windows.Forms.LinkLabel
    Friend WithEvents fraSpecialInstructions As System.Windows.Forms.GroupBox
    Friend WithEvents tfdecMileage As ctlTFDecimal
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lnkCreateNewLoad As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddToExistingLoad As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSpecialInstructions As ctlTFTextBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents timPickupRequestedTimeBegin As ctlTFTime
    Friend WithEvents timDropoffRequestedTimeBegin As ctlTFTime
    Public WithEvents datDropoffRequestedDate As ctlTFDate
    Public WithEvents datPickupRequestedDate As ctlTFDate
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents tfphoShipperContactPersonPhone As ctlTFPhoneNumber
    Public WithEvents tfphoConsigneeContactPersonPhone As ctlTFPhoneNumber
    Public WithEvents txtOrderContactPersonName As ctlTFTextBox
    Public WithEvents txtShipperContactPersonName As ctlTFTextBox
    Public WithEvents txtConsigneeContactPersonName As ctlTFTextBox
    Friend WithEvents tfdecCustomerOrderID As ctlTFDecimal
    Friend WithEvents lnkCalculateMileage As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOrderedByContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancelOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents grdCharges As System.Windows.Forms.DataGrid
    Friend WithEvents txtRateComments As ctlTFTextBox
    Friend WithEvents fraQuoteInfoCarrierQuote As System.Windows.Forms.GroupBox
    Friend WithEvents fraQuoteInfoCustomerQuote As System.Windows.Forms.GroupBox
    Friend WithEvents fraQuoteInfoRateNotes As System.Windows.Forms.GroupBox
    Public WithEvents txtTotalCostAmount As ctlTFTextBox
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents lblTotalCubeData As System.Windows.Forms.Label
    Friend WithEvents lblTotalCube As System.Windows.Forms.Label
    Friend WithEvents lblTotalDimWeightData As System.Windows.Forms.Label
    Friend WithEvents lblTotalDimWeight As System.Windows.Forms.Label
    Friend WithEvents lblTotalPalletsData As System.Windows.Forms.Label
    Friend WithEvents lblTotalPallets As System.Windows.Forms.Label
    Friend WithEvents lblTotalPiecesData As System.Windows.Forms.Label
    Friend WithEvents lblTotalActualWeightData As System.Windows.Forms.Label
    Friend WithEvents lblTotalActualWeight As System.Windows.Forms.Label
    Friend WithEvents lblTotalPieces As System.Windows.Forms.Label
    Friend WithEvents lnkAccessLoad As System.Windows.Forms.LinkLabel
    Public WithEvents txtTotalChargeAmount As ctlTFTextBox
    Friend WithEvents panChargeAgent As System.Windows.Forms.Panel
    Friend WithEvents lblTotalChargeAmount As System.Windows.Forms.Label
    Public WithEvents txtCostAgentContactServiceDescription As ctlTFTextBox
    Public WithEvents txtCostAgentContactName As ctlTFTextBox
    Public WithEvents txtChargeAgentContactName As ctlTFTextBox
    Friend WithEvents lblCostAgentContactServiceDescription As System.Windows.Forms.Label
    Friend WithEvents lblChargeAgentContactServiceDescription As System.Windows.Forms.Label
End Class
