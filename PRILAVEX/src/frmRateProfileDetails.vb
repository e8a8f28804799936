' Declares the rate profile details form, built on frmTFBase, with pricing and FAK tabs each
' holding a ctlTFListview. It keeps per-section state: IDs, modified flags, a DataSet with one
' DataRow per section, and collections named for items to delete.
Partial Public Class frmRateProfileDetails
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before InitializeForm so the designer controls exist when the
    ''' form's own setup uses them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose(True), while the base
        ' class is disposed in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabPricing As System.Windows.Forms.TabPage
    Friend WithEvents tabFAK As System.Windows.Forms.TabPage
    Friend WithEvents tflvwPricing As ctlTFListview
    Friend WithEvents tflvwFAK As ctlTFListview
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Public WithEvents Label8 As System.Windows.Forms.Label

#End Region

#Region "Member Variables"
	''' <summary>
	''' Tab indices run from 0 to 3 in the order pricing, FAK, fuel surcharge, accessorial.
	''' </summary>
	Private Const TAB_PRICING As Integer = 0
	Private Const TAB_FAK As Integer = 1
	Private Const TAB_FUELSURCHARGE As Integer = 2
	Private Const TAB_ACCESSORIAL As Integer = 3

	Private mintRateProfileID As Integer
	Private mintRateBaseID As Integer
	Private mintContactAgentAccountID As Integer
	''' <summary>
	''' There is one modified flag for each of the four sections named by the tab constants.
	''' </summary>
	Private mbPricingModified As Boolean
	Private mbFAKModified As Boolean
	Private mbFuelSurchargeModified As Boolean
	Private mbAccessorialModified As Boolean

	Private mobjDSProfile As DataSet
	Private mobjDRPricing As DataRow
	Private mobjDRFAK As DataRow
	Private mobjDRFuelSurcharge As DataRow
	Private mobjDRAccessorial As DataRow
	''' <summary>
	''' Each form instance creates these collections, so they start empty.
	''' </summary>
	Private mcolPricingFiltersToDelete As New Collection
	Private mcolPricingDiscountsToDelete As New Collection
	Private mcolFAKFiltersToDelete As New Collection

	Private mstrChargeTypes() As String
#End Region

End Class
