' Edits one contact person held in a DataRow supplied by the caller. SetContactPersonDataRow
' copies the row's columns into the controls and clears Modified, so OK stays disabled until an
' edit is made. OK checks the input, writes the trimmed values back into that same row and closes
' with DialogResult.OK, while Cancel closes without writing. The row must be set before OK is
' clicked, because OK writes into it.
Option Compare Text

Public Class frmContactPerson
    Inherits PRILAVEX.frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    ''' <summary>
    ''' The row being edited. Values are written into this same row object, so the caller sees the
    ''' changes once OK succeeds.
    ''' </summary>
    Dim mobjDRContactPerson As DataRow

    Public Sub SetContactPersonDataRow(ByVal objDRContactPerson As DataRow)
        Try
            mobjDRContactPerson = objDRContactPerson
            With mobjDRContactPerson

                txtName.Text = Nz(.Item("ContactPersonName"))
                tfcouCountry.Value = Nz(.Item("ContactPersonCountry"))
                ' Each phone control is given the stored country together with its number.
                tfphoPhone.SetValue(Nz(.Item("ContactPersonPhone")), Nz(.Item("ContactPersonCountry")))
                tfphoMobile.SetValue(Nz(.Item("ContactPersonMobile")), Nz(.Item("ContactPersonCountry")))
                tfphoFax.SetValue(Nz(.Item("ContactPersonFax")),
                                  Nz(.Item("ContactPersonCountry")))
                txtEmail.Text = Nz(.Item("ContactPersonEmail"))
                txtComments.Text = Nz(.Item("ContactPersonComments"))
            End With
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            ' Runs even if loading fails, so the form always opens unmodified, and UpdateUI then
            ' disables OK.
            Modified = False
            UpdateUI()
        End Try
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
        ' OK is enabled only after an edit has set Modified.
        lnkOk.Enabled = Modified
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            With mobjDRContactPerson
                ' A failed check throws. The catch only shows the message, so DialogResult stays
                ' unset, the dialog remains open and the row is unchanged. For example, a name of
                ' "  " trims to "" and is rejected.
                If Trim(txtName.Text) = "" Then
                    Throw New Exception("Please specify contact person's name.")
                ElseIf tfphoPhone.Text.Trim = "" And tfphoFax.Text.Trim = "" And txtEmail.Text.Trim = "" Then
                    Throw New Exception("Please specify at least one of the following: phone, fax, e-mail.")
                Else
                    .Item("ContactPersonName") = Trim(txtName.Text)
                    .Item("ContactPersonCountry") = tfcouCountry.Value
                    .Item("ContactPersonPhone") = Trim(tfphoPhone.Text)
                    .Item("ContactPersonFax") = Trim(tfphoFax.Text)
                    .Item("ContactPersonEmail") = Trim(txtEmail.Text)
                    .Item("ContactPersonMobile") = Trim(tfphoMobile.Text)
                    .Item("ContactPersonComments") = Trim(txtComments.Text)
                End If
            End With

            ' Reached only after every check passed and the row was written.
            Modified = False
            DialogResult = Windows.Forms.DialogResult.OK
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub tfcouCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tfcouCountry.SelectedIndexChanged
        ' Keeps the phone, fax and mobile fields on the selected country.
        tfphoFax.Country = tfcouCountry.Value
        tfphoMobile.Country = tfcouCountry.Value
        tfphoPhone.Country = tfcouCountry.Value
    End Sub
End Class
