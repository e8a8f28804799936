' Records an advance payment for a load invoice and agent contact. The constructor fills the
' payment types and loads the bank accounts from the GL codes service. The caller sets
' LoadInvoiceID and AgentContactID before the user saves. Saving checks the inputs, sends one AP
' transaction to the invoices service and closes the dialog with OK. Option Compare Text makes the
' string tests below ignore case.
Option Compare Text
Imports PRILAVEX.basStringUtils
Imports BridaLin

Public Class frmAPAdvance
    Inherits frmTFBase

    ''' <summary>
    ''' Passed on save as the load invoice; it stays 0 if the caller never sets it.
    ''' </summary>
    Private mintLoadInvoiceID As Integer
    Private mintAgentContactID As Integer

    Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Dim datData As DataTable
        Dim drwData As DataRow
        Dim objRef As IGLCodes
        Try
            ' Populating stays true while the lists are filled, and the Finally block turns it off
            ' and refreshes the labels.
            Populating = True
            TFInitializeForm()

            datPaymentDate.Value = Today

            With cboPaymentType
                .Items.Add("Check")
                .Items.Add("Credit Card")
                .Items.Add("PayPal")
                .Items.Add("Credit Memo")
                .Items.Add("Debit Memo")
                .Items.Add("Wire Transfer")
                .Items.Add("ComData Will Call")
                ' Index 0 is "Check", so the number label starts as "Check #".
                .SelectedIndex = 0
            End With

            objRef = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes)
            datData = objRef.GetBankAccounts(pRequestSettings, pobjUser.CompanyID, _
                          pobjUser.SearchContextSubscriberID, 0, _
                          "", "", "", "", True, pobjUser.UserName).Tables(0)
            cboBankAccount.Items.Clear()
            If datData.Rows.Count > 0 Then
                ' The blank first entry has ID 0, which the save check rejects. It is added only
                ' when accounts exist. With no rows the list stays empty, and saving fails the
                ' account check.
                cboBankAccount.Items.Add(New ComboItem("", 0, ""))
                For Each drwData In datData.Rows
                    cboBankAccount.Items.Add(New ComboItem(CStr(drwData("AccountName")), _
                                CInt(drwData("BankAccountID"))))
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' datData is Nothing if GetBankAccounts threw before the assignment.
            If Not datData Is Nothing Then
                datData.Dispose()
            End If
            drwData = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub
    Public Property LoadInvoiceID() As Integer
        Get
            Return mintLoadInvoiceID
        End Get
        Set(ByVal Value As Integer)
            Try
                mintLoadInvoiceID = Value
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    Public Property AgentContactID() As Integer
        Get
            Return mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Try
                mintAgentContactID = Value
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property
    Public Overrides Sub UpdateUI()
        ' Because of Option Compare Text, any casing of "Check" gives "Check #"; every other type
        ' gives "Reference #".
        lblPaymentNumber.Text = CStr(IIf(cboPaymentType.Text = "Check", "Check #", "Reference #"))
        MyBase.UpdateUI()
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Dim decPaymentAmount As Decimal
        Dim intAPTransactionID As Integer
        Dim intBankAccountID As Integer
        Dim objRef As IInvoices

        Try
            ' The transaction ID is always 0 when it is passed to SaveAPTransaction.
            intAPTransactionID = 0
            decPaymentAmount = tfdecPaymentAmount.Value

            ' The checks run in this order, and only the first failing message is shown by the
            ' Catch. The dialog stays open so the user can correct the entry.
            If cboPaymentType.Text = "" Then
                Throw New Exception("Please select payment type.")
            End If

            If decPaymentAmount <= Decimal.Zero Then
                Throw New Exception("Payment amount must be greater than zero.")
            End If

            If txtPaymentNumber.Text = "" Then
                Throw New Exception("Payment number cannot be blank.")
            End If

            ' No selection and the blank entry both give 0. For example, picking an account with
            ' ID 7 passes 7 on to the save.
            intBankAccountID = If(cboBankAccount.SelectedItem Is Nothing, _
                             0, CType(cboBankAccount.SelectedItem, ComboItem).ID)
            If intBankAccountID = 0 Then
                Throw New Exception("Please select a funding account for this " & _
                                     "advance.")
            End If

            objRef = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            ' The date goes in as an integer taken from the date control's IntValue.
            intAPTransactionID = objRef.SaveAPTransaction(pRequestSettings, pobjUser.CompanyID, _
                                             pobjUser.SubscriberID, intAPTransactionID, mintAgentContactID, _
                                             0, cboPaymentType.Text, txtPaymentNumber.Text, _
                                             txtMemoReason.Text, CInt(datPaymentDate.IntValue), decPaymentAmount, _
                                             0, mintLoadInvoiceID, intBankAccountID, _
                                             pobjUser.UserName)
            Modified = False
            ' Setting DialogResult on a modally shown form closes it. A failed save never reaches
            ' this line.
            DialogResult = DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' This runs on success and on failure, so the label matches the current payment type.
            UpdateUI()
        End Try
    End Sub
End Class
