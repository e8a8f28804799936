' Collects invoice output choices and passes them back to the form that opened this dialog. The
' click handler derives print, preview and extract flags from the options, then calls
' SetPrintParameters on ReturnForm according to its runtime type. Only frmInvoice accepts the
' extract flag. Success sets DialogResult to OK; any exception is shown and DialogResult stays
' unset.
Option Strict On
Option Explicit On

Imports BridaLin

Public Class frmPrintInvoice
  Inherits frmTFBase

  Public Sub New()
    InitializeComponent()
    InitializeForm()
  End Sub

  Private Sub InitializeForm()
    TFInitializeForm()
    chkPreview.Checked = True
    UpdateUI()
  End Sub

  Public Overrides Sub UpdateUI()
    ' Extract mode relabels the link and disables preview, because extract never previews.
    lnkPrint.Text = CStr(IIf(optConsolidatedInvoiceExtract.Checked, "Extract", "Print"))

    chkPreview.Enabled = Not optConsolidatedInvoiceExtract.Checked

    MyBase.UpdateUI()
  End Sub

  Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) _
                Handles lnkPrint.LinkClicked
    Try
      Dim makeExtract As Boolean
      Dim printInvoices As Boolean
      Dim showPreview As Boolean

      ' Extract forces printing on and preview off whatever the check box says; otherwise, with
      ' optPrintInvoices unchecked, printInvoices is False.
      If (optConsolidatedInvoiceExtract.Checked) Then
        showPreview = False
        printInvoices = True
        makeExtract = True
      Else
        showPreview = chkPreview.Checked
        printInvoices = optPrintInvoices.Checked
        makeExtract = False
      End If

      ' Choosing extract makes the other three caller types throw, so the error is shown and the
      ' dialog stays open; an unlisted caller type always throws.
      If (TypeOf (ReturnForm) Is frmInvoiceFollowUp) Then
        If (makeExtract) Then Throw (New System.Exception("Extract not supported from this screen."))
        CType(ReturnForm, frmInvoiceFollowUp).SetPrintParameters(printInvoices, showPreview)

      ElseIf (TypeOf (ReturnForm) Is frmInvoice) Then
        CType(ReturnForm, frmInvoice).SetPrintParameters(printInvoices, showPreview, makeExtract)

      ElseIf (TypeOf (ReturnForm) Is frmInvoicePrintBatch) Then
        If (makeExtract) Then Throw (New System.Exception("Extract not supported from this screen."))
        CType(ReturnForm, frmInvoicePrintBatch).SetPrintParameters(printInvoices, showPreview)

      ElseIf (TypeOf (ReturnForm) Is frmInvoiceSearch) Then
        If (makeExtract) Then Throw (New System.Exception("Extract not supported from this screen."))
        CType(ReturnForm, frmInvoiceSearch).SetPrintParameters(printInvoices, showPreview)

      Else
        Throw (New System.Exception("Unknown return form value."))
      End If

      DialogResult = System.Windows.Forms.DialogResult.OK
    Catch ex As System.Exception
      ShowErrorMsg(ex, False)
    End Try
  End Sub

  Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) _
                Handles lnkCancel.LinkClicked
    DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    ' Cleared first so the base closing logic sees this dialog as unmodified.
    Modified = False
    MyBase.OnClosing(e)
  End Sub

  Public WriteOnly Property ForcePreview() As Boolean
    Set(ByVal value As Boolean)
      ' InitializeForm also checks the box, so this only locks it; a later UpdateUI call with
      ' extract off enables it again.
      chkPreview.Checked = value
      chkPreview.Enabled = False
    End Set
  End Property
End Class
