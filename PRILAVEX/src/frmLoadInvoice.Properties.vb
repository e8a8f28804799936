' Sets up the customer or carrier freight bill screen and turns contact and GL code IDs into
' screen text by querying the remote contact and GL code services. LoadInvoiceType must be set
' first: it chooses charge or cost mode, fills the carrier and bill-to combos from the load's
' dataset tables, and picks the user's default GL code. ContactID and GLCodeID are write-only
' entry points that pass the value to a private setter chosen by mstrContactType or
' mstrGLCodeType, so that type must be set before the ID. The Populating flag silences prompts and
' checks while the form loads itself. Option Compare Text makes every string test here
' case-insensitive, so "charge" matches "Charge".
Option Compare Text

Imports PRILAVEX.basStringUtils
Imports BridaLin.ClientObjects
Imports System.Drawing.Color
Imports System.Windows.Forms.ListViewItem
Imports BridaLin.TFConnectServer

Partial Public Class frmLoadInvoice

#Region " Parts Not Included Here "
    Inherits PRILAVEX.frmTFBase

#End Region



    ''' <summary>
    ''' Setting this rebuilds the combos and captions for one mode. Any value other than "Charge"
    ''' takes the carrier layout, but the GL default is picked only for "Charge" or "Cost".
    ''' </summary>
    Public Property LoadInvoiceType() As String
        Get
            Return mstrLoadInvoiceType
        End Get
        Set(ByVal Value As String)
            Dim dtrRow As DataRow
            Dim colComboItems As Collection
            Dim dtbData As DataTable
            Dim strContactCode As String
            Dim intContactID As Integer
            Dim intLoadTypeID As Integer
            Try
                ' objGLCodes is fetched here, but this setter never uses it.
                Dim objGLCodes As BridaLin.IGLCodes = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes)
                Dim objContacts As BridaLin.IContacts = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                mstrLoadInvoiceType = Value

                ' Reads the first row of the Loads table. A load with no rows throws here, and the
                ' Catch below shows the error and rethrows it.
                intLoadTypeID = mobjLoad.LoadDataSet.Tables("Loads").Rows(0).Item("LoadTypeID")

                If mstrLoadInvoiceType = "Charge" Then
                    lnkGetAgentCode.Text = "Bill As:"
                    Me.Text = "Customer Freight Bill"
                    lblTotalCharges.Text = "Total Charges:"
                    lnkOrdersEdit.Visible = True
                    lnkOrdersDelete.Top = 48
                    lblOrdersOrStops.Text = "Orders"
                    ' The combo is filled with the contacts returned by FindContacts. This branch
                    ' does not clear the combo first.
                    With cboAgentCode
                        dtbData = objContacts.FindContacts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", "", "", "", "", _
                                "", "", "", "", 0, False, False, False, False, False, True, True, 0, 0, 0, "", True, False, "").Tables(0)
                        For Each dtrRow In dtbData.Rows
                            .Items.Add(New ComboItem(Nz(dtrRow.Item("ContactCode")), Nz(dtrRow.Item("ContactID"), 0)))
                        Next
                    End With
                    With cboBillToCode
                        .Items.Clear()
                        ' A Collection keyed by "K" & contact ID removes duplicates. Adding a key
                        ' that already exists throws, the Catch swallows it, and the combo add
                        ' that follows is skipped. For example, two orders for contact 17 give one
                        ' "K17" entry and one combo item.
                        colComboItems = New Collection
                        For Each dtrRow In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
                            If Nz(dtrRow.Item("OrderContactID"), 0) <> 0 Then
                                strContactCode = dtrRow.Item("OrderContactCode")
                                intContactID = Nz(dtrRow.Item("OrderContactID"), 0)
                                ' When the order contact has a parent, the parent's code and ID
                                ' are listed instead. If the parent lookup returns no rows, the
                                ' order's own contact stays.
                                If Nz(dtrRow.Item("ParentOrderContactID"), 0) > 0 Then
                                    dtbData = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dtrRow.Item("ParentOrderContactID"), False).Tables(0)
                                    If dtbData.Rows.Count > 0 Then
                                        With dtbData.Rows(0)
                                            strContactCode = .Item("ContactCode")
                                            intContactID = .Item("ContactID")
                                        End With
                                    End If
                                End If
                                Try
                                    colComboItems.Add(strContactCode, "K" & intContactID)
                                    .Items.Add(New ComboItem(strContactCode, intContactID))
                                Catch objException As Exception
                                    '(Adding duplicate billtocontacts)
                                End Try
                            End If
                        Next
                    End With
                Else
                    'Carrier Cost Invoices
                    Me.Text = "Carrier Freight Bill"
                    ' In cost mode the Orders list shows the load's stops, so the Edit link is
                    ' hidden and Delete moves up to take its place.
                    lblTotalCharges.Text = "Total Costs:"
                    lnkOrdersEdit.Visible = False
                    lnkOrdersDelete.Top = 24
                    lblOrdersOrStops.Text = "Stops"
                    'Agent contacts must be selected from LoadStops in this screen
                    With cboAgentCode
                        .Items.Clear()
                        colComboItems = New Collection
                        ' Carrier choices come only from contacts assigned to the load's stops.
                        ' The same "K"-keyed Collection keeps one combo entry per carrier.
                        For Each dtrRow In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                            If Nz(dtrRow.Item("AgentContactID"), 0) <> 0 Then
                                Try
                                    colComboItems.Add(dtrRow.Item("AgentContactCode"), "K" & dtrRow.Item("AgentContactID"))
                                    .Items.Add(New ComboItem(dtrRow.Item("AgentContactCode"), dtrRow.Item("AgentContactID")))
                                Catch objException As Exception
                                    '(Adding duplicate agentcontacts)
                                End Try
                            End If
                        Next
                    End With
                    With cboBillToCode
                        .Items.Clear()
                        colComboItems = New Collection
                        ' For route-type loads, bill-tos are built from the order contacts,
                        ' parents included, the same way as for charge bills. For any other load
                        ' type, the only choice offered is the user's default bill-to, and only
                        ' when its ID is nonzero.
                        If intLoadTypeID = BridaLin.clsTFEnums.LoadTypeID.RouteAndPayBill Or intLoadTypeID = BridaLin.clsTFEnums.LoadTypeID.RouteAndPayQuote Or intLoadTypeID = BridaLin.clsTFEnums.LoadTypeID.RouteOnly Then
                            For Each dtrRow In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
                                If Nz(dtrRow.Item("OrderContactID"), 0) <> 0 Then
                                    strContactCode = dtrRow.Item("OrderContactCode")
                                    intContactID = Nz(dtrRow.Item("OrderContactID"), 0)
                                    If Nz(dtrRow.Item("ParentOrderContactID"), 0) > 0 Then
                                        dtbData = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dtrRow.Item("ParentOrderContactID"), False).Tables(0)
                                        If dtbData.Rows.Count > 0 Then
                                            With dtbData.Rows(0)
                                                strContactCode = .Item("ContactCode")
                                                intContactID = .Item("ContactID")
                                            End With
                                        End If
                                    End If
                                    Try
                                        colComboItems.Add(strContactCode, "K" & intContactID)
                                        .Items.Add(New ComboItem(strContactCode, intContactID))
                                    Catch objException As Exception
                                        '(Adding duplicate billtocontacts)
                                    End Try
                                End If
                            Next
                        Else
                            'This part intended to provide a default billto for single-source carriers on freight bill screen
                            If pobjUser.DefaultBillToContactID <> 0 Then
                                Try
                                    colComboItems.Add(pobjUser.DefaultBillToContactCode, "K" & pobjUser.DefaultBillToContactID)
                                    .Items.Add(New ComboItem(pobjUser.DefaultBillToContactCode, pobjUser.DefaultBillToContactID))
                                Catch objException As Exception
                                    '(Adding duplicate billtocontacts)
                                End Try
                            End If
                        End If
                    End With
                End If

                'Get default GL codes
                If mstrLoadInvoiceType = "Charge" Then
                    ' Preferences are looked up by "K" & mintLoadTypeID. A missing key or a failed
                    ' cast throws into the Catch. A preference of zero leaves
                    ' mintDefaultUserGLCodeID at whatever value it held before.
                    If DirectCast(pobjUser.LoadTypePreferences("K" & mintLoadTypeID), clsUserLoadTypePreference).DefaultChargeInvoiceGLCodeID <> 0 Then
                        mintDefaultUserGLCodeID = DirectCast(pobjUser.LoadTypePreferences("K" & mintLoadTypeID), clsUserLoadTypePreference).DefaultChargeInvoiceGLCodeID
                    End If
                ElseIf mstrLoadInvoiceType = "Cost" Then
                    If DirectCast(pobjUser.LoadTypePreferences("K" & mintLoadTypeID), clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID <> 0 Then
                        mintDefaultUserGLCodeID = DirectCast(pobjUser.LoadTypePreferences("K" & mintLoadTypeID), clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID
                    End If
                End If
            Catch objException As Exception
                ' The error is shown to the user and then rethrown so the caller also sees the
                ' failure. The Finally block still sets up the list headers and refreshes the UI
                ' either way.
                ShowErrorMsg(objException, False)
                Throw objException
            Finally
                dtrRow = Nothing
                colComboItems = Nothing
                ' For some reason the columnheaders aren't showing up when running from the compiled application
                SetupColumnHeaders("tflvwCharges")
                SetupColumnHeaders("tflvwOrders")
                SetupColumnHeaders("tflvwAppliedTransactions")
                SetupColumnHeaders("tflvwUnappliedTransactions")
                UpdateUI()
            End Try
        End Set
    End Property


#Region " ContactID "
    ''' <summary>
    ''' Routes the chosen contact by mstrContactType. Any other type only marks the form modified
    ''' and refreshes the UI.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Modified = True
            If mstrContactType = "Agent" Then
                'The contact id is for the agent
                AgentContactID = Value
            ElseIf mstrContactType = "BillTo" Then
                'The contact id is for the billto
                UpdateDataSetValues()
                ' At this time we will only set the first one because you cannot tell the origin of load billtos.
                If SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, Value) Then
                    DisplayBillToInfo()
                    If mstrLoadInvoiceType = "Charge" Then
                        DisplayLoadInvoiceOrders()
                    ElseIf mstrLoadInvoiceType = "Cost" Then
                        'Retrieve charge GL codes valid for BillTo Selected.
                        GetChargeGLCodes()
                    End If
                End If
            End If
            UpdateUI()
        End Set
    End Property
#End Region

#Region " AgentContactID "
    ''' <summary>
    ''' Setting this validates the carrier or bill-as contact, fills its code, name, payment terms
    ''' and services, and in cost mode may add the carrier's stops. The old mintAgentContactID is
    ''' compared against Value until it is overwritten near the end.
    ''' </summary>
    Private Property AgentContactID() As Integer
        Get
            AgentContactID = mintAgentContactID
        End Get
        Set(ByVal Value As Integer)
            Dim blnPopulating As Boolean
            Dim dtbAgent As DataTable
            Dim intAgentStopCount As Integer
            Dim blnFound As Boolean
            Dim dtrRow As DataRow
            Dim intResult As MsgBoxResult
            Dim strAgentName As String
            Dim dtrDataRow As DataRow
            Dim intContactServiceID As Integer
            Dim objCombo As System.Windows.Forms.ComboBox
            Dim i As Integer
            Dim objItem As basStringUtils.ComboItem
            Dim objPrimaryCombo As System.Windows.Forms.ComboBox

            Try
                ' The caller's Populating state is saved and Populating is forced on, so nested
                ' control events stay quiet. The Finally block restores the saved state.
                blnPopulating = Me.Populating
                Me.Populating = True

                If Not blnPopulating Then
                    If Not Me.mintAgentContactID = Value Then
                        If mstrLoadInvoiceType = "Cost" Then
                            ' A cost bill that already lists stops cannot switch carriers unless
                            ' the form is populating itself. The exception goes to the Catch,
                            ' which restores the old code text and shows the message.
                            If tflvwOrders.Items.Count > 0 Then
                                Throw New Exception("You must remove all stops from this freight bill before changing the carrier.")
                            End If
                        End If
                    End If
                End If

                ' Zero clears the carrier. Exit Property still runs the Finally block, which
                ' restores Populating and, for charge bills, reloads the charge GL codes.
                If Value = 0 Then
                    mintAgentContactID = 0
                    cboContactService.Items.Clear()
                    cboAgentCode.Text = ""
                    txtAgentName.Text = ""
                    mstrAgentCode = ""
                    mstrCarrierName = ""
                    mstrCarrierSCAC = ""
                    Exit Property
                End If

                dtbAgent = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                If dtbAgent.Rows.Count = 0 Then
                    Throw New Exception("Selected carrier not found in database.")
                End If

                intContactServiceID = Nz(dtbAgent.Rows(0).Item("ContactServiceID"), 0)

                ' Checks whether the ID is one of the combo's listed choices. An unlisted contact
                ' asks for confirmation, which defaults to No, but only when the user entered it
                ' rather than the form during population.
                objCombo = Me.cboAgentCode
                For i = 0 To objCombo.Items.Count - 1
                    If DirectCast(objCombo.Items(i), basStringUtils.ComboItem).ID = Value Then
                        blnFound = True
                        Exit For
                    End If
                Next

                If Not blnFound And Not blnPopulating Then
                    If mstrLoadInvoiceType = "Cost" Then
                        intResult = MsgBox("Specified carrier does not exist on this load. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
                    Else
                        intResult = MsgBox("Specified contact does not appear to be a bill as contact. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
                    End If
                    ' Answering No puts the previous code back and leaves every stored value
                    ' unchanged.
                    If intResult = MsgBoxResult.No Then
                        cboAgentCode.Text = mstrAgentCode
                        Exit Property
                    End If
                End If

                mstrAgentCode = Nz(dtbAgent.Rows(0).Item("ContactCode"))
                cboAgentCode.Text = mstrAgentCode

                txtAgentName.Text = Nz(dtbAgent.Rows(0).Item("ContactName"))

                'Set Payment Terms
                If (Not blnPopulating Or Me.mbSettingDefaults) And mstrLoadInvoiceType = "Cost" And Not Me.mintAgentContactID = Value Then
                    blnFound = False
                    For Each objItem In cboPaymentTerms.Items
                        If objItem.ID = Nz(dtbAgent.Rows(0).Item("PaymentTerms"), 0) Then
                            cboPaymentTerms.SelectedItem = objItem
                            blnFound = True
                            Exit For
                        End If
                    Next
                    If Not blnFound Then
                        cboPaymentTerms.Text = Nz(dtbAgent.Rows(0).Item("PaymentTerms"), 0)
                    End If
                    mstrCarrierName = ""
                    mstrCarrierSCAC = Nz(dtbAgent.Rows(0).Item("SCACCode"))
                End If


                ' This must stay after the change tests above. Assigning it earlier would make
                ' every "Not mintAgentContactID = Value" test false.
                mintAgentContactID = Value
                dtbAgent.Dispose()

                'Asks user if they want to add stops asssociated with AgentID
                'if change agent to one associated with stops
                If mstrLoadInvoiceType = "Cost" Then
                    ' Stops are offered only when the bill has none yet. For example, two matching
                    ' stops give the message "This load has 2 stops with <name> as the carrier"
                    ' and ask "Would you like to add these stops". When mbSettingDefaults is set,
                    ' the answer is Yes without asking.
                    If tflvwOrders.Items.Count = 0 And (Not blnPopulating Or Me.mbSettingDefaults) And mintAgentContactID > 0 Then
                        For Each dtrRow In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                            If Nz(dtrRow.Item("AgentContactID"), 0) = mintAgentContactID Then
                                intAgentStopCount = intAgentStopCount + 1
                            End If
                        Next
                        If intAgentStopCount > 0 Then
                            If Me.mbSettingDefaults Then
                                intResult = MsgBoxResult.Yes
                            Else
                                strAgentName = Nz(dtbAgent.Rows(0).Item("ContactName"))
                                intResult = MsgBox("This load has " & intAgentStopCount & " stop" & IIf(intAgentStopCount = 1, "", "s") & " with " & strAgentName & " as the carrier." & vbNewLine & "Would you like to add " & IIf(intAgentStopCount = 1, "this stop", "these stops") & " to this PRO?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                            End If

                            If intResult = MsgBoxResult.Yes Then
                                'Add stops from load with specified agentcontactid
                                For Each dtrRow In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                                    If Nz(dtrRow.Item("AgentContactID"), 0) = mintAgentContactID Then
                                        ' Each matching stop becomes a new LoadInvoiceStops row
                                        ' that links this invoice to the stop by both screen ID
                                        ' and database ID. AddStopToInvoice takes the row.
                                        dtrDataRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow
                                        dtrDataRow.Item("LoadInvoiceScreenID") = mintLoadInvoiceScreenID
                                        dtrDataRow.Item("LoadInvoiceID") = mintLoadInvoiceID
                                        dtrDataRow.Item("LoadStopScreenID") = dtrRow.Item("LoadStopScreenID")
                                        dtrDataRow.Item("LoadStopID") = dtrRow.Item("LoadStopID")
                                        AddStopToInvoice(dtrDataRow)
                                    End If
                                Next
                                ' After the stops are added, the list is redrawn, the screen
                                ' values are pushed into the dataset, and the bill-to is set again
                                ' with -1.
                                DisplayLoadInvoiceStops(True)
                                UpdateDataSetValues()
                                If SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
                                    DisplayBillToInfo()
                                End If
                            End If
                        End If
                    End If
                End If

                ' dtbAgent is reused for the carrier's services. The Finally block disposes
                ' whichever table it holds at that point.
                dtbAgent = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID).Tables(0)

                cboContactService.Items.Clear()
                For Each dtrRow In dtbAgent.Rows
                    cboContactService.Items.Add(New ComboItem(dtrRow.Item("ServiceDescription"), dtrRow.Item("ContactServiceID")))
                Next

                ' Selects the contact's own ContactServiceID from the first lookup. If that ID is
                ' not among the returned services, no item is selected.
                If intContactServiceID > 0 Then
                    With cboContactService
                        i = 0
                        objPrimaryCombo = cboContactService
                        For i = 0 To objPrimaryCombo.Items.Count - 1
                            objItem = objPrimaryCombo.Items(i)
                            If objItem.ID = intContactServiceID Then
                                objPrimaryCombo.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End With
                End If
            Catch objException As Exception
                cboAgentCode.Text = mstrAgentCode
                ShowErrorMsg(objException, False)
            Finally

                ' This cleanup runs on every path, including Exit Property and errors. Charge
                ' bills reload their charge GL codes even when the change was cancelled.
                Me.mbAgentCodeModified = False
                Me.Populating = blnPopulating
                If dtbAgent IsNot Nothing Then
                    dtbAgent.Dispose()
                End If
                dtrRow = Nothing

                If mstrLoadInvoiceType = "Charge" Then
                    GetChargeGLCodes()
                End If
                objItem = Nothing
            End Try
        End Set
    End Property
#End Region


#Region " GLCodeID "
    ''' <summary>
    ''' Routes the chosen GL code by mstrGLCodeType. Any other type only marks the form modified and
    ''' refreshes the UI.
    ''' </summary>
    Public WriteOnly Property GLCodeID() As Integer
        Set(ByVal Value As Integer)
            Modified = True
            If mstrGLCodeType = "Default" Then
                DefaultGLCodeID = Value
            ElseIf mstrGLCodeType = "Charge" Then
                ChargeGLCodeID = Value
            End If
            UpdateUI()
        End Set
    End Property
#End Region

#Region " DefaultGLCodeID "
    ''' <summary>
    ''' Setting this checks the ID against the server and shows its code. It also makes that code
    ''' the default for new charge rows and can fill charges that have none.
    ''' </summary>
    Private Property DefaultGLCodeID() As Integer
        Get
            DefaultGLCodeID = mintDefaultGLCodeID
        End Get
        Set(ByVal Value As Integer)
            Dim dtbGLCode As DataTable
            Dim dtrRow As DataRow
            Dim dtvCharges As DataView
            Dim blnFound As Boolean

            Try
                dtbGLCode = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                ' An ID the server does not know is stored as 0, and the code text is cleared.
                If dtbGLCode.Rows.Count = 0 Then
                    mintDefaultGLCodeID = 0
                Else
                    mintDefaultGLCodeID = Value
                End If

                If mintDefaultGLCodeID = 0 Then
                    txtDefaultGLCode.Text = ""
                    mstrDefaultGLCode = ""
                Else
                    mstrDefaultGLCode = dtbGLCode.Rows(0).Item("GLCode")
                    txtDefaultGLCode.Text = mstrDefaultGLCode
                End If

                If Not grdCharges.DataSource Is Nothing Then
                    ' The grid's source is expected to be a DataView. Any other type throws into
                    ' the Catch. Setting the column defaults makes newly added charge rows start
                    ' with this GL code.
                    dtvCharges = DirectCast(grdCharges.DataSource, DataView)
                    dtvCharges.Table.Columns("GLCode").DefaultValue = mstrDefaultGLCode
                    dtvCharges.Table.Columns("GLCodeID").DefaultValue = mintDefaultGLCodeID

                    If Not Populating Then
                        blnFound = False
                        ' Both loops walk the table's rows, not just those visible in the view.
                        ' For example, rows with GLCodeID 5, null and 0 trigger the prompt, and
                        ' Yes sets both the null row and the 0 row to the default.
                        If dtvCharges.Table.Rows.Count > 0 Then
                            For Each dtrRow In dtvCharges.Table.Rows
                                If Nz(dtrRow.Item("GLCodeID"), 0) = 0 Then
                                    blnFound = True
                                    Exit For
                                End If
                            Next

                            If blnFound Then
                                If MsgBox("Would you like to set all charges without a GL code to " & mstrDefaultGLCode & "?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                    For Each dtrRow In dtvCharges.Table.Rows
                                        If Nz(dtrRow.Item("GLCodeID"), 0) = 0 Then
                                            dtrRow.Item("GLCodeID") = mintDefaultGLCodeID
                                            dtrRow.Item("GLCode") = mstrDefaultGLCode
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            Catch objException As Exception
                ShowErrorMsg(objException, False)
            Finally
                If dtbGLCode IsNot Nothing Then dtbGLCode.Dispose()
            End Try
        End Set
    End Property
#End Region

#Region " ChargeGLCodeID "
    ''' <summary>
    ''' Stores the charge GL code taken from the server row. When no row is found, the code becomes
    ''' blank and the ID 0. It does not refresh the screen; GLCodeID calls UpdateUI after it.
    ''' </summary>
    Private WriteOnly Property ChargeGLCodeID() As Integer
        Set(ByVal Value As Integer)
            Dim dtbGLCode As DataTable

            Try
                dtbGLCode = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                If dtbGLCode.Rows.Count > 0 Then
                    mstrChargeGLCode = dtbGLCode.Rows(0).Item("GLCode")
                    ' The ID is taken from the returned row rather than from Value, so the stored
                    ' ID is always one the server returned.
                    mintChargeGLCodeID = dtbGLCode.Rows(0).Item("GLCodeID")
                Else
                    mstrChargeGLCode = ""
                    mintChargeGLCodeID = 0
                End If
            Catch objException As Exception
                ShowErrorMsg(objException, False)
            Finally
                If dtbGLCode IsNot Nothing Then dtbGLCode.Dispose()
                dtbGLCode = Nothing
            End Try
        End Set
    End Property
#End Region

End Class
