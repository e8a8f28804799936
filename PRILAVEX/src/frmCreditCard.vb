Option Compare Text

Imports BridaLin
Imports TFUtils

''' <summary>
''' Edits one credit card belonging to the contact passed to the constructor. The card is held as
''' the first row of mobjDSCreditCard, which is fetched through the remote IContacts object. The
''' caller sets CreditCardID after construction, either to 0 for a new card or to an existing ID to
''' load it. The Modified flag drives the captions and enabled state of the two links through
''' UpdateUI.
''' </summary>
Public Class frmCreditCard
    Public Sub New(ByVal intContactID As Integer)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The contact ID is stored first because both the CreditCardID setter and the save handler
        ' write it into the row.
        mintContactID = intContactID
        ' Fills the type and month lists, which the CreditCardID setter searches when selecting
        ' items, so the lists must exist before CreditCardID is set.
        InitializeForm()
        CenterToParent()
    End Sub

    ''' <summary>
    ''' Holds 0 while the card has not yet been saved. lnkCancel uses it to choose between
    ''' discarding the card and reloading it.
    ''' </summary>
    Private mintCreditCardID As Integer
    Private mintContactID As Integer
    ''' <summary>
    ''' The one table in this dataset carries the edited card's row, and the whole dataset is passed
    ''' to SaveCreditCard.
    ''' </summary>
    Private mobjDSCreditCard As DataSet

    Public Property CreditCardID() As Integer
        Get
            CreditCardID = mintCreditCardID
        End Get
        Set(ByVal Value As Integer)
            Dim objContacts As IContacts
            Dim dr As DataRow
            Dim cboItem As ComboItem
            Dim drCreditCard As DataRow

            Try
                objContacts = pobjRemotingHelper.GetObject( _
                  System.Type.GetType("BridaLin.IContacts,BridaLin"))
                ' For a new card the fields are cleared and defaults are filled in. The fetch with
                ' ID 0 supplies the table whose columns NewRow uses, and the blank row is then
                ' added for lnkOk to fill.
                If Value = 0 Then ' New credit card for contact
                    mintCreditCardID = 0
                    ' ClearFields runs before the defaults are assigned, so it cannot wipe them.
                    ClearFields(Me)
                    tfcouCreditCardCountry.Value = pobjUser.DefaultCountry
                    mobjDSCreditCard = objContacts.GetContactCreditCards( _
                     pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                     Value, mintContactID, "", pobjUser.UserName)
                    dr = mobjDSCreditCard.Tables(0).NewRow
                    tfdecCreditCardExpirationDateYear.Value = System.DateTime.Now.Year()
                    cboCreditCardExpirationDateMonth.SelectedIndex = 0
                    cboCreditCardType.SelectedIndex = 0
                    mobjDSCreditCard.Tables(0).Rows.Add(dr)
                    ' A new card starts out as modified, so OK is enabled and the other link reads
                    ' "Cancel" even before the user types anything.
                    Modified = True
                Else ' Load existing credit card id
                    objContacts = pobjRemotingHelper.GetObject( _
                      System.Type.GetType("BridaLin.IContacts,BridaLin"))
                    mobjDSCreditCard = objContacts.GetContactCreditCards(pRequestSettings, pobjUser.CompanyID, _
                     pobjUser.SubscriberID, Value, mintContactID, "", pobjUser.UserName)


                    ' Exactly one row is required. Zero or several rows throw here; the Catch
                    ' block shows the message and mintCreditCardID keeps its previous value.
                    If mobjDSCreditCard.Tables(0).Rows.Count <> 1 Then
                        Throw New System.Exception("Could not find record in database.")
                    End If

                    drCreditCard = mobjDSCreditCard.Tables(0).Rows(0)

                    ' The ID is only taken once the row has been confirmed.
                    mintCreditCardID = Value
                    ' Items are matched by ComboItem.ID, and a null type ID counts as 0. If no
                    ' item matches, the current selection is left as it is.
                    For Each cboItem In cboCreditCardType.Items
                        If cboItem.ID = Nz(drCreditCard("CreditCardTypeID"), 0) Then
                            cboCreditCardType.SelectedItem = cboItem
                            Exit For
                        End If
                    Next
                    txtCreditCardName.Text = drCreditCard("CreditCardName").ToString
                    txtCreditCardNumber.Text = drCreditCard("CreditCardNumber").ToString
                    For Each cboItem In cboCreditCardExpirationDateMonth.Items
                        If cboItem.ID = Nz(drCreditCard("CreditCardExpirationDateMonth"), 0) Then
                            cboCreditCardExpirationDateMonth.SelectedItem = cboItem
                            Exit For
                        End If
                    Next
                    ' A null year falls back to the current year, just as it does for a new card.
                    If IsDBNull(drCreditCard("CreditCardExpirationDateYear")) Then
                        tfdecCreditCardExpirationDateYear.Value = System.DateTime.Now.Year()
                    Else
                        tfdecCreditCardExpirationDateYear.Value = CDec(drCreditCard("CreditCardExpirationDateYear"))
                    End If
                    txtCreditCardSecurityCode.Text = drCreditCard("CreditCardSecurityCode").ToString
                    txtCreditCardFirstName.Text = drCreditCard("CreditCardFirstName").ToString
                    txtCreditCardLastName.Text = drCreditCard("CreditCardLastName").ToString
                    txtCreditCardStreet.Text = drCreditCard("CreditCardStreet").ToString
                    txtCreditCardCity.Text = drCreditCard("CreditCardCity").ToString
                    txtCreditCardState.Text = drCreditCard("CreditCardState").ToString
                    txtCreditCardZip.Text = drCreditCard("CreditCardZip").ToString
                    ' A null or empty stored country is replaced by the user's default country,
                    ' because ToString on DBNull gives an empty string.
                    If drCreditCard("CreditCardCountry").ToString = "" Then
                        tfcouCreditCardCountry.Value = pobjUser.DefaultCountry
                    Else
                        tfcouCreditCardCountry.Value = drCreditCard("CreditCardCountry").ToString
                    End If
                    ' Phone and fax are set against the country that was just assigned, so the
                    ' country has to be filled in before these two lines.
                    tfphoCreditCardPhoneNumber.SetValue(Nz(drCreditCard("CreditCardPhoneNumber")), tfcouCreditCardCountry.Value)
                    tfphoCreditCardFaxNumber.SetValue(Nz(drCreditCard("CreditCardFaxNumber")), tfcouCreditCardCountry.Value)
                    txtCreditCardEmailAddress.Text = drCreditCard("CreditCardEmailAddress").ToString
                    drCreditCard = Nothing
                    ' The flag is reset after every field is filled, so a freshly loaded card
                    ' counts as unchanged.
                    Modified = False
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                objContacts = Nothing
                dr = Nothing
                cboItem = Nothing
                ' UpdateUI runs in Finally, so the link states follow Modified even when loading
                ' fails.
                UpdateUI()
            End Try
        End Set
    End Property

    Private Sub InitializeForm()
        Dim objLookups As ILookups
        Dim dsCreditCardTypes As DataSet
        Dim dr As DataRow
        Dim cboType As ComboBox
        Dim cboMonths As ComboBox

        Try
            TFInitializeForm()
            objLookups = pobjRemotingHelper.GetObject( _
             System.Type.GetType("BridaLin.ILookups,BridaLin"))

            ' Each row becomes a ComboItem with its text and integer ID. A null ID makes CInt
            ' throw, and that error is reported by the Catch block below.
            dsCreditCardTypes = objLookups.GetCreditCardTypes(pRequestSettings)
            cboType = cboCreditCardType
            cboType.Items.Clear()
            For Each dr In dsCreditCardTypes.Tables(0).Rows
                cboType.Items.Add( _
                 New ComboItem(dr("CreditCardType").ToString, CInt(dr("CreditCardTypeID"))))
            Next
            cboType = Nothing

            ' The month IDs 1 to 12 match the stored month numbers that the setter compares
            ' against. Index 0 is Jan, which is what a new card selects.
            cboMonths = Me.cboCreditCardExpirationDateMonth
            cboMonths.Items.Clear()
            cboMonths.Items.Add(New ComboItem("Jan", 1))
            cboMonths.Items.Add(New ComboItem("Feb", 2))
            cboMonths.Items.Add(New ComboItem("Mar", 3))
            cboMonths.Items.Add(New ComboItem("Apr", 4))
            cboMonths.Items.Add(New ComboItem("May", 5))
            cboMonths.Items.Add(New ComboItem("Jun", 6))
            cboMonths.Items.Add(New ComboItem("Jul", 7))
            cboMonths.Items.Add(New ComboItem("Aug", 8))
            cboMonths.Items.Add(New ComboItem("Sep", 9))
            cboMonths.Items.Add(New ComboItem("Oct", 10))
            cboMonths.Items.Add(New ComboItem("Nov", 11))
            cboMonths.Items.Add(New ComboItem("Dec", 12))

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        ' The link reads "Cancel" when there are unsaved edits and "Close" otherwise. OK is usable
        ' only while Modified is True.
        Me.lnkCancel.Text = CStr(IIf(Me.Modified, "Cancel", "Close"))
        lnkOk.Enabled = Me.Modified
        MyBase.UpdateUI()
    End Sub


    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objContacts As IContacts
        Dim dr As DataRow

        Try
            objContacts = pobjRemotingHelper.GetObject( _
              System.Type.GetType("BridaLin.IContacts,BridaLin"))
            ' The edits go into the first row, which is either the blank row added for a new card
            ' or the loaded row.
            dr = mobjDSCreditCard.Tables(0).Rows(0)
            dr("ContactID") = mintContactID
            ' Each validation throws before anything is saved. The message is shown by
            ' ShowErrorMsg, the dialog stays open, and any values already written to the row
            ' remain there.
            If Me.cboCreditCardType.SelectedItem Is Nothing Then
                Throw New System.Exception("Please select a credit card type.")
            End If
            dr("CreditCardTypeID") = DirectCast(cboCreditCardType.SelectedItem, ComboItem).ID
            dr("CreditCardName") = txtCreditCardName.Text
            dr("CreditCardNumber") = txtCreditCardNumber.Text
            If Me.cboCreditCardExpirationDateMonth.SelectedItem Is Nothing Then
                Throw New System.Exception("Please select an expiration month.")
            End If
            dr("CreditCardExpirationDateMonth") = DirectCast(cboCreditCardExpirationDateMonth.SelectedItem, ComboItem).ID
            dr("CreditCardExpirationDateYear") = tfdecCreditCardExpirationDateYear.Value
            dr("CreditCardSecurityCode") = txtCreditCardSecurityCode.Text
            dr("CreditCardFirstName") = txtCreditCardFirstName.Text
            dr("CreditCardLastName") = txtCreditCardLastName.Text
            dr("CreditCardStreet") = txtCreditCardStreet.Text
            dr("CreditCardCity") = txtCreditCardCity.Text
            dr("CreditCardState") = txtCreditCardState.Text
            dr("CreditCardZip") = txtCreditCardZip.Text
            dr("CreditCardCountry") = tfcouCreditCardCountry.Value
            ' Phone and fax are saved from their Text, although they are loaded through SetValue
            ' together with the country.
            dr("CreditCardPhoneNumber") = tfphoCreditCardPhoneNumber.Text
            dr("CreditCardFaxNumber") = tfphoCreditCardFaxNumber.Text
            dr("CreditCardEmailAddress") = txtCreditCardEmailAddress.Text
            dr = Nothing
            ' The row edits are committed in the dataset before the whole dataset is handed to
            ' SaveCreditCard.
            mobjDSCreditCard.AcceptChanges()
            ' The returned ID replaces mintCreditCardID, so a card saved for the first time is
            ' afterwards treated as an existing one.
            mintCreditCardID = objContacts.SaveCreditCard(pRequestSettings, pobjUser.CompanyID, _
             pobjUser.SubscriberID, mobjDSCreditCard, pobjUser.UserName)
            Modified = False
            ' Setting DialogResult closes a form shown modally and reports OK to the caller. If
            ' SaveCreditCard throws, this line is skipped and Modified stays True.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Try
            ' There are three cases. If nothing was modified, the form closes. A new card with
            ' edits is discarded and the form closes. An existing card with edits is reloaded
            ' through the CreditCardID setter, which resets Modified and keeps the form open.
            If Modified Then
                If mintCreditCardID = 0 Then
                    Modified = False
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                Else
                    ' Re-assigning the same ID makes the setter fetch the card again, which
                    ' overwrites the user's edits with the stored values.
                    CreditCardID = mintCreditCardID
                End If
            Else
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

End Class
