' Loads a claim and its workflow row from the remote claims service into a DataSet, shows it on
' the form, copies edits back and sends them to be saved. Setting ClaimID drives loading: it
' checks for another form showing the same claim, fetches the DataSet, creates rows for a new
' claim or takes a write lock for an existing one, then calls RefreshScreenFromDataSet to fill the
' controls. SaveClaim runs the reverse path: renew the lock, AcceptScreenValues copies controls
' into the claim row, ValidateClaim checks the status, the server saves, the lock is released and
' ClaimID is set again to reload. The DataSet, the current claim and workflow rows, the write lock
' ID and the deleted line item collection are form fields shared by these methods. Option Compare
' Text makes the string comparisons below, such as form names and status descriptions,
' case-insensitive.
Option Compare Text

#Region " Imports "

Imports PRILAVEX.PRILAVEXConstants
Imports BridaLin.Shared
Imports BridaLin.ClientObjects
Imports System.Data.SqlClient
Imports System.Math
Imports GrapeCity.ActiveReports
Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Class frmClaim
    Inherits frmTFBase

#Region " Claim "

    ''' <summary>
    ''' Current claim's ID. Reading gives 0 when no claim row is loaded; setting it (0 for a new
    ''' claim) reloads the whole form from the server.
    ''' </summary>
    Public Property ClaimID() As Integer
        Get
            If Not mobjDRClaim Is Nothing Then
                Return Nz(mobjDRClaim("ClaimID"), 0)
            Else
                Return 0
            End If
        End Get

        Set(Value As Integer)
            Dim intIndex As Short
            Dim intOldID As Integer
            Dim objClaim As BridaLin.IClaims
            Dim objOpenForms As System.Windows.Forms.Form

            Dim bolPopulating As Boolean

            Try
                ' The caller's Populating value is saved here and restored in Finally, so a load
                ' started while already populating leaves the flag as it was.
                bolPopulating = Me.Populating

                'Set local variable incase it wasnt set
                If Not mobjDRClaim Is Nothing Then intOldID = mobjDRClaim("ClaimID")

                'Test to see if the form is already open
                If Value <> 0 And Value <> intOldID Then
                    ' Another frmClaim already showing this ID blocks the load: this form is
                    ' disposed and the error goes to the caller. The check is skipped for 0 (new
                    ' claim) and when the ID is unchanged, which is the case for the reload at the
                    ' end of SaveClaim.
                    For Each objOpenForms In basFormUtilities.Forms
                        If Not objOpenForms Is Me Then
                            If objOpenForms.Name = "frmClaim" Then
                                If CType(objOpenForms, frmClaim).ClaimID = Value Then
                                    MyBase.Dispose()
                                    Throw New System.Exception("This claim is already open.")
                                End If
                            End If
                        End If
                    Next
                End If

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Populating = True

                ' Removing item 1 Count times empties the 1-based collection; the loop bound is
                ' read once, so 3 pending deletions give three removals of the first item.
                For intIndex = 1 To mcolDeleteClaimLineItems.Count
                    mcolDeleteClaimLineItems.Remove(1)
                Next intIndex

                ClearFields(Me)

                lblTotalClaimAmount.Text = "Total Claim Amount: $0.00"

                ' A value of 0 marks the form as adding a new claim; any other ID means editing.
                Me.AddNew = Value = 0

                'Instantiate the remote object
                objClaim = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IClaims,BridaLin")), BridaLin.IClaims)
                ' The returned DataSet replaces the previous one, so the handlers below are
                ' attached to its tables on every load.
                mobjDSClaim = objClaim.GetClaim(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)

                'Attach the column changed event to the new dataset.
                AddHandler mobjDSClaim.Tables("Claims").ColumnChanged, AddressOf basMain.ClaimSet_ColumnChanged
                AddHandler mobjDSClaim.Tables("ClaimLineItems").ColumnChanged, AddressOf basMain.ClaimSet_ColumnChanged
                AddHandler mobjDSClaim.Tables("ClaimLineItemDetails").ColumnChanged, AddressOf basMain.ClaimSet_ColumnChanged
                'these row changing handler are used to test if the claim has been modified
                AddHandler mobjDSClaim.Tables("ClaimLineItems").RowDeleting, AddressOf basMain.ClaimSet_RowChanged

                If Value = 0 Then
                    'This is a new claim so...
                    mlngWriteLockID = 0
                    'Add a new row to the claim dataset
                    mobjDRClaim = mobjDSClaim.Tables("Claims").NewRow
                    ' The ID is obtained from the server before the first save so the workflow row
                    ' can carry it; every new claim starts with status ID 1.
                    mobjDRClaim("ClaimID") = objClaim.GetNewClaimID(pRequestSettings)
                    mobjDRClaim("ClaimStatusID") = 1
                    mobjDRClaim("CompanyID") = basMain.pobjUser.CompanyID
                    mobjDRClaim("SubscriberID") = basMain.pobjUser.SubscriberID
                    mobjDSClaim.Tables("Claims").Rows.Add(mobjDRClaim)
                    'create and add the workflow row
                    mobjDRClaimWorkflow = mobjDSClaim.Tables("ClaimWorkflow").NewRow
                    ' The workflow row is tied to the claim by ClaimID.
                    mobjDRClaimWorkflow.Item("ClaimID") = mobjDRClaim("ClaimID")
                    mobjDSClaim.Tables("ClaimWorkflow").Rows.Add(mobjDRClaimWorkflow)
                Else
                    'Otherwise retreive a write lock for user to use
                    Dim bolError As Boolean
                    Dim objSystemUT As BridaLin.ISystemUtilities

                    'Retrieve Write lock
                    '---------------------

                    'First, get data row in data set
                    bolError = False
                    Try
                        ' An existing claim must come back as the first Claims row; an
                        ' out-of-range index and a null row both end in the same error.
                        mobjDRClaim = mobjDSClaim.Tables("Claims").Rows(0)
                    Catch ex As Exception
                        bolError = True
                    End Try
                    If mobjDRClaim Is Nothing Then bolError = True
                    If bolError = True Then Throw New System.Exception("Error retrieving claim from database.")

                    Try
                        ' A claim with no workflow row gets one here, so SaveClaim always has a
                        ' workflow row to stamp status dates on.
                        mobjDRClaimWorkflow = mobjDSClaim.Tables("ClaimWorkflow").Rows(0)
                    Catch ex As Exception
                        'if this exception occured then there is no workflow row so add one
                        mobjDRClaimWorkflow = mobjDSClaim.Tables("ClaimWorkflow").NewRow
                        mobjDRClaimWorkflow.Item("ClaimID") = mobjDRClaim("ClaimID")
                        mobjDSClaim.Tables("ClaimWorkflow").Rows.Add(mobjDRClaimWorkflow)
                    End Try

                    'Instantiate the remote object
                    objSystemUT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

                    Try
                        ' The lock ID is kept in mlngWriteLockID and must be renewed by SaveClaim.
                        ' If the lock is refused, the form becomes read-only and the load stops
                        ' with the server's reason before RefreshScreenFromDataSet is reached.
                        mlngWriteLockID = objSystemUT.GetWriteLock(pRequestSettings, "Claim", Value, True, basMain.pobjUser.UserName)
                    Catch exein As Exception
                        mlngWriteLockID = 0
                        Me.IsReadOnly = True
                        Throw New System.Exception("Unfortunately you will not be able to modify this record for the following reason:" & vbNewLine & exein.Message)
                    End Try
                End If


                ' Fills the controls only after both rows exist, since the refresh reads
                ' mobjDRClaim directly.
                RefreshScreenFromDataSet()

                ' The read-only check runs only for existing claims; a new one is titled "Claim
                ' (New)".
                If Me.AddNew = True Then
                    Me.Text = "Claim (New)"
                Else
                    ' Any text returned by GetRowReadOnlyStatus other than an empty one makes the
                    ' claim read-only, and the title then reads, for claim 42, "Claim 42 (Read
                    ' Only)".
                    Me.IsReadOnly = Not (clsDataFunctions.GetRowReadOnlyStatus(mobjDSClaim, CType(mobjDRClaim("ClaimID"), Integer), "Claim", basMain.pobjUser.UserInfo) = "")
                    Me.Text = "Claim " & mobjDRClaim("ClaimID") & IIf(Me.IsReadOnly = True, " (Read Only)", "")
                End If

                ' Change flags are cleared and AcceptChanges then marks every row as Unchanged,
                ' including rows just added for a new claim; this is why SaveClaim passes AddNew
                ' to the server to say whether the claim is new.
                basMain.ClaimSet_ResetChangedRecords(mobjDSClaim, False)

                'Reset the data set.
                mobjDSClaim.AcceptChanges()
                ' A freshly loaded claim counts as unmodified.
                Me.Modified = False

            Catch ex As System.Exception
                Throw ex
            Finally
                objOpenForms = Nothing
                ' Finally runs on success and failure alike, so the cursor, Populating flag,
                ' layout and UI state are restored even when the claim is already open or the lock
                ' is refused.
                Me.Populating = bolPopulating
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.OnResize(New System.EventArgs)
                Me.UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Copies every field of mobjDRClaim into its control; mobjDRClaim must already be set. Errors
    ''' are shown to the user rather than raised, so the ClaimID setter carries on after a failed
    ''' refresh.
    ''' </summary>
    Public Sub RefreshScreenFromDataSet()
        Dim intCount As Integer
        Dim intLength As Integer
        Dim bolPopulating As Boolean

        Try
            bolPopulating = Me.Populating

            ' Raised for the duration and restored to its earlier value in Finally, so a call from
            ' the ClaimID setter keeps the setter's flag.
            Me.Populating = True


            ' basMain.SyncClaimTotals runs before ClaimTotalAmount is read so the label uses the
            ' synced total; a null total shows as 0 in the current culture's currency format.
            basMain.SyncClaimTotals(mobjDSClaim)
            lblTotalClaimAmount.Text = "Total Claim Amount: " & Format(Nz(mobjDRClaim("ClaimTotalAmount"), 0), "Currency")

            ' DataColumn.MaxLength is -1 when the column has no limit, and TextBox.MaxLength
            ' rejects negatives, so -1 becomes 0; a column limited to 500 gives 500.
            intLength = mobjDRClaim.Table.Columns("SpecialInstructions").MaxLength
            txtSpecialInstructions.MaxLength = IIf(intLength < 0, 0, intLength)

            intLength = mobjDRClaim.Table.Columns("ReconsignmentNotes").MaxLength
            txtReconNotes.MaxLength = IIf(intLength < 0, 0, intLength)

            With mobjDRClaim

                '<tag> Varchar </tag>
                For intCount = 0 To cboClaimStatus.Items.Count - 1
                    ' Selects the status item whose ID equals ClaimStatusID; with no match the
                    ' combo's selection is left as it is.
                    If CType(cboClaimStatus.Items(intCount), ComboItem).ID = Nz(.Item("ClaimStatusID"), 0) Then
                        cboClaimStatus.SelectedIndex = intCount
                        Exit For
                    End If
                Next

                '<tag> Link </tag>
                tfdecClaimID.Value = Nz(.Item("ClaimID"))

                '<tag> Link </tag>
                tfdecLoadID.Text = Nz(.Item("LoadID"))

                '<tag> Varchar </tag>
                txtLoadStopInformation.Text = Nz(.Item("LoadStop"))

                '<tag> Varchar </tag>
                txtClaimNumber.Text = Nz(.Item("ClaimNumber"))

                '<tag> Date </tag>
                datClaimDate.IntValue = Nz(.Item("ClaimDateInt"), 0)

                '<tag> Varchar </tag>
                txtReferenceNumber.Text = Nz(.Item("OtherReferenceNumber"))

                '<tag> Varchar </tag>
                txtClaimContactCode.Text = Nz(.Item("ClaimContactCode"))

                '<tag> Varchar </tag>
                txtClaimContactName.Text = Nz(.Item("ClaimContactName"))

                '<tag> Varchar </tag>
                txtClaimContactPersonName.Text = Nz(.Item("ClaimContactPersonName"))

                '<tag> Varchar </tag>
                txtClaimContactPersonPhone.Text = Nz(.Item("ClaimContactPersonPhone"))

                '<tag> Varchar </tag>
                txtClaimContactPersonFax.Text = Nz(.Item("ClaimContactPersonFax"))

                '<tag> Varchar </tag>
                txtOrigin.Text = Nz(.Item("ShipperAddressFormatted"))

                '<tag> Varchar </tag>
                txtDestination.Text = Nz(.Item("ConsigneeAddressFormatted"))

                '<tag> Date </tag>
                datPickupDate.IntValue = Nz(.Item("PickupDateTimeInt"), 0)

                '<tag> Date </tag>
                datDropoffDate.IntValue = Nz(.Item("DropoffDateTimeInt"), 0)

                '<tag> Varchar </tag>
                txtTruckNumber.Text = Nz(.Item("TruckNumber"))

                '<tag> Varchar </tag>
                txtTrailerNumber.Text = Nz(.Item("TrailerNumber"))

                '<tag> Bit </tag>
                chkCarrierInspectionReport.Checked = Nz(.Item("CarrierInspectionReportSubmitted"), False)

                '<tag> Bit </tag>
                chkConsigneeConcealedLoss.Checked = Nz(.Item("ConsigneeDamageFormSubmitted"), False)

                '<tag> Bit </tag>
                chkOriginalBOL.Checked = Nz(.Item("BillOfLadingSubmitted"), False)

                '<tag> Bit </tag>
                chkOriginalInvoice.Checked = Nz(.Item("InvoiceSubmitted"), False)

                '<tag> Bit </tag>
                chkOriginalPaidFreightBill.Checked = Nz(.Item("PaidFreightBillSubmitted"), False)

                '<tag> Bit </tag>
                chkOther.Checked = Nz(.Item("OtherParticularsSubmitted"), False)

                '<tag> Bit </tag>
                chkShipperConcealedLoss.Checked = Nz(.Item("ShipperDamageFormSubmitted"), False)

                '<tag> Varchar </tag>
                txtAssignedCarrierContactName.Text = Nz(.Item("AgentContactFormatted"))

                '<tag> Varchar </tag>
                txtAssignedCarrierContactPersonName.Text = Nz(.Item("AgentContactPersonName"))

                '<tag> Varchar </tag>
                tfphoAssignedCarrierPhone.Text = Nz(.Item("AgentContactPersonPhone"))

                '<tag> Varchar </tag>
                tfphoAssignedCarrierFax.Text = Nz(.Item("AgentContactPersonFax"))

                '<tag> Varchar </tag>
                txtAssignedCarrierPRONumber.Text = Nz(.Item("AgentPRONumber"))

                '<tag> Date </tag>
                datAssignedCarrierPRODate.IntValue = Nz(.Item("AgentPRODateInt"), 0)

                '<tag> Varchar </tag>
                txtAssignedCarrierBOLNumber.Text = Nz(.Item("AgentBillOfLadingNumber"))

                '<tag> Date </tag>
                datAssignedCarrierBOLDate.IntValue = Nz(.Item("AgentBillOfLadingDateInt"), 0)

                '<tag> Bit </tag>
                If Nz(.Item("WasReconsigned"), False) = True Then
                    ' Both options are set explicitly, and the reconsignment carrier panel is
                    ' enabled only for Yes.
                    optReconsignedYes.Checked = True
                    optReconsignedNo.Checked = False
                    panReconCarrier.Enabled = True
                Else
                    optReconsignedYes.Checked = False
                    optReconsignedNo.Checked = True
                    panReconCarrier.Enabled = False
                End If

                '<tag> Varchar </tag>
                txtReconCarrierContactName.Text = Nz(.Item("DeliveryAgentContactFormatted"))

                '<tag> Varchar </tag>
                txtReconCarrierContactPersonName.Text = Nz(.Item("DeliveryAgentContactPersonName"))

                '<tag> Varchar </tag>
                tfphoReconCarrierPhone.Text = Nz(.Item("DeliveryAgentContactPersonPhone"))

                '<tag> Varchar </tag>
                tfphoReconCarrierFax.Text = Nz(.Item("DeliveryAgentContactPersonFax"))

                '<tag> Varchar </tag>
                txtReconCarrierPRONumber.Text = Nz(.Item("DeliveryAgentPRONumber"))

                '<tag> Date </tag>
                datReconCarrierPRODate.IntValue = Nz(.Item("DeliveryAgentPRODateInt"), 0)

                '<tag> Varchar </tag>
                txtReconCarrierBOLNumber.Text = Nz(.Item("DeliveryAgentBillOfLadingNumber"))

                '<tag> Date </tag>
                datReconCarrierBOLDate.IntValue = Nz(.Item("DeliveryAgentBillOfLadingDateInt"), 0)

                '<tag> Memo </tag>
                txtReconNotes.Text = Nz(.Item("ReconsignmentNotes"))

                '<tag> Memo </tag>
                txtSpecialInstructions.Text = Nz(.Item("SpecialInstructions"))

            End With

        Catch ex As Exception
            ' Shown here rather than raised, so callers cannot tell a failed refresh from a
            ' successful one.
            ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Populating = bolPopulating
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the server save and the reload both succeed; other failures are
    ''' shown to the user and give False. A validation failure also gives False, through the
    ''' function's default value.
    ''' </summary>
    Public Function SaveClaim() As Boolean
        Dim intClaimLineItemIDs() As Integer
        Dim objWriteLock As BridaLin.ISystemUtilities
        Dim intNewIDCount As Short
        Dim strClaimStatus As String
        Dim objClaim As BridaLin.IClaims

        Try
            Cursor.Current = Cursors.WaitCursor

            ' An existing claim needs the lock taken at load time; a missing lock ID or a refused
            ' renewal aborts the save before any value is copied from the screen.
            If Me.AddNew = False Then
                'First renew write locks
                objWriteLock = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

                Try
                    If mlngWriteLockID = 0 Then
                        Throw New System.Exception("No lock specified on claim.")
                    End If
                    'renew write lock
                    If objWriteLock.RenewWriteLock(pRequestSettings, "Claim", CType(mobjDRClaim("ClaimID"), Integer), mlngWriteLockID) = False Then
                        Throw New Exception("Renew write lock failed.")
                    End If
                Catch ex As Exception
                    Throw New System.Exception("Unfortunately your changes could not be saved for the following reason:" & vbNewLine & ex.Message)
                End Try
            End If

            ' Checked after the lock step, so a read-only claim whose lock was refused at load
            ' reports the missing lock message instead of this one.
            If Me.IsReadOnly = True Then
                Throw New System.Exception("Unable to save a read-only claim.")
            End If

            ' AcceptScreenValues also collects deleted records and calls AcceptChanges on the
            ' DataSet before validation runs.
            AcceptScreenValues()

            ' ValidateClaim shows its own message, so this returns False without a second one; the
            ' write lock is kept.
            If ValidateClaim() = False Then Exit Function

            Me.UpdateUI()

            'SAVE THE CLAIM
            objClaim = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IClaims,BridaLin")), BridaLin.IClaims)

            ' Pending line item deletions go to the server as a 0-based array: a collection of 3
            ' IDs fills indices 0 to 2, and an empty collection gives ReDim(-1), an empty array.
            ReDim intClaimLineItemIDs(mcolDeleteClaimLineItems.Count - 1)
            For intNewIDCount = 1 To mcolDeleteClaimLineItems.Count
                intClaimLineItemIDs(intNewIDCount - 1) = mcolDeleteClaimLineItems.Item(intNewIDCount)
            Next intNewIDCount

            'check if the status has changed, if so set the appropriate date in the workflow table
            strClaimStatus = Nz(mobjDRClaim("ClaimStatusDescription"))
            ' The workflow date for the current status is stamped with today only while it is
            ' still null or 0, so it keeps the date of the first save in that status. The
            ' description comes from the combo text stored by AcceptScreenValues, and a status
            ' outside these five stamps nothing.
            If strClaimStatus = "Initiated" Then
                If Nz(mobjDRClaimWorkflow("InitiatedDateInt"), 0) = 0 Then mobjDRClaimWorkflow("InitiatedDateInt") = basMain.ConvertDateToInteger(Today)
            ElseIf strClaimStatus = "Filed" Then
                If Nz(mobjDRClaimWorkflow("FiledDateInt"), 0) = 0 Then mobjDRClaimWorkflow("FiledDateInt") = basMain.ConvertDateToInteger(Today)
            ElseIf strClaimStatus = "Confirmed" Then
                If Nz(mobjDRClaimWorkflow("ConfirmedDateInt"), 0) = 0 Then mobjDRClaimWorkflow("ConfirmedDateInt") = basMain.ConvertDateToInteger(Today)
            ElseIf strClaimStatus = "Approved" Then
                If Nz(mobjDRClaimWorkflow("ApprovedDateInt"), 0) = 0 Then mobjDRClaimWorkflow("ApprovedDateInt") = basMain.ConvertDateToInteger(Today)
            ElseIf strClaimStatus = "Denied" Then
                If Nz(mobjDRClaimWorkflow("DeniedDateInt"), 0) = 0 Then mobjDRClaimWorkflow("DeniedDateInt") = basMain.ConvertDateToInteger(Today)
            End If


            ' The server returns the saved claim's ID, which is written back so the reload below
            ' uses it.
            mobjDRClaim("ClaimID") = objClaim.SaveClaim(pRequestSettings, basMain.pobjUser.CompanyID, pobjUser.SubscriberID, Me.AddNew, mobjDSClaim, basMain.pobjUser.UserName, intClaimLineItemIDs)

            ' Releases the lock only for existing claims; a new claim held none and objWriteLock
            ' was never created.
            If Me.AddNew = False Then
                'Release the lock if this is not an add operation
                objWriteLock.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                mlngWriteLockID = 0
            End If

            ' Reloading through the setter refreshes the form from the server and takes a fresh
            ' write lock. Because ClaimID already equals the returned ID, the already-open check
            ' is skipped. A setter error is caught below and gives False even though the server
            ' save has already run.
            Me.ClaimID = mobjDRClaim("ClaimID")

            SaveClaim = True

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
            SaveClaim = False
        Finally
            Cursor.Current = Cursors.Default
            objClaim = Nothing
            objWriteLock = Nothing
            UpdateUI()
        End Try

    End Function

    ''' <summary>
    ''' Only requires a selected status; any failure is shown here and reported as False instead of
    ''' being raised.
    ''' </summary>
    Private Function ValidateClaim() As Boolean
        Try
            If cboClaimStatus.SelectedItem Is Nothing Then
                Throw New System.Exception("Please select a status for this claim.")
            End If

            ValidateClaim = True

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
            ValidateClaim = False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies control values into mobjDRClaim and always sets the row's Modified column to True
    ''' before the status and other fields.
    ''' </summary>
    Private Sub AcceptScreenValues()
        Dim objRow As DataRow

        Try
            objRow = mobjDRClaim
            objRow("Modified") = True

            If cboClaimStatus.SelectedItem Is Nothing Then
                ' With no selection the status ID becomes 0; ValidateClaim then rejects the save.
                objRow("ClaimStatusID") = 0
            Else
                objRow("ClaimStatusID") = CType(cboClaimStatus.SelectedItem, ComboItem).ID()
            End If

            ' The status text is stored so that SaveClaim can pick the workflow date column by
            ' description.
            objRow("ClaimStatusDescription") = cboClaimStatus.Text

            '<tag> Link </tag>
            objRow("LoadID") = tfdecLoadID.Value

            '<tag> Varchar </tag>
            objRow("LoadStop") = txtLoadStopInformation.Text

            '<tag> Varchar </tag>
            objRow("ClaimNumber") = txtClaimNumber.Text

            '<tag> Date </tag>
            objRow("ClaimDateInt") = datClaimDate.IntValue

            '<tag> Varchar </tag>
            objRow("OtherReferenceNumber") = txtReferenceNumber.Text

            '<tag> Varchar </tag>
            objRow("ClaimContactCode") = txtClaimContactCode.Text

            '<tag> Varchar </tag>
            objRow("ClaimContactName") = txtClaimContactName.Text

            '<tag> Varchar </tag>
            objRow("ClaimContactPersonName") = txtClaimContactPersonName.Text

            '<tag> Varchar </tag>
            objRow("ClaimContactPersonPhone") = txtClaimContactPersonPhone.Text

            '<tag> Varchar </tag>
            objRow("ClaimContactPersonFax") = txtClaimContactPersonFax.Text

            '<tag> Varchar </tag>
            objRow("ShipperAddressFormatted") = txtOrigin.Text

            '<tag> Varchar </tag>
            objRow("ConsigneeAddressFormatted") = txtDestination.Text

            '<tag> Date </tag>
            objRow("PickupDateTimeInt") = datPickupDate.IntValue

            '<tag> Date </tag>
            objRow("DropoffDateTimeInt") = datDropoffDate.IntValue

            '<tag> Varchar </tag>
            objRow("TruckNumber") = txtTruckNumber.Text

            '<tag> Varchar </tag>
            objRow("TrailerNumber") = txtTrailerNumber.Text

            '<tag> Bit </tag>
            objRow("CarrierInspectionReportSubmitted") = chkCarrierInspectionReport.Checked

            '<tag> Bit </tag>
            objRow("ConsigneeDamageFormSubmitted") = chkConsigneeConcealedLoss.Checked

            '<tag> Bit </tag>
            objRow("BillOfLadingSubmitted") = chkOriginalBOL.Checked

            '<tag> Bit </tag>
            objRow("InvoiceSubmitted") = chkOriginalInvoice.Checked

            '<tag> Bit </tag>
            objRow("PaidFreightBillSubmitted") = chkOriginalPaidFreightBill.Checked

            '<tag> Bit </tag>
            objRow("OtherParticularsSubmitted") = chkOther.Checked

            '<tag> Bit </tag>
            objRow("ShipperDamageFormSubmitted") = chkShipperConcealedLoss.Checked

            '<tag> Varchar </tag>
            objRow("AgentContactFormatted") = txtAssignedCarrierContactName.Text

            '<tag> Varchar </tag>
            objRow("AgentContactPersonName") = txtAssignedCarrierContactPersonName.Text

            '<tag> Varchar </tag>
            objRow("AgentContactPersonPhone") = tfphoAssignedCarrierPhone.Text

            '<tag> Varchar </tag>
            objRow("AgentContactPersonFax") = tfphoAssignedCarrierFax.Text

            '<tag> Varchar </tag>
            objRow("AgentPRONumber") = txtAssignedCarrierPRONumber.Text

            '<tag> Date </tag>
            objRow("AgentPRODateInt") = datAssignedCarrierPRODate.IntValue

            '<tag> Varchar </tag>
            objRow("AgentBillOfLadingNumber") = txtAssignedCarrierBOLNumber.Text

            '<tag> Date </tag>
            objRow("AgentBillOfLadingDateInt") = datAssignedCarrierBOLDate.IntValue

            '<tag> Bit </tag>
            objRow("WasReconsigned") = optReconsignedYes.Checked

            ' Delivery agent fields and reconsignment notes are copied only when reconsigned is
            ' Yes; with No, their existing row values stay as they are rather than being cleared.
            If optReconsignedYes.Checked = True Then

                '<tag> Varchar </tag>
                objRow("DeliveryAgentContactFormatted") = txtReconCarrierContactName.Text

                '<tag> Varchar </tag>
                objRow("DeliveryAgentContactPersonName") = txtReconCarrierContactPersonName.Text

                '<tag> Varchar </tag>
                objRow("DeliveryAgentContactPersonPhone") = tfphoReconCarrierPhone.Text

                '<tag> Varchar </tag>
                objRow("DeliveryAgentContactPersonFax") = tfphoReconCarrierFax.Text

                '<tag> Varchar </tag>
                objRow("DeliveryAgentPRONumber") = txtReconCarrierPRONumber.Text

                '<tag> Date </tag>
                objRow("DeliveryAgentPRODateInt") = datReconCarrierPRODate.IntValue

                '<tag> Varchar </tag>
                objRow("DeliveryAgentBillOfLadingNumber") = txtReconCarrierBOLNumber.Text

                '<tag> Date </tag>
                objRow("DeliveryAgentBillOfLadingDateInt") = datReconCarrierBOLDate.IntValue

                '<tag> Memo </tag>
                objRow("ReconsignmentNotes") = txtReconNotes.Text
            End If

            '<tag> Memo </tag>
            objRow("SpecialInstructions") = txtSpecialInstructions.Text

            ' Get all information about records marked to be deleted.

            GetDeletedRecords()

            'Reset the data set.
            mobjDSClaim.AcceptChanges()

        Catch ex As System.Exception
            ' Errors are passed up to the caller, so SaveClaim stops and reports the failure.
            Throw
        End Try
    End Sub

#End Region

End Class
