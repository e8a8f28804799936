' Holds the quote form's shipper, consignee, bill-to and order-contact input controls as public
' WithEvents fields, and builds and tears down the form. Construction runs the base constructor,
' then InitializeComponent, then InitializeForm, so anything InitializeForm does can already reach
' these controls. Disposal frees the components container, when there is one, before handing off
' to the base class.
Partial Public Class frmQuote
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on these fields receive their events, and
    ''' assigning a new control to a field moves those handlers to the new control.
    ''' </summary>
    Public WithEvents txtConsigneeZip As PRILAVEX.ctlTFTextBox
    Public WithEvents txtConsigneeState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtConsigneeCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtConsigneeStreet As PRILAVEX.ctlTFTextBox
    Public WithEvents txtConsigneeName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lnkGetConsigneeZipCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtConsigneeContactName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtConsigneeContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperZip As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperStreet As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperName As PRILAVEX.ctlTFTextBox
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lnkGetShipperZipCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtShipperContactName As PRILAVEX.ctlTFTextBox
    Public WithEvents lnkGetShipperContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtShipperContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents cboMOP As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents tfphoOrderContactPersonPhone As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents txtOrderNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtOrderContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtOrderContactName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents lnkGetBillToZipCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtBillToContactName As PRILAVEX.ctlTFTextBox

#Region "Form Control..."

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container-owned parts, hence the
        ' check. When disposing is False, as on a finalizer call, only the base class cleans up,
        ' because other managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, whether disposing is True or False and whether or
        ' not components exists.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
