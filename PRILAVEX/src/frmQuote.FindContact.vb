' Opens a contact search dialog for whichever quote section mstrContactType names, prefilling its
' criteria from that section's fields. When any name, city, state, zip or code criterion is
' present, the search runs before the dialog is shown, so results are ready when it opens. The
' dialog is modal; afterwards it is disposed and the form's UI refreshed, even after an error.
' Option Compare Text makes the Select Case labels and the empty-string tests case-insensitive.
Option Compare Text
Option Explicit On

Partial Public Class frmQuote
    Inherits frmTFBase

    Private Sub FindContact()
        Dim frmSearch As frmContactSearch
        Dim strButtonType As String
        Dim strText As String
        Dim strName As String
        Dim strCity As String
        Dim strState As String
        Dim strZip As String
        Dim strCountry As String
        Dim strPhone1 As String
        Dim strContactCode As String

        Try
            frmSearch = New frmContactSearch

            ' An unmatched type leaves every criterion Nothing, and VB treats Nothing as equal to
            ' "", so no search runs and the dialog opens blank.
            Select Case mstrContactType
                Case "Shipper"
                    strButtonType = "Shipper"
                    strText = "Select Shipping/Vendor Contact"
                    strContactCode = txtShipperContactCode.Text
                    strName = txtShipperName.Text
                    strCity = txtShipperCity.Text
                    strState = txtShipperState.Text
                    strZip = txtShipperZip.Text
                    strCountry = tfcouShipperCountry.Value
                    strPhone1 = tfphoShipperContactPersonPhone.Text
                Case "Consignee"
                    strButtonType = "Consignee"
                    strText = "Select Consignee Contact"
                    strContactCode = txtConsigneeContactCode.Text
                    strName = txtConsigneeName.Text
                    strCity = txtConsigneeCity.Text
                    strState = txtConsigneeState.Text
                    strZip = txtConsigneeZip.Text
                    strCountry = tfcouConsigneeCountry.Value
                    strPhone1 = tfphoConsigneeContactPersonPhone.Text
                Case "BillTo"
                    strButtonType = "BillTo"
                    strText = "Select Bill To Contact"
                    strContactCode = txtBillToContactCode.Text
                    strName = txtBillToContactName.Text
                    strCity = txtBillToCity.Text
                    strState = txtBillToState.Text
                    strZip = txtBillToZip.Text
                    strCountry = tfcouBillToCountry.Value
                Case "Order"
                    strButtonType = "Order"
                    strText = "Select Requested By Contact"
                    strContactCode = txtOrderContactCode.Text
                    strName = txtOrderContactName.Text
                    ' The requested-by section has no address fields, so only code and name are
                    ' prefilled and the country comes from the user's default.
                    strCountry = pobjUser.DefaultCountry
                ' ChargeAgent maps to the BillAs search type but sets no criteria, so no search
                ' runs before the dialog opens.
                Case "ChargeAgent"
                    strButtonType = "BillAs"
                    strText = "Select Bill As Carrier Contact"
            End Select

            With frmSearch
                .ContactCode = strContactCode
                .ContactType = strButtonType
                .ContactName = strName
                .ContactCity = strCity
                .ContactState = strState
                .ContactZip = strZip
                .ContactCountry = strCountry
                ' Country is not a trigger, so a prefilled country alone opens the dialog without
                ' results.
                If strName <> "" Or strCity <> "" Or strState <> "" Or strZip <> "" Or
                    strContactCode <> "" Then
                    .Search()
                End If
                .ReturnForm = Me
                .Text = strText
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The Nothing check covers a constructor failure, where frmSearch was never assigned;
            ' UpdateUI runs whether the dialog closed normally or an error was shown.
            If frmSearch IsNot Nothing Then frmSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

End Class
