' Edits the bill-to details of a rate-profile customer held in a DataRow: address, phone, fax,
' attention, email, a move-to bill-to contact and two payment flags. SetDataRow keeps a reference
' to the caller's row and copies its columns into the controls. lnkOk writes the controls back
' into that same row and closes with OK, while Cancel closes without touching the row. On leaving
' the zip box, city and state are looked up through the remote IZipCodes service. The contact is
' resolved through IContacts, by ID in the MoveToBillToContactID setter or by code when its box is
' left, and can also be picked in a search dialog that gets this form as ReturnForm. SetDataRow
' has to run before Ok is clicked, since lnkOk writes into the stored row.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports BridaLin

Public Class frmRateProfileCustomer

#Region "Data Members"
    ' BOJ: Declarations.

    ' Tracking of modifications to the zip code field
    Private mbZipModified As Boolean
    ''' <summary>
    ''' Set by every text change in the contact code box and cleared on entering it and after each
    ''' leave, so the code lookup runs only when the box was edited during the current visit.
    ''' </summary>
    Private mbMoveToBillToContactModified As Boolean

    ''' <summary>
    ''' ID of the resolved move-to contact, 0 when there is none; ContactID and
    ''' MoveToBillToContactID both read it, and lnkOk writes it back to the row.
    ''' </summary>
    Private mintMoveToBillToContactID As Integer

    'Variables that hold data to pass back to ROP
    Private mobjDRRateProfileCustomer As DataRow

    ' EOJ: Declarations.
#End Region

    ' BOJ: Form related procedures.

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        ' BOJ: Custom initialization.

        InitializeForm()

        ' EOJ: Custom initialization.

    End Sub


#End Region

#Region " Initialization "

    Private Sub InitializeForm()

        TFInitializeForm()

    End Sub

    Public Sub SetDataRow(ByRef objDR As DataRow)

        Dim intMoveToBillToContactID As Integer

        ' Only a reference is kept, so lnkOk's assignments change the caller's row object
        ' directly.
        mobjDRRateProfileCustomer = objDR


        txtName.Text = objDR("BillToName").ToString
        txtStreet.Text = objDR("BillToStreet").ToString
        txtCity.Text = objDR("BillToCity").ToString
        txtState.Text = objDR("BillToState").ToString
        txtZip.Text = objDR("BillToZip").ToString
        tfcouCountry.Value = objDR("BillToCountry").ToString

        intMoveToBillToContactID = Nz(objDR("MoveToBillToContactID"), 0)
        ' Assigning through the property instead of the field makes the setter fetch the contact
        ' and fill the code and name boxes; a value of 0 just clears them without a service call.
        Me.MoveToBillToContactID = intMoveToBillToContactID

        chkAlwaysUse3P.Checked = Nz(objDR("AlwaysUse3P"), False)
        chkUseAlternateMethodOfPayment.Checked = Nz(objDR("UseAlternateMethodOfPayment"), False)

        ' Phone and fax get the row's country along with the number, while lnkOk reads them back
        ' only through their Text.
        tfphoPhone.SetValue(objDR("BillToPhone").ToString, objDR("BillToCountry").ToString)
        tfphoFax.SetValue(objDR("BillToFax").ToString, objDR("BillToCountry").ToString)
        txtAttention.Text = objDR("BillToAttention").ToString
        txtEmailAddress.Text = objDR("BillToEmail").ToString

    End Sub

#End Region


    ' EOJ: Form related procedures.

#Region "Properties"


    ''' <summary>
    ''' Shares the backing field with MoveToBillToContactID, but its setter only stores the value:
    ''' no lookup, and the code and name boxes are not updated.
    ''' </summary>
    Public Property ContactID() As Integer
        Get
            Return mintMoveToBillToContactID
        End Get
        Set(ByVal value As Integer)
            mintMoveToBillToContactID = value
        End Set
    End Property

    Public Property MoveToBillToContactID() As Integer
        Get
            Return mintMoveToBillToContactID
        End Get
        Set(ByVal Value As Integer)

            Dim blnPopulating As Boolean
            Dim dtbContact As DataTable

            Try

                ' Zero means no contact, so the boxes are cleared without asking the service; Exit
                ' Property still runs the Finally block.
                If Value = 0 Then
                    mintMoveToBillToContactID = 0
                    txtMoveToBillToContactCode.Text = ""
                    txtMoveToBillToContactName.Text = ""

                    Exit Property
                End If

                ' BOJ: Access contact.

                dtbContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts) _
                    .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        Value, False).Tables(0)

                ' The previous Populating value is saved so that Finally can restore it rather
                ' than force it to False.
                blnPopulating = Populating
                Populating = True

                ' EOJ: Access contact.

                ' BOJ: Populate UI if valid contact.

                If dtbContact.Rows.Count = 1 Then
                    mintMoveToBillToContactID = Value
                    txtMoveToBillToContactCode.Text = dtbContact.Rows(0)("ContactCode")
                    txtMoveToBillToContactName.Text = dtbContact.Rows(0)("ContactName")
                Else
                    mintMoveToBillToContactID = 0
                    txtMoveToBillToContactCode.Text = ""
                    txtMoveToBillToContactName.Text = ""
                End If

                ' EOJ: Populate UI if valid contact.

            Catch objException As Exception

                ShowErrorMsg(objException, False)

            Finally

                ' BOJ: Restoring form state.

                Populating = blnPopulating

                ' EOJ: Restoring form state.

                If dtbContact IsNot Nothing Then
                    dtbContact.Dispose()
                End If

            End Try

        End Set
    End Property

#End Region

    Private Sub lnkMoveToBillToContactCode_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoveToBillToContactCode.LinkClicked

        Dim frmContactSearchForm As frmContactSearch

        Try

            ' BOJ: Invoke the contact search dialog.

            frmContactSearchForm = New frmContactSearch
            ' The search opens limited to BillTo contacts and pre-filled with whatever code is
            ' typed now, and gets this form as ReturnForm.
            frmContactSearchForm.ContactType = "BillTo"
            frmContactSearchForm.ContactCode = txtMoveToBillToContactCode.Text

            frmContactSearchForm.ReturnForm = Me
            frmContactSearchForm.ShowDialog(pfrmMDIMain)

            ' EOJ: Invoke the contact search dialog.

        Catch objException As Exception

            ShowErrorMsg(objException, False)

        Finally

            If frmContactSearchForm IsNot Nothing Then
                frmContactSearchForm.Dispose()
            End If

            ' UpdateUI runs whether the search closed normally or failed.
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkZip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZip.LinkClicked

        FindZipCode(tfcouCountry.Value)

    End Sub

    ''' <summary>
    ''' The dialog is disposed in Finally whether it closes normally or throws.
    ''' </summary>
    Private Sub FindZipCode(ByVal strCountry As String)

        Dim frmZipCodeSearchForm As New frmZipCodesSearch

        Try

            ' BOJ: Handle the zip code lookup.

            frmZipCodeSearchForm.Country = strCountry
            frmZipCodeSearchForm.ReturnForm = Me
            frmZipCodeSearchForm.ShowDialog(pfrmMDIMain)

            ' EOJ: Handle the zip code lookup.

        Catch objException As Exception

            ShowErrorMsg(objException, False)

        Finally

            frmZipCodeSearchForm.Dispose()

        End Try

    End Sub

    Protected Sub txtZip_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtZip.TextChanged

        ' Text set while the form is populating does not count as a user edit.
        If Populating Then
            Exit Sub
        End If

        mbZipModified = True

    End Sub

    Private Sub txtZip_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtZip.Enter

        ' Entering resets the flag, so only changes made during this visit trigger the lookup on
        ' leave.
        mbZipModified = False

    End Sub

    Private Sub txtZip_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtZip.Leave

        Dim dtbZipCodes As DataTable

        Try

            If mbZipModified Then

                ' A blank zip leaves city and state alone; Exit Sub still runs Finally, which
                ' clears the flag.
                If Trim(txtZip.Text) = "" Then
                    Exit Sub
                End If

                If Trim(tfcouCountry.Value) = "" Then
                    ' The user's default country is written into the control, so it stays there
                    ' even if no zip matches.
                    tfcouCountry.Value = pobjUser.DefaultCountry
                End If

                dtbZipCodes = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IZipCodes,BridaLin")), IZipCodes).GetZipCode _
                    (pRequestSettings, pobjUser.CompanyID, Trim(tfcouCountry.Value), _
                    Trim(txtZip.Text)).Tables(0)

                ' Only the first matching row is used; with no match, city and state keep what the
                ' user typed.
                If dtbZipCodes.Rows.Count > 0 Then
                    txtCity.Text = Nz(dtbZipCodes.Rows(0)("City"))
                    txtState.Text = Nz(dtbZipCodes.Rows(0)("State"))
                End If

            End If

        Catch objException As Exception

            ShowErrorMsg(objException, False)

        Finally

            ' Clearing the flag here means leaving the box again without editing does not repeat
            ' the query.
            mbZipModified = False

            If dtbZipCodes IsNot Nothing Then
                dtbZipCodes.Dispose()
            End If

            dtbZipCodes = Nothing

        End Try

    End Sub

    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)

            ' A blank country keeps the current one. For example, ZipCode("") = "12345" keeps the
            ' selected country and looks up 12345.
            If Trim(strCountry) <> "" Then tfcouCountry.Value = strCountry
            ' Setting Text raises TextChanged, which sets mbZipModified unless Populating is on,
            ' so the direct Leave call below performs the lookup.
            txtZip.Text = Value

            'To trigger city/state population 
            txtZip_Leave(Nothing, Nothing)

        End Set
    End Property


    Private Sub txtMoveToBillToContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoveToBillToContactCode.Enter
        mbMoveToBillToContactModified = False
    End Sub

    Private Sub txtMoveToBillToContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoveToBillToContactCode.TextChanged
        ' This handler does not check Populating, so text set by the MoveToBillToContactID setter
        ' also marks the box modified; Enter and the leave handler's Finally reset it.
        mbMoveToBillToContactModified = True
    End Sub

    Private Sub txtMoveToBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoveToBillToContactCode.Leave

        Dim dtbContact As DataTable

        Try

            If mbMoveToBillToContactModified Then

                ' Clearing the code clears the contact through the property, which sets the ID to
                ' 0.
                If Trim(txtMoveToBillToContactCode.Text) = "" Then
                    MoveToBillToContactID = 0
                    Exit Sub
                End If

                ' BOJ: Verify contact code.

                dtbContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts) _
                    .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, _
                        txtMoveToBillToContactCode.Text).Tables(0)

                If dtbContact.Rows.Count = 0 Then

                    ' Unknown code: the user is told, the ID and both boxes are cleared, and focus
                    ' goes back to the code box.
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    mintMoveToBillToContactID = 0
                    txtMoveToBillToContactCode.Text = ""
                    txtMoveToBillToContactName.Text = ""
                    txtMoveToBillToContactCode.Focus()
                    Exit Sub

                End If

                ' EOJ: Verify contact code.

                MoveToBillToContactID = CInt(dtbContact.Rows(0)("ContactID"))

            End If

        Catch objException As Exception

            ShowErrorMsg(objException, False)

        Finally

            mbMoveToBillToContactModified = False

            If dtbContact IsNot Nothing Then
                dtbContact.Dispose()
            End If

        End Try

    End Sub

    ' BOJ: Command button procedures.

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Try

            ' These writes go into the row passed to SetDataRow, so the caller sees the edits once
            ' the dialog returns OK.
            mobjDRRateProfileCustomer("BillToName") = txtName.Text
            mobjDRRateProfileCustomer("BillToStreet") = txtStreet.Text
            mobjDRRateProfileCustomer("BillToCity") = txtCity.Text
            mobjDRRateProfileCustomer("BillToState") = txtState.Text
            mobjDRRateProfileCustomer("BillToZip") = txtZip.Text
            mobjDRRateProfileCustomer("BillToCountry") = tfcouCountry.Value

            ' The field is written rather than the code box, so only a contact that was resolved
            ' into mintMoveToBillToContactID is saved.
            mobjDRRateProfileCustomer("MoveToBillToContactID") = mintMoveToBillToContactID
            mobjDRRateProfileCustomer("AlwaysUse3P") = chkAlwaysUse3P.Checked
            mobjDRRateProfileCustomer("UseAlternateMethodOfPayment") = chkUseAlternateMethodOfPayment.Checked

            mobjDRRateProfileCustomer("BillToPhone") = tfphoPhone.Text
            mobjDRRateProfileCustomer("BillToFax") = tfphoFax.Text
            mobjDRRateProfileCustomer("BillToAttention") = txtAttention.Text
            mobjDRRateProfileCustomer("BillToEmail") = txtEmailAddress.Text

            ' Modified is cleared before DialogResult closes the dialog with OK.
            Modified = False
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch objException As Exception

            ShowErrorMsg(objException, False)

        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' The stored row is left exactly as SetDataRow received it.
        Modified = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    ' EOJ: Command button procedures.

End Class
