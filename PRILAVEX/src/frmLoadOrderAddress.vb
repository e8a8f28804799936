' Lets the user edit the pickup or dropoff address of one load order row, chosen by a column-name
' prefix, and writes it back only when OK is clicked. SetOrderDataRow copies the prefixed columns
' into the controls. The user can then change them by typing, by contact code or zip lookups on
' Leave, or through the public ContactID, ZipCode and ContactPersonID setters, which fill fields
' from a looked-up record and are reachable by the search forms that receive this form as
' ReturnForm. Per-field modified flags, the shared Populating and Modified state, and UpdateUI
' decide when lookups run and when OK is enabled. SetOrderDataRow must run before OK, because OK
' writes straight into the stored row.
Option Compare Text

Imports BridaLin

Public Class frmLoadOrderAddress
    Inherits frmTFBase

#Region " Private Variable Declarations "

    ''' <summary>
    ''' Set only by user edits to the contact code box outside population, and cleared on Enter and
    ''' at the end of Leave, so Leave looks up only a code typed during the current visit.
    ''' </summary>
    Private mbContactCodeModified As Boolean
    ''' <summary>
    ''' Last accepted contact code, used to restore the box after a failed lookup and to skip a
    ''' lookup when the same code is retyped in another case.
    ''' </summary>
    Private mstrContactCode As String
    Private mintContactID As Integer
    Private mintParentContactID As Integer
    Private mbZipModified As Boolean
    ''' <summary>
    ''' The caller's row, edited in place on OK and released in OnClosed.
    ''' </summary>
    Private mobjDRLoadOrder As DataRow
    ''' <summary>
    ''' Makes the initial focus in OnActivated happen once only.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Column prefix, so "Pickup" reads and writes columns such as "PickupRequestedCity" and
    ''' "ParentPickupRequestedContactID".
    ''' </summary>
    Private mstrPickupOrDropoff As String

#End Region

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Populating is raised so that loading text does not fire the modified logic, and the Finally
    ''' clears Modified so OK starts disabled. Only the row reference is kept, and no columns change
    ''' until OK.
    ''' </summary>
    Public Sub SetOrderDataRow(ByRef objDR As DataRow, strPickupOrDropoff As String)
        Try
            Populating = True

            mobjDRLoadOrder = objDR
            mstrPickupOrDropoff = strPickupOrDropoff

            With mobjDRLoadOrder
                mintContactID = Nz(.Item(mstrPickupOrDropoff & "RequestedContactID"), 0)
                mintParentContactID = Nz(.Item("Parent" & mstrPickupOrDropoff & "RequestedContactID"), 0)
                mstrContactCode = Nz(.Item(mstrPickupOrDropoff & "RequestedContactCode"))
                txtContactCode.Text = mstrContactCode
                txtName.Text = Nz(.Item(mstrPickupOrDropoff & "RequestedName"))
                txtStreet.Text = Nz(.Item(mstrPickupOrDropoff & "RequestedStreet"))
                txtCity.Text = Nz(.Item(mstrPickupOrDropoff & "RequestedCity"))
                txtState.Text = Nz(.Item(mstrPickupOrDropoff & "RequestedState"))
                txtZip.Text = Nz(.Item(mstrPickupOrDropoff & "RequestedZip"))
                tfcouCountry.Value = Nz(.Item(mstrPickupOrDropoff & "RequestedCountry"))
                txtContactPersonName.Text = Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedContactPersonName"))
                tfphoContactPersonPhone.SetValue(Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedContactPersonPhone")), Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedCountry")))
                tfphoContactPersonFax.SetValue(Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedContactPersonFax")), Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedCountry")))
                txtContactPersonEmail.Text = Nz(mobjDRLoadOrder.Item(mstrPickupOrDropoff & "RequestedContactPersonEmail"))
                ' Uses ToString instead of Nz, so a DBNull value becomes an empty string, while a
                ' missing column throws and is reported by the Catch.
                txtInstructions.Text = mobjDRLoadOrder.Item(mstrPickupOrDropoff & "Instructions").ToString
            End With
            ' Option Compare Text makes this test case-insensitive, and any prefix other than
            ' "Pickup" gets "Destination".
            Text = IIf(mstrPickupOrDropoff = "Pickup", "Origin", "Destination")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
            Modified = False
            UpdateUI()
        End Try
    End Sub

    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)
            Dim dtTable As DataTable

            Try
                ' Assigning the current ID does nothing. Any other value, including 0 from
                ' txtContactCode_Leave, queries by ID, and only the empty-result branch clears the
                ' contact.
                If mintContactID <> Value Then
                    mintContactID = Value
                    dtTable = DirectCast(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SubscriberID, Value, False).Tables(0)
                    If dtTable.Rows.Count = 0 Then
                        mstrContactCode = ""
                        mintContactID = 0
                        mintParentContactID = 0
                        ' On no match only the ID, parent ID and code are cleared, and the address
                        ' and contact person fields keep their text.
                        txtContactCode.Text = ""
                    Else
                        mintContactID = Value
                        mintParentContactID = Nz(dtTable.Rows(0).Item("ParentContactID"), 0)
                        mstrContactCode = Nz(dtTable.Rows(0).Item("ContactCode"))
                        ' Populating is not raised here, so these assignments fire TextChanged,
                        ' which marks the form Modified and enables OK.
                        txtContactCode.Text = mstrContactCode
                        txtName.Text = Nz(dtTable.Rows(0).Item("ContactName"))
                        txtStreet.Text = Nz(dtTable.Rows(0).Item("ContactStreet"))
                        txtCity.Text = Nz(dtTable.Rows(0).Item("ContactCity"))
                        txtState.Text = Nz(dtTable.Rows(0).Item("ContactState"))
                        txtZip.Text = Nz(dtTable.Rows(0).Item("ContactZip"))
                        tfcouCountry.Value = Nz(dtTable.Rows(0).Item("ContactCountry"))
                        txtContactPersonName.Text = Nz(dtTable.Rows(0).Item("ContactPersonName"))
                        tfphoContactPersonPhone.SetValue(Nz(dtTable.Rows(0).Item("ContactPersonPhone")), Nz(dtTable.Rows(0).Item("ContactCountry")))
                        tfphoContactPersonFax.SetValue(Nz(dtTable.Rows(0).Item("ContactPersonFax")), Nz(dtTable.Rows(0).Item("ContactCountry")))
                        txtContactPersonEmail.Text = Nz(dtTable.Rows(0).Item("ContactPersonEmail"))
                        ' The contact table is read with the same prefix, such as
                        ' "DropoffInstructions".
                        txtInstructions.Text = dtTable.Rows(0).Item(mstrPickupOrDropoff & "Instructions").ToString
                        lnkOk.Focus()
                    End If
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not dtTable Is Nothing Then dtTable.Dispose()
                dtTable = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' OK needs both unsaved changes and an editable form, while the lookup links depend only on
    ''' the read-only state.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lnkOk.Enabled = Modified And Not IsReadOnly
        lnkGetContactCode.Enabled = Not IsReadOnly
        lnkGetOrderContactPerson.Enabled = Not IsReadOnly
        lnkZip.Enabled = Not IsReadOnly
        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Called from the constructor after InitializeComponent, and resets every lookup flag and
    ''' cached contact value.
    ''' </summary>
    Private Sub InitializeForm()

        Try
            ' Call the base TFInitializeForm.
            MyBase.TFInitializeForm()

            ' Keeps the search link out of the tab order, so tabbing leaves the code box for the
            ' next field.
            lnkGetContactCode.TabStop = False
            mbContactCodeModified = False
            mbZipModified = False
            mstrContactCode = ""
            mintContactID = 0
            mintParentContactID = 0
            mbActivated = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
            Modified = False
            UpdateUI()
        End Try

    End Sub

#Region " Event Handlers "
    ''' <summary>
    ''' One handler serves both trigger boxes and dispatches on the control Name. Changes made while
    ''' Populating are ignored.
    ''' </summary>
    Protected Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.TextChanged, txtZip.TextChanged
        If Populating = False Then
            Select Case DirectCast(sender, TextBox).Name
                Case "txtContactCode"
                    mbContactCodeModified = True
                Case "txtZip"
                    mbZipModified = True
            End Select
            Modified = True
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag on Enter means that a Leave without typing runs no lookup.
    ''' </summary>
    Protected Sub TriggerTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Enter, txtZip.Enter
        Select Case DirectCast(sender, TextBox).Name
            Case "txtContactCode"
                mbContactCodeModified = False
            Case "txtZip"
                mbZipModified = False
        End Select
    End Sub

    ''' <summary>
    ''' Empty text clears the contact through ContactID = 0. Text equal to the cached code in any
    ''' case, such as "abc" against "ABC", restores "ABC" with no query. Anything else is looked up
    ''' by code, and a match is then reloaded in full by ID.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Leave
        Dim dtTable As DataTable

        Try
            If mbContactCodeModified = True Then
                If Trim(txtContactCode.Text) = "" Then
                    ContactID = 0
                ElseIf Trim(txtContactCode.Text).ToUpper = mstrContactCode.ToUpper Then
                    txtContactCode.Text = mstrContactCode
                Else
                    ' The code search uses SearchContextSubscriberID, while the ContactID setter
                    ' reads by SubscriberID.
                    dtTable = DirectCast(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, _
                        pobjUser.SearchContextSubscriberID, _
                        Trim(txtContactCode.Text)).Tables(0)
                    If dtTable.Rows.Count = 0 Then
                        txtContactCode.Text = mstrContactCode
                        ' The previous code is restored first, then the throw lands in the Catch,
                        ' which shows "Invalid contact code.".
                        Throw New Exception("Invalid contact code.")
                    Else
                        ContactID = dtTable.Rows(0).Item("ContactID")
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Restoring the text above fires TextChanged and sets the flag again, so it is cleared
            ' here on every path.
            mbContactCodeModified = False
            If Not dtTable Is Nothing Then dtTable.Dispose()
            dtTable = Nothing
        End Try
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        mobjDRLoadOrder = Nothing
        MyBase.OnClosed(e)
    End Sub

    Private Sub txtZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Leave
        Dim dtTable As DataTable

        Try
            If mbZipModified = True Then
                ' An empty country is replaced with the user's default before the zip lookup, and
                ' that change stays in the form.
                If Trim(tfcouCountry.Value) = "" Then tfcouCountry.Value = pobjUser.DefaultCountry
                dtTable = DirectCast(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IZipCodes,BridaLin")), IZipCodes).GetZipCode( _
                            pRequestSettings, pobjUser.CompanyID, _
                            Trim(tfcouCountry.Value), Trim(txtZip.Text)).Tables(0)
                ' A zip with no match leaves city and state unchanged and raises no error.
                If dtTable.Rows.Count > 0 Then
                    txtCity.Text = Nz(dtTable.Rows(0).Item("City"))
                    txtState.Text = Nz(dtTable.Rows(0).Item("State"))
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbZipModified = False
            If Not dtTable Is Nothing Then dtTable.Dispose()
            dtTable = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes every control back into the row under the prefix. Phone and fax are stored from the
    ''' controls' Text, although they were loaded through SetValue.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            'end edit on controls that require it
            If Me.ActiveControl Is txtZip Then txtZip_Leave(New Object, New EventArgs)
            ' A pending zip or code lookup in the focused box runs before the write, so its result
            ' reaches the row.
            If Me.ActiveControl Is txtContactCode Then txtContactCode_Leave(New Object, New EventArgs)

            With mobjDRLoadOrder
                .Item(mstrPickupOrDropoff & "RequestedContactID") = mintContactID
                .Item("Parent" & mstrPickupOrDropoff & "RequestedContactID") = mintParentContactID
                .Item(mstrPickupOrDropoff & "RequestedContactCode") = mstrContactCode
                .Item(mstrPickupOrDropoff & "RequestedName") = txtName.Text
                .Item(mstrPickupOrDropoff & "RequestedStreet") = txtStreet.Text
                .Item(mstrPickupOrDropoff & "RequestedCity") = txtCity.Text
                .Item(mstrPickupOrDropoff & "RequestedState") = txtState.Text
                .Item(mstrPickupOrDropoff & "RequestedZip") = txtZip.Text
                .Item(mstrPickupOrDropoff & "RequestedCountry") = tfcouCountry.Value
                .Item(mstrPickupOrDropoff & "RequestedContactPersonName") = txtContactPersonName.Text
                .Item(mstrPickupOrDropoff & "RequestedContactPersonPhone") = tfphoContactPersonPhone.Text
                .Item(mstrPickupOrDropoff & "RequestedContactPersonFax") = tfphoContactPersonFax.Text
                .Item(mstrPickupOrDropoff & "RequestedContactPersonEmail") = txtContactPersonEmail.Text
                .Item(mstrPickupOrDropoff & "Instructions") = txtInstructions.Text
            End With
            Modified = False
            ' Modified is cleared first. Setting DialogResult closes the form when it is shown
            ' modally.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Try
            Modified = False
            ' The row is left untouched.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetContactCode.LinkClicked
        Dim frmCS As frmContactSearch

        Try
            frmCS = New frmContactSearch
            With frmCS
                .ReturnForm = Me
                .ContactCode = txtContactCode.Text
                ' StartsWith is case-sensitive whatever Option Compare says, so "Pickup" searches
                ' shippers and every other prefix searches consignees.
                If mstrPickupOrDropoff.StartsWith("P") Then
                    .ContactType = "Shipper"
                Else
                    .ContactType = "Consignee"
                End If
                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmCS.Dispose()
        End Try

    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Activate()
        ' Focus moves to the code box only on the first activation, so returning from a child
        ' dialog does not move it again.
        If mbActivated = False Then
            mbActivated = True
            txtContactCode.Focus()
        End If
    End Sub

#End Region

    Private Sub lnkZip_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZip.LinkClicked
        FindZipCode(tfcouCountry.Value)
    End Sub

    ''' <summary>
    ''' The search opens on the form's current country.
    ''' </summary>
    Private Sub FindZipCode(ByVal strCountry As String)
        Dim frmZC As New frmZipCodesSearch

        Try
            frmZC.Country = strCountry
            frmZC.ReturnForm = Me
            frmZC.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmZC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The country the search returns is applied first. Assigning the text raises TextChanged,
    ''' which sets mbZipModified outside population, so the Leave call that follows runs the lookup.
    ''' </summary>
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            If Trim(strCountry) <> "" Then tfcouCountry.Value = strCountry
            txtZip.Text = Value
            ' The handler ignores its arguments, so passing Nothing is harmless.
            txtZip_Leave(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' The three contact person boxes are not wired to TriggerTextBox_TextChanged, so Modified is
    ''' set here. A value of 0 clears the name and leaves phone, fax and email as Nothing, and an
    ''' unknown ID blanks all four.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)
            Dim strName As String
            Dim strPhone As String
            Dim strFax As String
            Dim strEmail As String
            Dim strCountry As String
            Dim dtTable As DataTable

            Try
                If Value = 0 Then
                    strName = ""
                Else
                    dtTable = DirectCast(pobjRemotingHelper.GetObject( _
                        Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactPerson( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                    If dtTable.Rows.Count = 0 Then
                        strName = ""
                        strPhone = ""
                        strFax = ""
                        strEmail = ""
                    Else
                        strName = Nz(dtTable.Rows(0).Item("ContactPersonName"))
                        strPhone = Nz(dtTable.Rows(0).Item("ContactPersonPhone"))
                        strFax = Nz(dtTable.Rows(0).Item("ContactPersonFax"))
                        strEmail = Nz(dtTable.Rows(0).Item("ContactPersonEmail"))
                        strCountry = Nz(dtTable.Rows(0).Item("ContactPersonCountry"))
                    End If
                End If

                ' In Visual Basic, Nothing equals "", so on the zero and not-found paths the
                ' form's country is used, as it is for a blank person country.
                If strCountry = "" Then strCountry = tfcouCountry.Value
                txtContactPersonName.Text = strName
                tfphoContactPersonPhone.SetValue(strPhone, strCountry)
                tfphoContactPersonFax.SetValue(strFax, strCountry)
                txtContactPersonEmail.Text = strEmail
                Modified = True
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not dtTable Is Nothing Then dtTable.Dispose()
                dtTable = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The current contact is used, falling back to the row's OrderContactID. When both are 0 the
    ''' throw reports "No contact has been specified." and no dialog opens.
    ''' </summary>
    Private Sub lnkGetOrderContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContactPerson.LinkClicked
        Dim frmCP As frmContactPersons
        Dim intContactID As Integer

        Try
            If mobjDRLoadOrder Is Nothing Then
                intContactID = 0
            Else
                intContactID = mintContactID
                If intContactID = 0 Then intContactID = Nz(mobjDRLoadOrder.Item("OrderContactID"), 0)
            End If
            If intContactID = 0 Then Throw New Exception("No contact has been specified.")
            frmCP = New frmContactPersons
            With frmCP
                .ReturnForm = Me
                .ContactID = intContactID
                .ContactPersonName = txtContactPersonName.Text
                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The check covers the throw above, which happens before the form is created.
            If Not frmCP Is Nothing Then frmCP.Dispose()
        End Try
    End Sub
End Class
