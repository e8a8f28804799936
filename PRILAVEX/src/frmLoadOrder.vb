' Declares the controls and per-instance state of a load order form derived from frmTFBase, builds
' it by running designer setup before form-specific setup, and releases the designer component
' container when it is disposed.
Option Strict On
Option Explicit On

Imports BridaLin.ClientObjects

Partial Public Class frmLoadOrder
    Inherits frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraPO As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tfdecFreightAllowance As ctlTFDecimal
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetOrderContactCode As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' This is the only Public control, so code outside the form can read or set the contact code
    ''' directly.
    ''' </summary>
    Public WithEvents txtOrderContactCode As ctlTFTextBox
    Friend WithEvents txtOrderContactName As ctlTFContactName
    Friend WithEvents txtOrderNumber As ctlTFTextBox
    Friend WithEvents tfdecMileage As ctlTFDecimal
    Friend WithEvents datPickupRequested As ctlTFDate
    Friend WithEvents datDropoffRequested As ctlTFDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents timPickupRequestedBegin As ctlTFTime

    ''' <summary>
    ''' These Public flags default to False until some caller assigns them.
    ''' </summary>
    Public CanCreateLoad As Boolean
    Public CanRouteOrder As Boolean
    Public CanOpenCustomerOrder As Boolean
    Public CanCreateCustomerOrder As Boolean
    Private mobjLoad As clsLoad
    Private mobjDRLoadOrder As System.Data.DataRow
    Private mintOrderContactID As Integer
    Private mstrOrderContactCode As String
    Private mintLoadOrderScreenID As Integer
    Private mcolDeleteLoadOrderItems As IDictionary
    Private mintLoadID As Integer
    Private mintLoadOrderID As Integer
    Private mbActivated As Boolean
    Private mlngWriteLockID As Long
    Private mbStandalone As Boolean
    Private mbDistanceOk As Boolean
    Private mintQuoteID As Integer
    Private mbBillToContactCodeModified As Boolean
    Private mstrContactType As String
    Private mobjDTOrderContactItems As DataTable

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so every declared control already exists when
        ' form-specific setup starts.
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips the container when called from finalization or when components is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so base cleanup happens whether or not a container existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
