' Lists invoices of one type in a list view with check boxes, and lets the user print the checked
' ones as a batch, or open or preview a single selected one. The constructor stores the type;
' InitializeForm uses it for the title, columns and context menu, then GetInvoices loads rows from
' the remote IInvoices service. Both print paths send invoice IDs to CreateInvoicePrintBatch and
' pass the batch ID to pfrmMDIMain.PrintInvoicePrintBatch along with the flags that
' SetPrintParameters stored. With Option Compare Text, every string comparison here ignores case,
' so a type of "cost" matches Case "Cost".
Option Compare Text

Imports System.ComponentModel
Imports BridaLin


Partial Public Class frmInvoiceFollowUp
    Inherits frmTFBase
    ''' <summary>
    ''' Starts False, so the Open and Preview menu items stay hidden until the caller sets this.
    ''' OpenInvoice also checks it directly.
    ''' </summary>
    Public CanViewARInvoice As Boolean
    '12/02/15	BUG 13977
    Dim mmnuOpenInvoice As MenuItem
    ''' <summary>
    ''' Both items stay Nothing until InitializeForm adds them, which is why UpdateUI checks for
    ''' Nothing first.
    ''' </summary>
    Dim mmnuPrintInvoice As MenuItem
    Private mstrInvoiceType As String
    ''' <summary>
    ''' These flags are written only by SetPrintParameters and read by both print paths. They stay
    ''' False until it is called.
    ''' </summary>
    Private mbPrintConsolidatedInvoice As Boolean
    Private mbPrintPreview As Boolean
    ''' <summary>
    ''' Matches the zero-based index of the "Printed" column added in SetupColumnHeaders
    ''' (InvoiceNumber is 0, InvoicePrintBatchDate is 7). Keep it in step if the columns are
    ''' reordered.
    ''' </summary>
    Const SUBITEM_PRINTBATCHDATE As Integer = 7

    Public Sub New(ByVal strInvoiceType As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mstrInvoiceType = strInvoiceType
        ' Runs after mstrInvoiceType is assigned, because the title and the query both depend on
        ' it.
        InitializeForm()

    End Sub

#Region " Private Properties "
#End Region

#Region " Public Properties "
    Public ReadOnly Property InvoiceType() As String
        Get
            InvoiceType = mstrInvoiceType
        End Get
    End Property
#End Region

#Region " Public Methods "
    Public Overrides Sub UpdateUI()
        '12/02/15	BUG 13977
        If Not mmnuOpenInvoice Is Nothing Then mmnuOpenInvoice.Visible = CanViewARInvoice And tflvwInvoices.SelectedItems.Count = 1
        If Not mmnuPrintInvoice Is Nothing Then mmnuPrintInvoice.Visible = CanViewARInvoice And tflvwInvoices.SelectedItems.Count = 1

        MyBase.UpdateUI()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub SetupColumnHeaders()
        With tflvwInvoices
            ' Clears the columns first, because GetInvoices calls this on every refresh and the
            ' columns would otherwise be added again.
            .TFClear()
            .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("InvoiceTypeDescription", "Type", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("InvoiceDateInt", "Invoice Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("BillToContactName", "Bill To", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("BillAsContactName", "Remit To", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("InvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("InvoiceBalance", "Balance", 80, HorizontalAlignment.Center, "Currency")
            .TFAddColumn("InvoicePrintBatchDate", "Printed", 100, HorizontalAlignment.Left, "TFDateTime")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
        End With
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()

        ' "Charge" gives the A/R title and "Cost" the A/P title; any other value, including empty,
        ' falls to the generic title.
        Select Case mstrInvoiceType
            Case "Charge"
                Me.Text = "Print A/R Invoices"
            Case "Cost"
                Me.Text = "Print A/P Invoices"
            Case Else
                Me.Text = "Print Invoices"
        End Select

        SetupColumnHeaders()
        tflvwInvoices.CheckBoxes = True

        '12/02/15	BUG 13977
        mmnuOpenInvoice = tflvwInvoices.ContextMenu.MenuItems.Add("Open Invoice", AddressOf OpenInvoice)
        mmnuPrintInvoice = tflvwInvoices.ContextMenu.MenuItems.Add("Preview Invoice", AddressOf PreviewInvoice)

        GetInvoices()
    End Sub

    Private Sub GetInvoices()
        Dim dsList As DataSet = Nothing

        Try
            Dim iInvoiceStage As Integer = 0
            Dim bCustomerInvoices As Boolean = False
            Dim bProviderInvoices As Boolean = False

            ' Only one flag is set. For a type that is neither "Charge" nor "Cost", both are
            ' passed as False.
            Select Case mstrInvoiceType
                Case "Charge"    'Customer Invoices
                    bCustomerInvoices = True
                Case "Cost"      'Provider Invoices
                    bProviderInvoices = True
            End Select

            ' Looks up the remote object by assembly-qualified type name and casts it to
            ' IInvoices. Every other filter argument is passed as zero, empty, Decimal.Zero or
            ' False.
            dsList = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices).GetInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                            0, 0, bCustomerInvoices, bProviderInvoices, 0, 0, 0, 0, "", _
                            Decimal.Zero, Decimal.Zero, False, iInvoiceStage, 0, "", pobjUser.UserName)

            ' Rebuilds the columns before binding, so each reload (F5, or after printing) starts
            ' from the same layout.
            SetupColumnHeaders()
            ' Binds the "Invoices" table keyed on InvoiceID. OpenInvoice and both print paths cast
            ' each item's Tag to an Integer invoice ID.
            tflvwInvoices.SetDataTable(dsList.Tables("Invoices"), "InvoiceID")


        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            If Not dsList Is Nothing Then dsList.Dispose()
        End Try

    End Sub

    '12/02/15	BUG 13977
    Private Sub OpenInvoice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmInvoice As PRILAVEX.frmInvoice = Nothing
        Dim lngInvoiceID As Integer
        Dim bCreatedForm As Boolean

        Try
            bCreatedForm = False

            ' Needed even though the menu item is hidden, because ItemActivate calls this method
            ' directly.
            If Me.CanViewARInvoice = False Then Exit Sub

            frmInvoice = New frmInvoice(mstrInvoiceType)
            ' Opens as a non-modal MDI child, so Show returns at once and the child form lives on
            ' by itself.
            frmInvoice.MdiParent = pfrmMDIMain

            ' If nothing is selected, SelectedItems(0) throws, and the Catch reports the error.
            lngInvoiceID = CType(tflvwInvoices.SelectedItems(0).Tag, Integer)
            frmInvoice.InvoiceID = lngInvoiceID

            frmInvoice.Show()

        Catch ex As Exception
            ShowErrorMsg(ex)

        Finally
            If bCreatedForm = True AndAlso Not frmInvoice Is Nothing Then frmInvoice.Dispose()
        End Try

    End Sub

    Private Sub PreviewInvoice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objInvoice As IInvoices
        ' A one-element array, because CreateInvoicePrintBatch takes an array of IDs.
        Dim lngInvoiceIDs(0) As Integer
        Dim lngBatchID As Integer

        Dim frmPrintInvoice As frmPrintInvoice

        frmPrintInvoice = New frmPrintInvoice

        Try
            Cursor.Current = Cursors.WaitCursor


            lngInvoiceIDs(0) = CType(tflvwInvoices.SelectedItems(0).Tag, Integer)

            frmPrintInvoice.ReturnForm = Me
            frmPrintInvoice.ForcePreview = True

            ' On Cancel, Exit Sub still runs the Finally block, which resets the cursor, disposes
            ' the dialog and calls UpdateUI.
            If frmPrintInvoice.ShowDialog(pfrmMDIMain) = DialogResult.Cancel Then Exit Sub


            objInvoice = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))

            lngBatchID = objInvoice.CreateInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                lngInvoiceIDs, pobjUser.UserName)

            Try
                ' Differs from the call in lnkPrintSelected only in the fourth argument, True
                ' here.
                pfrmMDIMain.PrintInvoicePrintBatch(lngBatchID, mbPrintConsolidatedInvoice, mbPrintPreview, True, False)
            Finally
                ' The batch is deleted whether printing succeeds or throws, so a preview leaves no
                ' batch behind.
                objInvoice.DeleteInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    lngBatchID, pobjUser.UserName)
            End Try

        Catch ex As Exception
            ShowErrorMsg(ex)

        Finally
            Cursor.Current = Cursors.Default
            frmPrintInvoice.Dispose()
            UpdateUI()
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Width 800 with tflvwInvoices.Left at 8 gives a list width of 784, with equal margins
            ' on both sides.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.tflvwInvoices.Width = Me.ClientSize.Width - (Me.tflvwInvoices.Left * 2)
                Me.panLinks.Width = Me.tflvwInvoices.Width
                ' The Close link sits 8 pixels in from the panel's right edge, and Print Selected
                ' sits 8 pixels to its left.
                Me.lnkClose.Left = Me.panLinks.Width - Me.lnkClose.Width - 8
                Me.lnkPrintSelected.Left = Me.lnkClose.Left - 8 - Me.lnkPrintSelected.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Client height 600, list top 40 and panel height 30 give a list height of 530,
                ' with the panel placed at 570.
                Me.tflvwInvoices.Height = Me.ClientSize.Height - Me.panLinks.Height - Me.tflvwInvoices.Top
                Me.panLinks.Top = Me.tflvwInvoices.Top + Me.tflvwInvoices.Height
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Close()
    End Sub

    Protected Overloads Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Clears Modified before the base handler runs, so the base class sees the form as
        ' unmodified when it closes.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub frmLoadTracking_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            GetInvoices()
        End If
    End Sub

    '12/02/15	BUG 13977
    Private Sub tflvwInvoices_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwInvoices.ItemActivate
        ' The menu item is passed as sender only for form; OpenInvoice ignores its arguments.
        OpenInvoice(Me.mmnuOpenInvoice, New System.EventArgs)
    End Sub

    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        Dim iItem As Integer

        Try
            ' Populating stays True through the check loop and the UpdateUI call in Finally, then
            ' is cleared.
            Populating = True

            With tflvwInvoices
                For iItem = 0 To .Items.Count - 1
                    .Items.Item(iItem).Checked = True
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            UpdateUI()
            Populating = False
        End Try
    End Sub

    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked
        Dim iItem As Integer

        Try
            Populating = True

            With tflvwInvoices
                For iItem = 0 To .Items.Count - 1
                    .Items.Item(iItem).Checked = False
                Next
            End With

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            UpdateUI()
            Populating = False
        End Try
    End Sub

    Private Sub lnkPrintSelected_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintSelected.LinkClicked
        Dim lngInvoiceIDs() As Integer
        Dim lngBatchID As Integer
        Dim objInvoice As IInvoices
        Dim itmInvoice As ListViewItem

        Dim i As Integer
        Dim frmPrintInvoice As New frmPrintInvoice

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Throwing sends this message through the same Catch and ShowErrorMsg as any other
            ' failure.
            If tflvwInvoices.CheckedItems.Count = 0 Then Throw New Exception("You must select at least one invoice for printing.")

            ' Sized to the checked count: three checked rows give indices 0 to 2, filled in
            ' CheckedItems order.
            ReDim lngInvoiceIDs(tflvwInvoices.CheckedItems.Count - 1)
            i = 0

            For Each itmInvoice In tflvwInvoices.CheckedItems
                lngInvoiceIDs(i) = CType(itmInvoice.Tag, Integer)
                i = i + 1
            Next

            frmPrintInvoice.ReturnForm = Me

            If frmPrintInvoice.ShowDialog(pfrmMDIMain) = DialogResult.Cancel Then Exit Sub

            objInvoice = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin"))


            lngBatchID = objInvoice.CreateInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                lngInvoiceIDs, pobjUser.UserName)

            Try
                ' A False result is turned into an exception so that the inner Catch deletes the
                ' batch. That error is not shown, and GetInvoices still runs. On success the batch
                ' is kept.
                If pfrmMDIMain.PrintInvoicePrintBatch(lngBatchID, mbPrintConsolidatedInvoice, mbPrintPreview, False, False) = False Then
                    Throw New Exception("Print failed.")
                End If
            Catch ex As Exception
                objInvoice.DeleteInvoicePrintBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    lngBatchID, pobjUser.UserName)
            End Try

            ' Reloads the list so the rows reflect what the print just did.
            GetInvoices()

        Catch ex As Exception
            ShowErrorMsg(ex)

        Finally
            objInvoice = Nothing
            itmInvoice = Nothing
            frmPrintInvoice.Dispose()
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the flags that the next PrintInvoicePrintBatch call reads, in either print path. The
    ''' print dialog gets this form as ReturnForm before it opens.
    ''' </summary>
    Public Sub SetPrintParameters(ByVal bPrintConsolidatedInvoice As Boolean, ByVal bPreview As Boolean)
        'Receives flags from "pfrmMDIMain.PrintInvoicePrintBatch" for printing Merged Invoices...
        Try
            mbPrintConsolidatedInvoice = bPrintConsolidatedInvoice
            mbPrintPreview = bPreview
        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try
    End Sub
#End Region

End Class
