' Declares the load invoice form's designer controls: a bill-to group, code and service combo
' boxes, PRO, reference, GL and BOL text boxes, and pairs of caption and value labels for the load
' totals. The constructor builds the controls first, then stores the invoice type, then calls
' InitializeForm, so that setup can use both the built controls and the type. Dispose frees the
' designer's component container before handing off to the base form.
Partial Public Class frmLoadInvoice
    Inherits frmTFBase

    'Required by the Windows Form Designer

    Public WithEvents fraBillTo As System.Windows.Forms.GroupBox
    Public WithEvents lblPRODateLabel As System.Windows.Forms.Label
    Public WithEvents txtPRONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents cboAgentCode As System.Windows.Forms.ComboBox
    Public WithEvents lblTotalCubeData As System.Windows.Forms.Label
    Public WithEvents lblTotalCube As System.Windows.Forms.Label
    Public WithEvents lblTotalPalletsData As System.Windows.Forms.Label
    Public WithEvents lblTotalPallets As System.Windows.Forms.Label
    Public WithEvents lblTotalPiecesData As System.Windows.Forms.Label
    Public WithEvents lblTotalPieces As System.Windows.Forms.Label
    Public WithEvents lblTotalDimWeightData As System.Windows.Forms.Label
    Public WithEvents lblTotalDimWeight As System.Windows.Forms.Label
    Public WithEvents lblTotalActualWeightData As System.Windows.Forms.Label
    Public WithEvents lblTotalActualWeight As System.Windows.Forms.Label
    Public WithEvents lblTotalMileageData As System.Windows.Forms.Label
    Public WithEvents lblTotalMileage As System.Windows.Forms.Label
    Public WithEvents lblTotalStopsData As System.Windows.Forms.Label
    Public WithEvents lblTotalStops As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cboContactService As System.Windows.Forms.ComboBox
    Public WithEvents cboBillToCode As System.Windows.Forms.ComboBox
    Public WithEvents txtReferenceNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtDefaultGLCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lblOrdersOrStops As System.Windows.Forms.Label
    Public WithEvents cboDirectOrIndirect As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtReferenceBOLNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtMasterBOLNumber As PRILAVEX.ctlTFTextBox

    ''' <summary>
    ''' The VB bound 8 is the upper index, so this holds nine widths, indices 0 through 8.
    ''' </summary>
    Private mintOrderTotalColumnWidths(8) As Integer

    Public Sub New(ByVal strLoadInvoiceType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mstrLoadInvoiceType = strLoadInvoiceType
        ' This runs last, so the controls and the invoice type are both set by the time it starts.
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose, never from the
        ' finalizer, and only when the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths so its own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
