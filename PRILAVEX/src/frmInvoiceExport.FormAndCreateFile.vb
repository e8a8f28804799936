' Shows one invoice export record with its detail lines and writes that export out as an
' accounting import file. Setting InvoiceExportID loads the export through the remoted IInvoices
' service, fills the header text boxes and the details list, and then refreshes the MDI menu state
' through UpdateUI. Activating a detail row, or choosing the "View Invoice" menu item, opens that
' invoice in its own form after a permission check. CreateFile fetches the same export again,
' builds file names from the batch ID, export ID and content type, hands off to a writer chosen by
' export type and content type, and then records the file path(s) on the export with the status
' "File Created". Option Compare Text makes every string "=" test here, such as the export type,
' content type and status checks, ignore case.
Option Compare Text

Imports BridaLin
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Runtime.InteropServices

Partial Public Class frmInvoiceExport
	Inherits PRILAVEX.frmTFBase


#Region "Fields"

    ' Menu Choices

#End Region   ' Fields

#Region "Controls"

#End Region   ' Controls

#Region "Properties"

    ''' <summary>
    ''' Loading an ID fills the whole form from the service; reading it returns the ID of the last
    ''' successful load.
    ''' </summary>
    Public Property InvoiceExportID() As Int32
        Get
            Return mintInvoiceExportID
        End Get
        Set(ByVal Value As Int32)
            Dim objInvoices As IInvoices
            Dim dsInvoice As System.Data.DataSet
            Dim dr As DataRow
            Dim bPrevPopulating As Boolean
            Dim bError As Boolean
            Try
                bError = False
                ' The previous Populating value is restored in Finally, so a caller that was
                ' already populating stays in that state after this nested load.
                bPrevPopulating = Populating
                Populating = True
                ' The open-form scan runs only for a new, non-zero ID. If another frmInvoiceExport
                ' already shows that ID, this form is disposed and the exception tells the caller
                ' not to use it.
                If Value <> 0 And Value <> mintInvoiceExportID Then
                    Dim frmCheck As Form
                    For Each frmCheck In basFormUtilities.Forms
                        If Not (frmCheck Is Me) Then
                            If frmCheck.Name = "frmInvoiceExport" Then
                                If CType(frmCheck, frmInvoiceExport).InvoiceExportID = Value Then
                                    ' This form already exists. Close this one.
                                    Me.Dispose()
                                    Throw New Exception("This invoice set is already open.")
                                End If
                            End If
                        End If

                    Next
                End If
                objInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
                dsInvoice = objInvoices.GetInvoiceExport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, True, pobjUser.UserName)
                ' An empty InvoiceExports table means the ID is unknown; the exception leaves
                ' mintInvoiceExportID and the text boxes as they were.
                If dsInvoice.Tables("InvoiceExports").Rows.Count = 0 Then
                    Throw New Exception("Invoice export not found.")
                End If
                dr = dsInvoice.Tables(0).Rows(0)
                ' The stored ID comes from the returned row rather than from Value, and it is set
                ' only after the lookup has succeeded.
                mintInvoiceExportID = CInt(dr("InvoiceExportID"))
                Me.Text = "Invoice Export ID " & mintInvoiceExportID.ToString

                txtInvoiceExportID.Text = CStr(mintInvoiceExportID)
                txtInvoiceExportBatchID.Text = Nz(dr("InvoiceExportBatchID"))
                ' A null or empty ExportDateInt shows a blank date. Otherwise the integer is
                ' converted with ConvertIntegerToDate and shown in the short date format.
                If Nz(dr("ExportDateInt"), vbNullString) = vbNullString Then
                    txtExportDate.Text = ""
                Else
                    txtExportDate.Text = FormatDateTime(ConvertIntegerToDate(CInt(dr("ExportDateInt"))), DateFormat.ShortDate)
                End If
                txtCreatedDate.Text = CStr(dr("CreatedDate"))
                txtContentType.Text = CStr(dr("ContentType"))

                txtExportStatus.Text = Nz(dr("ExportStatus"))
                ' The link caption follows the stored status: "Create File" only while no file
                ' exists, "Re-Create File" for any other status, including blank.
                If txtExportStatus.Text = "File Not Created" Then
                    lnkRecreateFile.Text = "Create File"
                Else
                    lnkRecreateFile.Text = "Re-Create File"
                End If

                txtExportType.Text = Nz(dr("ExportType"))
                txtExportFileName.Text = Nz(dr("ExportFileName"))

                dr = Nothing

                ' Item details
                SetupColumnHeaders("tflvwDetails")
                With tflvwDetails
                    ' The rows are keyed by InvoiceExportDetailID. OpenInvoice later uses the
                    ' selected item's Tag with GetItem to get the full row back, including the
                    ' InvoiceID and InvoiceType columns that are not shown.
                    .SetDataTable(dsInvoice.Tables("InvoiceExportDetails"), New String() {"InvoiceExportDetailID"})
                    If .Items.Count > 0 Then
                        .Items(0).Selected = True
                        .Focus()
                    End If
                End With

                ' Filling the controls must not count as a user edit, so the flag is cleared after
                ' the load.
                Me.Modified = False
            Catch ex As Exception
                ' bError stops Finally from calling UpdateUI after a failed load, while Populating
                ' is still restored.
                bError = True
                Throw ex
            Finally
                ' dsInvoice is still Nothing if the service call failed, hence the check before
                ' Dispose.
                If Not dsInvoice Is Nothing Then
                    Call dsInvoice.Dispose()
                End If
                Populating = bPrevPopulating
                If Not bError Then Call UpdateUI()
            End Try
        End Set

    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Asks for confirmation, then deletes through the service. The form closes only when the
    ''' service returns True; a False result leaves it open with no message. Exceptions are shown to
    ''' the user, not rethrown.
    ''' </summary>
    Public Sub DeleteInvoiceExport()

        Dim objInvoices As IInvoices
        Dim bResult As Boolean

        Try
            If MsgBox("Are you sure you want to delete this export?", _
                    MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' Delete it
            objInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            bResult = objInvoices.DeleteInvoiceExport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintInvoiceExportID, pobjUser.UserName)
            If bResult Then
                Me.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Public Sub PrintInvoiceExport()

        MsgBox("Print feature under construction.", , pstrMsgBoxTitle)

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Runs the base initialisation, then sets up the detail list for single selection, which
    ''' matches the one-item rule in OpenInvoice.
    ''' </summary>
    Private Sub InitializeForm()

        Call TFInitializeForm()
        tflvwDetails.MultiSelect = False
        Call SetupColumnHeaders("tflvwInvoices")
        Call SetupColumnHeaders("tflvwErrors")

        ' Set up the menu options
        mmnuViewInvoice = tflvwDetails.ContextMenu.MenuItems.Add("View Invoice", AddressOf OpenInvoice)
    End Sub

    ''' <summary>
    ''' Shared by the "View Invoice" menu item and by item activation in the details list.
    ''' </summary>
    Private Sub OpenInvoice(ByVal sender As Object, ByVal e As EventArgs)

        Dim frmInvoice As frmInvoice
        Dim lngInvoiceID As Int32
        Dim dr As DataRow
        Dim strItemKey As String
        Dim bError As Boolean
        Dim strType As String

        Try
            ' Open the selected invoice (if single).
            If Me.tflvwDetails.SelectedItems.Count <> 1 Then
                Exit Sub
            End If
            strItemKey = CStr(tflvwDetails.SelectedItems(0).Tag)
            dr = tflvwDetails.GetItem(strItemKey)
            lngInvoiceID = CInt(dr("InvoiceID"))
            strType = CStr(dr("InvoiceType"))

            ' "Charge" rows need AR view rights and "Cost" rows need AP view rights. Any other
            ' InvoiceType passes without a check and goes straight to the frmInvoice constructor.
            If strType = "Charge" And Not CanViewARInvoice Then
                Throw New Exception("You do not have permissions to view this invoice.")
            End If
            If strType = "Cost" And Not CanViewAPInvoice Then
                Throw New Exception("You do not have permissions to view this invoice.")
            End If

            frmInvoice = New frmInvoice(strType)
            frmInvoice.InvoiceID = lngInvoiceID
            frmInvoice.MdiParent = pfrmMDIMain
            frmInvoice.Show()
            frmInvoice.Focus()
        Catch ex As Exception
            bError = True
            ShowErrorMsg(ex, False)
        Finally
            ' If anything fails after the new form is constructed, for example while loading
            ' InvoiceID, that half-built form is disposed. frmInvoice is still Nothing when the
            ' failure came earlier.
            If bError Then
                If Not frmInvoice Is Nothing Then
                    frmInvoice.Dispose()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only the "tflvwDetails" name has a case. Any other name falls through and leaves its list
    ''' unchanged. TFClear runs first, so calling this again rebuilds the columns instead of adding
    ''' duplicates.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Select Case strListview
            Case "tflvwDetails"
                With tflvwDetails
                    .TFClear()
                    .TFAddColumn("InvoiceNumber", "Invoice #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("GLCode", "GL Code", 60, HorizontalAlignment.Left, "")
                    .TFAddColumn("ReferenceNumber", "Reference Number", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("DebitAccount", "Debit Acct", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreditAccount", "Credit Acct", 100, HorizontalAlignment.Left, "")
                    ' "Currency" is the format name passed for the Amount column; every other
                    ' column passes an empty format.
                    .TFAddColumn("Amount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("MemoText", "Memo", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("ExportStatus", "Export Status", 150, HorizontalAlignment.Left, "")
                End With
        End Select

    End Sub

#End Region   ' Private

#Region "Events"

    ''' <summary>
    ''' Stretches the frames and the list view with the form, but only while the form is at least
    ''' its minimum size in that direction.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            Call MyBase.OnResize(e)

            ' Special processing.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' fraMain keeps equal margins on both sides. For example, a client width of 800
                ' with fraMain.Left = 8 gives a width of 800 - 16 = 784, which fraDetails also
                ' takes.
                fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)
                fraDetails.Width = fraMain.Width
                tflvwDetails.Width = fraDetails.Width - (tflvwDetails.Left * 2)
            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' fraDetails extends to 3 pixels above the bottom of the client area. The list
                ' view is inset by twice its own Top inside that frame.
                fraDetails.Height = Me.ClientSize.Height - fraDetails.Top - 3
                tflvwDetails.Height = fraDetails.Height - (tflvwDetails.Top * 2)
            End If
        Catch
        End Try
    End Sub


    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Clearing Modified first means the base closing logic sees no pending changes on this
        ' read-only view.
        Me.Modified = False
        Call MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwDetails_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwDetails.ItemActivate
        Call OpenInvoice(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' New, Open, Save, Print and Undo are always disabled for this form. Delete is enabled unless
    ''' IsReadOnly is set, and the base class then applies its own updates.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        With pfrmMDIMain
            Call .SetApplicationFunction("File.New", False)
            Call .SetApplicationFunction("File.Open", False)
            Call .SetApplicationFunction("File.Save", False)
            Call .SetApplicationFunction("File.Print", False)
            Call .SetApplicationFunction("File.Undo", False)
            Call .SetApplicationFunction("File.Delete", Not IsReadOnly)
        End With

        Call MyBase.UpdateUI()

    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked

        Me.Modified = False
        Me.Close()

    End Sub

#End Region    ' Events

#Region "Create File"

    ''' <summary>
    ''' Writes the export to disk and returns the paths: element 0 is the main file and element 1 is
    ''' the second file or Nothing. Dim arrStr(2) declares indices 0 to 2, so element 2 stays
    ''' Nothing. Any exception is rethrown to the caller.
    ''' </summary>
    Public Function CreateFile(ByVal intInvoiceExportID As Integer, ByVal strOutputFolder As String, Optional ByVal bSupressMessages As Boolean = False) As String()
        Dim ds As System.Data.DataSet = Nothing
        Dim objInvoices As IInvoices
        Dim dr As DataRow
        Dim strFileName As String
        Dim strFileName2 As String = Nothing
        Dim strExportType As String
        Dim strContentType As String
        Dim arrStr(2) As String

        Try
            ' The suppress flag is kept in a form field rather than passed to the writers. The
            ' overwrite prompts below use MsgBox either way.
            mbSupressMessages = bSupressMessages

            ' Get the invoices.
            objInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")), IInvoices)
            ds = objInvoices.GetInvoiceExport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, True, pobjUser.UserName)

            ' Adds a trailing backslash when one is missing, e.g. " C:\Out " becomes "C:\Out\". An
            ' empty or all-blank folder makes Substring throw, so a folder is required.
            strOutputFolder = Trim(strOutputFolder)
            If strOutputFolder.Substring(strOutputFolder.Length - 1, 1) <> "\" Then
                strOutputFolder = strOutputFolder & "\"
            End If

            ' Base File Name
            dr = ds.Tables("InvoiceExports").Rows(0)
            strExportType = Nz(dr("ExportType"))
            strContentType = Nz(dr("ContentType"))
            ' Spaces in the content type become hyphens. For example, batch 12, export 345 and "AP
            ' Invoices" give "Batch_12_Export_345_AP-Invoices"; the extension or suffix is added
            ' per type below.
            strFileName = "Batch_" & dr("InvoiceExportBatchID") & "_Export_" & dr("InvoiceExportID") & "_" & strContentType.Replace(" ", "-")
            dr = Nothing

            ' For IIF, an existing file is deleted only after the user agrees to overwrite it.
            ' Answering No throws before any writer runs.
            If strExportType = "Quickbooks IIF" Then
                strFileName = strOutputFolder & strFileName & ".iif"
                If System.IO.File.Exists(strFileName) Then
                    If MsgBox("The file " & strFileName & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Throw New Exception("The file already exists.")
                    End If
                    System.IO.File.Delete(strFileName)
                End If

                ' AP Invoices
                If strContentType = "AP Invoices" Then
                    CreateFile_QuickbooksIIF_APInvoices(intInvoiceExportID, strFileName)

                    ' AP Payments
                ElseIf strContentType = "AP Payments" Then
                    CreateFile_QuickbooksIIF_APPayments(intInvoiceExportID, strFileName)

                    ' AR Invoices
                ElseIf strContentType = "AR Invoices" Then
                    CreateFile_QuickbooksIIF_ARInvoices(intInvoiceExportID, strFileName)

                    ' AR Receipts
                ElseIf strContentType = "AR Receipts" Then
                    CreateFile_QuickbooksIIF_ARReceipts(intInvoiceExportID, strFileName)

                Else
                    Throw New Exception(strExportType & ": " & strContentType & " - Not currently supported.")
                End If

            ElseIf strExportType = "Peachtree CSV" Then
                ' Peachtree CSV uses the base name plus suffixes. "AP Invoices" writes
                ' _Transactions.csv and _Vendors.csv, "AR Invoices" writes _Transactions.csv and
                ' _Customers.csv, and "AP Payments" writes only _Transactions.csv. There is no "AR
                ' Receipts" branch.
                Dim strBaseFileName As String
                strBaseFileName = strFileName

                ' AP Invoices
                If strContentType = "AP Invoices" Then
                    strFileName = strOutputFolder & strBaseFileName & "_Transactions.csv"
                    If System.IO.File.Exists(strFileName) Then
                        If MsgBox("The file " & strFileName & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Throw New Exception("The file already exists.")
                        End If
                        System.IO.File.Delete(strFileName)
                    End If
                    ' The second file is checked after the first has already been deleted, so
                    ' declining here still leaves the old transactions file removed.
                    strFileName2 = strOutputFolder & strBaseFileName & "_Vendors.csv"
                    If System.IO.File.Exists(strFileName2) Then
                        If MsgBox("The file " & strFileName2 & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Throw New Exception("The file already exists.")
                        End If
                        System.IO.File.Delete(strFileName2)
                    End If
                    CreateFile_PeachtreeCSV_APInvoices(intInvoiceExportID, strFileName, strFileName2)

                    ' AP Payments
                ElseIf strContentType = "AP Payments" Then
                    strFileName = strOutputFolder & strBaseFileName & "_Transactions.csv"
                    If System.IO.File.Exists(strFileName) Then
                        If MsgBox("The file " & strFileName & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Throw New Exception("The file already exists.")
                        End If
                        System.IO.File.Delete(strFileName)
                    End If
                    CreateFile_PeachtreeCSV_APPayments(intInvoiceExportID, strFileName)

                    ' AR Invoices
                ElseIf strContentType = "AR Invoices" Then
                    strFileName = strOutputFolder & strBaseFileName & "_Transactions.csv"
                    If System.IO.File.Exists(strFileName) Then
                        If MsgBox("The file " & strFileName & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Throw New Exception("The file already exists.")
                        End If
                        System.IO.File.Delete(strFileName)
                    End If
                    strFileName2 = strOutputFolder & strBaseFileName & "_Customers.csv"
                    If System.IO.File.Exists(strFileName2) Then
                        If MsgBox("The file " & strFileName2 & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                            Throw New Exception("The file already exists.")
                        End If
                        System.IO.File.Delete(strFileName2)
                    End If
                    CreateFile_PeachtreeCSV_ARInvoices(intInvoiceExportID, strFileName, strFileName2)

                    ' No others yet.
                Else
                    Throw New Exception(strExportType & ": " & strContentType & " - Not currently supported.")
                End If

            ElseIf strExportType = "Quickbooks XML" Then
                ' XML follows the IIF pattern with a single ".xml" file and the same four content
                ' types.
                strFileName = strOutputFolder & strFileName & ".xml"
                If System.IO.File.Exists(strFileName) Then
                    If MsgBox("The file " & strFileName & " already exists.  Would you like to overwrite it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Throw New Exception("The file already exists.")
                    End If
                    System.IO.File.Delete(strFileName)
                End If

                ' AP Invoices
                If strContentType = "AP Invoices" Then
                    CreateFile_QuickbooksXML_APInvoices(intInvoiceExportID, strFileName)

                    ' AP Payments
                ElseIf strContentType = "AP Payments" Then
                    CreateFile_QuickbooksXML_APPayments(intInvoiceExportID, strFileName)

                    ' AR Invoices
                ElseIf strContentType = "AR Invoices" Then
                    CreateFile_QuickbooksXML_ARInvoices(intInvoiceExportID, strFileName)

                    ' AR Receipts
                ElseIf strContentType = "AR Receipts" Then
                    CreateFile_QuickbooksXML_ARReceipts(intInvoiceExportID, strFileName)

                Else
                    Throw New Exception(strExportType & ": " & strContentType & " - Not currently supported.")
                End If

            Else
                Throw New Exception(strExportType & " - Not currently supported.")
            End If

            ' strFileName2 is still Nothing for single-file exports, and Nothing equals "" in a VB
            ' string comparison. Two-file exports record both paths joined by ", ", e.g.
            ' "...\_Transactions.csv, ...\_Vendors.csv".
            If strFileName2 <> "" Then
                If Not objInvoices.UpdateInvoiceExport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, "File Created", strFileName & ", " & strFileName2, pobjUser.UserName) Then
                    Throw New Exception("An error occured updating the invoice export.")
                End If
            Else
                If Not objInvoices.UpdateInvoiceExport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intInvoiceExportID, "File Created", strFileName, pobjUser.UserName) Then
                    Throw New Exception("An error occured updating the invoice export.")
                End If
            End If

            ' The status update has already succeeded at this point, so the returned paths match
            ' what the export record now stores.
            arrStr(0) = strFileName
            arrStr(1) = strFileName2
            Return arrStr
        Catch ex As Exception
            Throw ex
        Finally
            objInvoices = Nothing
            ' Runs on both success and failure; ds stays Nothing if the fetch threw, hence the
            ' check.
            If Not ds Is Nothing Then ds.Dispose()
            ds = Nothing
        End Try

    End Function

#End Region   ' Create File

End Class
