' Saves, deletes and cancels an audit invoice, working on the data rows the form holds for the
' audit, invoice, orders, pickup and dropoff, and on the load object that owns their dataset. A
' save checks required fields and copies control values into the dataset. It then commits them
' locally, checks billing data and required codes, saves through the load, and reloads or resets
' the form. A delete checks read-only status and renews the write lock before calling a remote
' audits interface, then closes the form. Option Compare Text makes every string comparison here
' ignore case.
Option Compare Text
Imports BridaLin.ClientObjects
Imports BridaLin.clsTFEnums
Partial Public Class frmAuditInvoice
    Inherits frmTFBase

#Region "Class Level Variable Declarations"

#End Region

#Region "UI Methods"

    ''' <summary>
    ''' Returns True only after the save and form refresh succeed; every Exit Function path returns
    ''' the default False, and thrown validation messages are shown before False is returned.
    ''' </summary>
    Public Function SaveAuditInvoice() As Boolean
        Try

            Dim intCarrierContactID, intOrderContactID As Integer
            ' Nz turns a null contact into 0, so null and zero both fail, and any single order row
            ' without a contact blocks the save.
            For Each objDROrderCurrent As DataRow In mobjDROrders
                If Nz(objDROrderCurrent.Item("OrderContactID"), 0) = 0 Then
                    Throw New Exception("Please specify the order contact.")
                End If
            Next
            If Nz(mobjDRAudit.Item("AuditProfileID"), 0) = 0 Then
                Throw New Exception("This audit cannot be saved because the audit profile has not been determined.")
            End If


            If mobjDRInvoice.Item("BillToContactID") = 0 Then Throw New Exception("Please specify the bill to contact.")
            If mobjDRInvoice.Item("AgentContactID") = 0 Then Throw New Exception("Please specify the carrier.")
            'check if PRO is blank -- if so throw exception
            If Trim(txtPRONumber.Text) = "" Then Throw New Exception("Please specify the PRO number.")
            If datPRODate.Value = Nothing Then Throw New Exception("Please specify the PRO date.")
            ' A reason is needed for any status other than Approved or EDI In; thanks to Option
            ' Compare Text, "approved" also counts as Approved.
            If cboPaymentStatusReason.Text = "" And cboPaymentStatus.Text <> "Approved" And cboPaymentStatus.Text <> "EDI In" Then
                Throw New Exception("Please select a reason for the audit status '" & cboPaymentStatus.Text & "'.")
            End If

            CheckForDuplicatePRONumber()

            ' If the PRO box is blank after the duplicate check, the save stops silently with
            ' False.
            If Trim(txtPRONumber.Text) = "" Then Exit Function


            If Not UpdateDataSetValues() Then Exit Function

            ' Control values are copied into the rows first and then committed, so the checks
            ' below read the edited values.
            mobjLoad.LoadDataSet.AcceptChanges()
            'check for invalid data, such as bill from = bill to and assign focus
            'when found
            If Not clsDataFunctions.ValidateBillingInformation(Nz(mobjDRInvoice.Item("LoadInvoiceType")), CInt(Nz(mobjLoad.LoadDataSet.Tables("Loads").Rows(0).Item("LoadTypeID"), 0)), Nz(mobjDRInvoice.Item("MethodOfPayment")), Trim(Nz(mobjDRInvoice.Item("PRONumber"))), CInt(Nz(mobjDROrders(0).Item("OrderContactID"), 0)), CInt(Nz(mobjDROrders(0).Item("ParentOrderContactID"), 0)), CInt(Nz(mobjDRPickup.Item("StopContactID"), 0)), CInt(Nz(mobjDRPickup.Item("ParentStopContactID"), 0)), CInt(Nz(mobjDRDropoff.Item("StopContactID"), 0)), CInt(Nz(mobjDRDropoff.Item("ParentStopContactID"), 0)), CInt(Nz(mobjDRInvoice.Item("BillToContactID"), 0)), CInt(Nz(mobjDRInvoice.Item("ParentBillToContactID"), 0))) Then Exit Function

            ' Make sure the invoice codes are populated with a supporting value if they are required
            If mobjDRInvoice.Item("PaymentStatusID") = PaymentStatus.Approved Then
                ' A null CodeValue yields an empty string from ToString, so null and empty both
                ' trigger the required-code error.
                For Each objDRCurrent As DataRow In mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").Rows
                    If Convert.ToBoolean(Nz(objDRCurrent.Item("IsRequired"), False)) = True Then
                        If objDRCurrent.Item("CodeValue").ToString = "" Then
                            Throw New Exception("Code " & objDRCurrent.Item("CodeName").ToString & " is required.")
                        End If
                    End If
                Next
            End If
            ' when the customer amount is less than the audit pay amount, warn the user.
            If mstrAuditProfileBillingMethod = "Customer Pricing" Then
                ' Null amounts count as 0; for example, CustomerAmount 90 and PayAmount 100 prompt
                ' the user, and answering No returns False.
                If Nz(mobjDRAudit.Item("CustomerAmount"), 0) < Nz(mobjDRAudit.Item("PayAmount"), 0) Then
                    If MsgBox("Customer Price is less than Pay Amount. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Function
                    End If
                End If
            End If
            ' Index 0 holds the audit ID and index 1 the invoice ID; index 2 goes where
            ' CancelAuditInvoice passes the LoadID.
            Dim aintReturn() As Integer
            Dim strWarningMessage, strResponsibleParty As String

            strWarningMessage = ""
            mobjLoad.CurrentAuditScreenID = CInt(mobjDRAudit.Item("AuditScreenID"))
            ' The first attempt passes False; only warnings from the "Validation" party may be
            ' confirmed, which retries with True, while other warning sources throw.
            If mobjLoad.SaveLoad(False, True, True, strWarningMessage, strResponsibleParty, False) Then
                aintReturn = mobjLoad.SaveAuditLoadReturnArray
            ElseIf strWarningMessage <> "" Then
                If strResponsibleParty = "Validation" Then
                    If MsgBox(strWarningMessage & vbNewLine & "Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                        If mobjLoad.SaveLoad(True, True, True, strWarningMessage, strResponsibleParty, False) Then
                            aintReturn = mobjLoad.SaveAuditLoadReturnArray
                        Else
                            Throw New Exception("Save failed for an unexpected reason.")
                        End If
                    Else
                        Return False
                    End If
                Else
                    Throw New Exception("Save failed with unexpected warnings.")
                End If
            End If
            ' The saved keys are written back so the refreshed form refers to the stored audit and
            ' invoice.
            mobjDRAudit.Item("AuditID") = aintReturn(0)
            mobjDRInvoice.Item("LoadInvoiceID") = aintReturn(1)
            pstrMostRecentOrderNumber = mobjDROrders(0).Item("OrderNumber").ToString
            ' An unparsable mileage is ignored and the previous pdecMostRecentBillableMileage
            ' value is kept.
            Try
                pdecMostRecentBillableMileage = Decimal.Parse(mobjDRInvoice.Item("BillableMileage").ToString)
            Catch
            End Try

            ' For a new load, answering Yes starts a blank audit but carries over the carrier and
            ' order contact, so the next audit mainly needs a new PRO.
            If mbIsNewLoad Then
                If MsgBox("Audit saved. Would you like to create another?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    SetAuditInvoice(aintReturn(0), aintReturn(1), aintReturn(2), False)
                Else
                    ' These IDs are captured before SetAuditInvoice(0, 0, 0, False) replaces the
                    ' rows they come from.
                    intCarrierContactID = CInt(Nz(mobjDRInvoice.Item("AgentContactID"), 0))
                    intOrderContactID = CInt(Nz(mobjDROrders(0).Item("OrderContactID"), 0))
                    SetAuditInvoice(0, 0, 0, False)
                    OrderContactID = intOrderContactID
                    AgentContactID = intCarrierContactID
                    txtPRONumber.Focus()
                End If
            Else
                SetAuditInvoice(aintReturn(0), aintReturn(1), aintReturn(2), False)
            End If
            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Closes the form only when the remote delete reports success; otherwise it stays open and is
    ''' refreshed.
    ''' </summary>
    Public Sub DeleteAuditInvoice()
        Dim strMessage As String
        Dim blnModified As Boolean

        Try
            blnModified = False

            ' A non-empty message means the invoice row is read-only for this user, and that
            ' message is shown instead of deleting.
            strMessage = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mintLoadInvoiceScreenID, "LoadInvoice", pobjUser.UserInfo)
            If strMessage <> "" Then Throw New Exception(strMessage)

            If MsgBox("Are you sure you want to delete this audit?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            Try
                ' The lock is renewed before the delete, and any failure is rewrapped with the
                ' audit-specific explanation.
                If Not mobjLoad.RenewWriteLock() Then
                    Throw New Exception("Renew lock failed.")
                End If

            Catch ex As Exception
                Throw New Exception("This audit could not be deleted because of the following reason:" & vbNewLine & ex.Message)
            End Try
            Dim objTypedInterface As BridaLin.IAudits
            objTypedInterface = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin")), BridaLin.IAudits)

            If objTypedInterface.DeleteAudit(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(mobjDRAudit.Item("AuditID")), pobjUser.UserName) Then
                ' The lock is released only after a successful delete, passing False where
                ' CancelAuditInvoice passes True.
                mobjLoad.ReleaseWriteLock(False)
                blnModified = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Finally also runs when the user declines the confirmation, so UpdateUI runs on that
            ' path too.
            If blnModified = True Then
                Me.Modified = False
                Me.Close()

            Else
                UpdateUI()
            End If
        End Try

    End Sub


    Public Sub CancelAuditInvoice()
        Try
            ' New loads skip releasing the write lock; existing ones release it with True.
            If Not mbIsNewLoad Then
                mobjLoad.ReleaseWriteLock(True)
            End If
            ' An AuditID of 0 means the audit was never saved, so the form closes; otherwise it
            ' reloads the saved audit and discards the edits.
            If mobjDRAudit.Item("AuditID") = 0 Then
                Me.Close()
            Else
                SetAuditInvoice(CInt(mobjDRAudit.Item("AuditID")), CInt(mobjDRInvoice.Item("LoadInvoiceID")), CInt(mobjDRInvoice.Item("LoadID")), False)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

End Class
