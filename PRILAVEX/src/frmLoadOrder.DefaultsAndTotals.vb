' Fills a load order's defaults from its ordering contact, sets which actions and fields are
' enabled, and sums line-item totals onto the order row. SetDefaultOrderContactProperties reads
' OrderContactID from mobjDRLoadOrder and fetches that contact through a BridaLin.IContacts object
' got from pobjRemotingHelper. It pushes the contact's default commodity and freight class into
' the item grid's column defaults. When the ordering contact was changed, it also sets the payment
' method, fills the dropoff or pickup block, calls SetBillTo and appends shipping instructions.
' The methods share mobjDRLoadOrder and the DataView bound to dgvItems; Option Compare Text makes
' every string = and <> here case-insensitive, so a stored "col" matches "COL".
Option Compare Text

Partial Public Class frmLoadOrder
    Inherits frmTFBase

    '******************************************************************************
    ' CLASS VARIABLES
    ' *****************************************************************************
    ' These variables should be set before showing the form, assuming you can call this from another screen otherwise lmk.

    '******************************************************************************
    ' METHODS
    ' *****************************************************************************
    ' *****************************************************************************

    Private Sub SetDefaultOrderContactProperties(ByVal bChangedOrderedBy As Boolean)

        Const METHOD As String = "SetDefaultOrderContactProperties"

        Dim bPop As Boolean
        Dim objContacts As BridaLin.IContacts
        Dim objSystemUtilities As BridaLin.ISystemUtilities
        '03.03.08
        Dim dtContact As DataTable
        Try

            ' Keeps the caller's Populating value so Finally restores it instead of forcing False;
            ' a caller that already had Populating set still has it set after this returns.
            bPop = Populating

            ' Populating stays True while the row and controls are changed below, and Finally puts
            ' the saved value back even when an exception is caught and shown.
            Populating = True

            ' Exit Try still goes through Finally, so Populating is restored when there is no
            ' order row.
            If mobjDRLoadOrder Is Nothing Then Exit Try

            Dim intOrderContactID As Integer

            ' A DBNull OrderContactID becomes 0 through Nz, and 0 skips all defaulting, leaving
            ' grid defaults, payment and addresses as they are.
            intOrderContactID = Nz(mobjDRLoadOrder.Item("OrderContactID"), 0) ' Use Order Contact

            If intOrderContactID <> 0 Then              ' Get Info from Customer Screen

                ' The contacts service is resolved at run time from its assembly-qualified
                ' interface name through pobjRemotingHelper.
                objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' 2007.02.20 - Check to see if we already pulled the contact from the DB
                If (dtContact Is Nothing) Then
                    '1/11/05 - Instead of grabbing the Order Contact from 
                    'tblLoadOrder, we will grab it from tblCustomer through BLL.
                    dtContact = objContacts.GetContact(pRequestSettings, _
                                                        pobjUser.CompanyID, _
                                                        pobjUser.SubscriberID, _
                                                        intOrderContactID, _
                                                        False).Tables(0)
                End If

                ' Only the first row of the returned table is read; an empty table leaves the
                ' order unchanged.
                If dtContact.Rows.Count > 0 Then
                    ' force the default values on the grid by updating the column's default
                    With CType(dgvItems.DataSource, DataView)
                        ' DataColumn.DefaultValue only affects item rows added after this point;
                        ' existing rows keep their description and class. A DBNull
                        ' DefaultFreightClass becomes the decimal 0.
                        .Table.Columns("ItemDescription").DefaultValue = Nz(dtContact.Rows(0).Item("DefaultCommodity"))
                        .Table.Columns("FreightClass").DefaultValue = CDec(Nz(dtContact.Rows(0).Item("DefaultFreightClass"), 0))
                    End With

                    'If user changed order contact, then populate Originating from contact
                    If bChangedOrderedBy Then
                        ' With bChangedOrderedBy False only the grid defaults above apply.
                        ' Otherwise payment is taken first because the later bill-to step uses it:
                        ' "COL" and "3P" are kept as they are, and any other value, blank or
                        ' DBNull included, becomes "PPD".
                        With mobjDRLoadOrder
                            'Set MOP first since we use it later on setting billto stuff
                            If Nz(dtContact.Rows(0).Item("DefaultMethodOfPayment")) = "COL" Then
                                .Item("MethodOfPayment") = "COL"
                                ' Each branch checks the matching option button as well as writing
                                ' the row, so the payment frame shows the same choice as the data.
                                optCOL.Checked = True
                            ElseIf Nz(dtContact.Rows(0).Item("DefaultMethodOfPayment")) = "3P" Then
                                .Item("MethodOfPayment") = "3P"
                                opt3P.Checked = True
                                ' For third-party payment the bill-to is the contact's parent when
                                ' ParentContactID is nonzero, else the contact itself; e.g.
                                ' ParentContactID DBNull and ContactID 57 gives BillToContactID
                                ' 57.
                                If (Nz(dtContact.Rows(0).Item("ParentContactID"), 0) <> 0) Then
                                    Me.BillToContactID = CInt(dtContact.Rows(0).Item("ParentContactID"))
                                Else
                                    Me.BillToContactID = CInt(dtContact.Rows(0).Item("ContactID"))
                                End If
                            Else
                                ' E.g. a DefaultMethodOfPayment of "PP" or DBNull ends here as
                                ' PPD.
                                .Item("MethodOfPayment") = "PPD"
                                optPPD.Checked = True
                            End If
                            ' Populate Dropoff Info based on Contact Screen Info
                            If .Item("MethodOfPayment") = "COL" Then
                                'La madre de todos los IF bloques :)

                                'Only update DropoffRequestedAddress field if it is blank
                                'i.e. not from an EDI transaction etc....

                                If (Me.txtDropoffRequestedAddress.Text = "") Then

                                    ' Collect orders copy the contact into the dropoff fields; 3P
                                    ' and PPD orders copy it into the pickup fields instead.
                                    ' Either block runs only while its address textbox is empty,
                                    ' so text already there keeps the row fields untouched.
                                    .Item("DropoffRequestedContactID") = Nz(dtContact.Rows(0).Item("ContactID"))
                                    .Item("ParentDropoffRequestedContactID") = Nz(dtContact.Rows(0).Item("ParentContactID"))
                                    .Item("DropoffRequestedContactCode") = Nz(dtContact.Rows(0).Item("ContactCode"))
                                    .Item("DropoffRequestedContactName") = Nz(dtContact.Rows(0).Item("ContactName"))
                                    ' The contact name goes into both the ContactName and Name
                                    ' fields; Name is the first value handed to
                                    ' GetFormattedAddress below.
                                    .Item("DropoffRequestedName") = Nz(dtContact.Rows(0).Item("ContactName"))

                                    .Item("DropoffRequestedStreet") = Nz(dtContact.Rows(0).Item("ContactStreet"))
                                    .Item("DropoffRequestedCity") = Nz(dtContact.Rows(0).Item("ContactCity"))
                                    .Item("DropoffRequestedState") = Nz(dtContact.Rows(0).Item("ContactState"))
                                    .Item("DropoffRequestedZip") = Nz(dtContact.Rows(0).Item("ContactZip"))
                                    .Item("DropoffRequestedCountry") = Nz(dtContact.Rows(0).Item("ContactCountry"))

                                    .Item("DropoffRequestedContactPersonName") = Nz(dtContact.Rows(0).Item("ContactPersonName"))
                                    .Item("DropoffRequestedContactPersonPhone") = Nz(dtContact.Rows(0).Item("ContactPersonPhone"))
                                    .Item("DropoffRequestedContactPersonFax") = Nz(dtContact.Rows(0).Item("ContactPersonFax"))
                                    .Item("DropoffRequestedContactPersonEmail") = Nz(dtContact.Rows(0).Item("ContactPersonEmail"))

                                    ' ToString is used so a DBNull instruction becomes an empty
                                    ' string, which the INSTR check further down tests for.
                                    .Item("DropoffInstructions") = dtContact.Rows(0).Item("DropoffInstructions").ToString

                                    ' 2007.07.16 - All address field values should be saved without passing it to GetFormatedAddress
                                    objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                                    ' The textbox is built from the row values just written, not
                                    ' straight from the contact. The last argument is False when
                                    ' the dropoff country equals the user's DefaultCountry and
                                    ' True otherwise; both nested IIf tests compare the same
                                    ' values.
                                    txtDropoffRequestedAddress.Text = objSystemUtilities.GetFormattedAddress(pRequestSettings, _
                                                                                                                Nz(.Item("DropoffRequestedName")), _
                                                                                                                "", _
                                                                                                                Nz(.Item("DropoffRequestedStreet")), _
                                                                                                                Nz(.Item("DropoffRequestedCity")), _
                                                                                                                Nz(.Item("DropoffRequestedState")), _
                                                                                                                Nz(.Item("DropoffRequestedZip")), _
                                                                                                                Nz(.Item("DropoffRequestedCountry")), _
                                                                                                                IIf(.Item("DropoffRequestedCountry").ToString = pobjUser.DefaultCountry, _
                                                                                                                    False, _
                                                                                                                    IIf(.Item("DropoffRequestedCountry").ToString = pobjUser.DefaultCountry, _
                                                                                                                        False, True)))
                                    ' 8.16.06 - Get Delivery Contact Person in the delivery area
                                    Dim strPickupDeliveryContactPerson As String
                                    ' Called after the contact person fields are written to the
                                    ' row above.
                                    strPickupDeliveryContactPerson = Me.GetContactPersonString("Dropoff")
                                    ' The textbox gets up to three parts: the formatted address,
                                    ' the contact person line and the instructions. A CRLF goes in
                                    ' front of a part only when the box already has text, so an
                                    ' empty address never leaves a leading blank line.
                                    If (strPickupDeliveryContactPerson <> "") Then
                                        ' Insert new line if the textbox is not empty
                                        If txtDropoffRequestedAddress.Text <> "" Then txtDropoffRequestedAddress.Text += Chr(13) + Chr(10)

                                        txtDropoffRequestedAddress.Text += strPickupDeliveryContactPerson
                                    End If

                                    ' 2008.02.26 - Add the contact instructions to the Dropoff Address 
                                    If Not (.Item("DropoffInstructions").ToString = "") Then
                                        ' Insert new line if the textbox is not empty
                                        If txtDropoffRequestedAddress.Text <> "" Then txtDropoffRequestedAddress.Text += Chr(13) + Chr(10)

                                        ' E.g. instructions "Dock 4" add a final line reading
                                        ' "INSTR: Dock 4".
                                        txtDropoffRequestedAddress.Text = txtDropoffRequestedAddress.Text + "INSTR: " + .Item("DropoffInstructions").ToString
                                    End If
                                End If
                            Else
                                'Only update PickupRequestedAddress field if it is blank
                                'i.e. not from an EDI transaction etc....
                                If (Me.txtPickupRequestedAddress.Text = "") Then

                                    ' Same copy as the dropoff block, into the pickup fields, for
                                    ' every payment method except COL.
                                    .Item("PickupRequestedContactID") = Nz(dtContact.Rows(0).Item("ContactID"))
                                    .Item("ParentPickupRequestedContactID") = Nz(dtContact.Rows(0).Item("ParentContactID"))
                                    .Item("PickupRequestedContactCode") = Nz(dtContact.Rows(0).Item("ContactCode"))
                                    .Item("PickupRequestedContactName") = Nz(dtContact.Rows(0).Item("ContactName"))
                                    .Item("PickupRequestedName") = Nz(dtContact.Rows(0).Item("ContactName"))

                                    .Item("PickupRequestedStreet") = Nz(dtContact.Rows(0).Item("ContactStreet"))
                                    .Item("PickupRequestedCity") = Nz(dtContact.Rows(0).Item("ContactCity"))
                                    .Item("PickupRequestedState") = Nz(dtContact.Rows(0).Item("ContactState"))
                                    .Item("PickupRequestedZip") = Nz(dtContact.Rows(0).Item("ContactZip"))
                                    .Item("PickupRequestedCountry") = Nz(dtContact.Rows(0).Item("ContactCountry"))

                                    .Item("PickupRequestedContactPersonName") = Nz(dtContact.Rows(0).Item("ContactPersonName"))
                                    .Item("PickupRequestedContactPersonPhone") = Nz(dtContact.Rows(0).Item("ContactPersonPhone"))
                                    .Item("PickupRequestedContactPersonFax") = Nz(dtContact.Rows(0).Item("ContactPersonFax"))
                                    .Item("PickupRequestedContactPersonEmail") = Nz(dtContact.Rows(0).Item("ContactPersonEmail"))

                                    ' ToString turns a DBNull PickupInstructions into an empty
                                    ' string, so no INSTR line is added for it.
                                    .Item("PickupInstructions") = dtContact.Rows(0).Item("PickupInstructions").ToString

                                    ' 2007.07.16 - All address field values should be saved without passing it to GetFormatedAddress
                                    objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                                    ' The country flag follows the same rule as the dropoff block:
                                    ' False when the pickup country equals the user's
                                    ' DefaultCountry, True otherwise.
                                    txtPickupRequestedAddress.Text = objSystemUtilities.GetFormattedAddress(pRequestSettings, _
                                                                                                                Nz(.Item("PickupRequestedName")), _
                                                                                                                "", _
                                                                                                                Nz(.Item("PickupRequestedStreet")), _
                                                                                                                Nz(.Item("PickupRequestedCity")), _
                                                                                                                Nz(.Item("PickupRequestedState")), _
                                                                                                                Nz(.Item("PickupRequestedZip")), _
                                                                                                                Nz(.Item("PickupRequestedCountry")), _
                                                                                                                IIf(.Item("PickupRequestedCountry").ToString = pobjUser.DefaultCountry, _
                                                                                                                    False, _
                                                                                                                    IIf(.Item("PickupRequestedCountry").ToString = pobjUser.DefaultCountry, _
                                                                                                                        False, True)))
                                    ' 8.16.06 - Get Pickup Contact Person in the pickup area
                                    Dim strPickupDeliveryContactPerson As String
                                    ' Asked for after the pickup contact person fields are set on
                                    ' the row.
                                    strPickupDeliveryContactPerson = Me.GetContactPersonString("Pickup")
                                    If (strPickupDeliveryContactPerson <> "") Then
                                        ' Insert new line if the textbox is not empty
                                        If txtPickupRequestedAddress.Text <> "" Then txtPickupRequestedAddress.Text += Chr(13) + Chr(10)

                                        ' The contact person line follows the formatted address,
                                        ' on a new line when the address is not empty.
                                        txtPickupRequestedAddress.Text += strPickupDeliveryContactPerson
                                    End If

                                    ' 2008.02.26 - Add the contact instructions to the Pickup Address 
                                    If Not (.Item("PickupInstructions").ToString = "") Then
                                        ' Insert new line if the textbox is not empty
                                        If txtPickupRequestedAddress.Text <> "" Then txtPickupRequestedAddress.Text += Chr(13) + Chr(10)

                                        ' Pickup instructions become the last line, prefixed
                                        ' "INSTR: ".
                                        txtPickupRequestedAddress.Text = txtPickupRequestedAddress.Text + "INSTR: " + .Item("PickupInstructions").ToString
                                    End If
                                End If
                            End If
                        End With

                        '8.16.06 - Move the 2nd group here to set bill to
                        SetBillTo("Do Not Prompt")

                        ' Pickup Special Instructions
                        If Nz(dtContact.Rows(0).Item("ShippingSpecialInstructions")) <> "" Then
                            ' Shipping instructions are appended, never replaced: an empty
                            ' SpecialInstructions takes the contact text, otherwise it gets a CRLF
                            ' and then the text; e.g. "Call first" plus "Liftgate" gives two
                            ' lines. Choosing a contact with instructions again appends its text
                            ' again.
                            If Nz(mobjDRLoadOrder.Item("SpecialInstructions")) = "" Then
                                mobjDRLoadOrder.Item("SpecialInstructions") = dtContact.Rows(0).Item("ShippingSpecialInstructions")
                            Else
                                mobjDRLoadOrder.Item("SpecialInstructions") &= vbCrLf & dtContact.Rows(0).Item("ShippingSpecialInstructions")
                            End If
                            ' The textbox is refreshed from the row, since the row was changed
                            ' directly and not through the control.
                            txtSpecialInstructions.Text = Nz(mobjDRLoadOrder.Item("SpecialInstructions"))
                        End If

                        ' Change LineItem Table Commodity Column Too
                        SetupTableStyle(Nz(dtContact.Rows(0).Item("DefaultCommodity")))
                    End If 'bChangedOrderedBy
                End If
            End If

        Catch ex As Exception
            ' ReThrow or Process or Both
            ShowErrorMsg(ex, False)
        Finally
            ' Finally runs on every path, including Exit Try and a caught exception: it disposes
            ' the contact table, drops the service references and restores Populating.
            If (dtContact IsNot Nothing) Then dtContact.Dispose()
            If (dtContact IsNot Nothing) Then dtContact.Dispose()
            objContacts = Nothing
            objSystemUtilities = Nothing
            ' Restored last, after cleanup, so every change above was made with Populating True.
            Populating = bPop

        End Try
    End Sub

    Private Sub DisplayOrderContactInfo()

        Const METHOD As String = "DisplayOrderContactInfo"

        Try

            ' The code comes from the field mstrOrderContactCode while the name comes from the
            ' row, so the two can only match if the caller keeps that field in step with
            ' OrderContactID; a missing row makes the second line throw, and the error is shown
            ' instead of raised.
            txtOrderContactCode.Text = mstrOrderContactCode
            txtOrderContactName.Text = Nz(mobjDRLoadOrder.Item("OrderContactName"))

        Catch ex As Exception
            ' ReThrow or Process or Both
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Public Overrides Sub UpdateUI()

        Const METHOD As String = "UpdateUI"

        ' Comparison binds before And, so this is (mintLoadOrderID = 0) And Modified; an unsaved
        ' order with no edits does not count as new.
        AddNew = mintLoadOrderID = 0 And Modified

        ' Action Section
        lnkCreateQuote.Text = IIf(mintQuoteID = 0, "Create New Quote", "Open Quote") '2006.11.16
        ' With no quote the link needs CanCreateCustomerOrder, otherwise CanOpenCustomerOrder;
        ' both link states here are set again by the mintQuoteID block below, and those later
        ' values are the ones that remain.
        lnkCreateQuote.Enabled = Not IsReadOnly And IIf(mintQuoteID = 0, CanCreateCustomerOrder, CanOpenCustomerOrder)
        lnkCreateLoad.Enabled = Not IsReadOnly And CanCreateLoad
        ' The actions frame shows only when the form runs standalone.
        fraActions.Visible = mbStandalone

        ' Buttons
        lnkCancel.Text = IIf(Modified, "Cancel", "Close")

        ' Set Labels
        lnkEditPickupRequestedAddress.Text = IIf(mbStandalone, "Origin/Pickup Instructions", "Orig. Requested Origin/Instructions")
        ' Standalone use labels these links as the working origin and destination; otherwise they
        ' read as the originally requested ones.
        lnkEditDropoffRequestedAddress.Text = IIf(mbStandalone, "Destination/Delivery Instructions", "Orig. Requested Destination/Instructions")

        ' Others
        lnkGetOrderContactCode.Enabled = Not IsReadOnly
        ' Read-only mode locks the contact name and disables the contact, person and distance
        ' links.
        txtOrderContactName.ReadOnly = IsReadOnly
        lnkGetOrderContactPerson.Enabled = Not IsReadOnly
        lnkDistance.Enabled = Not IsReadOnly

        ' Begin 2007.02.16 - Allow users to only open orders that have successfully been created. (1 - Create Quote, 2 - Create Load, 3 - Route)
        If mintQuoteID = 0 Then
            ' Before a quote exists the quote link depends on CanRouteOrder, and load and route
            ' follow only IsReadOnly. Once mintQuoteID is nonzero, e.g. 12, only opening the quote
            ' is possible and load and route are disabled even for an editable order.
            lnkCreateQuote.Enabled = CanRouteOrder And Not IsReadOnly
            lnkCreateLoad.Enabled = Not IsReadOnly
            lnkRoute.Enabled = Not IsReadOnly
        Else
            lnkCreateQuote.Enabled = CanOpenCustomerOrder
            lnkCreateLoad.Enabled = False
            lnkRoute.Enabled = False
        End If
        ' End 2007.02.16
        lnkOk.Enabled = Modified And Not IsReadOnly
        ' OK and Cancel show only when the form is not standalone; standalone use relies on the
        ' main window's toolbar set just below.
        lnkOk.Visible = Not mbStandalone
        lnkCancel.Visible = Not mbStandalone
        ' The cancel-toggle link is hidden while the order counts as new under the AddNew rule
        ' above.
        lnkToggleLoadOrderCanceled.Visible = Not AddNew

        ' Toolbar Section:
        If (mbStandalone) Then
            ' The main window's file functions are updated only for standalone use; Save follows
            ' the same rule as lnkOk, and Delete needs a saved order id and an editable form.
            With pfrmMDIMain
                ' Do the actions Panel reflection
                .SetApplicationFunction("File.New", False)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", (mintLoadOrderID <> 0) And Not IsReadOnly)
            End With
        End If

        ' Components
        fraPayment.Enabled = Not IsReadOnly
        ' Bill-to code and name can be edited only while third-party payment is checked, so
        ' UpdateUI has to run again after the payment option changes for these to follow.
        txtBillToContactCode.Enabled = opt3P.Checked
        txtBillToContactName.Enabled = opt3P.Checked

        ' The base UpdateUI runs after this form's own control states are set.
        MyBase.UpdateUI()

    End Sub

    ''' <summary>
    ''' Totals are the sum of every non-deleted item row plus the passed deltas, which let a caller
    ''' count a row that is not yet in the table or take one out that still is. E.g. rows of 3 and 2
    ''' pallets with intAddOrDeletePallets -2 give TotalPallets 3.
    ''' </summary>
    Private Sub CalculateTotals(ByVal intAddOrDeletePallets As Integer, _
                        ByVal intAddOrDeletePieces As Integer, _
                        ByVal decAddOrDeleteTotalActualWeight As Decimal, _
                        ByVal decAddOrDeleteTotalDimWeight As Decimal, _
                        ByVal decAddOrDeleteTotalCube As Decimal)

        Const METHOD As String = "CalculateTotals"

        ' This function calculates the totals on dgvItems, into the order dataset as a relation 

        Dim dtblItem As DataTable
        Dim drwItem As DataRow
        Dim intTotalPallets As Integer
        Dim intTotalPieces As Integer
        Dim decTotalActualWeight As Decimal
        Dim decTotalDimWeight As Decimal
        Dim decTotalCube As Decimal

        Try
            ' The DataView's underlying table is read, so rows hidden by a view filter are still
            ' counted; only the Deleted row state is left out.
            dtblItem = CType(dgvItems.DataSource, DataView).Table

            intTotalPallets = 0
            intTotalPieces = 0
            decTotalActualWeight = 0
            decTotalDimWeight = 0
            decTotalCube = 0

            For Each drwItem In dtblItem.Rows               '2006.02.22
                ' Reading values from a Deleted row throws DeletedRowInaccessibleException, so
                ' those rows must be skipped.
                If drwItem.RowState <> DataRowState.Deleted Then
                    intTotalPallets += drwItem.Item("Pallets")
                    intTotalPieces += drwItem.Item("Pieces")
                    ' DBNull weights and cube count as 0 through Nz.
                    decTotalActualWeight += Nz(drwItem.Item("ActualWeight"), 0)
                    decTotalDimWeight += Nz(drwItem.Item("DimWeight"), 0)
                    decTotalCube += Nz(drwItem.Item("Cube"), 0)
                End If
            Next

            ' The deltas are added after the loop, so they apply once however many rows there are;
            ' negative values subtract.
            intTotalPallets += intAddOrDeletePallets
            intTotalPieces += intAddOrDeletePieces
            decTotalActualWeight += decAddOrDeleteTotalActualWeight
            decTotalDimWeight += decAddOrDeleteTotalDimWeight
            decTotalCube += decAddOrDeleteTotalCube

            ' The totals are written to the order row first, then shown in the labels.
            mobjDRLoadOrder.Item("TotalPallets") = intTotalPallets
            mobjDRLoadOrder.Item("TotalPieces") = intTotalPieces
            mobjDRLoadOrder.Item("TotalActualWeight") = decTotalActualWeight
            mobjDRLoadOrder.Item("TotalDimWeight") = decTotalDimWeight
            mobjDRLoadOrder.Item("TotalCube") = decTotalCube

            ' Pallets and pieces show no decimals, weights one and cube two, with the current
            ' culture's grouping; e.g. a weight of 1234.56 displays as 1,234.6 under US settings.
            lblTotalPalletsData.Text = FormatNumber(intTotalPallets, 0)
            lblTotalPiecesData.Text = FormatNumber(intTotalPieces, 0)
            lblTotalActualWeightData.Text = FormatNumber(decTotalActualWeight, 1)
            lblTotalDimWeightData.Text = FormatNumber(decTotalDimWeight, 1)
            lblTotalCubeData.Text = FormatNumber(decTotalCube, 2)

            ' Raising OnResize runs the form's resize handling again now that the total labels
            ' hold new text.
            OnResize(New System.EventArgs)

        Catch ex As Exception
            ' ReThrow or Process or Both
            ShowErrorMsg(ex, False)
        Finally
            ' Cleanup runs whether or not the sums succeeded.
            drwItem = Nothing
            If (dtblItem IsNot Nothing) Then dtblItem.Dispose()
        End Try

    End Sub
End Class
