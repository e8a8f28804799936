' Lets the user search equipment and pick a result, using the remote IEquipment service for the
' category, status and search data. The constructor builds the result columns and fills the
' category and status combos. Changing the top category reloads the sub-category combo. The find
' link gathers the filters, runs FindEquipment, fills the list and sets the caption. Activating a
' result opens it in an MDI child, or, when ReturnForm is set, hands its ID back and ends the
' dialog with OK. The Populating and Modified flags are shared with the base form: Modified
' decides whether Find is the AcceptButton, and mintDefaultDriverID holds the driver filter set
' through DriverID.
Option Compare Text

Imports System.ComponentModel
Imports BridaLin

Public Class frmEquipmentSearch
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Driver filter passed to every FindEquipment call; 0 until DriverID sets it, and reset to 0
    ''' by the clear link.
    ''' </summary>
    Private mintDefaultDriverID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub

    ''' <summary>
    ''' Runs the same code as a user click by building the event args from the link's first Links
    ''' entry, so lnkFind must keep at least one link.
    ''' </summary>
    Public Sub Search()

        lnkFind_LinkClicked(lnkFind, New LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))

    End Sub

    ''' <summary>
    ''' Trims the value into the text box; a non-blank value starts a search at once, so "  A12 "
    ''' shows "A12" and searches, while "" or spaces only fills the box.
    ''' </summary>
    Public WriteOnly Property EquipmentNumber() As String
        Set(ByVal Value As String)

            txtEquipmentNumber.Text = Trim(Value)
            mstrEquipmentNumber = Trim(Value)

            If mstrEquipmentNumber <> "" Then
                lnkFind_LinkClicked(lnkFind, New LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))
            End If

        End Set
    End Property

    ''' <summary>
    ''' Clears and re-adds all nine columns; it runs before each result bind, so every search starts
    ''' from this layout and widths.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwResults

            .TFClear()
            .TFAddColumn("EquipmentNumber", "Number", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EquipmentCategoryName1", "Category", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EquipmentCategoryName2", "Sub-Category", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EquipmentDescription", "Description", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EquipmentStatusDescription", "Status", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LocationState", "Last Known State", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("DefaultDriverName", "Default Driver", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LinkedEquipmentNumber", "Linked Equip #", 90, HorizontalAlignment.Left, "")
            .TFAddColumn("Comments", "Comments", 200, HorizontalAlignment.Left, "")


        End With
    End Sub

    Private Sub tflvwEquipment_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        OpenEquipment()
    End Sub

#Region "Private Const and variables"

    ''' <summary>
    ''' Set and read only in the EquipmentNumber setter, where it decides whether to search.
    ''' </summary>
    Private mstrEquipmentNumber As String

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Keeps Populating true during loading, then clears Modified in Finally so the form opens
    ''' unmodified even if a service call failed.
    ''' </summary>
    Private Sub InitializeForm()
        Try

            MyBase.TFInitializeForm()
            SetupColumnHeaders()

            Populating = True
            ' Setting the level-one combo to its blank entry raises SelectedIndexChanged, which
            ' reloads level two; with parent ID 0 that just empties the sub-category combo.
            GetEquipmentCategories(1)

            Dim objEquipment As IEquipment = basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin"))
            Dim dtwStatuses As DataRow

            ' The blank entry has ID 0, which the search passes as no status filter.
            cboEquipmentStatus.Items.Add(New basStringUtils.ComboItem("", 0))

            For Each dtwStatuses In objEquipment.GetEquipmentStatuses(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID).Tables(0).Rows
                cboEquipmentStatus.Items.Add(New basStringUtils.ComboItem(dtwStatuses("EquipmentStatusDescription"), CType(dtwStatuses("EquipmentStatusID"), Integer)))
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Modified = False
            Populating = False
            UpdateUI()
        End Try
    End Sub
#End Region

#Region "Control Event"

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)

            ' Width is laid out only when it is not below the form minimum. With client width 800
            ' and fraMain.Left 8, the frame becomes 784 wide, and the Find and Cancel links line
            ' up with the list's right edge.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - fraMain.Left * 2
                tflvwResults.Width = fraMain.Width - tflvwResults.Left * 2
                lnkFind.Left = tflvwResults.Left + tflvwResults.Width - lnkFind.Width
                lnkCancel.Left = lnkFind.Left
            End If

            ' Leaves 8 pixels under the frame and 8 pixels between the list and the frame bottom.
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If

        Catch ex As Exception
            'Suppress the error message
        End Try
    End Sub

    Private Sub OpenEquipment()

        Dim intEquipmentID As Integer
        Dim frmEquipment As PRILAVEX.frmEquipment

        Try
            ' Reads the item's Tag as the equipment ID; with no selection this throws, and the
            ' empty Catch ignores it.
            intEquipmentID = CType(tflvwResults.SelectedItems(0).Tag, Integer)

            If ReturnForm Is Nothing Then
                frmEquipment = New PRILAVEX.frmEquipment
                frmEquipment.MdiParent = basMain.pfrmMDIMain
                frmEquipment.EquipmentID = intEquipmentID

                ' The new form is shown only if EquipmentID reads back the ID just set; otherwise
                ' it is disposed without being shown.
                If frmEquipment.EquipmentID = intEquipmentID Then
                    frmEquipment.Show()
                Else
                    frmEquipment.Dispose()
                End If
            Else
                ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to
                ' the caller.
                ReturnForm.EquipmentID = intEquipmentID
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            'Do Nothing
        Finally
            frmEquipment = Nothing

        End Try
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        'Check for enter key and if the control was fired by the listview.
        Try
            ' Enter opens the selected result only when the list has a selection and is enabled.
            If e.KeyChar = ControlChars.Cr AndAlso (tflvwResults.SelectedItems.Count <> 0 And tflvwResults.Enabled) Then
                OpenEquipment()
            End If
        Catch ex As Exception
            'Suppress error
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        MyBase.UpdateUI()

        ' Find is the AcceptButton only while filters are Modified; once a search returns rows and
        ' clears Modified, Enter no longer triggers Find.
        Me.AcceptButton = CType(IIf(Modified, Me.lnkFind, Nothing), System.Windows.Forms.IButtonControl)
        ' Cancel shows only when the form is not an MDI child, which is how it is used as a
        ' picker.
        lnkCancel.Visible = Me.MdiParent Is Nothing
        MyBase.UpdateUI()
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Restores the plain caption, which each search overwrites with result counts.
        Me.Text = "Find Equipment"
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Level 1 loads the top categories with parent ID 0. Level 2 loads children of the selected
    ''' level-one item, or just empties the combo when that item is missing or blank (ID 0); Exit
    ''' Try still runs Finally.
    ''' </summary>
    Private Sub GetEquipmentCategories(ByVal intLevel As Integer)
        Dim dtwCategories As DataTable

        Dim cboCurrent As ComboBox
        Dim cboParent As ComboBox

        Dim dtwTable As DataRow

        Dim intParentID As Integer = 0

        Dim blnLastPopulating As Boolean

        Try
            ' Saves and restores Populating so the nested level-2 reload, raised by the level-1
            ' selection change, does not end the outer load's Populating state early.
            blnLastPopulating = Populating
            Populating = True

            If intLevel = 1 Then
                cboCurrent = cboEquipmentCategory1
                cboParent = Nothing
            ElseIf intLevel = 2 Then
                cboCurrent = cboEquipmentCategory2
                cboParent = cboEquipmentCategory1
            Else
                'don't do anything
            End If

            If Not cboParent Is Nothing Then
                'get the parent ID
                If Not cboParent.SelectedItem Is Nothing Then
                    intParentID = CType(cboParent.SelectedItem, basStringUtils.ComboItem).ID
                End If

                If intParentID = 0 Then
                    cboCurrent.Items.Clear()
                    Exit Try
                End If
            End If

            dtwCategories = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).GetEquipmentCategories(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intParentID).Tables(0)

            With cboCurrent
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))

                For Each dtwTable In dtwCategories.Rows
                    ' Nz turns a null name or ID into a usable value; a null ID becomes 0 and acts
                    ' like the blank entry.
                    .Items.Add(New basStringUtils.ComboItem(basMain.Nz(dtwTable("CategoryName")), CType(basMain.Nz(dtwTable("EquipmentCategoryID"), 0), Integer)))
                Next
                .SelectedIndex = 0

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dtwTable = Nothing

            If Not dtwCategories Is Nothing Then
                dtwCategories.Dispose()
            End If

            cboCurrent = Nothing
            cboParent = Nothing

            Populating = blnLastPopulating
        End Try
    End Sub

    Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dtsResults As DataSet
        Dim intCategory1ID As Integer = 0
        Dim intCategory2ID As Integer = 0
        Dim intEquipmentStatus As Integer = 0

        Dim strLocationState As String
        Dim intMaxResults As Integer = 0

        Try


            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Each combo gives its selected ID, or 0 when nothing or the blank entry is chosen,
            ' and 0 means no filter.
            If Not Me.cboEquipmentCategory1.SelectedItem Is Nothing Then
                intCategory1ID = CType(Me.cboEquipmentCategory1.SelectedItem, basStringUtils.ComboItem).ID
            End If

            If Not Me.cboEquipmentCategory2.SelectedItem Is Nothing Then
                intCategory2ID = CType(Me.cboEquipmentCategory2.SelectedItem, basStringUtils.ComboItem).ID
            End If

            If Not Me.cboEquipmentStatus.SelectedItem Is Nothing Then
                intEquipmentStatus = CType(Me.cboEquipmentStatus.SelectedItem, basStringUtils.ComboItem).ID
            End If

            strLocationState = Me.txtLocationState.Text

            ' The subscriber argument is the user's SubscriberID when optSearchInSubscriber is
            ' checked, else 0. Number and description are trimmed, but the location state is
            ' passed as typed.
            dtsResults = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).FindEquipment(basMain.pRequestSettings, basMain.pobjUser.CompanyID, CType(IIf(Me.optSearchInSubscriber.Checked, basMain.pobjUser.SubscriberID, 0), Integer), Trim(Me.txtEquipmentNumber.Text), Trim(Me.txtEquipmentDescription.Text), intCategory1ID, intCategory2ID, intEquipmentStatus, mintDefaultDriverID, strLocationState)

            ' The MaxResults table is optional; if it or its row is missing, the swallowed error
            ' leaves intMaxResults at 0.
            Try
                intMaxResults = CType(Nz(dtsResults.Tables("MaxResults").Rows(0)("MaxResults"), 0), Integer)
            Catch ex As Exception

            End Try

            ' For example, 1 row with max 500 gives "Search Equipment (1 equipment record found,
            ' 500 max)", and 3 rows with no max gives "Search Equipment (3 equipment records
            ' found)".
            Text = "Search Equipment (" & dtsResults.Tables(0).Rows.Count & IIf(dtsResults.Tables(0).Rows.Count = 1, " equipment record", " equipment records") & " found"
            If intMaxResults = 0 Then
                Text = Text & ")"
            Else
                Text = Text & ", " & intMaxResults & " max)"
            End If

            With tflvwResults
                SetupColumnHeaders()

                .SetDataTable(dtsResults.Tables(0), New String() {"EquipmentID"})
                ' Only a non-empty result selects the first row, clears Modified and focuses the
                ' list; with no rows Find stays the AcceptButton.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    Modified = False
                    .Focus()
                End If

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dataset is disposed after binding, even on error, and UpdateUI then refreshes
            ' the AcceptButton and Cancel.
            If Not dtsResults Is Nothing Then
                dtsResults.Dispose()
            End If

            UpdateUI()
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clears Modified before the base closing logic runs, so that logic sees the form as
        ' unmodified.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub cboEquipmentCategory1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEquipmentCategory1.SelectedIndexChanged
        ' Runs on every level-one change, including the reset to the blank entry, so the
        ' sub-category list always matches its parent.
        GetEquipmentCategories(2)
    End Sub

    Private Sub lnkDefaultDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaultDriver.LinkClicked

        Dim objDriverSearch As frmDriverSearch

        Try
            objDriverSearch = New PRILAVEX.frmDriverSearch

            ' The driver search gets this form as its ReturnForm and is disposed once its modal
            ' dialog closes.
            objDriverSearch.ReturnForm = Me
            objDriverSearch.ShowDialog(Me)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDriverSearch Is Nothing Then
                objDriverSearch.Dispose()
            End If

            UpdateUI()
        End Try
    End Sub

    Public WriteOnly Property DriverID() As Integer
        Set(ByVal Value As Integer)
            Dim dtwDriverData As DataTable

            Try
                ' Stores the ID before the lookup, so the search filter applies even if the name
                ' lookup fails.
                mintDefaultDriverID = Value

                dtwDriverData = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IDrivers,BridaLin")), IDrivers).GetDriver(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintDefaultDriverID).Tables(0)

                ' The name is shown only when exactly one driver row comes back; otherwise the box
                ' is blanked.
                If dtwDriverData.Rows.Count = 1 Then
                    Me.txtDefaultDriverName.Text = dtwDriverData.Rows(0)("DriverName")
                Else
                    Me.txtDefaultDriverName.Text = ""
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                dtwDriverData = Nothing
                UpdateUI()
            End Try
        End Set

    End Property

    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        ' After the base clears the frame's fields, this restores the subscriber scope and drops
        ' the driver filter, which is not a control.
        MyBase.ClearFields(fraMain)

        optSearchInSubscriber.Checked = True
        mintDefaultDriverID = 0
    End Sub

    Public Sub SetStatus(ByVal intStatusID As BridaLin.clsTFEnums.EquipmentStatusID)
        Dim objComboItem As basStringUtils.ComboItem

        ' Selects the first status whose ID equals the enum value; if none matches, the selection
        ' is left unchanged.
        For Each objComboItem In cboEquipmentStatus.Items
            If objComboItem.ID = intStatusID Then
                cboEquipmentStatus.SelectedItem = objComboItem
                Exit Sub
            End If
        Next
    End Sub

    Private mbActivated As Boolean

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        ' Focuses the number box only on the first activation, so later reactivations keep the
        ' user's focus.
        If Not mbActivated Then
            mbActivated = True
            txtEquipmentNumber.Focus()
        End If
        MyBase.OnActivated(e)
    End Sub

#End Region

End Class
