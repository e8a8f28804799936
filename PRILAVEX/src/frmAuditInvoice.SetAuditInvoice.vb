' Prepares this audit form's load dataset for one freight bill audit. It first refuses to continue
' if the requested freight bill or load is already open in another form. It then builds or finds
' the load, invoice and audit rows, or copies an existing invoice into an adjustment with a unique
' "-A<n>" PRO number. It links unclaimed audit charges to the audit and passes both rows to
' SetAuditInvoiceDataRows. State is shared through mobjLoad, mobjDRInvoice, mobjDRAudit,
' mbIsNewLoad, AddNew and Modified. Option Compare Text makes every string comparison here
' case-insensitive, including form names, invoice types and PRO numbers.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmAuditInvoice
    Inherits frmTFBase


    ''' <summary>
    ''' Zero IDs mean "create new". The IDs are normalised first, so a missing load also discards
    ''' the invoice, and a missing invoice also discards the audit. Every failure is raised as an
    ''' exception to the caller.
    ''' </summary>
    Public Sub SetAuditInvoice(ByVal intAuditID As Int32, ByVal intLoadInvoiceID As Int32, ByVal intLoadID As Int32, ByVal bCreateAdjustmentInvoice As Boolean)
        Dim ObjDR As DataRow
        Dim objDRInvoice As DataRow = Nothing
        Dim objDROriginalInvoice As DataRow
        Dim objRowAudit As DataRow = Nothing
        Dim objDCol As DataColumn
        Dim objDRInvoiceOrder As DataRow
        Dim strNewPRONumber, strInvoiceType As String
        Dim iAdjustmentCount As Int32
        Dim bOKToContinue As Boolean
        Dim strNewPro As String
        Dim objForm As Form
        Dim iLoadInvoiceID As Int32
        Dim iAuditID, iLoadID As Int32
        Dim bAlreadyOpen As Boolean

        Dim arrInvoice() As DataRow

        Try

            bAlreadyOpen = False

            ' The IDs currently shown on this form are captured so that reopening the same invoice
            ' or load is not mistaken for a duplicate. With no current rows, the captured IDs stay
            ' 0.
            If mobjDRInvoice IsNot Nothing Then
                iLoadID = mobjDRInvoice.Item("LoadID")
                iLoadInvoiceID = mobjDRInvoice.Item("LoadInvoiceID")
            End If
            If mobjDRAudit IsNot Nothing Then iAuditID = mobjDRAudit.Item("AuditID")

            ' Only a different, non-zero invoice triggers the scan of open forms. On a match the
            ' form disposes itself before throwing, and bAlreadyOpen then stops the Finally block
            ' from calling UpdateUI on the disposed form.
            If intLoadInvoiceID <> 0 And intLoadInvoiceID <> iLoadInvoiceID Then
                For Each objForm In basFormUtilities.Forms
                    If objForm.Name = "frmLoadInvoice" Then
                        Dim objfrmInvoice As frmLoadInvoice = CType(objForm, frmLoadInvoice)
                        If objfrmInvoice.LoadInvoiceID = intLoadInvoiceID Then
                            bAlreadyOpen = True
                            Me.Dispose()
                            Throw New Exception("This freight bill is already open.")
                        End If
                    ElseIf objForm.Name = "frmAuditInvoice" Then
                        Dim objfrmAuditInvoice As frmAuditInvoice = CType(objForm, frmAuditInvoice)
                        If objfrmAuditInvoice.LoadInvoiceID = intLoadInvoiceID Then
                            bAlreadyOpen = True
                            Me.Dispose()
                            Throw New Exception("This audit is already open.")
                        End If
                    End If
                Next
            End If

            ' A matching open load screen only raises an error. This form is not disposed and
            ' bAlreadyOpen stays False, so UpdateUI still runs in Finally.
            If intLoadID <> 0 And intLoadID <> iLoadID Then
                For Each objForm In basFormUtilities.Forms
                    If objForm.Name = "frmLoad" Then
                        Dim objfrmLoad As frmLoad = CType(objForm, frmLoad)
                        If objfrmLoad.LoadID = intLoadID Then
                            Throw New Exception("This freight bill is associated with a load you already have open. Please access the freight bill from that load screen or close that load screen.")
                        End If
                    End If
                Next
            End If

            ' An adjustment always gets a new audit, so intAuditID is forced to 0. In the normal
            ' path, for example (audit 5, invoice 0, load 12) becomes audit 0, because an audit
            ' cannot be reused without its invoice.
            If bCreateAdjustmentInvoice Then
                'Creating an adjustment freight bill
                If (intLoadID = 0) Or (intLoadInvoiceID = 0) Then
                    Throw New Exception("A load and freight bill must be specified to create an adjustment freight bill.")
                End If
                intAuditID = 0
            Else
                'Not creating an adjustment freight bill
                If intLoadID = 0 Then intLoadInvoiceID = 0
                If intLoadInvoiceID = 0 Then intAuditID = 0
            End If

            ' Fields are cleared before any rows are loaded, so values from a previous invoice do
            ' not survive into this one.
            ClearFields(Me)

            ' Both flags come from the normalised IDs, so creating an adjustment always sets
            ' AddNew to True.
            mbIsNewLoad = (intLoadID = 0)
            AddNew = (intAuditID = 0)

            ' A fresh load object replaces any previous one on each call. The lookups below search
            ' its LoadDataSet, so they expect that dataset to hold the rows of the given LoadID.
            mobjLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, True, True)
            mobjLoad.LoadID = intLoadID
            ' A new load is stamped as an audit load owned by the current user's company and
            ' subscriber.
            If mbIsNewLoad Then
                mobjLoad.LoadDataRow("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Audit
                mobjLoad.LoadDataRow("CompanyID") = pobjUser.CompanyID
                mobjLoad.LoadDataRow("SubscriberID") = pobjUser.SubscriberID
                mobjLoad.LoadDataRow("IsSubscriberLoad") = False
                mobjLoad.LoadDataRow("IsAuditLoad") = True
            End If

            ' A new invoice row gets the default values of a cost bill and the LoadID of the load
            ' row it belongs to.
            If intLoadInvoiceID = 0 Then
                objDRInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").NewRow()
                With objDRInvoice
                    .Item("LoadInvoiceID") = 0
                    .Item("CompanyID") = pobjUser.CompanyID
                    .Item("SubscriberID") = pobjUser.SubscriberID
                    .Item("LoadID") = mobjLoad.LoadDataRow.Item("LoadID")

                    .Item("InvoiceStatus") = "Open"
                    .Item("PRODateInt") = ConvertDateToInteger(DateAndTime.Today)
                    .Item("BillToContactID") = 0
                    .Item("AgentContactID") = 0
                    .Item("LoadInvoiceType") = "Cost"
                    .Item("MethodOfPayment") = "PPD"
                    .Item("DirectOrIndirect") = "Direct"
                    .Item("PaymentStatusID") = BridaLin.clsTFEnums.PaymentStatus.None
                    mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objDRInvoice)
                End With
            Else
                ' After Exit For, the loop variable objDRInvoice is left on the matching row. If
                ' no row matches, the code throws instead of continuing with the last row.
                bOKToContinue = False
                For Each objDRInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If objDRInvoice.Item("LoadInvoiceID") = intLoadInvoiceID Then
                        bOKToContinue = True
                        Exit For
                    End If
                Next
                If bOKToContinue = False Then Throw New Exception("Could not find freight bill in underlying data table.")
            End If
            If bCreateAdjustmentInvoice Then
                'Creating an adjustment freight bill
                With objDRInvoice
                    ' Adjustments may only be made against an original invoice, so a row that
                    ' already points to another invoice is rejected. Nz treats a null link as 0.
                    If basMain.Nz(.Item("AdjustmentToLoadInvoiceID"), 0) <> 0 Then
                        Throw New Exception("The specified freight bill is an adjustment to another freight bill." & vbCrLf & "You must create an adjustment for the original freight bill.")
                    End If
                End With
                objDROriginalInvoice = objDRInvoice
                objDRInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").NewRow()
                ' Every column is copied except LoadInvoiceScreenID. The new row keeps the value
                ' NewRow gave it, which the child rows below use as their link.
                For Each objDCol In mobjLoad.LoadDataSet.Tables("LoadInvoices").Columns
                    If objDCol.ColumnName <> "LoadInvoiceScreenID" Then objDRInvoice.Item(objDCol.ColumnName) = objDROriginalInvoice.Item(objDCol.ColumnName)
                Next
                With objDRInvoice
                    ' The copy becomes a new open invoice dated today with a zero amount, pointing
                    ' back to the original through AdjustmentToLoadInvoiceID.
                    .Item("LoadInvoiceID") = 0
                    .Item("CompanyID") = pobjUser.CompanyID
                    .Item("SubscriberID") = pobjUser.SubscriberID
                    .Item("AdjustmentToLoadInvoiceID") = intLoadInvoiceID
                    .Item("InvoiceStatus") = "Open"
                    .Item("PRODateInt") = ConvertDateToInteger(DateAndTime.Today)
                    .Item("LoadInvoiceAmount") = 0
                End With

                intLoadInvoiceID = 0
                strNewPRONumber = basMain.Nz(objDRInvoice.Item("PRONumber"))
                strInvoiceType = basMain.Nz(objDRInvoice.Item("LoadInvoiceType"))
                iAdjustmentCount = 0
                ' Suffixes are tried from A1 upward until no row of the same invoice type already
                ' uses one. For example, with PRO "12345" and an existing Cost row "12345-A1", the
                ' loop tries A2, finds no match and keeps "12345-A2". The new row is not yet in
                ' the table, so it cannot collide with itself.
                Do
                    iAdjustmentCount = iAdjustmentCount + 1
                    bOKToContinue = False
                    strNewPro = strNewPRONumber & "-A" & iAdjustmentCount
                    For Each ObjDR In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                        If ObjDR.Item("LoadInvoiceType") = strInvoiceType Then
                            If basMain.Nz(ObjDR.Item("PRONumber")) = strNewPro Then
                                bOKToContinue = True
                                Exit For
                            End If
                        End If
                    Next
                Loop While bOKToContinue = True
                strNewPRONumber = strNewPro
                objDRInvoice.Item("PRONumber") = strNewPRONumber
                mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objDRInvoice)


                ' Add LoadInvoiceOrders/LoadInvoiceStops rows
                If objDRInvoice.Item("LoadInvoiceType") = "Charge" Then
                    arrInvoice = objDROriginalInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                    For Each objDRInvoiceOrder In arrInvoice
                        ObjDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow()
                        ObjDR.Item("LoadInvoiceScreenID") = objDRInvoice.Item("LoadInvoiceScreenID")
                        ObjDR.Item("LoadInvoiceID") = objDRInvoice.Item("LoadInvoiceID")
                        ObjDR.Item("LoadOrderScreenID") = objDRInvoiceOrder.Item("LoadOrderScreenID")
                        ObjDR.Item("LoadOrderID") = objDRInvoiceOrder.Item("LoadOrderID")
                        ObjDR.Item("OrderSequence") = objDRInvoiceOrder.Item("OrderSequence")
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(ObjDR)
                    Next

                    ' Add sales rep rows
                    arrInvoice = objDROriginalInvoice.GetChildRows("LoadInvoicesToLoadInvoiceSalesReps")
                    For Each objDRInvoiceOrder In arrInvoice
                        ObjDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceSalesReps").NewRow()
                        ' A sales rep ID of 0 makes each copied rep a new row rather than a second
                        ' reference to the original's row.
                        ObjDR.Item("LoadInvoiceSalesRepID") = 0
                        ObjDR.Item("LoadInvoiceScreenID") = objDRInvoice.Item("LoadInvoiceScreenID")
                        ObjDR.Item("LoadInvoiceID") = objDRInvoice.Item("LoadInvoiceID")
                        ObjDR.Item("SalesRepID") = objDRInvoiceOrder.Item("SalesRepID")
                        ObjDR.Item("FirstName") = objDRInvoiceOrder.Item("FirstName")
                        ObjDR.Item("MiddleName") = objDRInvoiceOrder.Item("MiddleName")
                        ObjDR.Item("LastName") = objDRInvoiceOrder.Item("LastName")
                        ObjDR.Item("SalesRepName") = objDRInvoiceOrder.Item("SalesRepName")
                        ObjDR.Item("CommissionPercentage") = objDRInvoiceOrder.Item("CommissionPercentage")
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceSalesReps").Rows.Add(ObjDR)
                    Next
                Else
                    arrInvoice = objDROriginalInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                    For Each objDRInvoiceOrder In arrInvoice
                        ObjDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow()
                        ObjDR.Item("LoadInvoiceScreenID") = objDRInvoice.Item("LoadInvoiceScreenID")
                        ObjDR.Item("LoadInvoiceID") = objDRInvoice.Item("LoadInvoiceID")
                        ObjDR.Item("LoadStopScreenID") = objDRInvoiceOrder.Item("LoadStopScreenID")
                        ObjDR.Item("LoadOrderID") = objDRInvoiceOrder.Item("LoadOrderID")
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(ObjDR)
                    Next
                End If
            End If

            'Add a new audit if no audit was specified
            If intAuditID = 0 Then
                ' The new audit is tied to the invoice by both LoadInvoiceID and
                ' LoadInvoiceScreenID, so the link also holds for a new invoice whose ID is still
                ' 0.
                objRowAudit = mobjLoad.LoadDataSet.Tables("Audits").NewRow()
                objRowAudit.Item("AuditID") = 0
                objRowAudit.Item("CompanyID") = pobjUser.CompanyID
                objRowAudit.Item("SubscriberID") = pobjUser.SubscriberID
                objRowAudit.Item("LoadInvoiceID") = objDRInvoice.Item("LoadInvoiceID")
                objRowAudit.Item("LoadInvoiceScreenID") = objDRInvoice.Item("LoadInvoiceScreenID")
                objRowAudit.Item("AuditSource") = "Manual"
                mobjLoad.LoadDataSet.Tables("Audits").Rows.Add(objRowAudit)
            Else
                ' As with the invoice search, objRowAudit is left on the matching row, and a
                ' missing audit raises an error.
                bOKToContinue = False
                For Each objRowAudit In mobjLoad.LoadDataSet.Tables("Audits").Rows
                    If objRowAudit.Item("AuditID") = intAuditID Then
                        bOKToContinue = True
                        Exit For
                    End If
                Next
                If bOKToContinue = False Then Throw New Exception("Could not find audit in underlying data table.")
            End If

            ' Charges that have no AuditID and belong to this invoice's screen ID are assigned to
            ' the audit. For a new audit the copied AuditID is 0, so AuditScreenID is what
            ' actually ties them together, and the same charges will match again on a later call.
            For Each ObjDR In mobjLoad.LoadDataSet.Tables("AuditCharges").Rows
                If basMain.Nz(ObjDR.Item("AuditID"), 0) = 0 Then
                    If basMain.Nz(ObjDR.Item("LoadInvoiceScreenID"), 0) = basMain.Nz(objDRInvoice.Item("LoadInvoiceScreenID"), 0) Then
                        ObjDR.Item("AuditID") = objRowAudit.Item("AuditID")
                        ObjDR.Item("AuditScreenID") = objRowAudit.Item("AuditScreenID")
                    End If
                End If
            Next

            ' These defaults only fill blanks. They matter mainly when a new audit is attached to
            ' an existing invoice whose payment fields are empty.
            If AddNew Then
                If basMain.Nz(objDRInvoice.Item("MethodOfPayment")) = "" Then objDRInvoice.Item("MethodOfPayment") = "PPD"
                If basMain.Nz(objDRInvoice.Item("DirectOrIndirect")) = "" Then objDRInvoice.Item("DirectOrIndirect") = "Direct"
            End If

            SetAuditInvoiceDataRows(objRowAudit, objDRInvoice, False)

            ' An existing load gains the audit flag when one of its invoices is audited here.
            ' Modified mirrors AddNew, so only a newly created audit starts out as unsaved.
            If Not basMain.Nz(mobjLoad.LoadDataRow.Item("IsAuditLoad"), False) Then mobjLoad.LoadDataRow.Item("IsAuditLoad") = True
            Modified = AddNew

        Catch ex As Exception
            Throw ex
        Finally
            ' This runs on success and on failure alike. UpdateUI is skipped only in the duplicate
            ' case, where this form has already been disposed.
            objDRInvoice = Nothing
            objRowAudit = Nothing
            objForm = Nothing
            If Not bAlreadyOpen Then UpdateUI()
        End Try
    End Sub

End Class
