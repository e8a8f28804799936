' Builds qbXML request documents, sends them through a QBXMLRP2Lib RequestProcessor2, and uses
' that round trip to make sure a named account exists. CreateMessage_QuickbooksXML returns a
' skeleton for one request type, with every data element present but empty. The caller fills those
' elements by XPath from the document root, then passes the document to SendMessage_QuickbooksXML.
' That method writes the request and the response to a caller-owned StreamWriter and returns the
' raw response text. SendMessage_QuickbooksXML_Account follows the full order: build, fill, send,
' load the response, then read its statusCode.
Option Compare Text
#Region "Option Statements"

Option Strict Off
Option Explicit On

#End Region

#Region "Imports Statements"

Imports System.Xml
Imports System.IO
Imports System.Web
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks

#End Region

Partial Public Class frmInvoiceExport
    Inherits frmTFBase


    ''' <summary>
    ''' Builds the fixed prefix (declaration, qbxml instruction, QBXML root, QBXMLMsgsRq), then adds
    ''' exactly one request element chosen by strRequestType. AppendChild order is output order, so
    ''' the children of each request come out in the order the lines below add them. Callers address
    ''' them by paths such as "QBXML/QBXMLMsgsRq/AccountQueryRq/FullName", so renaming or re-nesting
    ''' an element breaks those lookups.
    ''' </summary>
    Private Function CreateMessage_QuickbooksXML(ByVal strRequestType As String) As XmlDocument
        Try

            Dim objXMLDocument As New XmlDocument()       'Create XML Document Object
            Dim objXMLDeclaration As XmlDeclaration       'Create XML Declaration
            Dim objXMLProcessingInstruction As XmlNode    'Create Processing Instruction
            Dim objXMLRoot As XmlElement                  'Create Root Element
            Dim objXMLMsgRq As XmlElement                 'Create Message Request
            Dim objXMLRequest As XmlElement               'Create Request Type

            ' Passing empty strings for encoding and standalone leaves both attributes out, so the
            ' declaration is written as version 1.0 only.
            objXMLDeclaration = objXMLDocument.CreateXmlDeclaration("1.0", "", "")    'Create XML declaration

            'Add XML Declaration into the document
            objXMLDocument.AppendChild(objXMLDeclaration)

            'Add Processing Instruction
            objXMLProcessingInstruction = objXMLDocument.CreateProcessingInstruction("qbxml", "version=""2.0""")
            ' The processing instruction must come after the declaration and before the root
            ' element, so these three appends cannot be reordered.
            objXMLDocument.AppendChild(objXMLProcessingInstruction)

            'Add Root Element
            objXMLRoot = objXMLDocument.CreateElement("QBXML")
            ' An XmlDocument accepts only one root element; every other node is placed under this
            ' one.
            objXMLDocument.AppendChild(objXMLRoot)

            'Add Message Request
            objXMLMsgRq = objXMLDocument.CreateElement("QBXMLMsgsRq")
            ' Each document built here holds a single request, so this attribute applies to that
            ' one request.
            objXMLMsgRq.SetAttribute("onError", "stopOnError")        'Add attribute OnError="stopOnError" 
            ' The message container is attached now; the request element is attached only at the
            ' end, once it is complete.
            objXMLRoot.AppendChild(objXMLMsgRq)

            'Add Request
            Select Case strRequestType
                ' Under Option Compare Text this Select Case ignores case, so "accountqueryrq"
                ' also lands here. The element is still created with the casing written in this
                ' branch.
                Case "AccountQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("AccountQueryRq")
                    ' A query skeleton carries only one empty FullName filter, which the caller
                    ' must set before sending.
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("FullName"))
                Case "AccountAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("AccountAddRq")
                    'Add AccountAdd
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("AccountAdd"))
                    'Add Name and Account Type
                    objXMLRequest.SelectSingleNode("AccountAdd").AppendChild(objXMLDocument.CreateElement("Name"))
                    ' Name comes before AccountType in the output because it is appended first.
                    objXMLRequest.SelectSingleNode("AccountAdd").AppendChild(objXMLDocument.CreateElement("AccountType"))
                Case "VendorQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("VendorQueryRq")
                    ' Same pattern as AccountQueryRq: a single FullName filter.
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("FullName"))
                Case "VendorAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("VendorAddRq")
                    'Add Vendor Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("VendorAdd"))
                    'Add Name, CompanyName
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("Name"))
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("CompanyName"))
                    ' VendorAddress is attached before the lines below search
                    ' "VendorAdd/VendorAddress". If that lookup finds nothing, it returns Nothing
                    ' and the AppendChild call throws a NullReferenceException.
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("VendorAddress"))
                    'Add Addr1, Addr2, City, State, Postal Code...
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("Addr1"))
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("Addr2"))
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("City"))
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("State"))
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("PostalCode"))
                    objXMLRequest.SelectSingleNode("VendorAdd/VendorAddress").AppendChild(objXMLDocument.CreateElement("Country"))
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("Phone"))
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("Fax"))
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("NameOnCheck"))
                    ' TermsRef starts empty; its FullName child is added on the next step, once
                    ' the container is in place.
                    objXMLRequest.SelectSingleNode("VendorAdd").AppendChild(objXMLDocument.CreateElement("TermsRef"))
                    'Add Terms Ref
                    objXMLRequest.SelectSingleNode("VendorAdd/TermsRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                ' The modify skeleton begins with ListID and EditSequence, followed by the same
                ' name and address fields as VendorAdd. It has no TermsRef.
                Case "VendorModRq"
                    objXMLRequest = objXMLDocument.CreateElement("VendorModRq")
                    'Add Vendor Mod
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("VendorMod"))
                    'Add ListID, Edit Sequence and Name
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("EditSequence"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("Name"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("CompanyName"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("VendorAddress"))
                    'Add Addr1, Addr2, City, State, Postal Code...
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("Addr1"))
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("Addr2"))
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("City"))
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("State"))
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("PostalCode"))
                    objXMLRequest.SelectSingleNode("VendorMod/VendorAddress").AppendChild(objXMLDocument.CreateElement("Country"))
                    'Add Phone, Fax and Name On Check
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("Phone"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("Fax"))
                    objXMLRequest.SelectSingleNode("VendorMod").AppendChild(objXMLDocument.CreateElement("NameOnCheck"))
                ' Bill, bill payment, invoice and payment queries filter on RefNumber; the
                ' account, vendor, customer and item queries filter on FullName.
                Case "BillQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("BillQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("RefNumber"))
                ' In this skeleton each reference (VendorRef, APAccountRef, AccountRef) holds both
                ' a ListID and a FullName placeholder, and DueDate comes before RefNumber.
                Case "BillAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("BillAddRq")
                    'Add Bill Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("BillAdd"))
                    'Add Vendor Ref, AP Account Ref, Txn DAte, Due Date, Ref NUmber 
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("VendorRef"))
                    objXMLRequest.SelectSingleNode("BillAdd/VendorRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillAdd/VendorRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("APAccountRef"))
                    objXMLRequest.SelectSingleNode("BillAdd/APAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillAdd/APAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("TxnDate"))
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("DueDate"))
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("RefNumber"))
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("Memo"))
                    'Add Expense Line Add
                    objXMLRequest.SelectSingleNode("BillAdd").AppendChild(objXMLDocument.CreateElement("ExpenseLineAdd"))
                    objXMLRequest.SelectSingleNode("BillAdd/ExpenseLineAdd").AppendChild(objXMLDocument.CreateElement("AccountRef"))
                    objXMLRequest.SelectSingleNode("BillAdd/ExpenseLineAdd/AccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillAdd/ExpenseLineAdd/AccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillAdd/ExpenseLineAdd").AppendChild(objXMLDocument.CreateElement("Amount"))
                    objXMLRequest.SelectSingleNode("BillAdd/ExpenseLineAdd").AppendChild(objXMLDocument.CreateElement("Memo"))
                Case "BillPaymentCheckQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("BillPaymentCheckQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("RefNumber"))
                ' The payment check names its payee, AP account, bank account and date, then
                ' applies the payment to one transaction through AppliedToTxnAdd.
                Case "BillPaymentCheckAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("BillPaymentCheckAddRq")
                    'Add BillPaymentCheckAdd
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("BillPaymentCheckAdd"))
                    'Add PayeeEntityRef, AP Account Ref, Bank Account Ref, Txn Date, RefNumber
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("PayeeEntityRef"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/PayeeEntityRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/PayeeEntityRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("APAccountRef"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/APAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/APAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("TxnDate"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("BankAccountRef"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/BankAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/BankAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("RefNumber"))
                    'Add Applied To Txn
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd").AppendChild(objXMLDocument.CreateElement("AppliedToTxnAdd"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/AppliedToTxnAdd").AppendChild(objXMLDocument.CreateElement("TxnID"))
                    objXMLRequest.SelectSingleNode("BillPaymentCheckAdd/AppliedToTxnAdd").AppendChild(objXMLDocument.CreateElement("PaymentAmount"))
                Case "CustomerQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("CustomerQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("FullName"))
                ' The customer address goes under BillAddress rather than VendorAddress, and there
                ' is no NameOnCheck. TermsRef is filled the same way as in VendorAdd.
                Case "CustomerAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("CustomerAddRq")
                    'Add Customer Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("CustomerAdd"))
                    'Add Name, CompanyName
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("Name"))
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("CompanyName"))
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("BillAddress"))
                    'Add Addr1, Addr2, City, State, Postal Code...
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("Addr1"))
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("Addr2"))
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("City"))
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("State"))
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("PostalCode"))
                    objXMLRequest.SelectSingleNode("CustomerAdd/BillAddress").AppendChild(objXMLDocument.CreateElement("Country"))
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("Phone"))
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("Fax"))
                    objXMLRequest.SelectSingleNode("CustomerAdd").AppendChild(objXMLDocument.CreateElement("TermsRef"))
                    'Add Terms Ref
                    objXMLRequest.SelectSingleNode("CustomerAdd/TermsRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                ' Like VendorModRq, but the address element is BillAddress and the last fields are
                ' Phone and Fax. There is no NameOnCheck and no TermsRef.
                Case "CustomerModRq"
                    objXMLRequest = objXMLDocument.CreateElement("CustomerModRq")
                    'Add Customer Mod
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("CustomerMod"))
                    'Add ListID, Edit Sequence and Name
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("EditSequence"))
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("Name"))
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("CompanyName"))
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("BillAddress"))
                    'Add Addr1, Addr2, City, State, Postal Code...
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("Addr1"))
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("Addr2"))
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("City"))
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("State"))
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("PostalCode"))
                    objXMLRequest.SelectSingleNode("CustomerMod/BillAddress").AppendChild(objXMLDocument.CreateElement("Country"))
                    'Add Phone and Fax
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("Phone"))
                    objXMLRequest.SelectSingleNode("CustomerMod").AppendChild(objXMLDocument.CreateElement("Fax"))
                Case "InvoiceQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("InvoiceQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("RefNumber"))
                ' The invoice orders its fields TxnDate, RefNumber, DueDate, which is a different
                ' order from BillAdd, where DueDate precedes RefNumber.
                Case "InvoiceAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("InvoiceAddRq")
                    'Add Invoice Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("InvoiceAdd"))
                    'Add Customer Ref, AR Account Ref, Txn DAte, Ref NUmber, Due Date 
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("CustomerRef"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/CustomerRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/CustomerRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("ARAccountRef"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/ARAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/ARAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("TxnDate"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("RefNumber"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("DueDate"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("Memo"))
                    'Add Invoice Line Add
                    objXMLRequest.SelectSingleNode("InvoiceAdd").AppendChild(objXMLDocument.CreateElement("InvoiceLineAdd"))
                    ' ItemRef gets only a ListID, unlike the other references in this method,
                    ' which also carry FullName.
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd").AppendChild(objXMLDocument.CreateElement("ItemRef"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd/ItemRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd").AppendChild(objXMLDocument.CreateElement("Desc"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd").AppendChild(objXMLDocument.CreateElement("Quantity"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd").AppendChild(objXMLDocument.CreateElement("Rate"))
                    objXMLRequest.SelectSingleNode("InvoiceAdd/InvoiceLineAdd").AppendChild(objXMLDocument.CreateElement("Amount"))
                Case "ItemQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("ItemQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("FullName"))
                ' Desc, Price and AccountRef are nested under SalesOrPurchase, and AccountRef
                ' holds only FullName.
                Case "ItemServiceAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("ItemServiceAddRq")
                    'Add Item Service Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("ItemServiceAdd"))
                    'Add Name, Sales or Purchase Desc, Price and Account Ref
                    objXMLRequest.SelectSingleNode("ItemServiceAdd").AppendChild(objXMLDocument.CreateElement("Name"))
                    objXMLRequest.SelectSingleNode("ItemServiceAdd").AppendChild(objXMLDocument.CreateElement("SalesOrPurchase"))
                    objXMLRequest.SelectSingleNode("ItemServiceAdd/SalesOrPurchase").AppendChild(objXMLDocument.CreateElement("Desc"))
                    objXMLRequest.SelectSingleNode("ItemServiceAdd/SalesOrPurchase").AppendChild(objXMLDocument.CreateElement("Price"))
                    objXMLRequest.SelectSingleNode("ItemServiceAdd/SalesOrPurchase").AppendChild(objXMLDocument.CreateElement("AccountRef"))
                    'Add AccountRef
                    objXMLRequest.SelectSingleNode("ItemServiceAdd/SalesOrPurchase/AccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                Case "ReceivePaymentQueryRq"
                    objXMLRequest = objXMLDocument.CreateElement("ReceivePaymentQueryRq")
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("RefNumber"))
                ' This skeleton adds TotalAmount, a PaymentMethodRef identified only by FullName,
                ' and a DepositToAccountRef with both ListID and FullName, plus one
                ' AppliedToTxnAdd.
                Case "ReceivePaymentAddRq"
                    objXMLRequest = objXMLDocument.CreateElement("ReceivePaymentAddRq")
                    'Add Receive PAyment Add
                    objXMLRequest.AppendChild(objXMLDocument.CreateElement("ReceivePaymentAdd"))
                    'Add Customer Ref, AR Account Ref, Txn Date, Ref NUmber , Total Amount, Deposit Account Ref
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("CustomerRef"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/CustomerRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/CustomerRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("ARAccountRef"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/ARAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/ARAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("TxnDate"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("RefNumber"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("TotalAmount"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("PaymentMethodRef"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/PaymentMethodRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("DepositToAccountRef"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/DepositToAccountRef").AppendChild(objXMLDocument.CreateElement("ListID"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/DepositToAccountRef").AppendChild(objXMLDocument.CreateElement("FullName"))
                    'Add Applied To Txn
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd").AppendChild(objXMLDocument.CreateElement("AppliedToTxnAdd"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/AppliedToTxnAdd").AppendChild(objXMLDocument.CreateElement("TxnID"))
                    objXMLRequest.SelectSingleNode("ReceivePaymentAdd/AppliedToTxnAdd").AppendChild(objXMLDocument.CreateElement("PaymentAmount"))

                ' An unsupported type never returns a partial document; for example, "FooRq"
                ' raises "FooRq not supported." to the caller.
                Case Else
                    Throw New Exception(strRequestType & " not supported.")
            End Select

            ' objXMLRequest is always assigned here, because every branch either creates it or
            ' throws. Attaching it last means no half-built request is ever left in the tree.
            objXMLMsgRq.AppendChild(objXMLRequest)

            ' The returned document has empty data elements, and the caller fills them through
            ' absolute paths before sending.
            Return objXMLDocument

        Catch ex As Exception
            ' The handler only rethrows, so an unsupported type or a failed path lookup reaches
            ' the caller as an exception.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Logs, sends and returns in one step. The ticket and processor are passed through unchanged,
    ''' and the response is returned as the raw string the processor gives back.
    ''' </summary>
    Private Function SendMessage_QuickbooksXML(ByVal objStream As StreamWriter, ByVal objXMLDocument As XmlDocument, ByVal strQBTicket As String, ByVal objQBXMLRP As QBXMLRP2Lib.RequestProcessor2) As String
        Try
            Dim strResponse As String

            'Pass message / Convert into String
            objStream.WriteLine("<!--REQUEST " & Now() & "-->")
            ' OuterXml serialises the whole document, including the declaration and the qbxml
            ' instruction, on one line.
            objStream.WriteLine(objXMLDocument.OuterXml)

            'Process Request 
            objStream.WriteLine("<!--RESPONSE " & Now() & "-->")
            ' ProcessRequest receives the same OuterXml text that was just logged, along with the
            ' caller's ticket, and returns the response document as a string.
            strResponse = objQBXMLRP.ProcessRequest(strQBTicket, objXMLDocument.OuterXml)
            ' The response is logged as received. This method neither flushes nor closes
            ' objStream, which stays with the caller.
            objStream.WriteLine(strResponse)

            Return strResponse

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Makes sure an account named strAccountName exists: it queries first and adds the account
    ''' only when the query reports statusCode 500. Any other query status except "0" throws, and
    ''' the add itself must return "0". Steps: query, load the response, test the status, then
    ''' optionally add, load, test.
    ''' </summary>
    Private Sub SendMessage_QuickbooksXML_Account(ByVal objStream As StreamWriter, ByVal strQBTicket As String, ByVal objQBXMLRP As QBXMLRP2Lib.RequestProcessor2, ByVal strAccountName As String, ByVal strAccountType As String)
        Try
            Dim strStatusCode As String
            Dim strResponse As String
            Dim objXMLDocument As XmlDocument

            'Before adding the account, check to see if it exists first
            objXMLDocument = CreateMessage_QuickbooksXML("AccountQueryRq")
            ' The document is already complete, so the path starts from the QBXML root.
            objXMLDocument.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountQueryRq/FullName").InnerText = strAccountName    'AccountToQuery
            ' Every call goes through SendMessage_QuickbooksXML, so both the query and any add
            ' appear in the log.
            strResponse = SendMessage_QuickbooksXML(objStream, objXMLDocument, strQBTicket, objQBXMLRP)

            'Add account if it doesn't exist
            objXMLDocument.LoadXml(strResponse)

            ' If the response has no AccountQueryRs element, SelectSingleNode returns Nothing and
            ' GetAttribute throws. If the attribute is missing, GetAttribute returns "", which
            ' falls through to the unknown-status exception below.
            strStatusCode = CType(objXMLDocument.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountQueryRs"), XmlElement).GetAttribute("statusCode")
            If strStatusCode = "500" Then 'Object not found
                ' A fresh AccountAddRq document is built because objXMLDocument now holds the
                ' query response.
                objXMLDocument = CreateMessage_QuickbooksXML("AccountAddRq")
                objXMLDocument.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountAddRq/AccountAdd/Name").InnerText = strAccountName 'AccountName
                objXMLDocument.SelectSingleNode("QBXML/QBXMLMsgsRq/AccountAddRq/AccountAdd/AccountType").InnerText = strAccountType 'AccountType
                ' The add response replaces the document again, and its status is read from
                ' AccountAddRs rather than AccountQueryRs.
                strResponse = SendMessage_QuickbooksXML(objStream, objXMLDocument, strQBTicket, objQBXMLRP)
                objXMLDocument.LoadXml(strResponse)
                strStatusCode = CType(objXMLDocument.SelectSingleNode("QBXML/QBXMLMsgsRs/AccountAddRs"), XmlElement).GetAttribute("statusCode")
                ' Only "0" is accepted for the add; for example, "1" raises "Unknown status code
                ' returned: 1".
                If strStatusCode <> "0" Then
                    Throw New Exception("Unknown status code returned: " & strStatusCode)
                End If
            ElseIf strStatusCode <> "0" Then
                Throw New Exception("Unknown status code returned: " & strStatusCode)
            End If

        Catch ex As Exception
            ' Failures from building, sending or parsing all reach the caller, so an account that
            ' cannot be confirmed or created never returns silently.
            Throw ex
        End Try
    End Sub

End Class
