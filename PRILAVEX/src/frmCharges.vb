' Maintains charge codes through a remote lookups service and a list view of charges.
' InitializeForm fills the charge type combo and calls GetCharges, which rebuilds the list and
' selects the first row. Selecting a row copies its subitems into the edit controls and records
' its id in mintChargeID. NewCharge, SaveCharge, DeleteCharge and CancelCharge change that id and
' the Modified flag, and each path ends with UpdateUI recomputing menu and control enablement.
' Populating is raised while the list loads so that ItemCheck saves a user's frequent-charge
' choice only for real clicks. Option Compare Text makes the string tests below, such as the "0"
' company check, case-insensitive.
Option Compare Text

Public Class frmCharges
    ''' <summary>
    ''' Id of the charge being edited, read from the selected item's Tag. 0 means a new charge or no
    ''' selection; SaveCharge and DeleteCharge send it to the service, and a nonzero value is
    ''' required to enable Delete.
    ''' </summary>
    Private mintChargeID As Integer
    ''' <summary>
    ''' Subitem indexes follow the column order added in SetupColumnHeaders. The selection handler
    ''' uses the literal indexes 1, 3, 5 and 4 for the same columns, so moving a column means
    ''' updating both places.
    ''' </summary>
    Private Const SUBITEM_CHARGEVISIBILITY As Integer = 0         '   0 Frequent? true/false
    Private Const SUBITEM_CHARGECODE As Integer = 1                 '   1 ChargeCode
    Private Const SUBITEM_CHARGECODESOURCE As Integer = 2          '   2 ChargeCodeSource
    Private Const SUBITEM_CHARGEDESCRIPTION As Integer = 3        '   3 ChargeDesc
    Private Const SUBITEM_CHARGETYPE As Integer = 4                  '   4 ChargeType
    Private Const SUBITEM_EXPORTCHARGECODE As Integer = 5           '   5 Export
    Private Const SUBITEM_COMPANYID As Integer = 6                  '   6 CompanyID  

    ''' <summary>
    ''' Two versus three spaces: both look blank, yet the check column's text still differs by
    ''' checked state. ItemCheck writes one or the other.
    ''' </summary>
    Private Const HIDDEN_SHOW_TEXT As String = "  "
    Private Const HIDDEN_NOSHOW_TEXT As String = "   "

    ''' <summary>
    ''' InitializeForm must follow InitializeComponent because it fills controls the designer
    ''' creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   The name of the policy this form implements
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public ReadOnly Property PolicyName() As String
        Get
            Return "Charges"
        End Get
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Any initialization that needs to be done for this form
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub InitializeForm()
        ' TFInitializeForm runs before Modified is cleared and the lists are filled. Errors are
        ' only shown, so the form can open with an empty combo or list.
        Try
            TFInitializeForm()

            Modified = False

            'Populate the dropdowns
            Dim dsTypes As DataSet = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetChargeTypes(pRequestSettings)
            Dim drTypes As DataRow
            With cboChargeType
                ' Each ChargeType value becomes one combo entry, which SaveCharge later requires
                ' to be non-empty.
                For Each drTypes In dsTypes.Tables("ChargeTypes").Rows
                    .Items.Add(drTypes("ChargeType"))
                Next drTypes

            End With


            'Let's setup the columnheaders for the Charge Codes listview
            SetupColumnHeaders()

            'get the charges (and fill the listview)
            GetCharges()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   The ID of the selected charge
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public ReadOnly Property ChargeID() As Long
        Get
            ' Widens the Integer field to Long; 0 when nothing is selected or a new charge is
            ' pending.
            Return mintChargeID
        End Get
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Cancel changes made to the charge
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub CancelCharge()
        Dim ea As EventArgs

        Try
            ea = New EventArgs

            ' With no selection there is no row to reload from, so the form goes back to a blank,
            ' unmodified state.
            If tflvwCharges.SelectedItems.Count = 0 Then
                'Seems to have cleared everything out. Start all over
                ClearFields(Me)
                Modified = False
                UpdateUI()
            Else
                ' Re-running the selection handler reloads the fields from the selected row,
                ' discarding edits and resetting Modified.
                tflvwCharges_SelectedIndexChanged(tflvwCharges, ea)
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ea = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every column from scratch; GetCharges calls this before each reload.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Try
            With tflvwCharges
                .TFClear()
                .CheckedColumnName = "IsChecked"
                .TFAddColumn("IsChecked", "Frequent?", 70, HorizontalAlignment.Left, "Blank")
                .TFAddColumn("ChargeCode", "Charge Code", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("ChargeCodeSource", "Source", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("ChargeDescription", "Charge Description", 300, HorizontalAlignment.Left, "")
                .TFAddColumn("ChargeType", "Type", 80, HorizontalAlignment.Center, "")
                ' The export column takes what is left after 400 pixels; a 700-pixel list gives it
                ' 300.
                .TFAddColumn("ExportChargeCode", "Export Code", .Width - 400, HorizontalAlignment.Left, "")
                'Need this for granting access
                .TFAddColumn("CompanyID", "CompanyID", 0, HorizontalAlignment.Left, "ID")
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Get the charges and fill the listview
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub GetCharges()
        ' Reloads all charges from the service and selects the first, or clears the form when none
        ' come back.
        Dim dtCharges As DataTable = Nothing
        Dim blnAlreadyPopulating As Boolean

        Try
            ' The caller's Populating value is kept and restored in Finally rather than forced to
            ' False, so a call made while another load is running doesn't end that load's guard
            ' early.
            blnAlreadyPopulating = Populating
            Populating = True
            Cursor.Current = Cursors.WaitCursor

            dtCharges = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, True).Tables(0)
            With tflvwCharges
                SetupColumnHeaders()
                ' ChargeID is the key column; the rest of the form reads a row's charge id from
                ' its Tag and picks rows by that id as text.
                .SetDataTable(dtCharges, New String() {"ChargeID"})
                If .Items.Count > 0 Then
                    .PickItem(0)
                Else
                    ClearFields(Me)
                    Modified = False
                    ' With an empty list no row can be picked, so the id is zeroed here to keep
                    ' Delete disabled.
                    mintChargeID = 0
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dtCharges Is Nothing Then
                ' The table is disposed only after SetDataTable has copied it into the list view.
                dtCharges.Dispose()
            End If
            Cursor.Current = Cursors.Default
            Populating = blnAlreadyPopulating
            ' Runs even when the fetch fails, so the menus always match the final state.
            UpdateUI()
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   delete the charge
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub DeleteCharge()
        Try
            Cursor.Current = Cursors.WaitCursor

            'Now, lets be sure they want to delete that record
            If MsgBox("Are you sure you want to delete this charge?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).DeleteCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintChargeID, pobjUser.UserName) = True Then
                'If everything worked, repopulate the list
                GetCharges()
            Else
                ' The list is reloaded before throwing, so the user sees current data behind the
                ' error message.
                GetCharges()
                Throw New System.Exception("An error occurred deleting charge.")
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Do some updates to the UI
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub UpdateUI()
        Try
            Dim blnIsPRILAVEXCharge As Boolean = False
            Dim objMdiMain As frmMDIMain

            ' A selection with a nonzero id is needed before the hidden company column is read.
            If tflvwCharges.SelectedItems.Count > 0 And mintChargeID <> 0 Then
                'If the company id subitem is 0, then we've selected a PRILAVEX charge
                If tflvwCharges.SelectedItems(0).SubItems(SUBITEM_COMPANYID).Text = "0" Then blnIsPRILAVEXCharge = True
            End If

            'Set the properties at the MDI level
            objMdiMain = pfrmMDIMain
            objMdiMain.SetApplicationFunction("File.New", Not Modified)
            objMdiMain.SetApplicationFunction("File.Open", False)
            ' Save needs both an edit in progress and a writable form.
            objMdiMain.SetApplicationFunction("File.Save", ((Modified And Not IsReadOnly)))
            objMdiMain.SetApplicationFunction("File.Print", False)
            objMdiMain.SetApplicationFunction("File.Undo", Modified)
            ' For example, a selected charge whose CompanyID subitem is "0" keeps Delete off even
            ' when the form is writable.
            objMdiMain.SetApplicationFunction("File.Delete", (mintChargeID <> 0 And Not IsReadOnly And Not blnIsPRILAVEXCharge))

            MyBase.UpdateUI()

            ' Code, description and type are locked for those company-0 charges, while the export
            ' code below stays editable for any selected row.
            txtChargeCode.Enabled = ((Modified Or tflvwCharges.SelectedItems.Count > 0) And Not blnIsPRILAVEXCharge)
            txtChargeDescription.Enabled = ((Modified Or tflvwCharges.SelectedItems.Count > 0) And Not blnIsPRILAVEXCharge)
            cboChargeType.Enabled = ((Modified Or tflvwCharges.SelectedItems.Count > 0) And Not blnIsPRILAVEXCharge)

            txtExportChargeCode.Enabled = (Modified Or tflvwCharges.SelectedItems.Count > 0)
            ' The list is disabled during an edit, so the user must save or cancel before
            ' switching rows.
            tflvwCharges.Enabled = Not Modified

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Create a new charge
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub NewCharge()
        Try
            'If we are currently modifying, prompt the user to abandon changes prior to clearing form
            If Modified Then
                If MsgBox("Abandon Changes?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) _
                    = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' A zero id makes SaveCharge send 0 for the charge and keeps UpdateUI from treating
            ' the blank form as a company-0 charge.
            mintChargeID = 0

            ClearFields(Me)
            ' Marking the form modified enables the edit fields without a selection and disables
            ' the list until save or cancel.
            Modified = True
            UpdateUI()

            txtChargeCode.Focus()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Save the charge
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub SaveCharge()
        'Responsible for saving a charge
        Dim lngChargeID As Integer
        Dim objChargeCodes As BridaLin.ILookups

        Try
            Cursor.Current = Cursors.WaitCursor

            objChargeCodes = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

            'Do some validation first
            If txtChargeCode.Text = "" Then Throw New Exception("Charge code required.")
            ' A failed check throws into the Catch below, so nothing is sent and the edits stay in
            ' place for correction.
            If cboChargeType.Text = "" Then Throw New Exception("Please choose a charge type.")

            'If everything checks out.....
            lngChargeID = objChargeCodes.SaveCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintChargeID, Trim(txtChargeCode.Text), Trim(txtChargeDescription.Text), Trim(txtExportChargeCode.Text), cboChargeType.Text, pobjUser.UserName)

            'Now, repopulate the listview and select the saved charge
            GetCharges()
            ' GetCharges first picks row 0; this then moves the selection to the charge just
            ' saved.
            tflvwCharges.PickItem(CStr(lngChargeID))

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' sender is late-bound, which is why the lower-case member names resolve at run time.
    ''' </summary>
    Private Sub tflvwCharges_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwCharges.SelectedIndexChanged
        Try

            'Ok- an item has been selected. Show the code information
            If sender.selecteditems.count > 0 Then
                ' Populating is raised while the fields are filled, and Modified is then cleared,
                ' so loading a row doesn't count as an edit. When the selection becomes empty, the
                ' fields and id keep their previous values.
                Populating = True
                txtChargeCode.Text = sender.SelectedItems(0).Subitems(1).Text
                txtChargeDescription.Text = sender.SelectedItems(0).Subitems(3).Text
                txtExportChargeCode.Text = sender.SelectedItems(0).Subitems(5).Text
                cboChargeType.Text = sender.SelectedItems(0).Subitems(4).Text

                ' The Tag holds the charge id and is converted implicitly to Integer.
                mintChargeID = sender.SelectedItems(0).tag
                Modified = False
                Populating = False
                UpdateUI()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Maintain the nice look and feel when resizing the form.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            ' The base resize runs first; the layout below applies only while the form is at or
            ' above its minimum size in each direction.
            MyBase.OnResize(e)
            ' Under Mono the base form's designer size raises Resize before this form's controls exist.
            If tflvwCharges Is Nothing Then Exit Sub
            'Do not allow to size smaller than the minimum
            'Height: 336
            'Width: 504
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal side margins. With a client width of 600 and Left 8, the list
                ' becomes 584 wide.
                tflvwCharges.Width = Me.ClientSize.Width - (2 * tflvwCharges.Left)

                'This one is a little different
                panCharges.Width = tflvwCharges.Width

                txtChargeDescription.Width = panCharges.Width - 8 - txtChargeDescription.Left

                ' The export code box is right-aligned to the description's right edge, with its
                ' label 8 pixels to its left.
                txtExportChargeCode.Left = txtChargeDescription.Left + txtChargeDescription.Width - txtExportChargeCode.Width
                lblExportChargeCode.Left = txtExportChargeCode.Left - 8 - lblExportChargeCode.Width

            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves 8-pixel gaps above and below the panel. With a client height of 400, a
                ' panel of 120 and a list top of 8, the list is 256 high and the panel top is 272.
                tflvwCharges.Height = Me.ClientSize.Height - 8 - panCharges.Height - 8 - tflvwCharges.Top
                panCharges.Top = tflvwCharges.Top + tflvwCharges.Height + 8
            End If
        Catch ex As Exception
#If DEBUG Then
            ' Debug builds rethrow layout errors; release builds ignore them.
            Throw ex
#End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Stores the current login's frequent-charge choice for the clicked row.
    ''' </summary>
    Private Sub tflvwCharges_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwCharges.ItemCheck
        Dim objUsers As BridaLin.IUsers

        Try
            'Make sure it's only the users checking box and not bc we initially load the lv
            If Not Populating And tflvwCharges.HasBeenShown Then
                Cursor.Current = Cursors.WaitCursor
                objUsers = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IUsers,BridaLin")), BridaLin.IUsers)
                ' NewValue is the state after the click, so checking a box saves the choice and
                ' unchecking it removes the choice, keyed by the login and the row's charge id.
                If e.NewValue = CheckState.Checked Then
                    Me.tflvwCharges.Items(e.Index).Text = HIDDEN_SHOW_TEXT
                    objUsers.SaveUserCharge(pRequestSettings, pobjUser.SubscriberLoginID, CInt(Me.tflvwCharges.Items(e.Index).Tag))
                Else
                    Me.tflvwCharges.Items(e.Index).Text = HIDDEN_NOSHOW_TEXT
                    objUsers.DeleteUserCharge(pRequestSettings, pobjUser.SubscriberLoginID, CInt(Me.tflvwCharges.Items(e.Index).Tag))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
