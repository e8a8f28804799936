' Handles creating, saving, deleting and cancelling a load on the load form, and also shows stop
' totals and stores print settings. NewLoadViaWizard calls NewLoad to reset the form and runs the
' new-load wizard against the shared mobjLoad. It then writes a server-issued ID into every LoadID
' column, fills missing PRO numbers on charge invoices, refreshes the screen and calls SaveLoad.
' SaveLoad keeps retrying the load object's own save, answering each validation warning with a
' prompt and setting a suppression flag before the next try. Most methods report errors through
' ShowErrorMsg and return False instead of throwing, and Option Compare Text makes string tests
' such as "Charge" and "LoadID" case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin.ClientObjects

Partial Public Class frmLoad
	Inherits frmTFBase

#Region " Controls "

#End Region

#Region " Methods "

    ''' <summary>
    ''' Recomputes the load totals first so the stop row read below holds current values, then shows
    ''' that stop's totals with fixed decimals. UpdateUI runs in Finally on both success and
    ''' failure.
    ''' </summary>
    Private Sub UpdateLoadStopTotals()

        '---need to sync the load stop objData object with the load object data,
        '-- in the sub screens.
        Try

            If Not mobjLoad.SyncLoadTotals(False) Then
                Throw New Exception("An error occurred updating load totals.")
            End If

            ' With no current stop, the zeros use the same decimal places as real values, e.g.
            ' cube shows "0.00" to match FormatNumber with 2 digits.
            If mobjDRStop Is Nothing Then
                lblStopOrderPalletsData.Text = "0"
                lblStopOrderPiecesData.Text = "0"
                lblStopOrderActualWeightData.Text = "0.0"
                lblStopOrderDimWeightData.Text = "0.0"
                lblStopOrderMileageData.Text = "0.0"
                lblStopOrderCubeData.Text = "0.00"
            Else
                ' FormatNumber rounds and adds digit grouping from regional settings, so a
                ' TotalActualWeight of 1234.56 shows as "1,234.6" with US-style settings.
                lblStopOrderPalletsData.Text = FormatNumber(mobjDRStop("TotalPallets"), 0)
                lblStopOrderPiecesData.Text = FormatNumber(mobjDRStop("TotalPieces"), 0)
                lblStopOrderActualWeightData.Text = FormatNumber(mobjDRStop("TotalActualWeight"), 1)
                lblStopOrderDimWeightData.Text = FormatNumber(mobjDRStop("TotalDimWeight"), 1)
                lblStopOrderMileageData.Text = FormatNumber(mobjDRStop("TotalMileage"), 1)
                lblStopOrderCubeData.Text = FormatNumber(mobjDRStop("TotalCube"), 2)
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)
            ' A failed sync locks the form read-only, and SaveLoad then refuses to save it.
            Me.IsReadOnly = True

        Finally
            Me.UpdateUI()
        End Try

    End Sub


    '---Either create a new load with the wizard or just create a new load.
    Function NewLoadViaWizard() As Boolean

        ' Cancelling the wizard closes the form and returns the default False through Exit
        ' Function. A failed save still returns True; it only keeps the router form from opening.
        Try

            Dim objLoads As BridaLin.ILoads
            Dim objLoadInvoices As BridaLin.ILoadInvoices

            Dim intLoadID As Integer
            Dim dtTemp As DataTable
            Dim objColumn As DataColumn
            Dim objRow As DataRow

            '---Cast the remoting objects.
            objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
            objLoadInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            '--Create the load with the wizard.
            Me.NewLoad(False)

            ' The wizard gets both this form and mobjLoad. ShowDialog blocks until the wizard
            ' closes, and its DialogResult then chooses one of three paths.
            Dim objNewLoadWizard As frmNewLoadWizard
            objNewLoadWizard = New frmNewLoadWizard

            objNewLoadWizard.LoadForm = Me

            Call objNewLoadWizard.SetLoadObject(mobjLoad)
            objNewLoadWizard.ReturnForm = Me
            objNewLoadWizard.ShowDialog(pfrmMDIMain)

            Dim bShowRouterLoad As Boolean


            ' Modified is cleared before Close so closing does not prompt to save a discarded
            ' load. Yes means open the router form after saving; any other non-cancel result, such
            ' as OK, saves without it.
            If objNewLoadWizard.DialogResult = DialogResult.Cancel Then
                Me.Modified = False
                Me.Close()
                Exit Function
            ElseIf objNewLoadWizard.DialogResult = DialogResult.Yes Then
                bShowRouterLoad = True
            Else
                bShowRouterLoad = False
            End If


            '--The load will have a temporary negative LoadID that will be changes when the 
            '-- Load object is saved.  We have to update all of the LoadIDs in the IDs collection

            intLoadID = objLoads.GetNewLoadID(pRequestSettings)  '--New group of load IDs
            ' In each table, the first column named LoadID has that value overwritten in every
            ' row, then Exit For moves on to the next table. For example, three stop rows holding
            ' a temporary -1 all receive the new ID.
            For Each dtTemp In mobjLoad.LoadDataSet.Tables
                For Each objColumn In dtTemp.Columns
                    If objColumn.ColumnName = "LoadID" Then
                        For Each objRow In dtTemp.Rows
                            objRow(objColumn.ColumnName) = intLoadID
                        Next
                        Exit For
                    End If
                Next
            Next

            '---Get the pro numbers for the charge load invoices that are
            '-- missing it.
            For Each objRow In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                ' Only charge invoices get numbers, and the late-bound comparison also matches
                ' "charge". Trim makes a PRO number of spaces count as missing.
                If objRow("LoadInvoiceType") = "Charge" Then
                    If Trim(Nz(objRow("PRONumber"))) = "" Then

                        ' The request sends the whole load dataset and the invoice's agent
                        ' contact, using 0 when that contact is missing. An empty result aborts
                        ' the rest, so no refresh or save happens and the method returns False.
                        dtTemp = objLoadInvoices.GetNewPRONumber(
                            pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadDataSet,
                            pobjUser.PRONumberType, Nz(objRow("AgentContactID"), 0)).Tables(0)
                        If dtTemp.Rows.Count = 0 Then
                            Throw New Exception("An error occurred retrieving a new pro number.")
                        End If

                        objRow("PRONumber") = dtTemp.Rows(0)("PRONumber")

                    End If
                End If
            Next

            '--Refresh the user form with the new load object 
            '-- and dataset information
            RefreshScreenFromLoadObject(True, True)

            '---Save the Load.
            If Not SaveLoad(True) Then bShowRouterLoad = False

            objNewLoadWizard = Nothing

            ' The router flag ends up True only when the wizard returned Yes and the save
            ' succeeded.
            If bShowRouterLoad Then
                mbShowRouterForm = True
            Else
                mbShowRouterForm = False
            End If

            Return True

        Catch ex As Exception

            ShowErrorMsg(ex, False)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Populating is raised for the whole reset and put back to its earlier value in Finally, so a
    ''' caller that was already populating keeps that state.
    ''' </summary>
    Function NewLoad(Optional ByVal bGenerateNewLoadID As Boolean = True) As Boolean
        Dim bOldPopulating As Boolean
        Try
            bOldPopulating = Me.Populating
            Me.Populating = True

            Dim intDefaultLoadTypeID As Integer
            If Nz(pobjUser.DefaultLoadTypeID, 0) <> 0 Then
                intDefaultLoadTypeID = pobjUser.DefaultLoadTypeID
            Else
                If Me.cboLoadType.SelectedItem Is Nothing Then
                    intDefaultLoadTypeID = 0
                Else
                    intDefaultLoadTypeID = DirectCast(Me.cboLoadType.SelectedItem, basStringUtils.ComboItem).ID
                End If
            End If

            mbGenerateNewLoadID = bGenerateNewLoadID
            Me.LoadID = 0

            '--Default the BillToContactID for this brokerage load if applicable
            If mobjLoad.LoadDataRow("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Brokerage Then
                ' The bill-to default applies only to brokerage loads that have no bill-to yet.
                ' The preference key is "K" plus the type ID, e.g. ID 3 gives "K3". Any lookup
                ' exception, such as a missing key, yields 0 and leaves the bill-to unchanged.
                If Me.iBillToContactID = 0 Then
                    Dim intBillToContactID As Integer
                    Try
                        intBillToContactID =
                            pobjUser.LoadTypePreferences("K" & mobjLoad.LoadDataRow("LoadTypeID")).BillAsContactID
                        If intBillToContactID = 0 Then
                            intBillToContactID = 0
                        End If
                    Catch ex As Exception
                        intBillToContactID = 0
                    End Try
                    If intBillToContactID > 0 Then
                        Me.iBillToContactID = intBillToContactID
                    End If
                End If
            End If

            Modify()

            Return True

        Catch ex As Exception

            ShowErrorMsg(ex)
            Return False

        Finally
            Me.Populating = bOldPopulating
            UpdateUI()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only after mobjLoad.SaveLoad succeeds. A declined prompt or an unexplained
    ''' failure leaves through Exit Function and returns False. Finally restores the cursor,
    ''' refreshes the UI and disposes of any POD form created in the loop.
    ''' </summary>
    Public Function SaveLoad(Optional ByVal bSuppressPODMessage As Boolean = True) As Boolean

        Dim objPODForm As frmLoadPODs
        Dim Result As MsgBoxResult
        Dim bSuppressAddressChecking As Boolean
        Dim bSuppressDuplicateOrderMessage As Boolean
        Dim bAllowNoPODs As Boolean

        Dim strValidationWarning As String
        Dim strValidationWarningType As String

        Try

            If Me.IsReadOnly Then Throw New Exception("Unable to save a read-only load.")

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Stops are renumbered and screen values accepted before the first save attempt, so
            ' validation sees the user's latest edits.
            RenumberStops()

            '---First accept screen values.  This will cancel any text boxes 
            '-- that were doubleclicked and will call the lostfocus events.
            Me.AcceptScreenValues()

            Me.UpdateUI()

            ' The three flags start False on each call and only turn True as the user answers.
            ' Each retry passes them back, so a warning already accepted is not raised again. For
            ' example, a "Validation" warning answered Yes makes the next attempt skip address
            ' checking.
            bSuppressAddressChecking = False
            bSuppressDuplicateOrderMessage = False
            bAllowNoPODs = False
            Do While Not mobjLoad.SaveLoad(bSuppressAddressChecking, bSuppressDuplicateOrderMessage, bAllowNoPODs, strValidationWarning, strValidationWarningType)

                ' A failure with no warning text has nothing for the user to resolve, so the save
                ' ends with False.
                If strValidationWarning <> "" Then

                    Select Case strValidationWarningType
                        Case "Validation"
                            Result = MsgBox(strValidationWarning & vbCrLf & "Continue?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                            If Result = MsgBoxResult.Yes Then
                                bSuppressAddressChecking = True
                            Else
                                Exit Function
                            End If

                        ' The answer here is reversed: Yes cancels the save, while No retries with
                        ' the duplicate-order check suppressed.
                        Case "Unlinked Orders"
                            Result = MsgBox(strValidationWarning, MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                            If Result = MsgBoxResult.Yes Then
                                Exit Function
                            Else
                                bSuppressDuplicateOrderMessage = True
                            End If

                        Case "Missing POD"
                            ' When bSuppressPODMessage is True, the default and what
                            ' NewLoadViaWizard passes, the question is skipped and the POD form
                            ' opens directly.
                            If bSuppressPODMessage Then
                                Result = MsgBoxResult.Yes
                            Else
                                Result = MsgBox(strValidationWarning, MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                            End If

                            If Result = MsgBoxResult.Yes Then
                                '--Show the POD form.
                                If Not objPODForm Is Nothing Then
                                    objPODForm.Dispose()
                                End If
                                objPODForm = New frmLoadPODs
                                objPODForm.Text = "Please enter a delivery date for each order."
                                objPODForm.IsReadOnly = IsReadOnly
                                objPODForm.ReturnForm = Me
                                objPODForm.SetLoadDataSet(mobjLoad.LoadDataSet)
                                objPODForm.SetActiveTab("PODS")
                                Result = objPODForm.ShowDialog(pfrmMDIMain)
                                ' The DialogResult is compared with MsgBoxResult values, which
                                ' Option Strict Off allows because OK and Cancel share the same
                                ' numbers in both enums. Cancel ends the save. OK reloads the
                                ' screen values and the loop retries with missing PODs still
                                ' checked.
                                If Result = MsgBoxResult.Cancel Then
                                    Exit Function
                                ElseIf Result = MsgBoxResult.OK Then
                                    '--Load up the form with any changes
                                    Me.AcceptScreenValues()
                                End If
                            Else
                                ' The user chose not to enter delivery dates, so the next attempt
                                ' lets the load save without PODs.
                                bAllowNoPODs = True
                            End If
                    End Select
                Else
                    '--Return false on all other errors.
                    Exit Function
                End If

            Loop

            '---Put the load ID in the form.  mobjLoad.LoadID could be negative.
            Me.LoadID = mobjLoad.LoadDataRow("LoadID")

            Return True

        Catch ex As Exception

            ShowErrorMsg(ex)
            Return False

        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Call UpdateUI()

            If Not objPODForm Is Nothing Then
                objPODForm.Dispose()
            End If
            objPODForm = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The form closes only when the server reports the delete succeeded. Otherwise it stays open
    ''' and is refreshed. If the server returns False, no message is shown and the write lock is not
    ''' released here.
    ''' </summary>
    Public Sub DeleteLoad()

        Dim bDeleteResult As Boolean

        Try

            bDeleteResult = False
            ' A YesNo box returns only Yes or No, so any answer other than No goes on to the
            ' delete.
            If MsgBox("Are you sure you want to delete this load?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            '---Make sure I have the lock before trying to delete it.
            Try
                If Not mobjLoad.RenewWriteLock Then
                    Throw New Exception("Renew lock failed.")
                End If

            Catch ex2 As Exception
                ' Any renew failure, whether it returns False or throws, is rewrapped so the user
                ' sees why the delete could not run.
                Throw New Exception("This load could not be deleted because of the following reason:" & vbCrLf & ex2.Message)
            End Try

            ' The delete uses the LoadID in the load's data row and passes the user's name along
            ' with the company and subscriber.
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).DeleteLoad _
                (pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadDataRow("LoadID"), pobjUser.UserName) Then
                mobjLoad.ReleaseWriteLock(False)
                bDeleteResult = True
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            If bDeleteResult Then
                Me.Modified = False  '--No changes to prompt to save
                Me.Close()
            Else
                Me.UpdateUI()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A load that was never saved is simply closed. An existing load is unlocked and marked
    ''' unmodified before LoadID is set again, which reloads it.
    ''' </summary>
    Public Sub CancelLoad()
        If AddNew Then '--make sure I don't have a new load with a higher key.
            Me.Close()
        Else
            '---Release the write lock.  Don't really unlock all of the fields.
            mobjLoad.ReleaseWriteLock(True)
            '--Make sure nothing is marked as modified.
            Modified = False
            '--Reload the load
            Me.LoadID = mobjLoad.LoadID
            Call UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Only stores the print choices in form fields for later printing and does not validate them.
    ''' The reports array is kept by reference, so later changes the caller makes to it are seen
    ''' here.
    ''' </summary>
    Public Sub SetPrintParameters(ByVal strReports() As String, ByVal strComments As String,
        ByVal intChargeLoadInvoiceID As Integer, ByVal intCostLoadInvoiceID As Integer,
        ByVal intBillOfLadingID As Integer, ByVal bPreview As Boolean)

        Try
            mstrPrintReports = strReports
            mstrPrintComments = strComments
            mintPrintChargeLoadInvoiceID = intChargeLoadInvoiceID
            mintPrintCostLoadInvoiceID = intCostLoadInvoiceID
            mintPrintBillOfLadingID = intBillOfLadingID
            mbPrintPreview = bPreview

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    '---Sets the email script information on the print load form.
    Private Sub SetPrintLoadEmailScript(ByRef frm As frmPrintLoad)

        ' Each value stays "" when no matching row exists.
        Dim strEmailOrderNumber As String = ""
        Dim strPickupCity As String = ""
        Dim strDeliveryCity As String = ""

        '---Get the pickup city.
        Dim drTemp() As DataRow
        ' The pickup city comes from the 'P' stop with the lowest StopSequence, and the delivery
        ' city from the 'D' stop with the highest. With P at 1, D at 2 and D at 3, the stop at 3
        ' is the delivery.
        drTemp = mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff='P'", "StopSequence")
        If drTemp.Length > 0 Then
            strPickupCity = drTemp(0)("StopCity").ToString & ", " & drTemp(0)("StopState").ToString
        End If

        '---Get the delivery city.
        drTemp = mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff='D'", "StopSequence DESC")
        If drTemp.Length > 0 Then
            strDeliveryCity = drTemp(0)("StopCity").ToString & ", " & drTemp(0)("StopState").ToString
        End If

        '---Get the email.
        drTemp = mobjLoad.LoadDataSet.Tables("LoadOrders").Select("", "OrderSequence")
        ' An empty filter selects every order row, so this takes the contact email of the order
        ' with the lowest OrderSequence.
        If drTemp.Length > 0 Then
            strEmailOrderNumber = drTemp(0)("OrderContactPersonEmail").ToString
        End If

        '--Set the Email text
        frm.SetEmailScriptInfo(strEmailOrderNumber, strPickupCity, strDeliveryCity)

    End Sub

#End Region

End Class
