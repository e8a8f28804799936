' Lets the user produce a bill of lading for one invoice of a load: print it, email it, tender it
' to a carrier, or clear a past tender. SetLoadInvoice must be called first, because it stores the
' load, the invoice id and the measurement system that the other methods read, and it fills the
' header labels, the stop list, the comments and the history tab. On the new tab, printing and
' emailing both go through GetBOLObject, which validates the checked stops and creates a new BOL
' on the server. On the history tab it wraps the selected existing BOL instead. Tendering and
' clearing tender info act on the selected history row and then reload the history through
' PopulateBOLHistory. Option Compare Text makes every string comparison in the file
' case-insensitive, so "metric", "p" or "error" match just as their capitalised forms do.
Option Compare Text

Public Class frmPrintBOL

    Inherits frmTFBase

    ''' <summary>
    ''' Read from the load row in SetLoadInvoice and compared with "Metric" in SetupColumnHeaders,
    ''' so it must be set before the stop columns are built.
    ''' </summary>
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' The load object passed in by the caller; the tender and email handlers write into its
    ''' LoadDataSet directly, so the caller's data reflects those updates.
    ''' </summary>
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    ''' <summary>
    ''' Assigned only after the invoice row is found; PopulateBOLHistory, GetBOLObject and the
    ''' tender handler all depend on it.
    ''' </summary>
    Private mintLoadInvoiceID As Integer
    ''' <summary>
    ''' Context menu item added in InitializeForm; UpdateUI shows it only on the history tab with
    ''' one row selected, and checks for Nothing before touching it.
    ''' </summary>
    Private mmnuClearTenderInfo As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' InitializeComponent must run before InitializeForm, because InitializeForm reaches into the
    ''' context menu of the history list that the designer creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Entry point that loads the invoice header, its stops, its default comments and the BOL
    ''' history. Populating stays True for the whole load and is reset in Finally. UpdateUI runs
    ''' only when no error occurred, and any error is rethrown to the caller. objLoad is only stored
    ''' here, not reassigned.
    ''' </summary>
    Public Sub SetLoadInvoice(ByVal intLoadInvoiceID As Integer, ByRef objLoad As BridaLin.ClientObjects.clsLoad)

        Dim objLoadInvoices As BridaLin.ILoadInvoices
        Dim dsLoadInvoices As DataSet
        Dim boolError As Boolean
        Dim drLoadInvoice As DataRow
        Dim strBOLComments As String

        Try

            boolError = False
            Me.Populating = True

            mobjLoad = objLoad
            mstrSystemOfMeasurement = mobjLoad.LoadDataRow("SystemOfMeasurement")

            ' The server object is resolved from an assembly-qualified type name through the
            ' remoting helper; the same pattern is repeated in the other handlers.
            objLoadInvoices = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            dsLoadInvoices = objLoadInvoices.GetLoadInvoice(basMain.pRequestSettings, _
                basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intLoadInvoiceID)

            ' An empty result is turned into an exception; boolError then makes Finally skip
            ' UpdateUI while still resetting Populating.
            If dsLoadInvoices.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Invoice not found.")
            End If

            drLoadInvoice = dsLoadInvoices.Tables(0).Rows(0)

            ' Stored only here, after the row exists, so a missing invoice leaves the previous id
            ' untouched.
            mintLoadInvoiceID = intLoadInvoiceID
            lblMasterBOLNumber.Text = basMain.Nz(drLoadInvoice.Item("MasterBOLNumber"))
            lblReferenceBOLNumber.Text = basMain.Nz(drLoadInvoice.Item("ReferenceBOLNumber"))
            lblPRONumber.Text = basMain.Nz(drLoadInvoice.Item("PRONumber"))
            strBOLComments = basMain.Nz(drLoadInvoice.Item("Comments"))
            lblCODAmount.Text = FormatCurrency(basMain.Nz(drLoadInvoice.Item("CODAmount"), 0))
            ' The first dataset is disposed before the variable is reused for the stops dataset;
            ' Finally disposes only that second one.
            drLoadInvoice = Nothing
            dsLoadInvoices.Dispose()

            ' Columns must be defined before SetDataTable so each field has a column to map into.
            SetupColumnHeaders("tflvwBOLStops")

            dsLoadInvoices = objLoadInvoices.GetBillOfLadingStops(basMain.pRequestSettings, _
                basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intLoadInvoiceID)
            ' Keyed on LoadStopID, so each item's Tag carries the stop id that GetBOLObject copies
            ' into the stop array.
            tflvwBOLStops.SetDataTable(dsLoadInvoices.Tables("BillOfLadingStops"), New String() {"LoadStopID"})
            ' Every stop starts checked, so by default a new BOL covers the whole invoice.
            For Each objItem As ListViewItem In tflvwBOLStops.Items
                objItem.Checked = True
            Next

            ' With the blank options selected, GetBOLObject passes empty strings for who loaded
            ' and who counted.
            optTrailerLoadedByBlank.Checked = True
            optFreightCountedByBlank.Checked = True


            ' The server builds the editable comment text from the invoice comments and the stops
            ' dataset; the user can change it before printing.
            txtComments.Text = objLoadInvoices.GetBOLComments( _
                basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                mintLoadInvoiceID, strBOLComments, dsLoadInvoices, basMain.pobjUser.UserName)

            ' PopulateBOLHistory shows its own errors rather than throwing, so a history failure
            ' does not abort the invoice load.
            PopulateBOLHistory()

        Catch ex As Exception
            boolError = True
            Throw ex
        Finally
            objLoadInvoices = Nothing
            ' The IsNot Nothing check covers a failure that happens before any dataset was
            ' assigned.
            If dsLoadInvoices IsNot Nothing Then dsLoadInvoices.Dispose()
            Me.Populating = False
            If boolError = False Then Me.UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the history tab; it is called after the invoice loads, after tender info is
    ''' cleared, and after a tender. Errors are shown to the user, not rethrown.
    ''' </summary>
    Private Sub PopulateBOLHistory()

        Dim objLoadInvoices As BridaLin.ILoadInvoices
        Dim dsLoadInvoices As DataSet

        Try

            SetupColumnHeaders("tflvwBOLHistory")

            objLoadInvoices = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            dsLoadInvoices = objLoadInvoices.GetBillOfLadings( _
                basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintLoadInvoiceID, basMain.pobjUser.UserName)

            ' The caption counts the rows of the first table; for example, three rows give "BOL
            ' History (3)".
            Me.pagHistory.Text = "BOL History (" & dsLoadInvoices.Tables(0).Rows.Count & ")"

            ' Keyed on BillOfLadingID, so the Tag of a history item is what ClearTenderInfo,
            ' GetBOLObject and the tender handler use to look up the row.
            Me.tflvwBOLHistory.SetDataTable(dsLoadInvoices.Tables("BillOfLadings"), New String() {"BillOfLadingID"})

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If dsLoadInvoices IsNot Nothing Then dsLoadInvoices.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns of the named list; any other name does nothing. The last
    ''' argument of each column is its display format.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Select Case strListview
            Case "tflvwBOLStops"

                With Me.tflvwBOLStops
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
                    .TFAddColumn("AgentContactCode", "Carrier", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                    ' The date is held as an integer field and shown through the TFDateInt format.
                    .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("TotalPallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
                    ' Both branches bind the same TotalMileage field and change only the caption.
                    ' Because of Option Compare Text, "metric" also selects the kilometre caption.
                    If mstrSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("TotalMileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                    Else
                        .TFAddColumn("TotalMileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                    End If
                End With

            Case "tflvwBOLHistory"

                With Me.tflvwBOLHistory
                    .TFClear()
                    .TFAddColumn("BillOfLadingID", "ID", 100, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
                    .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("TenderDate", "Tendered", 80, HorizontalAlignment.Left, "TFDateTime")
                    .TFAddColumn("TenderStatus", "Status", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("TenderReferenceNumber", "Tender Ref #", 100, HorizontalAlignment.Left, "")
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Base initialisation runs first; then the clear-tender menu item is appended to the history
    ''' list's existing context menu and wired to ClearTenderInfo.
    ''' </summary>
    Private Sub InitializeForm()
        MyBase.TFInitializeForm()
        mmnuClearTenderInfo = tflvwBOLHistory.ContextMenu.MenuItems.Add("Clear Tender Info", AddressOf ClearTenderInfo)
    End Sub

    ''' <summary>
    ''' Acts on the first selected history row. The confirmation defaults to No, and the history is
    ''' reloaded only when the server reports success. Errors, including having no selection, are
    ''' shown rather than thrown.
    ''' </summary>
    Private Sub ClearTenderInfo(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intBillOfLadingID As Integer
        Dim objLoadInvoices As BridaLin.ILoadInvoices

        Try

            ' Get id of selected bol.
            intBillOfLadingID = Me.tflvwBOLHistory.GetItem(Me.tflvwBOLHistory.SelectedItems(0).Tag).Item("BillOfLadingID")

            ' Get server object.
            objLoadInvoices = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            ' Confirm with user.
            If MsgBox("Are you sure you want to clear tender info from this bill of lading?", MsgBoxStyle.DefaultButton2 Or _
                MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) <> MsgBoxResult.Yes Then Exit Sub

            If objLoadInvoices.ClearBillOfLadingTenderInfo(basMain.pRequestSettings, _
                basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                intBillOfLadingID, basMain.pobjUser.UserName) = True Then
                PopulateBOLHistory()
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objLoadInvoices = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the controls relative to the client area. The width pass and the height pass each
    ''' run only while the form is at least its minimum size in that direction. Exceptions are
    ''' ignored so that a layout error never interrupts resizing.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Dim intWidth As Integer

        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal side margins; for example, a client width of 600 with tabMain.Left =
                ' 8 gives a tab width of 600 - 16 = 584.
                Me.tabMain.Width = Me.ClientRectangle.Width - (Me.tabMain.Left * 2)
                Me.tflvwBOLStops.Width = Me.pagNew.Width - (Me.tflvwBOLStops.Left * 2)
                Me.tflvwBOLHistory.Width = Me.pagHistory.Width - (Me.tflvwBOLHistory.Left * 2)
                Me.txtComments.Width = Me.tflvwBOLStops.Width
                ' Cancel is right-aligned 3 pixels inside the tab's right edge, and Print sits 8
                ' pixels to the left of Cancel.
                Me.lnkCancel.Left = Me.tabMain.Left + Me.tabMain.Width - 3 - Me.lnkCancel.Width
                Me.lnkPrint.Left = Me.lnkCancel.Left - 8 - Me.lnkPrint.Width
                ' The PRO label is placed 30 pixels past the wider of the two BOL number labels.
                ' For example, with Left = 100 and widths of 120 and 90, the label goes at 250 and
                ' its value at 306.
                intWidth = IIf(Me.lblMasterBOLNumber.Width > Me.lblReferenceBOLNumber.Width, Me.lblMasterBOLNumber.Width, Me.lblReferenceBOLNumber.Width)
                intWidth = Me.lblMasterBOLNumber.Left + intWidth + 30
                Me.lblPRONumberLabel.Left = intWidth
                Me.lblPRONumber.Left = Me.lblPRONumberLabel.Left + 56
                Me.panOptions.Width = Me.tflvwBOLStops.Width
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.tabMain.Height = Me.ClientRectangle.Height - 5 - Me.lnkPrint.Height - 5 - Me.tabMain.Top
                ' The stops list gets half of the page height left after the fixed 5-pixel gaps,
                ' the comments label and the options panel; the comments box gets the other half.
                ' For example, height 500, top 40, label 13 and panel 60 give
                ' (500-5-5-13-5-40-5-60-5)/2 = 181.
                Me.tflvwBOLStops.Height = (Me.pagNew.Height - 5 - 5 - Me.lblComments.Height - 5 - _
                    Me.tflvwBOLStops.Top - 5 - Me.panOptions.Height - 5) / 2
                Me.tflvwBOLHistory.Height = Me.pagHistory.Height - 5 - Me.tflvwBOLHistory.Top
                Me.txtComments.Height = Me.tflvwBOLStops.Height
                ' The comments label, the comments box and the options panel are stacked below the
                ' stops list in that order, each 5 pixels apart.
                Me.lblComments.Top = Me.tflvwBOLStops.Top + Me.tflvwBOLStops.Height + 5
                Me.txtComments.Top = Me.lblComments.Top + Me.lblComments.Height + 5
                Me.panOptions.Top = Me.txtComments.Top + Me.txtComments.Height + 5
                ' All four links share one row, 5 pixels above the bottom of the client area.
                Me.lnkPrint.Top = Me.ClientRectangle.Height - 5 - Me.lnkPrint.Height
                Me.lnkCancel.Top = Me.lnkPrint.Top
                Me.lnkTenderBOL.Top = Me.lnkPrint.Top
                Me.lmkEmailBOL.Top = Me.lnkPrint.Top
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Tendering and clearing tender info apply only on the history tab with exactly one row
    ''' selected, since both handlers read SelectedItems(0).
    ''' </summary>
    Public Overrides Sub UpdateUI()
        If Me.tabMain.SelectedTab Is Me.pagNew Then
            lnkTenderBOL.Enabled = False
        Else
            lnkTenderBOL.Enabled = (tflvwBOLHistory.SelectedItems.Count = 1)
        End If
        If mmnuClearTenderInfo IsNot Nothing Then
            If Me.tabMain.SelectedTab Is Me.pagNew Then
                mmnuClearTenderInfo.Visible = False
            Else
                mmnuClearTenderInfo.Visible = (Me.tflvwBOLHistory.SelectedItems.Count = 1)
            End If
        End If
        MyBase.UpdateUI()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Modified is cleared before closing, as the print handler and OnClosing also do.
        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' On the new tab, validates the checked stops and creates a BOL from the load's dataset. On
    ''' the history tab, wraps the selected existing BOL by its id. Returns Nothing when the user
    ''' declines the mixed-carrier prompt, and callers treat Nothing as a quiet cancel. Validation
    ''' failures are thrown as exceptions for the caller to show.
    ''' </summary>
    Private Function GetBOLObject() As BridaLin.ClientObjects.clsBillOfLading

        Dim drBillOfLading As DataRow
        Dim intBillOfLadingID As Integer

        Try

            Dim objBillOfLading As BridaLin.ClientObjects.clsBillOfLading

            If tabMain.SelectedTab Is pagNew Then

                Dim intStopIDs() As Integer
                Dim strFreightCountedBy As String
                Dim strTrailerLoadedBy As String
                Dim boolHasPickups As Boolean = False
                Dim boolHasDropoffs As Boolean = False
                Dim intCarrierContactID As Integer = 0
                Dim boolMoreThanOneCarrier As Boolean = False
                Dim intSelectedStopCount As Integer = 0

                ' At least one stop must be checked before the array can be sized.
                If Me.tflvwBOLStops.CheckedItems.Count = 0 Then
                    Throw New Exception("Please check off the stops to include on this Bill Of Lading.")
                End If

                ' Sized to the checked count; for example, three checked stops give indices 0 to
                ' 2, filled in order by intSelectedStopCount.
                ReDim intStopIDs(Me.tflvwBOLStops.CheckedItems.Count - 1)

                For Each objItem As ListViewItem In Me.tflvwBOLStops.CheckedItems

                    ' Get datarow for checked item.
                    drBillOfLading = Me.tflvwBOLStops.GetItem(objItem.Tag)

                    ' Every checked stop needs a carrier. The first carrier id is remembered and
                    ' any different one sets the flag; for example, carriers 12, 12, 15 set
                    ' boolMoreThanOneCarrier.
                    If basMain.Nz(drBillOfLading.Item("AgentContactID"), 0) = 0 Then
                        Throw New Exception("One or more selected stops does not have a carrier specified.")
                    End If
                    If intCarrierContactID = 0 Then
                        intCarrierContactID = drBillOfLading.Item("AgentContactID")
                    ElseIf intCarrierContactID <> CInt(drBillOfLading.Item("AgentContactID")) Then
                        boolMoreThanOneCarrier = True
                    End If

                    ' Only "P" and "D" count, compared without regard to case; any other value
                    ' marks the stop as neither a pickup nor a dropoff.
                    Select Case basMain.Nz(drBillOfLading.Item("PickupOrDropoff"))
                        Case "P"
                            boolHasPickups = True
                        Case "D"
                            boolHasDropoffs = True
                    End Select

                    ' Add stopid to array.
                    intStopIDs(intSelectedStopCount) = objItem.Tag
                    intSelectedStopCount += 1

                Next

                ' Both checks run after the loop, so a missing carrier on any stop is reported
                ' before a missing pickup or dropoff.
                If Not boolHasPickups Then
                    Throw New Exception("You must check at least one pickup.")
                End If
                If Not boolHasDropoffs Then
                    Throw New Exception("You must check at least one dropoff.")
                End If

                ' Mixed carriers are only a warning. The prompt defaults to No, and answering No
                ' returns Nothing.
                If boolMoreThanOneCarrier Then
                    If MsgBox("The selected stops reference more than one carrier. Continue?", _
                        MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Exit Function
                    End If
                End If

                ' Each radio group maps to a fixed string, and the blank option maps to "".
                If optTrailerLoadedByDriver.Checked Then
                    strTrailerLoadedBy = "Driver"
                ElseIf optTrailerLoadedByShipper.Checked Then
                    strTrailerLoadedBy = "Shipper"
                Else
                    strTrailerLoadedBy = ""
                End If

                If optFreightCountedByDriverPalletsSTC.Checked Then
                    strFreightCountedBy = "Driver/Pallets STC"
                ElseIf optFreightCountedByDriverPieces.Checked Then
                    strFreightCountedBy = "Driver/Pieces"
                ElseIf optFreightCountedByShipper.Checked Then
                    strFreightCountedBy = "Shipper"
                Else
                    strFreightCountedBy = ""
                End If

                objBillOfLading = New BridaLin.ClientObjects.clsBillOfLading(basMain.pRequestSettings, _
                    basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo)

                ' The comment text is trimmed before the server builds the BOL from the load
                ' dataset, the invoice id and the chosen stop ids.
                intBillOfLadingID = objBillOfLading.CreateBOLFromLoadDS(mobjLoad.LoadDataSet, mintLoadInvoiceID, _
                    Trim(txtComments.Text), intStopIDs, strTrailerLoadedBy, strFreightCountedBy)

            Else

                ' Reprinting needs a history selection; only the first selected row is used.
                If Me.tflvwBOLHistory.SelectedItems.Count = 0 Then
                    Throw New Exception("Please select a Bill of Lading to reprint.")
                End If

                drBillOfLading = Me.tflvwBOLHistory.GetItem(Me.tflvwBOLHistory.SelectedItems(0).Tag)
                intBillOfLadingID = drBillOfLading.Item("BillOfLadingID")

                objBillOfLading = New BridaLin.ClientObjects.clsBillOfLading( _
                    basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo)

                ' Setting the id is what ties this object to the existing BOL on the history path.
                objBillOfLading.BillOfLadingID = intBillOfLadingID

            End If

            Return objBillOfLading

        Catch ex As Exception
            Throw ex
        Finally
            drBillOfLading = Nothing
        End Try

    End Function

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cleared before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Gets a BOL from GetBOLObject, chooses the Canadian or the standard report by IsCanadian,
    ''' hands the report name and BOL id to the calling load form, and closes with OK. A Nothing
    ''' result exits without closing.
    ''' </summary>
    Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrint.LinkClicked

        Dim objBillOfLading As BridaLin.ClientObjects.clsBillOfLading
        Dim strReportsToPrint(0) As String

        Try

            objBillOfLading = GetBOLObject()
            If objBillOfLading Is Nothing Then Exit Sub

            If objBillOfLading.IsCanadian Then
                strReportsToPrint(0) = "Canadian Bill Of Lading"
            Else
                strReportsToPrint(0) = "Bill Of Lading"
            End If

            ' ReturnForm is cast to frmLoad, so this form must be opened from a load form.
            CType(Me.ReturnForm, frmLoad).SetPrintParameters(strReportsToPrint, "", _
                0, 0, objBillOfLading.BillOfLadingID, True)

            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objBillOfLading = Nothing
        End Try

    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' The layout depends on the size of the page being shown, so switching tabs reruns the
        ' resize logic.
        Me.OnResize(e)
    End Sub

    ''' <summary>
    ''' Tenders the selected history BOL. If e-dispatch is supported and its info is valid, it goes
    ''' through the web service; if e-dispatch is not supported, it goes by email to an address the
    ''' user enters. A successful web tender writes the confirmation into the load: the first pickup
    ''' stop becomes scheduled with the reference as its appointment number, and an assigned PRO
    ''' number fills the invoice only if it is blank.
    ''' </summary>
    Private Sub lnkTenderBOL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTenderBOL.LinkClicked

        Dim drBillOfLading As DataRow
        Dim intBillOfLadingID As Integer
        Dim objBillOfLading As BridaLin.ClientObjects.clsBillOfLading
        Dim objBillOfLadingTenderResult As BridaLin.ClientObjects.clsBillOfLadingTenderResult
        Dim strNotificationEmailAddress As String = ""
        Dim boolVoid As Boolean = False
        Dim boolValid As Boolean = False
        Dim drLoadStop As DataRow
        Dim intLoadStopID As Integer = 0
        Dim drUpdate() As DataRow
        Dim intLoop As Integer

        Try

            ' Get id of selected bol.
            drBillOfLading = Me.tflvwBOLHistory.GetItem(Me.tflvwBOLHistory.SelectedItems(0).Tag)
            intBillOfLadingID = drBillOfLading.Item("BillOfLadingID")

            ' Get server object.
            objBillOfLading = New BridaLin.ClientObjects.clsBillOfLading( _
                basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo)

            ' Set billoflading object.
            objBillOfLading.BillOfLadingID = intBillOfLadingID

            ' Get the loadstopid of the first pickup for this bol.
            For intLoop = 0 To objBillOfLading.BillOfLadingDataSet.Tables("BillOfLadingStops").Rows.Count - 1
                ' The loop stops at the first pickup; if there is none, intLoadStopID stays 0 and
                ' the stop update below is skipped.
                drLoadStop = objBillOfLading.BillOfLadingDataSet.Tables("BillOfLadingStops").Rows(intLoop)
                If drLoadStop.Item("PickupOrDropoff") = "P" Then
                    intLoadStopID = Convert.ToInt32(drLoadStop.Item("LoadStopID"))
                    Exit For
                End If
            Next

            ' boolValid becomes True only when e-dispatch is both supported and valid; in every
            ' other case the email branch runs.
            If objBillOfLading.IsEDispatchSupported = True Then
                If objBillOfLading.IsEDispatchInfoValid = True Then
                    boolValid = True
                End If
            Else
                ' Not supported - get e-mail address for confirmation messages.
                strNotificationEmailAddress = InputBox("Enter e-mail address for BOL recipient.", basMain.pstrMsgBoxTitle)
                ' An empty entry, including pressing Cancel on the input box, ends the handler
                ' without tendering.
                If strNotificationEmailAddress = "" Then Exit Sub
                If BridaLin.ClientObjects.clsStringFunctions.IsValidEmail(strNotificationEmailAddress) = False Then
                    Throw New Exception("Specified e-mail address is not valid.")
                End If
            End If

            If boolValid = True Then

                ' Tender bol.
                objBillOfLadingTenderResult = objBillOfLading.TenderBillOfLading( _
                    BridaLin.ClientObjects.clsBillOfLading.BillOfLadingTenderMethod.WebService, _
                    "", basMain.pobjUser.EmailAddress, "", boolVoid)

                ' Check for error.
                If objBillOfLadingTenderResult.TenderStatus = "Error" Then
                    ' An "Error" status becomes an exception, so the message is shown and the
                    ' history reload below is skipped.
                    Throw New Exception("E-Dispatch failed with the following message: " & _
                        objBillOfLadingTenderResult.TenderErrorMessage)
                Else
                    MsgBox("E-Dispatch was successful. Your confirmation number is " & _
                        objBillOfLadingTenderResult.TenderReferenceNumber & ".", , _
                        basMain.pstrMsgBoxTitle)

                    ' Update appointment number on load stop.
                    If intLoadStopID <> 0 Then
                        ' Filters the caller's LoadStops table by id; the stop is updated only
                        ' when exactly one row matches.
                        drUpdate = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Select("LoadStopID = " & intLoadStopID.ToString())
                        If drUpdate.Length = 1 Then
                            drUpdate(0).Item("PickupOrDropoffIsScheduled") = True
                            drUpdate(0).Item("AppointmentNumber") = objBillOfLadingTenderResult.TenderReferenceNumber
                        End If
                    End If

                    ' Nothing is done unless the server returned a PRO number.
                    If objBillOfLadingTenderResult.TenderPRONumberAssigned <> "" Then
                        drUpdate = Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Select( _
                            "LoadInvoiceID=" & Me.mintLoadInvoiceID.ToString())
                        If drUpdate.Length = 1 Then
                            ' An existing PRO is never overwritten; when AgentIsCarrier is set,
                            ' the PRO is also copied to the tracking number.
                            If drUpdate(0).Item("PRONumber").ToString.Trim() = "" Then
                                drUpdate(0).Item("PRONumber") = objBillOfLadingTenderResult.TenderPRONumberAssigned
                                drUpdate(0).Item("PRODateInt") = basMain.ConvertDateToInteger(Today)
                                If CBool(basMain.Nz(drUpdate(0).Item("AgentIsCarrier"), False)) Then
                                    drUpdate(0).Item("CarrierTrackingNumber") = objBillOfLadingTenderResult.TenderPRONumberAssigned
                                End If
                                ' AcceptChanges commits every pending change in the whole load
                                ' dataset, including the stop update above, so those rows no
                                ' longer show as modified.
                                Me.mobjLoad.LoadDataSet.AcceptChanges()
                            End If
                        End If
                    End If

                End If

            Else

                ' Send request to remote server. 
                objBillOfLadingTenderResult = objBillOfLading.TenderBillOfLading( _
                    BridaLin.ClientObjects.clsBillOfLading.BillOfLadingTenderMethod.Email, _
                    strNotificationEmailAddress, basMain.pobjUser.EmailAddress, "", boolVoid)
                ' The email result is not inspected; the thank-you message appears whenever the
                ' call returns without throwing.
                MsgBox("Thank you. Your pickup request has been sent.")

            End If

            ' Reload listview.
            Me.PopulateBOLHistory()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objBillOfLading = Nothing
            drBillOfLading = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Builds a BOL through GetBOLObject and opens an email form addressed to the origin contact,
    ''' with a fixed subject, a body naming the route and a PDF link to the BOL report. When the
    ''' user sends it, the handler marks the first pickup stop as notified, flags the load form as
    ''' modified and closes with OK.
    ''' </summary>
    Private Sub lnkEmailBOL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lmkEmailBOL.LinkClicked

        Dim objBillOfLading As BridaLin.ClientObjects.clsBillOfLading
        Dim frmSend As frmSendEmail
        Dim strMsg As String
        Dim colParams As New Collection
        Dim dsParams As DataSet
        Dim dsReports As DataSet
        Dim drUpdate() As DataRow

        Try

            ' Create bol object.
            objBillOfLading = GetBOLObject()
            If objBillOfLading Is Nothing Then Exit Sub

            ' Create form.
            frmSend = New frmSendEmail()

            ' Add To and Subject to form.
            frmSend.AddEmailTo(objBillOfLading.BillOfLadingDataRow.Item("OriginContactEmail").ToString)
            ' Subject and body are prefilled, and the user can still edit them in the email form.
            frmSend.SetSubject("Bill of Lading for your Shipment")

            ' Add Body to form.
            strMsg &= "Thank you for choosing " & basMain.pobjUser.SubscriberName & "! A Bill of Lading is attached for your shipment from " & objBillOfLading.BillOfLadingDataRow.Item("OriginCity").ToString & ", " & objBillOfLading.BillOfLadingDataRow.Item("OriginState").ToString
            ' The route text is built from the origin and destination city and state of the BOL
            ' row.
            strMsg &= " to " & objBillOfLading.BillOfLadingDataRow.Item("DestinationCity").ToString & ", " & objBillOfLading.BillOfLadingDataRow.Item("DestinationState").ToString & "." & vbCrLf & vbCrLf
            strMsg &= "PLEASE PRINT Your BILL OF LADING (Attached) to give as the hard copy to the driver/terminal receiving clerk if you have not already done so. If you are exporting/importing, your Customs Broker may also require a copy of this document as well." & vbCrLf & vbCrLf
            strMsg &= "Thanks in advance !"
            frmSend.SetBody(strMsg)

            ' Set email type.
            frmSend.LoadID = mobjLoad.LoadID
            ' LoadID and EmailMethod tell the email form which load and which kind of email it is
            ' handling.
            frmSend.EmailMethod = frmSendEmail.eEmailMethod.BillOfLadingEmail

            ' Get the stored procedure params.
            colParams.Add(New BridaLin.clsReportParameter("@CompanyID", basMain.pobjUser.CompanyID.ToString, "Number"))
            ' Every report parameter is passed as a string typed "Number".
            colParams.Add(New BridaLin.clsReportParameter("@SubscriberID", basMain.pobjUser.SubscriberID.ToString, "Number"))
            colParams.Add(New BridaLin.clsReportParameter("@BillOfLadingID", objBillOfLading.BillOfLadingID.ToString, "Number"))
            dsParams = BridaLin.clsReportParameter.GetReportParametersDataSet(colParams)

            ' Get reportkey from db.
            dsReports = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReport(basMain.pRequestSettings, _
                basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "BOL", basMain.pobjUser.UserName)
            ' The report is looked up under the "BOL" key, and the first row's ReportKey is used;
            ' an empty result aborts before the dialog opens.
            If dsReports.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Could not find BOL report information.")
            End If

            ' Add attachmentlink to email.
            frmSend.AddAttachmentLink(dsReports.Tables(0).Rows(0).Item("ReportKey").ToString, dsParams, BridaLin.IReports.ReportExportFormat.AdobePDF, "BOL " & Me.mobjLoad.LoadID.ToString & ".pdf")

            ' Show email.
            If frmSend.ShowDialog(basMain.pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                ' Update dataset flag.
                Try
                    ' An inner Try keeps a failure to set the flag from blocking the OK result; it
                    ' is shown with a prefixed message instead.
                    drUpdate = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Select("LoadStopID=" & objBillOfLading.FirstPickupLoadStopID.ToString)
                    If drUpdate.Length = 0 Then Throw New Exception("Could not find pickup stop for bol.")
                    drUpdate(0).Item("BOLOrNotificationSent") = True

                    ' Set hasbeenmodified=true for the load form so user is prompted to save.
                    If Me.ReturnForm.Name = "frmLoad" Then
                        CType(Me.ReturnForm, frmLoad).Modify()
                    End If
                Catch ex As Exception
                    ex = New Exception("Error updating bol sent flag: " & ex.Message)
                    basErrorHandler.ShowErrorMsg(ex, False)
                End Try
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The email form is disposed whether or not it was shown or sent.
            If frmSend IsNot Nothing Then frmSend.Dispose()
        End Try

    End Sub

End Class
