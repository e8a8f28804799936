''' <summary>
''' Lets the user enter a freight amount and passes it to the calling frmShipmentRouter before
''' closing with OK; Cancel closes without passing anything back.
''' </summary>
Public Class frmLoadRateManualEntry
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
    End Sub


    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            Dim decFreight As Decimal = Me.tfdecFreightAmount.Value
            ' ReturnForm must be a frmShipmentRouter, or the cast throws, the Catch rethrows, and
            ' DialogResult is never set, so the dialog does not close with OK.
            CType(Me.ReturnForm, frmShipmentRouter).ManuallyEnteredFreightRate = decFreight
            Me.Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
