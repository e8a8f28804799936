' A modal dialog that collects the reason for overriding the system routing recommendations: a
' category picked from a fixed list and a required free-text explanation. OK checks both values
' and passes them to the frmShipmentRouter held in ReturnForm through SetOverrideReason. It then
' closes with DialogResult OK; Cancel closes with DialogResult Cancel.
Option Compare Text
Partial Public Class frmShipmentRouteReason

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#Region " Form Code "

#Region " Form Level Procedures "

    Private Sub InitializeForm()
        TFInitializeForm()

        ' The four categories are hard-coded, and SelectedIndex 0 preselects the first one, so the
        ' category check in OK passes unless the combo text has been cleared.
        With cboOverrideReason
            .Items.Add("Customer Request")
            .Items.Add("Equipment Availability")
            .Items.Add("Special Delivery Requirements")
            .Items.Add("Price")

            .SelectedIndex = 0
        End With

    End Sub


#End Region

#Region " Control Event Procedures "

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Try
            ' Validation works by throwing. The Catch below shows the message and never sets
            ' DialogResult, so the dialog stays open for correction. A comment made only of spaces
            ' fails the Trim check.
            If cboOverrideReason.Text = "" Then Throw New System.Exception("Please select an override reason category.")
            If Trim(txtOverrideComments.Text) = "" Then Throw New System.Exception("Please enter an explanation for overriding the system routing recommendations.")

            ' The reason is handed to the router before DialogResult is set, so it is stored
            ' before the dialog closes. If ReturnForm is not a frmShipmentRouter, the cast throws
            ' and the Catch shows the error instead of closing.
            CType(ReturnForm, frmShipmentRouter).SetOverrideReason(cboOverrideReason.Text, Trim(txtOverrideComments.Text))

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

#End Region

#Region " Inherited Procedures "
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is forced to False before MyBase.OnClosing runs, so the base class sees the
        ' form as unchanged whether it closes by OK, Cancel or the window box.
        Me.Modified = False

        MyBase.OnClosing(e)
    End Sub
#End Region

#End Region

End Class
