' Loads one contact into this form, fetches contacts and parent contacts from the remote server
' objects, and copies address data from a TFConnector record. Setting ContactID fetches the full
' contact DataSet, refuses a contact already open in another frmContact, resets the Modified and
' AddNew flags, and hands the DataSet to SetContactDataset. SetContactDataset stores the DataSet,
' the first Contacts row and the child tables in the module fields that the other members read,
' then fills every control and binds the list views. The ContactID and ParentContactID setters
' both depend on mstrSearchContext: when it is "Parent", setting ContactID only changes the parent
' link. Option Compare Text makes string comparisons here, such as "Parent" and "frmContact",
' case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic.PowerPacks
Imports BridaLin
Imports System.Drawing.Imaging
Imports System.ComponentModel

Partial Friend Class frmContact
    Inherits frmTFBase


#Region "Properties"

    ''' <summary>
    ''' The value is fixed and does not depend on which contact is loaded.
    ''' </summary>
    Public ReadOnly Property PolicyName() As String
        Get
            Return "Contact"
        End Get
    End Property

    Public Property TFConnector() As String
        Get
            ' Reads the text box, not the row, so it returns whatever is currently typed, even if
            ' it has not been saved.
            TFConnector = txtTFConnector.Text
        End Get
        Set(Value As String)
            ' The text box is updated before the prompt, so it keeps the new value even when the
            ' user declines or the lookup fails; only the row columns depend on the rest of this
            ' block.
            Try
                txtTFConnector.Text = Value
                ' Answering No leaves every contact row column unchanged; Exit Property leaves
                ' through the empty Finally block.
                If MsgBox("Would you like to update the contact information from TFConnector record?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Property
                ' Resolves the server interface from its assembly-qualified type name and asks it
                ' for the record; only the first table and its first row are used below.
                Dim dsTFConnectors As DataSet = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ITFConnectors,BridaLin")), ITFConnectors).GetTFConnector(basMain.pRequestSettings, Value)
                Dim dtTFConnectors As DataTable = dsTFConnectors.Tables(0)
                If dtTFConnectors.Rows.Count = 0 Then
                    ' The exception goes to the Catch block below, so a missing record produces an
                    ' error message and no row changes.
                    Throw New Exception("Specified TFConnector record not found.")
                End If
                Dim objDRTFConnector As DataRow = dtTFConnectors.Rows(0)
                Dim strNewAddress As String

                ' The formatted address is built once from the connector's name and address
                ' fields, with an empty string as the second argument, and is reused for both the
                ' physical and the billing address columns.
                strNewAddress = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetFormattedAddress(basMain.pRequestSettings, basMain.Nz(objDRTFConnector.Item("ContactName")), "", basMain.Nz(objDRTFConnector.Item("ContactStreet")), basMain.Nz(objDRTFConnector.Item("ContactCity")), basMain.Nz(objDRTFConnector.Item("ContactState")), basMain.Nz(objDRTFConnector.Item("ContactZip")), basMain.Nz(objDRTFConnector.Item("ContactCountry")), True)

                ' Physical and billing columns receive identical values, so after an import both
                ' addresses match the connector record.
                With mobjDRContact
                    .Item("ContactAddress") = strNewAddress
                    .Item("ContactName") = basMain.Nz(objDRTFConnector.Item("ContactName"))
                    .Item("ContactStreet") = basMain.Nz(objDRTFConnector.Item("ContactStreet"))
                    .Item("ContactCity") = basMain.Nz(objDRTFConnector.Item("ContactCity"))
                    .Item("ContactState") = basMain.Nz(objDRTFConnector.Item("ContactState"))
                    .Item("ContactZip") = basMain.Nz(objDRTFConnector.Item("ContactZip"))
                    .Item("ContactPhone") = basMain.Nz(objDRTFConnector.Item("ContactPhone"))
                    .Item("ContactFax") = basMain.Nz(objDRTFConnector.Item("ContactFax"))
                    .Item("ContactWATTS") = basMain.Nz(objDRTFConnector.Item("ContactWATTS"))
                    .Item("ContactCountry") = basMain.Nz(objDRTFConnector.Item("ContactCountry"))

                    .Item("ContactBillingAddress") = strNewAddress
                    .Item("ContactBillingName") = basMain.Nz(objDRTFConnector.Item("ContactName"))
                    .Item("ContactBillingStreet") = basMain.Nz(objDRTFConnector.Item("ContactStreet"))
                    .Item("ContactBillingCity") = basMain.Nz(objDRTFConnector.Item("ContactCity"))
                    .Item("ContactBillingState") = basMain.Nz(objDRTFConnector.Item("ContactState"))
                    .Item("ContactBillingZip") = basMain.Nz(objDRTFConnector.Item("ContactZip"))
                    .Item("ContactBillingPhone") = basMain.Nz(objDRTFConnector.Item("ContactPhone"))
                    .Item("ContactBillingFax") = basMain.Nz(objDRTFConnector.Item("ContactFax"))
                    .Item("ContactBillingWATTS") = basMain.Nz(objDRTFConnector.Item("ContactWATTS"))
                    .Item("ContactBillingCountry") = basMain.Nz(objDRTFConnector.Item("ContactCountry"))

                    ' Marking the billing address as physical keeps this flag consistent with the
                    ' identical values just written.
                    .Item("BillingAddressIsPhysical") = True
                End With
                ' Both address displays are redrawn from mobjDRContact, because the columns
                ' changed without any control being edited.
                DisplayBillingAddress()
                DisplayPhysicalAddress()
            Catch ex As System.Exception
                ' The error is shown and not rethrown; any columns assigned before a failure
                ' inside the With block keep their new values.
                basErrorHandler.ShowErrorMsg(ex, False)

            Finally
            End Try
        End Set
    End Property
#End Region 'Properties

    ''' <summary>
    ''' Expects the DataSet to hold the Contacts, ContactPersons, ContactAddresses,
    ''' ContactSalesReps, ContactEquipmentTypes, ContactServices, ContactItems,
    ''' ContactNotifications, ContactBillAsDetails, ContactLogos and ContactPRONumbers tables; a
    ''' failure at any step is reported by the outer Catch, and the Finally block still runs.
    ''' </summary>
    Public Sub SetContactDataset(ByVal objDSContact As DataSet)
        Dim memStream As System.IO.MemoryStream
        Try
            ' Populating stays True for the whole load and is reset only in the Finally block, so
            ' it is cleared even when loading fails.
            Populating = True
            'Set global variables
            mobjDSContact = objDSContact
            ' mobjDSContact already points to the new DataSet at this point; with an empty
            ' Contacts table, mobjDRContact still refers to the previous contact's row.
            If mobjDSContact.Tables("Contacts").Rows.Count = 0 Then
                Throw New Exception("Contact record not found.")
            Else
                mobjDRContact = mobjDSContact.Tables("Contacts").Rows(0)
            End If
            mobjDTContactPersons = mobjDSContact.Tables("ContactPersons")
            mobjDTContactAddresses = mobjDSContact.Tables("ContactAddresses")
            Dim lngCount As Integer
            Dim i As Integer
            'Clear old delete collections
            lngCount = mcolDeleteContactServices.Count
            For i = 1 To lngCount
                ' Collections are 1-based and shift down after each removal, so item 1 is removed
                ' Count times; with 3 items, Remove(1) runs three times and leaves the collection
                ' empty.
                mcolDeleteContactServices.Remove((1))
            Next i
            lngCount = mcolDeleteContactPersons.Count
            For i = 1 To lngCount
                mcolDeleteContactPersons.Remove((1))
            Next i
            lngCount = mcolDeleteContactAddresses.Count
            For i = 1 To lngCount
                mcolDeleteContactAddresses.Remove((1))
            Next i
            lngCount = mcolDeleteContactItems.Count
            For i = 1 To lngCount
                mcolDeleteContactItems.Remove((1))
            Next i
            lngCount = mcolDeleteContactNotifications.Count
            For i = 1 To lngCount
                mcolDeleteContactNotifications.Remove((1))
            Next i
            'Begin populate screen
            With mobjDRContact
                txtCode.Text = basMain.Nz(.Item("ContactCode"))
                txtName.Text = basMain.Nz(.Item("ContactName"))
                chkBillingAddressIsPhysical.CheckState = IIf(basMain.Nz(.Item("BillingAddressIsPhysical"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                txtTaxIDNumber.Text = basMain.Nz(.Item("TaxIDNumber"))
                txtSCACCode.Text = basMain.Nz(.Item("SCACCode"))
                txtMCNumber.Text = basMain.Nz(.Item("MCNumber"))
                ' Amounts default to 0 when the column is empty; date controls take the integer
                ' date column, with Nothing as the default.
                tfdecCargoInsuranceAmount.Value = basMain.Nz(.Item("CargoInsuranceAmount"), 0)
                datCargoInsuranceExpirationDate.IntValue = basMain.Nz(.Item("CargoInsuranceExpirationDateInt"), Nothing)
                tfdecContingencyCargoInsuranceAmount.Value = basMain.Nz(.Item("ContingencyCargoInsuranceAmount"), 0)
                datContingencyCargoInsuranceExpirationDate.IntValue = basMain.Nz(.Item("ContingencyCargoInsuranceExpirationDateInt"), Nothing)
                tfdecLiabilityInsuranceAmount.Value = basMain.Nz(.Item("LiabilityInsuranceAmount"), 0)
                Dim objComboItem As basStringUtils.ComboItem
                Dim blnComboFound As Boolean = False
                For Each objComboItem In cboPaymentTerms.Items
                    ' Payment terms are matched by the item ID, not by the displayed text.
                    If objComboItem.ID = basMain.Nz(.Item("PaymentTerms"), 0) Then
                        cboPaymentTerms.SelectedItem = objComboItem
                        blnComboFound = True
                        Exit For
                    End If
                Next objComboItem
                If Not blnComboFound Then
                    ' When no item has that ID, the raw code is shown as combo text; for example,
                    ' PaymentTerms 45 with no item 45 shows "45".
                    cboPaymentTerms.Text = basMain.Nz(.Item("PaymentTerms"), 0)
                End If
                datLiabilityInsuranceExpirationDate.IntValue = basMain.Nz(.Item("LiabilityInsuranceExpirationDateInt"), Nothing)
                txtComments.Text = basMain.Nz(.Item("Comments"))
                chkIsShipper.CheckState = IIf(basMain.Nz(.Item("IsShipper"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkIsConsignee.CheckState = IIf(basMain.Nz(.Item("IsConsignee"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkIsBillTo.CheckState = IIf(basMain.Nz(.Item("IsBillTo"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkIsAirline.CheckState = IIf(basMain.Nz(.Item("IsAirline"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkIsAgent.CheckState = IIf(basMain.Nz(.Item("IsAgent"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkIsBillAs.CheckState = IIf(basMain.Nz(.Item("IsBillAs"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                Dim lngIndex As Integer = cboAirportCode.FindStringExact(basMain.Nz(.Item("AirportCode")))
                ' FindStringExact returns -1 when no entry matches, so an unknown airport code
                ' falls back to the first entry.
                cboAirportCode.SelectedIndex = IIf(lngIndex >= 0, lngIndex, 0)
                ' Called after the parent columns are on mobjDRContact, because the parent display
                ' reads them from that row.
                DisplayParentContactInfo()
                Dim lngContactPersonID As Integer = basMain.Nz(.Item("ContactPersonID"), 0)
                txtTFConnector.Text = basMain.Nz(.Item("TFConnector"))
                txtExportContactCode.Text = basMain.Nz(.Item("ExportContactCode"))
                txtDefaultCommodity.Text = basMain.Nz(.Item("DefaultCommodity"))
                blnComboFound = False
                For Each objComboItem In cboDefaultFreightClass.Items
                    ' Both sides are converted to Decimal, so stored "70" matches an item valued
                    ' "70.0"; the IsNumeric checks keep CDec from failing on empty or text values.
                    If IsNumeric(objComboItem.Value) And IsNumeric(basMain.Nz(.Item("DefaultFreightClass"))) Then
                        If CDec(objComboItem.Value) = CDec(.Item("DefaultFreightClass")) Then
                            blnComboFound = True
                            cboDefaultFreightClass.SelectedItem = objComboItem
                            Exit For
                        End If
                    End If
                Next objComboItem
                ' An unmatched or empty freight class clears the combo text instead of leaving the
                ' previous contact's value.
                If Not blnComboFound Then cboDefaultFreightClass.Text = ""
                txtShippingSpecialInstructions.Text = basMain.Nz(.Item("ShippingSpecialInstructions"))
                ' ToString on a DBNull value gives an empty string, so empty columns clear these
                ' boxes.
                txtPickupInstructions.Text = .Item("PickupInstructions").ToString
                txtDropoffInstructions.Text = .Item("DropoffInstructions").ToString
                timShippingTimeBegin.Value = basMain.Nz(.Item("ShippingTimeBeginTime"))
                timShippingTimeEnd.Value = basMain.Nz(.Item("ShippingTimeEndTime"))
                ' A missing or zero load type is replaced in the row itself by the user's default,
                ' so the row now holds a change made during loading; for example, row 0 and user
                ' default 7 store 7 and then select item ID 7.
                If basMain.Nz(.Item("DefaultLoadTypeID"), 0) = 0 Then
                    If pobjUser.DefaultLoadTypeID <> 0 Then
                        .Item("DefaultLoadTypeID") = pobjUser.DefaultLoadTypeID
                    End If
                End If

                For Each objComboItem In cboLoadType.Items
                    If objComboItem.ID = basMain.Nz(.Item("DefaultLoadTypeID"), 0) Then
                        cboLoadType.SelectedItem = objComboItem
                        Exit For
                    End If
                Next objComboItem

                ' The first payment method is preselected and is kept when no item's Value matches
                ' the stored method.
                If cboMethodOfPayment.Items.Count > 0 Then cboMethodOfPayment.SelectedIndex = 0

                For Each objComboItem In cboMethodOfPayment.Items
                    If objComboItem.Value = basMain.Nz(.Item("DefaultMethodOfPayment")) Then
                        cboMethodOfPayment.SelectedItem = objComboItem
                        Exit For
                    End If
                Next objComboItem

                txtContactURL.Text = .Item("ContactURL").ToString
                chkIsInactive.CheckState = IIf(basMain.Nz(.Item("IsInactive"), False), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            End With
            ' Runs after chkBillingAddressIsPhysical and the row fields are set, so the address
            ' displays reflect the loaded contact.
            DisplayBillingAddress()
            DisplayPhysicalAddress()

            With tflvwContactAddresses
                ' Each list view gets its column headers before its table is bound; the second
                ' SetDataTable argument names the key column for that table's rows.
                SetupColumnHeaders("tflvwContactAddresses")
                .SetDataTable(mobjDTContactAddresses, "ContactAddressScreenID")
            End With

            With tflvwNames
                SetupColumnHeaders("tflvwNames")
                .SetDataTable(mobjDTContactPersons, "ContactPersonScreenID")
            End With

            With tflvwContactSalesReps
                SetupColumnHeaders("tflvwContactSalesReps")
                .SetDataTable(mobjDSContact.Tables("ContactSalesReps"), "ContactSalesRepScreenID")
            End With

            With tflvwEquipmentTypes
                SetupColumnHeaders("tflvwEquipmentTypes")
                .SetDataTable(mobjDSContact.Tables("ContactEquipmentTypes"), "EquipmentTypeID")
            End With

            With tflvwServices
                SetupColumnHeaders("tflvwServices")
                .SetDataTable(mobjDSContact.Tables("ContactServices"), "ContactServiceScreenID")
            End With

            With tflvwItems
                SetupColumnHeaders("tflvwItems")
                .SetDataTable(mobjDSContact.Tables("ContactItems"), "ContactItemScreenID")
            End With

            With tflvwNotifications
                SetupColumnHeaders("tflvwNotifications")
                .SetDataTable(mobjDSContact.Tables("ContactNotifications"), "ContactNotificationScreenID")
            End With

            ' Bill-as details are optional. Without a row, the invoice controls are reset so values
            ' from a previously loaded contact do not remain.
            If mobjDSContact.Tables("ContactBillAsDetails").Rows.Count > 0 Then
                With mobjDSContact.Tables("ContactBillAsDetails").Rows(0)
                    ' An ID of 0 selects the first report; a nonzero ID is searched for by
                    ' ComboItem.ID, and no match leaves the current selection unchanged.
                    If basMain.Nz(.Item("InvoiceReportID"), 0) = 0 Then
                        cboInvoiceReport.SelectedIndex = 0
                    Else
                        Dim lngCounter As Integer
                        For lngCounter = 0 To cboInvoiceReport.Items.Count - 1
                            Dim objComboItem As basStringUtils.ComboItem
                            objComboItem = CType(cboInvoiceReport.Items.Item(lngCounter), basStringUtils.ComboItem)
                            If objComboItem.ID = basMain.Nz(.Item("InvoiceReportID"), 0) Then
                                cboInvoiceReport.SelectedIndex = lngCounter
                                Exit For
                            End If
                        Next
                    End If

                    ' Uses the same matching as the invoice report above, applied to the load
                    ' invoice report combo.
                    If basMain.Nz(.Item("LoadInvoiceReportID"), 0) = 0 Then
                        cboLoadInvoiceReport.SelectedIndex = 0
                    Else
                        Dim lngCounter As Integer
                        For lngCounter = 0 To cboLoadInvoiceReport.Items.Count - 1
                            Dim objComboItem As basStringUtils.ComboItem
                            objComboItem = CType(cboLoadInvoiceReport.Items.Item(lngCounter), basStringUtils.ComboItem)
                            If objComboItem.ID = basMain.Nz(.Item("LoadInvoiceReportID"), 0) Then
                                cboLoadInvoiceReport.SelectedIndex = lngCounter
                                Exit For
                            End If
                        Next
                    End If

                    txtInvoiceHeaderText.Text = basMain.Nz(.Item("InvoiceHeaderText"))
                    txtInvoiceRemitTo.Text = basMain.Nz(.Item("InvoiceRemitTo"))
                    txtFinanceCharge.Text = basMain.Nz(.Item("FinanceChargeText"))
                End With
            Else
                If cboInvoiceReport.Items.Count > 0 Then cboInvoiceReport.SelectedIndex = 0
                If cboLoadInvoiceReport.Items.Count > 0 Then cboLoadInvoiceReport.SelectedIndex = 0
                txtInvoiceHeaderText.Text = ""
                txtInvoiceRemitTo.Text = ""
                txtFinanceCharge.Text = ""
            End If

            ' The logo load has its own Try block, so a bad image only shows a message and the
            ' rest of the contact still loads.
            Try
                If mobjDSContact.Tables("ContactLogos").Rows.Count > 0 Then
                    With mobjDSContact.Tables("ContactLogos").Rows(0)
                        Dim lngStreamLength As Integer
                        ' The previous image is disposed before it is replaced, so its GDI+
                        ' resources are released when contacts are switched.
                        If picContactLogo.Image IsNot Nothing Then
                            picContactLogo.Image.Dispose()
                        End If
                        picContactLogo.Image = Nothing
                        If basMain.Nz(.Item("ContactLogo"), Nothing) IsNot Nothing Then
                            ' The raw bytes are kept in mbytContactLogo in addition to the
                            ' displayed image.
                            mbytContactLogo = .Item("ContactLogo")

                            ' UBound gives the last index, so a 1024-byte logo has UBound 1023 and
                            ' a stream length of 1024.
                            lngStreamLength = UBound(mbytContactLogo) + 1
                            'Create memory stream to put image in
                            memStream = New System.IO.MemoryStream(mbytContactLogo, 0, lngStreamLength)
                            'Show image on form
                            Using imgLogo As System.Drawing.Image = System.Drawing.Image.FromStream(memStream)
                                ' Image.FromStream needs its stream for as long as the image
                                ' exists, so a separate Bitmap copy is shown; this lets the source
                                ' image be disposed and the stream closed.
                                picContactLogo.Image = New System.Drawing.Bitmap(imgLogo)
                            End Using
                            memStream.Close()
                        End If
                    End With
                End If
            Catch objException As System.Exception
                MsgBox("Error loading logo: " & objException.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
            End Try

            ' PRO numbering is optional; without a row, the fields are cleared so values from a
            ' previous contact do not remain.
            If mobjDSContact.Tables("ContactPRONumbers").Rows.Count > 0 Then
                With mobjDSContact.Tables("ContactPRONumbers").Rows(0)
                    txtNextPRONumber.Text = basMain.Nz(.Item("NextPRONumber"))
                    txtPRONumberPrefix.Text = basMain.Nz(.Item("PRONumberPrefix"))
                End With
            Else
                txtNextPRONumber.Text = ""
                txtPRONumberPrefix.Text = ""
            End If

            ' The caption and tabs are set after all data is in place, because they are derived
            ' from the loaded contact.
            SetScreenCaption()
            ShowTabs()
        Catch objException As System.Exception
            basErrorHandler.ShowErrorMsg(objException, False)

        Finally
            memStream = Nothing
            ' UpdateUI runs while Populating is still True, then the flag is cleared and focus
            ' returns to the code field, on success or failure.
            UpdateUI()
            Populating = False
            txtCode.Focus()
        End Try
    End Sub

    Public Property ContactID() As Integer
        Get
            ' In the Parent search context, this form reports the selected parent instead of its
            ' own contact, and 0 when no row is loaded.
            If mstrSearchContext = "Parent" Then
                ContactID = ParentContactID
            ElseIf mobjDRContact Is Nothing Then
                ContactID = 0
            Else
                ContactID = mobjDRContact.Item("ContactID")
            End If
        End Get
        Set(Value As Integer)
            Dim objForm As Form
            Try
                ' In the Parent search context, the value only sets the parent link on the current
                ' row and no contact is loaded.
                If mstrSearchContext = "Parent" Then
                    ParentContactID = Value
                    Exit Property
                End If
                Dim lngContactID As Integer
                If mobjDRContact Is Nothing Then
                    lngContactID = 0
                Else
                    lngContactID = mobjDRContact.Item("ContactID")
                End If

                ' The open-form check runs only for a nonzero ID that differs from the current
                ' one, so reloading the same contact is allowed.
                If Value <> 0 And Value <> lngContactID Then
                    'Check for already being open
                    For Each objForm In basFormUtilities.Forms
                        ' Every open frmContact is compared by ContactID; this form cannot match
                        ' itself, because its ID differs from Value here.
                        If objForm.Name = "frmContact" Then
                            If CType(objForm, frmContact).ContactID = Value Then
                                ' This form is disposed before the exception is raised, so the
                                ' existing window for that contact stays the only one.
                                MyBase.Dispose()
                                Throw New Exception("This contact is already open.")
                            End If
                        End If
                    Next

                End If

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                'Call the method on the server object
                Dim dsContact As DataSet
                ' The final True requests the full DataSet with all child tables that
                ' SetContactDataset reads; the company and subscriber come from the current user.
                dsContact = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, True)
                If dsContact.Tables("Contacts").Rows.Count = 0 Then
                    Throw New Exception("Contact record not found.")
                End If
                ' The flags are reset before loading, so the fetched record starts as an existing,
                ' unmodified contact.
                Modified = False
                AddNew = False
                SetContactDataset(dsContact)

            Catch objException As System.Exception
                basErrorHandler.ShowErrorMsg(objException, False)

            Finally
                System.Windows.Forms.Cursor.Current = Cursors.Default
                objForm = Nothing
            End Try
        End Set
    End Property

    Public Property ParentContactID() As Integer
        Get
            ' Returns 0 when no contact is loaded or the parent column is empty.
            If mobjDRContact Is Nothing Then
                ParentContactID = 0
            Else
                ParentContactID = basMain.Nz(mobjDRContact.Item("ParentContactID"), 0)
            End If
        End Get
        Set(Value As Integer)
            ' A contact row must already be loaded, because the parent columns are written to
            ' mobjDRContact.
            Dim dtContactInfo As DataTable = Nothing
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                'Call the method on the server object
                dtContactInfo = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, False).Tables(0)
                If dtContactInfo.Rows.Count = 0 Then
                    Throw New Exception("Parent contact record not found.")
                End If
                ' The ID is taken from the server's row rather than from Value, so the stored link
                ' always names a contact that was found.
                mobjDRContact.Item("ParentContactID") = dtContactInfo.Rows(0).Item("ContactID")
                mobjDRContact.Item("ParentContactCode") = dtContactInfo.Rows(0).Item("ContactCode")
                ' Only the parent display is refreshed; the rest of the form keeps its current
                ' values.
                DisplayParentContactInfo()
            Catch objException As System.Exception
                basErrorHandler.ShowErrorMsg(objException, False)

            Finally
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' The temporary table is disposed whether the lookup succeeded or failed; it stays
                ' Nothing when the server call itself threw.
                If Not dtContactInfo Is Nothing Then dtContactInfo.Dispose()
            End Try
        End Set
    End Property

End Class
