' A dialog that edits the ReferenceNumber column of a load invoice DataRow handed in by the
' caller. SetLoadInvoiceDataRow has to be called before the form is shown. It fills the text box
' while Populating is raised and then clears Modified. OK writes the text back into that same row
' and closes with DialogResult.OK, while Cancel closes without touching the row. UpdateUI enables
' OK only while Modified is set and the form is not read-only.
Option Strict On
Option Explicit On

Public Class frmLoadInvoiceReferenceNumber
    Inherits frmTFBase
    Private mobjDRLoadInvoice As DataRow
    Private mbIsReadOnly As Boolean
    Private mbActivated As Boolean = False
    Private mnLinkBottomMargin As Integer = -1
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Captures the designer's gap between the OK link and the bottom of the client area, so
        ' OnResize can keep both links that distance from the bottom edge.
        mnLinkBottomMargin = Me.ClientSize.Height - lnkOk.Top

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub
    Public Sub SetLoadInvoiceDataRow(ByRef objDR As DataRow, ByVal bIsReadOnly As Boolean)
        Dim bError As Boolean

        Try
            bError = False
            Populating = True

            mobjDRLoadInvoice = objDR
            mbIsReadOnly = bIsReadOnly

            txtReferenceNumber.Text = mobjDRLoadInvoice("ReferenceNumber").ToString()
        Catch ex As Exception
            bError = True
            Throw ex
        Finally
            ' When loading fails, Populating stays True, so OnResize keeps skipping layout, and
            ' the exception is rethrown to the caller.
            If Not bError Then
                Populating = False
                Modified = False
                UpdateUI()
            End If
        End Try
    End Sub
    Private Sub InitializeForm()

        Try
            TFInitializeForm()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Modified = False
            UpdateUI()
        End Try
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim bError As Boolean

        Try
            bError = False

            ' The field refers to the caller's own row, so the new value lands there directly.
            mobjDRLoadInvoice("ReferenceNumber") = txtReferenceNumber.Text
            Modified = False
            DialogResult = DialogResult.OK
        Catch ex As Exception
            bError = True
            ShowErrorMsg(ex, False)
        Finally
            If bError Then
                UpdateUI()
            End If
        End Try
    End Sub


    Public Overrides Sub UpdateUI()
        lnkOk.Enabled = Modified And Not mbIsReadOnly

        MyBase.UpdateUI()
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            ' The form is not going to resize while populating the form
            ' --> No need to process any extra code
            If Populating Then Exit Sub

            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = ClientSize.Width - (fraMain.Left * 2)

                ' Right-aligns Cancel 5 pixels inside the frame and places OK 10 pixels to its
                ' left.
                lnkCancel.Left = fraMain.Width - lnkCancel.Width - 5
                lnkOk.Left = lnkCancel.Left - (lnkOk.Width) - 10
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                If mnLinkBottomMargin >= 0 Then lnkOk.Top = Me.ClientSize.Height - mnLinkBottomMargin

                ' Example: with client height 200 and a margin of 30, OK's top is 170. With a
                ' frame top of 8, the frame height is 170 - 16 - 3 = 151.
                fraMain.Height = lnkOk.Top - (fraMain.Top * 2) - 3
                lnkCancel.Top = lnkOk.Top
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmALoadInvoiceReferenceNumber_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focuses the text box on the first activation only, so later activations leave focus
        ' where the user put it.
        If Not mbActivated Then
            txtReferenceNumber.Focus()
            mbActivated = True
        End If
    End Sub

End Class
