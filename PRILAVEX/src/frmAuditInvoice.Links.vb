' Runs the link-label actions and a few form events of the freight-bill audit screen, mostly by
' reading and writing the current load dataset through the shared rows mobjDRInvoice,
' mobjDRPickup, mobjDRDropoff and mobjDROrders. Auto-coding and contact mapping get remote
' services from pobjRemotingHelper, then write the results into those rows and the visible
' controls, while ParseAddress splits a pasted multi-line address into a stop row using a zip-code
' lookup. Screen edits are pushed into the dataset with UpdateDataSetValues before the dataset
' goes to a service or a child dialog, and Modified plus UpdateUI bring the screen back in step
' afterward. Option Compare Text makes every = and <> string test in this file case-insensitive.
Option Compare Text

Imports BridaLin

Partial Public Class frmAuditInvoice
    Inherits frmTFBase

    ''' <summary>
    ''' Asks the server for automatic invoice codes for the current load and merges them into the
    ''' invoice's code rows. A returned "OrderNumber" code goes to the order number text box instead
    ''' of a code row. Any failure, including the missing audit profile, is caught here and shown
    ''' through ShowErrorMsg without closing the form.
    ''' </summary>
    Private Sub lnkAutoCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAutoCode.LinkClicked

        Dim lintAuditProfileID As Integer
        Dim lintLoadInvoiceScreenID As Integer
        Dim lintOrderScreenID As Integer
        Dim lobjDS As DataSet
        Dim lobjDR As DataRow, lobjDRChild As DataRow, lobjDRNewChild As DataRow
        Dim lbFound As Boolean, lobjDT As DataTable

        Try

            Cursor.Current = Cursors.WaitCursor
            ' Screen edits must reach the dataset first, because the whole mobjLoad.LoadDataSet is
            ' sent to the server below and the result depends on its current values.
            Call UpdateDataSetValues()

            lintAuditProfileID = Nz(mobjDRAudit.Item("AuditProfileID"), 0)

            If lintAuditProfileID = 0 Then Throw New Exception("Cannot auto-code this freight bill because the audit profile has not been determined for this audit.")

            'Get the LoadInvoiceScreenID and LoadOrderScreenID from the dataset.
            lintLoadInvoiceScreenID = Nz(mobjDRInvoice("LoadInvoiceScreenID"), 0)
            ' Only the first order's screen ID is passed, even when the invoice has several
            ' orders.
            lintOrderScreenID = Nz(mobjDROrders(0)("LoadOrderScreenID"), 0)

            lobjDS = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetAutoLoadInvoiceCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lintAuditProfileID, mobjLoad.LoadDataSet, lintLoadInvoiceScreenID, lintOrderScreenID, txtAutoCodeRetrieveValue.Text, pobjUser.UserName)

            'Populate the controls with the values.
            lobjDT = lobjDS.Tables("AutoLoadInvoiceCodes")
            For Each lobjDR In lobjDT.Rows

                ' Because of Option Compare Text, a code named "ordernumber" or "ORDERNUMBER" also
                ' takes this branch.
                If lobjDR("CodeName") = "OrderNumber" Then
                    ' The text box changes only when the server value is non-empty and differs, so
                    ' a blank server value never wipes an order number the user typed.
                    If lobjDR("CodeValue").ToString <> "" And lobjDR("CodeValue").ToString <> txtOrderNumber.Text Then txtOrderNumber.Text = lobjDR("CodeValue").ToString
                Else

                    lbFound = False
                    ' Existing codes are matched by CodeName, case-insensitively, and only the
                    ' first match is updated. For example, a returned "PO" code overwrites the
                    ' CodeValue of an existing "po" row instead of adding a second row.
                    For Each lobjDRChild In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCodes")
                        If Nz(lobjDR("CodeName")) = Nz(lobjDRChild("CodeName")) Then
                            lobjDRChild("CodeValue") = Nz(lobjDR("CodeValue"))
                            lbFound = True
                            Exit For
                        End If
                    Next

                    ' No existing row had this code name, so a new row is built from the server's
                    ' row and tied to this invoice through its LoadInvoiceID and
                    ' LoadInvoiceScreenID. LoadInvoiceCodeID 0 marks it as not yet saved.
                    If Not lbFound Then
                        lobjDRNewChild = mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").NewRow
                        lobjDRNewChild("LoadInvoiceCodeID") = 0
                        lobjDRNewChild("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
                        lobjDRNewChild("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
                        lobjDRNewChild("CodeName") = lobjDR("CodeName")
                        lobjDRNewChild("CodeValue") = lobjDR("CodeValue")
                        lobjDRNewChild("IsRequired") = lobjDR("IsRequired")
                        lobjDRNewChild("ValidationRule") = lobjDR("ValidationRule")
                        lobjDRNewChild("ValidationDetails") = lobjDR("ValidationDetails")
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").Rows.Add(lobjDRNewChild)
                    End If
                End If

            Next

            ' The code panel is redrawn only once, after all rows are merged, so it shows both the
            ' updated and the new codes.
            panInvoiceCodes.RefreshPanel()

            lobjDT = Nothing

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            ' lobjDS stays Nothing when the exception happens before the server call returns,
            ' which is why it is checked before disposing.
            If Not lobjDS Is Nothing Then lobjDS.Dispose()
            lobjDR = Nothing
            lobjDRChild = Nothing
            lobjDRNewChild = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. The mbActivated flag limits the initial
    ''' focus move to the first activation, so later switches back to the form keep the user's
    ''' current field.
    ''' </summary>
    Private Sub frmAuditInvoice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If Me.mbActivated = False Then
            Me.txtOrderContactCode.Focus()
            Me.mbActivated = True
        End If

    End Sub

    ''' <summary>
    ''' Releases the load's write lock when the form closes, but only for a load that already
    ''' existed and was loaded. The base OnClosed is in Finally, so the Closed event is still raised
    ''' even when releasing the lock fails.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Try

            If Not mbIsNewLoad And Not mobjLoad Is Nothing Then mobjLoad.ReleaseWriteLock(False)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Call MyBase.OnClosed(e)
        End Try
    End Sub


    ''' <summary>
    ''' Tries to map the pickup and dropoff stops to known contacts by name and address, then
    ''' derives the method of payment, the order contact and the bill-to contact from whichever stop
    ''' ended up with a contact. Only stops without a StopContactID are looked up; a stop that
    ''' already has one only supplies its values for the later steps.
    ''' </summary>
    Private Sub lnkMapContacts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMapContacts.LinkClicked

        Dim intLoadID As Integer
        Dim lobjDS As DataSet
        Dim lobjDT As DataTable
        Dim lstrSearchContext As String = ""
        Dim lintOriginContactID As Integer = 0
        Dim lintOriginParentContactID As Integer = 0
        Dim lstrOriginContactCode As String = ""
        Dim lstrOriginContactName As String = ""
        Dim lintDestinationContactID As Integer = 0
        Dim lintDestinationParentContactID As Integer = 0
        Dim lstrDestinationContactCode As String = ""
        Dim lstrDestinationContactName As String = ""
        Dim lintBillToContactID As Integer = 0
        Dim lstrParentContactCode As String = ""
        Dim lstrParentContactName As String = ""
        Dim lbOriginContactModified As Boolean = False
        Dim lbDestinationContactModified As Boolean = False
        Dim lstrMsg As String = ""
        Dim lbPopulating As Boolean
        Dim lobjIntegration As ISystemIntegration
        Dim lobjContacts As IContacts

        Try

            Cursor.Current = Cursors.WaitCursor
            ' The caller's Populating value is saved so that the Finally block can restore it
            ' exactly, even on the early exits below.
            lbPopulating = Populating
            Populating = True

            lobjIntegration = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemIntegration,BridaLin")), ISystemIntegration)
            lobjContacts = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            '----------------------------------------------------------------
            'Prompt the user for the search context.

            'Bills of company 1 default to the HOUW origin search context.
            If (pobjUser.CompanyID = 1) Then
                lstrSearchContext = "C1_HOUW"
            Else
                ' InputBox returns an empty string when the user cancels, so cancelling is caught
                ' by the empty check that follows.
                lstrSearchContext = InputBox("Please enter search context", pstrMsgBoxTitle, lstrSearchContext)
            End If
            ' ---------------------------------------------------------------
            If lstrSearchContext = "" Then
                ' Exit Sub still runs the Finally block, so the cursor, Populating and the UI are
                ' restored.
                Exit Sub
            End If

            'If the origin search yields mapping and a valid contact ID, use them.

            '----------------------------------------------------------------
            'First, handle pickup origin.

            'Do we have a valid origin contact ID on the header?
            If Nz(mobjDRPickup("StopContactID"), 0) = 0 Then

                'No, we don't have an origin contact ID.  Now, retrieve the recommended mapping for the origin context we are passing.
                lobjDS = lobjIntegration.GetSystemIntegrationContactMapping(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, 0, lstrSearchContext, "", mobjDRPickup("StopName"), mobjDRPickup("StopStreet"), mobjDRPickup("StopCity"), mobjDRPickup("StopState"), mobjDRPickup("StopZip"), mobjDRPickup("StopCountry"), pobjUser.UserName)

                'Is there an exact match?
                If lobjDS.Tables(0).Rows.Count = 1 AndAlso Nz(lobjDS.Tables(0).Rows(0).Item("ContactID"), 0) <> 0 Then

                    ' mstrContactType is set only when the origin mapping finds a single match;
                    ' the destination branch never sets it.
                    mstrContactType = "Origin"

                    'Map origin.
                    lintOriginContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ContactID"), 0)

                    'Do we have an exact match?
                    lobjDS = lobjContacts.GetContact(pRequestSettings, pobjUser.CompanyID, 0, lintOriginContactID, False)

                    ' The mapping's ContactID is confirmed against the contact table before use.
                    ' If the mapped ID has no contact row, the stop is left unchanged and the user
                    ' is told.
                    If lobjDS.Tables(0).Rows.Count = 1 Then

                        lbOriginContactModified = True

                        lstrOriginContactCode = lobjDS.Tables(0).Rows(0).Item("ContactCode").ToString
                        lstrOriginContactName = lobjDS.Tables(0).Rows(0).Item("ContactName").ToString
                        lintOriginParentContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ParentContactID"), 0)
                        lstrParentContactCode = lobjDS.Tables(0).Rows(0).Item("ParentContactCode").ToString
                        lstrParentContactName = lobjDS.Tables(0).Rows(0).Item("ParentContactName").ToString

                        ' The pickup stop row takes the mapped contact's ID, parent ID, code and
                        ' name, which later drive the method of payment and the bill-to contact.
                        mobjDRPickup.Item("StopContactID") = lintOriginContactID
                        mobjDRPickup.Item("ParentStopContactID") = lintOriginParentContactID
                        mobjDRPickup.Item("StopContactCode") = lstrOriginContactCode
                        mobjDRPickup.Item("StopContactName") = lstrOriginContactName

                        'Populate the pickup requested contact from the mapping too.
                        If mobjDROrders.Count = 1 Then mobjDROrders(0).Item("PickupRequestedContactID") = lintOriginContactID

                    Else
                        ' The ID is cleared so the method-of-payment step below does not treat
                        ' this stop as mapped.
                        lintOriginContactID = 0
                        Call MsgBox("Mapping found for origin but mapped ContactID not found in database.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    End If

                End If

            Else

                'Yes.  Use the ID to get all the values.
                lintOriginContactID = Nz(mobjDRPickup("StopContactID"), 0)
                ' The code and name come from the stop row itself, and only the parent fields are
                ' read from the contact table. lbOriginContactModified stays False, so an existing
                ' contact is not reported as a change.
                lstrOriginContactCode = mobjDRPickup("StopContactCode").ToString
                lstrOriginContactName = mobjDRPickup("StopContactName").ToString
                lobjDS = lobjContacts.GetContact(pRequestSettings, pobjUser.CompanyID, 0, lintOriginContactID, False)

                If lobjDS.Tables(0).Rows.Count = 1 Then
                    lintOriginParentContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ParentContactID"), 0)
                    lstrParentContactCode = lobjDS.Tables(0).Rows(0).Item("ParentContactCode").ToString
                    lstrParentContactName = lobjDS.Tables(0).Rows(0).Item("ParentContactName").ToString
                End If

            End If

            '----------------------------------------------------------------
            'Next, handle dropoff destination.

            'Do we have a valid destination contact ID on the header?
            If Nz(mobjDRDropoff("StopContactID"), 0) = 0 Then

                'No, we don't have a destination contact ID.  Now, retrieve the recommended mapping for the destination context we are passing.
                lobjDS = lobjIntegration.GetSystemIntegrationContactMapping(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, 0, lstrSearchContext, "", mobjDRDropoff("StopName"), mobjDRDropoff("StopStreet"), mobjDRDropoff("StopCity"), mobjDRDropoff("StopState"), mobjDRDropoff("StopZip"), mobjDRDropoff("StopCountry"), pobjUser.UserName)

                'Is there an exact match?
                If lobjDS.Tables(0).Rows.Count = 1 AndAlso Nz(lobjDS.Tables(0).Rows(0).Item("ContactID"), 0) <> 0 Then

                    'Map destination.
                    lintDestinationContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ContactID"), 0)

                    'Do we have an exact match?
                    lobjDS = lobjContacts.GetContact(pRequestSettings, pobjUser.CompanyID, 0, lintDestinationContactID, False)

                    ' Same confirmation as for the origin: a mapped ID that has no contact row
                    ' leaves the dropoff stop unchanged.
                    If lobjDS.Tables(0).Rows.Count = 1 Then

                        lbDestinationContactModified = True

                        ' lstrParentContactCode and lstrParentContactName are shared with the
                        ' origin branch, so the destination's values overwrite the origin's here.
                        lstrDestinationContactCode = lobjDS.Tables(0).Rows(0).Item("ContactCode").ToString
                        lstrDestinationContactName = lobjDS.Tables(0).Rows(0).Item("ContactName").ToString
                        lintDestinationParentContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ParentContactID"), 0)
                        lstrParentContactCode = lobjDS.Tables(0).Rows(0).Item("ParentContactCode").ToString
                        lstrParentContactName = lobjDS.Tables(0).Rows(0).Item("ParentContactName").ToString

                        mobjDRDropoff.Item("StopContactID") = lintDestinationContactID
                        mobjDRDropoff.Item("ParentStopContactID") = lintDestinationParentContactID
                        mobjDRDropoff.Item("StopContactCode") = lstrDestinationContactCode
                        mobjDRDropoff.Item("StopContactName") = lstrDestinationContactName

                        'Populate the dropoff requested contact from the mapping too.
                        If mobjDROrders.Count = 1 Then mobjDROrders(0).Item("DropoffRequestedContactID") = lintDestinationContactID

                    Else
                        lintDestinationContactID = 0
                        Call MsgBox("Mapping found for destination but mapped ContactID not found in database.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    End If

                End If

            Else

                'Yes, we have a destination contact ID.  Use the ID to get all the values.
                lintDestinationContactID = Nz(mobjDRDropoff("StopContactID"), 0)
                ' As with the origin, an existing destination contact fills in values only and
                ' does not count as a change.
                lstrDestinationContactCode = mobjDRDropoff("StopContactCode").ToString
                lstrDestinationContactName = mobjDRDropoff("StopContactName").ToString
                lobjDS = lobjContacts.GetContact(pRequestSettings, pobjUser.CompanyID, 0, lintDestinationContactID, False)

                If lobjDS.Tables(0).Rows.Count = 1 Then
                    lintDestinationParentContactID = Nz(lobjDS.Tables(0).Rows(0).Item("ParentContactID"), 0)
                    lstrParentContactCode = lobjDS.Tables(0).Rows(0).Item("ParentContactCode").ToString
                    lstrParentContactName = lobjDS.Tables(0).Rows(0).Item("ParentContactName").ToString
                End If

            End If

            '----------------------------------------------------------------
            'Finally, prepare to update the database with the new values.
            If lbOriginContactModified = True Or lbDestinationContactModified = True Then

                ' The message grows one line at a time. Mapping both stops gives "Origin contact
                ' changed." and then "Destination contact changed." on two lines.
                If lbOriginContactModified = True Then lstrMsg = "Origin contact changed."
                If lbDestinationContactModified = True Then
                    If lstrMsg <> "" Then lstrMsg = lstrMsg & vbCrLf
                    lstrMsg = lstrMsg & "Destination contact changed."
                End If

                ' With several orders this only warns; the order-level updates below are guarded
                ' by a single-order check and are skipped.
                If mobjDROrders.Length > 1 Then MsgBox("Order information cannot be modified on this invoice, because there are multiple orders.  Edit orders manually.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

            Else
                ' Reached when neither stop was newly mapped, even if both already had contacts.
                ' In that case the method of payment and bill-to are not recomputed.
                Call MsgBox("No mapped contacts found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                Exit Sub
            End If

            'If the rating type is a Charge, do not re-map the order and contact header information.
            If mobjDRInvoice("LoadInvoiceType").ToString = "Charge" Then
                ' For Charge invoices the stop rows have already been updated above, but the
                ' method of payment, order contact and bill-to are left unchanged.
                Call MsgBox(lstrMsg, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                Exit Sub
            End If

            'The billing type will always be there, so update the header record accordingly.
            'Update MOP information.
            If lintOriginContactID <> 0 Then

                'MOP is PPD if origin is mapped.  This will be the standard.
                mobjDRInvoice("MethodOfPayment") = "PPD"
                ' The combo box is set along with the row so the screen shows the new payment
                ' method without a reload.
                cboMethodOfPayment.Text = "PPD"

                'Update the on-screen order data.
                If mobjDROrders.Length = 1 Then
                    ' Order contact fields are written only for a single order, because with
                    ' several orders there is no single order to change.
                    mobjDROrders(0)("OrderContactID") = lintOriginContactID
                    mobjDROrders(0)("OrderContactCode") = lstrOriginContactCode
                    mobjDROrders(0)("OrderContactName") = lstrOriginContactName
                    ' The text boxes are reloaded from the order row just written, so the screen
                    ' matches the dataset.
                    txtOrderContactCode.Text = mobjDROrders(0)("OrderContactCode")
                    txtOrderContactName.Text = mobjDROrders(0)("OrderContactName")
                End If

                'Also update the bill to contact if we need to.
                lintBillToContactID = IIf(lintOriginParentContactID = 0, lintOriginContactID, lintOriginParentContactID)
                If lintBillToContactID <> Nz(mobjDRInvoice("BillToContactID"), 0) Then
                    ' The new bill-to is assigned through the form's BillToContactID property, and
                    ' a message line is added only when the value actually changes.
                    Me.BillToContactID = lintBillToContactID
                    If lstrMsg <> "" Then lstrMsg = lstrMsg & vbCrLf
                    lstrMsg = lstrMsg & "Bill To contact was changed."
                End If

            ElseIf lintDestinationContactID <> 0 Then

                'MOP is COL if destination is mapped.  This will be the standard.
                mobjDRInvoice("MethodOfPayment") = "COL"
                cboMethodOfPayment.Text = "COL"

                'Update the on-screen order data.
                If mobjDROrders.Length = 1 Then
                    mobjDROrders(0)("OrderContactID") = lintDestinationContactID
                    mobjDROrders(0)("OrderContactCode") = lstrDestinationContactCode
                    mobjDROrders(0)("OrderContactName") = lstrDestinationContactName
                    txtOrderContactCode.Text = mobjDROrders(0)("OrderContactCode")
                    txtOrderContactName.Text = mobjDROrders(0)("OrderContactName")
                End If

                'Also update the bill to contact if we need to.
                lintBillToContactID = IIf(lintDestinationParentContactID = 0, lintDestinationContactID, lintDestinationParentContactID)
                If lintBillToContactID <> Nz(mobjDRInvoice("BillToContactID"), 0) Then
                    Me.BillToContactID = lintBillToContactID
                    If lstrMsg <> "" Then lstrMsg = lstrMsg & vbCrLf
                    lstrMsg = lstrMsg & "Bill To contact was changed."
                End If

            Else
                mobjDRInvoice("MethodOfPayment") = "3P"
                cboMethodOfPayment.Text = "3P"
            End If

            ' Shows every change collected above in a single message box.
            Call MsgBox(lstrMsg, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            lobjDS = Nothing
            lobjIntegration = Nothing
            Cursor.Current = Cursors.Default
            ' Modified is set here on every exit, including the early Exit Sub paths, and keeps
            ' its earlier value when neither stop was newly mapped. An existing contact ID on a
            ' stop does not count as a change.
            Modified = Modified Or (lbOriginContactModified Or lbDestinationContactModified)
            ' Populating is restored before UpdateUI runs, so the UI refresh sees the caller's
            ' state instead of the temporary True.
            Populating = lbPopulating
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Checks that a PRO number and a carrier are present, asks for a retrieve value and then
    ''' downloads data-import information for it through GetDataImportInformation.
    ''' </summary>
    Private Sub lnkRetrieveData_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRetrieveData.LinkClicked

        Dim lstrRetrieveValue As String

        Try

            'Run the leave handler of the PRO textbox if it still has the focus.
            If Me.ActiveControl Is Me.txtPRONumber Then txtPRONumber_Leave(New Object(), New EventArgs())

            ' These checks throw so that the Catch block below shows the reason to the user;
            ' nothing is downloaded in that case.
            If Me.txtPRONumber.Text = "" Then Throw New Exception("You must enter a PRO number.")
            If Me.txtAgentContactName.Text = "" Then Throw New Exception("You must enter a carrier.")

            ' A cancelled InputBox gives an empty string, which is still passed on to the
            ' download.
            lstrRetrieveValue = InputBox("Enter retrieve value:", pstrMsgBoxTitle)

            Cursor.Current = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the download blocks the UI thread.
            Application.DoEvents()

            'Download the data import information.
            GetDataImportInformation(lstrRetrieveValue)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Splits a multi-line address and writes it into the given stop row, using a zip-code lookup
    ''' on the text after the last space to fill in the city, state and zip. A stop that already has
    ''' a contact is overwritten only if the user confirms.
    ''' </summary>
    Private Function ParseAddress(ByVal objDRStop As DataRow, ByVal strAddress As String)

        Dim lobjSeverBase As Object
        Dim lstrName As String = ""
        Dim lstrAddress As String = ""
        Dim lstrCSZ As String = ""
        Dim lstrCity As String = ""
        Dim lstrState As String = ""
        Dim lstrZip As String = ""
        Dim lintPos As Integer
        Dim larStrings() As String
        Dim I As Integer
        Dim lobjDT As DataTable

        Dim lobjZipCodes As BridaLin.IZipCodes
        Dim lbOverwrite As Boolean = False
        Dim lstrContactType As String = ""

        Try

            lobjZipCodes = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes)

            ' A blank country is set to the user's default first, because the zip lookup below is
            ' keyed by the stop's country.
            If Nz(objDRStop.Item("StopCountry")) = "" Then objDRStop.Item("StopCountry") = pobjUser.DefaultCountry

            ' Lines are split on CR+LF or on a lone carriage return. For example, "ACME<CR><LF>12
            ' MAIN ST<CR><LF>DALLAS, TX 75201" gives three parts: "ACME", "12 MAIN ST" and
            ' "DALLAS, TX 75201".
            larStrings = strAddress.Split(New String() {vbCrLf, vbCr}, StringSplitOptions.None)

            ''If there are multiple lines in the variable, the 1st one is the name and the last one is the city/state/zip.
            ''Everything in between is the street.
            If larStrings.Length = 1 Then
                ' A blank single-line address (an empty string also splits into one empty element)
                ' jumps straight to the return, leaving the stop row untouched.
                If larStrings(0).Trim = "" Then GoTo hell
            End If

            ' The first line is held in lstrAddress and is later written to StopName.
            If larStrings.Length >= 1 Then lstrAddress = larStrings(0)

            ' Lines between the first and the last are joined with CR+LF into lstrName, which is
            ' later written to StopStreet. Two-line input leaves the street empty, and the last
            ' line is used only through the zip parse.
            If larStrings.Length > 2 Then

                lstrName = ""
                For I = 1 To larStrings.Length - 2
                    If lstrName <> "" Then lstrName = lstrName & vbCrLf
                    lstrName = lstrName & larStrings(I)
                Next I

            End If

            'Now, parse the CSZ.  This asssumes the city/state/zip will be in the form "CITY, ST XXXXX".
            lintPos = strAddress.LastIndexOf(" ")
            ' The search runs over the whole string, not just the last line. For "DALLAS, TX
            ' 75201" the text after the last space trims to "75201". With no space, or a leading
            ' one, nothing is looked up and city, state and zip stay empty.
            If lintPos > 0 Then

                'Get the zip.
                lstrCSZ = strAddress.Substring(lintPos).Trim
                lobjDT = lobjZipCodes.GetZipCode(pRequestSettings, pobjUser.CompanyID, Trim(CStr(objDRStop.Item("StopCountry"))), lstrCSZ).Tables(0)

                ' Only the first matching row is used. When the zip is not found, the city, state
                ' and zip are left empty.
                If lobjDT.Rows.Count > 0 Then
                    lstrZip = Nz(lobjDT.Rows(0)("ZipCode"))
                    lstrCity = Nz(lobjDT.Rows(0)("City"))
                    lstrState = Nz(lobjDT.Rows(0)("State"))

                    ' A single line that parses as a city/state/zip is not kept as a name, so
                    ' StopName becomes empty.
                    If larStrings.Length = 1 Then lstrAddress = ""

                End If

            End If

            ' A stop with no contact is always overwritten. Otherwise only a zip different from
            ' the stop's zip triggers the prompt, and a zip that was not found counts as different
            ' from any non-empty stop zip.
            If Nz(objDRStop("StopContactID"), 0) = 0 Then
                lbOverwrite = True
            Else
                If lstrZip <> Nz(objDRStop("StopZip")) Then
                    If Nz(objDRStop("PickupOrDropoff")) = "D" Then lstrContactType = "Destination" Else lstrContactType = "Origin"
                    ' DefaultButton2 makes No the default, so pressing Enter keeps the current
                    ' contact's address.
                    If MsgBox(lstrContactType & " address appears to be different than that of the current " & lstrContactType.ToLower & " contact." & vbCrLf & "Do you want to overwrite?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then lbOverwrite = True
                End If
            End If

            If lbOverwrite Then
                ' Overwriting clears the contact code and replaces the name, street, city, state
                ' and zip together, so the stop never keeps a mix of old and new address fields.
                objDRStop.Item("StopContactCode") = ""
                objDRStop.Item("StopName") = lstrAddress
                objDRStop.Item("StopStreet") = lstrName
                objDRStop.Item("StopCity") = lstrCity
                objDRStop.Item("StopState") = lstrState
                objDRStop.Item("StopZip") = lstrZip
            End If

        Catch ex As Exception
            ' Errors are passed back to the caller, which decides how to report them.
            Throw ex
        End Try

hell:
        Return lobjSeverBase

    End Function

    Private Sub tabItemsCodes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabItemsCodes.SelectedIndexChanged
        ' Re-running the resize handling lays out the newly selected tab page at the current form
        ' size.
        Call OnResize(e)
    End Sub

    Private Sub lnkOtherFreightBills_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOtherFreightBills.LinkClicked
        ' Opens the link's context menu at its center. Width / 2 is a Double that is rounded when
        ' converted to Integer for the Point, so a width of 75 gives 37.5, which rounds to 38.
        Me.lnkOtherFreightBills.ContextMenu.Show(lnkOtherFreightBills, New Point(lnkOtherFreightBills.Width / 2, lnkOtherFreightBills.Height / 2))
    End Sub

    ''' <summary>
    ''' Opens the cost allocation dialog on the current load, then keeps or discards the dialog's
    ''' changes depending on whether it returned OK.
    ''' </summary>
    Private Sub lnkAllocateCosts_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAllocateCosts.LinkClicked

        Dim lfrm As frmLoadInvoiceCostAllocation

        Try

            ' When there are unsaved screen edits, they must reach the dataset before the dialog
            ' sees the load. A failed update stops here, so the dialog never opens on stale data.
            If Me.Modified AndAlso Not UpdateDataSetValues() Then Exit Sub

            lfrm = New frmLoadInvoiceCostAllocation

            ' The dialog inherits the form's read-only state, so it cannot edit a load this form
            ' may not edit.
            lfrm.IsReadOnly = Me.IsReadOnly

            Call lfrm.SetLoadObject(mobjLoad)

            If lfrm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' AcceptChanges and RejectChanges act on every table in the load dataset. Screen
                ' edits pushed by UpdateDataSetValues above were accepted there, so only the
                ' allocation changes are committed or rolled back.
                mobjLoad.LoadDataSet.AcceptChanges()
                ' Modify flags the form as changed after the allocation is accepted.
                Call Modify()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' lfrm is Nothing when the failure happens before it is created, which is why it is
            ' checked before disposing.
            If Not lfrm Is Nothing Then lfrm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the image dialog for this invoice. Images are attached by LoadInvoiceID, so an unsaved
    ''' invoice (ID 0 or null) is refused with a message.
    ''' </summary>
    Private Sub lnkImages_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkImages.LinkClicked

        Dim lfrm As frmImages

        Try

            If Nz(mobjDRInvoice.Item("LoadInvoiceID"), 0) = 0 Then Throw New Exception("You must save your changes before adding images.")

            lfrm = New frmImages
            lfrm.SetObject("Load Invoice", Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceID")))
            lfrm.ShowDialog()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not lfrm Is Nothing Then lfrm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the reference-number dialog on the invoice row itself, passing this form as the return
    ''' form and the invoice's read-only flag. Only an OK result marks the form as modified and
    ''' refreshes the UI; nothing happens when there is no invoice row.
    ''' </summary>
    Private Sub lnkAdditionalReferenceInfo_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAdditionalReferenceInfo.LinkClicked

        Dim lobjfrmReferenceNumbers As frmLoadInvoiceReferenceNumber

        Try

            If Not mobjDRInvoice Is Nothing Then

                lobjfrmReferenceNumbers = New frmLoadInvoiceReferenceNumber

                lobjfrmReferenceNumbers.ReturnForm = Me
                lobjfrmReferenceNumbers.SetLoadInvoiceDataRow(mobjDRInvoice, mbLoadInvoiceIsReadOnly)
                lobjfrmReferenceNumbers.ShowDialog()

                If lobjfrmReferenceNumbers.DialogResult = DialogResult.OK Then
                    Modified = True
                    UpdateUI()
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog variable stays Nothing when there is no invoice row, so it is checked
            ' before disposing.
            If Not lobjfrmReferenceNumbers Is Nothing Then lobjfrmReferenceNumbers.Dispose()
        End Try

    End Sub

End Class
