' Shows one invoice, either a charge (A/R) or a cost (A/P) invoice as chosen when the form is
' built, loaded from the remote IInvoices service whenever InvoiceID is assigned. The InvoiceID
' setter fills the header text boxes and rebuilds the three list views, then calls UpdateUI to
' sync the main window's File functions and the link labels with the loaded values. Print,
' delete-payment and unmark-printed actions call the service and then refresh by assigning
' InvoiceID its own current value. The print flags are set only through SetPrintParameters and
' read by PrintInvoice. Option Compare Text makes every type test such as mstrInvoiceType =
' "Charge" case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmInvoice
    Inherits PRILAVEX.frmTFBase

    ' Stores policy at module level.  This policy will be used for all operations
    Public CanDeleteARTransactionDetails As Boolean
    Public CanDeleteAPTransactionDetails As Boolean
    Public CanPrintARInvoice As Boolean
    Public CanPrintAPInvoice As Boolean

    'Constructor for the class
    Public Sub New(ByVal strInvoiceType As String)
        MyBase.new()
        InitializeComponent()
        ' Must be stored before InitializeForm runs, because SetupColumnHeaders picks the payments
        ' columns from this value.
        mstrInvoiceType = strInvoiceType

        ' Initialize form-specific dialog stuff after controls have been constructed
        InitializeForm()
    End Sub

    ' Stores invoice type (cost/charge) at module level.  Can be used for all operations
    Private mstrInvoiceType As String
    ''' <summary>
    ''' Stays zero until a read succeeds, and changes only after the service returns a header row,
    ''' so a failed read keeps the previous ID.
    ''' </summary>
    Private mintInvoiceID As Integer

    ''' <summary>
    ''' Any type other than Charge, compared without case, gives the A/P name.
    ''' </summary>
    Public ReadOnly Property PolicyName() As String
        Get
            'Returns the policy name depending on the Invoice Type
            If mstrInvoiceType = "Charge" Then
                PolicyName = "A/R Invoice"
            Else
                PolicyName = "A/P Invoice"
            End If
        End Get
    End Property

    Public ReadOnly Property InvoiceType() As String
        Get
            Return mstrInvoiceType
        End Get
    End Property

    ''' <summary>
    ''' Reassigning the current value is how this form refreshes itself after an action. The
    ''' duplicate-window check is skipped for that case and for zero.
    ''' </summary>
    Public Property InvoiceID() As Integer
        Get
            Return mintInvoiceID
        End Get
        Set(ByVal Value As Integer)
            'This method reads the invoice and starts the edit process
            Dim objDS As DataSet
            Dim objDR As DataRow
            Dim objfrm As Form
            Dim bError As Boolean
            Dim objInvoice As IInvoices

            Try
                bError = False

                'First - make sure this invoice is not already open in the app
                If Value <> 0 And (Value <> mintInvoiceID) Then
                    ' Looks for another frmInvoice window already showing the requested ID.
                    For Each objfrm In basFormUtilities.Forms
                        If Not objfrm Is Me Then
                            If objfrm.Name = "frmInvoice" AndAlso CType(objfrm, frmInvoice).InvoiceID = Value Then
                                ' The new window disposes itself before throwing. For example,
                                ' opening invoice 42 while another window shows 42 closes the new
                                ' window, and the caller receives the exception.
                                Me.Dispose()
                                Throw New Exception("This invoice is already open.")
                            End If
                        End If
                    Next
                End If

                'Get invoice record
                objInvoice = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
                ' The returned dataset must hold the header in table 0 plus the named
                ' InvoiceCharges, InvoiceAdjustments and InvoicePayments tables.
                objDS = objInvoice.GetInvoice(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, True, basMain.pobjUser.UserName)
                ' Throws before mintInvoiceID is changed, so the form keeps its earlier invoice
                ' number.
                If objDS.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Invoice not found.")
                End If

                mintInvoiceID = Value

                objDR = objDS.Tables(0).Rows(0)

                Me.Text = "Invoice " & "#" & basMain.Nz(objDR("InvoiceNumber"))

                txtBillTo.Text = basMain.Nz(objDR("BillToContactCode")) & " - " & basMain.Nz(objDR("BillToContactName"))
                txtBillAs.Text = basMain.Nz(objDR("BillAsContactCode")) & " - " & basMain.Nz(objDR("BillAsContactName"))
                txtInvoiceNumber.Text = basMain.Nz(objDR("InvoiceNumber"))

                ' A null date integer shows as a blank box. Any other value is converted from its
                ' integer form to a date and shown as a short date.
                If basMain.Nz(objDR("InvoiceDateInt"), Nothing) = Nothing Then
                    txtInvoiceDate.Text = ""
                Else
                    txtInvoiceDate.Text = FormatDateTime(basMain.ConvertIntegerToDate(CInt(objDR("InvoiceDateInt"))), DateFormat.ShortDate)
                End If

                txtPrintedDate.Text = basMain.Nz(objDR("InvoicePrintBatchDate"))
                txtCreatedDate.Text = basMain.Nz(objDR("CreatedDate"))

                txtInvoiceAmount.Text = Format(basMain.Nz(objDR("InvoiceAmount"), 0), "Currency")
                txtInvoiceBalance.Text = Format(basMain.Nz(objDR("InvoiceBalance"), 0), "Currency")
                txtInvoiceBatchID.Text = basMain.Nz(objDR("InvoiceBatchID"))
                txtInvoicePrintBatchID.Text = basMain.Nz(objDR("InvoicePrintBatchID"))

                ' A stored value of -1 is shown as COD. Any other value, with null read as 0, is
                ' shown as the number itself.
                If basMain.Nz(objDR("PaymentTerms"), 0) = -1 Then
                    txtPaymentTerms.Text = "COD"
                Else
                    txtPaymentTerms.Text = basMain.Nz(objDR("PaymentTerms"), 0)
                End If

                objDR = Nothing

                'Fill the listview controls from the dataset tables
                SetupColumnHeaders("tflvwCharges")
                ' Columns are cleared and re-added before each table is bound, so reloading never
                ' stacks duplicate headers.
                tflvwCharges.SetDataTable(objDS.Tables("InvoiceCharges"), "LoadInvoiceChargeID")

                SetupColumnHeaders("tflvwAdjustments")
                tflvwAdjustments.SetDataTable(objDS.Tables("InvoiceAdjustments"), "LoadInvoiceAdjustmentID")

                SetupColumnHeaders("tflvwPayments")
                If (mstrInvoiceType = "Charge") Then
                    ' The key column follows the invoice type and matches the AR or AP detail ID
                    ' column added for the payments list.
                    tflvwPayments.SetDataTable(objDS.Tables("InvoicePayments"), "ARTransactionDetailID")
                Else
                    tflvwPayments.SetDataTable(objDS.Tables("InvoicePayments"), "APTransactionDetailID")
                End If

                ' Clearing Modified after a load keeps File.Save and File.Undo disabled in
                ' UpdateUI.
                Me.Modified = False

            Catch ex As Exception
                bError = True
                ' The Finally block still runs on this path, but it skips UpdateUI, because the
                ' duplicate-window path has already disposed this form.
                Throw ex
            Finally
                If Not objDS Is Nothing Then objDS.Dispose()
                objfrm = Nothing

                ' UpdateUI runs only after a complete load, so the links reflect the newly filled
                ' text boxes.
                If Not bError Then
                    UpdateUI()
                End If
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Editing is not offered. Save and Cancel only show a message.
    ''' </summary>
    Public Sub SaveInvoice()
        MsgBox("Edit/Save/Undo not currently supported.", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Shows the print options dialog, puts this one invoice into a new print batch, prints it
    ''' through the main window, then re-reads the invoice so the print batch ID and date appear.
    ''' Cancelling the dialog leaves without creating a batch. The Finally block still restores the
    ''' cursor, disposes the dialog and refreshes the UI.
    ''' </summary>
    Public Sub PrintInvoice()
        Dim frmPrint As New frmPrintInvoice
        Dim objInvoice As IInvoices
        ' A one-element array is used because CreateInvoicePrintBatch takes a list of invoice IDs.
        Dim intInvoiceIDs(0) As Integer
        Dim intInvoicePrintBatchID As Integer
        Dim bPrinted As Boolean

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Create the print batch
            intInvoiceIDs(0) = mintInvoiceID

            ' The dialog is given this form as its ReturnForm before it is shown.
            frmPrint.ReturnForm = Me

            If frmPrint.ShowDialog(basMain.pfrmMDIMain) = DialogResult.Cancel Then Exit Sub

            objInvoice = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            intInvoicePrintBatchID = objInvoice.CreateInvoicePrintBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intInvoiceIDs, basMain.pobjUser.UserName)

            ' Invoke app-defined print method
            Try
                ' Each of the three flags is False unless SetPrintParameters was called earlier.
                bPrinted = basMain.pfrmMDIMain.PrintInvoicePrintBatch(intInvoicePrintBatchID, mbPrintConsolidatedInvoice, mbPrintPreview, False, mbRunExtract)
                If Not bPrinted Then
                    Throw New Exception("Print failed.")
                End If
            Catch ex As Exception
                ' When printing fails or returns False, the new batch is deleted so the invoice is
                ' not left in an unprinted batch. No message is shown here, and the re-read still
                ' runs afterwards.
                objInvoice.DeleteInvoicePrintBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intInvoicePrintBatchID, basMain.pobjUser.UserName)
            End Try

            ' Re-read invoice
            Me.InvoiceID = mintInvoiceID
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            If Not frmPrint Is Nothing Then frmPrint.Dispose()
            UpdateUI()
        End Try

    End Sub

    Public Sub CancelInvoice()
        MsgBox("Edit/Save/Undo not currently supported.", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Asks the user to confirm, then asks the service to delete the invoice.
    ''' </summary>
    Public Sub DeleteInvoice()
        'Validates that the user wants to delete the invoice and sends the delete request to the business object
        Dim objInvoice As IInvoices
        Dim bDeleted As Boolean

        Try
            bDeleted = False
            ' Exit Sub here still runs Finally. Because bDeleted is False, UpdateUI runs on the
            ' open form.
            If MsgBox("Are you sure you want to delete this invoice?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            objInvoice = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            bDeleted = objInvoice.DeleteInvoice(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintInvoiceID, basMain.pobjUser.UserName)

            ' The window closes only when the service reports success. A False result leaves the
            ' form open with no message, and Finally refreshes it.
            If bDeleted Then
                Me.Dispose()
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            If Not bDeleted Then
                UpdateUI()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Building the columns at construction gives the empty lists their headers before any invoice
    ''' is loaded.
    ''' </summary>
    Private Sub InitializeForm()
        'Use to setup any dialog-specific items not initiated in the designer
        MyBase.TFInitializeForm()
        SetupColumnHeaders("tflvwCharges")
        SetupColumnHeaders("tflvwAdjustments")
        SetupColumnHeaders("tflvwPayments")

    End Sub

    ''' <summary>
    ''' Each call clears one list and re-adds its columns. An unknown list name does nothing. The
    ''' last argument is the display format passed to the list view, such as Currency, ID, TFDateInt
    ''' or TFDate.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        'Sets up the columns for each listview
        Select Case strListview
            Case "tflvwCharges"
                With tflvwCharges
                    .TFClear()
                    .TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRONumber", "PRO #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("GLCode", "GL Code", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("ChargeCode", "Chg Code", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("ChargeDescription", "Chg Desc", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ChargeAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                End With

            Case "tflvwAdjustments"
                With tflvwAdjustments
                    .TFClear()
                    .TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRONumber", "PRO #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ChargeCode", "Chg Code", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("ChargeDescription", "Charge Description", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("ChargeAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                End With

            Case "tflvwPayments"
                With tflvwPayments
                    .TFClear()
                    ' A Charge invoice gets the AR detail, transaction and receipt columns. Any
                    ' other type gets the AP detail, transaction and check columns.
                    If mstrInvoiceType = "Charge" Then
                        .TFAddColumn("ARTransactionDetailID", "ID", 50, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("ARTransactionID", "Trans. ID", 50, HorizontalAlignment.Center, "ID")
                        .TFAddColumn("ReceiptNumber", "Receipt #", 80, HorizontalAlignment.Center, "")
                    Else
                        .TFAddColumn("APTransactionDetailID", "ID", 50, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("APTransactionID", "Trans. ID", 50, HorizontalAlignment.Center, "ID")
                        .TFAddColumn("PaymentNumber", "Check #", 80, HorizontalAlignment.Center, "")
                    End If
                    .TFAddColumn("PRONumber", "PRO #", 80, HorizontalAlignment.Left, "")
                    ' The remit and funding columns are added only for an exact Cost type. A type
                    ' that is neither Charge nor Cost gets the AP columns without them.
                    If mstrInvoiceType = "Cost" Then
                        .TFAddColumn("FundingAccountName", "Funding Acct", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ApplyGLCode", "Apply To GL", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("RemitToName", "Remit To", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("RemitToStreet", "Remit To Street", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("RemitToCity", "Remit To City", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("RemitToState", "Remit To State", 30, HorizontalAlignment.Left, "")
                        .TFAddColumn("RemitToZip", "Remit To Zip", 100, HorizontalAlignment.Left, "")
                    End If
                    .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("PostDateInt", "Posted", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Center, "TFDate")
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Stretches the frame, the tab control and the three lists to the client area, but only when
    ''' the base class reports a size at or above the minimum.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        'This event is raised when the form is resized
        Try
            MyBase.OnResize(e)

            'Only handled if the width or height is >= the minimum height/width
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal margins on both sides. For example, a client width of 800 with
                ' fraMain.Left at 8 gives a frame width of 784.
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tabMain.Width = fraMain.Width

                ' All three lists are sized from pagCharges, so their sizes rely on the tab pages
                ' sharing its size.
                tflvwCharges.Width = pagCharges.Width - (tflvwCharges.Left * 2)
                tflvwAdjustments.Width = pagCharges.Width - (tflvwAdjustments.Left * 2)
                tflvwPayments.Width = pagCharges.Width - (tflvwPayments.Left * 2)
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves an 8-pixel bottom margin. For example, a client height of 600 with
                ' tabMain.Top at 40 gives a tab height of 552.
                tabMain.Height = Me.ClientRectangle.Height - 8 - tabMain.Top

                tflvwCharges.Height = pagCharges.Height - 5 - tflvwCharges.Top
                tflvwAdjustments.Height = pagCharges.Height - 5 - tflvwAdjustments.Top
                tflvwPayments.Height = pagCharges.Height - 5 - tflvwPayments.Top
            End If

        Catch ex As Exception
            'Exit sub if trying to minimize or maximize with minimize or maximize 
            'button.  Form goes to taskbar instead of minimizing or maximizing.
        End Try
    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        'This event is raised when the tabcontrol is changed
        'We use this event to refresh our controls and menus
        OnResize(e)
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Sets the main window's File functions from this form's state. It also sets the enabled
    ''' state, text and visibility of the link labels from the loaded text boxes, the invoice type
    ''' and the print permissions, then lets the base class finish.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim objfrmMDIMain As frmMDIMain
        objfrmMDIMain = basMain.pfrmMDIMain

        objfrmMDIMain.SetApplicationFunction("File.New", True)
        objfrmMDIMain.SetApplicationFunction("File.Open", True)
        objfrmMDIMain.SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
        objfrmMDIMain.SetApplicationFunction("File.Print", Not Me.AddNew)
        objfrmMDIMain.SetApplicationFunction("File.Undo", Me.Modified)

        objfrmMDIMain.SetApplicationFunction("File.Delete", Not Me.AddNew And Not Me.IsReadOnly)

        ' Enabling this link only for numeric text guards the CInt call in
        ' lnkInvoiceSet_LinkClicked.
        lnkInvoiceSet.Enabled = IsNumeric(txtInvoiceBatchID.Text)

        ' The label names the opposite ledger: a Cost invoice offers to close out A/R, which
        ' matches the Charge form opened in lnkCloseOutARorAP_LinkClicked.
        lnkCloseOutARorAP.Text = IIf(mstrInvoiceType = "Cost", "Close Out A/R", "Close Out A/P")

        lnkPrintPaySheet.Visible = (mstrInvoiceType = "Charge")

        ' Shown only when the invoice has a print batch ID and the user holds the print permission
        ' for this invoice's type.
        lnkRemoveInvoicePrintBatchIDFromInvoice.Visible = ((txtInvoicePrintBatchID.Text <> "") And (((CanPrintAPInvoice) And (mstrInvoiceType = "Cost")) Or ((CanPrintARInvoice) And (mstrInvoiceType = "Charge"))))

        MyBase.UpdateUI()

    End Sub

    ''' <summary>
    ''' Opens the invoice's batch as a non-modal child of the main window. If setting it up fails,
    ''' the new form is disposed; on success, it is left open.
    ''' </summary>
    Private Sub lnkInvoiceSet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInvoiceSet.LinkClicked
        Dim bError As Boolean
        Dim frmBatch As frmInvoiceBatch

        Try
            bError = False

            frmBatch = New frmInvoiceBatch
            frmBatch.InvoiceBatchID = CInt(txtInvoiceBatchID.Text)
            frmBatch.MdiParent = basMain.pfrmMDIMain
            frmBatch.Show()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            bError = True
        Finally
            If bError AndAlso Not frmBatch Is Nothing Then frmBatch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key removes the one selected payment detail after confirmation, then re-reads the
    ''' invoice. The AR and AP branches differ only in the permission flag and the service method
    ''' they use. Finally refreshes the UI even when the user answers No.
    ''' </summary>
    Private Sub tflvwPayments_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPayments.KeyUp
        Dim intTransactionDetailID As Integer
        Dim objInvoices As IInvoices
        Try
            If mstrInvoiceType = "Charge" Then
                If e.KeyCode = System.Windows.Forms.Keys.Delete And CanDeleteARTransactionDetails AndAlso tflvwPayments.SelectedItems.Count = 1 Then
                    ' The item's Tag is converted implicitly to the Integer detail ID.
                    intTransactionDetailID = tflvwPayments.SelectedItems(0).Tag
                    ' DefaultButton2 makes No the default answer.
                    If MsgBox("Delete this payment and return funds to available status?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = vbNo Then Exit Sub
                    objInvoices = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
                    objInvoices.DeleteARTransactionDetail(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intTransactionDetailID, basMain.pobjUser.UserName)
                    Me.InvoiceID = mintInvoiceID
                End If
            Else
                If e.KeyCode = System.Windows.Forms.Keys.Delete And CanDeleteAPTransactionDetails AndAlso tflvwPayments.SelectedItems.Count = 1 Then
                    intTransactionDetailID = tflvwPayments.SelectedItems(0).Tag
                    If MsgBox("Delete this payment and return funds to available status?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = vbNo Then Exit Sub
                    objInvoices = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
                    objInvoices.DeleteAPTransactionDetail(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intTransactionDetailID, basMain.pobjUser.UserName)
                    Me.InvoiceID = mintInvoiceID
                End If
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Print options read by PrintInvoice. They stay False until SetPrintParameters sets them.
    ''' </summary>
    Private mbPrintConsolidatedInvoice As Boolean
    Private mbPrintPreview As Boolean
    Private mbRunExtract As Boolean


    Public Sub SetPrintParameters(ByVal bPrintConsolidatedInvoice As Boolean, ByVal bPreview As Boolean, ByVal bRunExtract As Boolean)
        Try
            'Sets the print module level variables so that we know how to call the app-defined print routine
            mbPrintConsolidatedInvoice = bPrintConsolidatedInvoice
            mbPrintPreview = bPreview
            mbRunExtract = bRunExtract
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the invoice's print batch as a non-modal child form. A blank batch ID raises an error
    ''' into this method's own handler, which shows it as a message.
    ''' </summary>
    Private Sub lnkPrintBatch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintBatch.LinkClicked
        Dim bError As Boolean
        Dim frmBatch As frmInvoicePrintBatch

        Try
            If txtInvoicePrintBatchID.Text = "" Then
                Throw New Exception("This invoice does not have a print batch.")
            End If

            bError = False

            frmBatch = New frmInvoicePrintBatch
            ' Text that is not a number makes CInt throw, and the error is reported by the handler
            ' below.
            frmBatch.InvoicePrintBatchID = CInt(txtInvoicePrintBatchID.Text)
            frmBatch.MdiParent = basMain.pfrmMDIMain
            frmBatch.Show()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            bError = True
        Finally
            If bError AndAlso Not frmBatch Is Nothing Then frmBatch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the stored report definition for the customer pay sheet, then prints it for this
    ''' invoice only. Company, subscriber and invoice IDs are passed as numeric report parameters.
    ''' </summary>
    Private Sub lnkPrintPaySheet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintPaySheet.LinkClicked
        Dim objReports As BridaLin.IReports
        Dim objDS As DataSet
        Dim objDR As DataRow
        Dim col As New Collection

        Try
            ' Get the basic report info to initialize the report output
            objReports = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports)
            objDS = objReports.GetReport(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "CustomerInvoicePaysheet", basMain.pobjUser.UserName)
            ' A missing report definition is reported before any parameters are built.
            If objDS.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Could not find report information for Customer Invoice Paysheet.")
            End If

            col.Add(New clsReportParameter("@CompanyID", basMain.pobjUser.CompanyID, "Number"))
            col.Add(New clsReportParameter("@SubscriberID", basMain.pobjUser.SubscriberID, "Number"))
            col.Add(New clsReportParameter("@InvoiceID", mintInvoiceID.ToString, "Number"))

            objDR = objDS.Tables(0).Rows(0)
            ' All file, path, type, title and key values come from the first definition row. Nulls
            ' are turned into defaults by Nz.
            basMain.pfrmMDIMain.PrintReport("Print", basMain.Nz(objDR("ReportFileName")), basMain.Nz(objDR("ReportFilePath")), basMain.Nz(objDR("ReportType")), basMain.Nz(objDR("ReportTitle")), col, True, basMain.Nz(objDR("ReportKey")), Nothing, False, "", "")

            objDR = Nothing

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            col = Nothing
            If Not objDS Is Nothing Then objDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks the service to take this invoice out of its print batch after a confirmation that
    ''' defaults to No. The form re-reads the invoice only when the service reports success, and the
    ''' re-read refreshes the UI.
    ''' </summary>
    Private Sub lnkRemoveInvoicePrintBatchIDFromInvoice_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemoveInvoicePrintBatchIDFromInvoice.LinkClicked
        Dim bRemoved As Boolean
        Dim objInvoices As IInvoices
        Dim intPrintBatchID As Integer

        Try
            If MsgBox("Are you sure you want to mark this invoice as unprinted?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = vbNo Then Exit Sub
            ' The text is converted implicitly to an Integer. The link is shown only when this
            ' text is not blank.
            intPrintBatchID = txtInvoicePrintBatchID.Text

            objInvoices = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            bRemoved = objInvoices.RemoveInvoicePrintBatchIDFromInvoice(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intPrintBatchID, mintInvoiceID, basMain.pobjUser.UserName)

            If bRemoved Then Me.InvoiceID = mintInvoiceID

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the create-invoices form for the opposite type, modally, preloaded with the loads to
    ''' close out from this invoice. Both filter boxes are cleared before GetLoadInvoicesToCloseout
    ''' runs, and grouping by load invoice is selected after it. This form is not re-read when the
    ''' dialog closes.
    ''' </summary>
    Private Sub lnkCloseOutARorAP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCloseOutARorAP.LinkClicked
        Dim frmInv As frmCreateInvoices
        Try
            If mstrInvoiceType = "Cost" Then
                ' A/P invoice: set up a create charge invoices form for the close out
                frmInv = New frmCreateInvoices("Charge")
                frmInv.CloseoutFromInvoiceID = mintInvoiceID
                frmInv.ReturnForm = Me
                frmInv.chkApprovedOnly.Checked = False
                frmInv.chkDeliveredOnly.Checked = False
                frmInv.GetLoadInvoicesToCloseout()
                frmInv.optGroupByLoadInvoice.Checked = True
            Else
                ' A/R invoice: set up a create cost invoices form for the close out
                frmInv = New frmCreateInvoices("Cost")
                frmInv.CloseoutFromInvoiceID = mintInvoiceID
                frmInv.ReturnForm = Me
                frmInv.chkApprovedOnly.Checked = False
                frmInv.chkDeliveredOnly.Checked = False
                frmInv.GetLoadInvoicesToCloseout()
                frmInv.optGroupByLoadInvoice.Checked = True
            End If

            frmInv.ShowDialog(basMain.pfrmMDIMain)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' If the constructor threw, frmInv is Nothing and disposal is skipped.
            If Not frmInv Is Nothing Then frmInv.Dispose()
        End Try
    End Sub
End Class
