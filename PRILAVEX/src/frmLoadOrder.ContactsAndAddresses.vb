' Runs the load-order form's layout, its OK/Cancel links, the choice of order and bill-to
' contacts, and the editing of pickup and dropoff addresses. Most members read and write the
' shared load-order row mobjDRLoadOrder, set Modified, and call UpdateUI at the end. Editing an
' address flows into SetBillTo, which picks a bill-to contact from the prepaid, collect or other
' option and passes it to the BillToContactID setter, which fills the bill-to columns. The
' ContactID setter relies on mstrContactType being set before a contact search runs. Under Option
' Compare Text, string comparisons here such as "BillTo" or "Do Not Prompt" ignore case.
Option Compare Text
Partial Public Class frmLoadOrder
    Inherits frmTFBase

#Region "Member Variables"

#End Region

#Region "Resize Functions"

    ''' <summary>
    ''' Width layout runs only when ResizeFormWidth is at least the minimum width, and height layout
    ''' only when ResizeFormHeight is at least the minimum height. Any exception is discarded, so a
    ''' layout failure never reaches the user.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)

            ' Handle resizing width
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps fraPO's left margin on the right as well; for example, a client width of
                ' 800 with fraPO.Left 8 gives a width of 784.
                Me.fraPO.Width = Me.ClientSize.Width - (Me.fraPO.Left * 2)
                Me.tabItems.Width = Me.fraPO.Width
                Me.fraActions.Width = Me.fraPO.Width
                ' The grid is sized from the tab page rather than from fraPO, so its own left
                ' offset is mirrored as the right margin.
                Me.dgvItems.Width = Me.pagItems.Width - (Me.dgvItems.Left * 2)
                Me.panTotals.Width = Me.dgvItems.Width

                'totals
                Me.lblTotalPalletsData.Left = Me.lblTotalPallets.Left + Me.lblTotalPallets.Width + 4
                ' The totals labels form a chain: each data label sits 4 px after its caption, and
                ' each next caption sits 8 px after the previous data label, so a change in one
                ' label's width shifts every label after it.
                Me.lblTotalPieces.Left = Me.lblTotalPalletsData.Left + Me.lblTotalPalletsData.Width + 8
                Me.lblTotalPiecesData.Left = Me.lblTotalPieces.Left + Me.lblTotalPieces.Width + 4
                Me.lblTotalActualWeight.Left = Me.lblTotalPiecesData.Left + Me.lblTotalPiecesData.Width + 8
                Me.lblTotalActualWeightData.Left = Me.lblTotalActualWeight.Left + Me.lblTotalActualWeight.Width + 4
                Me.lblTotalDimWeight.Left = Me.lblTotalActualWeightData.Left + Me.lblTotalActualWeightData.Width + 8
                Me.lblTotalDimWeightData.Left = Me.lblTotalDimWeight.Left + Me.lblTotalDimWeight.Width + 4
                Me.lblTotalCube.Left = Me.lblTotalDimWeightData.Left + Me.lblTotalDimWeightData.Width + 8
                Me.lblTotalCubeData.Left = Me.lblTotalCube.Left + Me.lblTotalCube.Width + 4

                ' The OK link is right-aligned 5 px inside fraPO, and Cancel is placed in the same
                ' column.
                Me.lnkOk.Left = Me.fraPO.Width - 5 - Me.lnkOk.Width
                Me.lnkCancel.Left = Me.lnkOk.Left

                ' The action links are chained 20 px apart, starting after lnkCreateQuote.
                Me.lnkCreateLoad.Left = Me.lnkCreateQuote.Left + Me.lnkCreateQuote.Width + 20
                Me.lnkRoute.Left = Me.lnkCreateLoad.Left + Me.lnkCreateLoad.Width + 20
                Me.lnkToggleLoadOrderCanceled.Left = Me.lnkRoute.Left + Me.lnkRoute.Width + 20
            End If

            ' Handle resizing height
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' A standalone form keeps room for fraActions below the tabs; otherwise the tabs
                ' fill down to the bottom. For example, height 600, fraActions 40, tabItems.Top 10
                ' and fraPO.Top 8 give 600 - 5 - 40 - 10 - 8 = 537.
                If mbStandalone Then
                    Me.tabItems.Height = Me.ClientSize.Height - 5 - Me.fraActions.Height - Me.tabItems.Top - Me.fraPO.Top
                Else
                    Me.tabItems.Height = Me.ClientSize.Height - 5 - Me.tabItems.Top - Me.fraPO.Top
                End If
                ' The grid leaves room for the totals panel plus 2 px, and the panel is then
                ' placed directly below the grid.
                Me.dgvItems.Height = Me.pagItems.Height - Me.panTotals.Height - Me.dgvItems.Top - 2
                Me.panTotals.Top = Me.dgvItems.Top + Me.dgvItems.Height
                ' fraActions is moved below the tabs even when the form is not standalone.
                Me.fraActions.Top = Me.tabItems.Top + Me.tabItems.Height
            End If

        Catch ex As Exception
            ' do nothing
        End Try
    End Sub
#End Region

#Region "Control Event Handlers"

    ''' <summary>
    ''' Modified is cleared only after a successful save and before the dialog result is set. A
    ''' failed save leaves the form open and refreshes its state.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            If SaveLoadOrder() Then
                Modified = False
                Me.DialogResult = DialogResult.OK
            Else
                UpdateUI()
            End If

        Catch ex As Exception
            ' Handle the error
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' There are four outcomes. An embedded form returns Cancel. A new standalone record closes. A
    ''' modified existing record releases its write lock and reloads from mintLoadOrderID, which
    ''' discards edits and keeps the form open. An unmodified record just closes.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Dim objUtility As BridaLin.ISystemUtilities
        Try
            If Not mbStandalone Then
                Modified = False
                Me.DialogResult = DialogResult.Cancel
            ElseIf Me.AddNew Then
                Modified = False
                Me.Close()
            ElseIf Modified Then
                ' Release the lock
                If mlngWriteLockID <> 0 Then
                    objUtility = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    objUtility.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, True)
                    ' The ID is zeroed so that a later cancel does not try to release the same
                    ' lock again.
                    mlngWriteLockID = 0
                End If
                SetLoadOrder(mintLoadOrderID, False)
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ' Handle the error
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#Region "Order Contact Code"

    ''' <summary>
    ''' Opens the contact search as a modal dialog and reuses an existing search form if Forms.Find
    ''' returns one.
    ''' </summary>
    Private Sub lnkGetOrderContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContactCode.LinkClicked
        Dim frmCont As frmContactSearch
        Try
            ' ContactID on this form routes any value by mstrContactType, so the type is set to
            ' "Order" before the search form opens with this form as its ReturnForm.
            mstrContactType = "Order"
            frmCont = DirectCast(Forms.Find("frmContactSearch"), frmContactSearch)
            If frmCont Is Nothing Then
                frmCont = New frmContactSearch
            End If

            ' A form that is an MDI child or visible cannot be shown with ShowDialog, so a reused
            ' search form is hidden and detached from the MDI parent first.
            frmCont.Hide()
            frmCont.MdiParent = Nothing
            frmCont.ReturnForm = Me
            ' The search is limited to the "Customer" type and starts from the code currently
            ' typed.
            frmCont.ContactType = "Customer"
            frmCont.ContactCode = Me.txtOrderContactCode.Text
            ' A result of OK only marks the form modified; this handler does not assign the
            ' contact itself.
            If frmCont.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then Modified = True
        Catch ex As Exception
            ' Handle the error
            ShowErrorMsg(ex, False)
        Finally
            frmCont = Nothing
            UpdateUI()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When written, the value goes to BillToContactID if mstrContactType is "BillTo" and to
    ''' OrderContactID for any other type; reading it returns 0.
    ''' </summary>
    Public Property ContactID() As Integer
        Get
            Return 0
        End Get
        Set(ByVal Value As Integer)
            ' Generically set either bill-to or order contact ID here
            If mstrContactType = "BillTo" Then
                BillToContactID = Value
            Else
                OrderContactID = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter calls the server only when the ID differs from the cached one. An empty error
    ''' string means success, and the cached ID and code are then read back from the load-order row
    ''' rather than taken from Value.
    ''' </summary>
    Public Property OrderContactID() As Integer
        Get
            Return mintOrderContactID
        End Get
        Set(ByVal Value As Integer)
            Try
                Dim strError As String

                If mintOrderContactID <> Value Then
                    ' The change is made through mobjLoad, keyed by the row's LoadOrderScreenID.
                    strError = mobjLoad.SetOrderContactID(mobjDRLoadOrder("LoadOrderScreenID"), Value)
                    If strError <> "" Then
                        DisplayOrderContactInfo()
                        ' This throw is caught by the setter's own Catch and shown to the user.
                        ' The display has already been restored to the previous contact.
                        Throw New Exception(strError)
                    Else
                        mintOrderContactID = mobjDRLoadOrder("OrderContactID")
                        mstrOrderContactCode = mobjDRLoadOrder("OrderContactCode")
                        SetDefaultOrderContactProperties(True)
                        DisplayOrderContactInfo()
                        DisplayOrderContactPersonInfo()
                        CheckForDuplicateOrderNumber()
                    End If
                End If
            Catch ex As Exception
                ' Handle the error
                ShowErrorMsg(ex, False)
            Finally
                ' The Finally block runs even when the ID did not change, so assigning the same ID
                ' still marks the form modified unless it is populating.
                If Not Me.Populating Then Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Chooses the bill-to contact. Prepaid uses the pickup contact's parent if it has one,
    ''' otherwise the pickup contact. Collect does the same with the dropoff side. Any other option
    ''' keeps the current BillToContactID. For example, prepaid with no parent and
    ''' PickupRequestedContactID 42 gives 42. Early exits return False; only the fall-through path
    ''' returns True.
    ''' </summary>
    Private Function SetBillTo(ByVal strPickupOrDropoffEdited As String) As Boolean
        Try
            Dim dr As DataRow
            Dim intBillToID As Integer
            dr = mobjDRLoadOrder

            'get the billto contact ID
            If optPPD.Checked Then
                If Nz(dr("ParentPickupRequestedContactID"), 0) <> 0 Then
                    intBillToID = dr("ParentPickupRequestedContactID")
                Else
                    intBillToID = Nz(dr("PickupRequestedContactID"), 0)
                End If
            ElseIf optCOL.Checked Then
                If Nz(dr("ParentDropoffRequestedContactID"), 0) <> 0 Then
                    intBillToID = dr("ParentDropoffRequestedContactID")
                Else
                    intBillToID = Nz(dr("DropoffRequestedContactID"), 0)
                End If
            Else
                intBillToID = Nz(dr("BillToContactID"), 0)
            End If

            'set the billto info (name, street, etc)
            Me.BillToContactID = intBillToID

            'if this is a direct shipment (vs. FD, etc.)
            ' then offer to set the bill-to address to the
            ' pickup/dropoff address if the bill to matches one of them
            ' don't bother if the contactID was set automatically thru the pickup/dropoff (i.e. ppd or col)
            ' or if there is no contact selected
            If strPickupOrDropoffEdited = "Do Not Prompt" Then
                ' "Do Not Prompt", or an edit to the side the option does not bill from, skips the
                ' address prompt. A zero ID falls through to Return True without a prompt.
                Exit Function
            ElseIf optPPD.Checked And strPickupOrDropoffEdited = "Dropoff" Then
                Exit Function
            ElseIf optCOL.Checked And strPickupOrDropoffEdited = "Pickup" Then
                Exit Function
            ElseIf intBillToID = 0 Then
            Else
                With mobjDRLoadOrder
                    If optPPD.Checked Then
                        ' The prompt appears only when the bill-to ID equals the pickup contact
                        ' itself. If a different parent ID was chosen above, the IDs differ and no
                        ' prompt is shown.
                        If intBillToID = CInt(Nz(.Item("PickupRequestedContactID"), 0)) Then
                            If MessageBox.Show("Update bill to address information to shipper address?", pstrMsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' Overwrites the billing address the BillToContactID setter just
                                ' loaded with the shipper's address and contact-person values.
                                .Item("BillToName") = .Item("PickupRequestedName")
                                .Item("BillToStreet") = .Item("PickupRequestedStreet")
                                .Item("BillToCity") = .Item("PickupRequestedCity")
                                .Item("BillToState") = .Item("PickupRequestedState")
                                .Item("BillToZip") = .Item("PickupRequestedZip")
                                .Item("BillToCountry") = .Item("PickupRequestedCountry")
                                .Item("BillToAttention") = .Item("PickupRequestedContactPersonName")
                                .Item("BillToPhone") = .Item("PickupRequestedContactPersonPhone")
                                .Item("BillToFax") = .Item("PickupRequestedContactPersonFax")
                                .Item("BillToEmail") = .Item("PickupRequestedContactPersonEmail")
                                .Item("BillToContactCode") = .Item("PickupRequestedContactCode")
                                .Item("BillToContactName") = .Item("PickupRequestedContactName")
                            End If
                        End If
                    ElseIf optCOL.Checked AndAlso intBillToID = CInt(Nz(.Item("DropoffRequestedContactID"), 0)) Then
                        ' This mirrors the prepaid branch, copying the consignee (dropoff) values
                        ' into the bill-to columns.
                        If MessageBox.Show("Update bill to address information to consignee address?", pstrMsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            .Item("BillToName") = .Item("DropoffRequestedName")
                            .Item("BillToStreet") = .Item("DropoffRequestedStreet")
                            .Item("BillToCity") = .Item("DropoffRequestedCity")
                            .Item("BillToState") = .Item("DropoffRequestedState")
                            .Item("BillToZip") = .Item("DropoffRequestedZip")
                            .Item("BillToCountry") = .Item("DropoffRequestedCountry")
                            .Item("BillToAttention") = .Item("DropoffRequestedContactPersonName")
                            .Item("BillToPhone") = .Item("DropoffRequestedContactPersonPhone")
                            .Item("BillToFax") = .Item("DropoffRequestedContactPersonFax")
                            .Item("BillToEmail") = .Item("DropoffRequestedContactPersonEmail")
                            .Item("BillToContactCode") = .Item("DropoffRequestedContactCode")
                            .Item("BillToContactName") = .Item("DropoffRequestedContactName")
                        End If
                    End If
                End With
            End If

            'return
            Return True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function

#Region "Methods"

    ''' <summary>
    ''' A value of zero or less blanks every bill-to column. A positive value that matches the
    ''' stored ID reloads nothing, so any address already copied into the row is kept.
    ''' </summary>
    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal Value As Integer)
            Try
                With mobjDRLoadOrder
                    If Value <= 0 Then
                        .Item("BillToContactID") = 0
                        .Item("BillToName") = ""
                        .Item("BillToStreet") = ""
                        .Item("BillToCity") = ""
                        .Item("BillToState") = ""
                        .Item("BillToZip") = ""
                        .Item("BillToCountry") = ""
                        .Item("BillToAttention") = ""
                        .Item("BillToPhone") = ""
                        .Item("BillToFax") = ""
                        .Item("BillToEmail") = ""
                        .Item("BillToContactCode") = ""
                        .Item("BillToContactName") = ""
                    Else
                        If CInt(Nz(.Item("BillToContactID"), 0)) <> Value Then
                            Dim objContacts As BridaLin.IContacts
                            Dim tblContacts As DataTable
                            objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                            ' GetContact is expected to return a row; if the table is empty,
                            ' Rows(0) throws, the Catch shows the error, and the bill-to columns
                            ' stay unchanged.
                            tblContacts = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Value, False).Tables(0)
                            ' A contact with a parent takes its billing address from the parent.
                            If Nz(tblContacts.Rows(0)("ParentContactID"), 0) <> 0 Then
                                tblContacts = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, CInt(tblContacts.Rows(0)("ParentContactID")), False).Tables(0)
                            End If
                            ' Value itself is stored, not the parent's ID. For example, child 15
                            ' with parent 7 stores 15 but uses 7's billing fields.
                            .Item("BillToContactID") = Value
                            .Item("BillToName") = tblContacts.Rows(0)("ContactBillingName").ToString
                            .Item("BillToStreet") = tblContacts.Rows(0)("ContactBillingStreet").ToString
                            .Item("BillToCity") = tblContacts.Rows(0)("ContactBillingCity").ToString
                            .Item("BillToState") = tblContacts.Rows(0)("ContactBillingState").ToString
                            .Item("BillToZip") = tblContacts.Rows(0)("ContactBillingZip").ToString
                            .Item("BillToCountry") = tblContacts.Rows(0)("ContactBillingCountry").ToString
                            .Item("BillToAttention") = tblContacts.Rows(0)("ContactBillingAttention").ToString
                            .Item("BillToPhone") = tblContacts.Rows(0)("ContactBillingPhone").ToString
                            .Item("BillToFax") = tblContacts.Rows(0)("ContactBillingFax").ToString
                            .Item("BillToEmail") = tblContacts.Rows(0)("ContactBillingEmail").ToString
                            .Item("BillToContactCode") = tblContacts.Rows(0)("ContactCode").ToString
                            .Item("BillToContactName") = tblContacts.Rows(0)("ContactName").ToString
                        End If
                    End If
                    ' The code and name boxes show the bill-to contact only when opt3P is checked;
                    ' otherwise they are cleared, though the row keeps its values.
                    If Me.opt3P.Checked = True Then
                        Me.txtBillToContactCode.Text = .Item("BillToContactCode").ToString
                        Me.txtBillToContactName.Text = .Item("BillToContactName").ToString
                    Else
                        Me.txtBillToContactCode.Text = ""
                        Me.txtBillToContactName.Text = ""
                    End If
                End With

            Catch ex As Exception
                ' Handle the error
                ShowErrorMsg(ex, False)
            Finally
                If Not Me.Populating Then Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try

        End Set
    End Property

    ''' <summary>
    ''' An empty code clears the order contact. A code that matches the current one, ignoring case,
    ''' only restores the stored spelling without a server call. Any other code is looked up, and
    ''' the first match's ContactID is assigned through OrderContactID.
    ''' </summary>
    Private Sub txtOrderContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.Leave
        Dim objContacts As BridaLin.IContacts
        Dim tblContact As DataTable = Nothing
        Try
            mstrContactType = "Order"

            If Trim(Me.txtOrderContactCode.Text) = "" Then
                Me.OrderContactID = 0
            ElseIf Trim(Me.txtOrderContactCode.Text).ToUpper = mstrOrderContactCode.ToUpper Then
                Me.txtOrderContactCode.Text = mstrOrderContactCode
            Else
                objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                tblContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(Me.txtOrderContactCode.Text)).Tables(0)

                If tblContact.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", vbOKOnly, pstrMsgBoxTitle)
                    ' For an unknown code, the display is rebuilt from the current contact, which
                    ' replaces the invalid text.
                    DisplayOrderContactInfo()
                Else
                    Me.OrderContactID = tblContact.Rows(0)("ContactID")
                End If
            End If

        Catch ex As Exception
            ' Handle the error
            ShowErrorMsg(ex, False)
        Finally
            ' The lookup table is disposed on every path, including after an error.
            If Not tblContact Is Nothing Then
                tblContact.Dispose()
            End If
            tblContact = Nothing
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Besides the base flag, the setter toggles the edit links and the grid's edit, add and delete
    ''' permissions. The grid part runs only when the grid is bound, and it expects a DataView as
    ''' the source.
    ''' </summary>
    Friend Overrides Property IsReadOnly() As Boolean
        Get
            Return MyBase.IsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsReadOnly = Value
            Me.lnkGetOrderContactCode.Enabled = Not Value
            Me.lnkDistance.Enabled = Not Value
            Me.lnkEditPickupRequestedAddress.Enabled = Not Value
            Me.lnkEditDropoffRequestedAddress.Enabled = Not Value

            If Not (dgvItems.DataSource Is Nothing) Then
                DirectCast(dgvItems.DataSource, DataView).AllowEdit = Not Value
                DirectCast(dgvItems.DataSource, DataView).AllowNew = Not Value
                DirectCast(dgvItems.DataSource, DataView).AllowDelete = Not Value
            End If

        End Set
    End Property



    Private Sub txtPickupRequestedAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPickupRequestedAddress.DoubleClick
        ' The double-click goes through the link handler only when the link is enabled, so
        ' read-only mode also blocks this path.
        If Me.lnkEditPickupRequestedAddress.Enabled Then
            Me.lnkEditAddress_LinkClicked(Me.lnkEditPickupRequestedAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditPickupRequestedAddress.Links(0)))
        End If
    End Sub

    Private Sub txtDropoffRequestedAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDropoffRequestedAddress.DoubleClick
        If Me.lnkEditDropoffRequestedAddress.Enabled Then
            Me.lnkEditAddress_LinkClicked(Me.lnkEditDropoffRequestedAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditDropoffRequestedAddress.Links(0)))
        End If
    End Sub


    ''' <summary>
    ''' Builds up to three lines ("Contact:", "Ph:", "Fax:") from the columns named by the prefix
    ''' "Pickup" or "Dropoff", skipping blank values. For example, a name of A, no phone and a fax
    ''' of 5 gives "Contact: A" and "Fax: 5" on two lines. Any error returns an empty string.
    ''' </summary>
    Private Function GetContactPersonString(ByVal strPickupOrDropoff As String) As String
        Dim strRet As String = ""
        Try

            With mobjDRLoadOrder
                If Nz(.Item(strPickupOrDropoff & "RequestedContactPersonName")).Trim <> "" Then
                    If strRet <> "" Then strRet &= vbNewLine
                    strRet &= "Contact: " & Nz(.Item(strPickupOrDropoff & "RequestedContactPersonName")).Trim
                End If
                If Nz(.Item(strPickupOrDropoff & "RequestedContactPersonPhone")).Trim <> "" Then
                    If strRet <> "" Then strRet &= vbNewLine
                    strRet &= "Ph: " & Nz(.Item(strPickupOrDropoff & "RequestedContactPersonPhone")).Trim
                End If
                If Nz(.Item(strPickupOrDropoff & "RequestedContactPersonFax")).Trim <> "" Then
                    If strRet <> "" Then strRet &= vbNewLine
                    strRet &= "Fax: " & Nz(.Item(strPickupOrDropoff & "RequestedContactPersonFax")).Trim
                End If
            End With

            Return strRet

        Catch
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The sender picks the column prefix and the summary box. The dialog edits mobjDRLoadOrder
    ''' directly through SetOrderDataRow. Only on OK is the form marked modified, the summary
    ''' rebuilt and the bill-to offer made; on any other result the summary is left unchanged.
    ''' </summary>
    Private Sub lnkEditAddress_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditPickupRequestedAddress.LinkClicked, lnkEditDropoffRequestedAddress.LinkClicked
        Dim frmLOA As frmLoadOrderAddress = Nothing
        Dim strPrefix As String
        Dim objUtility As BridaLin.ISystemUtilities
        Dim txt As ctlTFTextBox

        Try
            If sender Is Me.lnkEditPickupRequestedAddress Then
                strPrefix = "Pickup"
                txt = Me.txtPickupRequestedAddress
            Else
                strPrefix = "Dropoff"
                txt = Me.txtDropoffRequestedAddress
            End If

            frmLOA = New frmLoadOrderAddress

            ' Show the form as a modal dialog
            ' MDI children cannot have owners, so we are going to set ownership to the MDI parent.

            With frmLOA
                .ReturnForm = Me
                .IsReadOnly = IsReadOnly
                .SetOrderDataRow(mobjDRLoadOrder, strPrefix)
                If .ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    Modify()
                    With mobjDRLoadOrder
                        objUtility = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                        ' The last argument is True only when the address country differs from the
                        ' user's default country.
                        txt.Text = objUtility.GetFormattedAddress(pRequestSettings, Nz(.Item(strPrefix & "RequestedName")), "", Nz(.Item(strPrefix & "RequestedStreet")), Nz(.Item(strPrefix & "RequestedCity")), Nz(.Item(strPrefix & "RequestedState")), Nz(.Item(strPrefix & "RequestedZip")), .Item(strPrefix & "RequestedCountry").ToString, IIf(.Item(strPrefix & "RequestedCountry").ToString = pobjUser.DefaultCountry, False, True))
                        Dim strContactPersonString As String = GetContactPersonString(strPrefix)
                        If strContactPersonString <> "" Then
                            ' Contact lines and an "INSTR:" line are appended only when they are
                            ' non-empty, each on a new line.
                            If txt.Text <> "" Then txt.Text &= vbNewLine
                            txt.Text &= strContactPersonString
                        End If
                        If .Item(strPrefix & "Instructions").ToString <> "" Then
                            If txt.Text <> "" Then txt.Text &= vbNewLine
                            txt.Text &= "INSTR: " & .Item(strPrefix & "Instructions").ToString
                        End If
                    End With
                    'if this is a direct shipment (vs. FD, etc.)
                    ' then offer to set the bill-to address to the
                    ' pickup/dropoff address if the bill to matches one of them
                    SetBillTo(IIf(sender Is Me.lnkEditPickupRequestedAddress, "Pickup", "Dropoff"))
                End If
            End With

        Catch ex As Exception
            ' Handle the error
            ShowErrorMsg(ex, False)
        Finally
            If Not frmLOA Is Nothing Then
                ' The dialog is disposed whether it ended in OK, cancel or an error.
                frmLOA.Dispose()
            End If
            objUtility = Nothing
            txt = Nothing
            UpdateUI()
        End Try
    End Sub

    Protected Overrides Sub OnActivated(e As EventArgs)
        MyBase.OnActivated(e)
        Activate()
        ' Focus moves to the order contact code only on the first activation, tracked by
        ' mbActivated.
        If Not mbActivated Then
            Me.txtOrderContactCode.Focus()
            mbActivated = True
        End If
    End Sub

    ''' <summary>
    ''' Assigning mileage updates the control, marks the form modified and refreshes the UI in that
    ''' order.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(value As Decimal)
            Me.tfdecMileage.Value = value
            Modify()
            UpdateUI()
        End Set
    End Property


#End Region

End Class
