' Printing and interface-state logic for the load editing form. PrintLoad can open a print dialog
' bound to this form, then walks the report names in mstrPrintReports. For each one it fetches the
' report definition from a remote reports service and passes it, with a parameter collection, to
' the main MDI window to print. UpdateUI rebuilds the enabled and visible state of links, tabs,
' menu items and the application-wide File functions from the load status, the read-only and
' add-new flags and the list-view selections. SetLoadObject swaps in a load object and repopulates
' the screen. Option Compare Text makes string matches here case-insensitive, such as report names
' and the pickup flag.
Option Compare Text
Option Explicit On

Imports System.ComponentModel
Imports TFConnect.basStringUtils

Imports TFControl.ctlToolStripButton
Imports TFControl.ctlToolStrip
Imports TFControl.ctlForm
Imports TFControl.ctlMenuNode
Imports TFControl.ctlOutlookBar
Imports TFControl.ctlLinkLabel
Imports TFControl.ctlDataNavigator
Imports TFControl.ctlCheckLabel

Imports TFControl.frmEdit
Imports TFControl.ctlTextBoxEdit
Imports TFControl.ctlComboEdit
Imports TFControl.ctlMSFlexGrid
Imports TFControl.ctlDateEdit
Imports TFControl.ctlCheckboxEdit
Imports TFControl.frmCustomerEditorSingleton

Imports TFControl.ctlLoadStopOrderEditor
Imports TFControl.ctlLoadStopOrderEditor.LoadStopOrderEventArgs

Imports TFConnect.basUtils
Imports TFConnect.basLists
Imports TFConnect.basMain
Imports TFConnect.basConstants
Imports TFConnect.basErrorHandler
Imports TFConnect.basNavigation
Imports TFConnect.basNumberUtils
Imports TFConnect.basStatusBar
Imports TFConnect.basSystemLookup
Imports TFConnect.basSystemSecurity
Imports TFConnect.basTFConnectLookup
Imports TFConnect.basDateTimeUtils


Imports TFConnect.frmTFBase
Imports TFConnect.frmCarrierEditor
Imports TFConnect.frmCarrierSelector
Imports TFConnect.frmCustomerRateEditor
Imports TFConnect.frmChargeEditor
Imports TFConnect.frmCostEditor
Imports TFConnect.frmAgentEditor
Imports TFConnect.frmAgentSelector

Imports TFConnect.mdiMain
Imports TFConnect.frmLoadSelector
Imports TFConnect.frmNoteEditor
Imports TFConnect.frmStopOrderEditor
Imports TFConnect.frmStopEditor


Imports BridaLin.clsTFEnums
Imports BridaLin.ClientInterfaces.ICustomerOrders
Imports BridaLin.ClientInterfaces.IAgents
Imports BridaLin.ClientInterfaces.ILoadWorkflows
Imports BridaLin.ClientInterfaces.ILoadInvoices
Imports BridaLin.ClientInterfaces.ILoadTrackings
Imports BridaLin.ClientInterfaces.IReports
Imports BridaLin.ClientObjects.clsLoad
Imports BridaLin.ClientObjects.clsCustomerOrder
Imports BridaLin.ClientObjects.clsLoadOrder
Imports BridaLin.SharedObjects.sobjLoadSearchCriteria
Imports TFConnect.frmPrintLoad
Imports BridaLin.ClientInterfaces.ISubscribers
Imports BridaLin.ClientInterfaces.IStreetTurn
Imports BridaLin.SharedObjects
Imports BridaLin.SharedObjects.sobjContactStreetTurnKey


#Region " Load Form "

Partial Public Class frmLoad
    Inherits frmTFBase

    ''' <summary>
    ''' Prints each report named in mstrPrintReports for the current load. When bShowPrintDialog is
    ''' False no dialog opens, and the report list, comments and invoice and bill of lading IDs are
    ''' reused as they already stand in the form fields. Errors are shown to the user and not
    ''' rethrown.
    ''' </summary>
    Public Sub PrintLoad(Optional bShowPrintDialog As Boolean = True)

        ' The dialog is created even when it is not shown, so the Finally block always has an
        ' instance to dispose.
        Dim objPrintLoad As New frmPrintLoad
        Dim dsDataLoad As DataSet = Nothing
        ' Stays Nothing until the first non-empty report name is met, so a list of only empty
        ' names never contacts the remote service.
        Dim objReports As BridaLin.IReports = Nothing
        ' One collection is reused for every report; each report case empties it after printing so
        ' that parameters don't carry over to the next report.
        Dim objReportParameters As Collection = New Collection
        Dim intCount As Integer
        Dim intIndex As Integer
        ' Becomes True once a report prints successfully, and then stops the Finally block from
        ' calling UpdateUI.
        Dim bCancel As Boolean

        ' NOTE: This method uses Server Objects // GetReport from clsReports

        Try
            bCancel = False

            ' Reports are built on the server from the LoadID, so unsaved edits on the screen are
            ' not part of the output. The user is warned, but printing still goes ahead.
            If Me.Modified Then
                MsgBox("Warning: Unsaved changes to this load will not be reflected.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If


            If bShowPrintDialog Then

                ' Clears the previous selections before the dialog opens, so a cancelled or empty
                ' dialog can't leave a stale report list behind.
                mstrPrintReports = Nothing
                mstrPrintComments = ""
                mintPrintChargeLoadInvoiceID = 0
                mintPrintCostLoadInvoiceID = 0
                mintPrintBillOfLadingID = 0

                ' The dialog gets the load's ID and this form as ReturnForm; after it closes, the
                ' loop below reads the selections from this form's fields.
                objPrintLoad.LoadID = CInt(mobjLoad.LoadDataRow.Item("LoadID"))
                objPrintLoad.ReturnForm = Me

                Call SetPrintLoadEmailScript(objPrintLoad)

                ' Cancel leaves through Exit Sub, but the Finally block still runs; bCancel is
                ' still False, so UpdateUI is called.
                If objPrintLoad.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            End If

            ' A Nothing list means no reports were chosen. Throwing here routes the message
            ' through the Catch block to ShowErrorMsg.
            If mstrPrintReports Is Nothing Then
                Throw New Exception("No reports selected.")
            End If

            ' The array is zero-based, so it runs from 0 to UBound. A name that matches none of
            ' the cases below is skipped without error.
            For intIndex = 0 To UBound(mstrPrintReports)

                Select Case mstrPrintReports(intIndex)
                    Case ""
                        ' Do Nothing
                    Case Else
                        If objReports Is Nothing Then
                            ' The service object is resolved once by its type name and reused for
                            ' every later report in this call.
                            objReports = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports)
                        End If
                        Select Case mstrPrintReports(intIndex)

                            ' Each case fetches the report definition row by a report key, fills
                            ' the parameters, prints and then clears the parameters. Because of
                            ' Option Compare Text, "load sheet" also matches here.
                            Case "Load Sheet"
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "LoadSheet", pobjUser.UserName)
                                ' If the report key has no definition row, the exception ends the
                                ' whole loop, so later reports in the list are not printed.
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Load Sheet.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadID", mobjLoad.LoadDataRow("LoadID").ToString, "Number"))

                                ' The first definition row supplies the file name, path, type,
                                ' title and key; Nz replaces any null column before it is passed
                                ' on.
                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                        Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then

                                        ' A True result marks the print as done. A False result
                                        ' exits the method at once and skips the remaining
                                        ' reports; the Finally block still runs.
                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                ' Count is read once when the loop starts, and Remove(1) always
                                ' drops the current first item of the 1-based collection. With the
                                ' four Load Sheet parameters this gives four removals and an empty
                                ' collection.
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next

                            ' Same steps as the Load Sheet, plus the charge-side invoice ID and
                            ' the special comments entered in the print dialog.
                            Case "Customer Rate Confirmation"
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CustomerRateConfirmation", pobjUser.UserName)
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Customer Rate Confirmation.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadID", mobjLoad.LoadDataRow("LoadID").ToString, "Number"))
                                ' If no charge invoice was chosen, the value stays at the 0 it was
                                ' reset to before the dialog.
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadInvoiceID", mintPrintChargeLoadInvoiceID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SpecialComments", mstrPrintComments, "Text"))

                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                        Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then

                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next

                            ' Takes the same parameter set as the customer rate confirmation,
                            ' including the charge-side invoice ID, but uses a different report
                            ' key.
                            Case "Customer Shipping Agreement"    ' NOTE: Needs to be created.  Pulls a shipping agreement from documents table - any template can be loaded depending on the client.
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CustomerShippingAgreement", pobjUser.UserName)
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Customer Shipping Agreement.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadID", mobjLoad.LoadDataRow("LoadID").ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadInvoiceID", mintPrintChargeLoadInvoiceID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SpecialComments", mstrPrintComments, "Text"))

                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                               Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then

                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next

                            ' Mirrors the customer rate confirmation, but takes the cost-side
                            ' invoice ID instead of the charge-side one.
                            Case "Carrier Rate Confirmation"
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CarrierRateConfirmation", pobjUser.UserName)
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Carrier Rate Confirmation.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadID", mobjLoad.LoadDataRow("LoadID").ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@LoadInvoiceID", mintPrintCostLoadInvoiceID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SpecialComments", mstrPrintComments, "Text"))

                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                        Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then
                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next

                            ' Bill of lading reports are keyed by the selected bill of lading, not
                            ' by the load, so no @LoadID is added.
                            Case "Bill Of Lading"
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "BOL", pobjUser.UserName)
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Bill of Lading.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                ' The ID is passed as an Integer, while the other numeric
                                ' parameters are passed as strings.
                                objReportParameters.Add(New BridaLin.clsReportParameter("@BillOfLadingID", mintPrintBillOfLadingID, "Number"))

                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                        Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then
                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next

                            ' Same parameters as the Bill Of Lading case, but a different report
                            ' key selects the Canadian layout.
                            Case "Canadian Bill Of Lading"
                                dsDataLoad = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "BOLCanada", pobjUser.UserName)
                                If dsDataLoad.Tables.Item(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Canadian Bill of Lading.")
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                                objReportParameters.Add(New BridaLin.clsReportParameter("@BillOfLadingID", mintPrintBillOfLadingID, "Number"))

                                With dsDataLoad.Tables.Item(0).Rows.Item(0)
                                    If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), _
                                                        Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, mbPrintPreview, Nz(.Item("ReportKey")), Nothing, False, "", "") Then
                                        bCancel = True
                                    Else
                                        Exit Sub
                                    End If
                                End With
                                For intCount = 1 To objReportParameters.Count
                                    objReportParameters.Remove(1)
                                Next


                        End Select

                End Select
            Next

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers of PrintLoad never see an
            ' exception from it.
            Call ShowErrorMsg(ex, False)
        Finally
            ' Runs on every exit path, including the Exit Sub statements inside the Try block.
            If Not objPrintLoad Is Nothing Then objPrintLoad.Dispose()
            If Not dsDataLoad Is Nothing Then dsDataLoad.Dispose()
            objReports = Nothing
            objReportParameters = Nothing
            ' UpdateUI runs only when nothing was printed: after a cancel, an error, a False print
            ' result on the first report, or an empty list.
            If bCancel = False Then Call UpdateUI()
            ' The cursor is reset on every exit path.
            Cursor.Current = Cursors.Default
        End Try


    End Sub

#Region "Customer Order Properties"


    ''' <summary>
    ''' Plain accessor over a backing field, with no validation or side effects.
    ''' </summary>
    Public Property OrderShippingID() As Integer
        Get
            Return mintOrderShippingID
        End Get
        Set(ByVal Value As Integer)
            mintOrderShippingID = Value
        End Set
    End Property


    ''' <summary>
    ''' Plain accessor over a backing field; no check is made that the value refers to an existing
    ''' record.
    ''' </summary>
    Public Property QuoteID() As Integer
        Get
            Return mintQuoteID
        End Get
        Set(ByVal Value As Integer)
            mintQuoteID = Value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Returns the live load object, not a copy, so changes through it reach the same object the
    ''' form edits.
    ''' </summary>
    Public ReadOnly Property LoadObject() As BridaLin.ClientObjects.clsLoad
        Get
            Return mobjLoad
        End Get
    End Property

    ''' <summary>
    ''' Replaces the form's load object and refreshes every screen field from it. When bModify is
    ''' True, the form is put into modify state before the screen is filled.
    ''' </summary>
    Public Sub SetLoadObject(ByVal objLoad As BridaLin.ClientObjects.clsLoad, ByVal bModify As Boolean)

        ' Set load object..
        mobjLoad = objLoad
        ' The form's add-new flag is copied from the incoming object before Modify and
        ' RefreshScreenFromLoadObject run.
        Me.AddNew = mobjLoad.AddNew

        ' Modfy..
        If bModify Then Call Modify()

        ' Populate UI from load object..
        Call RefreshScreenFromLoadObject(True, True)

    End Sub


    ''' <summary>
    ''' Recomputes which controls, menu items and File functions are usable, based on the load
    ''' status, IsReadOnly, AddNew, CanEditLoad and the current list-view selections. Any error is
    ''' shown and swallowed.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim intListID As Integer
        Dim bCancel As Boolean = False

        ' Returning while Populating also skips MyBase.UpdateUI at the end of the method.
        Try
            ' This will update the user interface elements depending
            ' on the state of the current data row.

            ' Don't want to do this when populating form from the data row..
            If Me.Populating Then Exit Sub

            ' Load dispatch link..
            If mobjLoad Is Nothing Then
                ' With no load object there is no status to test, so dispatching is turned off.
                lnkDispatch.Enabled = False
            Else
                ' can always delete a canceled load
                If Nz(mobjLoad.LoadDataRow("LoadStatusID"), 0) = LoadStatusID.Canceled Then bCancel = True
                ' Only Assigned and Dispatched loads can change dispatch state. The same link
                ' toggles between the two.
                If Nz(mobjLoad.LoadDataRow("LoadStatusID"), 0) = LoadStatusID.Assigned Then
                    ' The same link handles both directions. An Assigned load shows "Dispatch", a
                    ' Dispatched load shows "Un-Dispatch", and every other status disables it. A
                    ' null status is read as 0 by Nz.
                    lnkDispatch.Enabled = True
                    lnkDispatch.Text = "Dispatch"
                ElseIf Nz(mobjLoad.LoadDataRow("LoadStatusID"), 0) = LoadStatusID.Dispatched Then
                    lnkDispatch.Enabled = True
                    lnkDispatch.Text = "Un-Dispatch"
                Else
                    lnkDispatch.Enabled = False
                    lnkDispatch.Text = "Dispatch"
                End If
            End If

            ' Update form functions..
            With pfrmMDIMain
                ' These flags set the state of the shared File menu in the MDI parent, so the
                ' results depend on which form last called UpdateUI.
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                ' Save needs unsaved changes and write access; Undo, two lines below, needs only
                ' unsaved changes.
                .SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
                ' A load that has not been saved yet has nothing on the server to print, which
                ' fits PrintLoad building its reports from the saved LoadID.
                .SetApplicationFunction("File.Print", Not Me.AddNew)
                .SetApplicationFunction("File.Undo", Me.Modified)
                ' Delete needs a saved load, plus either write access or a canceled load.
                .SetApplicationFunction("File.Delete", Not Me.AddNew And (Not Me.IsReadOnly Or bCancel))
            End With

            ' allocate costs..
            lnkGetDefaultAgentCode.Enabled = Not Me.IsReadOnly
            ' Bids need a saved load; read-only state does not affect this link.
            lnkBids.Enabled = Not Me.AddNew
            ' Several links combine the read-only flag with a separate permission, so both must
            ' allow the action.
            lnkAllocateCosts.Enabled = Not Me.IsReadOnly And Me.CanEditLoad
            lnkToggleLoadCanceled.Enabled = Me.CanEditLoad
            lnkLoadAssign.Enabled = Not Me.IsReadOnly And Me.CanAssignCarrier
            ' Load dispatch link..
            If Me.cboLoadType.SelectedItem Is Nothing Then
                lnkDriversEquipment.Enabled = False
            Else
                ' The selected combo entry is read as a ComboItem; its ID is compared with the
                ' load type IDs.
                intListID = CType(Me.cboLoadType.SelectedItem, ComboItem).ID
                ' Drivers and equipment are only offered for Dedicated or Mixed load types; any
                ' other type, or no selection, disables the link.
                lnkDriversEquipment.Enabled = intListID = LoadTypeID.Dedicated Or intListID = LoadTypeID.Mixed
            End If

            ' Stop tab (enable/disable)..
            pagStopDetails.Enabled = Not (mobjDRStop Is Nothing Or mbStopReadOnly)
            ' The stop details tab needs a selected stop that is not read-only. The stop orders
            ' tab needs only a selected stop, though its buttons panel still follows the stop
            ' read-only flag.
            pagStopOrders.Enabled = Not mobjDRStop Is Nothing
            panStopOrderButtons.Enabled = Not mbStopReadOnly

            ' These stop agent controls copy the details tab's state, so they can't be used when
            ' the tab is disabled.
            lnkGetStopAgentCode.Enabled = pagStopDetails.Enabled
            lnkGetAgentContact.Enabled = pagStopDetails.Enabled
            txtStopAgentCode.Enabled = pagStopDetails.Enabled

            ' Stop toolbar..
            lnkLoadStopsAddPick.Enabled = Not Me.IsReadOnly
            lnkLoadStopsAddDrop.Enabled = Not Me.IsReadOnly
            ' Not applies to the result of the Is test, so each line reads "a stop is selected"
            ' and, where shown, "the form is not read-only".
            lnkLoadStopsEdit.Enabled = Not mobjDRStop Is Nothing
            lnkLoadStopsDelete.Enabled = Not mobjDRStop Is Nothing And Not Me.IsReadOnly
            cmdLoadStopsMoveUp.Enabled = Not mobjDRStop Is Nothing And Not Me.IsReadOnly
            cmdLoadStopsMoveDown.Enabled = Not mobjDRStop Is Nothing And Not Me.IsReadOnly

            ' The context menu items may not have been created, hence the Nothing checks before
            ' touching them.
            If Not mmnuCreateDropoffForPickup Is Nothing Then
                If Not mobjDRStop Is Nothing Then
                    ' Option Compare Text makes "p" match as well. Creating a drop-off is offered
                    ' only for a single selected pickup stop.
                    If mobjDRStop("PickupOrDropoff") = "P" Then
                        mmnuCreateDropoffForPickup.Visible = (tflvwStops.SelectedItems.Count = 1)
                    Else
                        mmnuCreateDropoffForPickup.Visible = False
                    End If
                Else
                    mmnuCreateDropoffForPickup.Visible = False
                End If
            End If
            ' Dispatching a stop is offered only when exactly one stop row is selected.
            If Not mmnuDispatchStop Is Nothing Then
                mmnuDispatchStop.Visible = (tflvwStops.SelectedItems.Count = 1)
            End If
            lnkLoadStopOrdersAddNew.Enabled = Not Me.IsReadOnly And Not mobjDRStop Is Nothing
            lnkLoadStopOrdersAdd.Enabled = Not Me.IsReadOnly And Not mobjDRStop Is Nothing
            ' Stop order edit, delete and item actions need exactly one selected stop order; a
            ' multi-selection disables them.
            lnkLoadStopOrdersDelete.Enabled = (tflvwLoadStopOrders.SelectedItems.Count = 1) And Not Me.IsReadOnly
            lnkLoadStopOrdersEdit.Enabled = (tflvwLoadStopOrders.SelectedItems.Count = 1) And Not Me.IsReadOnly
            lnkLoadStopOrdersEditItems.Enabled = (tflvwLoadStopOrders.SelectedItems.Count = 1) And Not Me.IsReadOnly

            lnkLoadOrdersAdd.Enabled = Not Me.IsReadOnly
            lnkLoadOrdersEdit.Enabled = (tflvwOrders.SelectedItems.Count = 1)
            lnkLoadOrdersDelete.Enabled = (tflvwOrders.SelectedItems.Count = 1) And Not Me.IsReadOnly
            ' Import needs write access and either the customer order import permission or route
            ' orders.
            lnkLoadOrdersImport.Enabled = Not Me.IsReadOnly And (CanImportCustomerOrder Or AllowRouteOrders)

            lnkAddCharge.Enabled = Not Me.IsReadOnly
            lnkEditCharge.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            lnkDeleteCharge.Enabled = (tflvwCharges.SelectedItems.Count = 1) And Not Me.IsReadOnly
            lnkPrintCharge.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            lnkAdjustCharge.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            lnkGetChargeImages.Enabled = (tflvwCharges.SelectedItems.Count = 1)

            lnkPrintCarrierBOL.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkCreateCostAdvance.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkAddCost.Enabled = Not Me.IsReadOnly
            lnkEditCost.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkDeleteCost.Enabled = (tflvwCosts.SelectedItems.Count = 1) And Not Me.IsReadOnly
            lnkTFTrack.Enabled = (tflvwCosts.SelectedItems.Count = 1)

            lnkPrintCost.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkAdjustCost.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkGetCostImages.Enabled = (tflvwCosts.SelectedItems.Count = 1)

            lnkPrintCarrierRateConfirmation.Enabled = (tflvwCosts.SelectedItems.Count = 1)
            lnkPrintCustomerRateConfirmation.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            lnkCreateChargeAdvance.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            lnkSalesReps.Enabled = (tflvwCharges.SelectedItems.Count = 1)
            ' Visibility depends on the Administrator role, while the enabled state depends on a
            ' single charge being selected.
            lnkSalesReps.Visible = (pobjUser.UserInfo.IsInRole("Administrator"))

            ' Menu items..
            If Not mmnuCreateCorrespondingChargeLoadInvoice Is Nothing Then
                mmnuCreateCorrespondingChargeLoadInvoice.Visible = (tflvwCosts.SelectedItems.Count = 1)
            End If

            If Not mmnuRemoveLoadOrderFromLoad Is Nothing Then
                mmnuRemoveLoadOrderFromLoad.Visible = (tflvwOrders.SelectedItems.Count = 1)
            End If
            If Not mmnuSendRebillNotification Is Nothing Then
                mmnuSendRebillNotification.Visible = (tflvwCharges.SelectedItems.Count = 1)
            End If

            ' This Nothing check covers all six workflow menu items, so they are assumed to be
            ' created together.
            If Not mmnuRemoveWorkflowStatus Is Nothing Then
                If mobjLoad Is Nothing Then
                    mmnuRemoveWorkflowStatus.Visible = False
                    mmnuChangeWorkflowStatusNeedsReview.Visible = False
                    mmnuChangeWorkflowStatusWaitingForRateConf.Visible = False
                    mmnuChangeWorkflowStatusConfirmPayment.Visible = False
                    mmnuChangeWorkflowStatusReadyForDispatch.Visible = False
                    mmnuChangeWorkflowStatusHold.Visible = False

                Else
                    ' A WorkflowStatusID of 0 or null means no workflow status is set, so there is
                    ' nothing to remove. The change options are shown whenever a load exists.
                    If Convert.ToInt32(Nz(mobjLoad.LoadDataRow("WorkflowStatusID"), 0)) = 0 Then
                        mmnuRemoveWorkflowStatus.Visible = False
                    Else
                        mmnuRemoveWorkflowStatus.Visible = True
                    End If
                    mmnuChangeWorkflowStatusNeedsReview.Visible = True
                    mmnuChangeWorkflowStatusWaitingForRateConf.Visible = True
                    mmnuChangeWorkflowStatusConfirmPayment.Visible = True
                    mmnuChangeWorkflowStatusReadyForDispatch.Visible = True
                    mmnuChangeWorkflowStatusHold.Visible = True
                End If

            End If


            ' Notes..
            lnkAddNote.Enabled = Not Me.AddNew
            ' Deleting a note needs exactly one selected event and does not check the read-only
            ' flag.
            lnkDeleteNote.Enabled = (tflvwEvents.SelectedItems.Count = 1)
            lnkAddTracking.Enabled = Not Me.AddNew And Not Me.IsReadOnly

            ' for updating items in base class..
            MyBase.UpdateUI()


        Catch ex As Exception
            ' Errors are swallowed here too, so a failure partway through leaves the controls
            ' updated up to that point and skips MyBase.UpdateUI.
            Call ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Passes the record type and ID on to the load object, which keeps the list of deletions.
    ''' Errors are shown and not rethrown.
    ''' </summary>
    Public Sub AddDeletedRecord(ByVal strRecordType As String, ByVal intID As Integer)

        Try
            ' With no load object set, the call fails and the error goes to ShowErrorMsg instead
            ' of to the caller.
            Call mobjLoad.AddDeletedRecord(strRecordType, intID)
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try

    End Sub


End Class

#End Region
