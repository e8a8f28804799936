Imports System.ComponentModel
Imports BridaLin


Public Class frmInvoiceExportSearch
    Inherits PRILAVEX.frmTFBase
    ''' <summary>
    ''' Kept as fields so UpdateUI can show the item only while exactly one result is selected.
    ''' </summary>
    Private mmnuOpenInvoiceExport As MenuItem
    Private mmnuOpenInvoiceExportBatch As MenuItem


    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Called after InitializeComponent, so the date pickers, list view and its context menu
    ''' already exist.
    ''' </summary>
    Private Sub InitializeForm()

        TFInitializeForm()

        datExportDateFrom.Height = 19
        datExportDateTo.Height = 19
        'Setup the columns on the List View. We need to do this every time because in case a user wants to customize
        ' their settings then we can show then the default and re-assign all of the column names.
        SetupColumnHeaders()

        ' Added to the list view's existing context menu, so any items already on that menu stay
        ' in place.
        mmnuOpenInvoiceExport = tflvwResults.ContextMenu.MenuItems.Add("Open Export", New EventHandler(AddressOf OpenInvoiceExport))
        mmnuOpenInvoiceExportBatch = tflvwResults.ContextMenu.MenuItems.Add("Open Export Batch", New EventHandler(AddressOf OpenInvoiceExportBatch))

    End Sub

    ''' <summary>
    ''' Stretches the frame and list view to fill the client area. With client height 400 and
    ''' fraMain.Top 10, the frame becomes 382 high, and a list view at Top 20 inside it becomes 354.
    ''' Each axis is resized only when the form is at least its minimum size, and any layout
    ''' exception is ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            If ResizeFormHeight >= MinimumSize.Height Then

                fraMain.Height = Me.ClientRectangle.Height - 8 - fraMain.Top

                'Resize the listview
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top

            End If

            If ResizeFormWidth >= MinimumSize.Width Then
                ' Keeps equal margins on both sides. With client width 600 and fraMain.Left 8, the
                ' frame becomes 584 wide.
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)

                'Resize the listview
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                'Resize the find link label
                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every column from scratch. The first argument names the data column, then come the
    ''' header text, width, alignment and a format key.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With tflvwResults

            .TFClear()

            .TFAddColumn("InvoiceExportBatchID", "Batch ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("InvoiceExportID", "Export ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("ContentType", "Content", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("ExportStatus", "Status", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("ExportDateInt", "Export Date", 100, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("ExportFileName", "Export File", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ExportType", "Export Type", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")

        End With

    End Sub

    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

        Dim lobjDataTable As DataTable
        Try
            Dim lintDateInterval As DateInterval = DateInterval.Hour
            Dim lintIncludeInSearchSinceMinutes As Integer

            lintIncludeInSearchSinceMinutes = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(lintDateInterval)

            ' Late-bound remote call. When optSearchInSubscriber is unchecked, 0 is passed as the
            ' subscriber. Only the first table of the returned set is shown.
            lobjDataTable = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).FindInvoiceExports(pRequestSettings, pobjUser.CompanyID, IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), Convert.ToInt32(tfdecInvoiceExportBatchID.Value), _
                                                                     Convert.ToInt32(tfdecInvoiceExportID.Value), datExportDateFrom.IntValue, _
                                                                     datExportDateTo.IntValue, lintIncludeInSearchSinceMinutes, pobjUser.UserName).Tables(0)

            ' InvoiceExportID is given as the key. The open handlers read each selected item's Tag
            ' back as that key.
            tflvwResults.SetDataTable(lobjDataTable, New String() {"InvoiceExportID"})

            'Try to select the first item if any
            With tflvwResults
                ' Only when rows came back is the first one selected and focused. An empty result
                ' leaves nothing selected, so the open menu items stay hidden.
                If .Items.Count > 0 Then
                    .Items.Item(0).Selected = True
                    tflvwResults.Focus()
                    Modified = False
                End If
            End With

        Catch ex As Exception

            'Show the error
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            If Not (lobjDataTable Is Nothing) Then
                lobjDataTable.Dispose()
            End If

            ' Runs even after an error, so the Enter-key binding and menu visibility always match
            ' the new state.
            Modified = False
            UpdateUI()
        End Try

    End Sub

    Public Overrides Sub UpdateUI()
        ' While the criteria are modified, Enter triggers Find. Once a search has run, Enter no
        ' longer has a default target.
        AcceptButton = IIf(Modified, lnkFind, Nothing)

        mmnuOpenInvoiceExport.Visible = (tflvwResults.SelectedItems.Count = 1)
        mmnuOpenInvoiceExportBatch.Visible = (tflvwResults.SelectedItems.Count = 1)

    End Sub

    ''' <summary>
    ''' Clears Modified before the base closing logic runs, so that logic sees the form as
    ''' unmodified.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        'Turn modified off for the form
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate

        ' Double-click or Enter on an item opens it. This path does not go through the menu's
        ' single-selection check.
        OpenInvoiceExport(Nothing, Nothing)

    End Sub

    Private Sub OpenInvoiceExport(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lfrmInvoiceExport As frmInvoiceExport
        Dim lblnError As Boolean

        Try
            lblnError = False

            With tflvwResults
                Dim lintInvoiceExportID As Integer

                ' Reads the first selected item. If nothing is selected, the indexer throws, and
                ' the catch below reports the error.
                lintInvoiceExportID = CType(.SelectedItems(0).Tag, Integer)

                If ReturnForm Is Nothing Then
                    lfrmInvoiceExport = New frmInvoiceExport
                    lfrmInvoiceExport.MdiParent = pfrmMDIMain
                    lfrmInvoiceExport.InvoiceExportID = lintInvoiceExportID
                    lfrmInvoiceExport.Show()

                Else
                    ' Late-bound property set on the caller's form. Setting DialogResult then
                    ' closes this form when it is shown modally.
                    CObj(ReturnForm).InvoiceExportID = lintInvoiceExportID
                    DialogResult = DialogResult.OK
                End If
            End With

        Catch ex As Exception

            'Show the error message
            basErrorHandler.ShowErrorMsg(ex, False)

            'Set the error flag
            lblnError = True

            'If we are here then we encountered an error, make sure we dispose of the form.
        Finally

            ' The new form is disposed only if an exception occurred. On success it stays open
            ' under the MDI parent.
            If lblnError = True Then
                If Not lfrmInvoiceExport Is Nothing Then lfrmInvoiceExport.Dispose()
            End If

        End Try

    End Sub

    Private Sub OpenInvoiceExportBatch(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lfrmInvoiceExportBatch As frmInvoiceExportBatch
        Dim lblnError As Boolean

        Try
            lblnError = False
            With tflvwResults
                Dim lintInvoiceExportBatchID As Integer

                ' Uses the Tag key to fetch the item's row and reads the batch ID by column name,
                ' so the lookup still works if the columns are reordered.
                lintInvoiceExportBatchID = CType(.GetItem(.SelectedItems(0).Tag)("InvoiceExportBatchID"), Integer)  'not I.Tag(0)-- don't assume order of columns

                If ReturnForm Is Nothing Then
                    lfrmInvoiceExportBatch = New frmInvoiceExportBatch
                    lfrmInvoiceExportBatch.MdiParent = pfrmMDIMain
                    lfrmInvoiceExportBatch.InvoiceExportBatchID = lintInvoiceExportBatchID
                    lfrmInvoiceExportBatch.Show()

                Else
                    ' Same return path as OpenInvoiceExport, but hands back the batch ID instead
                    ' of the export ID.
                    CObj(ReturnForm).InvoiceExportBatchID = lintInvoiceExportBatchID
                    DialogResult = DialogResult.OK
                End If
            End With

        Catch ex As Exception

            'Show the error message
            basErrorHandler.ShowErrorMsg(ex, False)

            'Set the error flag
            lblnError = True

            'If we are here then we encountered an error, make sure we dispose of the form.
        Finally

            If lblnError = True Then
                If Not lfrmInvoiceExportBatch Is Nothing Then lfrmInvoiceExportBatch.Dispose()
            End If

        End Try

    End Sub

End Class
