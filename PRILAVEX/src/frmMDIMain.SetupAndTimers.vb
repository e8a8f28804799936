Option Compare Text
Option Explicit On

Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form

#Region " Variable Declarations "

    ' Menus and toolbar

#End Region

#Region " Reports Menu Subroutines and Event Handlers (Private) "

    Private Sub SetupReportsMenu()

        Dim tsmNew As ToolStripMenuItem
        Dim tsmReportMenuItem As ToolStripMenuItem
        Dim dtb As System.Data.DataTable
        Dim drw As System.Data.DataRow
        Dim strPreviousCategory As String = ""

        Try

            'Get the appropriate
            ReportsMenu.DropDownItems.Clear()

            dtb = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReports(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "", True, basMain.pobjUser.UserName).Tables(0)

            For Each drw In dtb.Rows

                ' Rows must arrive grouped by category, because a new category item is made only
                ' when the description differs from the previous row. A category that shows up
                ' again after another one gets a second menu entry. Option Compare Text makes this
                ' comparison case-insensitive.
                If drw("CategoryDescription") <> strPreviousCategory Then

                    strPreviousCategory = CType(drw("CategoryDescription"), String)

                    tsmNew = New ToolStripMenuItem()

                    With tsmNew
                        .Text = strPreviousCategory
                    End With

                    ReportsMenu.DropDownItems.Add(tsmNew)

                End If

                'Add a new button to the new category button's dropdown items
                tsmReportMenuItem = New ToolStripMenuItem()

                With tsmReportMenuItem
                    .Text = CType(drw("ReportDescription"), String)
                    AddHandler .Click, AddressOf ReportsMenuHandler
                    ' ReportsMenuHandler converts this Tag back to an Integer report ID.
                    .Tag = drw("ReportID")
                End With

                ' tsmNew is the category item made for the current row or the nearest row before
                ' it, so each report goes under the most recent category.
                tsmNew.DropDownItems.Add(tsmReportMenuItem)

            Next

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        Finally

            ' dtb is Nothing when GetReports failed, so it is disposed only if it was returned.
            If Not dtb Is Nothing Then

                dtb.Dispose()

            End If

            drw = Nothing
            tsmReportMenuItem = Nothing
            tsmNew = Nothing
        End Try

    End Sub

#End Region

#Region " OutlookBar Subroutines and Event Handlers "

    Public Sub RefreshOutlookBarCollections()

        Dim cat As OutlookBar.OutlookBarCategory
        Dim bt As OutlookBar.OutlookBarButton

        Try

            ' Reset the collection of OutlookBarButtons
            mcolOutlookButtons = New Collection

            ' Reset collection of OutlookBarCategories
            mcolOutlookCategories = New Collection

            ' Loop through all categories in the outlook bar
            For Each cat In barMain.Categories

                ' Add the OutlookBarCategory to the mcolOutlookCategories collection
                mcolOutlookCategories.Add(cat, "Manage." & cat.Text)

                ' Loop through the category's buttons
                For Each bt In cat.Buttons

                    ' Add the OutlookBarButton to the mcolOutlookButtons collection
                    mcolOutlookButtons.Add(bt, CStr(bt.Tag))

                Next bt
            Next cat

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        Finally

            cat = Nothing
            bt = Nothing

        End Try

    End Sub

#End Region

#Region " UI, Menu & Toolbar Related Subroutines (Private) "

    ''' <exclude/>    
    ''' <summary>
    ''' Create and populate the menus collection
    ''' </summary>
    Private Sub SetupMenus()

        Try

            'Create new menu collection
            mcolApplicationFunctions = New Collection
            MenuStrip = New System.Windows.Forms.MenuStrip()
            ToolStrip = New System.Windows.Forms.ToolStrip()
            Me.MainMenuStrip = MenuStrip

            'Call the method to create the menu items from the xml file
            CreateMenusFromXML()

            'tie the window menu into the menuing system so it will auto add window names
            MenuStrip.MdiWindowListItem = WindowsMenu

            'Create new toolstrip buttons
            Dim tbsb As ToolStripButton

            'One at a time create the new toolstripbutton, add it to the collection and then add it to the system toolstrip
            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("NewProject")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked

            tbsb.ToolTipText = "New"
            tbsb.Tag = "File.New"
            ' The XML menu setup must already have added a function under this tag. A missing key
            ' throws, and the Catch then skips everything after it, including adding the toolbar
            ' and menu to the form.
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("OpenFile")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Open"
            tbsb.Tag = "File.Open"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("Save")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Save"
            tbsb.Tag = "File.Save"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("Print")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Print"
            tbsb.Tag = "File.Print"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            'add the blank toolstrip item
            tbsb = New ToolStripButton
            ' A button with no image and no text acts as a gap between groups of buttons.
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.None
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("Cut")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Cut"
            tbsb.Tag = "Edit.Cut"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("Copy")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Copy"
            tbsb.Tag = "Edit.Copy"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.Image
            tbsb.Image = GetImageFromResourceFile("Paste")
            AddHandler tbsb.Click, AddressOf OnToolbarButtonClicked
            tbsb.ToolTipText = "Paste"
            tbsb.Tag = "Edit.Paste"
            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            With tbsb
                .DisplayStyle = ToolStripItemDisplayStyle.Image
                .Image = GetImageFromResourceFile("Delete")
                AddHandler .Click, AddressOf OnToolbarButtonClicked
                .ToolTipText = "Delete"
                .Tag = "File.Delete"
                ' Delete and Undo are registered here instead of from the XML, so they must not
                ' also exist there. A duplicate key throws and the rest of the setup is skipped.
                mcolApplicationFunctions.Add(New clsTFApplicationFunction(CStr(.Tag), .Enabled, Nothing), CStr(.Tag))
            End With

            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            tbsb = New ToolStripButton
            With tbsb
                .DisplayStyle = ToolStripItemDisplayStyle.Image
                .Image = GetImageFromResourceFile("Undo")
                AddHandler .Click, AddressOf OnToolbarButtonClicked
                .ToolTipText = "Undo"
                .Tag = "File.Undo"
                mcolApplicationFunctions.Add(New clsTFApplicationFunction(CStr(.Tag), .Enabled, Nothing), CStr(.Tag))
            End With

            CType(mcolApplicationFunctions(tbsb.Tag), clsTFApplicationFunction).SetButtonItem(tbsb)
            ToolStrip.Items.Add(tbsb)

            'add the blank toolstrip item
            tbsb = New ToolStripButton
            tbsb.DisplayStyle = ToolStripItemDisplayStyle.None
            ToolStrip.Items.Add(tbsb)

            Dim tbs2QuickFindLabel As New ToolStripLabel()
            With tbs2QuickFindLabel
                .TextAlign = ContentAlignment.MiddleRight
                .Text = "Recent Activity Quick Search:"
            End With

            ToolStrip.Items.Add(tbs2QuickFindLabel)

            Dim tbc2QuickFind As New ToolStripTextBox()
            ' Mono sizes a tool strip text box to its text, which left the empty box 0 pixels wide.
            tbc2QuickFind.TextBox.MinimumSize = New Size(100, 0)

            AddHandler tbc2QuickFind.KeyUp, AddressOf QuickFind_KeyUp
            AddHandler tbc2QuickFind.Enter, AddressOf QuickFind_Enter

            ToolStrip.Items.Add(tbc2QuickFind)

            'Add the menu, toolbar to the form
            Me.Controls.Add(ToolStrip)
            Me.Controls.Add(MenuStrip)

            'Load the strings to the collection.
            mcolApplicationFunctions.Add(New clsTFApplicationFunction("Manage.Loads.NewClassic", True, Nothing), "Manage.Loads.NewClassic")
            mcolApplicationFunctions.Add(New clsTFApplicationFunction("Manage.Loads.NewWizard", True, Nothing), "Manage.Loads.NewWizard")
            mcolApplicationFunctions.Add(New clsTFApplicationFunction("Manage.Orders.Unrouted", True, Nothing), "Manage.Orders.Unrouted")

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Private Sub QuickFind_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim tbtt As ToolStripTextBox = CType(sender, ToolStripTextBox)
        ' Selecting all the text on entry lets the next search replace the previous one instead of
        ' adding to it.
        tbtt.SelectionStart = 0
        tbtt.SelectionLength = Len(tbtt.Text)

    End Sub

    Private Sub QuickFind_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Get the quick search results if load tracking is open
        Dim frmTemp As Form

        Try

            ' Only Enter runs a search, so typing alone does not query for every key.
            If e.KeyCode <> Keys.Enter Then Exit Sub

            Dim blnLoadTrackingOpen As Boolean

            ' On Exit For, frmTemp still holds the matching Quick Search form, which is reused
            ' below. The TrackingType comparison is case-insensitive.
            For Each frmTemp In Forms
                If TypeOf frmTemp Is frmLoadTracking Then
                    If CType(frmTemp, frmLoadTracking).TrackingType = "Quick Search" Then
                        blnLoadTrackingOpen = True
                        Exit For
                    End If
                End If
            Next

            If blnLoadTrackingOpen Then

                ' The entered text is kept in mstrQuickFindText before the tracking form is
                ' refreshed or created.
                mstrQuickFindText = CType(sender, ToolStripTextBox).Text

                'Refresh the existing form
                CType(frmTemp, frmLoadTracking).GetLoads()

            Else

                mstrQuickFindText = CType(sender, ToolStripTextBox).Text

                'Opent a new instance of the form
                frmTemp = New frmLoadTracking("Quick Search")

            End If

            'Show the form
            frmTemp.MdiParent = Me
            frmTemp.Show()
            frmTemp.Focus()

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Private Sub ReportsMenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' The Tag was set from ReportID when the reports menu was built.
            Dim intReportID As Integer = CType(CType(sender, ToolStripMenuItem).Tag, Integer)

            Dim frmTemp As New frmRptBase
            frmTemp.ReportID = intReportID

            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.Show()

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        End Try

    End Sub

#End Region

#Region " Timer Event Handlers "

    ''' <summary>
    ''' Update the UI
    ''' </summary>
    Private Sub mtmrUI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtmrUI.Tick

        Try

            'Monitor cut, copy, paste
            MonitorCutCopyPasteFunctions()

            'Update clock
            stPanDateTime.Text = Format(Now, "MMM dd, yyyy hh:mm tt")

            ' mbFirstUITick makes the form resize once, on the first tick only.
            If mbFirstUITick = True Then
                mbFirstUITick = False
                Me.OnResize(New EventArgs)
            End If

        Catch ex As Exception

            'If any exceptions occur just silently disregard them

        End Try

    End Sub

    Private Sub mtmrAutoUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtmrAutoUpdate.Tick

        Dim strPreviousMsg As String

        Try

            'Store the pre-tick message
            strPreviousMsg = stpanMessages.Text

            'Display checking for updates
            SetMessageBarText("Checking for software updates...")

            'Disable the timer while we check for an update
            mtmrAutoUpdate.Stop()

            ' Get application updates
            Dim status As prilavexApplicationUpdateStatus

            'Try to get the update status. If this fails just indicate an error occured
            Try
                ' A thrown exception is treated the same as a reported check failure, so both show
                ' the same warning.
                status = CheckForApplicationUpdates(False, False)
            Catch ex As Exception
                status = prilavexApplicationUpdateStatus.ErrorCheckingForUpdate
            End Try

            'If an error occured tell the user
            If status = prilavexApplicationUpdateStatus.ErrorCheckingForUpdate Then
                MsgBox("The application is currently unable to check for updates." & vbNewLine & _
                       "This message is only a warning." & vbNewLine & _
                       "The software will try to restablish a connection to the software updates server." & vbNewLine & _
                       "No action from you is required.", MsgBoxStyle.Information, pstrMsgBoxTitle)

                'Start the timer again
                mtmrAutoUpdate.Start()

                'If no update is available then try again after the defined period has passed
            ElseIf status = prilavexApplicationUpdateStatus.NoUpdateAvailable Then

                mtmrAutoUpdate.Start()

            End If

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        Finally

            'Reset the text to pre-tick
            SetMessageBarText(strPreviousMsg)

        End Try

    End Sub

    Private Sub mtmrCheckSession_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtmrCheckSession.Tick

        Dim strPreviousMsg As String
        Dim blnShutdown As Boolean

        Try

            blnShutdown = False

            'Set the flag to prevent ticking twice
            strPreviousMsg = stpanMessages.Text
            ' The timer is stopped before DoEvents so that pending messages cannot start this
            ' handler again while the check is still running.
            mtmrCheckSession.Stop()

            'Display checking session
            SetMessageBarText("Checking session...")

            'Allow a refresh to paint the current
            Application.DoEvents()

            Dim strSessionStatus() As String = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IConnection,BridaLin")), BridaLin.IConnection).CheckSession(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, plngSessionID, pobjUser.SubscriberLoginID)

            Dim intStatus As Integer = CType(strSessionStatus(0), Integer)

            ' Element 0 holds the session status and element 1 holds the message shown to the
            ' user. Status 0 means the session is valid; any other value ends the program and is
            ' passed to EndProgram.
            If intStatus = 0.0 Then

                'Do Nothing

            Else

                MsgBox(strSessionStatus(1), MsgBoxStyle.Critical, pstrMsgBoxTitle)

                ' Setting this flag before EndProgram keeps the Finally block from restarting the
                ' timer once shutdown has begun.
                blnShutdown = True

                EndProgram(intStatus)

            End If

        Catch ex As Exception
            ' Show the error message
            ShowErrorMsg(ex, True)

        Finally
            If blnShutdown = False Then

                'Go back to the pre-tick text
                SetMessageBarText(strPreviousMsg)

                'reset the timer back to 2 minutes
                Me.mtmrCheckSession.Interval = 120000
                Me.mtmrCheckSession.Start()

            End If
        End Try

    End Sub

    Private Sub mtmrCheckMessages_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtmrCheckMessages.Tick

        Dim strPreviousMsg As String

        Dim tblMessages As System.Data.DataTable

        Try

            'Set the flag to prevent ticking twice
            strPreviousMsg = stpanMessages.Text
            mtmrCheckMessages.Stop()

            'Display checking for new messages
            SetMessageBarText("Checking for new messages...")
            Application.DoEvents()

            tblMessages = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin")), BridaLin.IMessageServer).GetUnreadMessages(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName).Tables(0)

            ' A count is stored only when there are unread rows.
            If tblMessages.Rows.Count > 0 Then

                ' The indicator is shown only when the count grows, so the same or fewer unread
                ' messages never show it again. An empty result leaves pintUnreadMessages
                ' unchanged.
                If tblMessages.Rows.Count > pintUnreadMessages Then

                    pintUnreadMessages = tblMessages.Rows.Count
                    ShowNewMessageIndicator()

                Else
                    'Still same number of unread messages. Do nothing.
                    pintUnreadMessages = tblMessages.Rows.Count
                End If

            End If

        Catch ex As Exception
            ' Show the error message
            ShowErrorMsg(ex, False)

        Finally

            'Go back to the pre-tick text
            SetMessageBarText(strPreviousMsg)

            'reset the timer back to 3 minutes
            Me.mtmrCheckMessages.Interval = 180000
            Me.mtmrCheckMessages.Start()

            ' tblMessages is Nothing when the request failed before returning a table.
            If tblMessages IsNot Nothing Then

                tblMessages.Dispose()

            End If

        End Try

    End Sub

#End Region

#Region " Form Event Handlers "

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        Try
            SaveFormPosition(Me)

            ' The selected OutlookBar category is saved so it can be restored on the next start.
            SaveSetting(pstrApplicationName, "ScreenSettings", "ToolbarCategory", barMain.SelectedCategory.Text)

            mcolParameters = Nothing

            MyBase.OnClosed(e)

        Catch ex As Exception

            ' Show the error message
            ShowErrorMsg(ex, False)

        Finally
            ' This is in Finally, so the program still ends when saving settings fails.
            ' pbShuttingDown keeps EndProgram from running when shutdown is already in progress.
            If pbShuttingDown = False Then EndProgram(0)
        End Try


    End Sub

    ''' <summary>
    ''' ActivateMe is called late-bound through Object, so every MDI child must expose a public
    ''' ActivateMe. A child without one raises a MissingMemberException here, and nothing in this
    ''' method catches it.
    ''' </summary>
    Protected Overrides Sub OnMdiChildActivate(ByVal e As System.EventArgs)

        If Me.ActiveMdiChild IsNot Nothing Then
            CType(Me.ActiveMdiChild, Object).ActivateMe()
        End If

    End Sub

#End Region

End Class
