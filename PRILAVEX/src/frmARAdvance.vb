' Records an advance receipt for a bill-to contact as a modal dialog. The constructor fills the
' receipt types and bank accounts, and callers set LoadInvoiceID and BillToContactID before the
' user saves. The CreditCardID setter checks the card through IContacts and shows its description.
' Saving validates the entry, calls IInvoices.SaveARTransaction and closes with OK. UpdateUI
' switches the number label and the card link by receipt type; because of Option Compare Text,
' those type comparisons ignore case.
Option Compare Text
Option Explicit On 

Imports BridaLin
Imports Microsoft.VisualBasic

Public Class frmARAdvance
    Inherits frmTFBase

    Private mintLoadInvoiceID As Integer
    ''' <summary>
    ''' Nonzero only after the CreditCardID setter has found exactly one matching card record.
    ''' </summary>
    Private mintCreditCardID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Call InitializeForm()
    End Sub

    Public Property CreditCardID() As Integer
        Get
            Return mintCreditCardID
        End Get
        Set(ByVal value As Integer)
            Dim dsRec As DataSet
            Try
                ' Looking up a card returning zero rows or several rows throws, and the Catch then
                ' clears both the ID and the description. If the call itself throws, dsRec stays
                ' Nothing, which the Finally check allows for.
                dsRec = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactCreditCards(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, 0, "", pobjUser.UserName)
                If dsRec.Tables(0).Rows.Count = 1 Then
                    mintCreditCardID = value
                    ' A card named "Visa" with last four "1234" shows as "Visa (1234)".
                    txtCreditCardDescription.Text = dsRec.Tables(0).Rows(0).Item("CreditCardName").ToString() & " (" & dsRec.Tables(0).Rows(0).Item("CreditCardNumberLast4").ToString() & ")"
                Else
                    Throw New Exception("Credit card record not found.")
                End If
            Catch x As Exception
                Call ShowErrorMsg(x, False)
                mintCreditCardID = 0
                txtCreditCardDescription.Text = ""
            Finally
                If Not dsRec Is Nothing Then dsRec.Dispose()
            End Try
        End Set
    End Property

    Private Sub InitializeForm()

        Dim dtBankAccofunts As DataTable
        Dim drAcct As DataRow

        Try
            ' Populating stays True through setup and is reset in Finally, so UpdateUI always runs
            ' once, even if loading fails.
            Populating = True
            Call TFInitializeForm()

            datReceiptDate.Value = Today

            With cboReceiptType
                .Items.Add("Check")
                .Items.Add("Credit Card")
                .Items.Add("PayPal")
                .Items.Add("Credit Memo")
                .Items.Add("Debit Memo")
                .Items.Add("Wire Transfer")
                ' Index 0 makes Check the default, so the label starts as "Check #" and the card
                ' link starts disabled.
                .SelectedIndex = 0
            End With

            dtBankAccofunts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetBankAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, 0, "", "", "", "", True, pobjUser.UserName).Tables(0)
            cboBankAccount.Items.Clear()
            ' The blank item has ID 0, so a user who leaves it selected is rejected on save. When
            ' no accounts come back, the list stays empty and save also fails with the funding
            ' account message.
            If dtBankAccofunts.Rows.Count > 0 Then
                'Add an empty line
                cboBankAccount.Items.Add(New ComboItem("", 0, ""))
                For Each drAcct In dtBankAccofunts.Rows
                    cboBankAccount.Items.Add(New ComboItem(CStr(drAcct("AccountName")), CInt(drAcct("BankAccountID"))))
                Next drAcct
            End If
        Catch x As Exception
            ' Loading errors propagate out of the constructor to whoever creates the form.
            Throw x
        Finally
            If Not dtBankAccofunts Is Nothing Then dtBankAccofunts.Dispose()
            drAcct = Nothing
            Populating = False
            Call UpdateUI()
        End Try
    End Sub

    Public Property LoadInvoiceID() As Integer
        Get
            Return mintLoadInvoiceID
        End Get
        Set(ByVal Value As Integer)
            Try
                mintLoadInvoiceID = Value
            Catch x As Exception
                Call ShowErrorMsg(x, False)
            End Try
        End Set
    End Property

    Private mintBillToContactID As Integer
    Public Property BillToContactID() As Integer
        Get
            Return mintBillToContactID
        End Get
        Set(ByVal Value As Integer)
            Try
                mintBillToContactID = Value
            Catch x As Exception
                Call ShowErrorMsg(x, False)
            End Try
        End Set
    End Property

    Public Overrides Sub UpdateUI()
        lblReceiptNumber.Text = CStr(IIf(cboReceiptType.Text = "Check", "Check #", "Reference #"))
        lnkGetCreditCard.Enabled = cboReceiptType.Text = "Credit Card"
        Call MyBase.UpdateUI()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Clearing Modified before setting DialogResult closes the modal dialog without treating
        ' the form as having unsaved changes.
        Modified = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Dim intReceiptID As Integer
        Dim decReceiptAmount As Decimal
        Dim intFundsAccountID As Integer
        Dim intCreditCardID As Integer
        Dim blnHasErrors As Boolean
        Try
            blnHasErrors = False
            intReceiptID = 0
            decReceiptAmount = tfdecReceiptAmount.Value
            ' The checks run in order and the first failure is shown. Zero is rejected but
            ' negative amounts pass.
            If cboReceiptType.Text = "" Then Throw New Exception("Please select receipt type.")
            If decReceiptAmount = 0 Then Throw New Exception("Receipt amount must be non-zero.")
            If txtReceiptNumber.Text = "" Then Throw New Exception("Receipt number cannot be blank.")
            If cboBankAccount.SelectedItem Is Nothing Then
                intFundsAccountID = 0
            Else
                intFundsAccountID = CType(cboBankAccount.SelectedItem, ComboItem).ID
            End If
            If intFundsAccountID = 0 Then Throw New Exception("Please select a funding account for this advance.")
            ' A card chosen earlier is ignored unless the type is currently Credit Card; otherwise
            ' 0 is sent.
            If cboReceiptType.Text = "Credit Card" Then
                intCreditCardID = mintCreditCardID
            Else
                intCreditCardID = 0
            End If

            ' Receipt ID 0 is passed, along with the caller-set bill-to contact, the invoice ID (0
            ' if never set) and the date as an integer from IntValue.
            intReceiptID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).SaveARTransaction(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                intReceiptID, mintBillToContactID, 0, cboReceiptType.Text, txtReceiptNumber.Text, _
                                txtMemoReason.Text, CInt(datReceiptDate.IntValue), decReceiptAmount, 0, mintLoadInvoiceID, _
                                intFundsAccountID, intCreditCardID, pobjUser.UserName)
            Modified = False
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch x As Exception
            ' On failure the form stays open and UpdateUI refreshes the label and link state. A
            ' successful save skips this because the dialog is closing.
            blnHasErrors = True
            Call ShowErrorMsg(x, False)
        Finally
            If blnHasErrors Then Call UpdateUI()
        End Try
    End Sub

    Private Sub lnkGetCreditCard_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetCreditCard.LinkClicked
        Dim frmSearch As frmCreditCardSearch

        Try
            frmSearch = New frmCreditCardSearch
            ' The search dialog gets a reference back to this form, is shown modally owned by
            ' pfrmMDIMain, and is disposed in Finally.
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            If Not frmSearch Is Nothing Then frmSearch.Dispose()
        End Try
    End Sub
End Class
