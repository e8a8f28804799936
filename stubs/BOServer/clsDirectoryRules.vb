' Stand-in for the product's business-object server: rules of the directory lists, the quick find
' and the messages that no generic rule gives (see README.md).
Imports System.Reflection

Partial Public Class clsAnswers

    ''' <summary>A Get as the generic rule answers it, each row of its first table then completed by objFill.</summary>
    Private Function GetFilled(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg), ByVal objFill As Action(Of DataRow)) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        Dim objDS As DataSet = Query(objPlan, objArgs, objMethod.Name.StartsWith("Find"))
        For Each objRow As DataRow In objDS.Tables(0).Rows
            objFill(objRow)
        Next
        objDS.AcceptChanges()
        Return Shape(objMethod, objPlan, objDS)
    End Function

    ''' <summary>IContacts.FindDistributionLists: each list with its number of recipients.</summary>
    Private Function FindDistributionLists(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objRecipients As DataTable = mobjStore.Data.Tables("DistributionListRecipients")
        Return GetFilled(objMethod, objArgs, Sub(r) r("NumberOfRecipients") = objRecipients.Select("DistributionListID = " & CInt(r("DistributionListID"))).Length)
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
