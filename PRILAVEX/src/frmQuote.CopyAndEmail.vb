' Handles the quote form's actions outside plain data entry: releasing the quote on close,
' starting rate shopping, filling item rows from the order contact's item list, copying the quote
' into a new form, building email text for the clipboard, assigning or releasing the quote, and
' opening its images. Most handlers read and write through mobjQuote and its QuoteDataRow, so they
' expect a loaded quote object. Errors are not allowed to escape a handler; each one catches and
' passes the exception to ShowErrorMsg. Option Compare Text makes string comparisons here
' case-insensitive, so "frccust" matches "FRCCUST".
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports System.Drawing.Printing

Partial Public Class frmQuote
    Inherits PRILAVEX.frmTFBase

#Region "Class Level Variables"
#End Region


#Region "ContextMenus"
#End Region

#Region "Form Disposed"
    ''' <summary>
    ''' Runs when the form is disposed and gives up the quote's hold so another session can edit it.
    ''' </summary>
    Private Sub frmQuote_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' A quote added in this form has no stored record yet, so only an existing quote has a
            ' write lock and pending delete collections to clear.
            If AddNew = False Then
                If Not (mobjQuote Is Nothing) Then
                    mobjQuote.ReleaseWriteLock(False)
                    mobjQuote.ClearDeleteCollections()
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The Finally block drops the form's reference even when the release above fails.
            If Not mobjQuote Is Nothing Then mobjQuote = Nothing
        End Try
    End Sub
#End Region

#Region "Rating"
    ''' <summary>
    ''' Starts customer rate shopping for the quote's bill-as carrier and bill-to contact.
    ''' </summary>
    Private Sub lnkAutoRate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAutoRate.LinkClicked
        Try
            ' Nz maps a null column to 0, so a missing contact or service reads the same as an
            ' unset one and fails the checks below.
            Dim intChargeAgentContactID As Int32 = Nz(mobjQuote.QuoteDataRow("ChargeAgentContactID"), 0)
            Dim intChargeAgentContactServiceID As Int32 = Nz(mobjQuote.QuoteDataRow("ChargeAgentContactServiceID"), 0)
            Dim intBillToContactID As Int32 = Nz(mobjQuote.QuoteDataRow("BillToContactID"), 0)


            ' Each thrown message reaches the user through the Catch block as an ordinary error
            ' dialog.
            If intChargeAgentContactID = 0 Then Throw New Exception("You cannot shop customer rates without a bill as carrier selected.")
            If intBillToContactID = 0 Then Throw New Exception("You cannot shop customer rates without a valid bill to contact selected.")

            ' The contact checks run before the mileage check, so no mileage check happens when a
            ' required contact is missing; a False result ends the click quietly.
            If CheckMileage() = False Then Exit Sub

            ' The rating context is set before ShopRates runs, so the context is already "Charge"
            ' when it runs.
            mstrRatingContext = "Charge"
            ShopRates(intBillToContactID, intChargeAgentContactID, intChargeAgentContactServiceID)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region "dgvItems"
    ''' <summary>
    ''' Lets the item combo column accept free text. A DataGridViewComboBoxCell reports a data error
    ''' when its value is not in the column's Items list.
    ''' </summary>
    Private Sub dgvItems_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvItems.CellValidating
        If dgvItems.Columns.Count > 1 Then
            ' The cell's column index is compared with the display index of column 1, so the check
            ' depends on that column's on-screen position.
            If e.ColumnIndex = dgvItems.Columns(1).DisplayIndex Then
                'User is entering a value into a combo box column

                Dim dcbItems As DataGridViewComboBoxColumn
                ' CType throws if column 1 is not a combo box column; the exception is not caught
                ' in this handler.
                dcbItems = CType(dgvItems.Columns(1), DataGridViewComboBoxColumn)

                'Check if the value the user typed into the combo box already exists
                If Not dcbItems.Items.Contains(e.FormattedValue) Then
                    'This is a new value.  Add it to the list and set the value of the cell
                    dcbItems.Items.Add(e.FormattedValue)
                    ' The value just added is the last item, so the cell takes that item. For
                    ' example, typing "Crated engine" when it is not listed appends it and sets
                    ' the cell to it.
                    dgvItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dcbItems.Items(dcbItems.Items.Count - 1)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' When the description changes, the rest of that row is filled from the order contact's item
    ''' list.
    ''' </summary>
    Private Sub dgvItems_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellValueChanged
        If dgvItems.Columns.Count > 1 Then
            If e.ColumnIndex = dgvItems.Columns(1).DisplayIndex Then
                'User is entering a value into a combo box column.

                PopulateOrderContactItems(e.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default data error dialog. The message
    ''' is read but no action is taken, so bad cell values are ignored.
    ''' </summary>
    Private Sub dgvItems_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvItems.DataError
        Try
            Dim strError As String = e.Exception.Message
            'do nothing
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the combo editor to DropDown style, so the user can type a value that is not in the
    ''' list. The typed value is then added by the CellValidating handler.
    ''' </summary>
    Private Sub dgvItems_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvItems.EditingControlShowing
        If dgvItems.Columns.Count > 1 Then
            If dgvItems.CurrentCellAddress.X = dgvItems.Columns(1).DisplayIndex Then
                'User is entering a value into a combo box column
                Dim cboCombo As ComboBox
                cboCombo = CType(e.Control, ComboBox)

                If Not cboCombo Is Nothing Then cboCombo.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies code, class, weight, packaging, dimensions and flags from mobjDTOrderContactItems
    ''' into the grid row whose description matches an item. It does nothing when the table is
    ''' missing or empty, or when the description is blank.
    ''' </summary>
    Private Sub PopulateOrderContactItems(ByVal intRowIndex As Integer)
        Dim drItems() As DataRow
        Try
            If Not mobjDTOrderContactItems Is Nothing Then
                If mobjDTOrderContactItems.Rows.Count > 0 Then
                    Dim strDescription As String
                    strDescription = dgvItems.Rows(intRowIndex).Cells("Description").FormattedValue.ToString
                    If strDescription <> "" Then
                        ' Single quotes are doubled for the DataTable.Select filter. For example,
                        ' O'Brien crate becomes ItemDescription = 'O''Brien crate', which keeps
                        ' the expression valid.
                        drItems = mobjDTOrderContactItems.Select("ItemDescription = '" & strDescription.Replace("'", "''") & "'")

                        ' Only an exact single match fills the row. No match or several matches
                        ' with the same description leave the row's other cells as they were.
                        If drItems.Length = 1 Then
                            For Each dr As DataRow In drItems
                                dgvItems.Rows(intRowIndex).Cells("Code").Value = dr.Item("ItemCode")
                                dgvItems.Rows(intRowIndex).Cells("Class").Value = dr.Item("FreightClass")
                                dgvItems.Rows(intRowIndex).Cells("Weight").Value = dr.Item("ActualPieceWeight")
                                dgvItems.Rows(intRowIndex).Cells("Package Type").Value = dr.Item("PackageType")
                                dgvItems.Rows(intRowIndex).Cells("Length").Value = dr.Item("Length")
                                dgvItems.Rows(intRowIndex).Cells("Width").Value = dr.Item("Width")
                                dgvItems.Rows(intRowIndex).Cells("Height").Value = dr.Item("Height")
                                ' A null flag counts as False, so the cell shows "No" rather than
                                ' failing.
                                dgvItems.Rows(intRowIndex).Cells("Stackable?").Value = IIf(Nz(dr.Item("IsStackable"), False), "Yes", "No")
                                dgvItems.Rows(intRowIndex).Cells("Haz?").Value = IIf(Nz(dr.Item("IsHazMat"), False), "Yes", "No")
                            Next
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The matched rows are cleared in Finally, whether or not the fill succeeded.
            drItems = Nothing
        End Try
    End Sub
#End Region

#Region "CopyQuote"
    ''' <summary>
    ''' Opens a new quote form that starts from a copy of this quote's data set with identity, load,
    ''' bid and cost columns reset. The copy is saved later from the new form as a separate order.
    ''' </summary>
    Private Function CopyQuote() As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim objQuoteCopy As BridaLin.ICustomerOrders = pobjRemotingHelper.GetObject([Type].GetType("BridaLin.ICustomerOrders,BridaLin"))
            Dim dsSOCopy As DataSet
            Dim dtCopy As DataTable
            Dim drCopy As DataRow
            Dim dcCopy As DataColumn

            ' DataSet.Copy duplicates both structure and rows, so resetting values below leaves
            ' the open quote untouched.
            dsSOCopy = mobjQuote.QuoteDataSet.Copy

            'Reset the ID columns to zero so new set created
            With dsSOCopy
                ' Every row of every table is visited, and a column is reset only where the table
                ' has it. For example, an item row with CustomerOrderItemID 512 and
                ' CustomerOrderID 77 ends with both set to 0.
                For Each dtCopy In .Tables
                    For Each drCopy In .Tables(dtCopy.TableName).Rows
                        For Each dcCopy In dtCopy.Columns
                            Select Case dcCopy.ColumnName
                                ' Zero IDs mark rows as not yet stored. Cost agent and total cost
                                ' are cleared too, so the copy carries no carrier cost from the
                                ' source.
                                Case "CustomerOrderID", "CustomerOrderItemID", "CustomerOrderChargeID", "LoadID", "LoadOrderID", "LoadBidID", "BidID", "CostAgentContactID", "CostAgentContactServiceID", "TotalCostAmount"
                                    drCopy(dcCopy.ColumnName) = 0
                                Case "CustomerOrderStatusID"
                                    ' The copy's status starts as New, whatever the source quote's
                                    ' status was.
                                    drCopy(dcCopy.ColumnName) = BridaLin.clsTFEnums.CustomerOrderStatusID.New
                            End Select
                        Next
                    Next
                Next
            End With


            ' A fresh quote object built from the global request settings, activator and user info
            ' holds the copied data set.
            Dim quoteCopy As New BridaLin.ClientObjects.clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)

            quoteCopy.SetQuoteDataSet(dsSOCopy, True)

            Dim frm As frmQuote
            frm = New frmQuote
            ' The copy opens as a child of the main MDI window, next to the original form.
            frm.MdiParent = pfrmMDIMain
            frm.SetQuoteObject(quoteCopy, True)
            frm.Show()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The wait cursor set at the start is restored even if the copy fails.
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' The copy is taken from the in-memory data set, so pending edits must be saved first;
    ''' otherwise the copy would include changes the original never stored.
    ''' </summary>
    Private Sub lnkCopyQuote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCopyQuote.LinkClicked
        Try
            If Me.Modified Then Throw New Exception("Please save changes before using copy feature.")
            CopyQuote()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a plain-text email for the quote and puts it on the clipboard. The clicked menu item,
    ''' passed as sender, picks the template: follow-up, final follow-up, future-shipments reminder,
    ''' or, for any other sender, a full quote-details message with parcel or standard wording.
    ''' </summary>
    Private Sub CreateEmail(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strOutput As String
        Dim dsResults As DataSet
        Dim strPortalName, strPortalToll As String
        Dim ctl As Control

        Try
            ' The portal name and phone number come from fixed text when the user's company ID is
            ' 4, and otherwise from the user's company name and phone.
            If pobjUser.CompanyID = 4 Then
                If txtOrderContactCode.Text = "FRCCUST" Then
                    strPortalName = "www.quoteportal.example"
                    strPortalToll = "(555) 010-0199"
                Else
                    strPortalName = "www.quoteportal.example"
                    strPortalToll = "(555) 010-0199"
                End If

            Else
                strPortalName = pobjUser.CompanyName
                strPortalToll = pobjUser.PhoneNumber
            End If
            ' The first line is the contact's email address, so it can be cut from the pasted text
            ' into the To field.
            strOutput = txtOrderContactPersonEmail.Text & vbCrLf

            If pobjUser.CompanyID = 4 Then
                If strPortalName = "www.quoteportal.example" Then
                    strOutput = strOutput & "QuotePortal Quote ID "
                Else

                    strOutput = strOutput & "QuotePortal Quote ID "
                End If
            Else
                strOutput = strOutput & "Freight Quote ID "
            End If


            If pobjUser.CompanyID = 4 And strPortalName = "www.quoteportal.example" Then
                strOutput = strOutput & tfdecCustomerOrderID.Text & " (555-010-0198)" & vbCrLf
            Else
                strOutput = strOutput & tfdecCustomerOrderID.Text & vbCrLf
            End If
            strOutput = strOutput & "Hello"

            If txtOrderContactPersonName.Text <> "" Then strOutput = strOutput & " " & txtOrderContactPersonName.Text
            strOutput = strOutput & "," & vbCrLf & vbCrLf

            ' Menu items are matched by reference, so this method must be attached to each menu
            ' item's event for the right template to be chosen.
            If sender Is mmnuCreateFollowupEmail Then
                strOutput = strOutput & "You recently received a freight quote of " & txtTotalChargeAmount.Text
                strOutput = strOutput & " from " & strPortalName & " to ship "
                Dim blnFirst As Boolean = True
                ' Rows are read from the grid's underlying table rather than the view, and deleted
                ' rows are skipped because reading a field of a deleted DataRow throws. Item
                ' descriptions are joined with ", ", for example "Sofa, Chair".
                For Each drItem As Object In CType(dgvItems.DataSource, DataView).Table.Rows
                    If Not drItem.RowState = DataRowState.Deleted Then
                        strOutput = strOutput & IIf(blnFirst, "", ", ") & drItem.Item("ItemDescription").ToString
                        blnFirst = False
                    End If
                Next
                strOutput = strOutput & " from " & txtShipperCity.Text & ", " & txtShipperState.Text & ", to " & txtConsigneeCity.Text & ", " & txtConsigneeState.Text & "."

                strOutput = strOutput & vbCrLf & vbCrLf & "I would like to follow up with you about this shipment but have not been successful trying to reach you by telephone.  Please e-mail or call me at your earliest convenience and let me know if you have already shipped or still need help finding the best carrier and rate."
                strOutput = strOutput & vbCrLf & vbCrLf & "Thank you for visiting " & strPortalName & "!"
            ElseIf sender Is mmnuCreateFinalFollowupEmail Then
                strOutput = strOutput & "You recently received a freight quote of " & txtTotalChargeAmount.Text
                strOutput = strOutput & " from " & strPortalName & " to ship "
                Dim blnFirst As Boolean = True
                For Each drItem As Object In CType(dgvItems.DataSource, DataView).Table.Rows
                    If Not drItem.RowState = DataRowState.Deleted Then
                        strOutput = strOutput & IIf(blnFirst, "", ", ") & drItem.Item("ItemDescription").ToString
                        blnFirst = False
                    End If
                Next
                strOutput = strOutput & " from " & txtShipperCity.Text & ", " & txtShipperState.Text & ", to " & txtConsigneeCity.Text & ", " & txtConsigneeState.Text & "."

                strOutput = strOutput & vbCrLf & vbCrLf & "If you have already shipped your item, I hope you will visit " & strPortalName & " for future shipments.  If you have not already shipped, I would be happy to work with you to help you find the best carrier and rate."
                strOutput = strOutput & vbCrLf & vbCrLf & "Thank You!"
            ElseIf sender Is mmnuFutureShipmentsReminderEmail Then
                strOutput = strOutput & "It was a pleasure speaking with you earlier, and I hope you will save this e-mail and call us at 555-010-0197 the next time you are in need of shipping services."
                strOutput = strOutput & vbCrLf & vbCrLf & "We will be happy to work with you to help you find the best carrier and rate."
                strOutput = strOutput & vbCrLf & vbCrLf & "Thank You!"
            Else
                ' Reached by the parcel menu item and by any sender not matched above, and adds
                ' the quote-details block.
                strOutput = strOutput & "My name is " & pobjUser.FirstName & " " & pobjUser.LastName & ", and I am a freight agent with "

                If pobjUser.CompanyID = 4 Then
                    If strPortalName = "www.quoteportal.example" Then
                        strOutput = strOutput & "Sample Freight Agency"
                    Else
                        strOutput = strOutput & "Sample Freight Agency"
                    End If
                Else
                    strOutput = strOutput & pobjUser.CompanyName
                End If
                strOutput = strOutput & "." & vbCrLf & vbCrLf
                If sender Is mmnuCreateParcelEmail Then
                    strOutput = strOutput & "I have included the details below for the freight quote you received online; however, our specialty is LTL (less-than-load) shipping, so, if your item is fairly small, you will probably be better off shipping with FedEx, UPS, or the US Postal Service.  If these options do not work out, or, if you have larger shipments in the future, please give us a call at " & strPortalToll & " or fill out a quote online." & vbCrLf & vbCrLf
                Else
                    strOutput = strOutput & "I have reviewed the freight quote you requested online.  Please see the Agent Notes section for my comments." & vbCrLf & vbCrLf
                End If
                strOutput = strOutput & "Quote Details " & vbCrLf
                strOutput = strOutput & "--------------------------------------------------------------------" & vbCrLf
                strOutput = strOutput & "Quote ID: " & tfdecCustomerOrderID.Text & vbCrLf
                strOutput = strOutput & "Our Price: " & txtTotalChargeAmount.Text & vbCrLf
                strOutput = strOutput & "Item Description: "

                Dim blnFirst As Boolean = True
                Dim strClass As String = ""

                For Each drItem As Object In CType(dgvItems.DataSource, DataView).Table.Rows
                    If Not drItem.RowState = DataRowState.Deleted Then
                        strOutput = strOutput & IIf(blnFirst, "", ", ") & drItem.Item("ItemDescription").ToString
                        ' Class values have ".0" removed, so "70.0" prints as 70 and "77.5" stays
                        ' the same; classes are joined in the same order as the descriptions.
                        strClass = strClass & IIf(blnFirst, "", ", ") & drItem.item("FreightClass").ToString.Replace(".0", "")
                        blnFirst = False
                    End If

                Next

                strOutput = strOutput & vbCrLf
                strOutput = strOutput & "Freight Class: " & strClass & vbCrLf
                ' The weight label gets the same ".0" trimming. The unit is kg only when the
                ' quote's system of measurement is "Metric", and lbs otherwise.
                strOutput = strOutput & "Total Weight: " & lblTotalActualWeightData.Text.Replace(".0", "") & IIf(mobjQuote.QuoteDataRow("SystemOfMeasurement") = "Metric", " kg", " lbs") & vbCrLf
                strOutput = strOutput & "Origin Zip: " & txtShipperZip.Text & vbCrLf
                strOutput = strOutput & "Destination Zip: " & txtConsigneeZip.Text & vbCrLf

                ' When a bid is attached, its comments are fetched from the bids service and added
                ' only if exactly one row comes back and the text contains "Transit days:".
                If Nz(mobjQuote.QuoteDataRow("BidID"), 0) <> 0 Then
                    dsResults = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids).GetBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjQuote.QuoteDataRow("BidID"))
                    If dsResults.Tables(0).Rows.Count = 1 Then
                        If dsResults.Tables(0).Rows(0)("Comments").ToString.IndexOf("Transit days:") >= 0 Then
                            strOutput = strOutput & dsResults.Tables(0).Rows(0)("Comments").ToString & vbCrLf
                        End If
                    End If
                End If


                strOutput = strOutput & "Special(Services): "
                blnFirst = True
                ' Accessorial checkboxes are listed in the order of the frame's Controls
                ' collection. Other control types in the frame are ignored.
                For Each ctl In fraAccessorials.Controls
                    If TypeOf (ctl) Is CheckBox Then
                        If DirectCast(ctl, CheckBox).Checked Then
                            strOutput = strOutput & IIf(blnFirst, "", ", ") & DirectCast(ctl, CheckBox).Text
                            blnFirst = False
                        End If
                    End If
                Next

                strOutput = strOutput & vbCrLf & vbCrLf

                strOutput = strOutput & "Agent Notes" & vbCrLf
                strOutput = strOutput & "--------------------------------------------------------------------" & vbCrLf
                strOutput = strOutput & txtRateComments.Text & vbCrLf
                strOutput = strOutput & "--------------------------------------------------------------------" & vbCrLf & vbCrLf

                ' The portal thanks and the account offer are added only when the company ID is 4;
                ' other companies get a plain "Thank you!".
                strOutput = strOutput & "Thank you" & IIf(pobjUser.CompanyID = 4, " for visiting " & strPortalName, "") & "!" & IIf(pobjUser.CompanyID = 4, "  If you ship frequently, please let me know if you would like an account for our shipping portal.  Logging in to our portal gives you instant access to lower LTL rates and allows you to create bills of lading, schedule pickups, track your shipments, request partial and truckload quotes, and view your quote and shipment history.", "")
            End If

            ' The text always holds at least the email line and greeting, so SetText never gets an
            ' empty string, which it would reject.
            Clipboard.SetText(strOutput)

            MsgBox("A follow-up script with quote details has been placed on your clipboard." & Chr(13) & Chr(10) & _
                   "Please paste it into your e-mail program and edit it as necessary.")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ctl = Nothing
            ' ctl is cleared and the bid data set disposed whether or not the text was built.
            If Not dsResults Is Nothing Then dsResults.Dispose()
        End Try
    End Sub

    Private Sub lnkCreateFollowUpEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateFollowUpEmail.LinkClicked
        Try
            ' Opens the template menu at the link's center. Width / 2 gives a Double that Option
            ' Strict Off turns into an Integer, so a width of 85 gives 42.5, which rounds to 42.
            Me.lnkCreateFollowUpEmail.ContextMenu.Show(Me.lnkCreateFollowUpEmail, New System.Drawing.Point(Me.lnkCreateFollowUpEmail.Width / 2, Me.lnkCreateFollowUpEmail.Height / 2))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

#Region "AssignToMe"
    ''' <summary>
    ''' Toggles the quote's assignment. An unassigned quote is assigned to the current user, a quote
    ''' held by the current user is released, and a quote held by anyone else is refused with a
    ''' message naming that user.
    ''' </summary>
    Private Sub lnkAssign_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAssign.LinkClicked
        Dim strAssignedToUser, strMessage As String
        Dim blnPopulating As Boolean = False
        Dim intSubscriberLoginID As Integer

        Try
            ' The earlier Populating value is saved and restored in Finally, which also runs on
            ' the Exit Sub path below, so a call made while the form was already populating leaves
            ' it populating.
            blnPopulating = Me.Populating
            Me.Populating = True


            If Nz(mobjQuote.QuoteDataRow("AssignedToSubscriberLoginID"), 0) = 0 Then
                'User is trying to assign the quote to him/herself.
                strMessage = CStr(MsgBox("Are you sure you want to assign this quote to yourself?", MsgBoxStyle.YesNo, pstrMsgBoxTitle))
                intSubscriberLoginID = pobjUser.SubscriberLoginID
            ElseIf Nz(mobjQuote.QuoteDataRow("AssignedToSubscriberLoginID"), 0) = pobjUser.SubscriberLoginID Then
                'User is releasing the quote
                strMessage = CStr(MsgBox("Are you sure you want to release this quote?", MsgBoxStyle.YesNo, pstrMsgBoxTitle))
                ' -1 asks the server to release the quote instead of assigning it to a login.
                intSubscriberLoginID = -1
            Else
                Throw New Exception("This quote is currently assigned to " & mobjQuote.QuoteDataRow("AssignedToName").ToString & "." & vbCrLf _
                    & mobjQuote.QuoteDataRow("AssignedToName").ToString & " must release the quote before you can assign it to yourself.")
            End If

            ' The dialog result is held as a string; with Option Strict Off it is compared against
            ' MsgBoxResult.No, and a No answer ends without any change.
            If strMessage = MsgBoxResult.No Then Exit Sub


            ' The server records the change and returns the display name shown in the assigned-to
            ' box.
            strAssignedToUser = CType(pobjRemotingHelper.GetObject([Type].GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).AssignCustomerOrderToUser(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjQuote.QuoteID, intSubscriberLoginID, pobjUser.UserName)

            txtAssignedToUser.Text = strAssignedToUser

            ' The local row is updated to match the server, so the next click takes the correct
            ' branch without a reload. After a release the login ID goes back to 0, which is the
            ' unassigned case.
            If intSubscriberLoginID > 0 Then
                mobjQuote.QuoteDataRow("AssignedToSubscriberLoginID") = pobjUser.SubscriberLoginID
                mobjQuote.QuoteDataRow("AssignedToUserName") = pobjUser.UserName
                mobjQuote.QuoteDataRow("AssignedToName") = strAssignedToUser
            Else
                mobjQuote.QuoteDataRow("AssignedToSubscriberLoginID") = 0
                mobjQuote.QuoteDataRow("AssignedToUserName") = ""
                mobjQuote.QuoteDataRow("AssignedToName") = strAssignedToUser
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Me.Populating = blnPopulating
        End Try

    End Sub
#End Region

#Region "Images"
    ''' <summary>
    ''' Opens the image dialog for this customer order; images attach to a stored quote ID, so an
    ''' unsaved quote with ID 0 is refused.
    ''' </summary>
    Private Sub lnkImages_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImages.LinkClicked
        Dim frm As frmImages
        Try
            If Me.mobjQuote.QuoteID = 0 Then Throw New Exception("You must save your changes before adding images.")
            frm = New frmImages
            frm.SetObject("Customer Order", mobjQuote.QuoteID)

            frm.ShowDialog()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here;
            ' the Nothing check covers the case where the ID check threw before the form was
            ' created.
            If Not frm Is Nothing Then frm.Dispose()
        End Try
    End Sub
#End Region

End Class
