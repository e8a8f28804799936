' Maintains a company's GL codes, and also serves as a picker that hands a chosen code back to a
' calling form. Codes are fetched from a remote IGLCodes service and shown in a list view.
' Choosing a row loads its values into the edit panel. Save, delete and new all end by reloading
' the list and calling UpdateUI, which sets the menu commands, the link captions and which
' controls are enabled. Setting ReturnForm switches the form between maintenance mode and picker
' mode, and OnResize lays the controls out differently for each mode.
Option Compare Text
Option Explicit On 

Public Class frmGLCodes
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Subitem indexes into a list row; they must follow the column order added in
    ''' SetupColumnHeaders.
    ''' </summary>
    Private Const SUBITEM_GLCODE As Integer = 0
    Private Const SUBITEM_GLCODEDESCRIPTION As Integer = 1
    Private Const SUBITEM_LOADINVOICETYPE As Integer = 2
    Private Const SUBITEM_DEBITACCOUNT As Integer = 3
    Private Const SUBITEM_CREDITACCOUNT As Integer = 4

    ''' <summary>
    ''' ID of the code loaded in the panel; 0 when nothing is loaded or a new code is being entered,
    ''' which also disables File.Delete.
    ''' </summary>
    Private mintGLCodeID As Integer
    ''' <summary>
    ''' Either "Charge" or "Cost", taken from the last row viewed; NewGLCode uses it to preselect
    ''' the type option. It starts as "Charge".
    ''' </summary>
    Private mstrLastLoadInvoiceType As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call InitializeForm()

    End Sub

#End Region

    Public ReadOnly Property PolicyName() As String
        Get
            Return "GL Codes"
        End Get
    End Property

    ''' <summary>
    ''' A non-null value puts the form in picker mode: the Save/Add/Cancel links are shown and the
    ''' edit panel only appears while adding. Null keeps the full maintenance layout.
    ''' </summary>
    Public Overrides Property ReturnForm() As Object

        Set(ByVal Value As Object)
            MyBase.ReturnForm = Value
            If ReturnForm Is Nothing Then
                Me.Text = "GL Codes"
            Else
                Me.Text = "Select GL Code"
            End If

            'Update the user
            Call UpdateUI()
            ' Re-runs the layout because the list and frame heights depend on ReturnForm.
            OnResize(New System.EventArgs)
        End Set

        Get
            Return MyBase.ReturnForm
        End Get

    End Property

    Sub InitializeForm()

        Try
            Call TFInitializeForm()

            Me.Modified = False
            mintGLCodeID = 0
            Me.Text = "GL Codes"

            mstrLastLoadInvoiceType = "Charge"
            'Setup all the column headers
            Call SetupColumnHeaders()

            'Populate the list of all GL codes
            Call GetGLCodes()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public ReadOnly Property GLCodeID() As Long
        Get
            Return mintGLCodeID
        End Get
    End Property

    ''' <summary>
    ''' With no selection the panel is blanked; otherwise the selection handler reloads the panel
    ''' from the row, which also resets Modified.
    ''' </summary>
    Public Sub CancelGLCode()
        Try

            If tflvwGLCodes.SelectedItems.Count = 0 Then
                'No GL code is selected, clear all the fields
                ClearFields(Me.panGLCode)
                Me.Modified = False

                'Update the application's view.
                UpdateUI()

            Else
                'Repopulate our fields to represent the currently selected GL code
                tflvwGLCodes_SelectedIndexChanged(tflvwGLCodes, New System.EventArgs)

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        Try
            With Me.tflvwGLCodes
                .TFClear()

                .TFAddColumn("GLCode", "GL Code", 100, System.Windows.Forms.HorizontalAlignment.Left, "")
                .TFAddColumn("GLCodeDescription", "GL Code Description", 100, System.Windows.Forms.HorizontalAlignment.Left, "")
                .TFAddColumn("CustomerOrCarrier", "Type", 80, System.Windows.Forms.HorizontalAlignment.Left, "")
                .TFAddColumn("DebitAccount", "Debit Acct", 100, System.Windows.Forms.HorizontalAlignment.Left, "")
                .TFAddColumn("CreditAccount", "Credit Acct", 100, System.Windows.Forms.HorizontalAlignment.Left, "")

            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the columns and rows from the service result; the "GLCodeID" key column feeds the
    ''' item Tag that other methods read back with CInt(.Tag).
    ''' </summary>
    Private Sub GetGLCodes()
        Dim objGLCodes As BridaLin.IGLCodes
        Dim dt As System.Data.DataTable

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            objGLCodes = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes)

            dt = objGLCodes.GetGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

            With Me.tflvwGLCodes

                Call SetupColumnHeaders()

                .SetDataTable(dt, New String() {"GLCodeID"})

                ' An empty result resets the panel and the ID directly, because no row exists to
                ' drive the selection handler.
                If .Items.Count > 0 Then
                    .PickItem(0)
                Else
                    ClearFields(Me.panGLCode)
                    mintGLCodeID = 0
                    Me.Modified = False
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs even when the fetch failed, so dt may be Nothing here.
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            UpdateUI()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The confirmation defaults to No. The list is reloaded whether or not the service reports
    ''' success, so a failed delete still shows the server's current rows before the error message.
    ''' </summary>
    Public Sub DeleteGLCode()
        Dim objGLCodes As BridaLin.IGLCodes

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If MsgBox("Are you sure you want to delete this GL code?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            objGLCodes = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes)

            'Try to delete the current GL code
            If objGLCodes.DeleteGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintGLCodeID, pobjUser.UserName) Then
                'delete was successful.  Refresh the listview
                GetGLCodes()

            Else
                'Refresh the listview so that non approved changes go away.
                GetGLCodes()

                'Raise an error
                Throw New Exception("An error occurred deleting GL code.")

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Recomputes every UI state from Modified, IsReadOnly, mintGLCodeID, ReturnForm and AddNew, so
    ''' it is called after any of them change.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            Dim p As frmMDIMain = pfrmMDIMain

            p.SetApplicationFunction("File.New", Not Me.Modified)
            p.SetApplicationFunction("File.Open", False)
            p.SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
            p.SetApplicationFunction("File.Print", False)
            p.SetApplicationFunction("File.Undo", Me.Modified)
            p.SetApplicationFunction("File.Delete", Me.mintGLCodeID <> 0 And Not Me.IsReadOnly)

            ' Keeps the edit panel enabled while editing or while a row is selected (see the
            ' DeadScreen setter); with nothing selected and no edits the panel is locked.
            Me.DeadScreen = Me.Modified Or Me.tflvwGLCodes.SelectedItems.Count > 0

            ' In picker mode the same link either saves pending edits or confirms the selection,
            ' so its caption follows Modified.
            lnkSave.Text = CStr(IIf(Modified, "Save", "Ok"))

            lnkSave.Visible = (ReturnForm IsNot Nothing)
            lnkAddNew.Visible = (ReturnForm IsNot Nothing)
            lnkCancel.Visible = (ReturnForm IsNot Nothing)
            panGLCode.Visible = AddNew Or ReturnForm Is Nothing

            ' A charge's first account field is the A/R account and its second the income
            ' category; a cost uses the A/P account and the expense category.
            If Me.optCharge.Checked Then
                lblAccountName.Text = "A/R Account Name"
                lblSubAccountName.Text = "Income Category"
            Else
                lblAccountName.Text = "A/P Account Name"
                lblSubAccountName.Text = "Expense Category"
            End If
            ' Locking the list while dirty forces a save or cancel before another row can be
            ' chosen.
            tflvwGLCodes.Enabled = Not Modified

            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Sub NewGLCode()

        Try
            If Me.Modified Then
                If MsgBox("Abandon Changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' An ID of 0 is what SaveGLCode passes when a new code is being entered.
            mintGLCodeID = 0
            ClearFields(Me.panGLCode)
            AddNew = True
            Modified = True
            UpdateUI()

            If mstrLastLoadInvoiceType = "Cost" Then
                optCost.Checked = True
            Else
                optCharge.Checked = True
            End If

            ' AddNew is now true, so the layout shrinks the list to make room for the edit panel.
            OnResize(New System.EventArgs())
            txtGLCode.Focus()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Both text checks run before any save call, and their exceptions are shown by the Catch.
    ''' Modified is left unchanged, so the user's edits stay in place.
    ''' </summary>
    Public Sub SaveGLCode()
        Dim lngNewGLCodeID As Integer
        Dim objGLCodes As BridaLin.IGLCodes

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            objGLCodes = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes)

            If Trim(txtGLCode.Text) = "" Then
                Throw New Exception("Please enter a GL code.")
            End If

            If Trim(txtGLCodeDescription.Text) = "" Then
                Throw New Exception("Please enter a description for the GL code.")
            End If


            ' The two account boxes are passed in swapped order for costs. This mirrors the
            ' selection handler, where a cost's first box comes from the credit column and its
            ' second from the debit column.
            If Me.optCharge.Checked Then
                lngNewGLCodeID = objGLCodes.SaveGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintGLCodeID, Trim(txtGLCode.Text), _
                                                        Trim(txtGLCodeDescription.Text), "Charge", Trim(txtAccountName.Text), Trim(txtSubAccountName.Text), pobjUser.UserName)
            Else
                lngNewGLCodeID = objGLCodes.SaveGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintGLCodeID, Trim(txtGLCode.Text), _
                                                       Trim(txtGLCodeDescription.Text), "Cost", Trim(txtSubAccountName.Text), Trim(txtAccountName.Text), pobjUser.UserName)
            End If

            'Reload the list of GL codes for this account
            GetGLCodes()

            'Pick the new GL code in the list
            Me.tflvwGLCodes.PickItem(lngNewGLCodeID.ToString())

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objGLCodes = Nothing
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the single selected row into the panel. Populating is saved and restored around the
    ''' copy, and Modified is forced to False at the end, so freshly loaded values never count as
    ''' edits.
    ''' </summary>
    Private Sub tflvwGLCodes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwGLCodes.SelectedIndexChanged
        Dim lboldPopulating As Boolean

        Try

            lboldPopulating = Populating
            Populating = True

            ' Late-bound on sender; any selection count other than one clears the panel instead.
            If sender.selecteditems.count = 1 Then
                With sender.selecteditems(0)
                    txtGLCode.Text = .Subitems(SUBITEM_GLCODE).Text
                    txtGLCodeDescription.Text = .Subitems(SUBITEM_GLCODEDESCRIPTION).Text

                    ' A row whose type column reads "Customer" is treated as a charge. Any other
                    ' value is treated as a cost, which swaps which account column fills which
                    ' box.
                    If .subitems(SUBITEM_LOADINVOICETYPE).text = "Customer" Then
                        mstrLastLoadInvoiceType = "Charge"
                        optCharge.Checked = True
                        txtAccountName.Text = .subitems(SUBITEM_DEBITACCOUNT).text
                        txtSubAccountName.Text = .subitems(SUBITEM_CREDITACCOUNT).text
                    Else
                        mstrLastLoadInvoiceType = "Cost"
                        optCost.Checked = True
                        txtAccountName.Text = .subitems(SUBITEM_CREDITACCOUNT).text
                        txtSubAccountName.Text = .subitems(SUBITEM_DEBITACCOUNT).text
                    End If

                    mintGLCodeID = CInt(sender.SelectedItems(0).tag)
                End With
            Else

                ClearFields(Me.panGLCode)
                mintGLCodeID = 0

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            Me.Populating = lboldPopulating
            Me.Modified = False
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Resizes only when the base reports at least the minimum size. Example: client width 600 and
    ''' fraMain.Left 8 give a frame width of 600 - 16 = 584. With the list at Left 8, the list width
    ''' is 584 - 16 = 568, and the panel matches it.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try

            Call MyBase.OnResize(e)

            If MyBase.ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraMain.Width = Me.ClientSize.Width - (Me.fraMain.Left * 2)
                Me.tflvwGLCodes.Width = fraMain.Width - (tflvwGLCodes.Left * 2)
                Me.panGLCode.Width = Me.tflvwGLCodes.Width

                lnkCancel.Left = fraMain.Left + fraMain.Width - 8 - lnkCancel.Width
                lnkSave.Left = lnkCancel.Left - 12 - lnkSave.Width

                Me.txtGLCodeDescription.Width = Me.panGLCode.Width - 8 - Me.txtGLCodeDescription.Left

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then

                ' Picker mode reserves a strip below the frame for the links: 5 px, the link
                ' height, then 5 px more.
                If ReturnForm Is Nothing Then
                    Me.fraMain.Height = Me.ClientRectangle.Height - Me.fraMain.Top - 8
                Else
                    Me.fraMain.Height = Me.ClientRectangle.Height - 5 - Me.lnkSave.Height - 5 - Me.fraMain.Top
                End If

                ' The panel sits under the list only while it is visible, matching the rule for
                ' panGLCode.Visible in UpdateUI; otherwise the list takes the frame's full height.
                If AddNew Or (ReturnForm Is Nothing) Then
                    Me.tflvwGLCodes.Height = Me.fraMain.Height - 8 - Me.panGLCode.Height - 8 - Me.tflvwGLCodes.Top
                Else
                    Me.tflvwGLCodes.Height = Me.fraMain.Height - 8 - Me.tflvwGLCodes.Top
                End If

                Me.panGLCode.Top = Me.tflvwGLCodes.Top + Me.tflvwGLCodes.Height + 8

                lnkSave.Top = fraMain.Top + fraMain.Height + 5
                lnkCancel.Top = lnkSave.Top
                lnkAddNew.Top = lnkSave.Top

            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub lnkAddNew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        NewGLCode()
    End Sub

    ''' <summary>
    ''' A first click with pending edits only reverts them. With no edits, the click closes the
    ''' picker with Cancel.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        If Me.Modified Then
            CancelGLCode()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try

            If Me.Modified Then
                SaveGLCode()
            Else
                If tflvwGLCodes.SelectedItems.Count = 0 Then
                    Throw New Exception("Please select a GL code from the list")
                Else
                    'Set the GL Code ID in the return form
                    CType(ReturnForm, Object).GLCodeID = CInt(tflvwGLCodes.SelectedItems(0).Tag)

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' SetControlsEnabled runs only when the value actually changes, so repeated UpdateUI calls
    ''' don't re-walk the panel's controls.
    ''' </summary>
    Friend Overrides Property DeadScreen() As Boolean
        Get
            Return MyBase.DeadScreen
        End Get
        Set(ByVal Value As Boolean)
            If Value <> MyBase.DeadScreen Then
                'Enable/Disable all the forms controls.
                SetControlsEnabled(Me.panGLCode, Value)
                MyBase.DeadScreen = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Double-clicking or activating a row confirms it straight away, but only in picker mode and
    ''' with exactly one row selected.
    ''' </summary>
    Private Sub tflvwGLCodes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwGLCodes.ItemActivate
        If Not Me.ReturnForm Is Nothing Then
            If tflvwGLCodes.SelectedItems.Count = 1 Then
                CType(Me.ReturnForm, Object).GLCodeID = CInt(tflvwGLCodes.SelectedItems(0).Tag)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
End Class
