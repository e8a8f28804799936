' Shows the invoice exports that belong to one export batch and lets the user print the batch,
' delete it or open a single export. Setting InvoiceExportBatchID loads the form: it stores the
' ID, shows it in the caption and text box, fetches the batch's exports through the
' BridaLin.IInvoices service, fills the list and refreshes the menus. Printing, deleting and the
' File.Print menu state all read that stored ID, so the property should be set first. Activating a
' row either opens that export in a new window or passes its ID back to ReturnForm.
#Region " Imports "

Imports BridaLin

#End Region

Public Class frmInvoiceExportBatch
    Inherits PRILAVEX.frmTFBase

#Region " Constructors "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		InitializeForm()

	End Sub

#End Region

#Region " Class Variables "

	''' <summary>
	''' Stays 0 until the InvoiceExportBatchID property is set, and while it is 0 UpdateUI keeps
	''' File.Print disabled.
	''' </summary>
	Private mintInvoiceExportBatchID As Integer
    ''' <summary>
    ''' Set by the caller; UpdateUI enables File.Delete only when this is True and the form is not
    ''' read-only.
    ''' </summary>
    Public CanDeleteInvoiceExportBatch As Boolean

#End Region

#Region " Print Method "

	Public Sub PrintInvoiceExportBatch()
		'This procedure is used to print the report

		Dim colParameters As Collection = New Collection

		Try
			' The report receives the stored batch ID as a number, so a batch that was never
			' loaded is reported as ID 0.
			colParameters.Add(New clsReportParameter("@InvoiceExportBatchID", mintInvoiceExportBatchID, "Number"))

			Dim frmReport As New frmRptBase With {.Parameters = colParameters, .CategoryDescription = "Invoice Export Batches", .MdiParent = pfrmMDIMain}
			frmReport.Show()

		Catch excEx As Exception

			ShowErrorMsg(excEx, False)

		End Try

	End Sub

#End Region

#Region " Base Class Overriding Methods "

#Region " Control Inialization Methods "

	Private Sub InitializeForm()
		'This procedure is use to initialize any of the values/settings on the form.
		TFInitializeForm()

		'Set up the column headers
		SetupColumnHeaders()

	End Sub

#End Region

#Region " Control Resizing Methods "

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		'This is an over-loaded base class method used to resize the controls on the main form

		Try
			MyBase.OnResize(e)

			' Heights are only recalculated once the form is at least its minimum height; for
			' example, a client height of 500 with fraMain.Top at 10 gives the frame 482, leaving
			' an 8-pixel bottom margin.
			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - 8 - fraMain.Top
				tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
			End If

			If ResizeFormWidth >= Me.MinimumSize.Width Then
				' Keeps equal left and right margins; for example, a client width of 600 with
				' fraMain.Left at 8 gives the frame 584.
				fraMain.Width = Me.ClientRectangle.Width - (2 * fraMain.Left)
				tflvwResults.Width = fraMain.Width - (2 * tflvwResults.Left)
			End If

		Catch exc As Exception
		End Try

	End Sub

#End Region

#Region " Control Setup Methods "

	Private Sub SetupColumnHeaders()
		'This procedure is used to setup the column headers for the listview
		With tflvwResults
			.TFClear()

			.TFAddColumn("InvoiceExportID", "Export ID", 80, HorizontalAlignment.Left, "ID")
			.TFAddColumn("ContentType", "Content", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ExportStatus", "Status", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ExportDateInt", "Export Date", 100, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("ExportFileName", "Export File", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ExportType", "Export Type", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")

		End With

	End Sub

#End Region

#End Region

#Region " Properties "

	Public Property InvoiceExportBatchID() As Integer
		Get
			Return mintInvoiceExportBatchID
		End Get
        Set(ByVal Value As Integer)

            Dim dtbResults As DataTable = Nothing

            Try
                'Set the InvoiceExportBatchID in data entry toolbar and form 
                mintInvoiceExportBatchID = Value

                Me.Text = "Invoice Export Batch " & mintInvoiceExportBatchID
                txtInvoiceExportBatchID.Text = mintInvoiceExportBatchID

                'Load the invoice exports for the specified batch
                dtbResults = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).FindInvoiceExports(pRequestSettings, _
                                                pobjUser.CompanyID, 0, mintInvoiceExportBatchID, 0, 0, 0, 0, pobjUser.UserName).Tables(0)

                ' OpenInvoiceExport later reads the selected row's Tag as the export ID.
                tflvwResults.SetDataTable(dtbResults, New String() {"InvoiceExportID"})

                With tflvwResults
                    ' An empty batch leaves nothing selected, so activating a row cannot happen
                    ' until data exists.
                    If .Items.Count > 0 Then
                        .Items(0).Selected = True
                        tflvwResults.Focus()
                        Me.Modified = False
                    End If
                End With

            Catch exc As Exception

                ShowErrorMsg(exc, False)

            Finally
                ' The Finally block runs even when loading fails, so Modified is still cleared and
                ' the menus are still refreshed.
                If Not dtbResults Is Nothing Then dtbResults.Dispose()
                Modified = False
                UpdateUI()
            End Try


        End Set
    End Property

    Public Sub DeleteInvoiceExportBatch()

        Try
            ' Answering No returns without calling the service.
            If MsgBox("Are you sure you want to delete this entire export batch?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' The form is disposed only when the service reports True; a False result leaves the
            ' form open with no message.
            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).DeleteInvoiceExportBatch(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                    Me.mintInvoiceExportBatchID, pobjUser.UserName) = True Then
                Me.Dispose()
            End If

        Catch excError As Exception

            ShowErrorMsg(excError, False)

        End Try

    End Sub


	Public Overloads Overrides Sub UpdateUI()
		'This procedure handles controlling all the functionality and access of menu items for the selected screen

        With pfrmMDIMain
            .SetApplicationFunction("File.New", False)
            .SetApplicationFunction("File.Open", False)
            .SetApplicationFunction("File.Save", False)
            ' Print depends only on a batch having been loaded; Save, Undo, New and Open never
            ' apply on this form.
            .SetApplicationFunction("File.Print", mintInvoiceExportBatchID <> 0)
            .SetApplicationFunction("File.Undo", False)
            .SetApplicationFunction("File.Delete", CanDeleteInvoiceExportBatch And (Not IsReadOnly))
        End With

	End Sub

#End Region

#Region " Override Events "

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        Modified = False

			MyBase.OnClosing(e)

	End Sub
#End Region

#Region " TelerikListview Event Methods "

	Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
		'Open up the invoice export

		OpenInvoiceExport()

	End Sub

#End Region

#Region " Other Methods "

	Private Sub OpenInvoiceExport()
		'This procedure is used to open a invoice export

		Dim frmItem As frmInvoiceExport = Nothing
		Dim lngInvoiceExportID As Integer
		Dim blnClose As Boolean = False

		Try
			blnClose = False

            ' If no row is selected this indexing throws, the catch block shows the error and
            ' nothing is opened.
            lngInvoiceExportID = tflvwResults.SelectedItems(0).Tag

            If ReturnForm Is Nothing Then
                frmItem = New PRILAVEX.frmInvoiceExport
                frmItem.MdiParent = pfrmMDIMain
                frmItem.InvoiceExportID = lngInvoiceExportID
                frmItem.Show()
            Else
                ' The assignment is late-bound, so ReturnForm must expose an InvoiceExportID
                ' property at run time or the catch block reports the failure.
                CObj(ReturnForm).InvoiceExportID = lngInvoiceExportID
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch excError As Exception

            ShowErrorMsg(excError, False)
            blnClose = True

        Finally
            ' The new export window is disposed only when an error occurred after it had been
            ' created.
            If blnClose = True AndAlso Not frmItem Is Nothing Then frmItem.Dispose()
        End Try

    End Sub

#End Region

End Class
