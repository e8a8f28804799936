' A dialog for editing one address. One of four SetAddress overloads fills it, and each overload
' chooses whether the phone, email/attention and contact-address-type panels appear. Each overload
' raises Populating while it loads values, so the zip and country change handlers ignore its own
' edits, and then calls UpdateUI in its Finally block. A zip the user changes, or one pushed in
' through ZipCode, is looked up on the remote zip code service to fill city and state. On OK the
' address is formatted remotely, and the trimmed values go to the SetAddress of the caller that
' ReturnForm's name selects.
Option Compare Text
#Region " Imports "
Imports BridaLin
#End Region
Public Class frmAddress
    ''' <summary>
    ''' True only when the user has typed in the zip box since it last got focus; this gates the
    ''' city/state lookup in txtZip_Leave.
    ''' </summary>
    Private mbZipModified As Boolean
    ''' <summary>
    ''' Set by each SetAddress overload and read by LayoutScreen; must be set before the form
    ''' becomes visible to affect layout.
    ''' </summary>
    Private mbShowPhones As Boolean
    Private mbShowEmailAndAttention As Boolean
    ''' <summary>
    ''' Also switches OK into contact mode, which requires a type and checks the caller's table for
    ''' duplicates.
    ''' </summary>
    Private mbShowContactAddressType As Boolean
    ''' <summary>
    ''' Identifies the row being edited in mobjDTContactAddresses, so the duplicate-type check can
    ''' skip it.
    ''' </summary>
    Private mintContactAddressScreenID As Integer
    ''' <summary>
    ''' Holds the caller's DataTable by reference; it is only read, during the duplicate check on
    ''' OK.
    ''' </summary>
    Private mobjDTContactAddresses As DataTable
    ''' <summary>
    ''' When True, UpdateUI disables the address and phone panels while leaving OK enabled.
    ''' </summary>
    Private mbDisableAddressComponents As Boolean

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it writes to designer-created controls.
        InitializeForm()
    End Sub

    Private Sub InitializeForm()

        mbZipModified = False
        mbDisableAddressComponents = False

        MyBase.TFInitializeForm()

        lblContactAddressTypeDescription.Text = "Please select an address type"

    End Sub

    Public Property DisableAddressComponents() As Boolean
        Get
            Return mbDisableAddressComponents
        End Get
        Set(ByVal value As Boolean)
            mbDisableAddressComponents = value
        End Set
    End Property
    ''' <summary>
    ''' Phones plus email and attention, with no contact address type.
    ''' </summary>
    Public Overloads Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String, ByVal strAttention As String, ByVal strEmail As String)
        Try
            mbShowPhones = True
            mbShowContactAddressType = False
            mbShowEmailAndAttention = True

            ' Raised before ClearFields so the TextChanged and SelectedIndexChanged handlers treat
            ' the loading as non-user edits.
            Me.Populating = True

            ClearFields(Me)

            txtName.Text = strName
            txtStreet.Text = strStreet
            txtCity.Text = strCity
            txtState.Text = strState
            txtZip.Text = strZip
            ' An empty country leaves the country control's current value in place.
            If strCountry <> "" Then
                tfcouCountry.Value = strCountry
            End If

            ' Each number is set together with the current country value, which is read after the
            ' country above has been applied.
            tfphoPhone.SetValue(strPhone, tfcouCountry.Value)
            tfphoFax.SetValue(strFax, tfcouCountry.Value)
            tfphoWATTS.SetValue(strWATTS, tfcouCountry.Value)

            txtEmailAddress.Text = strEmail
            txtAttention.Text = strAttention

        Catch ex As Exception
            Throw ex
        Finally
            ' Cleared even when loading fails, so later user edits are tracked again; UpdateUI
            ' then applies read-only and disable state.
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Phones without email/attention; those fields stay as ClearFields left them.
    ''' </summary>
    Public Overloads Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String)
        Try
            mbShowPhones = True
            mbShowContactAddressType = False
            mbShowEmailAndAttention = False

            Me.Populating = True

            ClearFields(Me)

            txtName.Text = strName
            txtStreet.Text = strStreet
            txtCity.Text = strCity
            txtState.Text = strState
            txtZip.Text = strZip
            If strCountry <> "" Then
                tfcouCountry.Value = strCountry
            End If

            tfphoPhone.SetValue(strPhone, tfcouCountry.Value)
            tfphoFax.SetValue(strFax, tfcouCountry.Value)
            tfphoWATTS.SetValue(strWATTS, tfcouCountry.Value)

        Catch ex As Exception
            Throw ex
        Finally
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Address only, with the phone, email/attention and type panels hidden.
    ''' </summary>
    Public Overloads Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, ByVal strZip As String, ByVal strCountry As String)
        Try
            mbShowPhones = False
            mbShowContactAddressType = False
            mbShowEmailAndAttention = False

            Me.Populating = True

            ClearFields(Me)
            txtName.Text = strName
            txtStreet.Text = strStreet
            txtCity.Text = strCity
            txtState.Text = strState
            txtZip.Text = strZip
            If strCountry <> "" Then
                tfcouCountry.Value = strCountry
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Contact mode: all panels shown, and the caller's address table and screen ID are stored for
    ''' the duplicate check on OK.
    ''' </summary>
    Public Overloads Sub SetAddress(ByVal intContactAddressScreenID As Integer, _
        ByVal intContactAddressTypeID As Integer, ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, _
        ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String, _
        ByVal strAttention As String, ByVal strEmail As String, _
        ByVal objDTContactAddresses As DataTable)
        Try
            mbShowPhones = True
            mbShowContactAddressType = True
            mbShowEmailAndAttention = True

            Me.Populating = True

            ClearFields(Me)

            'Retrieve the list of contact addr types from the DB and bind to the control
            Dim objContacts As IContacts = CType(pobjRemotingHelper.GetObject( _
                System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
            ' Only the first table of the returned DataSet is used; its rows become combo items of
            ' (description, ID).
            Dim dt As DataTable = objContacts.GetContactAddressTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboContactAddressTypes
                .Items.Clear()
                For Each dr As DataRow In dt.Rows
                    .Items.Add(New ComboItem(CStr(dr("ContactAddressType")), CInt(dr("ContactAddressTypeID"))))
                Next
            End With
            'Select the specified contact addr type
            Dim objComboItem As ComboItem
            ' Picks the first item whose ID matches; an unmatched ID leaves nothing selected, and
            ' OK will then refuse to save.
            For Each objComboItem In cboContactAddressTypes.Items
                If objComboItem.ID = intContactAddressTypeID Then
                    cboContactAddressTypes.SelectedItem = objComboItem
                    Exit For
                End If
            Next

            txtName.Text = strName
            txtStreet.Text = strStreet
            txtCity.Text = strCity
            txtState.Text = strState
            txtZip.Text = strZip
            If strCountry <> "" Then
                tfcouCountry.Value = strCountry
            End If
            tfphoPhone.SetValue(strPhone, tfcouCountry.Value)
            tfphoFax.SetValue(strFax, tfcouCountry.Value)
            tfphoWATTS.SetValue(strWATTS, tfcouCountry.Value)
            txtAttention.Text = strAttention
            txtEmailAddress.Text = strEmail

            mintContactAddressScreenID = intContactAddressScreenID
            ' Stored last, so a failure while loading types leaves the previous table and ID in
            ' place.
            mobjDTContactAddresses = objDTContactAddresses
        Catch ex As Exception
            Throw ex
        Finally
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validates, then passes the values back to the calling form; any exception is shown and the
    ''' dialog stays open.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' If the user clicks on the OK button with the focus
            ' in the zipcode text box, then force the forms validation
            ' routine before checking to see if the form is valid
            If Me.ActiveControl Is txtZip Then
                ' Calling the handler directly runs the zip lookup now, so city and state are
                ' current before they are read below.
                txtZip_Leave(New Object(), New System.EventArgs())
            End If

            ' Re-syncs the phone controls' country here because country changes made while
            ' Populating skipped the SelectedIndexChanged handler.
            tfphoPhone.Country = CStr(tfcouCountry.SelectedValue)
            tfphoFax.Country = CStr(tfcouCountry.SelectedValue)
            tfphoWATTS.Country = CStr(tfcouCountry.SelectedValue)

            ' The formatted address is built from trimmed fields except attention, which is passed
            ' as typed.
            Dim strAddress As String = CType(pobjRemotingHelper.GetObject( _
                System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetFormattedAddress(pRequestSettings, Trim(txtName.Text), txtAttention.Text, _
                                     Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), _
                                     Trim(txtZip.Text), tfcouCountry.Value, True)

            ' Under Option Compare Text this form-name match is case-insensitive, so "FRMCONTACT"
            ' also matches.
            Select Case ReturnForm.Name

                Case "frmContact"
                    If mbShowContactAddressType Then

                        ' Throwing sends the message to ShowErrorMsg below, and the dialog stays
                        ' open.
                        If cboContactAddressTypes.SelectedItem Is Nothing Then
                            Throw New Exception("You must select an address type for this address.")
                        End If

                        'Check to see if a addr of this type already exists in the list
                        Dim dr As DataRow
                        ' Deleted rows and the row being edited are skipped. Example: editing
                        ' screen ID 3 with type 5 selected, a row with screen ID 7 and type 5
                        ' throws, while row 3 itself is ignored.
                        For Each dr In mobjDTContactAddresses.Rows
                            If dr.RowState <> DataRowState.Deleted AndAlso _
                                dr("ContactAddressScreenID") <> mintContactAddressScreenID AndAlso _
                                dr("ContactAddressTypeID") = CType(Me.cboContactAddressTypes.SelectedItem, ComboItem).ID Then

                                Throw New Exception("This address type is already in use for this contact.")

                            End If
                        Next

                        ' Contact mode passes the type's description and ID ahead of the address
                        ' fields, with the formatted address after the phones.
                        ReturnForm.SetAddress(CType(Me.cboContactAddressTypes.SelectedItem, ComboItem).Value, _
                                              CType(Me.cboContactAddressTypes.SelectedItem, ComboItem).ID(), _
                                              Trim(txtName.Text), Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), tfcouCountry.Value, tfphoPhone.Text, tfphoFax.Text, tfphoWATTS.Text, strAddress, txtAttention.Text, txtEmailAddress.Text)

                    Else
                        ReturnForm.SetAddress(Trim(txtName.Text), Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), tfcouCountry.Value, tfphoPhone.Text, tfphoFax.Text, tfphoWATTS.Text, strAddress, txtAttention.Text, txtEmailAddress.Text)

                    End If

                ' Invoice and order callers take the formatted address right after country, ahead
                ' of the phones.
                Case "frmLoadInvoice"
                    ReturnForm.SetAddress(Trim(txtName.Text), Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), tfcouCountry.Value, strAddress, tfphoPhone.Text, tfphoFax.Text, tfphoWATTS.Text, txtAttention.Text, txtEmailAddress.Text)

                Case "frmLoadOrder"
                    ' Called through a frmLoadOrder cast rather than on ReturnForm directly.
                    CType(ReturnForm, frmLoadOrder).SetAddress(Trim(txtName.Text), Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), tfcouCountry.Value, strAddress, tfphoPhone.Text, tfphoFax.Text, tfphoWATTS.Text, txtAttention.Text, txtEmailAddress.Text)

                Case "frmBid", "frmRateProfile"
                    ' Address-only callers get no phones, attention or email.
                    ReturnForm.SetAddress(Trim(txtName.Text), Trim(txtStreet.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), tfcouCountry.Value, strAddress)

                Case Else
                    Throw New Exception("Unknown return form for frmAddress: " & ReturnForm.Name)
            End Select

            ' Only reached when every check passed; setting DialogResult closes the modal dialog.
            Modified = False
            DialogResult = DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub

    Private Sub txtStreet_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreet.Enter
        ' While the street box has focus, no accept button is set, so Enter does not trigger OK;
        ' txtStreet_Leave restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtStreet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreet.Leave
        Me.AcceptButton = lnkOk
    End Sub

    Protected Sub txtZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.TextChanged
        ' Programmatic loads are ignored; a user edit, or a ZipCode set while Populating is False,
        ' marks the zip for lookup.
        If Not Me.Populating Then
            mbZipModified = True
        End If
    End Sub

    Private Sub txtZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Enter
        ' Resets on each focus visit, so only edits made during this visit trigger a lookup on
        ' leave.
        mbZipModified = False
    End Sub

    Private Sub txtZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Leave
        Dim dt As DataTable
        Try

            If mbZipModified Then

                ' Exit Sub still runs the Finally block, so the flag is cleared for an empty zip
                ' too.
                If Trim(txtZip.Text) = "" Then Exit Sub


                ' A blank country is replaced with the user's default before the lookup, and the
                ' country control shows that change.
                If Trim(tfcouCountry.Value) = "" Then tfcouCountry.Value = pobjUser.DefaultCountry

                dt = CType(pobjRemotingHelper.GetObject( _
                    System.Type.GetType("BridaLin.IZipCodes,BridaLin")), IZipCodes).GetZipCode(pRequestSettings, pobjUser.CompanyID, _
                        Trim(tfcouCountry.Value), Trim(txtZip.Text)).Tables(0)

                ' With no match, city and state keep what was typed; with several matches, only
                ' the first row is used.
                If dt.Rows.Count > 0 Then
                    txtCity.Text = Nz(dt.Rows(0)("City"))
                    txtState.Text = Nz(dt.Rows(0)("State"))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Clearing here stops a later Leave, or OK's forced call, from repeating the lookup
            ' when the zip has not changed.
            mbZipModified = False

            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Stacks the visible panels from a top of 5, each directly below the previous one, then places
    ''' the buttons and sizes the form. Example: type panel height 40 and address panel height 120
    ''' put the address at 45 and the phones at 165.
    ''' </summary>
    Private Sub LayoutScreen()

        panContactAddressType.Visible = mbShowContactAddressType
        panAddress.Visible = True
        panPhones.Visible = mbShowPhones
        panEmailAndAttention.Visible = mbShowEmailAndAttention

        If panContactAddressType.Visible Then
            panContactAddressType.Top = 5
            panAddress.Top = panContactAddressType.Top + panContactAddressType.Height
        Else
            panAddress.Top = 5
        End If

        If panPhones.Visible Then
            panPhones.Top = panAddress.Top + panAddress.Height
            ' The email/attention panel is positioned only when phones are visible, and no
            ' overload shows it without phones.
            If panEmailAndAttention.Visible Then
                panEmailAndAttention.Top = panPhones.Top + panPhones.Height
                lnkOk.Top = panEmailAndAttention.Top + panEmailAndAttention.Height
            Else
                lnkOk.Top = panPhones.Top + panPhones.Height
            End If
        Else
            lnkOk.Top = panAddress.Top + panAddress.Height
        End If

        lnkCancel.Top = lnkOk.Top
        ' Cancel sits 8 pixels from the right client edge and OK 4 pixels to its left; the form
        ' ends 35 pixels below the buttons.
        lnkCancel.Left = (Me.ClientSize.Width) - lnkCancel.Width - 8
        lnkOk.Left = lnkCancel.Left - lnkOk.Width - 4
        Me.Height = lnkOk.Top + lnkOk.Height + 35
    End Sub

    Public Overrides Sub UpdateUI()

        ' Read-only mode blocks saving and the zip search, but the fields themselves are not
        ' disabled here.
        lnkOk.Enabled = (Not IsReadOnly)
        lnkZip.Enabled = (Not IsReadOnly)

        panAddress.Enabled = Not mbDisableAddressComponents
        panPhones.Enabled = Not mbDisableAddressComponents

        MyBase.UpdateUI()
    End Sub

    Private Sub tfcouCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfcouCountry.SelectedIndexChanged
        ' Skipped while Populating; OK re-syncs the phone controls' country anyway before saving.
        If Not Me.Populating Then
            tfphoPhone.Country = CStr(tfcouCountry.SelectedValue)
            tfphoFax.Country = CStr(tfcouCountry.SelectedValue)
            tfphoWATTS.Country = CStr(tfcouCountry.SelectedValue)
        End If
    End Sub

    Private Sub cboContactAddressTypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContactAddressTypes.SelectedIndexChanged
        ' Only two type IDs have a description; any other selection blanks the label.
        Select Case CType(Me.cboContactAddressTypes.SelectedItem, ComboItem).ID

            Case CInt(clsTFEnums.ContactAddressTypeID.CarrierBillTo)
                lblContactAddressTypeDescription.Text = "This is the address you want your carrier invoices to be billed to."

            Case CInt(clsTFEnums.ContactAddressTypeID.CODRemitTo)
                lblContactAddressTypeDescription.Text = "This address appears in the 'Remit To' area of a bill of lading."

            Case Else
                lblContactAddressTypeDescription.Text = ""
        End Select
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
        ' Runs on every visibility change, so the panel flags set by SetAddress before ShowDialog
        ' decide the layout when the form appears.
        LayoutScreen()
    End Sub

    Private Sub lnkZip_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZip.LinkClicked
        FindZipCode(tfcouCountry.Value)
    End Sub
    ''' <summary>
    ''' Opens the zip search modally, owned by the MDI main form, with this form as its return
    ''' target; the dialog is disposed however it closes.
    ''' </summary>
    Private Sub FindZipCode(ByVal strCountry As String)
        Dim frmZCS As New frmZipCodesSearch
        Try
            frmZCS.Country = strCountry
            frmZCS.ReturnForm = Me
            frmZCS.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmZCS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the country (when one is given) and the zip, then runs the leave handler. Because
    ''' Populating is False, changed text marks the zip as modified and the lookup runs; a zip equal
    ''' to the current text raises no TextChanged, so no lookup happens.
    ''' </summary>
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            If strCountry <> "" Then
                tfcouCountry.Value = strCountry
            End If
            txtZip.Text = Value
            txtZip_Leave(Nothing, Nothing)
        End Set
    End Property

End Class
