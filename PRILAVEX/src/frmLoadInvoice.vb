' Declares the designer-managed controls and the private state of a load invoice form that
' inherits frmTFBase. Being Partial, this declaration merges with any other declaration of
' frmLoadInvoice into one class, so every field here is state shared by all of that class's
' members. Each field keeps its language default (False, 0 or Nothing) until something assigns it.
Option Explicit On
Imports PRILAVEX.LoadBoard.clsTFLoadBoard
Imports BridaLin
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports PRILAVEX.clsUtility
Imports vb = Microsoft.VisualBasic

Partial Public Class frmLoadInvoice
    Inherits PRILAVEX.frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through Handles
    ''' clauses, and assigning a new control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPRODate As PRILAVEX.ctlTFDate
    Friend WithEvents lblTotalChargesData As System.Windows.Forms.Label
    Friend WithEvents lblTotalCharges As System.Windows.Forms.Label
    ''' <summary>
    ''' System.Windows.Forms.DataGrid is the older grid control, distinct from DataGridView, and its
    ''' binding and column-styling API differs.
    ''' </summary>
    Friend WithEvents grdCharges As System.Windows.Forms.DataGrid
    Friend WithEvents tflvwOrders As PRILAVEX.ctlTFListview
    Friend WithEvents panOrdersButtons As System.Windows.Forms.Panel
    Friend WithEvents lnkOrdersEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOrdersDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOrdersAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents panChargesTotals As System.Windows.Forms.Panel
    Friend WithEvents panOrdersTotals As System.Windows.Forms.Panel
    ''' <summary>
    ''' Unqualified types such as ctlTFTextBox resolve through the PRILAVEX namespace that encloses
    ''' this class. That is why the shorter form is the same type as the fully qualified one used
    ''' above.
    ''' </summary>
    Friend WithEvents txtBillToContactName As ctlTFTextBox
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetDefaultGLCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditBillToAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToAddress As ctlTFTextBox
    Friend WithEvents pagBOL As System.Windows.Forms.TabPage
    Friend WithEvents pagInvoice As TabPage
    Friend WithEvents panBottomLinks As Panel

    ''' <summary>
    ''' Typed as the base Form, so only Form members are reachable through it without a cast.
    ''' </summary>
    Private mfrmLoadForm As Form

    ''' <summary>
    ''' Boolean flags start False, so nothing reads as modified until code sets them.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    Private mintAgentContactID As Integer
    Private mbAgentCodeModified As Boolean
    Private mstrAgentCode As String
    Private mstrContactType As String
    Private mstrLoadInvoiceType As String

    ''' <summary>
    ''' These hold references to the load object, the invoice DataRow and the charges DataSet, and
    ''' all of them are Nothing until assigned.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mobjDRInvoice As DataRow
    Private mobjDSInvoiceCharges As DataSet

    Private mintLoadInvoiceScreenID As Integer
    Private mintLoadID As Integer
    Private mintLoadInvoiceID As Integer
    Private mbClosing As Boolean
    Private mbDefaultGLCodeModified As Boolean
    Private mintDefaultGLCodeID As Integer
    Private mstrDefaultGLCode As String
    Private mstrGLCodeType As String
    Private mintChargeGLCodeID As Integer
    Private mstrChargeGLCode As String
    Private mbIsAdjustment As Boolean
    Private mintDefaultUserGLCodeID As Integer
    Private mobjDTChargeCodes As DataTable
    Private mbInColumnChangingChargeCodeEvent As Boolean
    Private mintDefaultServiceModeID As Integer
    Private mintLoadTypeID As Integer
    Private mobjDTChargeGLCodes As DataTable
    Private mstrCarrierSCAC As String
    Private mstrCarrierName As String
    Private mbSettingDefaults As Boolean

    ''' <summary>
    ''' String fields such as mstrZipControlName start as Nothing, so calling String methods on them
    ''' before assignment throws NullReferenceException.
    ''' </summary>
    Private mbCODRemitToZipModified As Boolean
    Private mbFreightForwarderZipModified As Boolean
    Private mstrZipControlName As String

End Class
