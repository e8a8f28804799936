' Event handlers and callback members for the quote editing form, all working on the shared quote
' object mobjQuote. Each zip field pairs three handlers: Enter clears a modified flag, TextChanged
' sets it unless the form is Populating, and Leave looks up city and state through the remote zip
' code service only when the flag is set. Link labels open modal child forms with this form as
' ReturnForm, after setting state such as mstrContactType or mintLoadID that is read again once
' the dialog closes or when a child calls back through properties like ContactPersonID. Option
' Compare Text makes string comparisons here case-insensitive, so the Select Case on
' mstrContactType matches "order" as well as "Order".
Option Compare Text

Partial Public Class frmQuote
    Inherits frmTFBase

#Region "Variable Declarations"

#End Region

#Region "Form Event Handlers"

    ''' <summary>
    ''' For an existing quote, the write lock on mobjQuote is released when the form closes, while
    ''' new quotes skip this. The Finally drops the reference and calls the base OnClosed even if
    ''' releasing the lock throws, so the close always completes.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Try
            If Not AddNew And (Not mobjQuote Is Nothing) Then mobjQuote.ReleaseWriteLock(False)
        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not mobjQuote Is Nothing Then mobjQuote = Nothing
            MyBase.OnClosed(e)
        End Try
    End Sub

    Private Sub lnkOrderedBy_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkOrderedBy.LinkClicked

        ' Records which section the contact search is for. The ContactPersonID setter in this file
        ' reads the same field to choose which controls to fill.
        mstrContactType = "Order"
        FindContact()

    End Sub
    ''' <summary>
    ''' The lookup runs only if the zip text changed since the field was entered, so tabbing through
    ''' an unchanged zip makes no remote call.
    ''' </summary>
    Private Sub txtShipperZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipperZip.Leave

        Dim dt As DataTable

        Try

            ' Check to see if the zip code has been modified
            If mbShipperZipModified Then
                ' The zip code service is resolved by type name through pobjRemotingHelper and
                ' queried with the company ID plus the trimmed country and zip. Only the first
                ' table of the returned DataSet is used.
                dt = CType(basMain.pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(basMain.pRequestSettings, basMain.pobjUser.CompanyID, Trim(tfcouShipperCountry.Value), Trim(txtShipperZip.Text)).Tables(0)

                ' Only the first matching row is used. If there is no match, the city and state
                ' the user typed are left as they are.
                If dt.Rows.Count > 0 Then
                    ' There is a match for the ZipCode Info, so set the state and city.
                    txtShipperCity.Text = Nz(dt.Rows(0)("City"))
                    txtShipperState.Text = Nz(dt.Rows(0)("State"))

                End If
            End If

            ' This reset is skipped when the lookup throws, so the flag stays set and the next
            ' Leave tries again.
            mbShipperZipModified = False

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            ' dt is disposed whether or not a lookup ran or succeeded.
            If Not dt Is Nothing Then dt.Dispose() : dt = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Same lookup as the shipper zip, using the consignee country, zip, city and state controls
    ''' and their own modified flag.
    ''' </summary>
    Private Sub txtConsigneeZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConsigneeZip.Leave

        Dim dt As DataTable

        Try

            ' Check to see if the zip code has been modified
            If mbConsigneeZipModified Then
                dt = CType(basMain.pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(basMain.pRequestSettings, basMain.pobjUser.CompanyID, Trim(tfcouConsigneeCountry.Value), Trim(txtConsigneeZip.Text)).Tables(0)

                If dt.Rows.Count > 0 Then
                    ' There is a match for the ZipCode Info, so set the state and city.
                    txtConsigneeCity.Text = Nz(dt.Rows(0)("City"))
                    txtConsigneeState.Text = Nz(dt.Rows(0)("State"))
                End If
            End If

            mbConsigneeZipModified = False

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not dt Is Nothing Then dt.Dispose() : dt = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Same lookup as the shipper zip, using the bill-to country, zip, city and state controls and
    ''' their own modified flag.
    ''' </summary>
    Private Sub txtBillToZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToZip.Leave

        Dim dt As DataTable

        Try

            ' Check to see if the zip code has been modified
            If mbBillToZipModified Then
                dt = CType(basMain.pobjRemotingHelper.GetObject _
                (System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(basMain.pRequestSettings, basMain.pobjUser.CompanyID, Trim(tfcouBillToCountry.Value), Trim(txtBillToZip.Text)).Tables(0)

                If dt.Rows.Count > 0 Then
                    ' There is a match for the ZipCode Info, so set the state and city.
                    txtBillToCity.Text = Nz(dt.Rows(0)("City"))
                    txtBillToState.Text = Nz(dt.Rows(0)("State"))
                End If
            End If

            mbBillToZipModified = False

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not dt Is Nothing Then dt.Dispose() : dt = Nothing
        End Try

    End Sub
    Private Sub txtShipperZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipperZip.TextChanged

        ' Text set while the form is being populated must not count as a user edit, or loading a
        ' quote would trigger lookups.
        If Populating Then Return

        ' Notify the system the the Shipper zip has been modified
        mbShipperZipModified = True

    End Sub
    Private Sub txtShipperZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipperZip.Enter
        ' Clearing the flag on entry means only edits made during this visit to the field trigger
        ' a lookup on Leave.
        mbShipperZipModified = False
    End Sub
    Private Sub txtConsigneeZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConsigneeZip.TextChanged

        ' Same Populating guard as the shipper zip.
        If Populating Then Return

        ' Notify the system the the Consignee zip has been modified
        mbConsigneeZipModified = True

    End Sub
    Private Sub txtConsigneeZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConsigneeZip.Enter
        ' Same per-visit reset as the shipper zip.
        mbConsigneeZipModified = False
    End Sub
    Private Sub txtBillToZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToZip.TextChanged

        ' Same Populating guard as the shipper zip.
        If Populating Then Return

        ' Notify the system the the BillTo zip has been modified
        mbBillToZipModified = True

    End Sub
    Private Sub txtBillToZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToZip.Enter
        ' Same per-visit reset as the shipper zip.
        mbBillToZipModified = False
    End Sub

#End Region
#Region "FormCodeGeneratedVariables"

	#Region "VariableDeclarations"

	#End Region 

#End Region

    ''' <summary>
    ''' Returns the form's own mobjQuote reference, so callers work on the same quote object this
    ''' form edits.
    ''' </summary>
    Public ReadOnly Property QuoteObject() As BridaLin.ClientObjects.clsQuote
        Get
            Return mobjQuote
        End Get
    End Property

    ''' <summary>
    ''' Bids require the quote's current values to be committed first. A new quote must be saved
    ''' after the user confirms, and an existing one goes through UpdateDatasetValues. If either
    ''' returns False, the bids form is not opened.
    ''' </summary>
    Public Sub lnkBids_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBids.LinkClicked

        Dim frm As frmBids

        Try

            ' Cleared before each bids session.
            mbBidAccepted = False

            If Modified Then
                If AddNew Then
                    ' First check if user would like to save quote before proceeding to quote.
                    If MsgBox("Quote must be saved before proceeding to bids. Continue?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Return
                    If Not SaveQuote(False) Then Return
                Else
                    If Not UpdateDatasetValues(False) Then Return
                End If
            End If

            frm = New frmBids
            frm.IsReadOnly = IsReadOnly
            frm.ReturnForm = Me
            frm.SetQuoteObject(mobjQuote) ' Note that the QuoteObject is by reference - changes made to the Bids in the new form will reflect in this form.
            frm.ShowDialog(basMain.pfrmMDIMain)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose() : frm = Nothing
            ' The UI is refreshed after the dialog, whether it closed normally or an error was
            ' shown.
            UpdateUI()
        End Try

    End Sub
    Private Sub lnkEvents_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkEvents.LinkClicked

        Dim frm As frmEvents = Nothing

        Try

            frm = New frmEvents
            frm.ReturnForm = Me
            ' CustomerOrderID is converted with CInt, so a null ID throws here and is reported by
            ' the error handler instead of opening the dialog.
            frm.ShowEvents("Customer Order", CInt(mobjQuote.QuoteDataRow("CustomerOrderID")))
            frm.ShowDialog(basMain.pfrmMDIMain)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose() : frm = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Tab pages can differ in layout, so a resize pass is forced whenever the selected page
    ''' changes.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' Raise the resize code of the form.
        OnResize(New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Setting this writes the value into the mileage control, marks the form modified and
    ''' refreshes the UI, so a caller needs no further steps.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            tfdecMileage.Value = Value
            Modify()
            UpdateUI()
        End Set
    End Property

    Private Sub lnkCalculateMileage_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkCalculateMileage.LinkClicked

        Dim frm As frmMileageCalculator = Nothing

        Try

            ' Cleared first, so it is True only if this calculator dialog returns OK.
            mbDistanceOk = False

            frm = New frmMileageCalculator
            frm.SystemOfMeasurement = Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement"))
            ' Stop 1 is the shipper zip and stop 2 is the consignee zip. The calculation runs
            ' before the dialog is shown, so the user sees a computed result.
            frm.SetStopZipCode(1, txtShipperZip.Text)
            frm.SetStopZipCode(2, txtConsigneeZip.Text)
            With frm
                .CalculateMileage()
                .ReturnForm = Me
                If .ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
                    mbDistanceOk = True
                    ' Only an OK result marks the quote modified. Cancelling leaves Modified
                    ' unchanged.
                    Modified = True
                End If
            End With

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose()
            frm = Nothing
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkCreateNewLoad_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkCreateNewLoad.LinkClicked

        ' Add the quote to a new load.
        If Not Modified OrElse SaveQuote(False) Then
            ' OrElse means an unmodified quote goes straight here, while a modified one must save
            ' successfully first. A load ID of 0 requests a new load.
            AddQuoteToLoad(0)
        End If

    End Sub

    Private Sub lnkAddToExistingLoad_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkAddToExistingLoad.LinkClicked

        Dim frm As frmLoadSearch

        Try

            ' Unsaved changes must save successfully before the quote can join a load.
            If Modified AndAlso Not SaveQuote(False) Then Return

            ' Reset before the search, so only a nonzero mintLoadID left after the dialog returns
            ' counts as a chosen load. Zero means nothing is added.
            mintLoadID = 0
            frm = New frmLoadSearch
            frm.ReturnForm = Me
            frm.ShowDialog(basMain.pfrmMDIMain)

            If mintLoadID = 0 Then Return

            AddQuoteToLoad(mintLoadID)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose() : frm = Nothing
        End Try

    End Sub
    
    ''' <summary>
    ''' One handler serves three links, and the sender's identity selects the contact type, the
    ''' contact ID column and the current person name. If no contact is chosen, an exception carries
    ''' the message to the error handler and no form opens.
    ''' </summary>
    Private Sub lnkContactPerson_LinkClicked( _
      ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkOrderedByContact.LinkClicked, _
      lnkConsigneeContactPersonName.LinkClicked, lnkShipperContactPersonName.LinkClicked

        Dim frm As frmContactPersons
        Dim intContactID As Integer
        Dim strContactPersonName As String

        Try

            If sender Is lnkOrderedByContact Then
                ' Nz with default 0 treats a null ID and a zero ID alike as "not selected".
                If Nz(mobjQuote.QuoteDataRow("OrderContactID"), 0) = 0 Then Throw New Exception("Please select an order contact before clicking the contact person link.")
                ' Set so the ContactPersonID setter later fills the order section's controls.
                mstrContactType = "Order"
                intContactID = CInt(Nz(mobjQuote.QuoteDataRow("OrderContactID"), 0))
                strContactPersonName = txtOrderContactPersonName.Text

            ElseIf sender Is lnkShipperContactPersonName Then
                If Nz(mobjQuote.QuoteDataRow("ShipperContactID"), 0) = 0 Then Throw New Exception("Please select an shipper contact before clicking the contact person link.")
                mstrContactType = "Shipper"
                intContactID = CInt(Nz(mobjQuote.QuoteDataRow("ShipperContactID"), 0))
                strContactPersonName = txtShipperContactPersonName.Text

            ElseIf sender Is lnkConsigneeContactPersonName Then
                If Nz(mobjQuote.QuoteDataRow("ConsigneeContactID"), 0) = 0 Then Throw New Exception("Please select a consignee contact before clicking the contact person link.")
                mstrContactType = "Consignee"
                intContactID = CInt(Nz(mobjQuote.QuoteDataRow("ConsigneeContactID"), 0))
                strContactPersonName = txtConsigneeContactPersonName.Text

            End If

            frm = New frmContactPersons
            frm.ReturnForm = Me
            frm.ContactID = intContactID
            frm.ContactPersonName = strContactPersonName
            frm.ShowDialog(basMain.pfrmMDIMain)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose() : frm = Nothing
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Applies a chosen contact person to the section named by mstrContactType. That value picks
    ''' the name, phone, fax and email controls and the country used to format the phone numbers. A
    ''' Value of 0, or an ID with no matching row, clears all four fields. Otherwise they are filled
    ''' from the first returned row.
    ''' </summary>
    Public WriteOnly Property ContactPersonID() As Integer
        Set(ByVal Value As Integer)

            Dim dr As DataRow
            Dim dt As DataTable
            Dim txtName As ctlTFTextBox
            Dim phoPhone As ctlTFPhoneNumber
            Dim phoFax As ctlTFPhoneNumber
            Dim txtEmail As ctlTFTextBox
            Dim strCountry As String

            Try

                Select Case mstrContactType
                    Case "Order"
                        txtName = txtOrderContactPersonName
                        phoPhone = tfphoOrderContactPersonPhone
                        phoFax = tfphoOrderContactPersonFax
                        txtEmail = txtOrderContactPersonEmail
                        strCountry = Nz(mobjQuote.QuoteDataRow("OrderContactCountry"))
                        ' Only the order section keeps the person ID in a field. For shipper and
                        ' consignee, only the displayed values change.
                        mintOrderContactPersonID = Value
                    Case "Shipper"
                        txtName = txtShipperContactPersonName
                        phoPhone = tfphoShipperContactPersonPhone
                        phoFax = tfphoShipperContactPersonFax
                        txtEmail = txtShipperContactPersonEmail
                        strCountry = Nz(mobjQuote.QuoteDataRow("ShipperCountry"))
                    Case "Consignee"
                        txtName = txtConsigneeContactPersonName
                        phoPhone = tfphoConsigneeContactPersonPhone
                        phoFax = tfphoConsigneeContactPersonFax
                        txtEmail = txtConsigneeContactPersonEmail
                        strCountry = Nz(mobjQuote.QuoteDataRow("ConsigneeCountry"))

                End Select

                ' Even when clearing, the country is still passed, so the empty phone and fax
                ' controls keep the right format.
                If Value = 0 Then
                    txtName.Text = ""
                    phoPhone.SetValue("", strCountry)
                    phoFax.SetValue("", strCountry)
                    txtEmail.Text = ""
                Else
                    ' The person is looked up by company, subscriber and person ID, and only the
                    ' first table is read.
                    dt = CType(basMain.pobjRemotingHelper.GetObject _
                    (System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value).Tables(0)

                    If dt.Rows.Count = 0 Then
                        txtName.Text = ""
                        phoPhone.SetValue("", strCountry)
                        phoFax.SetValue("", strCountry)
                        txtEmail.Text = ""
                    Else
                        dr = dt.Rows(0)
                        txtName.Text = Nz(dr("ContactPersonName"))
                        phoPhone.SetValue(Nz(dr("ContactPersonPhone")), strCountry)
                        phoFax.SetValue(Nz(dr("ContactPersonFax")), strCountry)
                        txtEmail.Text = Nz(dr("ContactPersonEmail"))
                    End If
                End If

                ' The form is marked modified even when the fields were only cleared.
                Modify()

            Catch exc As Exception
                basErrorHandler.ShowErrorMsg(exc, False)
            Finally
                dr = Nothing
                If Not dt Is Nothing Then dt.Dispose() : dt = Nothing
                UpdateUI()
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Applies a chosen bid as the quote's cost. The contact type is set to "CostAgent" before
    ''' ContactID is assigned. The agent, service, rate and bid ID are then written to the quote row
    ''' and the quote is saved. The result of SaveQuote is not checked.
    ''' </summary>
    Public Sub UpdateRatingFromBid(ByVal intAgentContactID As Integer, _
      ByVal intAgentContactServiceID As Integer, ByVal decRate As Decimal, _
      ByVal intBidID As Integer)

        mstrContactType = "CostAgent"
        ContactID = intAgentContactID
        mobjQuote.QuoteDataRow("CostAgentContactID") = intAgentContactID
        mobjQuote.QuoteDataRow("CostAgentContactServiceID") = intAgentContactServiceID
        mobjQuote.QuoteDataRow("TotalCostAmount") = decRate
        mobjQuote.QuoteDataRow("BidID") = intBidID

        SaveQuote(False)

    End Sub

    ''' <summary>
    ''' Toggles a saved quote between canceled and open. For a new quote, the form is simply
    ''' disposed and nothing is saved.
    ''' </summary>
    Public Sub lnkCancelOrder_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelOrder.LinkClicked

        Dim drOrderItem As DataRow
        Dim blnFormDisposed As Boolean
        Dim intStatus As Integer
        Dim bolReadOnly As Boolean
        Dim bolModified As Boolean
        Dim strResponce As String

        Try
            blnFormDisposed = False
            bolModified = False

            If AddNew Then
                blnFormDisposed = True
                MyBase.Dispose()
                Return
            Else
                If Modified Then
                    ' Pending edits are noted before Modify below, because that call also marks
                    ' the form modified.
                    bolModified = True
                End If

                bolReadOnly = IsReadOnly

                ' IsReadOnly is lifted only around Modify and then restored. If the form is still
                ' read-only afterwards and the quote holds no write lock, the toggle stops.
                IsReadOnly = False
                Modify()
                IsReadOnly = bolReadOnly

                If IsReadOnly AndAlso mobjQuote.WriteLockID = 0 Then Return

            End If

            ' A canceled quote becomes Open, and an open quote not on a load becomes Canceled. An
            ' open quote on a load stays Open but is taken off the load below. For example, status
            ' Open with LoadID 0 gives Canceled, and status Open with LoadID 57 gives Open with
            ' LoadID reset to 0.
            If Nz(mobjQuote.QuoteDataRow("CustomerOrderStatusID"), 0) = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled Then
                intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Open
            ElseIf Nz(mobjQuote.QuoteDataRow("LoadID"), 0) = 0 Then
                intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled
            Else
                intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Open
            End If

            ' Earlier unsaved edits block the toggle, and the message depends on which direction
            ' was chosen.
            If bolModified = True Then
                If intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled Then
                    Throw New Exception("Please save your changes before canceling quote.")
                Else
                    Throw New Exception("Please save your changes before re-opening quote.")
                End If
            End If

            If intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled Then
                strResponce = InputBox("Please specify a reason as to why the quote is being canceled.", basMain.pstrMsgBoxTitle)
                ' An empty reason aborts the cancel. bolModified must be False here, so this
                ' clears the Modified flag that Modify set.
                If strResponce = "" Then Modified = bolModified : Return
                mobjQuote.QuoteDataRow("CancelReason") = strResponce
            ElseIf intStatus = BridaLin.clsTFEnums.CustomerOrderStatusID.Open Then
                ' On reopening, the stored follow-up notes are copied back into their text box
                ' before saving.
                txtFollowUpNotes.Text = mobjQuote.QuoteDataRow("FollowUpNotes").ToString
            End If

            ' In both directions the quote is detached from any load.
            mobjQuote.QuoteDataRow("LoadID") = 0
            mobjQuote.QuoteDataRow("LoadOrderID") = 0

            mobjQuote.QuoteDataRow("CustomerOrderStatusID") = intStatus
            mobjQuote.QuoteDataRow("CustomerOrderStatusDescription") = ""

            ' Set all of the item's LoadOrderItemID to zero so they dont trip up the save.
            For Each drOrderItem In QuoteDataSet.Tables("CustomerOrderItems").Rows
                ' Deleted rows are skipped because writing to a deleted DataRow throws.
                If drOrderItem.RowState <> DataRowState.Deleted Then
                    drOrderItem("LoadOrderItemID") = 0
                End If
            Next

            ' The flag is set only for this save. The Finally clears it whether the save succeeds
            ' or throws.
            mobjQuote.TogglingCanceled = True

            SaveQuote(True)

        Catch exc As Exception
            basErrorHandler.ShowErrorMsg(exc, False)
        Finally
            drOrderItem = Nothing
            ' A disposed form must not be refreshed, so UpdateUI runs only when the form was not
            ' disposed.
            If Not blnFormDisposed Then UpdateUI()
            mobjQuote.TogglingCanceled = False
        End Try

    End Sub

End Class
