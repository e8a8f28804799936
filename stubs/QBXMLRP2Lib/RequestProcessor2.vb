' Stand-in for the accounting program's qbXML request processor (QBXMLRP2Lib), which the invoice export
' screens talk to. The accounting program itself is not rebuilt: this processor opens and closes its
' connection and session and answers each request of a qbXML message from what the requests hold.
' Records the requests add are kept while the program runs: an ...AddRq is stored and answered as
' ...AddRs holding a ...Ret with the request's data plus its new ListID/TxnID and EditSequence; a
' ...ModRq changes the record with its ListID; an invoice or bill owes its lines' amounts (BalanceRemaining)
' until payments applied to it lower it; a ...QueryRq answers the stored records that match its
' filled elements (statusCode 0), or statusCode 500 when none does. A ...Ref naming a list entry that
' no request added (terms, payment methods) gets that entry, as a company file already holds them.
Imports System.Xml

Namespace Global.QBXMLRP2Lib

    Public Enum QBXMLRPConnectionType
        localQBD = 1
    End Enum

    Public Enum QBFileMode
        qbFileOpenDoNotCare = 2
    End Enum

    Public Class RequestProcessor2

        ' The records added so far, as ...Ret elements, for every processor of this program run.
        Private Shared ReadOnly mobjStore As New XmlDocument
        Private Shared ReadOnly mcolRecords As New List(Of XmlElement)
        Private Shared mintLastID As Integer

        Private mbConnected As Boolean
        Private mstrTicket As String

        Public Sub OpenConnection2(strAppID As String, strAppName As String, eConnectionType As QBXMLRPConnectionType)
            mbConnected = True
        End Sub

        Public Function BeginSession(strCompanyFile As String, eFileMode As QBFileMode) As String
            If Not mbConnected Then Throw New InvalidOperationException("OpenConnection2 must be called before BeginSession.")
            mstrTicket = Guid.NewGuid().ToString("B")
            Return mstrTicket
        End Function

        Public Sub EndSession(strTicket As String)
            CheckTicket(strTicket)
            mstrTicket = Nothing
        End Sub

        Public Sub CloseConnection()
            mstrTicket = Nothing
            mbConnected = False
        End Sub

        Public Function ProcessRequest(strTicket As String, strRequest As String) As String
            CheckTicket(strTicket)
            Dim objRequest As New XmlDocument
            objRequest.LoadXml(strRequest)
            Dim objResponse As New XmlDocument
            objResponse.AppendChild(objResponse.CreateXmlDeclaration("1.0", Nothing, Nothing))
            Dim objMsgsRs As XmlNode = objResponse.AppendChild(objResponse.CreateElement("QBXML")).AppendChild(objResponse.CreateElement("QBXMLMsgsRs"))
            SyncLock mobjStore
                For Each objRq As XmlElement In objRequest.SelectNodes("QBXML/QBXMLMsgsRq/*")
                    objMsgsRs.AppendChild(objResponse.ImportNode(Answer(objRq), True))
                Next
            End SyncLock
            Return objResponse.OuterXml
        End Function

        Private Sub CheckTicket(strTicket As String)
            If mstrTicket Is Nothing OrElse strTicket <> mstrTicket Then Throw New InvalidOperationException("The session ticket is not valid.")
        End Sub

        Private Shared Function Answer(objRq As XmlElement) As XmlElement
            Dim strRequest As String = objRq.Name.Substring(0, objRq.Name.Length - 2)     ' e.g. CustomerQuery
            Dim objRs As XmlElement = mobjStore.CreateElement(strRequest & "Rs")
            Dim strStatus As String = "0"
            Dim strMessage As String = "Status OK"

            If strRequest.EndsWith("Query") Then
                Dim strKind As String = strRequest.Substring(0, strRequest.Length - 5)
                For Each objRet As XmlElement In mcolRecords
                    If IsKind(objRet, strKind) AndAlso Matches(objRet, objRq) Then objRs.AppendChild(objRet.Clone())
                Next
                If Not objRs.HasChildNodes Then
                    strStatus = "500"
                    strMessage = "No " & strKind & " matches the query."
                End If

            ElseIf strRequest.EndsWith("Add") AndAlso objRq.Item(strRequest) IsNot Nothing Then
                Dim objAdd As XmlElement = objRq.Item(strRequest)
                Dim objRet As XmlElement = NewRecord(strRequest.Substring(0, strRequest.Length - 3), objAdd.ChildNodes, objAdd.Item("TxnDate") IsNot Nothing)
                Balance(objRet)
                objRs.AppendChild(objRet.Clone())

            ElseIf strRequest.EndsWith("Mod") AndAlso objRq.Item(strRequest) IsNot Nothing Then
                Dim objMod As XmlElement = objRq.Item(strRequest)
                Dim strKind As String = strRequest.Substring(0, strRequest.Length - 3)
                Dim objRet As XmlElement = mcolRecords.Find(Function(r) r.Name = strKind & "Ret" AndAlso Value(r, "ListID") = Value(objMod, "ListID"))
                If objRet Is Nothing Then
                    strStatus = "500"
                    strMessage = "No " & strKind & " has the ListID " & Value(objMod, "ListID") & "."
                Else
                    For Each objChild As XmlNode In objMod.ChildNodes
                        If objChild.Name <> "ListID" AndAlso objChild.Name <> "EditSequence" Then
                            If objRet.Item(objChild.Name) IsNot Nothing Then objRet.RemoveChild(objRet.Item(objChild.Name))
                            objRet.AppendChild(mobjStore.ImportNode(objChild, True))
                        End If
                    Next
                    objRet.Item("EditSequence").InnerText = CStr(CInt(objRet.Item("EditSequence").InnerText) + 1)
                    If objMod.Item("Name") IsNot Nothing Then SetValue(objRet, "FullName", objMod.Item("Name").InnerText)
                    FillRefs(objRet)
                    objRs.AppendChild(objRet.Clone())
                End If

            Else
                strStatus = "1"
                strMessage = objRq.Name & " is not a request this processor answers."
            End If

            objRs.SetAttribute("statusCode", strStatus)
            objRs.SetAttribute("statusMessage", strMessage)
            Return objRs
        End Function

        ''' <summary>
        ''' Stores a new record of the kind from the given elements: a list entry gets a ListID and a
        ''' FullName equal to its Name, a transaction (one with a TxnDate) a TxnID.
        ''' </summary>
        Private Shared Function NewRecord(strKind As String, colChildren As IEnumerable, bTransaction As Boolean) As XmlElement
            Dim objRet As XmlElement = mobjStore.CreateElement(strKind & "Ret")
            For Each objChild As XmlNode In colChildren
                objRet.AppendChild(mobjStore.ImportNode(objChild, True))
            Next
            mintLastID += 1
            SetValue(objRet, If(bTransaction, "TxnID", "ListID"), mintLastID.ToString("X") & "-" & Now.ToString("yyyyMMddHHmmss"))
            SetValue(objRet, "EditSequence", "1")
            If objRet.Item("Name") IsNot Nothing AndAlso objRet.Item("FullName") Is Nothing Then SetValue(objRet, "FullName", objRet.Item("Name").InnerText)
            mcolRecords.Add(objRet)
            FillRefs(objRet)
            Return objRet
        End Function

        ''' <summary>
        ''' An invoice or bill added owes the sum of its lines' amounts (BalanceRemaining); a payment
        ''' added lowers the balance of each transaction it is applied to (AppliedToTxnAdd) by its amount.
        ''' </summary>
        Private Shared Sub Balance(objRet As XmlElement)
            Dim objInvariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            If objRet.Name = "InvoiceRet" OrElse objRet.Name = "BillRet" Then
                Dim decLines As Decimal = objRet.SelectNodes("InvoiceLineAdd/Amount | ExpenseLineAdd/Amount").Cast(Of XmlNode).Sum(Function(n) Decimal.Parse(n.InnerText, objInvariant))
                SetValue(objRet, "BalanceRemaining", decLines.ToString("0.00", objInvariant))
            End If
            For Each objApplied As XmlElement In objRet.SelectNodes("AppliedToTxnAdd")
                Dim objPaid As XmlElement = mcolRecords.Find(Function(r) Value(r, "TxnID") = Value(objApplied, "TxnID") AndAlso r.Item("BalanceRemaining") IsNot Nothing)
                If objPaid IsNot Nothing Then SetValue(objPaid, "BalanceRemaining", (Decimal.Parse(Value(objPaid, "BalanceRemaining"), objInvariant) - Decimal.Parse(Value(objApplied, "PaymentAmount"), objInvariant)).ToString("0.00", objInvariant))
            Next
        End Sub

        ''' <summary>Gives each ...Ref that names an entry by FullName only the ListID of that entry.</summary>
        Private Shared Sub FillRefs(objRet As XmlElement)
            For Each objRef As XmlElement In objRet.SelectNodes(".//*[substring(name(), string-length(name()) - 2) = 'Ref']")
                Dim strName As String = Value(objRef, "FullName")
                If Value(objRef, "ListID") = "" AndAlso strName <> "" Then
                    Dim objEntry As XmlElement = mcolRecords.Find(Function(r) String.Equals(Value(r, "FullName"), strName, StringComparison.OrdinalIgnoreCase))
                    If objEntry Is Nothing Then
                        Dim objName As XmlElement = mobjStore.CreateElement("Name")
                        objName.InnerText = strName
                        objEntry = NewRecord(objRef.Name.Substring(0, objRef.Name.Length - 3), {objName}, False)
                    End If
                    SetValue(objRef, "ListID", Value(objEntry, "ListID"))
                End If
            Next
        End Sub

        ''' <summary>ItemQuery finds items of every item kind (ItemServiceRet, ...); other queries their own kind.</summary>
        Private Shared Function IsKind(objRet As XmlElement, strKind As String) As Boolean
            Return objRet.Name = strKind & "Ret" OrElse (strKind = "Item" AndAlso objRet.Name.StartsWith("Item"))
        End Function

        ''' <summary>Every filled element of the query must equal the record's element of that name.</summary>
        Private Shared Function Matches(objRet As XmlElement, objRq As XmlElement) As Boolean
            For Each objFilter As XmlNode In objRq.ChildNodes
                If objFilter.InnerText <> "" AndAlso Not String.Equals(Value(objRet, objFilter.Name), objFilter.InnerText, StringComparison.OrdinalIgnoreCase) Then Return False
            Next
            Return True
        End Function

        Private Shared Function Value(objParent As XmlElement, strName As String) As String
            Dim objChild As XmlElement = objParent.Item(strName)
            Return If(objChild Is Nothing, "", objChild.InnerText)
        End Function

        ''' <summary>Sets the named child's text, adding the child first (at the front) when it is missing.</summary>
        Private Shared Sub SetValue(objParent As XmlElement, strName As String, strValue As String)
            If objParent.Item(strName) Is Nothing Then objParent.PrependChild(objParent.OwnerDocument.CreateElement(strName))
            objParent.Item(strName).InnerText = strValue
        End Sub

    End Class

    ''' <summary>The creatable class of the processor, as the type library names it.</summary>
    Public Class RequestProcessor2Class
        Inherits RequestProcessor2
    End Class

End Namespace
