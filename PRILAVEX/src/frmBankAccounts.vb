' Lists the company's bank accounts from the remote GL codes service in a list view and edits the
' selected row in a detail panel for adding, saving and deleting. With ReturnForm unset it is a
' maintenance screen; with ReturnForm set it becomes a picker that writes the chosen ID to
' ReturnForm.BankAccountID and closes with OK. mintBankAccountID holds the record in the panel,
' with 0 meaning none or a new one. Selecting a row refills the panel and clears Modified, and
' every save or delete reloads the list through GetBankAccounts. UpdateUI then derives the menu
' functions and control visibility from Modified, AddNew, ReturnForm and the selection.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Public Class frmBankAccounts
    Inherits frmTFBase

    ' COLUMNS
    Private Const SUBITEM_BANKNAME As Integer = 0
    Private Const SUBITEM_ACCOUNTNAME As Integer = 1
    Private Const SUBITEM_ROUTINGNUMBER As Integer = 2
    Private Const SUBITEM_ACCOUNTNUMBER As Integer = 3
    Private Const SUBITEM_NEXTCHECKNUMBER As Integer = 4

    ''' <summary>
    ''' ID of the record in the detail panel, or 0 when nothing is selected or a new account is
    ''' being entered; the Delete function and SaveBankAccount both depend on it.
    ''' </summary>
    Private mintBankAccountID As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()

    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Bank Account"
        End Get
    End Property

    ''' <summary>
    ''' Switching between maintenance and picker mode changes the caption, which controls are
    ''' visible and the layout, so the setter re-runs UpdateUI and OnResize at once.
    ''' </summary>
    Public Overrides Property ReturnForm() As Object
        Set(ByVal Value As Object)
            MyBase.ReturnForm = Value

            If MyBase.ReturnForm Is Nothing Then
                Text = "Bank Accounts"
            Else
                Text = "Select Bank Account"
            End If

            UpdateUI()
            OnResize(New System.EventArgs)
        End Set
        Get
            ReturnForm = MyBase.ReturnForm
        End Get
    End Property

    ''' <summary>
    ''' The report combo is filled before GetBankAccounts so that the selection handler, which
    ''' matches each row's APCheckReportID against the combo items, has items to match.
    ''' </summary>
    Public Sub InitializeForm()
        Dim objDataTable As DataTable
        Dim objDataRow As DataRow
        With Me
            Try


                ' Call Base Method
                MyBase.TFInitializeForm()

                MyBase.Modified = False
                mintBankAccountID = 0
                SetupColumnHeaders()


                ' Loads the reports of category "A/P Checks" for the user's company and
                ' subscriber; only the first table of the returned set is read.
                objDataTable = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReports(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "A/P Checks", False, basMain.pobjUser.UserName).Tables(0)

                With cboAPCheckReport
                    .Items.Clear()
                    ' The blank entry with ID 0 stands for no report. It matches rows whose report
                    ' ID is null, and SaveBankAccount rejects it.
                    .Items.Add(New basStringUtils.ComboItem("", 0))
                    For Each objDataRow In objDataTable.Rows
                        .Items.Add(New basStringUtils.ComboItem(CType(objDataRow.Item("ReportDescription"), String), CType(objDataRow.Item("ReportID"), Integer)))
                    Next

                    .SelectedIndex = 0
                End With

                GetBankAccounts()

            Catch ex As Exception

                ShowErrorMsg(ex, False)

            Finally

                ' The table is still Nothing if the remote call threw, hence the check before
                ' Dispose.
                If Not objDataTable Is Nothing Then
                    objDataTable.Dispose()
                End If
                objDataRow = Nothing

            End Try
        End With
    End Sub

    Public ReadOnly Property BankAccountID() As Long
        Get
            Return mintBankAccountID
        End Get
    End Property

    ''' <summary>
    ''' Discards edits. With no row selected the panel is cleared. Otherwise the selection handler
    ''' reloads the stored values and resets Modified in its Finally block.
    ''' </summary>
    Public Sub CancelBankAccount()
        Try

            If tflvwBankAccounts.SelectedItems.Count = 0 Then
                ClearFields(panBankAccount)
                Modified = False
                UpdateUI()
            Else
                tflvwBankAccounts_SelectedIndexChanged(tflvwBankAccounts, New System.EventArgs)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub SetupColumnHeaders()
        Try

            With tflvwBankAccounts
                .TFClear()

                .TFAddColumn("BankName", "Bank Name", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("AccountName", "AccountName", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("RoutingNumber", "Routing #", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("AccountNumber", "Account #", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("NextCheckNumber", "Next Check #", 100, HorizontalAlignment.Center, "ID")


            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole list, rebuilding the columns first. The rows are keyed on BankAccountID,
    ''' so each item's Tag carries that ID, which the handlers below convert back with CInt.
    ''' </summary>
    Private Sub GetBankAccounts()
        Dim objDataTable As DataTable
        With Me
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                objDataTable = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetBankAccounts(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, "", "", "", "", False, basMain.pobjUser.UserName).Tables(0)

                With tflvwBankAccounts
                    SetupColumnHeaders()
                    .SetDataTable(objDataTable, New String() {"BankAccountID"})

                    ' A non-empty list selects its first row. An empty list leaves nothing to
                    ' show, so the panel and ID are reset here directly.
                    If .Items.Count > 0 Then
                        .PickItem(0)
                    Else
                        ClearFields(panBankAccount)
                        mintBankAccountID = 0
                        Modified = False
                    End If

                End With

            Catch ex As Exception

                ShowErrorMsg(ex, False)

            Finally

                If Not objDataTable Is Nothing Then
                    objDataTable.Dispose()
                End If
                ' Runs even when loading fails, so the menu state still matches whatever the list
                ' now holds.
                UpdateUI()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        End With
    End Sub

    Public Sub DeleteBankAccount()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' No is the default button, so pressing Enter keeps the account.
            If MsgBox("Are you sure you want to delete this bank account?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The list is reloaded on both outcomes so it shows the server's current data. On a
            ' false result, the exception raised afterwards reaches the catch block and is shown
            ' as an error message.
            If CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).DeleteBankAccount(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintBankAccountID, basMain.pobjUser.UserName) Then
                GetBankAccounts()
            Else
                GetBankAccounts()
                Throw New Exception("An error occurred deleting bank account.")
            End If



        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

    End Sub

    ' *************************************************************************************************************
    ' Sets the application functions and the visibility and enabled state of the controls based on the form's
    '   mode (selection or maintenance), whether a record is being added and whether the form has been modified.
    ' ***********************************************************************
    Public Overrides Sub UpdateUI()
        Try

            With basMain.pfrmMDIMain
                ' Set New, Save, Delete, Print and Undo buttons
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", MyBase.Modified And Not MyBase.IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", MyBase.Modified)
                ' Delete needs a record in the panel (non-zero ID) and a form that is not
                ' read-only.
                .SetApplicationFunction("File.Delete", (mintBankAccountID <> 0) And Not MyBase.IsReadOnly)
            End With

            ' True while editing or while a row is selected. Through the DeadScreen setter this
            ' enables the detail panel's controls, so with no selection and no edit they stay
            ' disabled.
            DeadScreen = (Modified Or tflvwBankAccounts.SelectedItems.Count > 0)

            lnkSave.Text = IIf(Modified, "Save", "Ok")

            ' The Save, Add New and Cancel links exist only for picker mode, where the form has no
            ' menu of its own.
            lnkSave.Visible = (Not ReturnForm Is Nothing)
            lnkAddNew.Visible = (Not ReturnForm Is Nothing)
            lnkCancel.Visible = (Not ReturnForm Is Nothing)

            ' In picker mode the detail panel stays hidden until the user adds a new account.
            panBankAccount.Visible = (AddNew Or ReturnForm Is Nothing)
            ' The list is locked while there are unsaved edits, so the user cannot switch rows and
            ' lose them silently.
            tflvwBankAccounts.Enabled = Not Modified


            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub NewBankAccount()
        Try

            If Modified Then
                If MsgBox("Abandon Changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' ID 0 tells the service to create a new record on save. AddNew shows the panel in
            ' picker mode, and OnResize shortens the list to make room for it.
            mintBankAccountID = 0
            ClearFields(panBankAccount)
            AddNew = True
            Modified = True
            UpdateUI()
            OnResize(New System.EventArgs)
            txtBankName.Focus()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the account name and then the report, calls the service and reselects the saved
    ''' row. Example: a new account is sent with ID 0; if the service returns 42, the list is
    ''' reloaded and the item tagged "42" is picked.
    ''' </summary>
    Public Sub SaveBankAccount()
        Dim intBankAccountID As Integer
        Dim intAPCheckReportID As Integer

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes)
                If Trim(txtAccountName.Text) = "" Then
                    Throw New Exception("Please enter an account name.")
                End If

                If cboAPCheckReport.SelectedItem Is Nothing Then
                    intAPCheckReportID = 0
                Else
                    intAPCheckReportID = CType(cboAPCheckReport.SelectedItem, basStringUtils.ComboItem).ID
                End If

                ' Catches both an empty selection and the blank ID-0 entry.
                If intAPCheckReportID = 0 Then
                    Throw New Exception("Please select an A/P check report.")
                End If

                ' Convert.ToInt32 on the decimal rounds to the nearest integer, with ties going to
                ' the even number: 7.5 becomes 8 and 6.5 becomes 6.
                intBankAccountID = .SaveBankAccount(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintBankAccountID, Trim(txtBankName.Text), Trim(txtRoutingNumber.Text), Trim(txtAccountName.Text), Trim(txtAccountNumber.Text), Convert.ToInt32(tfdecNextCheckNumber.Value), chkPrintCheckNumberFirst.Checked, intAPCheckReportID, basMain.pobjUser.UserName)
                GetBankAccounts()

                tflvwBankAccounts.PickItem(intBankAccountID.ToString)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills the panel from the selected row's DataRow. Any selection other than exactly one row
    ''' clears the panel and sets the ID to 0.
    ''' </summary>
    Private Sub tflvwBankAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwBankAccounts.SelectedIndexChanged
        Dim objDataRow As DataRow
        Dim blnOldPopulating As Boolean
        Dim objItem As basStringUtils.ComboItem
        Try
            ' The previous Populating value is restored in Finally rather than forced to False, so
            ' a call made while another populate is running leaves the outer state intact.
            blnOldPopulating = Populating
            Populating = True
            If tflvwBankAccounts.SelectedItems.Count = 1 Then
                objDataRow = tflvwBankAccounts.GetItem(CType(tflvwBankAccounts.SelectedItems(0).Tag, String))
                If objDataRow Is Nothing Then Throw New Exception("Row not found in underlying data set.")
                With objDataRow

                    txtBankName.Text = Nz(.Item("BankName"))
                    txtAccountName.Text = Nz(.Item("AccountName"))
                    txtRoutingNumber.Text = Nz(.Item("RoutingNumber"))
                    txtAccountNumber.Text = Nz(.Item("AccountNumber"))
                    tfdecNextCheckNumber.Value = CDec(Nz(.Item("NextCheckNumber"), 0))
                    ' If no combo item carries the row's report ID, the combo keeps its previous
                    ' selection. A null ID is turned into 0 by Nz and selects the blank entry.
                    For Each objItem In cboAPCheckReport.Items
                        If Nz(.Item("APCheckReportID"), 0) = objItem.ID Then
                            cboAPCheckReport.SelectedItem = objItem
                            Exit For
                        End If
                    Next
                    chkPrintCheckNumberFirst.Checked = CBool(Nz(.Item("PrintCheckNumberFirst"), False))

                    mintBankAccountID = CInt(tflvwBankAccounts.SelectedItems(0).Tag)
                End With
            Else
                ClearFields(panBankAccount)
                mintBankAccountID = 0
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = blnOldPopulating
            ' Loading a row never counts as an edit, even if the field assignments above raised
            ' change events.
            Modified = False
            UpdateUI()
        End Try
    End Sub


    ' *************************************************************************************************************
    ' Handle form resizing to accommodate all actively visible controls
    ' ***********************************************************************
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' The list and panel share the frame's inner width. Cancel sits 8 pixels in from the
        ' frame's right edge, and Save sits 12 pixels left of Cancel.
        Try

            MyBase.OnResize(e)
            If ResizeFormWidth >= MinimumSize.Width Then
                ' fraMain occupies entire width of the form
                fraMain.Width = ClientSize.Width - fraMain.Left * 2

                tflvwBankAccounts.Width = fraMain.Width - tflvwBankAccounts.Left * 2
                panBankAccount.Width = tflvwBankAccounts.Width
                lnkCancel.Left = fraMain.Left + fraMain.Width - 8 - lnkCancel.Width
                lnkSave.Left = lnkCancel.Left - 12 - lnkSave.Width

            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                If ReturnForm Is Nothing Then
                    fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                Else
                    ' Picker mode leaves 5 pixels, the link height and 5 more below the frame.
                    ' Example: client height 400, frame top 10, link height 15 gives a frame
                    ' height of 400-5-15-5-10 = 365.
                    fraMain.Height = Me.ClientRectangle.Height - 5 - lnkSave.Height - 5 - fraMain.Top
                End If
                ' Space the list and the detail panel out vertically
                If AddNew Or ReturnForm Is Nothing Then
                    ' When the panel is visible, the list gives up the panel's height plus two
                    ' 8-pixel gaps. Otherwise it fills the frame down to an 8-pixel margin.
                    tflvwBankAccounts.Height = fraMain.Height - 8 - panBankAccount.Height - 8 - tflvwBankAccounts.Top
                Else
                    tflvwBankAccounts.Height = fraMain.Height - 8 - tflvwBankAccounts.Top
                End If

                panBankAccount.Top = tflvwBankAccounts.Top + tflvwBankAccounts.Height + 8

                ' Cancel, save and add new links
                lnkSave.Top = fraMain.Top + fraMain.Height + 5
                lnkCancel.Top = lnkSave.Top
                lnkAddNew.Top = lnkSave.Top

            End If

        Catch ex As Exception
            ' Need to catch exceptions for form resize
        End Try
    End Sub

    Private Sub lnkAddNew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        NewBankAccount()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Cancel first discards pending edits and leaves the form open; a second Cancel with
        ' nothing modified closes it with DialogResult.Cancel.
        If Modified Then
            CancelBankAccount()
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Acts as Save while there are edits. Without edits it acts as OK, which needs a selected row
    ''' whose ID is passed to ReturnForm through a late-bound call that Option Strict Off allows.
    ''' </summary>
    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            If Modified Then
                SaveBankAccount()
            Else
                If tflvwBankAccounts.SelectedItems.Count = 0 Then
                    Throw New Exception("Please select a bank account from the list")
                End If

                ReturnForm.BankAccountID = CInt(tflvwBankAccounts.SelectedItems(0).Tag)
                DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Friend Overrides Property DeadScreen() As Boolean
        Get
            Return MyBase.DeadScreen
        End Get
        Set(ByVal Value As Boolean)
            ' Returns early when the value is unchanged, so the panel's controls are not
            ' re-enabled or disabled needlessly.
            If Value = MyBase.DeadScreen Then
                Exit Property
            End If


            SetControlsEnabled(panBankAccount, Value)
            MyBase.DeadScreen = Value

        End Set
    End Property

    ''' <summary>
    ''' In picker mode, activating exactly one row returns its ID and closes the form, the same as
    ''' the OK path of the Save link. In maintenance mode it does nothing.
    ''' </summary>
    Private Sub tflvwBankAccounts_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (ReturnForm Is Nothing) Then
            If tflvwBankAccounts.SelectedItems.Count = 1 Then
                ReturnForm.BankAccountID = CInt(tflvwBankAccounts.SelectedItems(0).Tag)
                DialogResult = DialogResult.OK
            End If
        End If
    End Sub
End Class
