' Shows a load's carrier (cost) invoice beside its customer (charge) invoice in a dialog and lets
' the user create, edit or drop the charge invoice. The caller passes the load and two invoice
' screen IDs to SetLoadObject, which finds the rows in the load's LoadInvoices table and fills the
' labels through RefreshScreen. Checking the create box builds a charge invoice from the cost
' invoice, and OK removes the charge invoice again if the box was cleared. The edit links open
' frmLoadInvoice on either row and roll the dataset back if that editor is cancelled. Option
' Compare Text makes string tests such as the sender name checks case-insensitive.
Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

Public Class frmShipmentRouterInvoice
    Inherits frmTFBase

    ''' <summary>
    ''' The load whose LoadDataSet holds every row this form reads and writes.
    ''' </summary>
    Dim mobjLoad As clsLoad
    ''' <summary>
    ''' Cost and charge invoice rows; each stays Nothing when its ID was not above zero or Rows.Find
    ''' found no match.
    ''' </summary>
    Dim mobjDRCostLoadInvoice As DataRow
    Dim mobjDRChargeLoadInvoice As DataRow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TFInitializeForm()

    End Sub

    ''' <summary>
    ''' Populating is saved and restored in Finally, so the caller's value comes back even when an
    ''' exception is rethrown.
    ''' </summary>
    Public Function SetLoadObject(ByRef objLoad As clsLoad, intCostLoadInvoiceScreenID As Integer, intChargeLoadInvoiceScreenID As Integer) As Boolean
        Dim blnPopulating As Boolean = False
        Try
            blnPopulating = Populating
            Populating = True

            mobjLoad = objLoad
            If intCostLoadInvoiceScreenID > 0 Then mobjDRCostLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intCostLoadInvoiceScreenID)
            If intChargeLoadInvoiceScreenID > 0 Then mobjDRChargeLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intChargeLoadInvoiceScreenID)
            ' The box is set True only when a charge row exists, so the CheckedChanged create
            ' branch (checked and no charge row) cannot run from here.
            chkCreateCustomerInvoice.Checked = (mobjDRChargeLoadInvoice IsNot Nothing)
            ' A failed refresh sets the dialog result to Cancel, but the function still returns
            ' True.
            If Not RefreshScreen() Then Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Populating = blnPopulating
        End Try
    End Function

    Private Function RefreshScreen() As Boolean
        Dim drLoadStop As DataRow

        Try
            ' The pickup and dropoff address strings are written into the cost row itself before
            ' being copied to labels; a stop ID with no match leaves drLoadStop Nothing, the
            ' indexer throws, and the Catch shows the error and returns False.
            If mobjDRCostLoadInvoice IsNot Nothing Then
                'Set the addresses
                drLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjDRCostLoadInvoice("FirstPickupLoadStopScreenID"))
                mobjDRCostLoadInvoice("FirstPickupAddress") = clsStringFunctions.GetLocationString(Nz(drLoadStop("StopCity")), Nz(drLoadStop("StopState")), Nz(drLoadStop("StopZip")), Nz(drLoadStop("StopCountry")))

                drLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(mobjDRCostLoadInvoice("LastDropoffLoadStopScreenID"))
                mobjDRCostLoadInvoice("LastDropoffAddress") = clsStringFunctions.GetLocationString(Nz(drLoadStop("StopCity")), Nz(drLoadStop("StopState")), Nz(drLoadStop("StopZip")), Nz(drLoadStop("StopCountry")))

                lblCarrierAgentContactName.Text = mobjDRCostLoadInvoice("AgentContactName")
                lblCarrierBillToContactName.Text = mobjDRCostLoadInvoice("BillToContactName")
                lblCarrierPRONumber.Text = mobjDRCostLoadInvoice("PRONumber")
                lblCarrierFirstPickupAddress.Text = mobjDRCostLoadInvoice("FirstPickupAddress")
                lblCarrierLastDropoffAddress.Text = mobjDRCostLoadInvoice("LastDropoffAddress")
                lblCarrierPRODate.Text = mobjDRCostLoadInvoice("PRODate")
                lblCarrierMethodOfPayment.Text = mobjDRCostLoadInvoice("MethodOfPayment")
                ' Nz with 0 makes a null amount display as zero currency rather than failing.
                lblCarrierLoadInvoiceAmount.Text = FormatCurrency(Nz(mobjDRCostLoadInvoice("LoadInvoiceAmount"), 0))
            End If
            If mobjDRChargeLoadInvoice IsNot Nothing Then
                lblCustomerAgentContactName.Text = mobjDRChargeLoadInvoice("AgentContactName")
                lblCustomerBillToContactName.Text = mobjDRChargeLoadInvoice("BillToContactName")
                lblCustomerLoadInvoiceAmount.Text = FormatCurrency(Nz(mobjDRChargeLoadInvoice("LoadInvoiceAmount"), 0))
                lblCustomerPRONumber.Text = mobjDRChargeLoadInvoice("PRONumber")
                lblCustomerPRODate.Text = mobjDRChargeLoadInvoice("PRODate")
                lblCustomerAgentContactServiceDescription.Text = Nz(mobjDRChargeLoadInvoice("ServiceDescription"))
            Else
                lblCustomerAgentContactName.Text = "N/A"
                lblCustomerBillToContactName.Text = "N/A"
                lblCustomerLoadInvoiceAmount.Text = "N/A"
                lblCustomerPRONumber.Text = "N/A"
                lblCustomerPRODate.Text = "N/A"
                lblCustomerAgentContactServiceDescription.Text = "N/A"
            End If

            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            ' UpdateUI runs on success and failure alike, keeping the customer panel in step with
            ' the box.
            UpdateUI()
        End Try
    End Function

    Private Sub chkCreateInvoice_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateCustomerInvoice.CheckedChanged
        Try
            Cursor.Current = Cursors.WaitCursor
            If sender.name = "lnkEditCarrierInvoice" Then
                If mobjDRCostLoadInvoice Is Nothing Then Throw New Exception("Carrier freight bill creation not supported.")
            Else
                ' Unchecking does nothing here; dropping the charge invoice waits until OK.
                If chkCreateCustomerInvoice.Checked AndAlso mobjDRChargeLoadInvoice Is Nothing Then
                    Dim lngFreightBillNumberSequence As Integer = 0
                    Dim objContacts As IContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

                    ' Making the cost invoice current lets CurrentLoadInvoice supply the bill-to,
                    ' orders and pickup date; the Select("1 = 0") that follows yields an empty row
                    ' array, so the new invoice starts with no charge lines.
                    mobjLoad.SetCurrentLoadInvoice(mobjDRCostLoadInvoice("LoadInvoiceScreenID"))

                    'Create the charge invoice
                    Dim dtrLoadInvoiceCharge() As DataRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Select("1 = 0")

                    ' The contact's ContactServiceID is read from the first row of the first
                    ' table; an empty result throws and the error is shown.
                    With mobjLoad.CurrentLoadInvoice
                        'Get the service and invoice payment methods
                        Dim intContactServiceID As Integer = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, .BillAsContactID, False).Tables(0).Rows(0)("ContactServiceID")
                        Dim strInvoiceMethodOfPayment As String
                        ' PPD is tested first, so a bill-to matching both the PPD and COL contacts
                        ' gives PPD; matching neither gives 3P.
                        If .CustomerBillToContactID = .PPDBillToContactID Then
                            strInvoiceMethodOfPayment = "PPD"
                        ElseIf .CustomerBillToContactID = .COLBillToContactID Then
                            strInvoiceMethodOfPayment = "COL"
                        Else
                            strInvoiceMethodOfPayment = "3P"
                        End If

                        'Get the load order screen ids
                        Dim intLoadOrderScreenIDs(.LoadOrderScreenIDs.Count - 1) As Integer
                        ' With zero load orders the array is declared with upper bound -1 and
                        ' stays empty.
                        For intIndex As Integer = 0 To .LoadOrderScreenIDs.Count - 1
                            intLoadOrderScreenIDs(intIndex) = .LoadOrderScreenIDs(intIndex)
                        Next

                        'Create the invoice
                        lngFreightBillNumberSequence = mobjLoad.CreateChargeInvoice(0, .CustomerBillToContactID, intContactServiceID, intLoadOrderScreenIDs, .PickupRequestedDateInt, strInvoiceMethodOfPayment, dtrLoadInvoiceCharge, 0)
                        ' The value returned by CreateChargeInvoice is used as the LoadInvoices
                        ' key; with no match the row stays Nothing and the labels show N/A.
                        mobjDRChargeLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(lngFreightBillNumberSequence)
                    End With
                End If
            End If

            RefreshScreen()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' This is the only path that removes the charge invoice: box cleared while a charge
            ' row exists.
            If Not chkCreateCustomerInvoice.Checked AndAlso mobjDRChargeLoadInvoice IsNot Nothing Then
                mobjLoad.RemoveInvoiceFromLoad(mobjDRChargeLoadInvoice("LoadInvoiceScreenID"))
            End If

            Me.Modified = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        ' Cancel leaves the dataset as it is, including any charge invoice added by the checkbox.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkEditInvoice_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditCarrierInvoice.LinkClicked, lnkEditCustomerInvoice.LinkClicked
        Dim frmLoadInvoice As frmLoadInvoice = Nothing
        Dim strInvoiceType As String
        Dim intLoadInvoiceScreenID As Integer
        Dim drLoadInvoice As DataRow

        Try
            If sender.name = "lnkEditCarrierInvoice" Then
                strInvoiceType = "Cost"
                intLoadInvoiceScreenID = mobjDRCostLoadInvoice("LoadInvoiceScreenID")
                drLoadInvoice = mobjDRCostLoadInvoice
            Else
                strInvoiceType = "Charge"
                intLoadInvoiceScreenID = mobjDRChargeLoadInvoice("LoadInvoiceScreenID")
                drLoadInvoice = mobjDRChargeLoadInvoice
            End If

            ' AcceptChanges drops rows marked deleted, so GetDeletedRecords is called first;
            ' AcceptChanges then sets the baseline that RejectChanges returns to if the editor is
            ' cancelled.
            mobjLoad.GetDeletedRecords()
            mobjLoad.LoadDataSet.AcceptChanges()

            frmLoadInvoice = New frmLoadInvoice(strInvoiceType)
            ' A read-only form opens the editor read-only; otherwise a non-empty row status
            ' message is shown and also forces read-only.
            If IsReadOnly Then
                frmLoadInvoice.IsReadOnly = True
            Else
                'Check for read only status
                Dim strReadOnlyMessage As String = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadInvoiceScreenID, "LoadInvoice", pobjUser.UserInfo)
                If strReadOnlyMessage <> "" Then
                    MsgBox(strReadOnlyMessage, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    frmLoadInvoice.IsReadOnly = True
                End If
            End If

            frmLoadInvoice.ReturnForm = Me
            frmLoadInvoice.SetInvoiceDataRow(drLoadInvoice, mobjLoad)
            frmLoadInvoice.tabMain.SelectedTab = frmLoadInvoice.pagInvoice
            ' OK marks this form modified through Modify; any other result rolls back every edit
            ' made since the AcceptChanges above.
            If frmLoadInvoice.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modify()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If

            'Refresh the controls
            RefreshScreen()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The editor is disposed even when an error occurred after it was created.
            If frmLoadInvoice IsNot Nothing Then frmLoadInvoice.Dispose()
            drLoadInvoice = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The base update runs first, then the customer panel is enabled only while the create box is
    ''' checked.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        'Enable the data entry controls
        Me.panCustomerInvoice.Enabled = Me.chkCreateCustomerInvoice.Checked
    End Sub

End Class
