' Drives a report launcher window: picking a category fills the report list, and picking a report
' loads its parameters, grouping levels and filter groups from the reports object. The user edits
' parameters and adds extra query filters in a list view, then prints, saves or e-mails the
' report. Report parameters and user-added filters live in two 1-based collections, and every list
' view row carries its collection index in Tag, with the row text "Parameter" or "Filter" saying
' which collection it points into. Running a report checks required values, stores the extra
' filters as a filter session for each filter context, and hands a flat parameter collection to
' pfrmMDIMain.PrintReport. The order ReportID, then CategoryDescription, then the report combo's
' selection, together with the Populating flag, decides when the selection handlers reload data,
' and Option Compare Text makes every string = in the file case-insensitive.
Option Compare Text
Option Explicit On

Public Class frmRptBase

#Region "Member Variables"

    ''' <summary>
    ''' Currently selected report; 0 means no report is selected, and in that case the
    ''' CategoryDescription setter selects the first report in the list.
    ''' </summary>
    Private mintReportID As Integer
    ''' <summary>
    ''' One query filter per parameter of the selected report, rebuilt on every report selection;
    ''' list view rows of type "Parameter" hold their 1-based index into this collection.
    ''' </summary>
    Private mcolReportParameters As New Collection
    ''' <summary>
    ''' Filters the user added on top of the report parameters; they survive reselecting the same
    ''' report but are emptied when a different report is chosen, and "Filter" rows hold their
    ''' 1-based index here.
    ''' </summary>
    Private mcolMoreFilters As New Collection
    ''' <summary>
    ''' Filter context of each filter group, stored at the same position as that group's item in
    ''' cboFilters so the combo's SelectedIndex can look it up.
    ''' </summary>
    Private mstrQueryFilterContexts As String()
    Private mstrCategoryDescription As String
    ''' <summary>
    ''' Name/value pairs set by the caller through Parameters; a report parameter whose name matches
    ''' one of them takes its value from here instead of its stored default.
    ''' </summary>
    Private mcolPassedParameters As New Collection
    ''' <summary>
    ''' Report row from GetReport; its ReportObjectID, key, title, type, file name and path are used
    ''' when the report has no grouping levels.
    ''' </summary>
    Private mobjDRReport As DataRow
    ''' <summary>
    ''' Grouping level rows of the selected report, kept so the grouping combo's ID can be matched
    ''' back to its row for the report type and file details.
    ''' </summary>
    Private mobjDTGroupingLevels As DataTable
    ''' <summary>
    ''' Drives UpdateUI: "ActiveReport" shows the preview box and a Print link, while any other
    ''' value hides preview and shows Save and Email.
    ''' </summary>
    Private mstrReportType As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run first because InitializeForm sets up columns on tflvwFilters,
    ''' which the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        InitializeForm()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Only stored here; the values are read when a report gets selected, so they must be set
    ''' before ReportID or CategoryDescription for the parameters to pick them up.
    ''' </summary>
    Public WriteOnly Property Parameters() As Collection
        Set(ByVal Value As Collection)
            mcolPassedParameters = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the category of the last loaded report list. The setter fills cboReport
    ''' with the category's reports and selects mintReportID if it is in the list, else the first
    ''' report, which starts cboReport_SelectedIndexChanged; errors are shown rather than thrown.
    ''' </summary>
    Public Property CategoryDescription() As String
        Get
            ' Returns selected report category
            Return mstrCategoryDescription
        End Get
        Set(ByVal Value As String)
            ' Populates the report list for a specific report type, and fires off populates filters and clears filter list
            Dim ods As DataSet
            Dim intSubscriberID As Integer
            Dim blnSelected As Boolean
            Dim odr As DataRow
            Dim intCount As Integer
            Dim ocbx As System.Windows.Forms.ComboBox

            Try
                ' Searching within the subscriber passes the user's subscriber ID, otherwise 0;
                ' RunReportLink sends @SearchContextSubscriberID by the same rule.
                intSubscriberID = CInt(IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0))
                ods = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReports(pRequestSettings, pobjUser.CompanyID, intSubscriberID, Value, False, pobjUser.UserName)
                ' An empty result is raised as an error so ShowErrorMsg reports it; the Finally
                ' block still runs UpdateUI.
                If ods.Tables("Reports").Rows.Count = 0 Then
                    Throw New Exception("No reports found in specified category.")
                End If
                ' The category text comes from the first returned row, not from the value passed
                ' in.
                mstrCategoryDescription = Nz(ods.Tables("Reports").Rows(0).Item("CategoryDescription"))
                txtCategoryDescription.Text = mstrCategoryDescription
                ' Populating stops cboReport_SelectedIndexChanged from loading a report for every
                ' added item; it is cleared before SelectedIndex is set below so that the single
                ' selection does trigger the load.
                Populating = True

                ocbx = cboReport
                ocbx.Items.Clear()
                For Each odr In ods.Tables("Reports").Rows
                    ocbx.Items.Add(New basStringUtils.ComboItem(CStr(odr.Item("ReportDescription")), CInt(odr.Item("ReportID"))))
                Next odr
                Populating = False

                If ocbx.Items.Count > 0 Then
                    ' See if we have to select a specific report
                    If mintReportID = 0 Then
                        ' Not specified (show first one by default)
                        ocbx.SelectedIndex = 0
                    Else
                        ' Find and select report
                        For intCount = 0 To ocbx.Items.Count - 1
                            ' Matches on the report ID carried in each ComboItem; for example,
                            ' with items for reports 12, 15 and 20 and mintReportID 15, index 1 is
                            ' selected. An ID not in the list falls back to the first report.
                            If CType(ocbx.Items(intCount), basStringUtils.ComboItem).ID = mintReportID Then
                                ocbx.SelectedIndex = intCount
                                blnSelected = True
                                Exit For
                            End If
                        Next intCount

                        If blnSelected = False Then
                            ocbx.SelectedIndex = 0
                        End If
                    End If
                End If
                ocbx = Nothing

            Catch objException As Exception
                ShowErrorMsg(objException, False)
            Finally
                If ods IsNot Nothing Then ods.Dispose()
                ' Reset again in case an exception left it set, so later selections are not
                ' ignored.
                Populating = False
                UpdateUI()
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Setting an ID checks that it exists, then loads its category through CategoryDescription,
    ''' whose report list selection fires cboReport_SelectedIndexChanged with this ID already
    ''' stored.
    ''' </summary>
    Public Property ReportID() As Integer
        Get
            Return mintReportID
        End Get
        Set(ByVal Value As Integer)
            Dim objDT As DataTable

            Try
                ' Make sure report ID exists
                objDT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, pobjUser.UserName).Tables(0)
                ' Unlike the category setter, failures here are rethrown to the caller rather than
                ' shown.
                If objDT.Rows.Count = 0 Then
                    Throw New Exception("Could not find retrieve information for selected report from database.")
                End If

                ' Set reportID internally
                If Value <> mintReportID Then mcolMoreFilters.Clear()
                ' Extra filters are dropped only when the ID changes, and the ID is stored before
                ' the category is set, so the selection handler sees no change and keeps the
                ' filters.
                mintReportID = Value

                ' Set descriptions and report
                CategoryDescription = Nz(objDT.Rows(0).Item("CategoryDescription"))

            Catch objException As Exception
                Throw objException
            Finally
                If objDT IsNot Nothing Then objDT.Dispose()
            End Try
        End Set
    End Property

#End Region

#Region "Form"

    ''' <summary>
    ''' Loads everything for the chosen report in this order: report row, parameters with passed or
    ''' default values, report type, grouping levels, filter groups, then the filter list. Any
    ''' failure is shown and UpdateUI still runs, leaving the combos filled only as far as loading
    ''' got.
    ''' </summary>
    Private Sub cboReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReport.SelectedIndexChanged
        ' Populates the report description information (filter box and grouping levels combo) and refreshes the filter list
        Dim objReports As BridaLin.IReports
        Dim objDT As DataTable
        Dim objDR As DataRow
        Dim objQueryFilter As BridaLin.clsQueryFilter
        Dim varValue() As Object
        Dim intCount, intNewReportID As Integer
        Dim blnFound, blnUseGroupingLevels As Boolean

        Try
            ' Skipped while the category setter is filling the report list.
            If Populating = True Then Exit Sub

            intNewReportID = CType(cboReport.SelectedItem, basStringUtils.ComboItem).ID
            ' Extra filters belong to one report, so they are discarded only when a different
            ' report is chosen. Parameters are reloaded below every time.
            If intNewReportID <> mintReportID Then
                Do While mcolMoreFilters.Count <> 0
                    mcolMoreFilters.Remove(1)
                Loop
            End If
            ' Parameters are always rebuilt from the database, so edited parameter values are lost
            ' on any reselection, even of the same report.
            Do While mcolReportParameters.Count <> 0
                mcolReportParameters.Remove(1)
            Loop
            mintReportID = intNewReportID

            ' Get report information
            objReports = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports)
            objDT = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintReportID, pobjUser.UserName).Tables(0)
            If objDT.Rows.Count = 0 Then
                Throw New Exception("An error occurred retrieving report record.")
            End If
            mobjDRReport = objDT.Rows(0)

            ' Get report parameters
            objDT = objReports.GetReportParameters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintReportID).Tables(0)
            For Each objDR In objDT.Rows
                ' Get parameter information
                objQueryFilter = New BridaLin.clsQueryFilter
                ' Each parameter becomes a query filter with the fixed operator "=" so it can
                ' share the list view, the edit dialog and the display code with the user's
                ' filters.
                With objQueryFilter
                    .QueryFilterGroupName = ""
                    .QueryFilterContext = ""
                    .QueryFilterCategory = "Report Parameter"
                    .QueryFilterDescription = "Parameter"
                    .ColumnDataType = CType(Nz(objDR.Item("ParameterDataType"), 0), BridaLin.clsQueryFilter.FilterDataType)
                    .ColumnName = Nz(objDR.Item("ParameterName"))
                    .ColumnDescription = Nz(objDR.Item("ParameterDescription"))
                    .ColumnLookupQuery = Nz(objDR.Item("ParameterLookupQuery"))
                    .IsVisible = CType(Nz(objDR.Item("IsVisible"), False), Boolean)
                    .IsRequired = CType(Nz(objDR.Item("IsRequired"), False), Boolean)
                    .ToolTip = Nz(objDR.Item("ParameterToolTip"))
                    .OperatorDescription = "Equals"
                    .Operator = "="

                    ' Set value for parameter from "passed param" collection
                    ReDim varValue(0)
                    ' Value is always an Object array, and parameters start with exactly one
                    ' element.
                    varValue(0) = New Object
                    blnFound = False
                    ' The loop does not stop at a match, so if a name appears twice among the
                    ' passed parameters, the last one wins.
                    For intCount = 1 To mcolPassedParameters.Count
                        If CType(mcolPassedParameters(intCount), BridaLin.clsReportParameter).ParameterName = .ColumnName Then
                            blnFound = True
                            varValue(0) = CType(mcolPassedParameters(intCount), BridaLin.clsReportParameter).ParameterValue
                        End If
                    Next intCount

                    ' Default or defined value
                    If Not blnFound Then
                        ' A date parameter whose stored default is null or blank becomes the
                        ' integer 0, so the later integer-to-date conversions always get a number;
                        ' other types keep the stored default as text, and a null default gives an
                        ' empty string.
                        If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                            If IsDBNull(objDR.Item("ParameterValue")) Then
                                varValue(0) = 0
                            ElseIf objDR.Item("ParameterValue").ToString.Trim = "" Then
                                varValue(0) = 0
                            Else
                                varValue(0) = objDR.Item("ParameterValue").ToString
                            End If
                        Else
                            varValue(0) = objDR.Item("ParameterValue").ToString
                        End If
                    End If
                    .Value = varValue
                End With

                ' Add to parameter collection
                mcolReportParameters.Add(objQueryFilter)
            Next objDR

            blnUseGroupingLevels = False

            ' Set from the report row before the grouping combo is filled, because selecting the
            ' first grouping level below replaces it with that level's own report type.
            mstrReportType = Nz(mobjDRReport("ReportType"))

            ' Get report grouping levels
            mobjDTGroupingLevels = objReports.GetReportGroupingLevels(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintReportID).Tables(0)
            With cboReportGroupingLevels
                .Items.Clear()
                If mobjDTGroupingLevels.Rows.Count > 0 Then
                    blnUseGroupingLevels = True
                    For Each objDR In mobjDTGroupingLevels.Rows
                        .Items.Add(New basStringUtils.ComboItem(Nz(objDR.Item("GroupingLevel")), Nz(objDR.Item("ReportGroupingLevelID"), 0)))
                    Next objDR
                End If
                ' Selecting index 0 fires cboReportGroupingLevels_SelectedIndexChanged, which
                ' takes the report type from the first grouping level.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

            ' If we don't have a report object AND we don't have grouping levels, then throw error
            If Not blnUseGroupingLevels Then
                ' A report needs either grouping levels or its own report object to be runnable;
                ' otherwise the error stops loading before the filter groups and the filter list
                ' are refreshed.
                If Nz(mobjDRReport("ReportObjectID"), 0) = 0 Then
                    Throw New Exception("Report has no report object or grouping levels.")
                End If
            End If

            ' Get query filter groups and load into dropdown
            objDT = objReports.GetReportQueryFilterGroups(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintReportID).Tables(0)
            With cboFilters
                .Items.Clear()
                intCount = 0
                If objDT.Rows.Count > 0 Then
                    ' The contexts array is sized to the row count and filled in the same order as
                    ' the combo items, with intCount as the shared position.
                    ReDim mstrQueryFilterContexts(objDT.Rows.Count - 1)
                    For Each objDR In objDT.Rows
                        .Items.Add(New basStringUtils.ComboItem(Nz(objDR.Item("QueryFilterGroupName")), Nz(objDR.Item("QueryFilterGroupID"), 0)))
                        mstrQueryFilterContexts(intCount) = Nz(objDR.Item("QueryFilterContext"))

                        intCount = intCount + 1
                    Next objDR
                    If .Items.Count > 0 Then .SelectedIndex = 0
                End If
            End With

            ' Refresh the filters list
            PopulateFilterList()

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            objReports = Nothing
            objDR = Nothing
            If objDT IsNot Nothing Then objDT.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Starts with no report selected and the ActiveReport output type, so UpdateUI first shows
    ''' Print and the preview box.
    ''' </summary>
    Private Sub InitializeForm()
        ' Initializes the report base form
        MyBase.TFInitializeForm()

        ' This flag means "there is no selected report"
        mintReportID = 0

        ' Output type
        mstrReportType = "ActiveReport"

        ' Set up filters list
        SetupColumnHeaders()
    End Sub
    ''' <summary>
    ''' Rebuilds the list view from scratch: visible report parameters first, then every extra
    ''' filter, with each row tagged by its 1-based collection index. The value column joins all
    ''' elements of the filter's Value array with ", ", and for dates any element whose converted
    ''' date equals Date.MinValue is left out. For example, a text value {"A","B","C"} shows as "A,
    ''' B, C".
    ''' </summary>
    Private Sub PopulateFilterList()
        ' Refreshes the filters that have been defined so far for this window
        Dim objListItem As ListViewItem
        Dim intValue, intCount As Integer
        Dim strValue As String
        Dim objQueryFilter As BridaLin.clsQueryFilter

        Try
            ' Set up column headers
            SetupColumnHeaders()

            For intValue = 1 To mcolReportParameters.Count
                objQueryFilter = CType(mcolReportParameters.Item(intValue), BridaLin.clsQueryFilter)
                ' Hidden parameters get no row, but Tag still uses the index in the full
                ' collection, so each row still points at its own collection entry.
                If objQueryFilter.IsVisible = True Then
                    ' The row text "Parameter" is what the key, activate and delete handlers test
                    ' to pick mcolReportParameters.
                    objListItem = tflvwFilters.Items.Add("Parameter")
                    ' Parameters have no filter group, so this empty cell keeps the later values
                    ' under the right columns.
                    objListItem.SubItems.Add("")
                    objListItem.Tag = intValue
                    objListItem.SubItems.Add(objQueryFilter.ColumnDescription)
                    objListItem.SubItems.Add(objQueryFilter.OperatorDescription)
                    If objQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        strValue = ""
                        If ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(0), Integer)) <> Date.MinValue Then strValue = FormatDateTime(ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(0), Integer)), DateFormat.ShortDate)
                        If CType(objQueryFilter.Value, Object()).Length > 1 Then
                            For intCount = 1 To CType(objQueryFilter.Value, Object()).Length - 1
                                If ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(intCount), Integer)) <> Date.MinValue Then
                                    If strValue <> "" Then strValue = strValue & ", "
                                    strValue = strValue & FormatDateTime(ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(intCount), Integer)), DateFormat.ShortDate)
                                End If
                            Next intCount
                        End If
                    Else
                        strValue = CStr(CType(objQueryFilter.Value, Object())(0))
                        If CType(objQueryFilter.Value, Object()).Length > 1 Then
                            For intCount = 1 To CType(objQueryFilter.Value, Object()).Length - 1
                                strValue &= ", " & CType(objQueryFilter.Value, Object())(intCount)
                            Next intCount
                        End If
                    End If
                    objListItem.SubItems.Add(strValue)
                End If
            Next intValue

            For intValue = 1 To mcolMoreFilters.Count
                objQueryFilter = CType(mcolMoreFilters.Item(intValue), BridaLin.clsQueryFilter)
                objListItem = tflvwFilters.Items.Add("Filter")
                objListItem.Tag = intValue
                objListItem.SubItems.Add(objQueryFilter.QueryFilterGroupName)
                ' The description column joins the filter's description and its column description
                ' with " - ", for example "Customer - Name".
                objListItem.SubItems.Add(objQueryFilter.QueryFilterDescription & " - " & objQueryFilter.ColumnDescription)
                objListItem.SubItems.Add(objQueryFilter.OperatorDescription)
                If objQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                    strValue = ""
                    If ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(0), Integer)) <> Date.MinValue Then strValue = FormatDateTime(ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(0), Integer)), DateFormat.ShortDate)
                    If CType(objQueryFilter.Value, Object()).Length > 1 Then
                        For intCount = 1 To CType(objQueryFilter.Value, Object()).Length - 1
                            If ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(intCount), Integer)) <> Date.MinValue Then
                                If strValue <> "" Then strValue = strValue & ", "
                                strValue = strValue & FormatDateTime(ConvertIntegerToDate(CType(CType(objQueryFilter.Value, Object())(intCount), Integer)), DateFormat.ShortDate)
                            End If
                        Next intCount
                    End If
                Else
                    strValue = CStr(CType(objQueryFilter.Value, Object())(0))
                    If CType(objQueryFilter.Value, Object()).Length > 1 Then
                        For intCount = 1 To CType(objQueryFilter.Value, Object()).Length - 1
                            strValue &= ", " & CType(objQueryFilter.Value, Object())(intCount)
                        Next intCount
                    End If
                End If
                objListItem.SubItems.Add(strValue)
            Next intValue

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            objListItem = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Clears the list view and recreates the five columns; the sub items added in
    ''' PopulateFilterList follow this column order.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        ' Set up structure of list view
        With tflvwFilters
            .TFClear()
            .TFAddColumn("Filter/Param", 100, HorizontalAlignment.Left)
            .TFAddColumn("Filter Category", 100, HorizontalAlignment.Left)
            .TFAddColumn("Description", 140, HorizontalAlignment.Left)
            .TFAddColumn("Type", 80, HorizontalAlignment.Left)
            .TFAddColumn("Value", 200, HorizontalAlignment.Left)
        End With
    End Sub
    ''' <summary>
    ''' Each dimension is adjusted only when the form is at least its minimum size in that
    ''' direction. Cancel, Print and Email are placed right to left from the bottom panel's right
    ''' edge with 8-pixel gaps, and the category text box and the three combos share the width left
    ''' of the search-in frame.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Moves the filter related controls so they match the window's width
        Try
            MyBase.OnResize(e)

            If ResizeFormHeight >= MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - panBottom.Height - fraMain.Top
                tflvwFilters.Height = fraMain.Height - 8 - tflvwFilters.Top
                panBottom.Top = fraMain.Top + (fraMain.Height)
            End If
            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                panBottom.Width = fraMain.Width
                tflvwFilters.Width = fraMain.Width - tflvwFilters.Left * 2
                lnkCancel.Left = panBottom.Width - 8 - lnkCancel.Width
                lnkPrint.Left = lnkCancel.Left - 8 - lnkPrint.Width
                lnkEmail.Left = lnkPrint.Left - 8 - lnkEmail.Width

                fraSearchIn.Left = fraMain.Width - 8 - fraSearchIn.Width
                txtCategoryDescription.Width = fraSearchIn.Left - txtCategoryDescription.Left - 8

                cboReport.Width = txtCategoryDescription.Width
                cboReportGroupingLevels.Width = txtCategoryDescription.Width
                cboFilters.Width = txtCategoryDescription.Width
                lnkAddFilter.Left = fraSearchIn.Left
                lnkClearFilters.Left = lnkAddFilter.Left + lnkAddFilter.Width + 8
            End If
        Catch objException As Exception

        End Try
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Closes the screen
        Me.Close()
    End Sub
    Private Sub lnkClearFilters_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearFilters.LinkClicked
        ' Clears all the filter definitions
        Dim intCount As Integer

        ' Count is read once when the For starts, so removing item 1 that many times empties the
        ' collection.
        For intCount = 1 To mcolMoreFilters.Count
            mcolMoreFilters.Remove(1)
        Next intCount
        PopulateFilterList()
    End Sub
    ''' <summary>
    ''' Adding and clearing filters are enabled only when the report has filter groups; the preview
    ''' box, the Print/Save caption and the Email link follow mstrReportType.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        cboReportGroupingLevels.Enabled = cboReportGroupingLevels.Items.Count > 0
        cboFilters.Enabled = cboFilters.Items.Count > 0
        lnkAddFilter.Enabled = cboFilters.Enabled
        lnkClearFilters.Enabled = cboFilters.Enabled

        chkPreview.Visible = (mstrReportType = "ActiveReport")
        lnkPrint.Text = CStr(IIf(mstrReportType = "ActiveReport", "Print", "Save"))
        lnkEmail.Visible = (mstrReportType <> "ActiveReport")
    End Sub
    ''' <summary>
    ''' Delete acts only on a single selected row. Parameter rows cannot be removed and give a
    ''' message instead. A filter row is removed by its Tag index and the list is rebuilt, which
    ''' renumbers the tags: deleting the row tagged 2 out of three filters moves the old third
    ''' filter to index 2, and the rebuild tags it 2.
    ''' </summary>
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFilters.KeyUp
        ' deletes a filter if [DEL] key is punched
        Dim intLineNumber As Integer

        Try
            If e.KeyCode = Keys.Delete Then
                If tflvwFilters.SelectedItems.Count = 1 Then
                    If tflvwFilters.SelectedItems(0).Text = "Parameter" Then
                        Throw New Exception("This parameter is required.")
                    End If
                    intLineNumber = CInt(tflvwFilters.SelectedItems(0).Tag)
                    mcolMoreFilters.Remove(intLineNumber)
                    PopulateFilterList()
                End If
            End If

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub
    ''' <summary>
    ''' Modified is set when a filter is added; it is reset here ahead of the base closing logic, so
    ''' that logic sees it as False.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' The base closing runs first, then the filter collections are released and the grouping table
    ''' is disposed.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        mcolMoreFilters = Nothing
        mcolReportParameters = Nothing
        If mobjDTGroupingLevels IsNot Nothing Then mobjDTGroupingLevels.Dispose()
        mobjDTGroupingLevels = Nothing
    End Sub
#End Region

#Region "Filters"

    ''' <summary>
    ''' Edits a copy of the activated row's parameter or filter in frmQueryFilter and writes the
    ''' fields back only on OK, so Cancel leaves the stored entry as it was. IsVisible, IsRequired
    ''' and ToolTip are neither copied nor written back, so the stored entry keeps its own.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate
        ' Loads up a more filter and allows user to modify it
        Dim frmFilter As frmQueryFilter
        Dim objQueryFilter As BridaLin.clsQueryFilter
        Dim intLineNumber As Integer

        Try
            ' Load form
            intLineNumber = CInt(tflvwFilters.SelectedItems(0).Tag)
            objQueryFilter = New BridaLin.clsQueryFilter
            If tflvwFilters.SelectedItems(0).Text = "Parameter" Then
                With CType(mcolReportParameters.Item(intLineNumber), BridaLin.clsQueryFilter)
                    objQueryFilter.ColumnDataType = .ColumnDataType
                    objQueryFilter.ColumnDescription = .ColumnDescription
                    objQueryFilter.ColumnLookupQuery = .ColumnLookupQuery
                    objQueryFilter.ColumnName = .ColumnName
                    objQueryFilter.Operator = .Operator
                    objQueryFilter.OperatorDescription = .OperatorDescription
                    objQueryFilter.QueryFilterCategory = .QueryFilterCategory
                    objQueryFilter.QueryFilterContext = .QueryFilterContext
                    objQueryFilter.QueryFilterDescription = .QueryFilterDescription
                    objQueryFilter.QueryFilterGroupName = .QueryFilterGroupName
                    objQueryFilter.Value = .Value
                End With
            Else
                With CType(mcolMoreFilters.Item(intLineNumber), BridaLin.clsQueryFilter)
                    objQueryFilter.ColumnDataType = .ColumnDataType
                    objQueryFilter.ColumnDescription = .ColumnDescription
                    objQueryFilter.ColumnLookupQuery = .ColumnLookupQuery
                    objQueryFilter.ColumnName = .ColumnName
                    objQueryFilter.Operator = .Operator
                    objQueryFilter.OperatorDescription = .OperatorDescription
                    objQueryFilter.QueryFilterCategory = .QueryFilterCategory
                    objQueryFilter.QueryFilterContext = .QueryFilterContext
                    objQueryFilter.QueryFilterDescription = .QueryFilterDescription
                    objQueryFilter.QueryFilterGroupName = .QueryFilterGroupName
                    objQueryFilter.Value = .Value
                End With
            End If
            frmFilter = New frmQueryFilter
            frmFilter.ReturnForm = Me
            frmFilter.SetQueryFilter(objQueryFilter)

            ' If "OK" assume that the user want to save the deal
            If frmFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' Save away
                If tflvwFilters.SelectedItems(0).Text = "Parameter" Then
                    With CType(mcolReportParameters.Item(intLineNumber), BridaLin.clsQueryFilter)
                        .ColumnDataType = objQueryFilter.ColumnDataType
                        .ColumnDescription = objQueryFilter.ColumnDescription
                        .ColumnLookupQuery = objQueryFilter.ColumnLookupQuery
                        .ColumnName = objQueryFilter.ColumnName
                        .Operator = objQueryFilter.Operator
                        .OperatorDescription = objQueryFilter.OperatorDescription
                        .QueryFilterCategory = objQueryFilter.QueryFilterCategory
                        .QueryFilterContext = objQueryFilter.QueryFilterContext
                        .QueryFilterDescription = objQueryFilter.QueryFilterDescription
                        .QueryFilterGroupName = objQueryFilter.QueryFilterGroupName
                        .Value = objQueryFilter.Value
                    End With
                Else
                    With CType(mcolMoreFilters.Item(intLineNumber), BridaLin.clsQueryFilter)
                        .ColumnDataType = objQueryFilter.ColumnDataType
                        .ColumnDescription = objQueryFilter.ColumnDescription
                        .ColumnLookupQuery = objQueryFilter.ColumnLookupQuery
                        .ColumnName = objQueryFilter.ColumnName
                        .Operator = objQueryFilter.Operator
                        .OperatorDescription = objQueryFilter.OperatorDescription
                        .QueryFilterCategory = objQueryFilter.QueryFilterCategory
                        .QueryFilterContext = objQueryFilter.QueryFilterContext
                        .QueryFilterDescription = objQueryFilter.QueryFilterDescription
                        .QueryFilterGroupName = objQueryFilter.QueryFilterGroupName
                        .Value = objQueryFilter.Value
                    End With
                End If

                ' Repopulate filter listview
                PopulateFilterList()
            End If

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            objQueryFilter = Nothing
            ' Disposed in Finally so the dialog is released even when an error is shown.
            If frmFilter IsNot Nothing Then frmFilter.Dispose()
            UpdateUI()
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new filter in the currently selected filter group: the group's context comes from
    ''' mstrQueryFilterContexts at the combo's SelectedIndex, and its name comes from the combo
    ''' text. Only an OK result adds the filter, marks the form modified and refreshes the list.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFilter.LinkClicked
        ' Opens up a query filter dialog and, if needed, adds a new filter

        Dim objfrmQueryFilter As frmQueryFilter
        Dim objQueryFilter As BridaLin.clsQueryFilter
        Dim strContextID As String

        Try
            ' Display query filter form
            objfrmQueryFilter = New frmQueryFilter
            objQueryFilter = New BridaLin.clsQueryFilter
            ' Index into the contexts array, which was filled in the same order as the cboFilters
            ' items.
            strContextID = CStr(cboFilters.SelectedIndex)
            objQueryFilter.QueryFilterContext = mstrQueryFilterContexts(CInt(strContextID))
            objQueryFilter.QueryFilterGroupName = cboFilters.Text
            objfrmQueryFilter.ReturnForm = Me
            objfrmQueryFilter.SetQueryFilter(objQueryFilter)

            ' If "OK" assume that the user want to save the deal
            If objfrmQueryFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' Save away
                MyBase.Modified = True
                ' The filter is stored as the dialog left it, and its list row will be tagged with
                ' the new Count.
                mcolMoreFilters.Add(objQueryFilter)
                PopulateFilterList()
            End If

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            If objfrmQueryFilter IsNot Nothing Then objfrmQueryFilter.Dispose()
            objQueryFilter = Nothing
            UpdateUI()
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Handles both the Print (or Save) link and the Email link, passing the clicked link's text to
    ''' PrintReport. Steps run in order: check the grouping selection, copy the grouping level into
    ''' a hidden parameter, check required values, require a filter when filters are enabled, pick
    ''' report details, create the filter session, build the display list and parameter collection,
    ''' then print. Any thrown message is shown, and nothing is printed.
    ''' </summary>
    Private Sub RunReportLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked, lnkPrint.LinkClicked
        Dim colReportParams As New Collection
        Dim intCount, intCount2 As Integer
        Dim strList As String
        Dim strValue As String
        Dim strReportFileName, strReportTitle, strReportType As String
        Dim strReportFilePath As String
        Dim strReportKey As String
        Dim lngFilterSessionID As Long
        Dim blnEnableFilters As Boolean
        Dim odr As DataRow

        Try
            ' Gather all information together and make sure all required parameters and filters are selected
            blnEnableFilters = cboFilters.Enabled

            ' Make sure on grouping if we have any in grouping list
            If cboReportGroupingLevels.Items.Count > 0 Then
                If cboReportGroupingLevels.SelectedItem Is Nothing Then
                    Throw New Exception("Please select the report grouping level.")
                End If
            End If

            ' Loop through all parameters we collected and make sure all required parameters have values
            For intCount = 1 To mcolReportParameters.Count
                With CType(mcolReportParameters.Item(intCount), BridaLin.clsQueryFilter)

                    ' Make sure we set the right report grouping level value incase we don't have parameter list selection
                    If .IsVisible = False Then
                        ' A hidden parameter described as "Report Grouping Level" gets the combo's
                        ' text written into its first value, so the report receives the grouping
                        ' chosen in the combo; under Option Compare Text the match ignores case.
                        If .ColumnDescription = "Report Grouping Level" Then
                            CType(.Value, Object())(0) = cboReportGroupingLevels.Text
                        End If
                    End If

                    If .IsRequired = True Then
                        If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                            Try
                                ' The inner Try turns a conversion failure, such as a non-numeric
                                ' string, and a value whose date equals Date.MinValue into the
                                ' same message naming the parameter.
                                If ConvertIntegerToDate(CType(Trim(CType(CType(.Value, Object())(0), String)), Integer)) = Date.MinValue Then
                                    Throw New Exception
                                End If
                            Catch objException As Exception
                                Throw New Exception("Please enter a valid date value for parameter '" & .ColumnDescription & "'.")
                            End Try
                        Else
                            ' Required values that are not dates only need to be non-blank after
                            ' trimming.
                            If CType(Trim(CType(CType(.Value, Object())(0), String)), String) = "" Then
                                Throw New Exception("Please enter a value for parameter '" & .ColumnDescription & "'.")
                            End If
                        End If
                    End If
                End With
            Next

            ' Make sure we have at least something for parameters if filters are enabled
            If blnEnableFilters = True And mcolReportParameters.Count = 0 And mcolMoreFilters.Count = 0 Then
                ' With filters enabled, a report with no parameters still needs at least one extra
                ' filter.
                Throw New Exception("You must specify at least one filter to run this report.")
            End If

            ' Now we loop through the combo box values to get the right report object and grouping levels
            If cboReportGroupingLevels.SelectedItem IsNot Nothing Then
                Dim intTempID As Integer
                intTempID = CType(cboReportGroupingLevels.SelectedItem, basStringUtils.ComboItem).ID

                ' Here we will try and staple the current grouping ID if we can
                Dim blnFound As Boolean
                blnFound = False
                ' The selected item's ID is looked up in the stored grouping rows; after Exit For,
                ' odr still holds the matching row, which the lines below read. No match raises an
                ' error instead.
                For Each odr In mobjDTGroupingLevels.Rows
                    If odr("ReportGroupingLevelID") = intTempID Then
                        blnFound = True
                        Exit For
                    End If
                Next
                If blnFound = False Then Throw New Exception("The report grouping level record could not be found in the underlying dataset.")

                Dim intReportObjectID As Integer
                intReportObjectID = CType(Nz(odr("ReportObjectID"), 0), Integer)
                strReportKey = Nz(odr("ReportKey"))
                strReportFileName = Nz(odr("ReportFileName"))
                strReportFilePath = Nz(odr("ReportFilePath"))
                strReportTitle = Nz(odr("ReportTitle"))
                strReportType = Nz(odr("ReportType"))
            Else
                Dim intReportObjectID As Integer
                intReportObjectID = CType(Nz(mobjDRReport("ReportObjectID"), 0), Integer)
                strReportKey = Nz(mobjDRReport("ReportKey"))
                strReportTitle = Nz(mobjDRReport("ReportTitle"))
                strReportType = Nz(mobjDRReport("ReportType"))
                strReportFileName = Nz(mobjDRReport("ReportFileName"))
                strReportFilePath = Nz(mobjDRReport("ReportFilePath"))
            End If

            ' Save the filter session ID
            If blnEnableFilters = True Then
                ' Called only when filters are enabled; it returns 0 when there are no extra
                ' filters, and that 0 is still sent as @FilterSessionID.
                lngFilterSessionID = GetFilterSession()
            End If


            ' Build up parameter list that is displayed on report
            strList = ""
            ' @ParameterList gets one line per parameter and filter, in the form "description
            ' operator values", joined by CRLF; for example, parameter "Region" with operator "="
            ' and values {"East","West"} gives "Region = East, West". Hidden parameters are
            ' included here, unlike in the list view.
            For intCount = 1 To mcolReportParameters.Count
                With CType(mcolReportParameters.Item(intCount), BridaLin.clsQueryFilter)

                    If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        strValue = ""
                        If ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)) <> Date.MinValue Then
                            strValue = FormatDateTime(ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)), DateFormat.ShortDate)
                        End If
                        If CType(.Value, Object()).Length > 1 Then
                            For intCount2 = 1 To CType(.Value, Object()).Length - 1
                                If ConvertIntegerToDate(CType(CType(.Value, Object())(intCount2), Integer)) <> Date.MinValue Then
                                    If strValue <> "" Then strValue = strValue & ", "
                                    strValue = strValue & FormatDateTime(ConvertIntegerToDate(CType(CType(.Value, Object())(intCount2), Integer)), DateFormat.ShortDate)
                                End If
                            Next intCount2
                        End If
                    Else
                        strValue = CStr(CType(.Value, Object())(0))
                        If CType(.Value, Object()).Length > 1 Then
                            For intCount2 = 1 To CType(.Value, Object()).Length - 1
                                strValue &= ", " & CType(.Value, Object())(intCount2)
                            Next intCount2
                        End If
                    End If

                    If strList <> "" Then strList = strList & vbCrLf
                    strList = strList & .ColumnDescription & " " & .Operator & " " & strValue
                End With
            Next
            For intCount = 1 To mcolMoreFilters.Count
                With CType(mcolMoreFilters.Item(intCount), BridaLin.clsQueryFilter)

                    If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        strValue = ""
                        If ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)) <> Date.MinValue Then
                            strValue = FormatDateTime(ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)), DateFormat.ShortDate)
                        End If
                        If CType(.Value, Object()).Length > 1 Then
                            For intCount2 = 1 To CType(.Value, Object()).Length - 1
                                If ConvertIntegerToDate(CType(CType(.Value, Object())(intCount2), Integer)) <> Date.MinValue Then
                                    If strValue <> "" Then strValue = strValue & ", "
                                    strValue = strValue & FormatDateTime(ConvertIntegerToDate(CType(CType(.Value, Object())(intCount2), Integer)), DateFormat.ShortDate)
                                End If
                            Next intCount2
                        End If
                    Else
                        strValue = CStr(CType(.Value, Object())(0))
                        If CType(.Value, Object()).Length > 1 Then
                            For intCount2 = 1 To CType(.Value, Object()).Length - 1
                                strValue &= ", " & CType(.Value, Object())(intCount2)
                            Next intCount2
                        End If
                    End If

                    If strList <> "" Then strList = strList & vbCrLf
                    strList = strList & .ColumnDescription & " " & .Operator & " " & strValue
                End With
            Next


            ' The fixed parameters for the user and the search scope come first; the search
            ' context subscriber is the subscriber ID only when searching within the subscriber,
            ' else "0".
            colReportParams.Add(New BridaLin.clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"))
            colReportParams.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
            colReportParams.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
            colReportParams.Add(New BridaLin.clsReportParameter("@SearchContextSubscriberID", CStr(IIf(optSearchInSubscriber.Checked = True, pobjUser.SubscriberID.ToString, "0")), "Number"))
            colReportParams.Add(New BridaLin.clsReportParameter("@ParameterList", strList, "Text"))

            ' Add all report parameters with their values
            For intCount = 1 To mcolReportParameters.Count
                With CType(mcolReportParameters.Item(intCount), BridaLin.clsQueryFilter)
                    ' Only the first element of each parameter's Value is sent, typed as Date,
                    ' Number or Text; a date that converts to Date.MinValue is sent as an empty
                    ' Date value.
                    If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        If ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)) <> Date.MinValue Then
                            colReportParams.Add(New BridaLin.clsReportParameter(.ColumnName, FormatDateTime(ConvertIntegerToDate(CType(CType(.Value, Object())(0), Integer)), DateFormat.ShortDate), "Date"))
                        Else
                            colReportParams.Add(New BridaLin.clsReportParameter(.ColumnName, "", "Date"))
                        End If
                    ElseIf .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber Then
                        colReportParams.Add(New BridaLin.clsReportParameter(.ColumnName, CStr(CType(.Value, Object())(0)), "Number"))
                    Else
                        colReportParams.Add(New BridaLin.clsReportParameter(.ColumnName, CStr(CType(.Value, Object())(0)), "Text"))
                    End If
                End With
            Next

            ' If we are enabling filters we will pass in the session ID
            If blnEnableFilters = True Then
                colReportParams.Add(New BridaLin.clsReportParameter("@FilterSessionID", lngFilterSessionID.ToString, "Number"))
            End If

            ' run report
            pfrmMDIMain.PrintReport(CType(sender, LinkLabel).Text, strReportFileName, strReportFilePath, strReportType, strReportTitle, colReportParams, chkPreview.Checked, strReportKey, Nothing, False, "", "")

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            odr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Stores the extra filters through ApplyFilters, one call per distinct filter context, and
    ''' returns the filter session ID, or 0 when there are no extra filters. The ID returned by each
    ''' call is passed into the next, starting from 0, and the last one is returned. For example,
    ''' filters with contexts A, B, A make two calls: A with two filter XML strings, then B with
    ''' one.
    ''' </summary>
    Private Function GetFilterSession() As Long
        ' Returns a filter session ID based on report filters
        Dim objFilters As BridaLin.IFilterSessions
        Dim astrQueryFilterGroupXML() As String
        Dim astrFilterContexts As New Collection
        Dim acolQueryFilters As New Collection
        Dim lngNewFilterSessionID As Long
        Dim intCount, intCount2 As Integer

        Try
            Dim intUTCDiff As Integer
            ' UTC offset in hours, passed with every ApplyFilters call.
            intUTCDiff = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour))

            ' If we don't have any filters then return zero (no filter session)
            If mcolMoreFilters.Count = 0 Then Return 0

            ' Set new filter session ID to zero and instantiate filters
            lngNewFilterSessionID = 0
            For intCount = 1 To mcolMoreFilters.Count
                With CType(mcolMoreFilters(intCount), BridaLin.clsQueryFilter)
                    Try
                        ' The context doubles as the Collection key; adding a key that is already
                        ' present throws, and the empty Catch swallows it, so each context is
                        ' listed once, in order of first appearance.
                        astrFilterContexts.Add(.QueryFilterContext, .QueryFilterContext)
                    Catch objException As Exception
                    End Try
                End With
            Next intCount
            objFilters = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions)

            ' Loop thru each contexts and set up query filters and save off
            For intCount = 1 To astrFilterContexts.Count
                ' Empties the working collection before gathering the filters for the next
                ' context.
                For intCount2 = 1 To acolQueryFilters.Count
                    acolQueryFilters.Remove(1)
                Next intCount2

                ' Collect the filters of this context
                For intCount2 = 1 To mcolMoreFilters.Count
                    ' Option Compare Text makes this context match case-insensitive, in line with
                    ' the case-insensitive Collection keys above.
                    If CType(mcolMoreFilters(intCount2), BridaLin.clsQueryFilter).QueryFilterContext = astrFilterContexts(intCount) Then
                        acolQueryFilters.Add(mcolMoreFilters(intCount2))
                    End If
                Next intCount2
                ' Never sized below one element, since every listed context came from at least one
                ' filter.
                ReDim astrQueryFilterGroupXML(acolQueryFilters.Count - 1)
                For intCount2 = 1 To acolQueryFilters.Count
                    astrQueryFilterGroupXML(intCount2 - 1) = CType(acolQueryFilters(intCount2), BridaLin.clsQueryFilter).GetXML
                Next intCount2
                ' A company-wide search passes 0 as the subscriber ID; otherwise the user's
                ' subscriber ID is sent.
                If optSearchInCompany.Checked = True Then
                    lngNewFilterSessionID = objFilters.ApplyFilters(pRequestSettings, pobjUser.CompanyID, 0, lngNewFilterSessionID, CStr(astrFilterContexts(intCount)), astrQueryFilterGroupXML, pobjUser.UserName, intUTCDiff)
                Else
                    lngNewFilterSessionID = objFilters.ApplyFilters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngNewFilterSessionID, CStr(astrFilterContexts(intCount)), astrQueryFilterGroupXML, pobjUser.UserName, intUTCDiff)
                End If
            Next intCount

            Return lngNewFilterSessionID

        Catch objException As Exception
            Throw objException
        Finally
            objFilters = Nothing
            astrFilterContexts = Nothing
            acolQueryFilters = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Keeps mstrReportType in step with the chosen grouping level and refreshes the UI; while
    ''' Populating, or with no selection such as during Items.Clear, it changes nothing.
    ''' </summary>
    Private Sub cboReportGroupingLevels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReportGroupingLevels.SelectedIndexChanged
        ' We need to set the "report type" of this thing launching based on the grouping level selected instead of the report type from the hash
        Dim odr As DataRow

        Try
            If Not Populating AndAlso cboReportGroupingLevels.SelectedItem IsNot Nothing Then
                For Each odr In mobjDTGroupingLevels.Rows
                    ' Rows are matched on ReportGroupingLevelID against the ID in the selected
                    ' ComboItem; with no match, the report type stays as it was.
                    If Nz(odr("ReportGroupingLevelID"), 0) = CType(cboReportGroupingLevels.SelectedItem, basStringUtils.ComboItem).ID Then
                        mstrReportType = Nz(odr("ReportType"))
                        Exit For
                    End If
                Next

            End If

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            odr = Nothing
            If Not Populating Then UpdateUI()
        End Try
    End Sub
End Class
