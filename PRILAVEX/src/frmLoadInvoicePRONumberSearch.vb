''' <summary>
''' Collects PRO numbers typed one per line and passes them back to the calling search form. OK
''' trims the text, assigns its lines to the PRONumberSearchList of ReturnForm (cast to
''' frmLoadInvoiceSearch), clears Modified and closes with OK. Cancel clears Modified and closes.
''' UpdateUI enables OK only while Modified is set and mbIsReadOnly is not. OnResize keeps the links
''' at the bottom right using the margin captured in the constructor.
''' </summary>
Public Class frmLoadInvoicePRONumberSearch
    Private mobjDRLoadInvoice As DataRow
    Private mbIsReadOnly As Boolean
    Private mbActivated As Boolean = False
    Private mnLinkBottomMargin As Integer = -1

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Measured from the designer layout before any resize, so OnResize keeps lnkOk this far
        ' above the bottom; -1 means not measured yet.
        mnLinkBottomMargin = Me.ClientSize.Height - lnkOk.Top

        InitializeForm()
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

        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim bHadError As Boolean

        Try
            bHadError = False

            ' Trimming first drops blank lines at both ends, so Lines below yields no empty
            ' entries there.
            txtPRONumbers.Text = txtPRONumbers.Text.Trim

            ' If ReturnForm is not a frmLoadInvoiceSearch, the cast throws, the error is shown and
            ' the dialog stays open.
            CType(ReturnForm, frmLoadInvoiceSearch).PRONumberSearchList = txtPRONumbers.Lines

            Modified = False

            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            bHadError = True

            ShowErrorMsg(ex, False)
        Finally
            If bHadError Then UpdateUI()
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        lnkOk.Enabled = (Modified And Not mbIsReadOnly)

        MyBase.UpdateUI()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            If Populating = True Then Exit Sub

            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)

                lnkCancel.Left = fraMain.Width - lnkCancel.Width - 5
                lnkOk.Left = lnkCancel.Left - lnkOk.Width - 10
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                If mnLinkBottomMargin >= 0 Then lnkOk.Top = Me.ClientSize.Height - mnLinkBottomMargin

                ' With lnkOk.Top 300 and fraMain.Top 8, the height is 300 - 16 - 3 = 281.
                fraMain.Height = lnkOk.Top - (fraMain.Top * 2) - 3

                lnkCancel.Top = lnkOk.Top
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmALoadInvoiceReferenceNumber_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mbActivated = False Then
            txtPRONumbers.Focus()
            mbActivated = True
        End If
    End Sub

End Class
