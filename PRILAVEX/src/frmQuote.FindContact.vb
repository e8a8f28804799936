Option Compare Text
Option Explicit On

Partial Public Class frmQuote
    Inherits frmTFBase

    ''' <summary>
    ''' Opens a modal contact search for the party named by mstrContactType, prefilled from that
    ''' party's fields. It searches at once when any of code, name, city, state or zip is set.
    ''' </summary>
    Private Sub FindContact()
        Dim mfrmContactSearch As frmContactSearch
        Dim mstrButtonType As String
        Dim mstrText As String
        Dim mstrName As String
        Dim mstrCity As String
        Dim mstrState As String
        Dim mstrZip As String
        Dim mstrCountry As String
        Dim mstrPhone1 As String
        Dim mstrContactCode As String

        Try
            mfrmContactSearch = New frmContactSearch

            ' Option Compare Text makes these case matches case-insensitive. Any other value
            ' leaves every field Nothing, which VB treats as equal to "", so no search runs.
            Select Case mstrContactType
                Case "Shipper"
                    mstrButtonType = "Shipper"
                    mstrText = "Select Shipping/Vendor Contact"
                    mstrContactCode = txtShipperContactCode.Text
                    mstrName = txtShipperName.Text
                    mstrCity = txtShipperCity.Text
                    mstrState = txtShipperState.Text
                    mstrZip = txtShipperZip.Text
                    mstrCountry = tfcouShipperCountry.Value
                    mstrPhone1 = tfphoShipperContactPersonPhone.Text
                Case "Consignee"
                    mstrButtonType = "Consignee"
                    mstrText = "Select Consignee Contact"
                    mstrContactCode = txtConsigneeContactCode.Text
                    mstrName = txtConsigneeName.Text
                    mstrCity = txtConsigneeCity.Text
                    mstrState = txtConsigneeState.Text
                    mstrZip = txtConsigneeZip.Text
                    mstrCountry = tfcouConsigneeCountry.Value
                    mstrPhone1 = tfphoConsigneeContactPersonPhone.Text
                Case "BillTo"
                    mstrButtonType = "BillTo"
                    mstrText = "Select Bill To Contact"
                    mstrContactCode = txtBillToContactCode.Text
                    mstrName = txtBillToContactName.Text
                    mstrCity = txtBillToCity.Text
                    mstrState = txtBillToState.Text
                    mstrZip = txtBillToZip.Text
                    mstrCountry = tfcouBillToCountry.Value
                Case "Order"
                    mstrButtonType = "Order"
                    mstrText = "Select Requested By Contact"
                    mstrContactCode = txtOrderContactCode.Text
                    mstrName = txtOrderContactName.Text
                    ' Requested By has no address fields, so only the code or name can trigger a
                    ' search; the user's default country is passed along.
                    mstrCountry = pobjUser.DefaultCountry
                ' Only the type and title are set here, so this dialog always opens without a
                ' search.
                Case "ChargeAgent"
                    ' The dialog type differs from the case name.
                    mstrButtonType = "BillAs"
                    mstrText = "Select Bill As Carrier Contact"
            End Select

            With mfrmContactSearch
                .ContactCode = mstrContactCode
                .ContactType = mstrButtonType
                .ContactName = mstrName
                .ContactCity = mstrCity
                .ContactState = mstrState
                .ContactZip = mstrZip
                .ContactCountry = mstrCountry
                ' Country is left out on purpose, so a country alone never starts a search.
                If mstrName <> "" Or mstrCity <> "" Or mstrState <> "" Or mstrZip <> "" Or
                    mstrContactCode <> "" Then
                    .Search()
                End If
                ' Must be set before ShowDialog, which blocks until the dialog closes.
                .ReturnForm = Me
                .Text = mstrText
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' A closed modal form is not disposed by ShowDialog. It can be Nothing if the
            ' constructor threw.
            If mfrmContactSearch IsNot Nothing Then mfrmContactSearch.Dispose()
            ' Runs on success, cancel and error alike.
            UpdateUI()
        End Try
    End Sub

End Class
