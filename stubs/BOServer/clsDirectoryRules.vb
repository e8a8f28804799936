' Stand-in for the product's business-object server: rules of the directory lists, the quick find
' and the messages that no generic rule gives (see README.md).
Imports System.Reflection

Partial Public Class clsAnswers

    ''' <summary>
    ''' A Get as the generic rule answers it, less the criteria objTests applies instead: each row of
    ''' its first table is completed by objFill, then kept when it passes the test of each of those
    ''' criteria that is given (not empty), called with its value.
    ''' </summary>
    Private Function GetFilled(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg), ByVal objFill As Action(Of DataRow), Optional ByVal objTests As Dictionary(Of String, Func(Of DataRow, Object, Boolean)) = Nothing) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        For Each objArg As clsArg In objArgs
            If objPlan.Renames.ContainsKey(objArg.Name) Then objArg.Name = objPlan.Renames(objArg.Name)
        Next
        Dim objTaken() As clsArg = objArgs.Where(Function(a) objTests IsNot Nothing AndAlso objTests.ContainsKey(a.Name)).ToArray
        objArgs.RemoveAll(Function(a) objTaken.Contains(a))
        Dim objDS As DataSet = Query(objPlan, objArgs, objMethod.Name.StartsWith("Find"))
        For Each objRow As DataRow In objDS.Tables(0).Select()
            If objFill IsNot Nothing Then objFill(objRow)
            If Not objTaken.All(Function(a) IsEmpty(a.Value) OrElse objTests(a.Name)(objRow, a.Value)) Then objRow.Delete()
        Next
        objDS.AcceptChanges()
        Return Shape(objMethod, objPlan, objDS)
    End Function

    ''' <summary>Whether a row of strTable carrying objKey in strKey holds the value in strColumn (text from its start).</summary>
    Private Function Holds(ByVal strTable As String, ByVal strKey As String, ByVal objKey As Object, ByVal strColumn As String, ByVal objValue As Object) As Boolean
        Return mobjStore.Data.Tables(strTable).Rows.Cast(Of DataRow).Any(Function(o) CompareCell(o(strKey), objKey, GetType(Integer)) = 0 AndAlso
            If(TypeOf objValue Is String, TextMatches(o(strColumn), CStr(objValue)), CompareCell(o(strColumn), objValue, o.Table.Columns(strColumn).DataType) = 0))
    End Function

    ''' <summary>
    ''' The Directory searches, with the criteria no column of the row holds applied from what it
    ''' holds (see README.md): a contact person's on its contact, whose code and name it shows; a
    ''' driver's name is its employee's where it has none (map line); intIsActive -1 active, 0
    ''' inactive, 1 all. A distribution list also shows its number of recipients.
    ''' </summary>
    Private Function FindDirectory(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objTests As New Dictionary(Of String, Func(Of DataRow, Object, Boolean))
        Dim objFill As Action(Of DataRow) = Nothing
        Select Case objMethod.Name
            Case "FindContacts", "FindContactPersons"
                For Each strTest As String In {"Contacts.ContactCode", "Contacts.ContactName", "Contacts.ContactCity", "Contacts.ContactState", "ContactGroupContacts.ContactGroupID",
                                               "ContactEquipmentTypes.EquipmentTypeID", "ContactServices.ServiceModeID", "ContactServices.ServiceDescription", "ContactServices.IsExpedited"}
                    Dim strPart() As String = strTest.Split("."c)
                    objTests(strPart(1)) = Function(r, v) Holds(strPart(0), "ContactID", r("ContactID"), strPart(1), v)
                Next
                objTests("ActiveOnly") = Function(r, v) Not Holds("Contacts", "ContactID", r("ContactID"), "IsInactive", True)
                objTests("ParentBillToContactCode") = Function(r, v) Holds("Contacts", "ContactID", Lookup("Contacts", r("ContactID"), "ParentContactID"), "ContactCode", v)
                objTests("DistributionListID") = Function(r, v) mobjStore.Data.Tables("DistributionListRecipients").Select("DistributionListID = " & CInt(v)).Any(
                    Function(o) CompareCell(o("RecipientContactID"), r("ContactID"), GetType(Integer)) = 0 AndAlso CompareCell(o("RecipientName"), r("ContactPersonName"), GetType(String)) = 0)
                If objMethod.Name = "FindContactPersons" Then objFill = Sub(r)
                                                                           For Each strColumn As String In {"ContactCode", "ContactName"}
                                                                               If Not r.Table.Columns.Contains(strColumn) Then r.Table.Columns.Add(strColumn)
                                                                               r(strColumn) = Lookup("Contacts", r("ContactID"), strColumn)
                                                                           Next
                                                                       End Sub
            Case "FindDrivers"
                For Each strColumn As String In {"FirstName", "LastName", "TaxIDNumber"}
                    Dim strName As String = strColumn
                    objTests(strName) = Function(r, v) TextMatches(r(strName), CStr(v))
                Next
                objTests("PhysicalExpired") = Function(r, v) Not IsEmpty(r("PhysicalExpDateInt")) AndAlso CInt(r("PhysicalExpDateInt")) < CInt(Today.ToString("yyyyMMdd"))
            Case "FindWebLogins"
                Dim objActive As clsArg = objArgs.Find(Function(a) a.Name = "IsActive")
                Dim intActive As Integer = CInt(objActive.Value)
                objActive.Value = intActive <> 1
                objTests("IsActive") = Function(r, v) CompareCell(r("IsActive"), intActive = -1, GetType(Boolean)) = 0
                objTests("CustomerContactID") = Function(r, v) {"DefaultOrderedByContactID", "DefaultBillToContactID", "DefaultShipperContactID", "DefaultConsigneeContactID"}.Any(Function(c) CompareCell(r(c), v, GetType(Integer)) = 0) OrElse
                    mobjStore.Data.Tables("WebUserContactGroups").Select("WebLoginID = " & CInt(r("WebLoginID"))).Any(Function(g) Holds("ContactGroupContacts", "ContactGroupID", g("ContactGroupID"), "ContactID", v))
            Case "FindRateProfiles"
                objTests("BlanketPricingOnly") = Function(r, v) CompareCell(r("IsBlanketPricing"), True, GetType(Boolean)) = 0
                objTests("ValidDate") = Function(r, v) CompareCell(r("ValidFromDateInt"), v, GetType(Integer)) <= 0 AndAlso (IsEmpty(r("ValidToDateInt")) OrElse CompareCell(r("ValidToDateInt"), v, GetType(Integer)) >= 0)
            Case "FindDistributionLists"
                Dim objRecipients As DataTable = mobjStore.Data.Tables("DistributionListRecipients")
                objFill = Sub(r) r("NumberOfRecipients") = objRecipients.Select("DistributionListID = " & CInt(r("DistributionListID"))).Length
                objTests("RecipientInfo") = Function(r, v) {"RecipientName", "RecipientEmail", "RecipientFax", "RecipientPhone", "RecipientContactCode"}.Any(Function(c) Holds("DistributionListRecipients", "DistributionListID", r("DistributionListID"), c, v))
        End Select
        Return GetFilled(objMethod, objArgs, objFill, objTests)
    End Function

    ''' <summary>IEquipment.FindEquipment: each unit with the names of its category and sub-category.</summary>
    Private Function FindEquipment(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Return GetFilled(objMethod, objArgs, Sub(r)
                                                  For Each strLevel As String In {"1", "2"}
                                                      Dim objCategory As DataRow = RowOf("EquipmentCategories", r("EquipmentCategoryID" & strLevel))
                                                      If objCategory IsNot Nothing Then r("EquipmentCategoryName" & strLevel) = objCategory("CategoryName")
                                                  Next
                                              End Sub)
    End Function

    ''' <summary>IEquipment.GetEquipmentCategories: the categories under the parent given (0: those of the top level).</summary>
    Private Function EquipmentCategories(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = CType(AnswerGenerically(objMethod, objArgs), DataSet)
        For Each objRow As DataRow In objDS.Tables(0).Select("ISNULL(ParentEquipmentCategoryID, 0) <> " & CInt(Arg(objArgs, "ParentEquipmentCategoryID")))
            objRow.Delete()
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>IRateBases.FindRateBaseRates: each rate with the name of its rate base's carrier.</summary>
    Private Function FindRateBaseRates(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Return GetFilled(objMethod, objArgs, Sub(r)
                                                  Dim objBase As DataRow = RowOf("RateBases", r("RateBaseID"))
                                                  Dim objCarrier As DataRow = If(objBase Is Nothing, Nothing, RowOf("Contacts", objBase("AgentContactID")))
                                                  If objCarrier IsNot Nothing Then r("AgentContactName") = objCarrier("ContactName")
                                              End Sub)
    End Function

    ''' <summary>IWebUsers.SaveWebLogin: a new login takes its e-mail address as its user name.</summary>
    Private Function SaveWebLogin(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objID As Object = Save(objMethod, PlanOf(objMethod), objArgs)
        Dim objLogin As DataRow = RowOf("WebLogins", objID)
        If objLogin IsNot Nothing AndAlso IsEmpty(objLogin("UserName")) Then
            objLogin("UserName") = objLogin("EmailAddress")
            mobjStore.Persist()
        End If
        Return objID
    End Function

    ''' <summary>IContacts.GetContact: the company's every equipment type, the contact's own (its rows) available (checked).</summary>
    Private Function GetContactRule(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objDS As DataSet = CType(AnswerGenerically(objMethod, objArgs), DataSet)
        Dim objOwn As DataTable = objDS.Tables("ContactEquipmentTypes")
        For Each objRow As DataRow In objOwn.Rows
            objRow("IsAvailable") = True
        Next
        For Each objType As DataRow In mobjStore.Data.Tables("EquipmentTypes").Select("CompanyID = " & CInt(Arg(objArgs, "CompanyID")))
            If objOwn.Select("EquipmentTypeID = " & CInt(objType("EquipmentTypeID"))).Length = 0 Then objOwn.Rows.Add(If(Arg(objArgs, "ContactID"), 0), objType("EquipmentTypeID"), objType("EquipmentTypeDescription"), False)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>IContacts.SaveContact: the contact's equipment types are those of intEquipmentTypeIDs (its DataSet lists every type).</summary>
    Private Function SaveContact(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objDS As DataSet = CType(Arg(objArgs, "DS"), DataSet)
        If objDS.Tables.Contains("ContactEquipmentTypes") Then objDS.Tables("ContactEquipmentTypes").Clear()
        Dim objID As Object = Save(objMethod, PlanOf(objMethod), objArgs)
        Dim objOwn As DataTable = mobjStore.Data.Tables("ContactEquipmentTypes")
        For Each objRow As DataRow In objOwn.Select("ContactID = " & CInt(objID))
            objRow.Delete()
        Next
        For Each intID As Integer In If(CType(Arg(objArgs, "EquipmentTypeIDs"), Integer()), {})
            objOwn.Rows.Add(objID, intID, Lookup("EquipmentTypes", intID, "EquipmentTypeDescription"), True)
        Next
        mobjStore.Persist()
        Return objID
    End Function

    ''' <summary>IClaims.SaveClaim: a claim saved without a claim date is dated the day it was created.</summary>
    Private Function SaveClaim(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objID As Object = Save(objMethod, PlanOf(objMethod), objArgs)
        Dim objClaim As DataRow = RowOf("Claims", objID)
        If objClaim IsNot Nothing AndAlso IsEmpty(objClaim("ClaimDateInt")) AndAlso Not IsDBNull(objClaim("CreatedDate")) Then
            objClaim("ClaimDateInt") = CInt(CDate(objClaim("CreatedDate")).ToString("yyyyMMdd"))
            mobjStore.Persist()
        End If
        Return objID
    End Function

    ''' <summary>
    ''' IMessageServer.SendMessage: stores the message, new and unread, for each recipient (the one
    ''' named, or each row of objDSRecipients; a row without a user name: every login of its
    ''' subscriber), from the acting user, with the payload DataSet as its XML.
    ''' </summary>
    Private Function SendMessage(ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objRecipients As New List(Of Object())
        If TypeOf Arg(objArgs, "DSRecipients") Is DataSet Then
            For Each objRow As DataRow In CType(Arg(objArgs, "DSRecipients"), DataSet).Tables(0).Rows
                objRecipients.Add({objRow("CompanyID"), objRow("SubscriberID"), objRow("UserName").ToString})
            Next
        ElseIf Arg(objArgs, "RecipientUserName") IsNot Nothing Then
            objRecipients.Add({Arg(objArgs, "RecipientCompanyID"), Arg(objArgs, "RecipientSubscriberID"), CStr(Arg(objArgs, "RecipientUserName"))})
        End If
        Dim objUsers As DataTable = mobjStore.Data.Tables("Users")
        Dim objSender As DataRow = objUsers.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) String.Equals(r("UserName").ToString, CStr(Arg(objArgs, "UserName")), StringComparison.OrdinalIgnoreCase))
        Dim objMessages As DataTable = mobjStore.Data.Tables("Messages")
        For Each objTo As Object() In objRecipients
            Dim strUsers As IEnumerable(Of String) = If(CStr(objTo(2)) <> "", {CStr(objTo(2))},
                objUsers.Rows.Cast(Of DataRow).Where(Function(r) CompareCell(r("CompanyID"), objTo(0), GetType(Integer)) = 0 AndAlso CompareCell(r("SubscriberID"), objTo(1), GetType(Integer)) = 0).Select(Function(r) r("UserName").ToString))
            For Each strUser As String In strUsers
                Dim objMessage As DataRow = objMessages.NewRow
                objMessage("MessageID") = mobjStore.NextID(objMessages)
                SetValue(objMessage, "CompanyID", objTo(0))
                SetValue(objMessage, "SubscriberID", objTo(1))
                objMessage("UserName") = strUser
                objMessage("MessageStatus") = "New"
                objMessage("IsRead") = False
                SetValue(objMessage, "MessagePayloadTypeID", Arg(objArgs, "PayloadTypeID"))
                objMessage("MessageReferenceID") = 0
                SetValue(objMessage, "OriginCompanyID", Arg(objArgs, "CompanyID"))
                SetValue(objMessage, "OriginSubscriberID", Arg(objArgs, "SubscriberID"))
                SetValue(objMessage, "OriginUserName", Arg(objArgs, "UserName"))
                If objSender IsNot Nothing Then
                    objMessage("OriginUserFirstName") = objSender("FirstName")
                    objMessage("OriginUserLastName") = objSender("LastName")
                End If
                SetValue(objMessage, "Note", Arg(objArgs, "Notes"))
                objMessage("CreatedDate") = Now
                objMessages.Rows.Add(objMessage)
                mobjStore.Data.Tables("MessagePayload").Rows.Add(objMessage("MessageID"), CType(Arg(objArgs, "DSPayload"), DataSet).GetXml)
            Next
        Next
        mobjStore.Persist()
        Return True
    End Function

End Class
