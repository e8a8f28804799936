' Lists the line items of one claim and edits the Damaged, Short and Overage detail values of
' whichever line item is selected. SetDataReferences receives the claim DataSet and claim row,
' fills the list view from the ClaimLineItems table and selects the first item. Each selection
' change calls PickClaimLineItem, which first writes the screen fields back to the previously
' shown line item through AcceptDetailScreenValues, then clears the fields and loads the new
' item's detail rows. Add, Edit and Delete change the ClaimLineItems table in place and rebuild
' the list. Close makes one last save and returns OK only if the base Modified flag was set.
' Option Compare Text makes the category string matches below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class frmClaimLineItems
    Inherits PRILAVEX.frmTFBase
    '****************************************************************************
    ' frmClaimLineItems
    ' Created: 1/13/05
    ' The frmClaimLineItems screen is a smaller window contained within the
    ' claims wizard.  It contains a list view display of claim line items
    ' along with three claim amounts details
    '****************************************************************************


    Dim mobjDSClaim As DataSet
    ''' <summary>
    ''' mobjDSClaim and this claim row belong to the caller and are edited in place; new line items
    ''' and detail rows copy CompanyID, SubscriberID and ClaimID from this row.
    ''' </summary>
    Dim mobjDRClaim As DataRow

    ''' <summary>
    ''' Zero means no line item is loaded into the detail fields, so AcceptDetailScreenValues has
    ''' nothing to save; any other value is the Rows.Find key of the item whose values the fields
    ''' currently hold.
    ''' </summary>
    Private mintClaimLineItemDetailScreenID As Integer 'stores the ClaimLineItemScreenID of
    'the ClaimLineItem whose details are currently displayed

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Runs after InitializeComponent because SetupColumnHeaders needs the list view control to
        ' exist already.
        InitializeForm()

    End Sub

    '****************************************************************************
    'Returns policy name - " Claim"
    '****************************************************************************
    Public ReadOnly Property PolicyName() As String
        Get
            PolicyName = "Claim"
        End Get
    End Property

    '****************************************************************************
    'Overrides form base class.  Updates the details frame caption and enables
    'it only when a line item is selected
    '****************************************************************************
    Public Overrides Sub UpdateUI()

        Try

            ' While Populating is True the whole refresh is skipped, including the base class
            ' UpdateUI, so loading and clearing fields does not cause repeated refreshes.
            If Populating Then Exit Sub

            If tflvwClaimLineItems.SelectedItems.Count = 0 Then
                fraDetails.Text = "No line item selected."
                fraDetails.Enabled = False
            Else
                fraDetails.Text = "Order " & tflvwClaimLineItems.SelectedItems(0).Text
                fraDetails.Enabled = True
            End If

            MyBase.UpdateUI()

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try
    End Sub


    '****************************************************************************
    'SetDataReferences - called when form is loaded.  Sets up dataset with passed data
    '****************************************************************************
    Public Sub SetDataReferences(ByRef objDSClaim As DataSet, ByRef objDRClaim As DataRow)

        Dim Failed As Boolean

        Try

            Failed = False
            ' Populating stays True while the list is filled and the first item is selected, so
            ' the UpdateUI calls made along the way return at once.
            Populating = True

            mobjDSClaim = objDSClaim
            mobjDRClaim = objDRClaim

            Call DisplayClaimLineItems()

            If tflvwClaimLineItems.Items.Count > 0 Then
                ' Selecting the first item raises SelectedIndexChanged, and through it
                ' PickClaimLineItem loads that item's details; with an empty table nothing is
                ' selected and the details frame stays disabled.
                tflvwClaimLineItems.Items(0).Selected = True
            End If

        Catch excp As Exception

            Failed = True
            Throw excp

        Finally

            ' Modified is reset only on success, so loading the data does not itself count as a
            ' change. On failure the exception goes back to the caller with Populating still True.
            If Not Failed Then
                Modified = False
                Populating = False
                UpdateUI()
            End If

        End Try
    End Sub

    '****************************************************************************
    'Overides default initialize and includes initializing form column settings
    '****************************************************************************
    Private Sub InitializeForm()

        ' The columns are defined before the base initialization runs; DisplayClaimLineItems
        ' defines them again each time it rebuilds the list, and TFClear keeps that from adding
        ' duplicates.
        Call SetupColumnHeaders()
        MyBase.TFInitializeForm()

    End Sub

    '****************************************************************************
    'SetupColumnHeaders - defines the column names for the
    'claim line items list view
    '****************************************************************************
    Private Sub SetupColumnHeaders()

        With tflvwClaimLineItems
            'Clear any old columns
            .TFClear()

            'Add claim line item columns
            .TFAddColumn("OrderNumber", "Order #", 60, HorizontalAlignment.Left, "")
            .TFAddColumn("ItemDescription", "Description", 110, HorizontalAlignment.Left, "")
            .TFAddColumn("FreightClass", "Class", 50, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("FAK", "FAK", 50, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("ClaimOrderedPieces", "Pieces", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("ClaimOrderedPallets", "Pallets", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("ClaimOrderedActualWeight", "Actual Wt.", 80, HorizontalAlignment.Center, "Decimal(2)")

        End With
    End Sub

    '****************************************************************************
    'DisplayClaimLineItems - sets the claim display columns and displays line items
    '****************************************************************************
    Private Sub DisplayClaimLineItems()

        With tflvwClaimLineItems

            'Setup listview columns
            Call SetupColumnHeaders()
            ' The whole ClaimLineItems table is handed to the list view with ClaimLineItemScreenID
            ' as the key column; the handlers below read that key back from each item's Tag.
            .SetDataTable(mobjDSClaim.Tables("ClaimLineItems"), New String() {"ClaimLineItemScreenID"})

        End With
    End Sub

    '****************************************************************************
    'lnkAdd_LinkClicked - allows adding a new claim line item.
    '****************************************************************************
    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim objDRClaimLineItem As DataRow
        Dim objFrm As frmClaimLineItem = Nothing

        Try

            'Make a new Claim Line Item record
            objDRClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").NewRow

            'Initialize columns in the new record
            objDRClaimLineItem.Item("CompanyID") = mobjDRClaim.Item("CompanyID")
            ' The new row is not yet in the table; it is added only if the dialog returns OK, so
            ' cancelling leaves the dataset unchanged.
            objDRClaimLineItem.Item("SubscriberID") = mobjDRClaim.Item("SubscriberID")
            objDRClaimLineItem.Item("ClaimID") = mobjDRClaim.Item("ClaimID")

            'Launch the Claim Line Item modal edit dialog
            objFrm = New frmClaimLineItem()
            objFrm.ReturnForm = Me
            objFrm.IsReadOnly = IsReadOnly
            ' The dialog gets the whole dataset, the claim row and the detached new row, and fills
            ' the new row in place.
            Call objFrm.SetDataReferences(mobjDSClaim, mobjDRClaim, objDRClaimLineItem)
            objFrm.Text = "Add Line Item"
            objFrm.ShowDialog(pfrmMDIMain)

            If objFrm.DialogResult = DialogResult.OK Then

                'Add a new record to the Claim dataset and selected it
                mobjDSClaim.Tables("ClaimLineItems").Rows.Add(objDRClaimLineItem)
                ' The key is read only after the row joins the table and is then used to reselect
                ' the row in the rebuilt list.
                Dim id As Integer = objDRClaimLineItem.Item("ClaimLineItemScreenID")
                Call DisplayClaimLineItems()
                tflvwClaimLineItems.PickItem(
                    CStr(id)
                )
            End If

        Catch exc As Exception

            ShowErrorMsg(exc, False)

        Finally

            UpdateUI()

            ' The dialog is disposed here in every case. Edit does not dispose its dialog.
            If objFrm IsNot Nothing Then objFrm.Dispose()
            objFrm = Nothing
            objDRClaimLineItem = Nothing

        End Try
    End Sub

    '****************************************************************************
    'lnkEdit_LinkClicked - edits an existing claim line item in a modal dialog
    '****************************************************************************
    Private Sub lnkEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked
        Dim objFrm As frmClaimLineItem
        Dim objDRClaimLineItem As DataRow
        Dim intClaimLineItemScreenID As Integer

        Try

            If tflvwClaimLineItems.SelectedItems.Count = 0 Then Exit Sub

            'Get a reference to the selected record in the underlying dataset
            intClaimLineItemScreenID = tflvwClaimLineItems.SelectedItems(0).Tag()
            ' Rows.Find searches on the table's primary key, so the Tag value must be the
            ' ClaimLineItemScreenID key; a missing row is raised as an error and shown by the
            ' Catch.
            objDRClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").Rows.Find(intClaimLineItemScreenID)
            If objDRClaimLineItem Is Nothing Then Throw New Exception("Claim line item could not be found in underlying table.")

            'Launch the Claim Line Item modal edit dialog
            objFrm = New frmClaimLineItem()
            objFrm.ReturnForm = Me
            objFrm.IsReadOnly = IsReadOnly
            Call objFrm.SetDataReferences(mobjDSClaim, mobjDRClaim, objDRClaimLineItem)
            objFrm.Text = "Edit Line Item"

            objFrm.ShowDialog(pfrmMDIMain)

            ' Only an OK result rebuilds the list, and the same key reselects the edited row; the
            ' dialog has already changed the row in place.
            If objFrm.DialogResult = DialogResult.OK Then

                'Update the listview record
                Call DisplayClaimLineItems()
                tflvwClaimLineItems.PickItem(CStr(intClaimLineItemScreenID))
            End If

        Catch exc As Exception

            ShowErrorMsg(exc, False)

        Finally

            UpdateUI()
            objDRClaimLineItem = Nothing

        End Try
    End Sub

    '****************************************************************************
    'lnkDelete_LinkClicked - deletes the selected claim line item
    '****************************************************************************
    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim intClaimLineItemScreenID As Integer
        Dim intIndex As Integer 'save the current index in order to select the next one....
        Dim objDRClaimLineItem As DataRow

        Try

            ' With nothing selected, Exit Sub inside the Try still runs the Finally, so UpdateUI
            ' is still called.
            If tflvwClaimLineItems.SelectedItems.Count = 0 Then Exit Sub

            'Get a reference to the selected record in the underlying dataset
            intClaimLineItemScreenID = tflvwClaimLineItems.SelectedItems(0).Tag
            objDRClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").Rows.Find(intClaimLineItemScreenID)
            If objDRClaimLineItem Is Nothing Then Throw New Exception("Claim line item could not be found in underlying table.")

            'Confirm record delete
            If MsgBox("Are you sure you want to delete this line item?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' The position is saved before the row is deleted so a neighbour can be selected
            ' afterwards.
            intIndex = tflvwClaimLineItems.SelectedItems(0).Index 'the index in the lv of the current item
            ' Clearing the loaded ID first means the selection events raised by the removal and
            ' the rebuild do not save screen values into the row being deleted.
            mintClaimLineItemDetailScreenID = 0
            objDRClaimLineItem.Delete()
            ' Delete only marks the row as deleted in the DataSet; the list view entry is removed
            ' separately by its key.
            tflvwClaimLineItems.RemoveRow(tflvwClaimLineItems.SelectedItems(0).Tag)

            'Redisplay the line items and select the row at the deleted row's position,
            'or the last row if the deleted row was the last one
            Call DisplayClaimLineItems()
            If tflvwClaimLineItems.Items.Count > 0 Then
                ' Worked example: with three items and index 2 deleted, two remain, 2 > 1, so the
                ' last item (index 1) is selected; deleting index 0 of three selects index 0,
                ' which is the item that was second.
                If intIndex > tflvwClaimLineItems.Items.Count - 1 Then
                    tflvwClaimLineItems.Items(tflvwClaimLineItems.Items.Count - 1).Selected = True
                Else
                    tflvwClaimLineItems.Items(intIndex).Selected = True
                End If
            End If

        Catch exc As Exception

            ShowErrorMsg(exc, False)

        Finally

            UpdateUI()
            objDRClaimLineItem = Nothing

        End Try
    End Sub

    '****************************************************************************
    'lnkClose_LinkClicked - saves the detail values and closes the dialog
    '****************************************************************************
    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        ' The values for the item on screen reach the dataset before the Modified check, so edits
        ' made only in the detail fields are counted.
        Call AcceptDetailScreenValues()

        ' When the form is shown as a modal dialog, setting DialogResult closes it; OK tells the
        ' caller that something changed, and Cancel tells it that nothing did.
        If Modified Then
            Modified = False
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If

    End Sub

    '****************************************************************************
    'tflvwClaimLineItems_ItemActivate - when the user dbl-clicks the lv (indicating
    'they wish to edit the item), this simulates clicking the 'lnkEdit' linklabel
    '****************************************************************************
    Private Sub tflvwClaimLineItems_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwClaimLineItems.ItemActivate
        ' Double-clicking an item uses the Edit handler; passing Nothing for the event args works
        ' because that handler never reads them.
        Call lnkEdit_LinkClicked(sender, Nothing)
    End Sub

    '****************************************************************************
    'tflvwClaimLineItems_SelectedIndexChanged - when selected claim item changes,
    'displays the details of the newly selected line item
    '****************************************************************************
    Private Sub tflvwClaimLineItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwClaimLineItems.SelectedIndexChanged
        ' Each selection change goes through PickClaimLineItem, so the outgoing item is saved
        ' before the next one is shown.
        Call PickClaimLineItem()
    End Sub

    '****************************************************************************
    'Saves the current details, then populates the details of the selected
    'listview element
    '****************************************************************************
    Private Sub PickClaimLineItem()
        Dim objDRClaimLineItem As DataRow
        Dim objDRClaimLineItemDetail As DataRow
        Dim blnPopulatingSave As Boolean

        Try

            blnPopulatingSave = Populating
            ' The caller's Populating value is restored in the Finally, so this works both during
            ' SetDataReferences (already True) and during normal user clicks.
            Populating = True 'Prevent updateUI to be called as fields are cleared and populated below

            'save info to the existing line item detail record before loading another
            '(assume that the screen values are good since claim totals were checked earlier)
            Call AcceptDetailScreenValues()
            ' The order matters: mintClaimLineItemDetailScreenID still holds the old item at this
            ' point, so the save goes to the old row before the fields are cleared and the ID
            ' changes.
            Call ClearDetailFields()

            ' When the selection is empty, the fields stay cleared and the ID is set to zero; the
            ' Finally still restores Populating.
            If tflvwClaimLineItems.SelectedItems.Count = 0 Then
                mintClaimLineItemDetailScreenID = 0
                Exit Sub
            Else
                ' The Tag is converted to Integer implicitly under Option Strict Off.
                mintClaimLineItemDetailScreenID = tflvwClaimLineItems.SelectedItems(0).Tag
            End If

            objDRClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").Rows.Find(mintClaimLineItemDetailScreenID)
            If objDRClaimLineItem Is Nothing Then Throw New Exception("Claim line item could not be found in underlying table.")

            ' Every child row found through the ClaimLineItemToDetails relation is matched on its
            ' category text. A category other than the three handled here is ignored, and a
            ' missing category leaves its cleared fields at 0 or blank.
            For Each objDRClaimLineItemDetail In objDRClaimLineItem.GetChildRows("ClaimLineItemToDetails")
                Select Case Nz(objDRClaimLineItemDetail.Item("ClaimCategoryDescription"))
                    Case "Damaged"
                        txtDamagedDescription.Text = Nz(objDRClaimLineItemDetail.Item("ClaimDescription"))
                        tfdecDamagedPieces.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPieces"))
                        tfdecDamagedPallets.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPallets"))
                        tfdecDamagedWeight.Value = Nz(objDRClaimLineItemDetail.Item("ClaimActualWeight"))
                        tfdecDamagedUnitAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimUnitAmount"))
                        tfdecDamagedAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimAmount"))
                    Case "Short"
                        txtShortDescription.Text = Nz(objDRClaimLineItemDetail.Item("ClaimDescription"))
                        tfdecShortPieces.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPieces"))
                        tfdecShortPallets.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPallets"))
                        tfdecShortWeight.Value = Nz(objDRClaimLineItemDetail.Item("ClaimActualWeight"))
                        tfdecShortUnitAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimUnitAmount"))
                        tfdecShortAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimAmount"))
                    Case "Overage"
                        txtOverageDescription.Text = Nz(objDRClaimLineItemDetail.Item("ClaimDescription"))
                        tfdecOveragePieces.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPieces"))
                        tfdecOveragePallets.Value = Nz(objDRClaimLineItemDetail.Item("ClaimPallets"))
                        tfdecOverageWeight.Value = Nz(objDRClaimLineItemDetail.Item("ClaimActualWeight"))
                        tfdecOverageUnitAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimUnitAmount"))
                        tfdecOverageAmount.Value = Nz(objDRClaimLineItemDetail.Item("ClaimAmount"))
                End Select
            Next objDRClaimLineItemDetail

        Catch excp As Exception

            ShowErrorMsg(excp, False)

        Finally

            objDRClaimLineItemDetail = Nothing
            UpdateUI()
            ' UpdateUI runs while Populating is still True, so it returns at once; the frame
            ' caption is refreshed by the caller's later UpdateUI once Populating is False.
            Populating = blnPopulatingSave

        End Try
    End Sub

    '****************************************************************************
    'Save the current screen values in a Claim Line Item detail record
    '****************************************************************************
    Private Sub AcceptDetailScreenValues()
        Dim objDRClaimLineItem As DataRow
        Dim objDRClaimLineItemDetail As DataRow
        Dim blnFound As Boolean
        Dim strScreenCategoryDescriptor As String
        Dim intScreenCategoryID As Integer
        Dim objClaims As BridaLin.IClaims

        Try

            ' Zero means no item is loaded, for example before the first selection or after a
            ' delete, so nothing is written.
            If mintClaimLineItemDetailScreenID = 0 Then Exit Sub

            objDRClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").Rows.Find(mintClaimLineItemDetailScreenID)
            If objDRClaimLineItem Is Nothing Then Throw New Exception("Claim line item could not be found in underlying table.")

            ' The wait cursor covers the remote category lookup and is reset in the Finally.
            Cursor.Current = Cursors.WaitCursor

            objClaims = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IClaims,BridaLin"))

            ' The category list is fetched again on every save for the current user's company and
            ' subscriber, and each category is matched to at most one detail row of this line
            ' item.
            For Each objDRWalker As DataRow In objClaims.GetClaimCategories(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID).Tables(0).Rows

                strScreenCategoryDescriptor = objDRWalker.Item("ClaimCategoryDescription")
                intScreenCategoryID = objDRWalker.Item("ClaimCategoryID")

                'Determine if a detail record with this category has already been saved
                'Get all detail lines to check for a claim category match.
                blnFound = False
                For Each objDRClaimLineItemDetail In objDRClaimLineItem.GetChildRows("ClaimLineItemToDetails")
                    If Nz(objDRClaimLineItemDetail.Item("ClaimCategoryDescription")) = strScreenCategoryDescriptor Then
                        blnFound = True
                        ' After Exit For the loop variable still refers to the matching row, and
                        ' the Select Case below writes into that existing row.
                        Exit For
                    End If
                Next objDRClaimLineItemDetail

                'Create a new detail, if necessary
                If Not blnFound Then

                    ' The new detail row is detached until the check below decides whether to add
                    ' it.
                    objDRClaimLineItemDetail = mobjDSClaim.Tables("ClaimLineItemDetails").NewRow

                    objDRClaimLineItemDetail.Item("ClaimLineItemDetailID") = 0
                    objDRClaimLineItemDetail.Item("CompanyID") = mobjDRClaim.Item("CompanyID")
                    objDRClaimLineItemDetail.Item("SubscriberID") = mobjDRClaim.Item("SubscriberID")
                    objDRClaimLineItemDetail.Item("ClaimLineItemID") = objDRClaimLineItem.Item("ClaimLineItemID")
                    objDRClaimLineItemDetail.Item("ClaimLineItemScreenID") = objDRClaimLineItem.Item("ClaimLineItemScreenID")
                    objDRClaimLineItemDetail.Item("ClaimID") = mobjDRClaim.Item("ClaimID")
                    ' Matching rows on ClaimCategoryDescription relies on these descriptions being
                    ' the same strings that PickClaimLineItem and the Select Case test for.
                    objDRClaimLineItemDetail.Item("ClaimCategoryDescription") = strScreenCategoryDescriptor
                    objDRClaimLineItemDetail.Item("ClaimCategoryID") = intScreenCategoryID

                End If

                'Populate the detail record
                Select Case strScreenCategoryDescriptor
                    ' Only these three categories map to screen fields; a new row for any other
                    ' category stays empty and is therefore never added.
                    Case "Damaged"
                        objDRClaimLineItemDetail.Item("ClaimDescription") = txtDamagedDescription.Text
                        objDRClaimLineItemDetail.Item("ClaimPieces") = tfdecDamagedPieces.Value
                        objDRClaimLineItemDetail.Item("ClaimPallets") = tfdecDamagedPallets.Value
                        objDRClaimLineItemDetail.Item("ClaimActualWeight") = tfdecDamagedWeight.Value
                        objDRClaimLineItemDetail.Item("ClaimUnitAmount") = tfdecDamagedUnitAmount.Value
                        objDRClaimLineItemDetail.Item("ClaimAmount") = tfdecDamagedAmount.Value
                    Case "Short"
                        objDRClaimLineItemDetail.Item("ClaimDescription") = txtShortDescription.Text
                        objDRClaimLineItemDetail.Item("ClaimPieces") = tfdecShortPieces.Value
                        objDRClaimLineItemDetail.Item("ClaimPallets") = tfdecShortPallets.Value
                        objDRClaimLineItemDetail.Item("ClaimActualWeight") = tfdecShortWeight.Value
                        objDRClaimLineItemDetail.Item("ClaimUnitAmount") = tfdecShortUnitAmount.Value
                        objDRClaimLineItemDetail.Item("ClaimAmount") = tfdecShortAmount.Value
                    Case "Overage"
                        objDRClaimLineItemDetail.Item("ClaimDescription") = txtOverageDescription.Text
                        objDRClaimLineItemDetail.Item("ClaimPieces") = tfdecOveragePieces.Value
                        objDRClaimLineItemDetail.Item("ClaimPallets") = tfdecOveragePallets.Value
                        objDRClaimLineItemDetail.Item("ClaimActualWeight") = tfdecOverageWeight.Value
                        objDRClaimLineItemDetail.Item("ClaimUnitAmount") = tfdecOverageUnitAmount.Value
                        objDRClaimLineItemDetail.Item("ClaimAmount") = tfdecOverageAmount.Value
                End Select

                'Save the detail record in the dataset, if this is a new row
                If Not blnFound AndAlso (Nz(objDRClaimLineItemDetail.Item("ClaimDescription")) <> "" _
                        Or Nz(objDRClaimLineItemDetail.Item("ClaimPieces"), 0) <> 0 _
                        Or Nz(objDRClaimLineItemDetail.Item("ClaimPallets"), 0) <> 0 _
                        Or Nz(objDRClaimLineItemDetail.Item("ClaimActualWeight"), 0) <> 0 _
                        Or Nz(objDRClaimLineItemDetail.Item("ClaimUnitAmount"), 0) <> 0 _
                        Or Nz(objDRClaimLineItemDetail.Item("ClaimAmount"), 0) <> 0) Then
                    ' A new row is kept only if a field is non-blank or non-zero, while existing
                    ' rows are updated even when cleared. Worked example: an item with only a
                    ' Damaged row, where the user enters 5 Short pieces: Damaged is updated, Short
                    ' gets a new row that is added because 5 is not 0, and the empty new Overage
                    ' row is discarded.
                    mobjDSClaim.Tables("ClaimLineItemDetails").Rows.Add(objDRClaimLineItemDetail)
                End If

            Next objDRWalker

        Catch ex As Exception

            ' Errors are shown but not rethrown, so PickClaimLineItem and Close continue after a
            ' failed save.
            ShowErrorMsg(ex, False)

        Finally

            ' When called from PickClaimLineItem this returns early because Populating is True;
            ' from Close it refreshes the UI normally.
            UpdateUI()
            objDRClaimLineItem = Nothing
            objDRClaimLineItemDetail = Nothing
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    '****************************************************************************
    'Clear all screen fields
    '****************************************************************************
    Private Sub ClearDetailFields()
        Dim objControl As Control

        Try

            ' Only the frame's direct child controls are visited; Controls does not include
            ' controls nested inside other containers within the frame.
            For Each objControl In fraDetails.Controls()

                ' Decimal controls are set to 0 and text boxes to blank, the same values that
                ' AcceptDetailScreenValues treats as empty when deciding whether to add a new
                ' detail row.
                If TypeOf objControl Is ctlTFDecimal Then
                    CType(objControl, ctlTFDecimal).Value = 0
                ElseIf TypeOf objControl Is ctlTFTextBox Then
                    CType(objControl, ctlTFTextBox).Text = ""
                End If

            Next

        Catch excp As Exception

            ShowErrorMsg(excp, False)

        Finally

            objControl = Nothing

        End Try
    End Sub

End Class
