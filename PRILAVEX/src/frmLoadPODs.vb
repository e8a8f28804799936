' A dialog for editing pickup times and proof-of-delivery (POD) details on the stop orders of a
' load held in a caller-supplied DataSet. SetLoadDataSet stores the dataset, and
' RefreshScreenFromDataset fills two list views: pickups straight from LoadStopOrders, and PODs
' from a copy of that table joined to LoadStops and LoadOrders. Selecting a row copies its values
' into an edit panel while Populating is set. A user edit then goes through Modify, which sets
' mbEditInProgress; that locks the list and enables Update and Cancel Update. Update writes the
' panel back to every selected LoadStopOrders row and rebuilds both lists. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text

Public Class frmLoadPODs
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Gates the OK link in UpdateUI: without it, changes can be made in the panels but the dialog
    ''' cannot be confirmed.
    ''' </summary>
    Public CanEditStop As Boolean
    ''' <summary>
    ''' Read only by InitializeForm, so its value at that moment decides whether the Create Claim
    ''' menu is built.
    ''' </summary>
    Public CanCreateClaim As Boolean

    ' Stores the dataset
    Private mobjDSLoad As DataSet
    ''' <summary>
    ''' True from the first user edit in a panel until Update or Cancel Update. While set, the list
    ''' views are disabled, OK and Cancel are off, and tab validation is cancelled.
    ''' </summary>
    Private mbEditInProgress As Boolean

    ' Pickup/Dropoff Orders
    Private mobjDRPickupOrders() As DataRow
    ''' <summary>
    ''' Rows from the POD display copy, not from the dataset's own LoadStopOrders table; they also
    ''' carry the joined stop and order columns.
    ''' </summary>
    Private mobjDRDropoffOrders() As DataRow

    ' Claim
    Private mmnuCreateClaim As MenuItem

    ' Tabs
    Private Const TAB_PICKUPS As Integer = 0
    ''' <summary>
    ''' Tab indexes must match the page order in tabMain; UpdateUI, OnResize and the update handlers
    ''' branch on them.
    ''' </summary>
    Private Const TAB_PODS As Integer = 1



    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub


    ''' <summary>
    ''' Accepts "Pickups" or "PODs" in any case; any other text changes nothing. With
    ''' bSelectFirstMissingInfo on the PODs tab, it selects the first delivery row whose POD date is
    ''' null, or the first row if none is missing.
    ''' </summary>
    Public Sub SetActiveTab(ByVal strTab As String, _
            Optional ByVal bSelectFirstMissingInfo As Boolean = False)

        Dim strToCheck As String
        Dim bFoundOne As Boolean
        Dim objDR As DataRow

        Try

            strToCheck = strTab.ToUpper

            If strToCheck = "PICKUPS" Then
                tabMain.SelectedIndex = TAB_PICKUPS

            ElseIf strToCheck = "PODS" Then
                tabMain.SelectedIndex = TAB_PODS

                ' Highlight the first missing POD, if user has indicated
                If bSelectFirstMissingInfo Then

                    bFoundOne = False
                    ' Scans the rows in the order Select returned them, so the match is the first
                    ' missing one in that order, not necessarily the lowest stop number.
                    For Each objDR In mobjDRDropoffOrders

                        ' Look for null times
                        If Nz(objDR("PODDateTimeInt"), Nothing) = Nothing Then
                            bFoundOne = True

                            ' Highlight this one
                            tflvwPODs.PickItem(CStr(objDR("LoadStopOrderScreenID")))

                            Exit For

                        End If

                    Next

                    ' If no empties, hightlight first row
                    If Not bFoundOne Then
                        If tflvwPODs.Items.Count > 0 Then
                            tflvwPODs.PickItem(0)
                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            objDR = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' The dataset is a reference, so edits made through this form land directly in the caller's
    ''' tables. Any pending panel edit is dropped, and UpdateUI runs in Finally so the links match
    ''' the new state even if the refresh fails.
    ''' </summary>
    Public Sub SetLoadDataSet(ByRef objDS As DataSet)

        Try

            ' Reset edit
            mbEditInProgress = False

            ' Store the dataset
            mobjDSLoad = objDS

            ' Refresh screen
            RefreshScreenFromDataset()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Populating stays on across the clears and list loads so the change events they raise are not
    ''' taken as user edits by Modify. Each PickItem(0) inside the display methods fires a selection
    ''' handler, which fills the panel from the first row.
    ''' </summary>
    Private Sub RefreshScreenFromDataset()

        Populating = True

        ClearFields(panPickupTimes)
        ClearFields(panPODs)

        ' Refresh Pickups
        DisplayPickupTimes()

        ' Refresh PODs
        DisplayPODs()

        Populating = False

    End Sub


    ''' <summary>
    ''' Runs from the constructor before any caller can set the public fields; CanEditStop is forced
    ''' False here.
    ''' </summary>
    Private Sub InitializeForm()

        CanEditStop = False

        TFInitializeForm()

        ' Pickups ListView
        SetupColumnHeaders("Pickups")

        ' PODs ListView
        SetupColumnHeaders("PODs")

        ' Multiselect
        tflvwPickups.MultiSelect = True
        tflvwPODs.MultiSelect = True

        ' No decimals on pallets and pieces since it's basically silly
        tfdecPODPallets.NumberOfDecimals = 0
        tfdecPODPalletsSTC.NumberOfDecimals = 0
        tfdecPODPieces.NumberOfDecimals = 0

        ' Height
        tfdecPODPallets.Height = 19
        tfdecPODPalletsSTC.Height = 19
        tfdecPODPieces.Height = 19
        txtPODName.Height = 19

        ' Context menu
        If CanCreateClaim Then
            ' The menu item reference is kept so UpdateUI can show it only when exactly one POD is
            ' selected. It stays Nothing when no menu is built, which is why UpdateUI tests it
            ' first.
            tflvwPODs.ContextMenu = New ContextMenu
            mmnuCreateClaim = tflvwPODs.ContextMenu.MenuItems.Add("Create Claim", New EventHandler(AddressOf CreateClaimFromPOD))
        End If

    End Sub


    ''' <summary>
    ''' Runs from the POD list's context menu. A thrown message aborts before any claim form is
    ''' created.
    ''' </summary>
    Private Sub CreateClaimFromPOD(ByVal sender As Object, ByVal e As EventArgs)

        ' Reads the selected item's Tag as the LoadStopOrders key and takes that order's stop. It refuses with a message when the
        ' form has unsaved changes or the stop's LoadStopID is 0. On success it opens the claim
        ' form under the main MDI window with the same dataset and closes this dialog.
        Dim lngLoadStopScreenID As Integer
        Dim lngLoadStopID As Integer
        Dim objDR As DataRow
        Dim frmClaim As PRILAVEX.frmClaim

        Try

            ' One stop only...
            If tflvwPODs.SelectedItems.Count <> 1 Then Return

            ' Get the stop screen ID
            lngLoadStopScreenID = CType(mobjDSLoad.Tables("LoadStopOrders").Rows.Find( _
                tflvwPODs.SelectedItems(0).Tag)("LoadStopScreenID"), Integer)

            ' Must not be modified
            If Modified Then Throw New Exception(
                    "Please save the record before attempting to create a new claim.")

            ' Find the order in the underlying data table
            objDR = mobjDSLoad.Tables("LoadStops").Rows.Find(lngLoadStopScreenID)
            If objDR Is Nothing Then Throw New Exception(
                    "Unable to find load stop in underlying data table.")

            ' Get the load stop ID
            lngLoadStopID = Nz(objDR("LoadStopID"), 0)
            If lngLoadStopID = 0 Then Throw New Exception(
                    "You cannot create a claim for an unsaved stop.")

            ' Create the claim form
            frmClaim = New frmClaim
            frmClaim.MdiParent = basMain.pfrmMDIMain
            ' Passes this form's dataset through, so the claim form works against the same
            ' in-memory load.
            frmClaim.NewClaim(objDR("LoadID"), lngLoadStopID, mobjDSLoad)
            frmClaim.Show()
            frmClaim.Focus()

            Me.Close()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' TFClear removes existing columns first, so this can be called on every refresh without
    ''' duplicating headers.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strView As String)

        If strView = "Pickups" Then

            With tflvwPickups

                .TFClear()
                ' The first argument names the source column in the rows handed to SetDataTable;
                ' the last optional argument is a format name such as "Integer", "TFDateInt" or
                ' "Y/N".
                .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                .TFAddColumn("StopName", "Shipper", 100)
                .TFAddColumn("StopCity", "City", 100)
                .TFAddColumn("OrderNumber", "Order #", 80)
                .TFAddColumn("PODDateTimeInt", "Date", 90, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("PODDateTimeTime", "Time", 90, HorizontalAlignment.Center)
                .TFAddColumn("PODName", "Name", 120)
                .TFAddColumn("PODNotes", "Notes", 120)

            End With


        ElseIf strView = "PODs" Then

            With tflvwPODs

                .TFClear()
                .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                .TFAddColumn("StopName", "Consignee", 100)
                .TFAddColumn("StopCity", "City", 100)
                .TFAddColumn("OrderNumber", "Order #", 80)
                .TFAddColumn("PODDateTimeInt", "Date", 90, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("PODDateTimeTime", "Time", 90, HorizontalAlignment.Center)
                .TFAddColumn("DeliveredOnTime", "On Time?", 60, HorizontalAlignment.Center, "Y/N")
                ' Contains exists only in the display copy built by DisplayPODs, so this list
                ' cannot be bound to the raw LoadStopOrders rows.
                .TFAddColumn("Contains", "Contains", 120)
                .TFAddColumn("PODName", "Name", 120)
                .TFAddColumn("PODNotes", "Notes", 120)
                ' Width 0 keeps type and quantity columns out of sight while they still travel
                ' with the list rows.
                .TFAddColumn("PODType", "POD Type", 0)
                .TFAddColumn("PODPallets", "Pallets", 0, , "Decimal(2)")
                .TFAddColumn("PODPalletsSTC", "Pallets STC", 0, , "Decimal(2)")
                .TFAddColumn("PODPieces", "Pieces", 0, , "Decimal(2)")

            End With

        End If

    End Sub


    ''' <summary>
    ''' Filters LoadStopOrders on PickupOrDropoff 'P' and binds the resulting rows directly, with
    ''' LoadStopOrderScreenID as the item key. Errors are shown and leave the list partly loaded.
    ''' </summary>
    Private Sub DisplayPickupTimes()

        Dim lvw As ctlTFListview

        Try

            lvw = tflvwPickups

            ' Column Headers
            SetupColumnHeaders("Pickups")

            ' Get list of orders that route under this one
            mobjDRPickupOrders = mobjDSLoad.Tables("LoadStopOrders").Select(
                "PickupOrDropoff = 'P'", "")

            ' Load the list view
            lvw.SetDataTable(mobjDRPickupOrders, "LoadStopOrderScreenID")

            ' Pick the first one
            If lvw.Items.Count > 0 Then
                lvw.PickItem(0)

            End If

            lvw = Nothing

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Builds a display-only copy of LoadStopOrders so the extra Contains column and the copied
    ''' stop and order fields never touch the caller's dataset. It then keeps only the rows whose
    ''' stop is a dropoff.
    ''' </summary>
    Private Sub DisplayPODs()

        Dim lvw As ctlTFListview
        Dim objDTPODs As DataTable
        Dim objDRLoadStop As DataRow
        Dim objDRLoadOrder As DataRow
        Dim strType As String
        Dim objDR As DataRow

        Try

            lvw = tflvwPODs

            ' Column Headers
            SetupColumnHeaders("PODs")

            ' Get POD information
            objDTPODs = mobjDSLoad.Tables("LoadStopOrders").Copy
            ' Type.GetType with a full name returns the String type; the column is filled per row
            ' below.
            objDTPODs.Columns.Add(New DataColumn("Contains", Type.GetType("System.String")))

            ' Add "Contains" string
            For Each objDR In objDTPODs.Rows
                With objDR

                    strType = ""

                    ' Pallets?
                    If Nz(.Item("PODType")) = "Pallets" Then

                        If Nz(.Item("PODPallets")) <> "" Then
                            ' A count equal to 1 takes " Pallet" and any other count " Pallets".
                            ' An STC value is appended after a space as "STC " plus its value, so
                            ' pallets plus STC read as count, "Pallets", "STC", STC count.
                            strType &= Nz(.Item("PODPallets")) & " Pallet" & IIf(.Item("PODPallets") = 1, "", "s")
                        End If

                        If Nz(.Item("PODPalletsSTC")) <> "" Then
                            strType = IIf(strType = "", strType, strType & " ")
                            strType &= "STC " & Nz(.Item("PODPalletsSTC"))
                        End If

                    ElseIf Nz(.Item("PODType")) = "Pieces" Then

                        If Nz(.Item("PODPieces")) <> "" Then
                            strType &= Nz(.Item("PODPieces")) & " Piece" & IIf(.Item("PODPieces") = 1, "", "s")
                        End If

                    End If

                    .Item("Contains") = strType

                    ' Find the stop & order
                    objDRLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objDR("LoadStopScreenID"))
                    If objDRLoadStop Is Nothing Then
                        Throw New Exception("Stop could not be found in underlying data table.")
                    End If
                    objDRLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(objDR("LoadOrderScreenID"))
                    If objDRLoadOrder Is Nothing Then
                        Throw New Exception("Order could not be found in underlying data table.")
                    End If

                    ' Stop information
                    .Item("StopSequence") = objDRLoadStop.Item("StopSequence")
                    ' PickupOrDropoff is taken from the stop, so the 'D' filter below follows the
                    ' stop's type rather than the order row's own value.
                    .Item("PickupOrDropoff") = objDRLoadStop.Item("PickupOrDropoff")
                    .Item("StopName") = objDRLoadStop.Item("StopName")
                    .Item("StopCity") = objDRLoadStop.Item("StopCity")

                    ' Order information
                    .Item("OrderNumber") = objDRLoadOrder.Item("OrderNumber")

                End With
            Next

            ' Load the list view
            mobjDRDropoffOrders = objDTPODs.Select("PickupOrDropoff = 'D'", "")
            lvw.SetDataTable(mobjDRDropoffOrders, "LoadStopOrderScreenID")


            ' Pick the first one
            If lvw.Items.Count > 0 Then
                lvw.PickItem(0)

            End If

            lvw = Nothing

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            If Not objDTPODs Is Nothing Then
                objDTPODs.Dispose()
            End If
            objDTPODs = Nothing
            objDRLoadStop = Nothing
            objDRLoadOrder = Nothing
            objDR = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Enables links and panels from the edit state. Only the controls on the selected tab are
    ''' touched, so a tab change must be followed by another UpdateUI to refresh the other page.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim bOldPopulating As Boolean

        Try

            ' Set population to prevent recursion
            bOldPopulating = Populating

            MyBase.UpdateUI()

            ' Ok
            lnkOk.Enabled = ((Modified And (Not mbEditInProgress)) _
                And (Not IsReadOnly) And CanEditStop)

            ' Cancel
            lnkCancel.Enabled = (Not mbEditInProgress)

            ' Update, Cancel Update
            lnkUpdate.Enabled = mbEditInProgress
            lnkCancelUpdate.Enabled = mbEditInProgress

            ' Pickup info
            If tabMain.SelectedIndex = TAB_PICKUPS Then

                ' Panel
                panPickupTimes.Enabled = ((tflvwPickups.SelectedItems.Count > 0) _
                    And (Not IsReadOnly))

                ' Listview
                tflvwPickups.Enabled = (Not mbEditInProgress)

            ElseIf tabMain.SelectedIndex = TAB_PODS Then

                ' Panel
                panPODs.Enabled = ((tflvwPODs.SelectedItems.Count > 0) _
                    And (Not IsReadOnly))

                ' Listview
                tflvwPODs.Enabled = (Not mbEditInProgress)

                ' Pallets vs. Pieces
                optPallets.Enabled = panPODs.Enabled
                optPieces.Enabled = panPODs.Enabled

                ' Pallets/Pieces
                tfdecPODPallets.Enabled = (optPallets.Checked And panPODs.Enabled)
                tfdecPODPalletsSTC.Enabled = (optPallets.Checked And panPODs.Enabled)
                tfdecPODPieces.Enabled = (optPieces.Checked And panPODs.Enabled)

                ' Create Claim (only for one stop)
                If mmnuCreateClaim IsNot Nothing Then
                    mmnuCreateClaim.Visible = ((tflvwPODs.SelectedItems.Count = 1) _
                        And (Not IsReadOnly))
                End If

            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            Populating = bOldPopulating
        End Try

    End Sub


    ''' <summary>
    ''' Clears Modified before closing so the base form does not treat the dialog as having unsaved
    ''' changes; the edits are already in the caller's dataset.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, _
                 ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                 Handles lnkOk.LinkClicked

        Modified = False
        Me.DialogResult = DialogResult.OK

    End Sub


    ''' <summary>
    ''' Lays out only the controls of the selected tab page, which is why tab changes call this
    ''' again. Example for height: client height 400, lnkOk height 20, tabMain top 10 gives a tab
    ''' height of 400-4-20-4-10 = 362, and the links go at 10+362+4 = 376.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Controls across width
                tabMain.Width = Me.ClientRectangle.Width - (tabMain.Left * 2)


                ' OK, Cancel buttons
                lnkCancel.Left = (tabMain.Left + tabMain.Width) - lnkCancel.Width
                ' Cancel is right-aligned to the tab's right edge, and OK sits 8 pixels to its
                ' left.
                lnkOk.Left = lnkCancel.Left - 8 - lnkOk.Width

                ' Update, Cancel button
                lnkCancelUpdate.Left = lnkUpdate.Left + lnkUpdate.Width + 8

                ' List view widths
                ' Pickups
                If tabMain.SelectedIndex = TAB_PICKUPS Then

                    tflvwPickups.Width = pagPickupTimes.Width - (tflvwPickups.Left * 2)
                    panPickupTimes.Width = tflvwPickups.Width

                    ' PODs
                ElseIf tabMain.SelectedIndex = TAB_PODS Then

                    tflvwPODs.Width = pagPODs.Width - (tflvwPODs.Left * 2)
                    panPODs.Width = tflvwPODs.Width

                End If

            End If

            ' Height
            If ResizeFormHeight >= Me.MinimumSize.Height Then

                ' Tab Control
                tabMain.Height = (Me.ClientRectangle.Height - 4 - lnkOk.Height - 4) - tabMain.Top

                ' Controls
                If tabMain.SelectedIndex = TAB_PICKUPS Then

                    ' Panel
                    panPickupTimes.Top = pagPickupTimes.Height - panPickupTimes.Height - 8

                    ' List view
                    tflvwPickups.Height = panPickupTimes.Top - tflvwPickups.Top - 8

                ElseIf tabMain.SelectedIndex = TAB_PODS Then

                    ' Panel
                    panPODs.Top = pagPODs.Height - panPODs.Height - 8

                    ' List view
                    tflvwPODs.Height = panPODs.Top - tflvwPODs.Top - 8

                End If

                ' OK, Cancel, Update Buttons
                lnkOk.Top = tabMain.Top + tabMain.Height + 4
                lnkCancel.Top = lnkOk.Top
                lnkUpdate.Top = lnkOk.Top
                lnkCancelUpdate.Top = lnkOk.Top

            End If

        Catch ex As Exception
            ' Do nothing
        End Try

    End Sub


    ''' <summary>
    ''' Skipped while Populating so programmatic fills are not counted as edits; otherwise it enters
    ''' edit mode and refreshes the controls.
    ''' </summary>
    Public Overrides Sub Modify()

        Try

            If Populating Then Return

            MyBase.Modify()

            mbEditInProgress = True
            UpdateUI()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Switching type clears the other kind's quantities, so Update never stores pallets and pieces
    ''' together. It is skipped while Populating, so loading a row does not wipe the values it just
    ''' set.
    ''' </summary>
    Private Sub optPODType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles optPieces.CheckedChanged, optPallets.CheckedChanged

        If Populating Then Return

        If optPallets.Checked Then
            tfdecPODPallets.Focus()
            tfdecPODPieces.Text = ""
        Else
            tfdecPODPieces.Focus()
            tfdecPODPallets.Text = ""
            tfdecPODPalletsSTC.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' Does not undo changes already written to the caller's dataset by Update; it only closes with
    ''' Cancel.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Modified = False
        Me.DialogResult = DialogResult.Cancel

    End Sub


    ''' <summary>
    ''' Cancelling Validating keeps focus inside the page or panel, so the user cannot move off it
    ''' mid-edit.
    ''' </summary>
    Private Sub TabPage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles pagPickupTimes.Validating, panPODs.Validating

        If mbEditInProgress Then
            e.Cancel = True

        End If

    End Sub


    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged

        ' Resize to show the correct controls on this panel.
        OnResize(e)

    End Sub


    ''' <summary>
    ''' The panel is filled only for a single selection. With several rows selected it keeps the
    ''' last values shown, and Update then applies those to all of them.
    ''' </summary>
    Private Sub tflvwPickups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPickups.SelectedIndexChanged

        Dim objDR As DataRow

        Try

            Populating = True

            ' Pickup times
            If tflvwPickups.SelectedItems.Count = 1 Then
                objDR = tflvwPickups.GetItem(tflvwPickups.SelectedItems(0).Tag)
                tfdatPickupDate.IntValue = Nz(objDR("PODDateTimeInt"), Nothing)
                tftimPickupTime.Value = Nz(objDR("PODDateTimeTime"))
                txtPickupTimeName.Text = Nz(objDR("PODName"))
                txtPickupTimeNotes.Text = Nz(objDR("PODNotes"))
                objDR = Nothing
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)

        Finally
            Populating = False
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Writes panel values into the dataset rows found by each selected item's Tag, so the Tag must
    ''' hold the LoadStopOrders primary key. It rebuilds the lists afterward so the POD copy's
    ''' derived columns are recomputed.
    ''' </summary>
    Private Sub lnkUpdate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked

        Dim lngIndex As Integer
        Dim lvwItem As ListViewItem
        Dim objDR As DataRow

        Try

            ' Pickup Info
            If tabMain.SelectedIndex = TAB_PICKUPS Then

                ' Get an index for the first selected item for picking back afterward

                lngIndex = tflvwPickups.SelectedItems(0).Index
                ' Update each of the selected items in the dataset
                For Each lvwItem In tflvwPickups.SelectedItems
                    objDR = mobjDSLoad.Tables("LoadStopOrders").Rows.Find( _
                        lvwItem.Tag)
                    objDR("PODDateTimeInt") = tfdatPickupDate.IntValue
                    objDR("PODDateTimeTime") = tftimPickupTime.Value
                    objDR("PODName") = txtPickupTimeName.Text
                    objDR("PODNotes") = txtPickupTimeNotes.Text
                Next

                ' Refresh the screen from the dataset
                RefreshScreenFromDataset()

                ' Pick the first selected item
                tflvwPickups.PickItem(lngIndex)

                ' POD Info
            Else

                ' Get an index for the first selected item for picking back afterward
                lngIndex = tflvwPODs.SelectedItems(0).Index

                ' Update each of the selected items in the dataset
                For Each lvwItem In tflvwPODs.SelectedItems
                    objDR = mobjDSLoad.Tables("LoadStopOrders").Rows.Find( _
                        lvwItem.Tag)
                    objDR("PODDateTimeInt") = tfdatPODDate.IntValue
                    objDR("PODDateTimeTime") = tftimPODTime.Value
                    objDR("PODName") = txtPODName.Text
                    objDR("PODNotes") = txtPODNotes.Text
                    ' PODType is left as it was if neither option is checked.
                    If optPieces.Checked Then
                        objDR("PODType") = "Pieces"
                    ElseIf optPallets.Checked Then
                        objDR("PODType") = "Pallets"
                    End If
                    ' All three quantities are written; the unused ones were emptied when the type
                    ' option was switched.
                    objDR("PODPallets") = tfdecPODPallets.Value
                    objDR("PODPalletsSTC") = tfdecPODPalletsSTC.Value
                    objDR("PODPieces") = tfdecPODPieces.Value

                    objDR("DeliveredOnTime") = chkDeliveredOnTime.Checked

                    objDR = Nothing
                Next

                ' Refresh the screen from the dataset
                RefreshScreenFromDataset()

                ' Pick the first selected item
                tflvwPODs.PickItem(lngIndex)

            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            lvwItem = Nothing
            ' In Finally so a failed write still ends edit mode and re-enables the lists.
            mbEditInProgress = False
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' No dataset row changed during the edit, so rebuilding from the dataset discards the panel
    ''' values. The selection is then restored by position.
    ''' </summary>
    Private Sub lnkCancelUpdate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelUpdate.LinkClicked

        Dim lngIndex As Integer

        Try

            ' Pickup info
            If tabMain.SelectedIndex = TAB_PICKUPS Then

                ' Save index for re-pick
                lngIndex = tflvwPickups.SelectedItems(0).Index

                ' Refresh screen from dataset
                RefreshScreenFromDataset()

                ' Pick record back
                tflvwPickups.PickItem(lngIndex)

                ' POD info
            Else

                ' Save index for re-pick
                lngIndex = tflvwPODs.SelectedItems(0).Index

                ' Refresh screen from dataset
                RefreshScreenFromDataset()

                ' Pick record back
                tflvwPODs.PickItem(lngIndex)

            End If

            ' No longer editing
            mbEditInProgress = False
            UpdateUI()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Same pattern as the pickup handler. A null PODType loads as Pallets, and null quantities or
    ''' a null on-time flag load as 0 or False.
    ''' </summary>
    Private Sub tflvwPODs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPODs.SelectedIndexChanged

        Dim objDR As DataRow

        Try

            Populating = True

            ' POD times
            If tflvwPODs.SelectedItems.Count = 1 Then
                objDR = tflvwPODs.GetItem(tflvwPODs.SelectedItems(0).Tag)
                tfdatPODDate.IntValue = Nz(objDR("PODDateTimeInt"), Nothing)
                tftimPODTime.Value = Nz(objDR("PODDateTimeTime"))
                txtPODName.Text = Nz(objDR("PODName"))
                txtPODNotes.Text = Nz(objDR("PODNotes"))
                If Nz(objDR("PODType")) = "Pieces" Then
                    optPieces.Checked = True
                Else
                    optPallets.Checked = True
                End If
                tfdecPODPallets.Value = Nz(objDR("PODPallets"), 0)
                tfdecPODPalletsSTC.Value = Nz(objDR("PODPalletsSTC"), 0)
                tfdecPODPieces.Value = Nz(objDR("PODPieces"), 0)

                chkDeliveredOnTime.Checked = Nz(objDR("DeliveredOnTime"), False)
                objDR = Nothing
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)

        Finally
            Populating = False
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Fills the date through ConvertDateToInteger and the time from the current date-time string;
    ''' it does not call Modify itself.
    ''' </summary>
    Private Sub NowLinks_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPODNow.LinkClicked, lnkPickupNow.LinkClicked

        If sender Is lnkPODNow Then
            tfdatPODDate.IntValue = ConvertDateToInteger(Date.Now())
            tftimPODTime.Value = Date.Now.ToString()
        ElseIf sender Is lnkPickupNow Then
            tfdatPickupDate.IntValue = ConvertDateToInteger(Date.Now())
            tftimPickupTime.Value = Date.Now.ToString()
        End If

    End Sub

End Class
