Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects.clsClientProperties
Imports System.Data.SqlClient

Namespace ClientObjects
	Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

#Region "Private Variables"
#End Region

#Region "GET methods"
#Region "Setup Functions"
        ''' <summary>
        ''' Builds a stop row for the current load without adding it to LoadStops. The caller must
        ''' add it before creating the next stop, because the sequence and previous-stop lookup are
        ''' both based on the table's current row count.
        ''' </summary>
        Public Function CreateNewStopRow(ByVal strPickupOrDropoff As String) As DataRow
            Dim objNewRow As DataRow
            Dim objPreviousStopRow As DataRow

            Try
                'Create a new row in the datatable.
                objNewRow = mobjDSLoad.Tables("LoadStops").NewRow()

                'Initialize any values that need to be initialized.
                With objNewRow
                    .Item("LoadID") = LoadDataRow("LoadID")
                    .Item("LoadStopID") = 0 'Usually wouldn't need to initialize this value, but because of the order or data setting during the 'add stops' process, this setting needs to be initialized
                    .Item("PickupOrDropoff") = strPickupOrDropoff
                    ' The begin date defaults to today. Its time text starts empty rather than
                    ' null.
                    .Item("PickupOrDropoffDateTimeBeginInt") = clsDataFunctions.ConvertDateToInteger(DateTime.Now())
                    .Item("PickupOrDropoffDateTimeBeginTime") = ""
                    'A null StopCountry value causes Impulse to throw an InvalidOperationException error.
                    .Item("StopCountry") = mobjUserInfo.DefaultCountry
                    ' The equipment type defaults from the user's settings, like the country.
                    .Item("EquipmentTypeID") = mobjUserInfo.DefaultEquipmentTypeID

                    'Set a few pre-set values, only if this is not the first stop.
                    Dim intStopSequence As Integer = mobjDSLoad.Tables("LoadStops").Rows.Count + 1
                    ' StopSequence is one more than the rows already in the table. With two stops
                    ' present, the new stop gets 3 and copies its agent fields from Rows(1), the
                    ' last row in the table.
                    .Item("StopSequence") = intStopSequence
                    If intStopSequence > 1 Then
                        objPreviousStopRow = mobjDSLoad.Tables("LoadStops").Rows(intStopSequence - 2)
                        If objPreviousStopRow Is Nothing Then
                            Throw New Exception("Error getting previous stop information from underlying data.")
                        Else
                            'These values were tested in Dec 2009, white box testing of the PM3.  
                            .Item("AgentContactID") = objPreviousStopRow("AgentContactID")
                            .Item("AgentContactCode") = objPreviousStopRow("AgentContactCode")
                            .Item("AgentContactName") = objPreviousStopRow("AgentContactName")
                            .Item("AgentContactPersonName") = objPreviousStopRow("AgentContactPersonName")
                            .Item("AgentContactPersonPhone") = objPreviousStopRow("AgentContactPersonPhone")
                        End If
                    End If
                End With

                Return objNewRow
            Catch ex As Exception
                Throw ex
            Finally
                objPreviousStopRow = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds an item row under the order whose LoadOrderScreenID is passed. LoadOrders must be
        ''' keyed on LoadOrderScreenID for Rows.Find to work. The row is returned unattached.
        ''' </summary>
        Public Function CreateNewOrderItemRow(ByVal intLoadOrderScreenID As Integer) As DataRow
            Try
                'Locate the order with the passed-in order key
                Dim objOrderRow As DataRow = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objOrderRow Is Nothing Then
                    Throw New Exception("Could not find order in underlying dataset.")
                End If

                'Create a new row in the datatable.
                Dim objNewRow As DataRow = mobjDSLoad.Tables("LoadOrderItems").NewRow()
                objNewRow("LoadOrderItemID") = 0
                objNewRow("LoadID") = LoadDataRow("LoadID")
                ' An order that has not been saved has no LoadOrderID, so 0 is stored.
                ' LoadOrderScreenID still links the item to its order.
                objNewRow("LoadOrderID") = clsStringFunctions.Nz(objOrderRow("LoadOrderID"), 0)
                objNewRow("LoadOrderScreenID") = intLoadOrderScreenID
                Return objNewRow
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Same lookup and linking as CreateNewOrderItemRow, but for an accessorial row.
        ''' </summary>
        Public Function CreateNewOrderAccessorialRow(ByVal intLoadOrderScreenID As Integer) As DataRow
            Try
                'Locate the order with the passed-in order key
                Dim objOrderRow As DataRow = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objOrderRow Is Nothing Then
                    Throw New Exception("Could not find order in underlying dataset.")
                End If

                'Create a new row in the datatable.
                Dim objNewRow As DataRow = mobjDSLoad.Tables("LoadOrderAccessorials").NewRow()
                objNewRow("LoadOrderID") = clsStringFunctions.Nz(objOrderRow("LoadOrderID"), 0)
                objNewRow("LoadOrderScreenID") = intLoadOrderScreenID

                Return objNewRow
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns "" on success, or the error text. Failures never throw to the caller. A
        ''' read-only freight bill is refused before anything is touched.
        ''' </summary>
        Public Function RemoveInvoiceFromLoad(ByVal intLoadInvoiceScreenID As Integer) As String
            Try
                'Make sure all of the order and stop-order records are deleted/updated before we delete the associated order
                Dim strStatus As String = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, intLoadInvoiceScreenID, "LoadInvoice", mobjUserInfo)
                If strStatus <> "" Then
                    Throw New Exception(strStatus)
                End If

                ' Delete drops a row that was added but never saved. A saved row is marked
                ' Deleted, so the database delete happens on the next update.
                Dim objRow As DataRow = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If objRow Is Nothing Then
                    Throw New Exception("Could not find selected PRO in underlying data table.")
                Else
                    'Remove it from the data table.
                    objRow.Delete()
                End If

                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
            End Try
        End Function

        ''' <summary>
        ''' Deletes every charge under the freight bill through the LoadInvoicesToLoadInvoiceCharges
        ''' relation. Like RemoveInvoiceFromLoad, it returns "" or the error text.
        ''' </summary>
        Public Function RemoveLoadInvoiceChargesFromLoadInvoice(ByVal intLoadInvoiceScreenID As Integer) As String
            Try
                'Make sure all of the order and stop-order records are deleted/updated before we delete the associated order
                Dim strStatus As String = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, intLoadInvoiceScreenID, "LoadInvoice", mobjUserInfo)
                If strStatus <> "" Then
                    Throw New Exception(strStatus)
                End If

                Dim objParentRow As DataRow = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If objParentRow Is Nothing Then
                    Throw New Exception("Could not find selected freight bill in underlying data table.")
                Else
                    Dim objRow As DataRow
                    For Each objRow In objParentRow.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                        'This will allow us to handle the condition where the row is already in a deleted state individually.
                        If objRow.RowState <> DataRowState.Deleted Then
                            'Remove it from the data table.
                            objRow.Delete()
                        End If
                    Next
                End If

                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
            End Try
        End Function

        ''' <summary>
        ''' Deletes every order link under the freight bill through the
        ''' LoadInvoicesToLoadInvoiceOrders relation. Like RemoveInvoiceFromLoad, it returns "" or
        ''' the error text.
        ''' </summary>
        Public Function RemoveLoadInvoiceOrdersFromLoadInvoice(ByVal intLoadInvoiceScreenID As Integer) As String
            Try
                'Make sure all of the order and stop-order records are deleted/updated before we delete the associated order
                Dim strStatus As String = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, intLoadInvoiceScreenID, "LoadInvoice", mobjUserInfo)
                If strStatus <> "" Then
                    Throw New Exception(strStatus)
                End If

                Dim objParentRow As DataRow = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If objParentRow Is Nothing Then
                    Throw New Exception("Could not find selected freight bill in underlying data table.")
                Else
                    Dim objRow As DataRow
                    For Each objRow In objParentRow.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                        'This will allow us to handle the condition where the row is already in a deleted state individually.
                        If objRow.RowState <> DataRowState.Deleted Then
                            'Remove it from the data table.
                            objRow.Delete()
                        End If
                    Next
                End If

                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
            End Try
        End Function

        ''' <summary>
        ''' Builds an unattached freight bill row. Only a "Charge" row gets a carrier, a PRO number,
        ''' approved payment status and contact terms. Any other type is a 3P row with a blank PRO
        ''' number and New status.
        ''' </summary>
        Public Function CreateNewInvoiceRow(ByVal strLoadInvoiceType As String) As DataRow
            Dim objNewRow As DataRow
            Dim objLoadInvoices As ILoadInvoices
            Dim objTFConnectors As ITFConnectors
            Dim objContacts As IContacts
            Dim dt As DataTable = Nothing

            Try
                objLoadInvoices = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin"))
                objTFConnectors = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.ITFConnectors,BridaLin"))
                objContacts = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

                'Create a new row in the datatable.
                objNewRow = mobjDSLoad.Tables("LoadInvoices").NewRow()
                objNewRow("LoadInvoiceID") = 0
                objNewRow("LoadID") = LoadDataRow("LoadID")
                objNewRow("InvoiceStatus") = "Open"
                ' This default date is replaced by the PRO service's date for Charge rows.
                objNewRow("PRODateInt") = clsDataFunctions.ConvertDateToInteger(Today)
                objNewRow("BillToContactID") = 0
                objNewRow("AgentContactID") = 0

                'only init the agent if this is a charge
                objNewRow("LoadInvoiceType") = strLoadInvoiceType
                If strLoadInvoiceType = "Charge" Then
					'use user pref directly
					Dim strDefCarrier As String = "0"
					Dim objPref As clsUserLoadTypePreference
					Try
                        ' Preferences are keyed by "K" plus the load type ID. A missing
                        ' preference, or any lookup error, leaves the carrier at "0".
                        objPref = mobjUserInfo.LoadTypePreferences("K" & LoadDataRow("LoadTypeID"))
                        strDefCarrier = objPref.BillAsContactID
						If strDefCarrier Is Nothing Then strDefCarrier = "0"
					Catch ex As Exception
						strDefCarrier = "0"
					End Try

					' This carrier is also the one passed to the PRO number request and the
					' contact lookup below.
					objNewRow("AgentContactID") = CInt(strDefCarrier)

					dt = objLoadInvoices.GetNewPRONumber(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, mobjDSLoad, mobjUserInfo.PRONumberType, CInt(strDefCarrier)).Tables(0)
					' An empty result stops row creation. No row is returned without a PRO number.
					If dt.Rows.Count = 0 Then Throw New Exception("An error occurred retrieving a new pro number.")
                    objNewRow("PRONumber") = dt.Rows(0).Item("PRONumber")
                    objNewRow("PRODateInt") = dt.Rows(0).Item("PRODateInt")
                    objNewRow("MethodOfPayment") = "PPD"
                    objNewRow("PaymentStatusID") = clsTFEnums.PaymentStatus.Approved
                    objNewRow("PaymentStatus") = "Approved"

                    'get carrier service type from contact screen
                    dt = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(objNewRow("AgentContactID")), False).Tables(0)
                    ' Service type and payment terms are copied only when exactly one contact row
                    ' comes back. Otherwise they keep their defaults. A null value from the
                    ' contact becomes 0.
                    If dt.Rows.Count = 1 Then
                        objNewRow("AgentContactServiceID") = clsStringFunctions.Nz(dt.Rows(0).Item("ContactServiceID"), 0)
                        objNewRow("PaymentTerms") = clsStringFunctions.Nz(dt.Rows(0).Item("PaymentTerms"), 0)
                    End If

                Else
                    'invoice fields
                    objNewRow("PRONumber") = ""
                    Dim intLoadType As Integer = CInt(LoadDataRow("LoadTypeID"))
                    objNewRow("PaymentStatusID") = clsTFEnums.PaymentStatus.New
                    objNewRow("PaymentStatus") = "New"
                    objNewRow("MethodOfPayment") = "3P"
                End If

                Return objNewRow
            Catch ex As Exception
                Throw ex
            Finally
                objLoadInvoices = Nothing
                ' The values were already copied into objNewRow, so the lookup table can be
                ' released here.
                If dt IsNot Nothing Then dt.Dispose()
                dt = Nothing
            End Try
        End Function

#End Region
#End Region

	End Class
End Namespace
