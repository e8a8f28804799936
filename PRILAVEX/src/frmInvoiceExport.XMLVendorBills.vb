Option Compare Text

Imports BridaLin
Imports QBXMLRP2Lib
Imports System.Xml
Imports BridaLin.ClientObjects


Partial Public Class frmInvoiceExport
    Inherits frmTFBase

#Region "Send Quickbooks XML"
    ''' <summary>
    ''' Makes sure the contact exists as a QuickBooks vendor. It queries by name; if the query
    ''' reports not found (status 500) it builds an add request, and if found (status 0) a modify
    ''' request. It then fills both kinds of request from the same contact fields and sends it. Any
    ''' other status, and any failed add or modify, raises an exception for the caller.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_Vendor(ByVal objStream As System.IO.StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As QBXMLRP2Lib.RequestProcessor2, ByVal objDRContact As DataRow)
        Try
            'Look up the vendor; add it if it isn't found, otherwise modify it.
            Dim objMessage As XmlDocument, objMessageElement As XmlElement, strResponse As String, strStatusCode As String
            Dim strListID As String, strEditSequence As String, strPaymentTermsListID As String
            ' CreateMessage_QuickbooksXML returns a request template whose empty nodes are filled
            ' in here by path, so the paths used below must match the template for the named
            ' request.
            objMessage = CreateMessage_QuickbooksXML("VendorQueryRq")
            ' The vendor's QuickBooks name is ExportContactCode when it has a value, otherwise
            ' ContactCode; the same rule is applied again at the Name node so a vendor added here
            ' is found by the next query.
            If Nz(objDRContact.Item("ExportContactCode")) = "" Then
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRContact.Item("ContactCode"))
            Else
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRContact.Item("ExportContactCode"))
            End If
            ' SendMessage_QuickbooksXML returns the raw response XML; loading it into the same
            ' XmlDocument replaces the request, so all later paths read the response.
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            ' Status 500 is taken as "vendor not found" and switches to an add request;
            ' strStatusCode keeps this value until the terms step, which relies on it to tell add
            ' from modify.
            If strStatusCode = "500" Then
                objMessage = CreateMessage_QuickbooksXML("VendorAddRq")
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorAddRq/VendorAdd"), XmlElement)
            ElseIf strStatusCode = "0" Then
                'Need to get ListID and EditSequence from query and then build the modify message.
                strListID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/ListID").InnerText()
                ' A modify must carry the ListID and current EditSequence of the found record, so
                ' both are read from the query response before objMessage is replaced by the
                ' modify template.
                strEditSequence = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/EditSequence").InnerText()
                strPaymentTermsListID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/TermsRef/ListID").InnerText()
                ' The query response is discarded here; from now on objMessageElement points at
                ' the VendorMod node, so the shared filling code below writes into the modify
                ' request.
                objMessage = CreateMessage_QuickbooksXML("VendorModRq")
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorModRq/VendorMod"), XmlElement)
                objMessageElement.SelectSingleNode("ListID").InnerText = strListID
                objMessageElement.SelectSingleNode("EditSequence").InnerText = strEditSequence
            Else
                ' Any status other than 0 or 500 stops the export of this contact before anything
                ' is sent to change QuickBooks.
                Throw New System.Exception("Unknown status code returned: " + strStatusCode)
            End If
            If Nz(objDRContact.Item("ExportContactCode")) = "" Then
                objMessageElement.SelectSingleNode("Name").InnerText = CStr(objDRContact.Item("ContactCode"))
            Else
                objMessageElement.SelectSingleNode("Name").InnerText = CStr(objDRContact.Item("ExportContactCode"))
            End If
            ' ContactName is used three times: as CompanyName, as Addr1 of a physical address, and
            ' as NameOnCheck.
            objMessageElement.SelectSingleNode("CompanyName").InnerText = CStr(objDRContact.Item("ContactName"))

            ' When BillingAddressIsPhysical is true, or has no value and Nz supplies the True
            ' default, the contact's street address is used; otherwise the separate billing
            ' address columns are used.
            If Nz(objDRContact.Item("BillingAddressIsPhysical"), True) Then
                objMessageElement.SelectSingleNode("VendorAddress/Addr1").InnerText = CStr(objDRContact.Item("ContactName"))
                ' Streets are put on one line by replacing each vbNewLine with a space, and are
                ' cut to their first 40 characters when the stored value is longer than 40. For
                ' example, a 55-character single-line street keeps only its first 40 characters.
                If Nz(objDRContact("ContactStreet")).Length > 40 Then
                    objMessageElement.SelectSingleNode("VendorAddress/Addr2").InnerText = _
                     Replace(Nz(objDRContact("ContactStreet")), vbNewLine, " ").Substring(0, 40)
                Else
                    objMessageElement.SelectSingleNode("VendorAddress/Addr2").InnerText = _
                     Replace(Nz(objDRContact("ContactStreet")), vbNewLine, " ")
                End If
                objMessageElement.SelectSingleNode("VendorAddress/City").InnerText = CStr(objDRContact.Item("ContactCity"))
                objMessageElement.SelectSingleNode("VendorAddress/State").InnerText = CStr(objDRContact.Item("ContactState"))
                objMessageElement.SelectSingleNode("VendorAddress/PostalCode").InnerText = CStr(objDRContact.Item("ContactZip"))
                objMessageElement.SelectSingleNode("VendorAddress/Country").InnerText = CStr(objDRContact.Item("ContactCountry"))
            Else
                ' In the billing branch the street goes into Addr1 rather than Addr2, because the
                ' contact name is not written as the first address line here.
                If Nz(objDRContact("ContactBillingStreet")).Length > 40 Then
                    objMessageElement.SelectSingleNode("VendorAddress/Addr1").InnerText = _
                     Replace(Nz(objDRContact("ContactBillingStreet")), vbNewLine, " ").Substring(0, 40)
                Else
                    objMessageElement.SelectSingleNode("VendorAddress/Addr1").InnerText = _
                     Replace(Nz(objDRContact("ContactBillingStreet")), vbNewLine, " ")
                End If
                objMessageElement.SelectSingleNode("VendorAddress/City").InnerText = CStr(objDRContact.Item("ContactBillingCity"))
                objMessageElement.SelectSingleNode("VendorAddress/State").InnerText = CStr(objDRContact.Item("ContactBillingState"))
                objMessageElement.SelectSingleNode("VendorAddress/PostalCode").InnerText = CStr(objDRContact.Item("ContactBillingZip"))
                objMessageElement.SelectSingleNode("VendorAddress/Country").InnerText = CStr(objDRContact.Item("ContactBillingCountry"))
            End If
            ' Phone, fax and the address parts are converted with CStr without Nz, so these
            ' columns are expected to hold values for every exported contact.
            objMessageElement.SelectSingleNode("Phone").InnerText = CStr(objDRContact.Item("ContactPhone"))
            objMessageElement.SelectSingleNode("Fax").InnerText = CStr(objDRContact.Item("ContactFax"))
            objMessageElement.SelectSingleNode("NameOnCheck").InnerText = CStr(objDRContact.Item("ContactName"))

            ' Payment terms are written only when adding a vendor, so an existing vendor keeps
            ' whatever terms it already has in QuickBooks.
            If strStatusCode = "500" Then
                'Need to add the payment terms for the Vendor.
                objMessageElement.SelectSingleNode("TermsRef/FullName").InnerText = clsDataFunctions.GetPaymentTermsString(CInt(Nz(objDRContact.Item("PaymentTerms"), 0)), Nz(objDRContact.Item("PaymentTermsDescription")), CInt(Nz(objDRContact.Item("NumberOfDays"), 0)))
            End If
            ' The same send path serves both requests; the response is told apart below by which
            ' response element it contains.
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            ' Only a VendorAddRs or VendorModRs element is accepted; a response holding neither
            ' raises an exception, because there would be no status to check.
            If Not objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorAddRs") Is Nothing Then
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorAddRs"), XmlElement)
            ElseIf Not objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorModRs") Is Nothing Then
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorModRs"), XmlElement)
            Else
                Throw New System.Exception("Unknown message element returned.")
            End If
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            ' A non-zero status from the add or modify is raised with QuickBooks' own
            ' statusMessage, so the caller sees the reason.
            If strStatusCode <> "0" Then
                Throw New System.Exception(strStatusCode + " - " + objMessageElement.GetAttribute("statusMessage"))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Exports an invoice as a QuickBooks bill. It first resolves the vendor, then the AP account,
    ''' and then looks for an existing bill with the invoice number as RefNumber. A bill is added
    ''' only when no bill with that RefNumber belongs to this vendor. Each detail row becomes one
    ''' expense line, and the debit account of each row is resolved by its own query. When a
    ''' matching bill exists, nothing is sent beyond the queries.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_Bill(ByVal objStream As System.IO.StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As QBXMLRP2Lib.RequestProcessor2, ByVal objDRInvoice As DataRow, ByVal objDRAgentContact As DataRow, ByVal strAPAccountName As String, ByVal objDRInvoiceExportDetails() As DataRow)
        Try
            Dim objMessage As XmlDocument, objMessageElement As XmlElement, strResponse As String, strStatusCode As String
            Dim objTempMessage As XmlDocument, objTempSecondLineElement As XmlElement, objLineElements As XmlElement, objResponseElement As XmlElement
            Dim strVendorQBID As String, strAPAccountQBID As String
            ' The vendor is looked up with the same ExportContactCode/ContactCode rule used when
            ' vendors are exported. Here a missing vendor is an error and not an add, so vendors
            ' must be exported before their bills.
            objMessage = CreateMessage_QuickbooksXML("VendorQueryRq")
            If Nz(objDRAgentContact.Item("ExportContactCode")) = "" Then
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRAgentContact.Item("ContactCode"))
            Else
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRAgentContact.Item("ExportContactCode"))
            End If
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            If Not strStatusCode = "0" Then
                Throw New System.Exception("Vendor unable to be located in QB for invoice.")
            End If
            ' Both the vendor's ListID and its Name from QuickBooks are kept, because the bill's
            ' VendorRef is filled with both values later.
            strVendorQBID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/ListID").InnerText
            Dim strVendorQBFullName As String
            strVendorQBFullName = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/Name").InnerText
            'Now, get the AP account for the bill.
            objMessage = CreateMessage_QuickbooksXML("AccountQueryRq")
            ' strAPAccountName is matched against the account's FullName; its ListID and FullName
            ' feed the bill's APAccountRef.
            objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = strAPAccountName
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            If Not strStatusCode = "0" Then
                Throw New System.Exception("AP account unable to be located in QB for invoice.")
            End If
            strAPAccountQBID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            Dim strAPAccountFullName As String
            strAPAccountFullName = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText
            'Must first verify that the bill doesn't already exist.  Since we don't know the TxnID of the bill, use RefNumber.
            objMessage = CreateMessage_QuickbooksXML("BillQueryRq")
            ' Bills are found by RefNumber equal to InvoiceNumber. One RefNumber can match bills
            ' of several vendors, so the vendor is checked per returned bill below.
            objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/BillQueryRq/RefNumber").InnerText = CStr(objDRInvoice.Item("InvoiceNumber"))
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/BillQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            Dim objTempBillElement As XmlElement, bolBillAlreadyExists As Boolean
            ' With status 0, every BillRet is scanned and the flag becomes true if any of them has
            ' this vendor's ListID. If none does, the status is rewritten to 500 so the add branch
            ' below handles it the same way as "not found".
            If strStatusCode = "0" Then
                bolBillAlreadyExists = False
                'Now, loop thru all Bills to find a bill with the correct VendorID.
                Dim objBillElements As XmlNodeList
                objBillElements = objMessageElement.SelectNodes("BillRet")
                For Each objTempBillElement In objBillElements
                    'If the vendor matches, the bill already exists.
                    If strVendorQBID = objTempBillElement.SelectSingleNode("VendorRef/ListID").InnerText() Then
                        bolBillAlreadyExists = True
                    End If
                Next
                If Not bolBillAlreadyExists Then
                    'need to do Bill Add.
                    strStatusCode = "500"
                End If
            End If
            ' Reached with 500 either straight from the query or from the vendor check above; a
            ' status of 0 here means a matching bill exists and the export is skipped silently.
            If strStatusCode = "500" Then
                'This is new, so create the amount details.
                objMessage = CreateMessage_QuickbooksXML("BillAddRq")
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/BillAddRq/BillAdd"), XmlElement)
                objMessageElement.SelectSingleNode("VendorRef/ListID").InnerText = strVendorQBID
                objMessageElement.SelectSingleNode("VendorRef/FullName").InnerText = strVendorQBFullName
                objMessageElement.SelectSingleNode("APAccountRef/ListID").InnerText = strAPAccountQBID
                objMessageElement.SelectSingleNode("APAccountRef/FullName").InnerText = strAPAccountFullName
                ' InvoiceDate is converted through its string form with CDate and formatted with
                ' the shared FormatDate helper.
                objMessageElement.SelectSingleNode("TxnDate").InnerText = FormatDate(CDate(objDRInvoice.Item("InvoiceDate").ToString), "yyyy-mm-dd")
                ' DueDate is written only when the terms give a positive number of days; it is
                ' InvoiceDate plus those days, for example 30 days from an invoice dated on the
                ' 1st of a 31-day month gives the 31st. With 0 days the template's DueDate node is
                ' left as it is.
                Dim intDaysForPaymentTerms As Integer = clsDataFunctions.GetPaymentTermsDays(CInt(Nz(objDRInvoice.Item("PaymentTerms"), 0)), CInt(Nz(objDRInvoice.Item("NumberOfDays"), 0)))
                If intDaysForPaymentTerms > 0 Then
                    objMessageElement.SelectSingleNode("DueDate").InnerText = FormatDate(Date.Parse(CStr(objDRInvoice("InvoiceDate"))).AddDays(intDaysForPaymentTerms), "yyyy-mm-dd")
                End If
                objMessageElement.SelectSingleNode("RefNumber").InnerText = CStr(objDRInvoice.Item("InvoiceNumber"))
                objMessageElement.SelectSingleNode("Memo").InnerText = ""
                ' The template holds one ExpenseLineAdd element, which serves as the pattern for
                ' every detail line.
                objLineElements = CType(objMessageElement.SelectSingleNode("ExpenseLineAdd"), XmlElement)
                Dim intLineCounter As Integer = 1
                For Each objDRInvoiceDetails As DataRow In objDRInvoiceExportDetails
                    ' Every row except the last gets a blank copy of the template, appended at the
                    ' end of BillAdd. The last row fills the template itself, which is why the
                    ' template stays blank until then. With 3 rows, the document holds the
                    ' template (row 3) first, then the clones for rows 1 and 2. With no rows the
                    ' template is sent unfilled.
                    If intLineCounter = objDRInvoiceExportDetails.Length Then
                        objTempSecondLineElement = objLineElements
                    Else
                        objTempSecondLineElement = CType(objLineElements.Clone, XmlElement)
                        objMessageElement.AppendChild(objTempSecondLineElement)
                    End If
                    'Need to get the account id from QB.
                    objTempMessage = CreateMessage_QuickbooksXML("AccountQueryRq")
                    ' Each detail row's DebitAccount is resolved separately, so one unknown
                    ' account aborts the whole bill before the add is sent.
                    objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = CStr(objDRInvoiceDetails.Item("DebitAccount"))
                    strResponse = SendMessage_QuickbooksXML(objStream, objTempMessage, strQBTicket, objQBXMLRP)
                    objTempMessage.LoadXml(strResponse)
                    objResponseElement = CType(objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs"), XmlElement)
                    strStatusCode = objResponseElement.GetAttribute("statusCode")
                    If Not strStatusCode = "0" Then
                        Throw New System.Exception("Debit account unable to be located in QB for invoice.")
                    End If
                    ' The AP account variables are reused to hold this line's debit account. This
                    ' is harmless because the bill's APAccountRef was already written above.
                    strAPAccountQBID = objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
                    strAPAccountFullName = objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText
                    objTempSecondLineElement.SelectSingleNode("AccountRef/ListID").InnerText = strAPAccountQBID
                    objTempSecondLineElement.SelectSingleNode("AccountRef/FullName").InnerText = strAPAccountFullName
                    objTempSecondLineElement.SelectSingleNode("Memo").InnerText = CStr(objDRInvoiceDetails.Item("MemoText"))
                    ' Amounts are written with 2 decimals and no digit grouping (TriState.False),
                    ' so 1234.5 becomes "1234.50" rather than "1,234.50".
                    objTempSecondLineElement.SelectSingleNode("Amount").InnerText = FormatNumber(objDRInvoiceDetails.Item("Amount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                    intLineCounter = intLineCounter + 1
                Next
                ' strStatusCode was last set by a line's account query, so it is read again here
                ' from the BillAddRs response before the check.
                strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
                objMessage.LoadXml(strResponse)
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/BillAddRs"), XmlElement)
                strStatusCode = objMessageElement.GetAttribute("statusCode")
                If strStatusCode <> "0" Then
                    Throw New System.Exception(strStatusCode + " - " + objMessageElement.GetAttribute("statusMessage"))
                End If
            ElseIf Not strStatusCode = "0" Then
                ' Any query status other than 0 or 500 raises an error; 0 with a matching bill
                ' falls through without action.
                Throw New System.Exception("Unknown status code returned: " + strStatusCode)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Exports a check, credit or debit as a QuickBooks bill payment by check. It resolves the
    ''' vendor and the debit and credit accounts, then checks whether a payment with the same
    ''' ReferenceNumber already exists. Only when that query reports not found does it build the
    ''' payment. Each detail row becomes one AppliedToTxnAdd line, which points at an existing bill
    ''' found through the row's MemoText.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_BillPayment(ByVal objStream As System.IO.StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As QBXMLRP2Lib.RequestProcessor2, ByVal objDRCheckCreditDebit As DataRow, ByVal objDRAgentContact As DataRow, ByVal objDRInvoiceExportDetails() As DataRow)
        Try
            Dim objMessage As XmlDocument, objMessageElement As XmlElement, strResponse As String, strStatusCode As String
            Dim objTempMessage As XmlDocument, objTempSecondLineElement As XmlElement, objLineElements As XmlElement, objResponseElement As XmlElement
            Dim strVendorQBID As String, strDebitAccountQBID As String, strCreditAccountQBID As String
            'First, get the vendor id from the vendor list.
            objMessage = CreateMessage_QuickbooksXML("VendorQueryRq")
            If Nz(objDRAgentContact.Item("ExportContactCode")) = "" Then
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRAgentContact.Item("ContactCode"))
            Else
                objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/VendorQueryRq/FullName").InnerText = CStr(objDRAgentContact.Item("ExportContactCode"))
            End If
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            If Not strStatusCode = "0" Then
                Throw New System.Exception("Vendor unable to be located in QB for invoice.")
            End If
            strVendorQBID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/ListID").InnerText
            Dim strVendorQBFullName As String
            strVendorQBFullName = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/VendorQueryRs/VendorRet/Name").InnerText

            'Then, get the debit account id from the account list.
            objMessage = CreateMessage_QuickbooksXML("AccountQueryRq")
            ' The DebitAccount is resolved and used as the payment's BankAccountRef below.
            objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = CStr(objDRCheckCreditDebit.Item("DebitAccount"))
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            If Not strStatusCode = "0" Then
                Throw New System.Exception("Debit account unable to be located in QB for invoice.")
            End If
            strDebitAccountQBID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            Dim strDebitAccountFullName As String
            strDebitAccountFullName = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText

            'Then, get the credit account id from the account list.
            objMessage = CreateMessage_QuickbooksXML("AccountQueryRq")
            ' The CreditAccount is resolved and used as the payment's APAccountRef below.
            objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = CStr(objDRCheckCreditDebit.Item("CreditAccount"))
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            If Not strStatusCode = "0" Then
                Throw New System.Exception("Credit account unable to be located in QB for invoice.")
            End If
            strCreditAccountQBID = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            Dim strCreditAccountFullName As String = objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText

            'Must first verify that the Payment doesn't already exist.  Since we don't know the TxnID of the Payment, use RefNumber.
            objMessage = CreateMessage_QuickbooksXML("BillPaymentCheckQueryRq")
            ' Only RefNumber is used to detect an earlier export. Unlike the bill export, any
            ' existing payment with this RefNumber counts as already exported, whatever its payee.
            objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/BillPaymentCheckQueryRq/RefNumber").InnerText = CStr(objDRCheckCreditDebit.Item("ReferenceNumber"))
            strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
            objMessage.LoadXml(strResponse)
            objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/BillPaymentCheckQueryRs"), XmlElement)
            strStatusCode = objMessageElement.GetAttribute("statusCode")
            ' Only status 500 builds a new payment; status 0 skips it, and any other status
            ' reaches the error at the end.
            If strStatusCode = "500" Then
                'This is new, so create the amount details.
                objMessage = CreateMessage_QuickbooksXML("BillPaymentCheckAddRq")
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/BillPaymentCheckAddRq/BillPaymentCheckAdd"), XmlElement)
                objMessageElement.SelectSingleNode("PayeeEntityRef/ListID").InnerText = strVendorQBID
                objMessageElement.SelectSingleNode("PayeeEntityRef/FullName").InnerText = strVendorQBFullName
                objMessageElement.SelectSingleNode("APAccountRef/ListID").InnerText = strCreditAccountQBID
                objMessageElement.SelectSingleNode("APAccountRef/FullName").InnerText = strCreditAccountFullName
                objMessageElement.SelectSingleNode("TxnDate").InnerText = FormatDate(CDate(objDRCheckCreditDebit.Item("PaymentDate").ToString), "yyyy-mm-dd")
                objMessageElement.SelectSingleNode("BankAccountRef/ListID").InnerText = strDebitAccountQBID
                objMessageElement.SelectSingleNode("BankAccountRef/FullName").InnerText = strDebitAccountFullName
                objMessageElement.SelectSingleNode("RefNumber").InnerText = CStr(objDRCheckCreditDebit.Item("ReferenceNumber"))
                Dim objTempBillElement As XmlElement
                ' The AppliedToTxnAdd template line is cloned for every row but the last, exactly
                ' as the expense lines are in the bill export, so document order is the template
                ' (last row) followed by the clones for the earlier rows.
                objLineElements = CType(objMessageElement.SelectSingleNode("AppliedToTxnAdd"), XmlElement)
                Dim intLineCounter As Integer = 1
                For Each objDRInvoiceDetails As DataRow In objDRInvoiceExportDetails
                    If intLineCounter = objDRInvoiceExportDetails.Length Then
                        objTempSecondLineElement = objLineElements
                    Else
                        objTempSecondLineElement = CType(objLineElements.Clone, XmlElement)
                        objMessageElement.AppendChild(objTempSecondLineElement)
                    End If
                    'Now, go get the TxnID for the bill so that we can use it here.
                    objTempMessage = CreateMessage_QuickbooksXML("BillQueryRq")
                    ' MemoText of each detail row is taken as the RefNumber of the bill being
                    ' paid, so that bill must already have been exported with that invoice number.
                    objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRq/BillQueryRq/RefNumber").InnerText = CStr(objDRInvoiceDetails.Item("MemoText"))
                    strResponse = SendMessage_QuickbooksXML(objStream, objTempMessage, strQBTicket, objQBXMLRP)
                    objTempMessage.LoadXml(strResponse)
                    objResponseElement = CType(objTempMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/BillQueryRs"), XmlElement)
                    strStatusCode = objResponseElement.GetAttribute("statusCode")
                    Dim bolTempVendorEqualsVendor As Boolean
                    If strStatusCode = "0" Then
                        'Now, loop thru all Bills to find a bill with the correct VendorID.
                        Dim objBillElements As XmlNodeList
                        bolTempVendorEqualsVendor = False
                        objBillElements = objResponseElement.SelectNodes("BillRet")
                        ' If several bills with this RefNumber belong to the vendor, the TxnID of
                        ' the last one in the response is the one applied.
                        For Each objTempBillElement In objBillElements
                            'If vendor is correct, then record ID of the bill for later use.
                            If strVendorQBID = objTempBillElement.SelectSingleNode("VendorRef/ListID").InnerText() Then
                                ' strVendorQBFullName is reused to carry the bill's TxnID;
                                ' PayeeEntityRef was filled earlier, so the vendor name is no
                                ' longer read after this point.
                                strVendorQBFullName = objTempBillElement.SelectSingleNode("TxnID").InnerText
                                bolTempVendorEqualsVendor = True
                            End If
                        Next
                        If Not bolTempVendorEqualsVendor Then
                            strStatusCode = "500"
                        End If
                    End If
                    ' This check also covers a query status of 500 or any other non-zero code, so
                    ' every line must match a bill of this vendor or the whole payment is
                    ' abandoned.
                    If Not strStatusCode = "0" Then
                        Throw New System.Exception("Invoice being paid was unable to be located in QB.")
                    End If
                    objTempSecondLineElement.SelectSingleNode("TxnID").InnerText = strVendorQBFullName
                    ' The applied amount uses the same two-decimal, ungrouped format as the bill
                    ' amounts, for example 250 becomes "250.00".
                    objTempSecondLineElement.SelectSingleNode("PaymentAmount").InnerText = FormatNumber(objDRInvoiceDetails.Item("Amount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                    intLineCounter = intLineCounter + 1
                Next
                ' The add is sent only after every line has resolved its bill, and its status is
                ' read from BillPaymentCheckAddRs because strStatusCode still holds the last bill
                ' query's result.
                strResponse = SendMessage_QuickbooksXML(objStream, objMessage, strQBTicket, objQBXMLRP)
                objMessage.LoadXml(strResponse)
                objMessageElement = CType(objMessage.SelectSingleNode("QBXML/QBXMLMsgsRs/BillPaymentCheckAddRs"), XmlElement)
                strStatusCode = objMessageElement.GetAttribute("statusCode")
                If strStatusCode <> "0" Then
                    Throw New System.Exception(strStatusCode + " - " + objMessageElement.GetAttribute("statusMessage"))
                End If
            ElseIf Not strStatusCode = "0" Then
                ' Reached only when the payment query returned neither 0 nor 500.
                Throw New System.Exception("Unknown status code returned: " + strStatusCode)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
