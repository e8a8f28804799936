' Shows one invoice batch fetched from the remote invoices service: its header fields, its
' invoices and its batch errors. Assigning InvoiceBatchID does all the loading. It refuses a batch
' already open in another such form, fills the controls and the two list views, then refreshes the
' menu state through UpdateUI. From the batch, the user can open a single invoice, print the batch
' through the report viewer, or delete it. Option Compare Text makes string tests such as
' mstrInvoiceType = "Cost" case-insensitive.
Option Compare Text

Public Class frmInvoiceBatch
    Inherits PRILAVEX.frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub

#Region " TFForm Variable Declarations "

    ''' <summary>
    ''' Set from outside the form and read only in UpdateUI: CanViewInvoice shows the View Invoice
    ''' menu item, and CanDeleteInvoice enables File.Delete.
    ''' </summary>
    Public CanViewInvoice As Boolean
    Public CanDeleteInvoice As Boolean

    '------------------------------------------------------------------
    'Private variables
    '------------------------------------------------------------------
    Private mintInvoiceBatchID As Integer
    Private mintPrintedInvoices As Integer
    ''' <summary>
    ''' Created in InitializeForm; UpdateUI toggles its visibility.
    ''' </summary>
    Private mmnuViewInvoice As MenuItem
    ''' <summary>
    ''' Filled when a batch loads. The value "Cost" switches the invoice number captions to
    ''' "Reference #".
    ''' </summary>
    Private mstrInvoiceType As String
#End Region

#Region " TFForm Display/Reporting Methods"
    ''' <summary>
    ''' Returns Nothing until a batch has been loaded through InvoiceBatchID.
    ''' </summary>
    Public ReadOnly Property InvoiceType() As String
        Get
            Return mstrInvoiceType
        End Get
    End Property

    ''' <summary>
    ''' Print the batch.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintInvoiceBatch()

        ' The batch ID is the single report parameter. If no batch is loaded it is 0.
        Dim objReportParameters As New Collection

        Try

            objReportParameters.Add(New BridaLin.clsReportParameter("@InvoiceBatchID", CStr(mintInvoiceBatchID), "Number"))

            ' The viewer opens as a non-modal MDI child, and errors are shown to the user rather
            ' than thrown.
            Dim infrmReportViewer As New frmRptBase
            infrmReportViewer.Parameters = objReportParameters
            infrmReportViewer.CategoryDescription = "Invoice Batches"
            infrmReportViewer.MdiParent = pfrmMDIMain
            infrmReportViewer.Show()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub
#End Region

#Region " TFForm Public Methods and Properties "

    ''' <summary>
    ''' Get the invoice batch.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer</returns>
    Public Property InvoiceBatchID() As Integer
        Get
            Return mintInvoiceBatchID
        End Get
        Set(ByVal Value As Integer)

            Dim dsBatch As DataSet
            Dim blnPopulating As Boolean
            Dim blnError As Boolean

            Try

                blnError = False

                ' The previous Populating value is saved so the Finally block restores it rather
                ' than forcing it to False.
                blnPopulating = Populating

                Populating = True

                'See if the specified batch is already open
                If Not Value = 0 And Not Value = mintInvoiceBatchID Then
                    Dim objForm As Form
                    For Each objForm In Forms
                        If Not objForm Is Me AndAlso objForm.Name = "frmInvoiceBatch" Then
                            If CType(objForm, frmInvoiceBatch).InvoiceBatchID = Value Then
                                Dispose()
                                Throw New Exception("This invoice set is already open.")
                            End If
                        End If
                    Next
                End If

                ' Loads the batch, its invoices and its errors as named tables of one DataSet.
                dsBatch = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetInvoiceBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, True, pobjUser.UserName)

                ' An empty InvoiceBatches table means no such batch. The block below reads
                ' Tables(0), which assumes the batch table is first.
                If dsBatch.Tables("InvoiceBatches").Rows.Count = 0 Then
                    Throw New Exception("Invoice set not found.")
                End If

                With dsBatch.Tables(0).Rows(0)

                    '-------------------------------------------------------
                    'Main Fields
                    '-------------------------------------------------------
                    mintInvoiceBatchID = .Item("InvoiceBatchID")
                    Me.Text = "Invoice Batch " & mintInvoiceBatchID.ToString
                    txtInvoiceBatchID.Text = .Item("InvoiceBatchID")
                    mstrInvoiceType = .Item("InvoiceType")
                    txtInvoiceType.Text = .Item("InvoiceTypeDescription")

                    txtBatchStatus.Text = Nz(.Item("BatchStatus"))

                    ' A null CreatedDate shows as an empty box.
                    If IsDBNull(.Item("CreatedDate")) Then
                        txtCreatedDate.Text = ""
                    Else
                        txtCreatedDate.Text = Nz(.Item("CreatedDate"))
                    End If

                    txtFirstInvoiceNumber.Text = Nz(.Item("FirstInvoiceNumber"))
                    txtLastInvoiceNumber.Text = Nz(.Item("LastInvoiceNumber"))

                    mintPrintedInvoices = Nz(.Item("PrintedInvoices"), 0)

                End With

                With tflvwInvoices
                    ' Headers are rebuilt here because the invoice number caption depends on
                    ' mstrInvoiceType, which was just set. InitializeForm built them before any
                    ' type was known.
                    SetupColumnHeaders("tflvwInvoices")
                    ' InvoiceID is the key column, and OpenInvoice later looks rows up with it
                    ' through each item's Tag.
                    .SetDataTable(dsBatch.Tables("Invoices"), New String() {"InvoiceID"})
                    If .Items.Count > 0 Then
                        .Items(0).Selected = True
                        .Focus()
                    End If
                End With

                With tflvwErrors
                    SetupColumnHeaders("tflvwErrors")
                    .SetDataTable(dsBatch.Tables("InvoiceBatchErrors"), New String() {"InvoiceBatchErrorID"})
                End With

                lblInvoiceNumber.Text = IIf(mstrInvoiceType = "Cost", "Reference #:", "Invoice #:")

                ' Freshly loaded data counts as unchanged.
                Modified = False

            Catch ex As Exception

                ' The flag stops UpdateUI from running after a failed load. The exception still
                ' reaches the caller.
                blnError = True

                Throw ex

            Finally

                ' The DataSet is disposed whether or not loading succeeded.
                If Not dsBatch Is Nothing Then
                    dsBatch.Dispose()
                End If

                Populating = blnPopulating

                If Not blnError Then
                    UpdateUI()
                End If

            End Try
        End Set
    End Property

    Public Sub DeleteInvoiceBatch()
        Try

            ' Answering No leaves the batch untouched.
            If MsgBox("Are you sure you want to delete this invoice set?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' The form closes only when the service reports success. A False result leaves it open
            ' with no message, and exceptions are shown rather than thrown.
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).DeleteInvoiceBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintInvoiceBatchID, pobjUser.UserName) Then
                Me.Dispose()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region " TFForm Support Methods"

    Private Sub InitializeForm()

        'Call base class initialization
        MyBase.TFInitializeForm()

        ' Several rows can be selected, but OpenInvoice acts only when exactly one is selected.
        tflvwInvoices.MultiSelect = True

        ' At this point mstrInvoiceType is empty, so the invoice list starts with the "Invoice #"
        ' caption.
        SetupColumnHeaders("tflvwInvoices")
        SetupColumnHeaders("tflvwErrors")

        mmnuViewInvoice = tflvwInvoices.ContextMenu.MenuItems.Add("View Invoice", AddressOf OpenInvoice)

    End Sub

    ''' <summary>
    ''' Handles both the View Invoice menu item and item activation in the invoice list.
    ''' </summary>
    Private Sub OpenInvoice(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmInvoice As frmInvoice
        Dim intInvoiceID As Integer
        Dim strInvoiceType As String
        Dim blnError As Boolean

        Try
            ' Zero or several selected rows do nothing.
            If tflvwInvoices.SelectedItems.Count <> 1 Then Exit Sub

            With tflvwInvoices.GetItem(tflvwInvoices.SelectedItems(0).Tag)
                intInvoiceID = .Item("InvoiceID")
                strInvoiceType = .Item("InvoiceType")
            End With

            ' The invoice type goes into the constructor before InvoiceID is set, so the new form
            ' knows its type before it loads.
            frmInvoice = New frmInvoice(strInvoiceType)

            frmInvoice.InvoiceID = intInvoiceID

            frmInvoice.MdiParent = pfrmMDIMain
            frmInvoice.Show()
            frmInvoice.Focus()

        Catch ex As Exception
            blnError = True
            ShowErrorMsg(ex, False)
        Finally
            ' If loading or showing the invoice fails, the half-built form is disposed so no
            ' hidden form is left behind.
            If blnError AndAlso Not frmInvoice Is Nothing Then frmInvoice.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The list view is chosen by name. An unknown name changes nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Select Case strListview

            Case "tflvwInvoices"
                With tflvwInvoices
                    ' Clearing first lets the method be called again for each load without
                    ' duplicating columns.
                    .TFClear()
                    .TFAddColumn("InvoiceID", "Inv ID", 80, HorizontalAlignment.Left, "ID")
                    If mstrInvoiceType = "Cost" Then
                        .TFAddColumn("InvoiceNumber", "Reference #", 100, HorizontalAlignment.Left, "")
                    Else
                        .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    End If
                    .TFAddColumn("InvoiceTypeDescription", "Type", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("InvoiceBalance", "Balance", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("InvoicePrintBatchDate", "Printed", 100, HorizontalAlignment.Left, "TFDateTime")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
                End With

            Case "tflvwErrors"
                With tflvwErrors
                    .TFClear()
                    .TFAddColumn("InvoiceBatchID", "Invoice Set", 80, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("ErrorDescription", "Error Description", 250, HorizontalAlignment.Left, "")
                End With

        End Select

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Widths are adjusted only while the form is at least its minimum width. The tab keeps
            ' equal side margins: a ClientSize.Width of 800 with Left 8 gives 784.
            If ResizeFormWidth >= MinimumSize.Width Then
                tabResults.Width = ClientSize.Width - tabResults.Left * 2
                fraMain.Width = tabResults.Width
                tflvwInvoices.Width = pagInvoices.Width - tflvwInvoices.Left * 2
                tflvwErrors.Width = pagErrors.Width - tflvwErrors.Left * 2
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' Heights leave an 8 pixel bottom margin below the tab control and each list view.
                tabResults.Height = ClientSize.Height - tabResults.Top - 8
                tflvwInvoices.Height = pagInvoices.Height - tflvwInvoices.Top - 8
                tflvwErrors.Height = pagErrors.Height - tflvwErrors.Top - 8
            End If

        Catch
            'ignore errors
        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before base closing runs. This form has nothing editable to save,
        ' and UpdateUI keeps File.Save disabled.
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwInvoices_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwInvoices.ItemActivate
        ' Activating a row, for example by double-click or Enter, takes the same path as View
        ' Invoice.
        OpenInvoice(sender, New EventArgs)
    End Sub

    Private Sub tabResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabResults.SelectedIndexChanged
        ' Layout re-runs on a tab change so the list on the newly selected page is sized to that
        ' page.
        OnResize(e)
    End Sub

    Public Overrides Sub UpdateUI()

        With pfrmMDIMain

            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", True)
            .SetApplicationFunction("File.Save", False)
            .SetApplicationFunction("File.Print", True)
            .SetApplicationFunction("File.Undo", False)

            ' Delete needs both the permission flag and a form that is not read-only.
            .SetApplicationFunction("File.Delete", CanDeleteInvoice And Not IsReadOnly)

            mmnuViewInvoice.Visible = CanViewInvoice

        End With

        MyBase.UpdateUI()

    End Sub
#End Region

End Class
