''' <summary>
''' Edits one discount row in a modal dialog. SetDiscountDataRow must run first: it keeps the row
''' and fills the fields from it. Save writes the fields back into that same row and closes with OK,
''' while Cancel closes without touching the row. Discount and rebate are stored as fractions and
''' shown as percentages, so 0.125 loads as 12.5 and saves back as 0.125.
''' </summary>
Public Class frmRateProfilePricingDiscount
    ''' <summary>
    ''' Row set by SetDiscountDataRow and written in place by Save, so it must be set before Save is
    ''' clicked.
    ''' </summary>
    Private mobjDRDiscount As DataRow
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub
    Private Sub InitializeForm()
        TFInitializeForm()
        ' Runs after InitializeComponent. Two decimals on both percentage fields keep a fraction
        ' stored with four decimal places whole.
        tfdecRebate.NumberOfDecimals = 2
        tfdecDiscount.NumberOfDecimals = 2
    End Sub

    ''' <summary>
    ''' The type string only labels the dialog and is never written to the row.
    ''' </summary>
    Public Sub SetDiscountDataRow(ByVal objDRDiscount As DataRow, ByVal strDiscountType As String)
        Try
            mobjDRDiscount = objDRDiscount
            lblDiscountType.Text = strDiscountType
            txtFromValue.Text = basMain.Nz(objDRDiscount("FilterValue1"))
            txtToValue.Text = basMain.Nz(objDRDiscount("FilterValue2"))
            tfdecDiscount.Value = basMain.Nz(objDRDiscount("Discount"), 0) * 100
            tfdecRebate.Value = basMain.Nz(objDRDiscount("Rebate"), 0) * 100
            tfdecMinimumCharge.Value = basMain.Nz(objDRDiscount("MinimumCharge"), 0)
            tfdecMaximumCharge.Value = basMain.Nz(objDRDiscount("MaximumCharge"), 0)
        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            With mobjDRDiscount
                .Item("FilterValue1") = txtFromValue.Text
                .Item("FilterValue2") = txtToValue.Text
                .Item("Discount") = tfdecDiscount.Value / 100
                .Item("Rebate") = tfdecRebate.Value / 100
                .Item("MinimumCharge") = tfdecMinimumCharge.Value
                .Item("MaximumCharge") = tfdecMaximumCharge.Value
            End With
            ' Reached only after every column is written. If any assignment throws, the error is
            ' shown and the dialog stays open.
            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
