' A modal options dialog that collects an invoice date and a first invoice number, and checks both
' when OK is clicked. On success it hands them to ReturnForm through SetCreateInvoicesOptions and
' closes with OK, while Cancel closes without passing anything. Each exit path clears Modified
' first.
Option Compare Text

Imports System.ComponentModel

Public Class frmCreateInvoicesOptions
    Inherits frmTFBase

#Region "Constructors..."

#Region "New..."
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub
#End Region

#End Region

#Region "Methods..."

#Region "InitializeForm..."
    Private Sub InitializeForm()
        MyBase.TFInitializeForm()
        ' Defaults the date to today, so OK can succeed without the user touching it.
        Me.datInvoiceDate.Value = Today
    End Sub
#End Region

#Region "OnClosing..."
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub
#End Region

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            If Me.datInvoiceDate.Value = Nothing Then Throw New Exception("Please specify invoice date.")
            ' IsNumeric only checks that the text parses as a number, and the trimmed text is what
            ' gets passed on, not a converted value.
            If Not IsNumeric(Me.txtFirstInvoiceNumber.Text) Then Throw New Exception("Please enter a valid first invoice number for the invoices that will be created.")
            ReturnForm.SetCreateInvoicesOptions(Me.datInvoiceDate.IntValue, Trim(Me.txtFirstInvoiceNumber.Text))
            Modified = False
            ' Setting DialogResult ends a ShowDialog call. A validation error skips this line, so
            ' the dialog stays open.
            MyBase.DialogResult = DialogResult.OK
        Catch eX As Exception
            ShowErrorMsg(eX, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        MyBase.DialogResult = DialogResult.Cancel
    End Sub
#End Region
End Class
