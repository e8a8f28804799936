' Holds the instance state of a quote form that derives from frmTFBase: public permission flags,
' private flags, counters, totals, default strings, data tables, menu items and WithEvents
' controls. Only declarations appear here, and because the class is Partial, these members are
' shared with every other part of frmQuote. With Option Strict Off, code in the class may use late
' binding and implicit narrowing conversions, while Option Explicit On still requires every
' variable to be declared.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports BridaLin.Settings
Imports BridaLin.Globals
Imports BridaLin.ClientObjects
Partial Public Class frmQuote
	Inherits frmTFBase

    ''' <summary>
    ''' These Boolean fields are Public, so any code holding the form can set them, and each stays
    ''' False until assigned.
    ''' </summary>
    Public CanBypassRouting As Boolean
    Public CanEditQuote As Boolean
    Public CanCreateLoadFromQuote As Boolean
    Public CanImportQuote As Boolean
    Private mbGenerateNewQuoteID As Boolean
	Private mstrContactType As String

	''' <summary>
	''' Starts as Nothing, so a member access before assignment raises a NullReferenceException.
	''' </summary>
	Private mobjQuote As BridaLin.ClientObjects.clsQuote

	Private mbShipperZipModified As Boolean
	Private mbConsigneeZipModified As Boolean
	Private mbBillToZipModified As Boolean
	Private mobjDTChargeCodes As System.Data.DataTable
	Private mbInColumnChangingChargeCodeEvent As Boolean
	Private mbClosing As Boolean
	Private mstrRatingContext As String
	''' <summary>
	''' Declared without bounds, so the array is Nothing until it is sized or assigned, and reading
	''' its Length first would fail.
	''' </summary>
	Private mstrPrintReports() As String 'used to store the report names so we can allow the user to preview, but not get the prompts everywhere
	Private mstrPrintComments As String
	Private mbPrintPreview As Boolean
	Private mbActivated As Boolean
	Private mbMessagePreview As Boolean
	Private mintLoadID As Integer
	Private mintLoadOrderID As Integer
	Private mbDistanceOk As Boolean
	Private mintOrderContactPersonID As Integer
	Private mintAgentContactPersonID As Integer
	Private mintBidCount As Integer
	Private mbCanEditCustomerOrderStatus As Boolean
	Private mbOrderContactCodeModified As Boolean
	Private mbBillToContactCodeModified As Boolean
	Private mbShipperContactCodeModified As Boolean
	Private mbConsigneeContactCodeModified As Boolean
	''' <summary>
	''' Each Decimal total starts at 0, so reading one before assignment yields zero rather than an
	''' error.
	''' </summary>
	Private mdecTotalPallets As Decimal 'This needs to be defined in case it is used before the datagrid is displayed.
	Private mdecTotalPieces As Decimal
	Private mdecTotalActualWeight As Decimal
	Private mdecTotalDimWeight As Decimal
	Private mdecTotalCube As Decimal
	Private mstrCarrierContactCode As String
	Private mstrDefaultFreightChargeCode As String
	Private mstrDefaultFuelChargeCode As String
	Private mstrDefaultDeficitChargeCode As String
	Private mstrDefaultDiscountChargeCode As String
	Private mstrDefaultRebateChargeCode As String
	Private mstrDefaultStopChargeCode As String
	Private mstrDefaultAccessorialChargeCode As String
	Private mbBidAccepted As Boolean
	Private mstrRequestedByWebLoginEmailAddress As String
	Private mdecCurrentQuoteAmount As Decimal
	Private mobjDTOrderContactItems As DataTable
	''' <summary>
	''' These MenuItem fields start as Nothing until assigned.
	''' </summary>
	Private mmnuCreateFollowupEmail As MenuItem
	Private mmnuCreateFinalFollowupEmail As MenuItem
	Private mmnuCreateQuoteSummaryEmail As MenuItem
	Private mmnuCreateParcelEmail As MenuItem
	Private mmnuFutureShipmentsReminderEmail As MenuItem
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and assigning
    ''' a different control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents pagOrder As System.Windows.Forms.TabPage
	Friend WithEvents pagDetails As System.Windows.Forms.TabPage
    Friend WithEvents fraConsignee As System.Windows.Forms.GroupBox
	Friend WithEvents tfcouConsigneeCountry As ctlTFCountry
	Friend WithEvents lnkGetConsigneeContactCode As System.Windows.Forms.LinkLabel
	Friend WithEvents fraShipper As System.Windows.Forms.GroupBox
	Friend WithEvents tfcouShipperCountry As ctlTFCountry
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents fraGeneral As System.Windows.Forms.GroupBox
	Friend WithEvents lnkOrderedBy As System.Windows.Forms.LinkLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents fraPickupDropoff As System.Windows.Forms.GroupBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents fraItems As System.Windows.Forms.GroupBox
    Friend WithEvents fraBillTo As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
End Class
