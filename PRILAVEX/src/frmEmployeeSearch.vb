''' <summary>
''' Provides an employee search screen whose criteria are sent to a remote IEmployees service, with
''' the results shown in the tflvwEmployees list. Search fills the list, selects its first row and
''' clears Modified, and UpdateUI then makes lnkFind the AcceptButton only while Modified is set.
''' Activating a row or pressing Enter goes through OpenEmployee. With no ReturnForm, OpenEmployee
''' opens an employee form in the MDI parent. Otherwise it hands the ID back to ReturnForm and
''' closes as a dialog with OK.
''' </summary>
Public Class frmEmployeeSearch

#Region " Windows Form Designer generated code "
	
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call InitializeForm()
	
    End Sub
	
#End Region

#Region " Private variables "

    ''' <summary>
    ''' False until the first OnActivated, so the initial focus on the last name box happens only
    ''' once.
    ''' </summary>
    Private mbActivated As Boolean

#End Region

#Region " Private procedures "

    ''' <summary>
    ''' The list is cleared and rebuilt each time, so calling this before every bind in Search keeps
    ''' the columns fixed. The last argument passes a per-column format name on to the list view.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With tflvwEmployees
            .TFClear()
            .TFAddColumn("EmployeeID", "ID", 100, HorizontalAlignment.Left, "ID")
            .TFAddColumn("LastName", "Last", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstName", "First", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("TaxIDNumber", "Tax ID No", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EmployeeCity", "City", 75, HorizontalAlignment.Left, "")
            .TFAddColumn("EmployeeState", "State", 75, HorizontalAlignment.Left, "")
            .TFAddColumn("EmployeePhone1", "Phone 1", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("EmployeePhone2", "Phone 2", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("DateOfBirthInt", "DOB", 100, HorizontalAlignment.Left, "TFDateInt")
            .TFAddColumn("HireDateInt", "Hire Date", 100, HorizontalAlignment.Left, "TFDateInt")
            .TFAddColumn("TerminationDateInt", "Term. Date", 100, HorizontalAlignment.Left, "TFDateInt")
            .TFAddColumn("IsActive", "Active?", 50, HorizontalAlignment.Left, "Y/N")
		End With
	
    End Sub

	Private Sub tflvwDriver_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwEmployees.ItemActivate

        Call OpenEmployee()

    End Sub

    ''' <summary>
    ''' Columns are built after TFInitializeForm and before UpdateUI, and Modified starts False, so
    ''' the form opens with no AcceptButton.
    ''' </summary>
    Private Sub InitializeForm()

        Call TFInitializeForm()

        Call Me.SetupColumnHeaders()

        mbActivated = False

        Modified = False

        Call Me.UpdateUI()

    End Sub

    ''' <summary>
    ''' Example: a client width of 600 with fraMain.Left 8 gives fraMain a width of 584, and with a
    ''' list Left of 8 the list gets 568. Both links are right-aligned to the list's right edge.
    ''' Resize errors are swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraMain.Width = Me.ClientRectangle.Width - (Me.fraMain.Left * 2)
                Me.tflvwEmployees.Width = Me.fraMain.Width - (Me.tflvwEmployees.Left * 2)
                Me.lnkFind.Left = Me.tflvwEmployees.Left + Me.tflvwEmployees.Width - Me.lnkFind.Width
                Me.lnkCancel.Left = Me.lnkFind.Left
            End If
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraMain.Height = Me.ClientRectangle.Height - Me.fraMain.Top - 8
                Me.tflvwEmployees.Height = Me.fraMain.Height - 8 - Me.tflvwEmployees.Top
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The selected item's Tag is read as the employee ID, and ReturnForm decides whether the form
    ''' opens it or returns it.
    ''' </summary>
    Private Sub OpenEmployee()

        Dim lngEmployeeID As Integer
        Dim frm As PRILAVEX.frmEmployee

        Try

            ' With nothing selected this index throws, and the Catch reports the error to the
            ' user.
            lngEmployeeID = CType(tflvwEmployees.SelectedItems(0).Tag, Integer)

            If Me.ReturnForm Is Nothing Then

                frm = New PRILAVEX.frmEmployee

                frm.MdiParent = basMain.pfrmMDIMain
                frm.EmployeeID = lngEmployeeID

                ' If the new form did not keep the assigned ID, it is disposed without being
                ' shown.
                If frm.EmployeeID = lngEmployeeID Then
                    frm.Show()
                Else
                    frm.Dispose()
                End If

            Else

                ' Setting DialogResult closes a modally shown search and passes the chosen ID to
                ' the caller.
                Me.ReturnForm.EmployeeID = lngEmployeeID
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            frm = Nothing

        End Try

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try

            ' Enter opens the selection only when a row is selected and the list is enabled. Any
            ' error is swallowed.
            If e.KeyChar = Chr(Keys.Enter) Then
                If Me.tflvwEmployees.SelectedItems.Count <> 0 And Me.tflvwEmployees.Enabled Then

                    Call OpenEmployee()

                    Exit Sub

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Overloads Overrides Sub UpdateUI()

        Call MyBase.UpdateUI()

        Me.AcceptButton = IIf(Modified, Me.lnkFind, Nothing)
        ' lnkCancel shows only when the form is not an MDI child.
        Me.lnkCancel.Visible = (Me.MdiParent Is Nothing)

    End Sub

#End Region

#Region " Public procedures "

    Public Sub Search()

        Dim ds As DataSet

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' optSearchInSubscriber decides the scope: 0 is sent in place of the subscriber ID
            ' when it is off. All text criteria are trimmed first.
            ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin")), BridaLin.IEmployees).FindEmployees(pRequestSettings, pobjUser.CompanyID, IIf(Me.optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), Trim(txtFirstName.Text), Trim(txtLastName.Text), Trim(txtTaxIDNumber.Text), Trim(Me.txtEmployeeState.Text))

            Dim lMaxRows As Integer = 0
            Try
                ' An optional MaxResults table carries the server's row cap. If the table or row
                ' is missing, the value stays 0 and no cap is shown.
                lMaxRows = Nz(ds.Tables("MaxResults").Rows(0).Item("MaxResults"), 0)
            Catch ex As Exception
            End Try

            ' Example: one row with a cap of 100 gives the title "Search Employees (1 employee
            ' found, 100 max)".
            Me.Text = "Search Employees (" & ds.Tables(0).Rows.Count & IIf(ds.Tables(0).Rows.Count = 1, " employee", " employees") & " found"
            If lMaxRows = 0 Then
                Me.Text = Me.Text & ")"
            Else
                Me.Text = Me.Text & ", " & lMaxRows & " max)"
            End If

            With tflvwEmployees

                Call SetupColumnHeaders()

                .SetDataTable(ds.Tables(0), New String() {"EmployeeID"})

                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    ' Clearing Modified here drops the AcceptButton, so Enter then opens the
                    ' selected row instead of searching again.
                    Modified = False
                    .Focus()
                End If


            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' ds stays Nothing if the remote call failed.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
            ' Run in Finally so the AcceptButton and lnkCancel reflect the final Modified state
            ' even after an error.
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

        Call Search()

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Me.Close()

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before the base handler runs, so the base closing logic always sees
        ' an unmodified form.
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked

        Call ClearFields(Me.fraMain)

        ' ClearFields alone leaves the scope unset, so the subscriber option is restored as the
        ' default.
        Me.optSearchInSubscriber.Checked = True

    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        If Not mbActivated Then

            mbActivated = True

            txtLastName.Focus()

        End If

        MyBase.OnActivated(e)

    End Sub

#End Region

End Class
