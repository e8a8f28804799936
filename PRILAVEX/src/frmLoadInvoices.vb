Option Compare Text

Public Class frmLoadInvoices
    Inherits PRILAVEX.frmTFBase

    Private mstrLoadInvoiceType As String
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mintLoadID As Integer
    Private mbIsChooser As Boolean
    Private mintLoadStopScreenIDs() As Integer
    Private mdecMileage As Decimal

    ''' <summary>
    ''' Assigns the field directly, not the property. The title and total label keep their designer
    ''' text until LoadInvoiceType is set.
    ''' </summary>
    Public Sub New(ByVal strLoadInvoiceType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mstrLoadInvoiceType = strLoadInvoiceType

        Me.InitializeForm()
    End Sub

    Public Property LoadInvoiceType() As String
        Get
            Return mstrLoadInvoiceType
        End Get
        Set(ByVal Value As String)
            mstrLoadInvoiceType = Value

            ' Option Compare Text makes this test case-insensitive. Any value other than "Charge"
            ' is treated as a carrier cost type.
            If mstrLoadInvoiceType = "Charge" Then
                ' Read-only state is read only when the type is set. A later change to IsReadOnly
                ' does not update the title.
                Me.Text = "Customer Freight Bills " & IIf(MyBase.IsReadOnly, " (Read Only)", "")
                Me.lblTotal.Text = "Total Charges:"
            Else
                Me.Text = "Carrier Freight Bills" & IIf(MyBase.IsReadOnly, " (Read Only)", "")
                Me.lblTotal.Text = "Total Costs:"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Must be called before any display or link handler, because mobjLoad and mintLoadID are set
    ''' only here. It also switches the form into chooser mode before the list is built, so UpdateUI
    ''' hides the add/edit/delete links.
    ''' </summary>
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)
        'This method is used if the form is being called as a flyout
        mbIsChooser = True
        mobjLoad = objLoad
        mintLoadID = mobjLoad.LoadID
        Me.DisplayLoadInvoices()
    End Sub

    ''' <summary>
    ''' These values are used only when a new unassigned carrier bill is created. If never set, the
    ''' stop array is Nothing and the mileage is 0.
    ''' </summary>
    Public Sub SetLoadStopsArray(ByVal intLoadStopScreenIDs() As Integer, ByVal decMileage As Decimal)
        'This method is used to set the load stops that should be included on a new carrier invoice
        mintLoadStopScreenIDs = intLoadStopScreenIDs
        mdecMileage = decMileage
    End Sub

    Public Sub DisplayLoadInvoices()
        Dim objRow As DataRow
        Dim objRows() As DataRow
        Dim decTotal As Decimal

        Try
            'Check for rows that have been marked for deletion on the server and reject them if necessary
            '(e.g., when the reader pattern is used to create load invoices while the LoadScreen is already
            'loaded--in which case, new invoices may be marked for deletion even though they are already loaded
            'into the load's dataset).
            mobjLoad.SyncLoadTotals(False)

            'Get a list of the LoadInvoice along with their respective orders...
            objRows = mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType='" & mstrLoadInvoiceType & "'")

            Me.tflvwInvoices.BeginUpdate()
            Me.tflvwInvoices.TFClear()

            'Set up the columns for the listview depending on if the invoice type is a charge or cost
            Me.SetupColumnHeaders()

            'Build the datamembers collection of values to show for each order on PP_Load
            decTotal = 0
            ' The key column given here is what the handlers below read back from an item's Tag
            ' and pass to Rows.Find. It must stay LoadInvoiceScreenID.
            Me.tflvwInvoices.SetDataTable(objRows, New String() {"LoadInvoiceScreenID"})

            Me.tflvwInvoices.EndUpdate()

            ' The total uses the same filtered rows as the list. A null amount counts as 0, and no
            ' rows gives $0.00.
            For Each objRow In objRows
                decTotal += basMain.Nz(objRow("LoadInvoiceAmount"), 0)
            Next

            Me.lblTotalData.Text = Format(decTotal, "Currency")

            ' Forces a re-layout, since chooser mode may have just been switched on by
            ' SetLoadObject.
            Me.OnResize(New System.EventArgs)

        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
            ' UpdateUI runs even after an error, so link visibility and enabling always match the
            ' current mode and selection.
            objRow = Nothing
            objRows = Nothing
            'Enable/disable the appropriate linklabels
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Field names must match columns of the LoadInvoices table. Charges show the bill-to party,
    ''' costs show carrier, origin and destination.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Dim prilavexListView As ctlTFListview
        prilavexListView = Me.tflvwInvoices

        If Me.mstrLoadInvoiceType = "Charge" Then
            prilavexListView.TFClear()
            prilavexListView.TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
            prilavexListView.TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Center, "")
            prilavexListView.TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
            prilavexListView.TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            prilavexListView.TFAddColumn("InvoiceStatus", "Status", 80, HorizontalAlignment.Center, "")
            prilavexListView.TFAddColumn("MethodOfPayment", "Payment", 60, HorizontalAlignment.Center, "")
        Else
            prilavexListView.TFClear()
            prilavexListView.TFAddColumn("AgentContactName", "Carrier", 120, HorizontalAlignment.Left, "")
            prilavexListView.TFAddColumn("FirstPickupAddress", "Origin", 120, HorizontalAlignment.Left, "")
            prilavexListView.TFAddColumn("LastDropoffAddress", "Destination", 120, HorizontalAlignment.Left, "")
            prilavexListView.TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Center, "")
            prilavexListView.TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
            prilavexListView.TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
            prilavexListView.TFAddColumn("InvoiceStatus", "Status", 80, HorizontalAlignment.Center, "")
            prilavexListView.TFAddColumn("MethodOfPayment", "Payment", 60, HorizontalAlignment.Center, "")
        End If
        prilavexListView = Nothing
    End Sub

    Private Sub InitializeForm()
        Me.Size = Me.MinimumSize
        MyBase.TFInitializeForm()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Layout adjusts only once the base reports a size at least the minimum. Any exception
            ' below is ignored, leaving controls where they were.
            If MyBase.ResizeFormHeight >= MinimumSize.Height Then
                If mbIsChooser Then
                    ' With the designer sizes and a client height of 187, chooser mode gives a
                    ' frame of 187-5-16-5-0 = 161 and a list of 161-5-16 = 140. Otherwise the
                    ' frame is 179 and the list is 179-4-13-4-16 = 142.
                    fraMain.Height = Me.ClientRectangle.Height - 5 - lnkOk.Height - 5 - fraMain.Top
                    tflvwInvoices.Height = fraMain.Height - 5 - tflvwInvoices.Top
                Else
                    fraMain.Height = Me.ClientRectangle.Height - 8 - fraMain.Top
                    tflvwInvoices.Height = fraMain.Height - 4 - lblTotal.Height - 4 - tflvwInvoices.Top
                End If

                lblTotal.Top = tflvwInvoices.Top + tflvwInvoices.Height + 4
                lblTotalData.Top = lblTotal.Top
                lnkClose.Top = lblTotal.Top
                lnkAdjust.Top = lblTotal.Top

                lnkOk.Top = fraMain.Top + fraMain.Height + 5
                lnkCancel.Top = lnkOk.Top
                lnkNewFreightBill.Top = lnkOk.Top
            End If

            If MyBase.ResizeFormWidth >= MinimumSize.Width Then
                ' At the minimum width the client is 392, so the frame is 392-16 = 376. The list
                ' is 376-16 = 360 in chooser mode, or 376-4-48-4-8 = 312 when the button column is
                ' shown.
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)

                If mbIsChooser Then
                    tflvwInvoices.Width = fraMain.Width - (tflvwInvoices.Left * 2)
                Else
                    tflvwInvoices.Width = fraMain.Width - 4 - panButtons.Width - 4 - tflvwInvoices.Left
                End If

                panButtons.Left = tflvwInvoices.Left + tflvwInvoices.Width + 4
                ' Right-aligns the amount with the list's right edge. The caption sits 8 pixels to
                ' its left.
                lblTotalData.Left = tflvwInvoices.Left + tflvwInvoices.Width - lblTotalData.Width
                lblTotal.Left = lblTotalData.Left - 8 - lblTotal.Width
                lnkClose.Left = panButtons.Left

                lnkCancel.Left = fraMain.Left + fraMain.Width - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - 5 - lnkOk.Width
            End If
        Catch excError As Exception

        End Try
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim frmLoadInvoice As frmLoadInvoice
        Dim objRow As DataRow
        Dim tblPRO As DataTable
        Dim intSelectedIndex As Integer
        Dim strErrMsg As String
        Dim intDefaultBillToContactID As Integer
        Dim defaultBillToContactText As String

        Try
            ' Adding needs the load itself to be editable. The message from GetRowReadOnlyStatus
            ' is shown as the error.
            strErrMsg = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mintLoadID, "Load", pobjUser.UserInfo)

            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            'Make sure that the invoice datatable row is in a fresh state
            mobjLoad.LoadDataSet.AcceptChanges()

            'Create a new loadinvoice datarow
            intDefaultBillToContactID = 0
            ' The AcceptChanges just above sets the rollback point, so RejectChanges on cancel or
            ' load failure reverts the new row and anything the dialog changed. It also commits
            ' whatever was pending before this click.
            objRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").NewRow
            ' LoadInvoiceID 0 marks an unsaved invoice. Print and Adjust both refuse such rows.
            objRow("LoadInvoiceID") = 0
            objRow("LoadID") = mintLoadID
            objRow("InvoiceStatus") = "Open"
            objRow("PRODate") = Today
            objRow("BillToContactID") = 0
            objRow("AgentContactID") = 0

            'Get the next pro number and set it as the new row's pro number
            If Me.mstrLoadInvoiceType = "Charge" Then
                objRow("LoadInvoiceType") = "Charge"

                'Get a new PRO Number
                tblPRO = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices).GetNewPRONumber(basMain.pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjLoad.LoadDataSet, pobjUser.PRONumberType, basMain.Nz(objRow("AgentContactID"), 0)).Tables(0)

                ' An empty result aborts before the row is added, so there is nothing to roll
                ' back.
                If tblPRO.Rows.Count = 0 Then
                    Throw New Exception("An error occurred retrieving a new pro number.")
                Else
                    objRow("PRONumber") = tblPRO.Rows(0)("PRONumber")
                    objRow("PRODate") = tblPRO.Rows(0)("PRODate")
                End If
            Else
                'Look up the default bill-to-contactID for the subscriber's default FenvaLixor
                objRow("LoadInvoiceType") = "Cost"
                objRow("AgentContactID") = 0
                defaultBillToContactText = "This setting is used to set the default bill-to information for carrier invoices you enter." & vbCrLf & _
                                            "Please go to File > Options and configure this setting.  You may need to set up a new contact" & vbCrLf & _
                                            "record which represents your subscriber's bill-to entity and, if you have not already done so," & vbCrLf & _
                                            "register for a FenvaLixor.  Please contact a FenvaLix customer service representative if you need assistance."

                ' A missing default only warns. The cost row is still created with BillToContactID
                ' 0.
                If pobjUser.DefaultTFConnector = "" Then
                    MsgBox("You have not specified a default FenvaLixor for you user account." & vbCrLf & defaultBillToContactText, MsgBoxStyle.Exclamation, basMain.pstrMsgBoxTitle)
                Else
                    tblPRO = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin")), BridaLin.ITFConnectors).GetTFConnectorContact(basMain.pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.DefaultTFConnector).Tables(0)

                    If tblPRO.Rows.Count = 0 Then
                        MsgBox("No contact record could be found for the default FenvaLixor specified in your user preferences." & vbCrLf & defaultBillToContactText, MsgBoxStyle.Exclamation, basMain.pstrMsgBoxTitle)
                    Else
                        intDefaultBillToContactID = basMain.Nz(tblPRO.Rows(0)("ContactID"), 0)
                    End If
                End If
            End If

            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objRow)

            'Go one step further and set the default billto contact
            If intDefaultBillToContactID <> 0 Then objRow("BillToContactID") = intDefaultBillToContactID

            'Save the selected index for reloading as needed
            If Me.tflvwInvoices.SelectedItems.Count > 0 Then
                ' The old index is restored only on the paths that do not rebuild the list, so it
                ' still points at the same item.
                intSelectedIndex = Me.tflvwInvoices.SelectedItems(0).Index
            Else
                intSelectedIndex = -1
            End If

            'Create and set the properties of the selected freight bill member form
            frmLoadInvoice = New frmLoadInvoice(Me.mstrLoadInvoiceType)

            With frmLoadInvoice
                .ReturnForm = Me
                'The form may still throw errors on DoBrowse, so it is incorporated into the following...

                Try
                    ' If the row cannot be loaded into the dialog, the added row is rolled back
                    ' and the error goes to the outer handler's message box.
                    .SetInvoiceDataRow(objRow, mobjLoad)
                Catch exInvoiceLoadingError As Exception
                    'If the form couldn't load the invoices...
                    mobjLoad.LoadDataSet.RejectChanges()
                    If intSelectedIndex >= 0 Then Me.tflvwInvoices.Items(intSelectedIndex).Selected = True : Me.tflvwInvoices.Items(intSelectedIndex).EnsureVisible()
                    Throw exInvoiceLoadingError
                End Try

                ' The OK path casts ReturnForm to frmLoad. Add, Edit, Delete, Adjust and Print all
                ' require the caller to be a frmLoad.
                If .ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    CType(Me.ReturnForm, frmLoad).Modify()
                    ' GetDeletedRecords runs before AcceptChanges because AcceptChanges removes
                    ' Deleted rows from the table. Called in this order, it still sees rows the
                    ' dialog deleted.
                    mobjLoad.GetDeletedRecords()
                    mobjLoad.LoadDataSet.AcceptChanges()

                    Me.DisplayLoadInvoices()
                    'Always select the last item in the list if an item is added
                    Me.tflvwInvoices.Items(Me.tflvwInvoices.Items.Count - 1).Selected = True
                    Me.tflvwInvoices.SelectedItems(0).EnsureVisible()
                Else
                    mobjLoad.LoadDataSet.RejectChanges()
                    If intSelectedIndex >= 0 Then Me.tflvwInvoices.Items(intSelectedIndex).Selected = True : Me.tflvwInvoices.Items(intSelectedIndex).EnsureVisible()
                End If
            End With
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
            If Not frmLoadInvoice Is Nothing Then frmLoadInvoice.Dispose()

            objRow = Nothing

            If Not tblPRO Is Nothing Then tblPRO.Dispose()

            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked
        Dim frmLoadInvoice As frmLoadInvoice
        Dim intLoadInvoiceScreenID As Integer
        Dim objRow As DataRow
        Dim intSelectedIndex As Integer
        Dim strErrMsg As String

        Try
            'Save the selected index for reloading as needed
            intSelectedIndex = Me.tflvwInvoices.SelectedItems(0).Index
            intLoadInvoiceScreenID = Me.tflvwInvoices.SelectedItems(0).Tag

            'Make sure that the invoice datatable row is in a fresh state
            mobjLoad.LoadDataSet.AcceptChanges()

            'Get the selected invoice's datarow
            objRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            frmLoadInvoice = New frmLoadInvoice(Me.mstrLoadInvoiceType)
            'Pass the form the invoice datarow
            With frmLoadInvoice
                ' A read-only form or a locked invoice still opens the dialog, just read-only.
                If MyBase.IsReadOnly Then
                    .IsReadOnly = True
                Else
                    'Check that the invoice can be modified
                    strErrMsg = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadInvoiceScreenID, "LoadInvoice", pobjUser.UserInfo)

                    If strErrMsg <> "" Then
                        MsgBox(strErrMsg, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
                        .IsReadOnly = True
                    End If
                End If

                .ReturnForm = Me

                'Pass a flag to the random invoice form for the sake of passing the load stop array to the carrier maintenance form
                If Me.ReturnForm.Name = "frmLoad" Then .LoadForm = Me.ReturnForm

                .SetInvoiceDataRow(objRow, mobjLoad)

                If .ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    CType(Me.ReturnForm, frmLoad).Modify()
                    mobjLoad.GetDeletedRecords()
                    mobjLoad.LoadDataSet.AcceptChanges()

                    Me.DisplayLoadInvoices()
                Else
                    mobjLoad.LoadDataSet.RejectChanges()
                End If

                'Reselect the appropriate item--must do this outside the conditions because row removal during validation
                'may remove rows then change the selected index
                Me.tflvwInvoices.Items(intSelectedIndex).Selected = True
                Me.tflvwInvoices.Items(intSelectedIndex).EnsureVisible()
            End With
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
            If Not frmLoadInvoice Is Nothing Then frmLoadInvoice.Dispose()
            objRow = Nothing
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim intSelectedIndex As Integer
        Dim objRow As DataRow
        Dim intLoadInvoiceScreenID As Integer
        Dim strErrMsg As String

        Try
            'Save the selected index for reloading as needed
            intSelectedIndex = Me.tflvwInvoices.SelectedItems(0).Index
            intLoadInvoiceScreenID = Me.tflvwInvoices.SelectedItems(0).Tag

            'Check that the invoice can be modified
            strErrMsg = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadInvoiceScreenID, "LoadInvoice", pobjUser.UserInfo)
            If strErrMsg <> "" Then Throw New Exception(strErrMsg)

            'Make sure the invoice exists in the datatable
            objRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            If objRow Is Nothing Then
                Throw New Exception("Could not find selected invoice in underlying data table.")
            End If

            'Prompt the user to confirm
            If MsgBox("Are you sure you want to delete this invoice?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The parent is marked modified before the row is deleted, so the deletion is saved
            ' with the load.
            CType(Me.ReturnForm, frmLoad).Modify()

            'Delete the datarow--do not actually remove it from the table or the edits within the the load
            'will not be deleted from the database
            objRow.Delete()
            ' Same order as after the dialogs: GetDeletedRecords must see the row while it is
            ' still in Deleted state, before AcceptChanges removes it.
            mobjLoad.GetDeletedRecords()

            mobjLoad.LoadDataSet.AcceptChanges()

            Me.DisplayLoadInvoices()

            If Me.tflvwInvoices.Items.Count > 0 Then
                ' Removing the last item moves the selection back one. For example, deleting index
                ' 2 of 3 leaves 2 items, so index 1 is selected.
                If intSelectedIndex > Me.tflvwInvoices.Items.Count - 1 Then
                    Me.tflvwInvoices.Items(intSelectedIndex - 1).Selected = True
                Else
                    Me.tflvwInvoices.Items(intSelectedIndex).Selected = True
                End If
                Me.tflvwInvoices.SelectedItems(0).EnsureVisible()
            End If
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
            objRow = Nothing
            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrint.LinkClicked
        Dim objRow As DataRow
        Dim intLoadInvoiceScreenID As Integer
        Dim intLoadInvoiceID As Integer

        Try
            'Get the screen ID of the selected invoice
            intLoadInvoiceScreenID = Me.tflvwInvoices.SelectedItems(0).Tag

            'Get the selected load invoice row from the underlying dataset
            objRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            If objRow Is Nothing Then
                Throw New Exception("Could not find invoice in underlying data table.")
            End If

            intLoadInvoiceID = basMain.Nz(objRow("LoadInvoiceID"), 0)

            ' Printing uses the saved invoice, so a row never saved has nothing to print.
            If intLoadInvoiceID = 0 Then
                Throw New Exception("This invoice cannot be printed until it has been saved.")
            End If

            ' The warning only tells the user. Printing still uses the saved data.
            If CType(Me.ReturnForm, frmLoad).Modified Then
                MsgBox("Warning: Unsaved changes to this invoice will not be reflected.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
            End If

            ' Closes this form before printing starts. Nothing below refers to its controls.
            Me.Close()
            'Print the load invoice
            basMain.pfrmMDIMain.PrintLoadInvoices(intLoadInvoiceID, Me.mstrLoadInvoiceType, True)
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' AcceptChanges first so no pending invoice changes remain that could make closing prompt.
    ''' </summary>
    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        'For the sake of smooth, no-prompt closure using the base class CanClose() method, load any dangling invoice
        '...changes into the largest possible delta dataset
        Me.mobjLoad.LoadDataSet.AcceptChanges()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Not calling MyBase means the base closing logic never runs and the Closing event is never
    ''' raised. Pending changes are left for the load form to track.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        'This form defers to the underlying form to track modification status
    End Sub

    ''' <summary>
    ''' In chooser mode only Ok, Cancel and the new-bill link are shown. Edit and Print stay enabled
    ''' when read-only, because Edit opens the dialog read-only.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        ' Enable/disable the appropriate linklabels here...

        Try
            Me.panButtons.Visible = Not mbIsChooser
            Me.lblTotal.Visible = Not mbIsChooser
            Me.lblTotalData.Visible = Not mbIsChooser
            Me.lnkAdjust.Visible = Not mbIsChooser
            Me.lnkOk.Visible = mbIsChooser
            Me.lnkCancel.Visible = mbIsChooser
            Me.lnkNewFreightBill.Visible = mbIsChooser

            Me.lnkAdd.Enabled = Not MyBase.IsReadOnly
            Me.lnkEdit.Enabled = Me.tflvwInvoices.SelectedItems.Count = 1
            Me.lnkDelete.Enabled = Me.tflvwInvoices.SelectedItems.Count = 1 And Not MyBase.IsReadOnly
            Me.lnkPrint.Enabled = Me.tflvwInvoices.SelectedItems.Count = 1
            ' Adjust is enabled with a selection even when read-only. The handler checks the
            ' load's read-only status itself.
            Me.lnkAdjust.Enabled = Me.tflvwInvoices.SelectedItems.Count = 1

            MyBase.UpdateUI()
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        End Try
    End Sub

    Private Sub tflvwInvoices_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwInvoices.ItemActivate
        ' A double-click or Enter acts as Ok in chooser mode, and as Edit otherwise, only when
        ' Edit is enabled.
        If mbIsChooser Then
            'If the form is being used as a chooser, activate the selected invoice 
            '(i.e., simulate clicking the "OK" button)
            lnkOk_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkOk.Links(0)))
        Else
            If lnkEdit.Enabled Then lnkEdit_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEdit.Links(0)))
        End If
    End Sub

    Private Sub lnkAdjust_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdjust.LinkClicked
        ' If a load invoice is selected, set up to create adjustment to the load invoice amount

        Dim frmLoadInvoice As frmLoadInvoice
        Dim objRow As DataRow
        Dim objNewRow As DataRow
        Dim objTempRow As DataRow
        Dim objNewChildRow As DataRow
        Dim tblTemp As DataTable
        Dim intSelectedIndex As Integer
        Dim strErrMsg As String
        Dim intLoadInvoiceScreenID As Integer
        Dim intParentLoadInvoiceID As Integer
        Dim strParentProNumber As String
        Dim intSuffix As Integer
        Dim fInvalidProNum As Boolean
        Dim strNewProNum As String
        Dim intDefaultBillToContactID As Integer

        Try
            strErrMsg = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mintLoadID, "Load", pobjUser.UserInfo)

            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            'Sanity checks-- invoice must not be an adjusted invoice itself and invoice must be closed and Pro # must be something if orig data was read in.
            intLoadInvoiceScreenID = Me.tflvwInvoices.SelectedItems(0).Tag

            'Get the selected invoice's datarow
            objRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            If objRow Is Nothing Then
                Throw New Exception("Could not find invoice in underlying data set.")
            End If

            ' Only a saved, closed invoice with a PRO number that is not itself an adjustment can
            ' be adjusted. Each rule below aborts with its own message.
            If Nz(objRow("AdjustmentToLoadInvoiceID"), 0) <> 0 Then Throw New Exception("The selected invoice is an adjustment to another invoice." & vbCrLf & _
                    "You must create an adjustment for the original invoice.")

            ' Option Compare Text makes this status comparison case-insensitive.
            If objRow("InvoiceStatus") <> "Closed" Then Throw New Exception("This invoice has not been closed out--no adjustment invoice can " & _
                                                                                "be created.")
            intParentLoadInvoiceID = Nz(objRow("LoadInvoiceID"), 0)

            If intParentLoadInvoiceID = 0 Then Throw New Exception("Invoice is new and cannot be adjusted.")

            strParentProNumber = Trim(Nz(objRow("PRONumber")))

            If strParentProNumber = "" Then Throw New Exception("The selected invoice does not have a valid PRO number--no adjustment invoice " & _
                                                                    "can be created.")

            'Before proceeding, reset the datatable view so that the wanted parameters (e.g. making sure there isn't a pending
            '[parent] loadinvoice delete) are in sync with the datarow.
            mobjLoad.LoadDataSet.AcceptChanges()

            'Determine a suitable new PRO number
            intSuffix = 0
            ' The AcceptChanges just above must stay before this scan. It drops rows in Deleted
            ' state, and reading fields of such a row would throw. The loop tries suffixes from 1
            ' upward until no invoice of this type in the load's dataset uses the candidate. For
            ' example, parent "12345" gives "12345-A1", or "12345-A2" if A1 is taken. strErrMsg
            ' holds the candidate here. Only rows in this dataset are checked.
            Do
                intSuffix = intSuffix + 1
                fInvalidProNum = False
                strErrMsg = strParentProNumber & "-A" & CStr(intSuffix)

                For Each objTempRow In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If objTempRow("LoadInvoiceType") = Me.mstrLoadInvoiceType _
                        AndAlso Nz(objTempRow("PRONumber"), "") = strErrMsg Then
                        fInvalidProNum = True
                        Exit For
                    End If
                Next
            Loop While fInvalidProNum

            strNewProNum = strErrMsg

            intDefaultBillToContactID = Nz(objRow("BillToContactID"), 0)

            ' The adjustment copies the parent's parties, payment, bill-to address and GL code. It
            ' starts Open, dated today, with no amount, and points at the parent through
            ' AdjustmentToLoadInvoiceID.
            objNewRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").NewRow

            objNewRow("LoadInvoiceID") = 0
            objNewRow("LoadID") = mintLoadID
            objNewRow("LoadInvoiceType") = objRow("LoadInvoiceType")
            objNewRow("AdjustmentToLoadInvoiceID") = intParentLoadInvoiceID
            objNewRow("PRONumber") = strNewProNum
            objNewRow("PRODate") = Today
            objNewRow("BillToContactID") = intDefaultBillToContactID
            objNewRow("AgentContactID") = objRow("AgentContactID")
            objNewRow("MethodOfPayment") = objRow("MethodOfPayment")
            objNewRow("PaymentTerms") = objRow("PaymentTerms")
            objNewRow("InvoiceStatus") = "Open"

            objNewRow("BillToName") = objRow("BillToName")
            objNewRow("BillToAttention") = objRow("BillToAttention")
            objNewRow("BillToStreet") = objRow("BillToStreet")
            objNewRow("BillToCity") = objRow("BillToCity")
            objNewRow("BillToState") = objRow("BillToState")
            objNewRow("BillToZip") = objRow("BillToZip")
            objNewRow("BillToCountry") = objRow("BillToCountry")

            objNewRow("DefaultGLCodeID") = objRow("DefaultGLCodeID")

            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objNewRow)

            ' Charges copy the parent's order links and costs copy its stop links. Child rows are
            ' added only after the new invoice row is in its table, and they take its
            ' LoadInvoiceScreenID and its still-zero LoadInvoiceID.
            If objNewRow("LoadInvoiceType") = "Charge" Then
                For Each objTempRow In objRow.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                    objNewChildRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow

                    objNewChildRow("LoadInvoiceScreenID") = objNewRow("LoadInvoiceScreenID")
                    objNewChildRow("LoadInvoiceID") = objNewRow("LoadInvoiceID")
                    objNewChildRow("LoadOrderScreenID") = objTempRow("LoadOrderScreenID")
                    objNewChildRow("LoadOrderID") = objTempRow("LoadOrderID")
                    objNewChildRow("OrderSequence") = objTempRow("OrderSequence")
                    mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(objNewChildRow)

                Next

            Else
                For Each objTempRow In objRow.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                    objNewChildRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow

                    objNewChildRow("LoadInvoiceScreenID") = objNewRow("LoadInvoiceScreenID")
                    objNewChildRow("LoadInvoiceID") = objNewRow("LoadInvoiceID")
                    objNewChildRow("LoadStopScreenID") = objTempRow("LoadStopScreenID")
                    objNewChildRow("LoadOrderID") = objTempRow("LoadOrderID")

                    mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(objNewChildRow)
                Next
            End If

            'Go one step further and set the default billto contact
            If intDefaultBillToContactID <> 0 Then objNewRow("BillToContactID") = intDefaultBillToContactID

            'Save the selected index for reloading as needed
            If Me.tflvwInvoices.SelectedItems.Count > 0 Then
                intSelectedIndex = Me.tflvwInvoices.SelectedItems(0).Index
            Else
                intSelectedIndex = -1
            End If

            frmLoadInvoice = New frmLoadInvoice(Me.mstrLoadInvoiceType)

            'Pass the form the invoice datarow
            With frmLoadInvoice
                .ReturnForm = Me
                Try
                    .SetInvoiceDataRow(objNewRow, mobjLoad)
                Catch excError As Exception
                    ' RejectChanges removes the new invoice and all copied child rows, since
                    ' everything since the last AcceptChanges is undone.
                    mobjLoad.LoadDataSet.RejectChanges()
                    'Reselect the appropriate item--must do this outside the conditions because row removal during validation
                    'may remove rows then change the selected index
                    If intSelectedIndex >= 0 Then
                        Me.tflvwInvoices.Items(intSelectedIndex).Selected = True
                        Me.tflvwInvoices.Items(intSelectedIndex).EnsureVisible()
                    End If
                    Throw excError
                End Try

                If .ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    CType(Me.ReturnForm, frmLoad).Modify()
                    mobjLoad.GetDeletedRecords()
                    mobjLoad.LoadDataSet.AcceptChanges()

                    Me.DisplayLoadInvoices()
                    'Always select the last item in the list if an item is added
                    Me.tflvwInvoices.Items(Me.tflvwInvoices.Items.Count - 1).Selected = True
                    Me.tflvwInvoices.SelectedItems(0).EnsureVisible()
                Else
                    mobjLoad.LoadDataSet.RejectChanges()
                    'Reselect the appropriate item--must do this outside the conditions because row removal during validation
                    'may remove rows then change the selected index
                    If intSelectedIndex >= 0 Then
                        Me.tflvwInvoices.Items(intSelectedIndex).Selected = True
                        Me.tflvwInvoices.Items(intSelectedIndex).EnsureVisible()
                    End If

                End If
            End With
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
        Finally
            If Not frmLoadInvoice Is Nothing Then frmLoadInvoice.Dispose()

            objNewRow = Nothing
            objRow = Nothing
            objTempRow = Nothing
            objNewChildRow = Nothing

            If Not tblTemp Is Nothing Then tblTemp.Dispose()

            Me.UpdateUI()
        End Try
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        ' With no single selection nothing happens and the dialog stays open.
        If Me.tflvwInvoices.SelectedItems.Count = 1 Then
            ' ReturnForm is late-bound here and must expose a LoadInvoiceScreenID property, or
            ' this throws at run time.
            CObj(Me.ReturnForm).LoadInvoiceScreenID = CInt(Me.tflvwInvoices.SelectedItems(0).Tag)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkNewFreightBill_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewFreightBill.LinkClicked
        Dim frmBidStops As frmBidStops
        Dim intLoadInvoiceID As Integer

        Try
            ' The stop picker receives this form as ReturnForm. The stops and mileage used below
            ' are whatever SetLoadStopsArray last stored.
            frmBidStops = New frmBidStops(Nz(mobjLoad.LoadDataRow("SystemOfMeasurement")))
            frmBidStops.ReturnForm = Me

            'Once again, set up the stopsdataset for the transaction form in two steps
            frmBidStops.SetLoadDataSet(mobjLoad.LoadDataSet)

            ' When stops are picked automatically no dialog is shown. Cancelling the dialog
            ' creates nothing and leaves this form open.
            If Not frmBidStops.AutoPickStops Then
                'Otherwise, show the form if n>1
                If frmBidStops.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If

            'Create a new cost invoice
            intLoadInvoiceID = mobjLoad.CreateCostInvoice(0, 0, mintLoadStopScreenIDs, basMain.ConvertDateToInteger(Today), "", Nothing, 0, "", False)

            'For now, set the billable mileage for the new freight bill here
            If intLoadInvoiceID <> 0 Then mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceID).Item("BillableMileage") = mdecMileage

            'Set the loadinvoicescreenid for the calling form (where needed)
            CObj(Me.ReturnForm).LoadInvoiceScreenID = intLoadInvoiceID

            'Set the outgoing dialogresult to OK
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch excError As Exception
            Call ShowErrorMsg(excError, False)
        Finally
            If Not frmBidStops Is Nothing Then frmBidStops.Dispose()
        End Try
    End Sub

End Class
