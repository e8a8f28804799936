' Prints invoices, invoice print batches and check batches for the current user, and restores and
' starts the main MDI window. Each print method follows the same path: it asks pobjRemotingHelper
' for a report or invoice service, reads the report's file, path, type, title and key from the
' first row returned, builds a Collection of clsReportParameter values and hands them to
' PrintReport. When the caller has not asked for a preview-only run, the batch row is read first
' so the user can be warned, and the print date or check numbers are written back after printing.
' Any exception is shown through ShowErrorMsg and turned into a False result. Option Compare Text
' makes string "=" tests case-insensitive, so "Charge", "charge" and "CHARGE" all match.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Threading
Imports BridaLin

Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form
#Region "Global Variables"
#End Region

#Region "Public Methods"

#Region "Reporting Methods/Functions"
    ''' <summary>
    ''' Prints one load invoice and returns True only when the report call succeeds.
    ''' strLoadInvoiceType picks the report source: "Charge" uses the load invoice report object for
    ''' intLoadInvoiceID, and any other value uses the generic "CarrierInvoice" report record.
    ''' </summary>
    Public Function PrintLoadInvoices( _
        ByVal intLoadInvoiceID As Integer, _
        ByVal strLoadInvoiceType As String, _
        ByVal bPrintPreview As Boolean) As Boolean

        ' Stays Nothing if the service lookup throws, which is why Finally checks it before
        ' Dispose.
        Dim pobjLoadInvoice As DataSet
        Dim pobjReports As BridaLin.IReports
        Dim pcolReportParams As Collection = New Collection

        Try
            ' Type.GetType resolves the assembly-qualified name "type,assembly"; the object
            ' returned is used through the IReports interface for both branches.
            pobjReports = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin"))
            ' Option Compare Text makes this test case-insensitive.
            If strLoadInvoiceType = "Charge" Then   'if the user is invoicing for a customer charge...
                'get the report object for printing the load invoice
                pobjLoadInvoice = pobjReports.GetLoadInvoiceReportObject(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadInvoiceID, 0, 0)
                'make sure the report object retrieved has a report file specified
                If pobjLoadInvoice.Tables(0).Rows.Count = 0 Then
                    ' Thrown inside the Try, so the message reaches the user through ShowErrorMsg
                    ' and the function returns False rather than propagating.
                    Throw New Exception("The 'Bill As' contact for the selected freight bill(s) does not have an invoice report specified.")
                Else
                    'Load report parameters collection
                    pcolReportParams.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
                    ' Both branches pass the same three numeric parameters; only the report
                    ' definition differs.
                    pcolReportParams.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
                    pcolReportParams.Add(New clsReportParameter("@LoadInvoiceID", intLoadInvoiceID.ToString, "Number"))
                    'call the print report method to print the load invoice
                    With pobjLoadInvoice.Tables(0).Rows(0)
                        ' The first row of the first table supplies every report setting, so extra
                        ' rows are ignored.
                        If Not pfrmMDIMain.PrintReport("Print", _
                            Nz(.Item("ReportFileName")), _
                            Nz(.Item("ReportFilePath")), _
                            Nz(.Item("ReportType")), _
                            Nz(.Item("ReportTitle")), _
                            pcolReportParams, _
                            bPrintPreview, _
                            Nz(.Item("ReportKey"))) Then
                            ' Exit Function returns the function's current value, which is still
                            ' the Boolean default False here, so a failed print yields the same
                            ' result as Return False in the carrier branch.
                            Exit Function
                        End If
                    End With
                    'Release the report parameters
                    Dim intCount As Integer
                    ' The upper bound is evaluated once, and Collection indexes start at 1, so
                    ' removing item 1 Count times empties the collection, e.g. three removals for
                    ' three parameters.
                    For intCount = 1 To pcolReportParams.Count Step 1
                        pcolReportParams.Remove(1)
                    Next intCount
                End If
            Else
                'These are the steps for printing a Carrier Invoice
                'get the report object for the carrier invoice - should only be one record returned
                pobjLoadInvoice = pobjReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CarrierInvoice", pobjUser.UserName)
                If pobjLoadInvoice.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Could not find report information for Carrier Invoice.")
                Else
                    'Load report parameters collection
                    pcolReportParams.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
                    pcolReportParams.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
                    pcolReportParams.Add(New clsReportParameter("@LoadInvoiceID", intLoadInvoiceID.ToString, "Number"))
                    'call the print report method to print the load invoice
                    With pobjLoadInvoice.Tables(0).Rows(0)
                        If Not pfrmMDIMain.PrintReport("Print", _
                            Nz(.Item("ReportFileName")), _
                            Nz(.Item("ReportFilePath")), _
                            Nz(.Item("ReportType")), _
                            Nz(.Item("ReportTitle")), _
                            pcolReportParams, _
                            bPrintPreview, _
                            Nz(.Item("ReportKey"))) Then
                            Return False
                        End If
                    End With
                    'Release the report parameters
                    Dim intCount As Integer
                    For intCount = 1 To pcolReportParams.Count Step 1
                        pcolReportParams.Remove(1)
                    Next intCount
                End If
            End If
            ' Reached only when no exception was thrown and the report call returned True.
            PrintLoadInvoices = True
        Catch Except As Exception
            ShowErrorMsg(Except)
            PrintLoadInvoices = False
        Finally
            'free any objects instantiated
            If Not pobjLoadInvoice Is Nothing Then
                pobjLoadInvoice.Dispose()
            End If
            pobjReports = Nothing
            pcolReportParams = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Prints, previews or extracts a whole invoice print batch, then may write the print date back
    ''' to the batch. bPrintConsolidatedInvoice and bRunExtract pick the report source,
    ''' bPreviewOperationOnly skips every batch lookup and update, and bPrintPreview is passed
    ''' straight to PrintReport.
    ''' </summary>
    Public Function PrintInvoicePrintBatch( _
        ByVal intInvoicePrintBatchID As Integer, _
        ByVal bPrintConsolidatedInvoice As Boolean, _
        ByVal bPrintPreview As Boolean, _
        ByVal bPreviewOperationOnly As Boolean, _
        ByVal bRunExtract As Boolean) As Boolean

        ' Holds the report settings row that PrintReport reads; disposed in Finally.
        Dim pobjPrintBatchData As DataSet               'print batch report object
        ' Set only when bPreviewOperationOnly is False; every later use sits behind that same
        ' test, so it is never read while Nothing.
        Dim pobjInvoices As BridaLin.IInvoices   'invoices object
        ' True when the batch has no PrintedDate; it decides whether the user is asked before the
        ' print date is updated.
        Dim pblnPromptToUpdate As Boolean               'flag to prompt for update of invoice print date
        Dim pblnNeedsUpdate As Boolean                  'flag to update invoices or not
        ' True when the batch row already carries a PrintedDate; the post-print update is then
        ' skipped entirely.
        Dim pblnInvoicesPrinted As Boolean
        Dim pintInvoicesCount As Integer                'Total invoice count in the batch
        Dim pobjReports As BridaLin.IReports
        Dim pcolReportParams As Collection = New Collection
        Dim pobjInvoicePrintBatch As DataTable

        Try
            pobjReports = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin"))
            'get the report object for printing the invoice print batch
            If bPrintConsolidatedInvoice Then
                ' Three sources: consolidated with extract uses the "ConsolidatedInvoiceExtract"
                ' report record, consolidated without extract uses the invoice report object for
                ' the batch, and individual bills use the load invoice report object.
                If bRunExtract Then
                    pobjPrintBatchData = pobjReports.GetReport( _
                        pRequestSettings, _
                        pobjUser.CompanyID, _
                        pobjUser.SubscriberID, _
                        "ConsolidatedInvoiceExtract", _
                        pobjUser.UserName)
                    If pobjPrintBatchData.Tables(0).Rows.Count = 0 Then
                        Throw New Exception("Could not find report record for the invoice extract.")
                    End If
                Else
                    pobjPrintBatchData = pobjReports.GetInvoiceReportObject(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoicePrintBatchID)
                    If pobjPrintBatchData.Tables(0).Rows.Count = 0 Then
                        Throw New Exception("The 'Bill As' contact for the selected invoice(s) does not have an invoice report specified.")
                    End If
                End If
            Else
                If bRunExtract Then
                    ' An extract is only defined for consolidated invoices, so this combination
                    ' fails before anything is printed.
                    Throw New Exception("Extract not supported for individual freight bills.")
                Else
                    ' The batch ID is passed in the last position with the two preceding IDs at 0,
                    ' the reverse of PrintLoadInvoices, which passes a load invoice ID first and
                    ' zeros after it.
                    pobjPrintBatchData = pobjReports.GetLoadInvoiceReportObject(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, 0, intInvoicePrintBatchID)
                    If pobjPrintBatchData.Tables(0).Rows.Count = 0 Then
                        Throw New Exception("The 'Bill As' contact for the selected freight bill(s) does not have an invoice report specified.")
                    End If
                End If
            End If


            'see if there are any invoices in this print batch that have been printed
            If Not bPreviewOperationOnly Then
                ' The batch row is read before printing so the user can be warned about invoices
                ' printed earlier.
                pobjInvoices = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))
                pobjInvoicePrintBatch = pobjInvoices.GetInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoicePrintBatchID, pobjUser.UserName).Tables(0)
                ' Exactly one row is expected; zero or several rows abort the run.
                If pobjInvoicePrintBatch.Rows.Count <> 1 Then
                    Throw New Exception("An error occured retrieving the print batch data table.")
                End If
                With pobjInvoicePrintBatch.Rows(0)
                    ' The invoice count only chooses singular or plural wording in the prompts
                    ' below.
                    pintInvoicesCount = Nz(.Item("InvoicesCount"), 0)
                    ' A PrintedDate on the batch row marks the whole batch as printed, which
                    ' suppresses both the warning and the later update.
                    If Nz(.Item("PrintedDate"), Nothing) <> Nothing Then
                        pblnInvoicesPrinted = True
                        pblnPromptToUpdate = False
                    Else
                        pblnInvoicesPrinted = False
                        pblnPromptToUpdate = True
                    End If
                    If Not pblnInvoicesPrinted Then
                        ' Example: InvoicesCount 5 and InvoicesPrintedCount 2 show the plural
                        ' warning; InvoicesCount 1 and InvoicesPrintedCount 1 show the singular
                        ' one. Answering No returns False before anything is printed.
                        If pintInvoicesCount > 1 Then
                            If Nz(.Item("InvoicesPrintedCount"), 0) > 0 Then
                                If MsgBox("One or more invoices in this print batch have already been printed. Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                                    Return False
                                End If
                            End If
                        Else
                            If Nz(.Item("InvoicesPrintedCount"), 0) > 0 Then
                                If MsgBox("This invoice has already been printed. Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                                    Return False
                                End If
                            End If
                        End If
                    End If
                End With
            End If

            'Load report parameters collection
            pcolReportParams.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
            pcolReportParams.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
            ' An extract run omits @LoadInvoiceID; the other ID parameters are 0, so only the
            ' batch ID carries a nonzero value.
            If Not bRunExtract Then pcolReportParams.Add(New clsReportParameter("@LoadInvoiceID", CStr(0), "Number"))
            pcolReportParams.Add(New clsReportParameter("@InvoiceID", CStr(0), "Number"))
            pcolReportParams.Add(New clsReportParameter("@InvoicePrintBatchID", intInvoicePrintBatchID.ToString, "Number"))

            'call the print report method to print the invoice
            With pobjPrintBatchData.Tables(0).Rows(0)
                ' An extract run asks PrintReport to "Save" rather than "Print". The empty
                ' argument slot leaves that optional parameter at its default, and
                ' bPreviewOperationOnly is passed last.
                If Not PrintReport( _
                    IIf(bRunExtract, "Save", "Print"), _
                    Nz(.Item("ReportFileName")), _
                    Nz(.Item("ReportFilePath")), _
                    Nz(.Item("ReportType")), _
                    Nz(.Item("ReportTitle")), _
                    pcolReportParams, _
                    bPrintPreview, _
                    Nz(.Item("ReportKey")), , _
                    bPreviewOperationOnly) Then
                    ' Finally still runs on this Return, so the report data is disposed and the
                    ' parameters are released.
                    Return False
                End If

                ' The update happens only after a successful report call, and never for
                ' preview-only runs or batches that already have a PrintedDate.
                If Not bPreviewOperationOnly And Not pblnInvoicesPrinted Then
                    'Prompt to update the invoices if not flag set not to.
                    If pblnPromptToUpdate Then
                        ' Example: a batch of 5 gets the plural question and a batch of 1 gets the
                        ' singular one. Answering No leaves pblnNeedsUpdate False, so no update is
                        ' sent.
                        If pintInvoicesCount > 1 Then
                            If MsgBox("Would you like to update the print date on each of these invoices?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                pblnNeedsUpdate = True
                            End If
                        Else
                            If MsgBox("Would you like to update the print date on this invoice?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                pblnNeedsUpdate = True
                            End If
                        End If
                    Else
                        pblnNeedsUpdate = True
                    End If

                    If pblnNeedsUpdate Then
                        ' Sends the batch ID and user name; this call runs after printing, so a
                        ' failure here is reported even though the report was already produced.
                        pobjInvoices.UpdateInvoicePrintBatch( _
                            pRequestSettings, _
                            pobjUser.CompanyID, _
                            pobjUser.SubscriberID, _
                            intInvoicePrintBatchID, _
                            pobjUser.UserName)
                    End If
                End If

            End With

            'Release the report parameters
            Dim intCount As Integer
            ' Empties the parameter collection from the front, as in the other print methods.
            For intCount = 1 To pcolReportParams.Count Step 1
                pcolReportParams.Remove(1)
            Next intCount

            PrintInvoicePrintBatch = True

        Catch Except As Exception
            ShowErrorMsg(Except)
            PrintInvoicePrintBatch = False
        Finally
            'free any objects instantiated
            If Not pobjPrintBatchData Is Nothing Then
                pobjPrintBatchData.Dispose()
            End If
            pobjReports = Nothing
            pcolReportParams = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Prints a check batch after making sure every check has a number. Unless
    ''' bPreviewOperationOnly is set, it reads the batch, requires a bank account, warns on reprint,
    ''' and may prompt for a starting check number and renumber the batch. It then prints and offers
    ''' to record the print date.
    ''' </summary>
    Public Function PrintAPTransactionPrintBatch(ByVal intAPTransactionPrintBatchID As Integer, ByVal bPrintPreview As Boolean, ByVal bPreviewOperationOnly As Boolean) As Boolean
        Dim pobjPrintBatchData As DataSet
        Dim pobjInvoices As BridaLin.IInvoices
        Dim pintTransactionsQty As Integer
        Dim frmNextCheckNumber As frmGetNextCheckNumber
        Dim pcolReportParams As Collection = New Collection
        Dim pobjPrintBatch As DataTable
        ' Set True when the batch must be (re)numbered before printing; stays False when the user
        ' keeps the existing numbers.
        Dim pblnAssignNumbers As Boolean = False
        ' Compared with pintTransactionsQty to choose between numbering all checks, asking, or
        ' forcing renumbering.
        Dim pintTransactionsWithNumbersQty As Integer
        Dim pintBankAccountID As Integer

        Try
            If bPreviewOperationOnly = False Then
                pobjInvoices = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))
                pobjPrintBatch = pobjInvoices.GetAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionPrintBatchID, pobjUser.UserName).Tables(0)
                ' The batch must come back as exactly one row.
                If pobjPrintBatch.Rows.Count <> 1 Then
                    Throw New Exception("An error occured retrieving the print batch data table.")
                End If
                Dim objResult As MsgBoxResult
                With pobjPrintBatch.Rows(0)
                    pintBankAccountID = Nz(.Item("BankAccountID"), 0)
                    pintTransactionsQty = Nz(.Item("APTransactionsCount"), 0)
                    ' A batch without a bank account cannot be numbered or printed, so this stops
                    ' before any prompt.
                    If pintBankAccountID = 0 Then
                        Throw New Exception("There is no bank account associated with this check batch.")
                    End If
                    ' Answering No leaves the function with False and prints nothing.
                    If Nz(.Item("PrintedDate"), Nothing) <> Nothing Then
                        If MsgBox("This check batch has already been printed. Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            PrintAPTransactionPrintBatch = False
                            Exit Function
                        End If
                    End If
                    'determine how many checks already have check numbers
                    pintTransactionsWithNumbersQty = Nz(.Item("HaveCheckNumberCount"), 0)
                    'determine if checks have numbers
                    If pintTransactionsWithNumbersQty = 0 Then 'checks do not have numbers from batch
                        pblnAssignNumbers = True
                    ElseIf pintTransactionsWithNumbersQty = pintTransactionsQty Then 'all checks have numbers
                        ' Cancel aborts, Yes renumbers, and No prints with the existing numbers.
                        objResult = MsgBox("The checks in this batch already have check numbers.  Would you like to update the check numbers?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
                        If objResult = MsgBoxResult.Cancel Then
                            Return False
                        ElseIf objResult = MsgBoxResult.Yes Then
                            'update the checks with numbers below
                            pblnAssignNumbers = True
                        Else
                            'no need to update but need the bank account id
                            pblnAssignNumbers = False
                            If pintBankAccountID = 0 Then
                                Throw New Exception("There is no bank account associated with this check batch.")
                            End If
                        End If
                    ElseIf pintTransactionsWithNumbersQty < pintTransactionsQty Then 'some but not all of the checks have numbers
                        ' Partial numbering is not allowed to print as is: OK renumbers all checks
                        ' and Cancel returns False.
                        objResult = MsgBox("Some of the checks in this batch do not have check numbers. You will be required to update the check numbers on all checks.", MsgBoxStyle.OkCancel, pstrMsgBoxTitle)
                        If objResult = MsgBoxResult.Cancel Then
                            Return False
                        Else
                            pblnAssignNumbers = True
                        End If
                    End If
                End With
                If pblnAssignNumbers Then
                    'ask for the next check number and save the records in the batch
                    frmNextCheckNumber = New frmGetNextCheckNumber(pintBankAccountID)
                    frmNextCheckNumber.ReturnForm = Me
                    ' ShowDialog returns a DialogResult; DialogResult.OK and MsgBoxResult.Ok share
                    ' the value 1, so the cast keeps this comparison valid.
                    objResult = CType(frmNextCheckNumber.ShowDialog(Me), MsgBoxResult)
                    If objResult = MsgBoxResult.Ok Then
                        ' False in the fifth argument and mintNextCheckNumber, a field of this
                        ' form, are sent after the dialog closes with OK.
                        pobjInvoices.UpdateAPTransactionPrintBatch( _
                            pRequestSettings, _
                            pobjUser.CompanyID, _
                            pobjUser.SubscriberID, _
                            intAPTransactionPrintBatchID, _
                            False, _
                            mintNextCheckNumber, _
                            pobjUser.UserName)
                        'reload print batch data
                        pobjPrintBatch = pobjInvoices.GetAPTransactionPrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionPrintBatchID, pobjUser.UserName).Tables(0)
                        ' The batch is read again so the bank account can be compared after
                        ' renumbering.
                        If pobjPrintBatch.Rows.Count <> 1 Then
                            Throw New Exception("An error occured retrieving the print batch data table.")
                        End If
                        'if changed the bank account from the transactions while updating the numbers so that checks are pulled from the correct check stock
                        If pintBankAccountID <> Nz(pobjPrintBatch.Rows(0).Item("BankAccountID"), 0) Then
                            Throw New Exception("The bank account has changed on this print batch. Please try again.")
                        End If
                    ElseIf Not bPrintPreview Then
                        Throw New Exception("Printing canceled.")
                    End If
                End If
            End If
            'get the report object for printing the check print batch
            pobjPrintBatchData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetAPTransactionReportObject(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAPTransactionPrintBatchID)
            ' No row means the bank account has no check report to print with.
            If pobjPrintBatchData.Tables(0).Rows.Count = 0 Then
                Throw New Exception("The bank account for the selected checks does not have an A/P check report specified.")
            Else
                'Load report parameters collection
                pcolReportParams.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
                pcolReportParams.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
                pcolReportParams.Add(New clsReportParameter("@APTransactionPrintBatchID", intAPTransactionPrintBatchID.ToString, "Number"))
                'call the print report method to print the checks
                With pobjPrintBatchData.Tables(0).Rows(0)
                    ' Preview-only runs reach this point without any batch lookup, prompt or
                    ' renumbering.
                    If Not pfrmMDIMain.PrintReport( _
                        "Print", _
                        Nz(.Item("ReportFileName")), _
                        Nz(.Item("ReportFilePath")), _
                        Nz(.Item("ReportType")), _
                        Nz(.Item("ReportTitle")), _
                        pcolReportParams, _
                        bPrintPreview, _
                        Nz(.Item("ReportKey")), , _
                        bPreviewOperationOnly) Then
                        Return False
                    End If
                    'if print operation
                    If Not bPreviewOperationOnly Then
                        'if there are transactions in the batch
                        If pintTransactionsQty > 0 Then
                            ' IIf picks the wording: 1 check gives "this check?" and any larger
                            ' count gives "these checks?"; an empty batch is never asked.
                            If MsgBox("Would you like to update the print date for " & IIf(pintTransactionsQty = 1, "this check?", "these checks?"), MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                ' True with 0 in place of a check number marks the batch printed
                                ' without renumbering.
                                pobjInvoices.UpdateAPTransactionPrintBatch( _
                                    pRequestSettings, _
                                    pobjUser.CompanyID, _
                                    pobjUser.SubscriberID, _
                                    intAPTransactionPrintBatchID, _
                                    True, _
                                    0, _
                                    pobjUser.UserName)
                            End If
                        End If
                    End If
                End With
                'Release the report parameters
                Dim intCount As Integer
                ' Empties the parameter collection from the front, as in the other print methods.
                For intCount = 1 To pcolReportParams.Count Step 1
                    pcolReportParams.Remove(1)
                Next intCount
            End If
            PrintAPTransactionPrintBatch = True
        Catch Except As Exception
            ShowErrorMsg(Except)
            PrintAPTransactionPrintBatch = False
        Finally
            'free any objects instantiated
            If Not pobjPrintBatchData Is Nothing Then
                pobjPrintBatchData.Dispose()
            End If
            pcolReportParams = Nothing
            ' The check number dialog exists only when numbering was requested, so it is disposed
            ' only then.
            If Not frmNextCheckNumber Is Nothing Then
                frmNextCheckNumber.Dispose()
            End If
        End Try
    End Function
#End Region

#Region "Form Load/Activation/Resizing/Closing"
    ''' <summary>
    ''' Restores the main window's saved position and state, clamping each value to the primary
    ''' screen so the window cannot open off screen or with too small a size.
    ''' </summary>
    Public Sub SetMDIPosition()
        Dim intWindowState As Integer
        Dim intTop As Integer
        Dim intLeft As Integer
        Dim intWidth As Integer
        Dim intHeight As Integer

        Try
            ' GetSetting reads the value saved under the application name and "Settings" section
            ' and returns 0 when none is stored; the value is converted to Integer on assignment.
            intWindowState = GetSetting(pstrApplicationName, "Settings", "MDIState", 0)
            intTop = GetSetting(pstrApplicationName, "Settings", "MDITop", 0)
            intLeft = GetSetting(pstrApplicationName, "Settings", "MDILeft", 0)
            intWidth = GetSetting(pstrApplicationName, "Settings", "MDIWidth", 0)
            intHeight = GetSetting(pstrApplicationName, "Settings", "MDIHeight", 0)
            'verify settings are within the main screen
            If intWindowState < 0 Or intWindowState > 2 Then
                intWindowState = 0
            End If
            If intTop < 0 Or intTop > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then
                intTop = 0
            End If
            ' The left edge must leave at least 33 pixels of the window visible; on a 1920 pixel
            ' wide screen, any value above 1887 is reset to 0.
            If intLeft < 0 Or intLeft > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 33 Then
                intLeft = 0
            End If
            ' Width is clamped after Left, so it can use the final left edge: Left 100 and a saved
            ' width of 2000 on a 1920 screen become 1820.
            If intWidth < 33 Or intWidth > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - intLeft Then
                intWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - intLeft
            End If
            ' Height is clamped against the final Top the same way; a width or height below 33,
            ' including the default 0, stretches to the rest of the screen.
            If intHeight < 33 Or intHeight > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - intTop Then
                intHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - intTop
            End If

            ' Bounds are set before WindowState, so a maximized window still keeps its restored
            ' size.
            Me.SetBounds(intLeft, intTop, intWidth, intHeight)
            Me.WindowState = intWindowState

        Catch Except As Exception
            'do not show an error message
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the main window after sign-in: caption, icon, menus, toolbar and user menus, then
    ''' creates and starts four WinForms timers.
    ''' </summary>
    Public Sub StartForm()
        Try
            'set the form text to the program name concatenated with the subscriber name
            Text = pstrApplicationName & " - " & pobjUser.SubscriberName

            'set form icon
            Me.Icon = New System.Drawing.Icon(Me.GetType(), "TFConnect_16.ico")

            ' Menus and the reports menu are built and the toolbar reset before the user's own
            ' toolbar and menus are applied on top.
            SetupMenus()
            SetupReportsMenu()
            ResetToolbar()
            'show the users toolbar
            pobjUser.SetupUserToolbar()
            pobjUser.UpdateUserMenus()

            'start the UI timer
            mtmrUI = New Windows.Forms.Timer
            ' Intervals are in milliseconds: 300 ms for the UI timer, 1800000 ms (30 minutes) for
            ' auto update, and 1 second each for the session and message checks.
            mtmrUI.Interval = 300
            mtmrUI.Start()

            'start the AutoUpdate Timer
            mtmrAutoUpdate = New Windows.Forms.Timer
            mtmrAutoUpdate.Interval = 1800000
            mtmrAutoUpdate.Start()

            'start the check session timer
            mtmrCheckSession = New Windows.Forms.Timer
            mtmrCheckSession.Interval = 1000
            mtmrCheckSession.Start()

            'create the timer to check for messages
            mtmrCheckMessages = New Windows.Forms.Timer
            mtmrCheckMessages.Interval = 1000
            mtmrCheckMessages.Start()
        Catch Except As Exception
            ShowErrorMsg(Except)
        End Try
    End Sub
    ''' <summary>
    ''' Every call ends in ShowErrorMsg; Finally then raises the resize handling so the content area
    ''' is laid out again either way.
    ''' </summary>
    Public Sub ShowHideMainMenu()
        Try
            'this is no longer used
            Throw New Exception("Not supported yet.")
        Catch Except As Exception
            ShowErrorMsg(Except)
        Finally
            'call the code to resize the content window
            OnResize(New EventArgs)
        End Try
    End Sub
#End Region

#Region "Clipboard"
    ''' <summary>
    ''' Safely set text to the clipboard
    ''' </summary>
    ''' <param name="newText"></param>
    ''' <returns>True if successful</returns>
    ''' <remarks>This function is required because the clipboard can become locked (temporarily) by other applications or the OS</remarks>
    Public Function ClipboardSetText(newText As String) As Boolean
        ' Any exception, such as a busy clipboard, becomes a False result instead of an error.
        Try
            ' The True argument asks that the text stay on the clipboard after this application
            ' exits.
            Clipboard.SetDataObject(newText, True)  'known to occasionally throw with large amounts of data
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Safely get text from the clipboard
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>This function is required because the clipboard can become locked (temporarily) by other applications or the OS</remarks>
    Public Function ClipboardGetText() As String
        ' Any failure, and any clipboard content with no text format, yields an empty string, so
        ' callers never receive an exception from this function.
        Try
            Dim data As New DataObject(DataFormats.StringFormat)
            Dim iData As IDataObject = Clipboard.GetDataObject()
            If iData.GetDataPresent(DataFormats.Text) Then          'do have text
                ' The True argument allows conversion from other text formats to plain text.
                Return iData.GetData(DataFormats.Text, True)
            Else                                                    'doesn't have text don't paste it
                Return ""
            End If
        Catch ex As Exception                                       'ignore the problem
            Return ""
        End Try
    End Function
#End Region

#End Region


End Class
