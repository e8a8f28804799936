' Shows the routing guides of one contact in a list view and lets the user add, edit or delete a
' guide, or open the rules of a guide. Setting ContactID loads the rows through the remoted
' rate-profiles object, using RoutingGuideID as the key. The add/edit handler builds or loads one
' DataRow and passes it to a modal editor. On OK it saves that row's fields, reloads the list and
' reselects the saved guide. UpdateUI enables the links from the contact ID and the current
' selection, and runs after every add, edit or delete attempt.
Imports System.Windows.Forms

Public Class frmContactRoutingGuides
    Inherits frmTFBase

    Private mintContactID As Integer
    ''' <summary>
    ''' The Delete key removes a guide only when the caller has set this to True. Left at its
    ''' default of False, the KeyUp handler shows a privilege error instead.
    ''' </summary>
    Public CanDeleteRoutingGuide As Boolean

    Public Property ContactID() As Integer
        Get
            ContactID = mintContactID
        End Get
        Set(ByVal Value As Integer)
            ' The ID is stored before the reload because GetRoutingGuides passes mintContactID to
            ' the server.
            mintContactID = Value
            GetRoutingGuides()
        End Set
    End Property

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm()
	End Sub

    Public Overrides Sub UpdateUI()
        Try
            ' Adding needs a contact, and zero means none has been assigned yet. Editing and
            ' opening details need exactly one selected row, because both read SelectedItems(0).
            lnkAddRoutingGuide.Enabled = mintContactID <> 0
            lnkEditRoutingGuide.Enabled = (tflvwRoutingGuides.SelectedItems.Count = 1)
            lnkEditRoutingGuideDetails.Enabled = (tflvwRoutingGuides.SelectedItems.Count = 1)
            MyBase.UpdateUI()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
        SetupColumnHeaders()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Widths change only when the resize width is not below the minimum. For example, with
            ' a client width of 600 and a frame left of 8, the frame becomes 584 wide. The list
            ' then fills the frame, less its left offset, the panel width and two 2-pixel gaps,
            ' and the panel sits 2 pixels to its right.
            If ResizeFormWidth >= MinimumSize.Width Then
                fraRoutingGuides.Width = Me.ClientRectangle.Width - (fraRoutingGuides.Left * 2)
                tflvwRoutingGuides.Width = fraRoutingGuides.Width - tflvwRoutingGuides.Left - 2 - panRoutingGuides.Width - 2
                panRoutingGuides.Left = tflvwRoutingGuides.Left + tflvwRoutingGuides.Width + 2
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' The frame and the list each keep an 8-pixel bottom margin inside their
                ' container.
                fraRoutingGuides.Height = Me.ClientRectangle.Height - fraRoutingGuides.Top - 8
                tflvwRoutingGuides.Height = fraRoutingGuides.Height - tflvwRoutingGuides.Top - 8
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwRoutingGuides
            ' The columns are cleared first because every reload calls this again, so the columns
            ' are not duplicated.
            .TFClear()
            .TFAddColumn("ValidFromDateInt", "Valid From", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("ValidToDateInt", "Valid To", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
        End With
    End Sub

    Private Sub GetRoutingGuides()
        Dim lobjRateProfiles As BridaLin.IRateProfiles
        Dim lds As DataSet

        Try
            SetupColumnHeaders()

            lobjRateProfiles = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
            lds = lobjRateProfiles.GetRoutingGuides(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactID)
            ' The later handlers read SelectedItems(0).Tag as the guide ID, and PickItem matches
            ' on that ID as a string.
            tflvwRoutingGuides.SetDataTable(lds.Tables(0), New String() {"RoutingGuideID"})

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            ' The DataSet is disposed whether or not the load succeeded.
            If Not (lds Is Nothing) Then lds.Dispose()

        End Try

    End Sub

    Private Sub lnkAddEditRoutingGuide_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAddRoutingGuide.LinkClicked, lnkEditRoutingGuide.LinkClicked
        Dim lfrmRoutingGuide As frmRoutingGuide
        Dim lobjRateProfiles As BridaLin.IRateProfiles
        Dim lds As DataSet
        Dim lrowRoutingGuide As DataRow
        Dim lintRoutingGuideID As Integer

        Try
            lobjRateProfiles = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            If sender Is lnkAddRoutingGuide Then
                ' The table fetched with ID -1 only supplies the column layout for NewRow. The new
                ' row is never added to the table, and its RoutingGuideID of 0 is what
                ' SaveRoutingGuide receives for a new guide.
                lds = lobjRateProfiles.GetRoutingGuide(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                lrowRoutingGuide = lds.Tables(0).NewRow()
                lrowRoutingGuide("RoutingGuideID") = 0
                lrowRoutingGuide("ContactID") = mintContactID
                lrowRoutingGuide("ValidFromDateInt") = ConvertDateToInteger(Today)
                ' A new guide is valid for one year ending the day before the same date next year,
                ' for example from the 1st of a month to the last day of the previous month a year
                ' later.
                lrowRoutingGuide("ValidToDateInt") = ConvertDateToInteger(Today.AddYears(1).AddDays(-1))

            Else
                lds = lobjRateProfiles.GetRoutingGuide(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, tflvwRoutingGuides.SelectedItems.Item(0).Tag)
                ' An empty result for the selected ID is treated as an error rather than opening a
                ' blank editor.
                If lds.Tables(0).Rows.Count = 0 Then Throw New Exception("Error retrieving routing guide record from database.")
                lrowRoutingGuide = lds.Tables(0).Rows(0)

            End If

            lfrmRoutingGuide = New frmRoutingGuide
            lfrmRoutingGuide.ReturnForm = Me
            lfrmRoutingGuide.SetRoutingGuideDataRow(lrowRoutingGuide)
            ' The save reads its values back from lrowRoutingGuide, so only edits the editor makes
            ' on that same row are saved.
            If lfrmRoutingGuide.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                lintRoutingGuideID = lobjRateProfiles.SaveRoutingGuide(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CType(lrowRoutingGuide("RoutingGuideID"), Integer), CType(lrowRoutingGuide("ContactID"), Integer), CType(lrowRoutingGuide("ValidFromDateInt"), Integer), CType(lrowRoutingGuide("ValidToDateInt"), Integer), pobjUser.UserName)
                GetRoutingGuides()
                ' The list is reloaded first so that the ID returned by the save, whether new or
                ' existing, can be selected.
                tflvwRoutingGuides.PickItem(CStr(lintRoutingGuideID))
            End If


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            If Not (lfrmRoutingGuide Is Nothing) Then lfrmRoutingGuide.Dispose()
            lobjRateProfiles = Nothing
            If Not (lds Is Nothing) Then lds.Dispose()
            lrowRoutingGuide = Nothing
            ' The links are refreshed in every case, including cancel and error.
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkEditRoutingGuideDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditRoutingGuideDetails.LinkClicked
        Dim lintRoutingGuideID As Integer

        Try
            ' Extra guard for the double-click path, which calls this handler directly.
            If tflvwRoutingGuides.SelectedItems.Count <> 1 Then Exit Sub

            'Copy the selected routing guide ID from the listview.
            lintRoutingGuideID = tflvwRoutingGuides.SelectedItems.Item(0).Tag

            'Call the Routing Guide Rules form.
            With New frmRoutingGuideRules
                .MdiParent = pfrmMDIMain
                .RoutingGuideID = lintRoutingGuideID
                .Show()

            End With

            ' This list closes once the rules form is open as an MDI child.
            Me.Close()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally

        End Try

    End Sub

    Private Sub tflvwRoutingGuides_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRoutingGuides.ItemActivate
        If tflvwRoutingGuides.SelectedItems.Count = 1 AndAlso lnkEditRoutingGuideDetails.Enabled Then
            ' Activating a row, by double-click or Enter, reuses the details link handler only
            ' while that link is enabled. Building the event arguments needs the label to have at
            ' least one link.
            lnkEditRoutingGuideDetails_LinkClicked(lnkEditRoutingGuideDetails, New LinkLabelLinkClickedEventArgs(lnkEditRoutingGuideDetails.Links.Item(0)))
        End If
    End Sub

    Private Sub tflvwRoutingGuides_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwRoutingGuides.KeyUp
        Dim lintRoutingGuideID As Integer

        Try
            ' Only the Delete key acts, and only on exactly one selected row.
            If e.KeyCode <> Keys.Delete Then Exit Sub

            If tflvwRoutingGuides.SelectedItems.Count <> 1 Then Exit Sub

            'Copy the selected Routing Guide ID from the listview.
            lintRoutingGuideID = tflvwRoutingGuides.SelectedItems.Item(0).Tag

            'Make sure that this form has enabled deletes.
            If Me.CanDeleteRoutingGuide = False Then _
                Throw New Exception("You do not have sufficient privileges to delete this routing guide.")

            'Get confirmation.
            If MsgBox("Are you sure you want to delete this routing guide and all associated rules?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Ask the business object to delete the selected routing guide.
            With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
                ' On success only the list item is removed, without a reload. A False result is
                ' turned into an error so the item stays listed.
                If .DeleteRoutingGuide(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lintRoutingGuideID, pobjUser.UserName) = False Then _
                    Throw New Exception("Delete failed.")
            End With

            'Remove the routing guide from the listview.
            tflvwRoutingGuides.SelectedItems.Item(0).Remove()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            ' The links are refreshed whether the delete succeeded, was declined or failed.
            UpdateUI()

        End Try

    End Sub

End Class
