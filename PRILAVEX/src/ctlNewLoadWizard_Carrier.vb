' Lets a new-load wizard step choose between no carrier and a single carrier, and applies that
' choice to a load object. SetLoadObject must run first: it caches the load's order, pickup,
' dropoff and cost-invoice rows and fills the screen from the load row. A code typed into
' txtAgentCode, or a value written to ContactID, reaches the AgentContactID setter, which looks up
' the contact and its service, creates a cost invoice if none is cached, and calls AssignCarrier
' on the load. Valid and SaveValues both commit a pending code entry first; SaveValues then writes
' the carrier and status to the load row and pushes the carrier to each stop through the load
' form. Option Compare Text makes comparisons such as "Cost", "P", "D" and "Metric"
' case-insensitive.
Option Compare Text

Imports BridaLin.clsTFEnums

Public Class ctlNewLoadWizard_Carrier
    Inherits ctlTFWizardControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeControl()
    End Sub

#End Region

    Private Sub InitializeControl()
    End Sub

#Region "Private Member Variables"
    ''' <summary>
    ''' Current carrier contact ID, with 0 meaning no carrier; RefreshScreen writes it directly,
    ''' while the AgentContactID setter acts only when the new value differs from it.
    ''' </summary>
    Private mintAgentContactID As Integer
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    ''' <summary>
    ''' Cached rows found by SetLoadObject; the order, pickup and dropoff rows are required there,
    ''' but the cost invoice row may stay Nothing until the AgentContactID setter creates one.
    ''' </summary>
    Private mobjDRInvoice As DataRow
    Private mobjDRLoadOrder As DataRow
    Private mobjDRPickup As DataRow
    Private mobjDRDropoff As DataRow
    ''' <summary>
    ''' Set True for the duration of SetLoadObject and reset in its Finally block, including on
    ''' failure.
    ''' </summary>
    Private mbPopulating As Boolean

    ''' <summary>
    ''' Passed to CreateCostInvoice only for route-type loads; other load types get an empty string.
    ''' </summary>
    Private mstrMethodOfPayment As String
#End Region

#Region "Public Properties and functions"

    ''' <summary>
    ''' Leave has not fired yet while focus is still in txtAgentCode, so the handler is called here
    ''' to resolve a typed code before checking. The check reads the load row's
    ''' DefaultAgentContactID, not mintAgentContactID, and Nz turns DBNull into 0. Errors are shown
    ''' and turned into False rather than thrown.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get
            Try
                If ActiveControl Is txtAgentCode Then
                    Call txtAgentCode_Leave(New Object, New System.EventArgs)
                End If

                If radSingleCarrier.Checked Then
                    If Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0) = 0 Then
                        Throw New Exception("Please specify a carrier.")
                    End If
                    If txtAgentCode.Text = "" Then
                        Throw New Exception("Please specify a carrier.")
                    End If
                End If

                Return True

            Catch ex As Exception
                Call ShowErrorMsg(ex, False)
                Return False
            End Try
        End Get
    End Property

    Public Property MethodOfPayment() As String
        Get
            Return mstrMethodOfPayment
        End Get
        Set(ByVal Value As String)
            mstrMethodOfPayment = Value
        End Set
    End Property

    ''' <summary>
    ''' Each loop takes the first non-deleted row that matches; deleted rows are skipped because
    ''' reading their fields throws in ADO.NET.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)
        Dim dr As DataRow
        Try
            mbPopulating = True
            mobjLoad = objLoad

            'Get invoices
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If Not dr.RowState = DataRowState.Deleted Then
                    If dr("LoadInvoiceType") = "Cost" Then
                        mobjDRInvoice = dr
                        Exit For
                    End If
                End If
            Next

            'Get order row
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
                ' Parsed as (RowState = Deleted) = False, so this keeps the first row that is not
                ' deleted.
                If dr.RowState = DataRowState.Deleted = False Then
                    mobjDRLoadOrder = dr
                    Exit For
                End If
            Next
            If mobjDRLoadOrder Is Nothing Then
                Throw New Exception("Unable to find order in underlying data table.")
            End If

            'Get pickup row
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If Not dr.RowState = DataRowState.Deleted Then
                    If dr("PickupOrDropoff") = "P" Then
                        mobjDRPickup = dr
                        Exit For
                    End If
                End If
            Next
            If mobjDRPickup Is Nothing Then
                Throw New Exception("Unable to find pickup in underlying data table.")
            End If

            'Get dropoff row
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If Not dr.RowState = DataRowState.Deleted Then
                    If dr("PickupOrDropoff") = "D" Then
                        mobjDRDropoff = dr
                        Exit For
                    End If
                End If
            Next
            If mobjDRDropoff Is Nothing Then
                Throw New Exception("Unable to find dropoff in underlying data table.")
            End If

            'Get invoices
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If Not dr.RowState = DataRowState.Deleted Then
                    If dr("LoadInvoiceType") = "Cost" Then
                        mobjDRInvoice = dr
                        Exit For
                    End If
                End If
            Next

            ' Runs with mbPopulating still True; any exception goes to the caller instead of being
            ' shown here.
            Call RefreshScreen()
        Catch ex As Exception
            Throw ex
        Finally
            dr = Nothing
            mbPopulating = False
        End Try
    End Sub

    ''' <summary>
    ''' Loads the carrier straight into mintAgentContactID, bypassing the AgentContactID setter, so
    ''' displaying an existing load neither looks up the contact nor calls AssignCarrier. Checking a
    ''' radio button fires CarrierSelection_CheckedChanged, which sets panAssign to match.
    ''' </summary>
    Private Sub RefreshScreen()
        Dim dr As DataRow
        Try
            dr = mobjLoad.LoadDataRow
            mintAgentContactID = Nz(dr("DefaultAgentContactID"), 0)
            txtAgentCode.Text = Nz(dr("DefaultAgentContactCode"))
            txtAgentName.Text = Nz(dr("DefaultAgentContactName"))

            dr = Nothing
            If mintAgentContactID = 0 Then
                radNoCarrier.Checked = True
            Else
                radSingleCarrier.Checked = True
            End If
            Exit Sub
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Both radio buttons are handled, so panAssign is enabled exactly when a single carrier is
    ''' selected.
    ''' </summary>
    Private Sub CarrierSelection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNoCarrier.CheckedChanged, radSingleCarrier.CheckedChanged
        panAssign.Enabled = radSingleCarrier.Checked
    End Sub

    ''' <summary>
    ''' Opens the contact search modally over pfrmMDIMain, prefilled with the current code and
    ''' limited to the "Agent" type, with the wizard as its return form; the form is disposed in
    ''' Finally.
    ''' </summary>
    Private Sub lnkGetCarrierCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetCarrierCode.LinkClicked
        Dim frm As frmContactSearch
        Try
            frm = New frmContactSearch
            frm.ReturnForm = Me.WizardForm
            frm.ContactCode = txtAgentCode.Text
            frm.ContactType = "Agent"
            Call frm.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Write-only entry point that forwards to AgentContactID, so the lookup and assignment run the
    ''' same way however the ID arrives.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            AgentContactID = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting 0 only clears the text boxes. Any other new value loads the contact and its service,
    ''' makes sure a cost invoice exists and is current, then assigns the carrier. Problems are
    ''' shown to the user, not rethrown.
    ''' </summary>
    Public Property AgentContactID() As Integer
        Get
            Return mintAgentContactID
        End Get
        Set(ByVal Value As Integer)

            Dim objContacts As BridaLin.IContacts
            Dim dt As DataTable = Nothing
            Dim dr As DataRow
            Dim intContactServiceID As Integer
            Dim strServiceDescription As String
            Dim intServiceModeID As Integer
            Dim intInvoiceID As Integer
            Dim strMessage As String
            Dim SCACCode As String

            Try
                If mintAgentContactID <> Value Then
                    mintAgentContactID = Value

                    If mintAgentContactID = 0 Then
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                    Else
                        'First get the assigned contact service
                        objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                        dt = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                        If dt.Rows.Count = 0 Then
                            ' Resetting to 0 here re-enters this setter: with mintAgentContactID
                            ' already holding, say, 57, the value 0 differs and the text boxes are
                            ' cleared.
                            MsgBox("Contact record not found.", , pstrMsgBoxTitle)
                            Me.AgentContactID = 0
                            Exit Property
                        Else
                            txtAgentCode.Text = dt.Rows(0)("ContactCode")
                            txtAgentName.Text = dt.Rows(0)("ContactName")
                            intContactServiceID = Nz(dt.Rows(0)("ContactServiceID"), 0)
                            SCACCode = dt.Rows(0)("SCACCode").ToString 'Get carriers SCACCode
                            dt = objContacts.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                            ' If no service matches ContactServiceID, the description stays
                            ' Nothing and the service mode stays 0 for AssignCarrier.
                            For Each dr In dt.Rows
                                If dr("ContactServiceID") = intContactServiceID Then
                                    strServiceDescription = Nz(dr("ServiceDescription"))
                                    intServiceModeID = Nz(dr("ServiceModeID"), 0)
                                    Exit For
                                End If
                            Next
                        End If

                        'Create the assign carrier cost invoice if necessary
                        If mobjDRInvoice Is Nothing Then
                            Dim strMethodOfPayment As String
                            ' The method of payment is passed only for route-type loads (as CreateCostInvoice does).
                            ' All other load types get an empty string.
                            If mobjLoad.LoadDataRow("LoadTypeID") = LoadTypeID.RouteAndPayBill _
                            Or mobjLoad.LoadDataRow("LoadTypeID") = LoadTypeID.RouteAndPayQuote _
                            Or mobjLoad.LoadDataRow("LoadTypeID") = LoadTypeID.RouteOnly Then
                                strMethodOfPayment = mstrMethodOfPayment
                            Else
                                strMethodOfPayment = ""
                            End If
                            ' The stop array holds the pickup and dropoff screen IDs, and a DBNull
                            ' pickup begin time is passed as 0. Rows.Find needs a primary key on
                            ' LoadInvoices and looks up the returned invoice ID.
                            intInvoiceID = mobjLoad.CreateCostInvoice(0, intContactServiceID, _
                                New Integer() {CInt(mobjDRPickup("LoadStopScreenID")), CInt(mobjDRDropoff("LoadStopScreenID"))}, _
                                Nz(mobjDRPickup("PickupOrDropoffDateTimeBeginInt"), 0), _
                                strMethodOfPayment, Nothing, 0, "", False)
                            'Refresh pointers
                            mobjDRInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intInvoiceID)
                        Else
                            intInvoiceID = mobjDRInvoice("LoadInvoiceScreenID")
                        End If
                        ' Makes this invoice the load's current invoice before the carrier is
                        ' assigned to it.
                        mobjLoad.SetCurrentLoadInvoice(intInvoiceID)

                        'Assign carrier
                        If Not mobjLoad.AssignCarrier(mintAgentContactID, intContactServiceID, intServiceModeID, strServiceDescription, SCACCode, Nothing, intInvoiceID, 0, 0, False, strMessage) Then
                            If strMessage = "" Then
                                Throw New Exception("Assign Carrier failed for an unknown reason.")
                            End If
                            If MsgBox(strMessage & vbCrLf & "Proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                                Me.AgentContactID = 0
                                Exit Property
                            End If
                            If Not mobjLoad.AssignCarrier(mintAgentContactID, intContactServiceID, intServiceModeID, strServiceDescription, SCACCode, Nothing, intInvoiceID, 0, 0, True, strMessage) Then
                                Me.AgentContactID = 0
                                Throw New Exception("Assign Carrier failed for an unknown reason.")
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The text boxes are cleared here, but mintAgentContactID keeps the value already
                ' stored above.
                txtAgentCode.Text = ""
                txtAgentName.Text = ""
                Call ShowErrorMsg(ex, False)
            Finally
                ' dt is checked for Nothing because the lookup may fail before any table is
                ' returned.
                objContacts = Nothing
                If dt IsNot Nothing Then
                    dt.Dispose()
                End If
                dt = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A blank or whitespace-only code clears the carrier. Otherwise the code is looked up with
    ''' SearchContextSubscriberID, unlike the ID lookup in AgentContactID, which uses SubscriberID.
    ''' An unknown code restores the load row's saved code and leaves the current ID unchanged.
    ''' </summary>
    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
        Dim dt As DataTable = Nothing
        Try
            If Trim(txtAgentCode.Text) = "" Then
                Me.AgentContactID = 0
            Else
                dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts) _
                    .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtAgentCode.Text)) _
                    .Tables(0)
                If dt.Rows.Count = 0 Then
                    MsgBox("Invalid contact code", , pstrMsgBoxTitle)
                    txtAgentCode.Text = Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
                Else
                    ' Only the first matching row is used; its ID goes through the AgentContactID
                    ' setter, which does nothing if it equals the current carrier.
                    Me.AgentContactID = dt.Rows(0)("ContactID")
                End If
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
        End Try
    End Sub
#End Region

#Region "Save Values"

    ''' <summary>
    ''' Commits any pending code entry, then saves either the selected carrier or zeros and blanks
    ''' when no carrier is chosen. The load row's carrier fields and status are written before each
    ''' stop is updated through the load form.
    ''' </summary>
    Public Sub SaveValues()
        Dim intAgentContactID As Integer
        Dim strAgentCode As String
        Dim strAgentName As String
        Dim dr As DataRow
        Dim frm As frmLoad

        Try
            If ActiveControl Is txtAgentCode Then
                Call txtAgentCode_Leave(New Object, New System.EventArgs)
            End If

            If radSingleCarrier.Checked Then
                intAgentContactID = mintAgentContactID
                strAgentCode = txtAgentCode.Text
                strAgentName = txtAgentName.Text
            Else
                intAgentContactID = 0
                strAgentCode = ""
                strAgentName = ""
            End If

            'Cheat by getting reference to underlying form and calling it to do the
            'setting of the carrier on the stops in case it needs to check capacity, etc.
            frm = CType(WizardForm, frmNewLoadWizard).LoadForm

            'Update for the current carrier
            With mobjLoad.LoadDataRow
                .Item("DefaultAgentContactID") = intAgentContactID
                .Item("DefaultAgentContactCode") = strAgentCode
                .Item("DefaultAgentContactName") = strAgentName
                ' The load status follows the saved carrier: Assigned when one is set, Available
                ' when none is.
                If intAgentContactID > 0 Then
                    .Item("LoadStatusID") = LoadStatusID.Assigned
                Else
                    .Item("LoadStatusID") = LoadStatusID.Available
                End If
            End With

            'Update all stops
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                ' Each stop has its own Try, so a failure is reported with its StopSequence and
                ' the remaining stops are still processed.
                Try
                    If Not frm.SetStopAgentContactID(dr("LoadStopScreenID"), intAgentContactID, True) Then
                        Throw New Exception("Set carrier failed for an unknown reason.")
                    End If
                Catch ex As Exception
                    MsgBox("Error setting carrier on stop " & dr("StopSequence") & ":" & vbCrLf & ex.Message)
                End Try
            Next

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

    Private Function CheckMileage() As Boolean
        Dim resp As MsgBoxResult

        Try
            'Checks to see if mileage has been set.  If it has not, asks
            'the user if he wants to calculate it.  Returns True if OK 
            'to proceed to next step.
            If Nz(mobjDRLoadOrder("Mileage"), 0) = 0 Then
                If Nz(mobjLoad.LoadDataRow("SystemOfMeasurement")) = "Metric" Then
                    resp = MsgBox("Distance does not appear to have been calculated. Calculate now?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
                Else
                    resp = MsgBox("Mileage does not appear to have been calculated. Calculate now?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
                End If
                If resp = MsgBoxResult.Cancel Then
                    Return False
                ElseIf resp = MsgBoxResult.Yes Then
                    If Not CType(WizardForm, frmNewLoadWizard).CalculateMileage(Nz(mobjLoad.LoadDataRow("SystemOfMeasurement")), Nz(mobjDRPickup("StopZip")), Nz(mobjDRDropoff("StopZip"))) Then
                        Return False
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes into the cached order row, so SetLoadObject must have run first.
    ''' </summary>
    Public WriteOnly Property Mileage() As Decimal
        Set(ByVal Value As Decimal)
            mobjDRLoadOrder("Mileage") = Value
        End Set
    End Property

End Class
