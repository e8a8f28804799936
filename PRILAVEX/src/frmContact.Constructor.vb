' Builds and tears down the contact form: the constructor creates the designer controls and then
' runs the form's own setup, and Dispose releases the designer's component container before the
' base form cleans up; the fields hold six per-form deletion collections and the WithEvents
' controls.
Partial Class frmContact
    Inherits PRILAVEX.frmTFBase

#Region " Fields "

    'Required by the Windows Form Designer

    Private mcolDeleteContactServices As New Collection
    Private mcolDeleteContactAddresses As New Collection
    Private mcolDeleteContactPersons As New Collection
    Private mcolDeleteContactSalesReps As New Collection
    Private mcolDeleteContactItems As New Collection
    Private mcolDeleteContactNotifications As New Collection

#End Region

#Region " Constructors "

    ''' <summary>
    ''' InitializeComponent must come first so the controls declared below exist before
    ''' InitializeForm runs.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Me.InitializeForm()

    End Sub

#End Region

    ''' <summary>
    ''' Managed resources are freed only on an explicit Dispose (Disposing True); components may be
    ''' Nothing, hence the check, and MyBase.Dispose runs in every case.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses; each stays
    ''' Nothing until assigned.
    ''' </summary>
    Public WithEvents txtExportContactCode As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblComments As System.Windows.Forms.Label
    Public WithEvents cboAirportCode As System.Windows.Forms.ComboBox
    Public WithEvents txtCode As ctlTFTextBox
    Public WithEvents txtName As ctlTFTextBox
    Public WithEvents txtTaxIDNumber As ctlTFTextBox
    Public WithEvents lblAirportCode As System.Windows.Forms.Label
    Public WithEvents lblContactCode As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblTaxIDNumber As System.Windows.Forms.Label
    Public WithEvents chkIsAirline As System.Windows.Forms.CheckBox
    Public WithEvents chkIsShipper As System.Windows.Forms.CheckBox
    Public WithEvents chkIsConsignee As System.Windows.Forms.CheckBox
    Public WithEvents chkIsBillTo As System.Windows.Forms.CheckBox
    Public WithEvents chkIsAgent As System.Windows.Forms.CheckBox
    Public WithEvents chkIsBillAs As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtSCACCode As ctlTFTextBox
    Public WithEvents lblLiabilityInsuranceExpirationDate As System.Windows.Forms.Label
    Public WithEvents lblLiabilityInsuranceAmount As System.Windows.Forms.Label
    Public WithEvents lblCargoInsuranceExpirationDate As System.Windows.Forms.Label
    Public WithEvents lblCargoInsuranceAmount As System.Windows.Forms.Label
    Public WithEvents txtMCNumber As ctlTFTextBox
    Public WithEvents lblMCNumber As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboInvoiceReport As System.Windows.Forms.ComboBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label

End Class
