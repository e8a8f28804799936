Option Explicit On

Public Class frmGetNextCheckNumber
    Inherits frmTFBase

    Private mintBankAccountID As Integer

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Stores the given bank account ID and initializes the form
    ''' </summary>
    ''' <param name="intBankAccountID">[in] ID of the bank account</param>
    ''' --------------------------------------------------------------------------------
    Public Sub New(ByVal intBankAccountID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        mintBankAccountID = intBankAccountID
        ' Runs inside the constructor, so a failed lookup throws out of New and the caller never
        ' gets a form to show.
        InitializeForm()
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieves the next check number for the given bank account
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub InitializeForm()

        Try

            Dim robjInvoices As BridaLin.IInvoices
            Dim intNextCheckNumber As Integer

            TFInitializeForm()

            'Retrieve next check number
            robjInvoices = DirectCast(basMain.pobjRemotingHelper.GetObject _
                                            (System.Type.GetType("BridaLin.IInvoices,BridaLin")), _
                                            BridaLin.IInvoices)
            intNextCheckNumber = robjInvoices.GetNextCheckNumber _
                                    (basMain.pRequestSettings,
                                     basMain.pobjUser.CompanyID, _
                                     basMain.pobjUser.SubscriberID, _
                                     mintBankAccountID, _
                                     basMain.pobjUser.UserName)

            'Make sure something was returned
            If intNextCheckNumber = 0 Then
                ' Zero is treated as no number found, so a check number of 0 is never offered.
                Throw New Exception("Unable to retrieve next check number for the specified bank account.")
            End If

            'Set the check number on the form
            tfdecPaymentNumber.Value = intNextCheckNumber

        Catch excp As Exception
            Throw excp
        End Try

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        ' Late-bound through CObj, so the calling form must expose a writable NextCheckNumber at
        ' run time, or this click fails. The decimal value is passed as entered.
        CObj(ReturnForm).NextCheckNumber = tfdecPaymentNumber.Value
        Modified = False
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        ' Nothing is written back to the calling form on this path.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
