' Pushes customers, invoices and check receipts from data rows into QB through the qbXML request
' processor, one request and response at a time. Each method gets a request template from
' CreateMessage_QuickbooksXML and fills it. It sends the request with SendMessage_QuickbooksXML
' using the caller's stream, ticket and processor, then reloads the same XmlDocument with the
' reply and reads statusCode, where 0 means found or succeeded and 500 means not found. Each
' record is queried before it is written, so an invoice or payment already in QB is left alone
' while an existing customer is modified. The invoice and receipt methods only look up the bill-to
' customer, so it must already be in QB, for example through the customer method. Option Compare
' Text makes every = and <> string test here case-insensitive, including the customer-name match
' used for receipts.
Option Compare Text

Imports QBXMLRP2Lib
Imports System.IO
Imports System.Xml
Imports BridaLin.ClientObjects

Partial Public Class frmInvoiceExport
    Inherits frmTFBase

    ''' <summary>
    ''' Adds the contact to QB as a customer or, when the query finds one under its export name,
    ''' modifies that customer. It throws on any query status other than 0 or 500 and on any nonzero
    ''' status from the add or mod.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_Customer(ByVal objStream As StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As RequestProcessor2, ByVal objDRContact As DataRow)

        Try

            Dim objXMLDoc As XmlDocument
            Dim objXMLElement As XmlElement
            Dim strMessage As String
            Dim strCustomerListID As String
            Dim strCustomerEditSequence As String
            Dim strCustomerTermListID As String
            Dim strStatusCode As String


            'For customer additions or mods, always call a query first
            objXMLDoc = CreateMessage_QuickbooksXML("CustomerQueryRq")
            ' The QB name is ExportContactCode when it is set and ContactCode otherwise; the Name
            ' element below repeats this choice, so the query and the written record use one key.
            If Nz(objDRContact.Item("ExportContactCode")) = "" Then
                objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRContact.Item("ContactCode")
            Else
                objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRContact.Item("ExportContactCode")
            End If


            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc, strQBTicket, objQBXMLRP)
            ' LoadXml replaces the request in this same document with the reply text, so from here
            ' on objXMLDoc holds the CustomerQueryRs response.
            objXMLDoc.LoadXml(strMessage)
            objXMLElement = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")

            'If not found in QB create and add
            If strStatusCode = "500" Then
                objXMLDoc = CreateMessage_QuickbooksXML("CustomerAddRq")
                objXMLElement = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerAddRq/CustomerAdd")
            'If found in QB then mod
            ElseIf strStatusCode = "0" Then
                ' ListID and EditSequence must be read before objXMLDoc is replaced by the mod
                ' template a few lines down, because the mod request needs both to identify the
                ' record and its current revision.
                strCustomerListID = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/ListID").InnerText
                strCustomerEditSequence = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/EditSequence").InnerText
                If Not (objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/TermsRef/ListID") Is Nothing) Then
                    strCustomerTermListID = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/TermsRef/ListID").InnerText
                End If
                objXMLDoc = CreateMessage_QuickbooksXML("CustomerModRq")
                objXMLElement = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerModRq/CustomerMod")
                objXMLElement.SelectSingleNode("ListID").InnerText = strCustomerListID
                objXMLElement.SelectSingleNode("EditSequence").InnerText = strCustomerEditSequence

            Else
                ' Any status other than 0 or 500 stops the export before anything is written for
                ' this contact.
                Throw New Exception("Unknown status code returned: " & strStatusCode)

            End If

            ' objXMLElement now points at either CustomerAdd or CustomerMod; both templates are
            ' relied on to share these child names, so this one block fills either request.
            If Nz(objDRContact.Item("ExportContactCode")) = "" Then
                objXMLElement.SelectSingleNode("Name").InnerText = objDRContact.Item("ContactCode")
            Else
                objXMLElement.SelectSingleNode("Name").InnerText = objDRContact.Item("ExportContactCode")
            End If

            objXMLElement.SelectSingleNode("CompanyName").InnerText = objDRContact.Item("ContactName")
            ' A null BillingAddressIsPhysical counts as True. In that case Addr1 carries the
            ' company name and Addr2 the physical street; otherwise the billing street goes in
            ' Addr1, and the billing city, state, zip and country are used.
            If CBool(Nz(objDRContact.Item("BillingAddressIsPhysical"), True)) Then
                objXMLElement.SelectSingleNode("BillAddress/Addr1").InnerText = objDRContact.Item("ContactName")
                ' Line breaks in the street become single spaces so the address sits on one line,
                ' and raw text longer than 40 characters keeps only its first 40; a 52-character
                ' street with no line breaks, for example, keeps characters 1 to 40.
                If Nz(objDRContact.Item("ContactStreet")).Length > 40 Then
                    objXMLElement.SelectSingleNode("BillAddress/Addr2").InnerText = Replace(Nz(objDRContact.Item("ContactStreet")), vbCrLf, " ").Substring(0, 40)
                Else
                    objXMLElement.SelectSingleNode("BillAddress/Addr2").InnerText = Replace(Nz(objDRContact.Item("ContactStreet")), vbCrLf, " ")
                End If
                objXMLElement.SelectSingleNode("BillAddress/City").InnerText = objDRContact.Item("ContactCity")
                objXMLElement.SelectSingleNode("BillAddress/State").InnerText = objDRContact.Item("ContactState")
                objXMLElement.SelectSingleNode("BillAddress/PostalCode").InnerText = objDRContact.Item("ContactZip")
                objXMLElement.SelectSingleNode("BillAddress/Country").InnerText = objDRContact.Item("ContactCountry")
            Else
                ' The billing street gets the same line-break flattening and 40-character cut, but
                ' it goes into Addr1 because no company-name line is written in this branch.
                If Nz(objDRContact.Item("ContactBillingStreet")).Length > 40 Then
                    objXMLElement.SelectSingleNode("BillAddress/Addr1").InnerText = Replace(Nz(objDRContact.Item("ContactBillingStreet")), vbCrLf, " ").Substring(0, 40)
                Else
                    objXMLElement.SelectSingleNode("BillAddress/Addr1").InnerText = Replace(Nz(objDRContact.Item("ContactBillingStreet")), vbCrLf, " ")
                End If
                objXMLElement.SelectSingleNode("BillAddress/City").InnerText = objDRContact.Item("ContactBillingCity")
                objXMLElement.SelectSingleNode("BillAddress/State").InnerText = objDRContact.Item("ContactBillingState")
                objXMLElement.SelectSingleNode("BillAddress/PostalCode").InnerText = objDRContact.Item("ContactBillingZip")
                objXMLElement.SelectSingleNode("BillAddress/Country").InnerText = objDRContact.Item("ContactBillingCountry")
            End If

            objXMLElement.SelectSingleNode("Phone").InnerText = objDRContact.Item("ContactPhone")
            objXMLElement.SelectSingleNode("Fax").InnerText = objDRContact.Item("ContactFax")

            ' Terms are written only for a new customer, built from the contact's PaymentTerms,
            ' description and day count, with 0 or empty used for nulls; a modification leaves
            ' TermsRef as the template has it.
            If strStatusCode = "500" Then
                objXMLElement.SelectSingleNode("TermsRef/FullName").InnerText = clsDataFunctions.GetPaymentTermsString(Nz(objDRContact.Item("PaymentTerms"), 0), Nz(objDRContact.Item("PaymentTermsDescription")), Nz(objDRContact.Item("NumberOfDays"), 0))
            End If

            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc, strQBTicket, objQBXMLRP)
            objXMLDoc.LoadXml(strMessage)
            ' The reply element depends on which request was sent: CustomerAddRs after a 500 query
            ' and CustomerModRs after a 0 query.
            If Not (objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerAddRs") Is Nothing) Then
                objXMLElement = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerAddRs")
            ElseIf Not (objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerModRs") Is Nothing) Then
                objXMLElement = objXMLDoc.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerModRs")
            Else
                Throw New Exception("Unknown message element returned.")
            End If
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            ' A nonzero status from the add or mod becomes an exception carrying the code and the
            ' statusMessage from QB.
            If strStatusCode <> "0" Then
                Throw New Exception(strStatusCode & " - " & objXMLElement.GetAttribute("statusMessage"))
            End If

        Catch ex As Exception
            ' Every failure, including the exceptions thrown above, passes to the caller; nothing
            ' is retried or undone here.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Creates the invoice in QB if no invoice with its InvoiceNumber exists, with one line per
    ''' export detail row, and each line is tied to a service item that is found or created during
    ''' the loop. An invoice already in QB (status 0) is left as it is, and any other query status
    ''' throws.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_Invoice(ByVal objStream As StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As RequestProcessor2, ByVal objDRInvoice As DataRow, ByVal objDRBillToContact As DataRow, ByVal strARAccountName As String, ByVal objDRInvoiceExportDetails() As DataRow)

        Try

            Dim objXMLDoc1 As XmlDocument
            Dim objXMLDoc2 As XmlDocument
            Dim objXMLElement As XmlElement
            Dim objXMLElementList As XmlElement
            Dim objXMLElementLine As XmlElement
            Dim strMessage As String
            Dim strStatusCode As String
            Dim strCustomerListID As String
            Dim strCustomerName As String
            Dim strARAccountListID As String
            Dim strARAccountFullName As String
            Dim strServiceItem As String
            Dim strServiceItemListID As String
            Dim objDRInvoiceExportDetail As DataRow
            Dim intRecNo As Integer
            Dim objXMLElementLineNew As XmlElement
            Dim intPaymentTermsDays As Integer

            objXMLDoc1 = CreateMessage_QuickbooksXML("CustomerQueryRq")
            ' The bill-to customer is found by the same export-name rule as the customer method.
            ' It is not created here, so a 500 status ends this invoice with an exception.
            If Nz(objDRBillToContact.Item("ExportContactCode")) = "" Then
                objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRBillToContact.Item("ContactCode")
            Else
                objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRBillToContact.Item("ExportContactCode")
            End If

            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc1, strQBTicket, objQBXMLRP)
            objXMLDoc1.LoadXml(strMessage)
            objXMLElement = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            If strStatusCode <> "0" Then
                Throw New Exception("Customer unable to be located in QB for invoice.")
            End If
            ' The ListID and Name returned by QB, rather than the local codes, are what fill
            ' CustomerRef.
            strCustomerListID = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/ListID").InnerText
            strCustomerName = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/Name").InnerText

            ' The AR account is looked up by the name the caller supplies, so its ListID and QB
            ' full name can fill ARAccountRef.
            objXMLDoc2 = CreateMessage_QuickbooksXML("AccountQueryRq")
            objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = strARAccountName
            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
            objXMLDoc2.LoadXml(strMessage)
            objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            If strStatusCode <> "0" Then
                Throw New Exception("AR account unable to be located in QB for invoice.")
            End If
            strARAccountListID = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            strARAccountFullName = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText


            ' This is the duplicate check: the local invoice number doubles as the QB RefNumber.
            objXMLDoc2 = CreateMessage_QuickbooksXML("InvoiceQueryRq")
            objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/InvoiceQueryRq/RefNumber").InnerText = objDRInvoice.Item("InvoiceNumber")
            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
            objXMLDoc2.LoadXml(strMessage)
            objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/InvoiceQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")

            If strStatusCode = "500" Then

                ' Insert the invoice
                objXMLDoc2 = CreateMessage_QuickbooksXML("InvoiceAddRq")

                objXMLElementList = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/InvoiceAddRq/InvoiceAdd")
                objXMLElementList.SelectSingleNode("CustomerRef/ListID").InnerText = strCustomerListID
                objXMLElementList.SelectSingleNode("CustomerRef/FullName").InnerText = strCustomerName
                objXMLElementList.SelectSingleNode("ARAccountRef/ListID").InnerText = strARAccountListID
                objXMLElementList.SelectSingleNode("ARAccountRef/FullName").InnerText = strARAccountFullName
                objXMLElementList.SelectSingleNode("TxnDate").InnerText = FormatDate(CDate(objDRInvoice.Item("InvoiceDate").ToString), "yyyy-mm-dd")
                ' DueDate is set only when the terms give a positive day count; 30 days, for
                ' example, yields InvoiceDate plus 30, and with 0 days the element stays as the
                ' template has it.
                intPaymentTermsDays = clsDataFunctions.GetPaymentTermsDays(Nz(objDRInvoice.Item("PaymentTerms"), 0), Nz(objDRInvoice.Item("NumberOfDays"), 0))
                If intPaymentTermsDays > 0 Then
                    objXMLElementList.SelectSingleNode("DueDate").InnerText = FormatDate(DateTime.Parse(objDRInvoice.Item("InvoiceDate")).AddDays(intPaymentTermsDays), "yyyy-mm-dd")
                End If
                objXMLElementList.SelectSingleNode("RefNumber").InnerText = objDRInvoice.Item("InvoiceNumber")
                objXMLElementList.SelectSingleNode("Memo").InnerText = ""

                ' The template's InvoiceLineAdd is reused: every row except the last gets a clone
                ' appended to InvoiceAdd, and the last row fills the template node itself. Because
                ' that node is filled only on the last pass, each clone is copied while it is
                ' still blank. With three rows, rows 1 and 2 go into clones and row 3 into the
                ' original; with one row only the original is used, and with no rows it is sent
                ' unfilled.
                objXMLElementLine = objXMLElementList.SelectSingleNode("InvoiceLineAdd")
                intRecNo = 1
                For Each objDRInvoiceExportDetail In objDRInvoiceExportDetails
                    If intRecNo = objDRInvoiceExportDetails.Length Then
                        objXMLElementLineNew = objXMLElementLine
                    Else
                        objXMLElementLineNew = objXMLElementLine.Clone
                        objXMLElementList.AppendChild(objXMLElementLineNew)
                    End If

                    'For invoice items, always call a query first
                    strServiceItem = objDRInvoiceExportDetail.Item("MemoText") & "-" & objDRInvoiceExportDetail.Item("CreditAccount")
                    ' A service item name is MemoText, a hyphen and CreditAccount, cut to 30
                    ' characters. A 20-character memo and a 15-character account make 36
                    ' characters, of which the first 30 are kept, so long pairs that begin alike
                    ' map to the same item.
                    If strServiceItem.Length > 30 Then
                        strServiceItem = strServiceItem.Substring(0, 30)
                    End If

                    objXMLDoc1 = CreateMessage_QuickbooksXML("ItemQueryRq")
                    objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/ItemQueryRq/FullName").InnerText = strServiceItem
                    strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc1, strQBTicket, objQBXMLRP)
                    objXMLDoc1.LoadXml(strMessage)
                    objXMLElement = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/ItemQueryRs")
                    strStatusCode = objXMLElement.GetAttribute("statusCode")
                    'If item not found in QB
                    If strStatusCode = "500" Then
                        ' A missing item is created as a service item, described by MemoText and
                        ' posting to the CreditAccount account, and its new ListID is read from
                        ' the add reply.
                        objXMLDoc1 = CreateMessage_QuickbooksXML("ItemServiceAddRq")
                        objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/ItemServiceAddRq/ItemServiceAdd/Name").InnerText = strServiceItem
                        objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/ItemServiceAddRq/ItemServiceAdd/SalesOrPurchase/Desc").InnerText = objDRInvoiceExportDetail.Item("MemoText")
                        objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/ItemServiceAddRq/ItemServiceAdd/SalesOrPurchase/AccountRef/FullName").InnerText = objDRInvoiceExportDetail.Item("CreditAccount")
                        strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc1, strQBTicket, objQBXMLRP)
                        objXMLDoc1.LoadXml(strMessage)
                        objXMLElement = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/ItemServiceAddRs")
                        strStatusCode = objXMLElement.GetAttribute("statusCode")
                        If strStatusCode <> "0" Then
                            Throw New Exception("Item as unable to be added to QB: " & objXMLElement.GetAttribute("statusMessage"))
                        End If
                        strServiceItemListID = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/ItemServiceAddRs/ItemServiceRet/ListID").InnerText
                    ElseIf strStatusCode = "0" Then
                        ' For an existing item, the ListID is read from ItemServiceRet under the
                        ' query reply.
                        strServiceItemListID = objXMLElement.SelectSingleNode("ItemServiceRet/ListID").InnerText
                    Else
                        Throw New Exception("Unexpected status code " & strStatusCode & " found while checking for the item in QB.")
                    End If

                    ' Only the ListID identifies the item on the line, and the quantity is fixed
                    ' at 1.
                    objXMLElementLineNew.SelectSingleNode("ItemRef/ListID").InnerText = strServiceItemListID
                    objXMLElementLineNew.SelectSingleNode("Desc").InnerText = objDRInvoiceExportDetail.Item("MemoText")
                    objXMLElementLineNew.SelectSingleNode("Quantity").InnerText = "1"
                    objXMLElementLineNew.SelectSingleNode("Rate").InnerText = -1 * FormatNumber(objDRInvoiceExportDetail.Item("Amount"), 2, , , False)
                    ' FormatNumber with digit grouping off gives two decimals and no thousands
                    ' separators, so 1234.5 becomes 1234.50.
                    objXMLElementLineNew.SelectSingleNode("Amount").InnerText = FormatNumber(objDRInvoiceExportDetail.Item("Amount"), 2, , , False)
                    intRecNo += 1
                Next objDRInvoiceExportDetail

                ' Send message
                strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
                ' All lines go out together in one InvoiceAdd after every item has been resolved.
                ' An item failure above throws before the invoice is sent, but items already
                ' created earlier in the loop stay in QB.
                objXMLDoc2.LoadXml(strMessage)
                objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/InvoiceAddRs")
                strStatusCode = objXMLElement.GetAttribute("statusCode")
                If strStatusCode <> "0" Then
                    Throw New Exception(strStatusCode & " - " & objXMLElement.GetAttribute("statusMessage"))
                End If
            ElseIf strStatusCode <> "0" Then
                ' Status 0 falls through with no action, so running the export again skips
                ' invoices that are already in QB.
                Throw New Exception("Unknown status code returned: " & strStatusCode)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Records a check receipt against one or more existing invoices as a QB ReceivePayment, unless
    ''' a payment with the same ReferenceNumber already exists. In each export detail row, MemoText
    ''' names an invoice by its number and Amount is the part of the payment applied to it.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_InvoiceReceipt(ByVal objStream As StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As RequestProcessor2, ByVal objDRCheckCreditDebit As DataRow, ByVal objDRBillToContact As DataRow, ByVal objDRInvoiceExportDetails() As DataRow)

        Try

            Dim objXMLDoc1 As XmlDocument
            Dim objXMLDoc2 As XmlDocument
            Dim objXMLElement As XmlElement
            Dim objXMLElementList As XmlElement
            Dim objXMLElementLine As XmlElement
            Dim strMessage As String
            Dim strStatusCode As String
            Dim strCustomerListID As String
            Dim strCustomerName As String
            Dim strCreditAccountListID As String
            Dim strDebitAccountListID As String
            Dim strCreditAccountName As String
            Dim strDebitAccountName As String
            Dim objDRInvoiceExportDetail As DataRow
            Dim intRecNo As Integer
            Dim objXMLElementLineNew As XmlElement
            Dim objXMLElementInvoiceResult As XmlElement
            Dim strInvoiceBeingReceivedAgainst As String
            Dim blnInvoiceExistsWhereExpected As Boolean

            objXMLDoc1 = CreateMessage_QuickbooksXML("CustomerQueryRq")
            If Nz(objDRBillToContact.Item("ExportContactCode")) = "" Then
                objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRBillToContact.Item("ContactCode")
            Else
                objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/CustomerQueryRq/FullName").InnerText = objDRBillToContact.Item("ExportContactCode")
            End If

            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc1, strQBTicket, objQBXMLRP)
            objXMLDoc1.LoadXml(strMessage)
            objXMLElement = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            If strStatusCode <> "0" Then
                Throw New Exception("Customer unable to be located in QB for invoice receipt.")
            End If
            strCustomerListID = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/ListID").InnerText
            strCustomerName = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/CustomerQueryRs/CustomerRet/Name").InnerText

            objXMLDoc2 = CreateMessage_QuickbooksXML("AccountQueryRq")
            ' CreditAccount is used as the deposit account, and DebitAccount, queried next,
            ' becomes the AR account of the payment.
            objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = objDRCheckCreditDebit.Item("CreditAccount")
            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
            objXMLDoc2.LoadXml(strMessage)
            objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            If strStatusCode <> "0" Then
                Throw New Exception("Credit account unable to be located in QB for invoice receipt.")
            End If
            strCreditAccountListID = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            strCreditAccountName = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText

            objXMLDoc2 = CreateMessage_QuickbooksXML("AccountQueryRq")
            objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = objDRCheckCreditDebit.Item("DebitAccount")
            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
            objXMLDoc2.LoadXml(strMessage)
            objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")
            If strStatusCode <> "0" Then
                Throw New Exception("Debit account unable to be located in QB for invoice.")
            End If
            strDebitAccountListID = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/ListID").InnerText
            strDebitAccountName = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs/AccountRet/FullName").InnerText

            ' This is the duplicate check on ReferenceNumber: 500 means no such payment exists and
            ' one is added, while 0 means it was already sent and nothing happens.
            objXMLDoc2 = CreateMessage_QuickbooksXML("ReceivePaymentQueryRq")
            objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/ReceivePaymentQueryRq/RefNumber").InnerText = objDRCheckCreditDebit.Item("ReferenceNumber")
            strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
            objXMLDoc2.LoadXml(strMessage)
            objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/ReceivePaymentQueryRs")
            strStatusCode = objXMLElement.GetAttribute("statusCode")

            If strStatusCode = "500" Then

                ' Insert the invoice receipt
                objXMLDoc2 = CreateMessage_QuickbooksXML("ReceivePaymentAddRq")

                objXMLElementList = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRq/ReceivePaymentAddRq/ReceivePaymentAdd")
                objXMLElementList.SelectSingleNode("CustomerRef/ListID").InnerText = strCustomerListID
                objXMLElementList.SelectSingleNode("CustomerRef/FullName").InnerText = strCustomerName
                objXMLElementList.SelectSingleNode("ARAccountRef/ListID").InnerText = strDebitAccountListID
                objXMLElementList.SelectSingleNode("ARAccountRef/FullName").InnerText = strDebitAccountName

                objXMLElementList.SelectSingleNode("TxnDate").InnerText = FormatDate(CDate(objDRCheckCreditDebit.Item("ReceiptDate").ToString), "yyyy-mm-dd")
                objXMLElementList.SelectSingleNode("RefNumber").InnerText = objDRCheckCreditDebit.Item("ReferenceNumber")
                ' TotalAmount comes straight from ReceiptAmount; the per-invoice amounts below are
                ' neither summed nor compared with it here.
                objXMLElementList.SelectSingleNode("TotalAmount").InnerText = FormatNumber(objDRCheckCreditDebit.Item("ReceiptAmount"), 2, , , False)
                objXMLElementList.SelectSingleNode("PaymentMethodRef/FullName").InnerText = "Check"
                objXMLElementList.SelectSingleNode("DepositToAccountRef/ListID").InnerText = strCreditAccountListID
                objXMLElementList.SelectSingleNode("DepositToAccountRef/FullName").InnerText = strCreditAccountName

                ' AppliedToTxnAdd is repeated with the same clone-then-fill-last pattern used for
                ' invoice lines, so each clone is copied while it is still blank.
                objXMLElementLine = objXMLElementList.SelectSingleNode("AppliedToTxnAdd")
                intRecNo = 1
                For Each objDRInvoiceExportDetail In objDRInvoiceExportDetails
                    If intRecNo = objDRInvoiceExportDetails.Length Then
                        objXMLElementLineNew = objXMLElementLine
                    Else
                        objXMLElementLineNew = objXMLElementLine.Clone
                        objXMLElementList.AppendChild(objXMLElementLineNew)
                    End If

                    objXMLDoc1 = CreateMessage_QuickbooksXML("InvoiceQueryRq")
                    ' Here MemoText holds the invoice number and is sent as RefNumber. Several QB
                    ' invoices may share that number, which is why the loop below picks among
                    ' them.
                    objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRq/InvoiceQueryRq/RefNumber").InnerText = objDRInvoiceExportDetail.Item("MemoText")
                    strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc1, strQBTicket, objQBXMLRP)
                    objXMLDoc1.LoadXml(strMessage)
                    objXMLElement = objXMLDoc1.SelectSingleNode("QBXML/QBXMLMsgsRs/InvoiceQueryRs")
                    strStatusCode = objXMLElement.GetAttribute("statusCode")
                    If strStatusCode = "0" Then
                        'If the invoice is not where expected, flag with status code 500
                        blnInvoiceExistsWhereExpected = False
                        strInvoiceBeingReceivedAgainst = ""
                        ' A returned invoice qualifies only if it belongs to this payment's
                        ' customer, compared case-insensitively, and has a positive
                        ' BalanceRemaining; if several qualify, the last one's TxnID is kept. With
                        ' two invoices of the same number for different customers, the other
                        ' customer's invoice is skipped, and so is a fully paid one.
                        For Each objXMLElementInvoiceResult In objXMLElement.SelectNodes("InvoiceRet")
                            If objXMLElementInvoiceResult.SelectSingleNode("CustomerRef/FullName").InnerText = objXMLElementList.SelectSingleNode("CustomerRef/FullName").InnerText Then
                                If Convert.ToDecimal(objXMLElementInvoiceResult.SelectSingleNode("BalanceRemaining").InnerText) > 0 Then
                                    strInvoiceBeingReceivedAgainst = objXMLElementInvoiceResult.SelectSingleNode("TxnID").InnerText
                                    blnInvoiceExistsWhereExpected = True
                                End If
                            End If
                        Next objXMLElementInvoiceResult
                        ' When no invoice qualifies, it is treated as not found by forcing the
                        ' status to 500, which the next check turns into an exception.
                        If Not blnInvoiceExistsWhereExpected Then strStatusCode = "500"
                    End If
                    If strStatusCode <> "0" Then
                        Throw New Exception("Invoice being received against was unable to be located in QB.")
                    End If
                    ' The line applies this detail row's Amount, formatted without grouping, to
                    ' the chosen invoice's TxnID.
                    objXMLElementLineNew.SelectSingleNode("TxnID").InnerText = strInvoiceBeingReceivedAgainst
                    objXMLElementLineNew.SelectSingleNode("PaymentAmount").InnerText = FormatNumber(objDRInvoiceExportDetail.Item("Amount"), 2, , , False)
                    intRecNo += 1
                Next objDRInvoiceExportDetail

                ' Send message
                strMessage = SendMessage_QuickbooksXML(objStream, objXMLDoc2, strQBTicket, objQBXMLRP)
                ' The payment is sent only after every invoice has been resolved, so a failed
                ' lookup throws before anything is added for this receipt.
                objXMLDoc2.LoadXml(strMessage)
                objXMLElement = objXMLDoc2.SelectSingleNode("QBXML/QBXMLMsgsRs/ReceivePaymentAddRs")
                strStatusCode = objXMLElement.GetAttribute("statusCode")
                If strStatusCode <> "0" Then
                    Throw New Exception(strStatusCode & " - " & objXMLElement.GetAttribute("statusMessage"))
                End If
            ElseIf strStatusCode <> "0" Then
                Throw New Exception("Unknown status code returned: " & strStatusCode)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


End Class
