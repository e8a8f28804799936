Public Class frmPrintQuote
    Inherits PRILAVEX.frmTFBase

    Private mintCustomerOrderID As Integer
    Private mintOrderContactID As Integer
    Private mintCostAgentContactID As Integer
    Private mintChargeAgentContactID As Integer
    Private mintLoadTypeID As Integer


#Region " Initialization "
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        Me.InitializeForm()

    End Sub

    ''' <summary>
    ''' It is here where we will initialize the state of our Form to the state we want it
    ''' </summary>
    ''' <remarks>It is better if a lot of the values are set in code rather than by the dragging of
    ''' the controls around on the screen.</remarks>
    Private Sub InitializeForm()
        MyBase.TFInitializeForm()

        'Initialize variables
        mintCustomerOrderID = 0
        mintOrderContactID = 0
        mintCostAgentContactID = 0
        mintChargeAgentContactID = 0

        chkCustomerRateConfirmation.Checked = True
        chkPreview.Checked = True

        Me.UpdateUI()   'Always call UpdateUI after initializing the form to set the state of the form

    End Sub
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        ' Print needs a loaded order and at least one report checked; the four boxes are read
        ' whether or not they are enabled.
        lnkPrint.Enabled = mintCustomerOrderID <> 0 And (chkCustomerOrderSummarySheet.Checked Or chkCarrierBidRequest.Checked Or _
                 chkCarrierRateConfirmation.Checked Or chkCustomerRateConfirmation.Checked)

        ' Load type 0, which is stored when the field is null, disables this box along with any
        ' value other than 1 or 2.
        chkCustomerRateConfirmation.Enabled = (mintChargeAgentContactID <> 0) And (mintLoadTypeID = BridaLin.clsTFEnums.LoadTypeID.Brokerage Or mintLoadTypeID = BridaLin.clsTFEnums.LoadTypeID.Dedicated)

        chkCarrierRateConfirmation.Enabled = (mintCostAgentContactID <> 0) And (mintLoadTypeID <> BridaLin.clsTFEnums.LoadTypeID.Dedicated)

        ' Unlike the rate confirmations, the bid request does not depend on a contact.
        chkCarrierBidRequest.Enabled = mintLoadTypeID <> BridaLin.clsTFEnums.LoadTypeID.Dedicated

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' CustomerOrderID is the only thing that needs to be set when the form is first loaded
    ''' The rest of the form can then take care of itself.
    ''' </summary>
    Public WriteOnly Property CustomerOrderID() As Integer
        Set(ByVal Value As Integer)
            Dim dt As DataTable
            Try

                Dim dr As DataRow

                ' The ID is stored before the lookup, so it stays set even if the lookup below
                ' fails.
                mintCustomerOrderID = Value
                dt = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).GetCustomerOrder( _
                    pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintCustomerOrderID, pobjUser.UserName).Tables(0)
                If dt.Rows.Count = 0 Then
                    Throw New Exception("Error retrieving customer order from database.")
                End If

                'Grab ALL of the variables we will need from the dataset
                dr = dt.Rows(0)
                ' Nz turns a null field into 0, which UpdateUI reads as having no contact.
                mintCostAgentContactID = Nz(dr("CostAgentContactID"), 0)
                mintChargeAgentContactID = Nz(dr("ChargeAgentContactID"), 0)
                mintOrderContactID = Nz(dr("OrderContactID"), 0)
                mintLoadTypeID = Nz(dr("LoadTypeID"), 0)
                dr = Nothing

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' This runs on success and failure, so the boxes reflect whatever was loaded.
                Me.UpdateUI()
                ' dt is still Nothing if GetCustomerOrder threw.
                If Not dt Is Nothing Then dt.Dispose()
            End Try
        End Set
    End Property

#End Region

#Region " Events "

    Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrint.LinkClicked
        Try
            ' Reports are added in checkbox order; the array grows by one per checked box, so two
            ' checked boxes give two entries.
            Dim arstrReportsToPrint() As String
            Dim intReportCount As Integer = 0

            If Me.chkCustomerOrderSummarySheet.Checked Then
                ReDim Preserve arstrReportsToPrint(intReportCount)
                arstrReportsToPrint(intReportCount) = "Quote Summary Sheet"
                intReportCount = intReportCount + 1
            End If
            If Me.chkCustomerRateConfirmation.Checked AndAlso Me.chkCustomerRateConfirmation.Enabled Then
                ReDim Preserve arstrReportsToPrint(intReportCount)
                arstrReportsToPrint(intReportCount) = "Customer Rate Confirmation"
                intReportCount = intReportCount + 1
            End If
            If Me.chkCarrierRateConfirmation.Checked Then
                ReDim Preserve arstrReportsToPrint(intReportCount)
                arstrReportsToPrint(intReportCount) = "Carrier Rate Confirmation"
                intReportCount = intReportCount + 1
            End If
            If Me.chkCarrierBidRequest.Checked Then
                ReDim Preserve arstrReportsToPrint(intReportCount)
                arstrReportsToPrint(intReportCount) = "Carrier Bid Request"
                intReportCount = intReportCount + 1
            End If

            ' ReturnForm must be a frmQuote; otherwise the cast throws and the dialog stays open.
            CType(Me.ReturnForm, frmQuote).SetPrintParameters(arstrReportsToPrint, Me.txtComments.Text, Me.chkPreview.Checked)

            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = DialogResult.Cancel
    End Sub
#End Region

#Region " Overrides "
    ''' <summary>
    ''' Force form closing event for this form to raise errors
    ''' </summary>
    ''' <remarks>Make sure that your form allows the closing operation if at all possible</remarks>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base handler runs, so the base sees no pending change
        ' when this dialog closes.
        Me.Modified = False
        MyBase.OnClosing(e)

    End Sub
#End Region


End Class
