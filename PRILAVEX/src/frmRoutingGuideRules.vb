' Edits the rules of one routing guide: a list of rules and, for the selected rule, lists of its
' filters and details, all held in one DataSet fetched from the remote IRateProfiles service.
' Setting RoutingGuideID loads the guide, fills the rules list and, through PickRule, binds
' mobjDRRule and fills the child lists from the "RulesToFilters" and "RulesToDetails" relations.
' Filters and details are edited in modal dialogs that write into rows of the shared DataSet, and
' removed children are queued by database ID in two collections. SaveRule sends the rule, then its
' children, then the queued deletes, and reloads the rule. CancelRule rolls local changes back,
' and UpdateUI sets menu functions and enabled controls from Modified and the current selection.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin

Public Class frmRoutingGuideRules
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' The rule row shown in the editor, or Nothing when no single rule is selected; PickRule and
    ''' NewRule set it. A RoutingGuideRuleID of 0 marks a rule not yet saved to the server.
    ''' </summary>
    Private mobjDRRule As DataRow
    ''' <summary>
    ''' Holds the RoutingGuideRules, RoutingGuideRuleFilters and RoutingGuideRuleDetails tables and
    ''' their relations; the RoutingGuideID setter replaces it, and every other method reads or
    ''' edits it.
    ''' </summary>
    Private mobjDSRoutingGuide As DataSet
    Private mintRoutingGuideID As Integer
    ''' <summary>
    ''' Database IDs of filters removed since the last load, save or cancel; a 0 here comes from a
    ''' filter that was never saved, and SaveRule skips it. The setter, SaveRule and CancelRule each
    ''' start a fresh collection.
    ''' </summary>
    Private mcolRuleFiltersToDelete As Collection
    ''' <summary>
    ''' Same queue as above, for rule details, with the same handling of 0.
    ''' </summary>
    Private mcolRuleDetailsToDelete As Collection

    ''' <summary>
    ''' Read only by the rules list's Delete key handler; InitializeForm sets it to True.
    ''' </summary>
    Public CanDeleteRule As Boolean

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent so the designer's controls already exist when the form is
        ' set up.
        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Routing Guides"
        End Get
    End Property

    ''' <summary>
    ''' Setting a nonzero ID loads that guide; an error reaches the caller, because the Catch below
    ''' rethrows it.
    ''' </summary>
    Public Property RoutingGuideID() As Integer
        'routingGuideID of 0 implies new guide; otherwise we are viewing/modifying an existing guide
        Get
            RoutingGuideID = mintRoutingGuideID
        End Get
        Set(ByVal intRoutingGuideID As Integer)
            'open additional routeGuide -- only proceed if not already open
            Dim strText As String
            Dim objRemObj As BridaLin.IRateProfiles
            Dim rsRateProfiles As DataTable
            Dim drRoutingGuide As DataRow
            Dim objForm As Form
            Try
                ' The duplicate check is skipped for 0 and for the ID already shown here. This
                ' form is also in Forms, but its own ID differs from the new one because of this
                ' guard, so it never matches itself; the name test is case-insensitive under
                ' Option Compare Text.
                If intRoutingGuideID <> 0 And intRoutingGuideID <> mintRoutingGuideID Then
                    For Each objForm In Forms
                        If objForm.Name = "frmRoutingGuideRules" Then
                            If CType(objForm, PRILAVEX.frmRoutingGuideRules).RoutingGuideID = intRoutingGuideID Then

                                ' When another window already shows this guide, this instance
                                ' disposes itself before throwing, so only the existing window
                                ' stays open.
                                Me.Dispose()
                                Throw New Exception("This routing guide is already open.")
                            End If
                        End If
                    Next
                End If

                Cursor.Current = Cursors.WaitCursor

                objRemObj = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
                rsRateProfiles = objRemObj.GetRoutingGuide(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intRoutingGuideID).Tables(0)
                ' An empty result throws before any field changes, so the ID, caption and DataSet
                ' stay as they were.
                If rsRateProfiles.Rows.Count = 0 Then Throw New Exception("Routing guide record not found.")

                drRoutingGuide = rsRateProfiles.Rows(0)

                ' Stored before the details request below, which reads this field.
                mintRoutingGuideID = intRoutingGuideID

                strText = ""

                ' The caption starts with a space because strText is empty here; a contact name
                ' "X" gives " Routing Rules - X".
                strText = strText & " Routing Rules - " & Nz(drRoutingGuide("ContactName"))

                Me.Text = strText


                'get the routingGuideID whose details we will be updating
                mobjDSRoutingGuide = objRemObj.GetRoutingGuideDetails(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRoutingGuideID)
                ' This makes the loaded data the baseline for the RejectChanges calls in
                ' CancelRule.
                mobjDSRoutingGuide.AcceptChanges()

                ' Fills the rules list, selects its first item and binds that rule through
                ' PickRule.
                PopulateRules()

                ' Fresh delete queues, so IDs queued while another guide was shown are never sent
                ' for this one.
                mcolRuleFiltersToDelete = Nothing
                mcolRuleFiltersToDelete = New Collection
                mcolRuleDetailsToDelete = Nothing
                mcolRuleDetailsToDelete = New Collection

                ' Cleared after the load so that the freshly loaded guide is not treated as
                ' unsaved.
                Modified = False


            Catch e As Exception
                'if an error is caught, notify the user
                Throw e
            Finally
                ' The Finally still runs when the Catch rethrows, so the cursor is reset and the
                ' menus refreshed even for a guide that failed to open.
                Cursor.Current = Cursors.Default
                drRoutingGuide = Nothing
                objForm = Nothing
                If Not rsRateProfiles Is Nothing Then rsRateProfiles.Dispose()
                objRemObj = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Adds an unsaved rule: its ID of 0 is also the key of its list item, which PickItem uses here
    ''' and which SaveRule (RemoveRow("0")) and CancelRule rely on.
    ''' </summary>
    Public Sub NewRule()
        Try
            mobjDRRule = mobjDSRoutingGuide.Tables("RoutingGuideRules").NewRow
            mobjDRRule("RoutingGuideID") = mintRoutingGuideID
            mobjDRRule("RoutingGuideRuleID") = 0
            mobjDSRoutingGuide.Tables("RoutingGuideRules").Rows.Add(mobjDRRule)

            ' The row goes into the table before the list item is picked, because PickRule finds
            ' the selected rule in the table with Rows.Find.
            tflvwRules.AddRow(mobjDRRule)
            tflvwRules.PickItem("0")
            ' If picking the item runs PickRule, that clears Modified and AddNew, so both are set
            ' after the pick.
            Modify()
            AddNew = True
            UpdateUI()

            txtRuleDescription.Focus()

        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current rule, then every filter and detail row the relations return (changed or
    ''' not), then the queued deletes, and finally reloads the rule from the server.
    ''' </summary>
    Public Sub SaveRule()
        Dim objRemObj As BridaLin.IRateProfiles
        Dim blnAdd As Boolean
        Dim lngResult As Integer
        Dim drRuleFilter As DataRow
        Dim drRuleDetail As DataRow
        Dim intiCount As Integer
        Dim dsRule As DataSet

        Try
            'check fields
            If Trim(txtRuleDescription.Text) = "" Then Throw New Exception("Please enter a description for this routing rule.")

            objRemObj = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))

            With mobjDRRule
                ' Worked out before the save overwrites the ID; it later chooses between replacing
                ' the "0" list item and refreshing the selected one.
                blnAdd = .Item("RoutingGuideRuleID") = 0
                .Item("RuleDescription") = txtRuleDescription.Text
                ' The service returns the rule's ID: an unsaved rule sent with 0 comes back with
                ' its new ID, say 57, which is written to the row and then copied into each child
                ' row below.
                lngResult = objRemObj.SaveRoutingGuideRule(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, .Item("RoutingGuideRuleID"), .Item("RoutingGuideiD"), .Item("RuleDescription"), pobjUser.UserName)
                .Item("RoutingGuideRuleID") = lngResult
                ' Makes the saved values the baseline for a later RejectChanges in CancelRule.
                .AcceptChanges()
            End With

            ' Each child takes the rule's current ID, so filters added to a new rule are saved
            ' against the ID just issued; the returned ID replaces the 0 of a new filter.
            For Each drRuleFilter In mobjDRRule.GetChildRows("RulesToFilters")
                drRuleFilter.Item("RoutingGuideRuleID") = mobjDRRule("RoutingGuideRuleID")

                lngResult = objRemObj.SaveRoutingGuideRuleFilter(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drRuleFilter.Item("RoutingGuideRuleFilterID"), drRuleFilter.Item("RoutingGuideRuleID"), drRuleFilter.Item("RoutingGuideFilterTypeID"), drRuleFilter.Item("FilterValue1"), drRuleFilter.Item("FilterValue2"), pobjUser.UserName)

                drRuleFilter.Item("RoutingGuideRuleFilterID") = lngResult
            Next
            ' Accepting changes also drops the rows marked deleted by lnkDeleteFilter_LinkClicked
            ' from the table; their server deletion is sent by the loop below.
            mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").AcceptChanges()


            'delete any outstanding filter ids that need to be deleted
            For intiCount = 1 To mcolRuleFiltersToDelete.Count
                ' Collection indexes start at 1; an entry of 0 belongs to a filter that never
                ' reached the server, so no call is made for it.
                lngResult = mcolRuleFiltersToDelete.Item(intiCount)
                If lngResult > 0 Then
                    objRemObj.DeleteRoutingGuideRuleFilter(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngResult, pobjUser.UserName)
                End If
            Next

            ' Emptied after sending, so the same IDs are not sent again on the next save.
            mcolRuleFiltersToDelete = Nothing
            mcolRuleFiltersToDelete = New Collection

            'code the rule's detail
            For Each drRuleDetail In mobjDRRule.GetChildRows("RulesToDetails")
                drRuleDetail.Item("RoutingGuideRuleID") = mobjDRRule("RoutingGuideRuleID")

                lngResult = objRemObj.SaveRoutingGuideRuleDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, drRuleDetail.Item("RoutingGuideRuleDetailID"), drRuleDetail.Item("RoutingGuideRuleID"), drRuleDetail.Item("IsExclude"), drRuleDetail.Item("AgentContactID"), drRuleDetail.Item("AgentContactServiceID"), drRuleDetail.Item("ServiceModeID"), pobjUser.UserName)

                drRuleDetail.Item("RoutingGuideRuleDetailID") = lngResult
            Next
            ' As with the filters, this also drops detail rows marked deleted from the table.
            mobjDSRoutingGuide.Tables("RoutingGuideRuleDetails").AcceptChanges()


            'delete any outstanding detail ids that need to be deleted
            For intiCount = 1 To mcolRuleDetailsToDelete.Count
                lngResult = mcolRuleDetailsToDelete.Item(intiCount)
                If lngResult > 0 Then
                    objRemObj.DeleteRoutingGuideRuleDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngResult, pobjUser.UserName)
                End If
            Next

            mcolRuleDetailsToDelete = Nothing
            mcolRuleDetailsToDelete = New Collection
            ' Re-reads the rule so values set on the server, such as CreatedUserName, reach the
            ' list.
            dsRule = objRemObj.GetRoutingGuideRule(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRRule("RoutingGuideRuleID"))

            ' Copies values into the existing row rather than replacing it, so mobjDRRule and its
            ' child relations stay valid; the returned table needs the same columns in the same
            ' order as RoutingGuideRules.
            mobjDRRule.ItemArray = dsRule.Tables("RoutingGuideRules").Rows.Item(0).ItemArray

            ' Keeps SelectedIndexChanged from running PickRule while list items are removed and
            ' added; PickRule is called once below instead.
            Populating = True
            If blnAdd Then
                ' The item keyed "0" for the unsaved rule is swapped for one built from the saved
                ' row, which is selected and scrolled into view.
                tflvwRules.RemoveRow("0")
                With tflvwRules.AddRow(mobjDRRule)
                    .Selected = True
                    .EnsureVisible()
                End With
            Else
                ' For an existing rule the selected item is refreshed in place from the row.
                tflvwRules.UpdateRow(tflvwRules.SelectedItems.Item(0).Tag, mobjDRRule)
            End If
            Populating = False

            ' Rebinds the rule, refills the child lists with their saved IDs and clears Modified
            ' and AddNew.
            PickRule()
        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            objRemObj = Nothing
            If Not dsRule Is Nothing Then dsRule.Dispose()
            drRuleFilter = Nothing
            drRuleDetail = Nothing
            UpdateUI()
        End Try
    End Sub

    Public Sub DeleteRule()
        Dim objRemObj As BridaLin.IRateProfiles
        Dim intIndex As Integer

        Try
            ' UpdateUI enables File.Delete only when one saved rule is selected and the form is
            ' not read-only, so unsaved rules never reach the server call.
            If Not pfrmMDIMain.IsApplicationFunctionEnabled("File.Delete") Then Exit Sub
            ' The dialog defaults to No, so pressing Enter keeps the rule.
            If MsgBox("Are you sure you want to delete this rule?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            objRemObj = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))

            ' The server delete comes first; if it throws, the row and list item stay as they
            ' were.
            objRemObj.DeleteRoutingGuideRule(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRRule("RoutingGuideRuleID"), pobjUser.UserName)

            mobjDSRoutingGuide.Tables("RoutingGuideRules").Rows.Remove(mobjDRRule)
            ' The position is taken before removal so a neighbour can be selected. With 5 items,
            ' deleting index 4 leaves 4 items and selects index 3; deleting index 2 selects the
            ' item that moved into index 2.
            intIndex = tflvwRules.SelectedItems(0).Index
            tflvwRules.RemoveRow(tflvwRules.SelectedItems.Item(0).Tag)

            If tflvwRules.Items.Count > 0 Then
                If intIndex > tflvwRules.Items.Count - 1 Then
                    tflvwRules.Items(tflvwRules.Items.Count - 1).Selected = True
                Else
                    tflvwRules.Items(intIndex).Selected = True
                End If
                tflvwRules.SelectedItems(0).EnsureVisible()
            End If

            ' Binds the newly selected rule, or clears the editor when the list is now empty.
            PickRule()
        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub CancelRule()
        'undo any changes made by the user
        Try
            ' Every queued delete is dropped, since the removals it records are being undone.
            mcolRuleFiltersToDelete = Nothing
            mcolRuleFiltersToDelete = New Collection
            mcolRuleDetailsToDelete = Nothing
            mcolRuleDetailsToDelete = New Collection

            ' An ID of 0 means the rule came from NewRule and exists only locally, so it is
            ' removed from both the table and the list, and the last remaining item is selected.
            If mobjDRRule("RoutingGuideRuleID") = 0 Then
                'row is being added; remove it from the underlying table
                mobjDSRoutingGuide.Tables("RoutingGuideRules").Rows.Remove(mobjDRRule)
                tflvwRules.RemoveRow(tflvwRules.SelectedItems.Item(0).Tag)

                If tflvwRules.Items.Count > 0 Then
                    tflvwRules.Items(tflvwRules.Items.Count - 1).Selected = True
                    tflvwRules.SelectedItems(0).EnsureVisible()
                End If
            Else
                'row is being edited; reject the changes
                mobjDRRule.RejectChanges()
                mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").RejectChanges()
                mobjDSRoutingGuide.Tables("RoutingGuideRuleDetails").RejectChanges()
                ' Refreshes the selected list item from the restored row.
                tflvwRules.UpdateRow(tflvwRules.SelectedItems.Item(0).Tag)
            End If

            ' Reloads the editor from the restored data and clears Modified, which re-enables the
            ' rules list.
            PickRule()

        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilding the columns clears the list; the rules are then bound keyed by RoutingGuideRuleID
    ''' and the first one is selected. PickRule runs in the Finally, so the editor matches the list
    ''' even after an error.
    ''' </summary>
    Private Sub PopulateRules()
        Try
            With tflvwRules
                SetupColumnHeaders("tflvwRules")
                .SetDataTable(mobjDSRoutingGuide.Tables("RoutingGuideRules"), "RoutingGuideRuleID")

                If tflvwRules.Items.Count > 0 Then
                    tflvwRules.Items.Item(0).Selected = True
                    tflvwRules.Items.Item(0).EnsureVisible()
                End If
            End With
        Catch e As Exception
            ShowErrorMsg(e, False)
        Finally
            PickRule()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the editor to the single selected rule; with none or several selected it clears the
    ''' fields and child lists and sets mobjDRRule to Nothing.
    ''' </summary>
    Private Sub PickRule()
        Dim lngRoutingGuideRuleID As Integer
        Try
            If tflvwRules.SelectedItems.Count <> 1 Then
                'no row selected , clear the fields
                ClearFields(fraRule)
                mobjDRRule = Nothing
                tflvwFilters.TFClear()
                tflvwDetails.TFClear()

                SetupColumnHeaders("tflvwFilters")
                SetupColumnHeaders("tflvwDetails")

                Exit Sub
            End If

            ' The item's Tag is the rule ID the list was keyed on; Rows.Find needs
            ' RoutingGuideRuleID as the primary key of the rules table.
            lngRoutingGuideRuleID = tflvwRules.SelectedItems(0).Tag

            mobjDRRule = mobjDSRoutingGuide.Tables("RoutingGuideRules").Rows.Find(lngRoutingGuideRuleID)

            If mobjDRRule Is Nothing Then Throw New Exception("Routing rule not found in underlying table.")

            Populating = True 'must do before setting any text/checkbox fields
            txtRuleDescription.Text = Nz(mobjDRRule("RuleDescription"))
            PopulateFilters()
            PopulateDetails()

        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            ' Reset even after an error, so a rule that failed to load is not shown as modified.
            Populating = False 'must do after setting any fields
            Modified = False
            AddNew = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the current rule's filters keyed by their screen ID. The edit handler passes this tag
    ''' to Rows.Find, so the filters table's primary key must be that screen ID column.
    ''' </summary>
    Private Sub PopulateFilters()
        Dim drChildren() As DataRow
        Try
            With tflvwFilters
                SetupColumnHeaders("tflvwFilters")

                If Not mobjDRRule Is Nothing Then
                    drChildren = mobjDRRule.GetChildRows("RulesToFilters")
                    .SetDataTable(drChildren, "RoutingGuideRuleFilterScreenID")
                End If
            End With

        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            drChildren = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lists the current rule's details keyed by their screen ID; the edit and delete handlers
    ''' match child rows on this column.
    ''' </summary>
    Private Sub PopulateDetails()
        Dim drChildren() As DataRow
        Try
            With tflvwDetails
                SetupColumnHeaders("tflvwDetails")

                If Not mobjDRRule Is Nothing Then
                    drChildren = mobjDRRule.GetChildRows("RulesToDetails")
                    .SetDataTable(drChildren, "RoutingGuideRuleDetailScreenID")
                End If
            End With

        Catch e As Exception
            'if an error is caught, notify the user
            ShowErrorMsg(e, False)
        Finally
            drChildren = Nothing
        End Try
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
        Me.CanDeleteRule = True
    End Sub

    ''' <summary>
    ''' Clears the named list and adds its columns (data field, caption, width, alignment); the name
    ''' is matched case-insensitively under Option Compare Text.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        With Me
            Select Case strListview
                Case "tflvwRules"
                    With .tflvwRules
                        .TFClear()
                        .TFAddColumn("RuleDescription", "Description", 120, HorizontalAlignment.Left, "")
                        .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Center, "")
                    End With
                Case "tflvwFilters"
                    With .tflvwFilters
                        .TFClear()
                        .TFAddColumn("FilterTypeDescription", "Filter Type", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("FilterValue1", "From Value", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("FilterValue2", "To Value", 100, HorizontalAlignment.Left, "")
                    End With
                Case "tflvwDetails"
                    With .tflvwDetails
                        .TFClear()
                        .TFAddColumn("RuleDetailType", "Type", 60, HorizontalAlignment.Center, "")
                        .TFAddColumn("AgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("AgentContactServiceDescription", "Service", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("ServiceModeDescription", "Mode", 100, HorizontalAlignment.Left, "")
                    End With
            End Select
            'handles case where form width is higher than screen resolution
            .OnResize(New System.EventArgs)
        End With
    End Sub

    ''' <summary>
    ''' Lays out the three frames: the rule, filter and detail frames fill the width to the right of
    ''' the rules frame, and the filter and detail frames share the remaining height.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            'set max/min width for the form
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraRule.Width = Me.ClientSize.Width - fraRules.Width - (fraRules.Left * 2) - 5
                fraFilters.Width = fraRule.Width
                fraDetails.Width = fraRule.Width

                txtRuleDescription.Width = fraRule.Width - (txtRuleDescription.Left * 2)

                ' The list stops 2 pixels before its side panel, which sits 2 pixels after it.
                ' With a frame width 400, panel width 80 and list Left 8, the list is 400-2-80-2-8
                ' = 308 wide and the panel Left is 8+308+2 = 318.
                tflvwFilters.Width = (fraFilters.Width - 2 - panFilters.Width - 2) - tflvwFilters.Left
                panFilters.Left = tflvwFilters.Left + tflvwFilters.Width + 2

                tflvwFilters.Width = (fraFilters.Width - 2 - panFilters.Width - 2) - tflvwFilters.Left
                panFilters.Left = tflvwFilters.Left + tflvwFilters.Width + 2

                tflvwDetails.Width = (fraDetails.Width - 2 - panDetails.Width - 2) - tflvwDetails.Left
                panDetails.Left = tflvwDetails.Left + tflvwDetails.Width + 2
            End If

            'set max/min height for the form
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraRules.Height = Me.ClientSize.Height - 5 - fraRules.Top()

                ' The two child frames split the height under fraFilters.Top with 5-pixel gaps.
                ' With client height 600 and Top 40, each is (600-10-40)/2 = 275 high and
                ' fraDetails.Top is 40+275+5 = 320; an odd total gives a Double that is rounded
                ' when stored.
                fraFilters.Height = (Me.ClientSize.Height - 5 - 5 - fraFilters.Top()) / 2
                fraDetails.Height = fraFilters.Height
                fraDetails.Top = fraFilters.Top + fraFilters.Height + 5

                tflvwRules.Height = fraRules.Height - 5 - tflvwRules.Top()
                tflvwFilters.Height = fraFilters.Height - 5 - tflvwFilters.Top()
                tflvwDetails.Height = fraDetails.Height - 5 - tflvwDetails.Top()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the main window's menu functions and this form's enabled controls from Modified,
    ''' IsReadOnly and the current selection.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Dim intRuleID As Integer
        Dim blnNewRuleSelected As Boolean
        Try
            With pfrmMDIMain
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                If mobjDRRule Is Nothing Then
                    intRuleID = 0
                Else
                    ' A rule with a null ID counts as 0, that is, as unsaved, which keeps
                    ' File.Delete off.
                    intRuleID = Nz(mobjDRRule("RoutingGuideRuleID"), 0)
                End If
                blnNewRuleSelected = intRuleID = 0
                .SetApplicationFunction("File.Delete", tflvwRules.SelectedItems.Count = 1 And Not blnNewRuleSelected And Not IsReadOnly)

                ' While an edit is pending the rules list is disabled, so the user must save or
                ' cancel before another rule can become mobjDRRule.
                tflvwRules.Enabled = Not Modified
                SetControlsEnabled(fraRule, tflvwRules.SelectedItems.Count = 1)
                SetControlsEnabled(fraFilters, tflvwRules.SelectedItems.Count = 1)
                SetControlsEnabled(fraDetails, tflvwRules.SelectedItems.Count = 1)


                ' Read after the frames' controls are enabled or disabled above, so edit and
                ' delete links work only for one selected child in an enabled list.
                lnkEditFilter.Enabled = tflvwFilters.Enabled And tflvwFilters.SelectedItems.Count = 1
                lnkDeleteFilter.Enabled = tflvwFilters.Enabled And tflvwFilters.SelectedItems.Count = 1

                lnkEditDetail.Enabled = tflvwDetails.Enabled And tflvwDetails.SelectedItems.Count = 1
                lnkDeleteDetail.Enabled = tflvwDetails.Enabled And tflvwDetails.SelectedItems.Count = 1

            End With

            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Delete on the rules list needs both CanDeleteRule and the File.Delete check inside
    ''' DeleteRule; without the first, the user gets an error message.
    ''' </summary>
    Private Sub tflvwRules_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwRules.KeyUp
        'handles the delete key
        Try
            If e.KeyCode = Keys.Delete Then
                If tflvwRules.SelectedItems.Count = 1 Then
                    If Not Me.CanDeleteRule Then
                        Throw New Exception("You do not have sufficient privileges to delete routing rules.")
                    End If
                    DeleteRule()
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while Populating, so list changes made in code do not rebind the rule halfway
    ''' through.
    ''' </summary>
    Private Sub tflvwRules_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRules.SelectedIndexChanged
        If Not Populating Then
            PickRule()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the add and edit links; the sender chooses the path, and both give the dialog a
    ''' row that already belongs to the current rule.
    ''' </summary>
    Private Sub lnkAddEditDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddDetail.LinkClicked, lnkEditDetail.LinkClicked
        Dim drDetail As DataRow
        Dim drDetailTemp As DataRow
        Dim drChildren() As DataRow
        Dim intID As Integer

        Try
            If mobjDRRule Is Nothing Then Exit Sub

            If sender Is lnkAddDetail Then
                'create a new detail row that is a child of the selected rule
                drDetail = mobjDSRoutingGuide.Tables("RoutingGuideRuleDetails").NewRow
                ' The new detail takes the rule's current ID, which is 0 for an unsaved rule;
                ' SaveRule later overwrites it with the issued ID.
                drDetail.Item("RoutingGuideRuleID") = mobjDRRule.Item("RoutingGuideRuleID")
                drDetail.Item("RoutingGuideRuleDetailID") = 0
                mobjDSRoutingGuide.Tables("RoutingGuideRuleDetails").Rows.Add(drDetail)
            Else
                If tflvwDetails.SelectedItems.Count <> 1 Then Exit Sub
                ' The Tag is the detail's screen ID, matched against the rule's child rows rather
                ' than found by key.
                intID = tflvwDetails.SelectedItems(0).Tag

                drChildren = mobjDRRule.GetChildRows("RulesToDetails")
                For Each drDetailTemp In drChildren
                    If (intID = drDetailTemp.Item("RoutingGuideRuleDetailScreenID")) Then
                        drDetail = drDetailTemp
                        Exit For
                    End If
                Next
            End If

            ' The dialog is modal, so the result checks below run only after it closes.
            With New frmRoutingGuideRuleDetail
                .ReturnForm = Me
                .SetRuleDetailDataRow(drDetail)
                .ShowDialog()

                ' This removes a row added above. The dialog writes to the row only on Ok, so an
                ' edited row needs nothing undone.
                If .DialogResult = DialogResult.Cancel Then
                    'user must have cancelled
                    If sender Is lnkAddDetail Then mobjDSRoutingGuide.Tables("RoutingGuideRuleDetails").Rows.Remove(drDetail)
                Else
                    'repopulate the dependents
                    PopulateDetails()
                    ' Marks the form modified so Save and Undo turn on and the rules list is
                    ' locked.
                    Modify()
                End If
                .Dispose()
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkDeleteDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteDetail.LinkClicked
        'mark that an deatil row has been deleted
        Dim drDetail As DataRow
        Dim drChild As DataRow
        Dim drChildren() As DataRow
        Dim intDetailID As Integer
        Try
            If tflvwDetails.SelectedItems.Count = 0 Then Exit Sub
            ' GetItem returns the row behind the selected item.
            drDetail = tflvwDetails.GetItem(tflvwDetails.SelectedItems(0).Tag)

            ' The database ID is read before Delete, while the row can still be read; it is 0 for
            ' an unsaved detail.
            intDetailID = Nz(drDetail.Item("RoutingGuideRuleDetailID"), 0)

            If mobjDRRule IsNot Nothing Then
                drChildren = mobjDRRule.GetChildRows("RulesToDetails")
                For Each drChild In drChildren
                    ' The match uses the screen ID, because every unsaved detail has ID 0. The
                    ' stored ID is queued, and SaveRule skips 0.
                    If drChild.Item("RoutingGuideRuleDetailScreenID") = drDetail.Item("RoutingGuideRuleDetailScreenID") Then
                        ' Delete removes a row that was only added and marks a saved one as
                        ' deleted, so CancelRule's RejectChanges can restore it.
                        drChild.Delete()
                        mcolRuleDetailsToDelete.Add(intDetailID)
                        Modify()
                        Exit For
                    End If
                Next

                ' Refreshes the list; the deleted row no longer appears among the rule's children.
                PopulateDetails()
            End If

            UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the add and edit links. A new filter starts with filter type 0 and ID 0 and is
    ''' added to the table before the dialog opens.
    ''' </summary>
    Private Sub lnkAddEditFilter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFilter.LinkClicked, lnkEditFilter.LinkClicked
        Dim drFilter As DataRow
        Dim drChildren() As DataRow
        Dim intID As Integer
        Dim objFrm As frmRoutingGuideRuleFilter

        Try
            If mobjDRRule Is Nothing Then Exit Sub

            If sender Is lnkAddFilter Then
                drFilter = mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").NewRow
                drFilter.Item("RoutingGuideRuleID") = mobjDRRule.Item("RoutingGuideRuleID")
                drFilter.Item("RoutingGuideFilterTypeID") = 0
                drFilter.Item("RoutingGuideRuleFilterID") = 0
                mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").Rows.Add(drFilter)
            Else
                If tflvwFilters.SelectedItems.Count <> 1 Then Exit Sub
                intID = tflvwFilters.SelectedItems(0).Tag

                ' The Tag is the filter's screen ID, looked up through the table's primary key.
                drFilter = mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").Rows.Find(intID)

                If drFilter Is Nothing Then Throw New Exception("Could not find selected filter in underlying dataset.")
            End If

            drChildren = mobjDRRule.GetChildRows("RulesToFilters")

            objFrm = New frmRoutingGuideRuleFilter
            objFrm.ReturnForm = Me

            ' The dialog gets the edited row and all of the rule's filters, which include a newly
            ' added row at this point.
            objFrm.SetFilterDataRow(drFilter, drChildren)

            With objFrm
                .ShowDialog()

                ' This removes a row added above. The dialog writes to the row only on Save, so
                ' an edited row needs nothing undone.
                If .DialogResult = DialogResult.Cancel Then
                    'user must have cancelled
                    If sender Is lnkAddFilter Then mobjDSRoutingGuide.Tables("RoutingGuideRuleFilters").Rows.Remove(drFilter)
                Else
                    'repopulate the dependents
                    PopulateFilters()
                    ' Marks the form modified so Save and Undo turn on and the rules list is
                    ' locked.
                    Modify()
                End If
            End With

        Catch e1 As Exception
            ShowErrorMsg(e1, False)
        Finally
            ' Disposed in the Finally, so the dialog is released whichever branch ran.
            If Not objFrm Is Nothing Then objFrm.Dispose()
            objFrm = Nothing
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkDeleteFilter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteFilter.LinkClicked
        'mark that an filter row has been deleted
        Dim drFilter As DataRow
        Dim drChild As DataRow
        Dim drChildren() As DataRow
        Dim intFilterID As Integer

        Try
            If tflvwFilters.SelectedItems.Count = 0 Then Exit Sub
            ' GetItem returns the row behind the selected item.
            drFilter = tflvwFilters.GetItem(tflvwFilters.SelectedItems.Item(0).Tag)

            ' The database ID is read before Delete, while the row can still be read.
            intFilterID = Nz(drFilter.Item("RoutingGuideRuleFilterID"), 0)

            If mobjDRRule IsNot Nothing Then
                drChildren = mobjDRRule.GetChildRows("RulesToFilters")
                For Each drChild In drChildren
                    ' The match uses the screen ID. An unsaved filter queues 0, which SaveRule
                    ' skips.
                    If drChild.Item("RoutingGuideRuleFilterScreenID") = drFilter.Item("RoutingGuideRuleFilterScreenID") Then
                        ' Marks a saved row as deleted, or removes one that was only added;
                        ' CancelRule can restore a saved one.
                        drChild.Delete()
                        mcolRuleFiltersToDelete.Add(intFilterID)
                        Modify()
                        Exit For
                    End If
                Next

                ' Refreshes the list; the deleted row no longer appears among the rule's children.
                PopulateFilters()
            End If

            UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate
        'mimic edit link being pressed

        If tflvwFilters.SelectedItems.Count = 1 Then
            ' Double-click or Enter on a filter acts like the edit link, but only while UpdateUI
            ' has that link enabled.
            If lnkEditFilter.Enabled Then lnkAddEditFilter_LinkClicked(lnkEditFilter, New LinkLabelLinkClickedEventArgs(lnkEditFilter.Links.Item(0)))
        End If
    End Sub
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tflvwFilters.KeyUp
        'mimic delete link being pressed

        If e.KeyCode = Keys.Delete Then
            If tflvwFilters.SelectedItems.Count = 1 Then
                ' The Delete key acts like the delete link and obeys the same enabled state.
                If lnkDeleteFilter.Enabled Then lnkDeleteFilter_LinkClicked(lnkDeleteFilter, New LinkLabelLinkClickedEventArgs(lnkDeleteFilter.Links.Item(0)))
            End If
        End If

    End Sub

    Private Sub tflvwDetails_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwDetails.ItemActivate
        'mimic edit link being pressed

        If tflvwDetails.SelectedItems.Count = 1 Then
            ' Double-click or Enter on a detail acts like the edit link, but only while UpdateUI
            ' has that link enabled.
            If lnkEditDetail.Enabled Then lnkAddEditDetail_LinkClicked(lnkEditDetail, New LinkLabelLinkClickedEventArgs(lnkEditDetail.Links.Item(0)))
        End If
    End Sub
    Private Sub tflvwDetails_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tflvwDetails.KeyUp
        'mimic delete link being pressed

        If e.KeyCode = Keys.Delete Then
            If tflvwDetails.SelectedItems.Count = 1 Then
                ' The Delete key acts like the delete link and obeys the same enabled state.
                If lnkDeleteDetail.Enabled Then lnkDeleteDetail_LinkClicked(lnkDeleteDetail, New LinkLabelLinkClickedEventArgs(lnkDeleteDetail.Links.Item(0)))
            End If
        End If

    End Sub
End Class
