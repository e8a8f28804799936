' A dialog that allocates a load's total cost across its charge invoices. SetLoadObject must be
' called first: it binds the grid to the charge rows, sums the cost invoices into lblTotalCosts
' and subscribes to row changes. Each change to the invoices table then re-sums the allocated
' amounts into lblAllocatedCosts. OK closes the dialog only when the two labels match. Option
' Compare Text makes the string comparisons on InvoiceStatus and on the labels case-insensitive.
Option Compare Text

Public Class frmLoadInvoiceCostAllocation
    Inherits PRILAVEX.frmTFBase

    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mdtInvoices As System.Data.DataTable

    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad)

        Dim dv As System.Data.DataView
        Dim dgcStyle As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim dr As System.Data.DataRow
        Dim decTotalCosts As Decimal

        Try
            mobjLoad = objLoad

            'Get the pro numbers for this load             
            dv = New System.Data.DataView(mobjLoad.LoadDataSet.Tables("LoadInvoices"), "LoadInvoiceType='Charge'", "", System.Data.DataViewRowState.CurrentRows)
            dgvInvoices.DataSource = dv
            dgvInvoices.AutoGenerateColumns = False

            dgvInvoices.Columns.Clear()

            dgcStyle = New System.Windows.Forms.DataGridViewTextBoxColumn

            With dgcStyle
                .DataPropertyName = "PRONumber"
                .Width = 100
                .HeaderText = "PRO #"
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dgvInvoices.Columns.Add(dgcStyle)

            dgcStyle = New System.Windows.Forms.DataGridViewTextBoxColumn

            With dgcStyle
                .DataPropertyName = "LoadInvoiceAmount"
                .Width = 100
                .HeaderText = "Inv. Charges"
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            dgvInvoices.Columns.Add(dgcStyle)

            dgcStyle = New System.Windows.Forms.DataGridViewTextBoxColumn

            With dgcStyle
                .DataPropertyName = "AllocatedCostAmount"
                .Width = 100
                .HeaderText = "Allocated Costs"
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            dgvInvoices.Columns.Add(dgcStyle)

            ' Detaching from the previous table first means a repeated call does not leave a
            ' second handler, so each change triggers only one recalculation.
            If mdtInvoices IsNot Nothing Then RemoveHandler mdtInvoices.RowChanged, AddressOf Invoices_RowChanged
            ' The view's Table is the whole LoadInvoices table. RowChanged therefore fires for
            ' cost rows as well as the charge rows shown in the grid.
            mdtInvoices = CType(dgvInvoices.DataSource, System.Data.DataView).Table
            AddHandler mdtInvoices.RowChanged, AddressOf Invoices_RowChanged
            CType(dgvInvoices.DataSource, System.Data.DataView).AllowNew = False
            ' Only the AllocatedCostAmount column is editable, and only while the form is not
            ' read-only.
            CType(dgvInvoices.DataSource, System.Data.DataView).AllowEdit = Not (IsReadOnly)
            CType(dgvInvoices.DataSource, System.Data.DataView).AllowDelete = False

            For Each dr In mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("(LoadInvoiceType='Cost')")
                If dr.RowState <> DataRowState.Deleted Then
                    ' Only Open and Closed costs count, and a null amount counts as 0. For
                    ' example, costs of 100 Open, 50 Closed and 30 with another status give 150.
                    If dr("InvoiceStatus") = "Open" Or dr("InvoiceStatus") = "Closed" Then
                        decTotalCosts += Convert.ToDecimal(Nz(dr("LoadInvoiceAmount"), 0))
                    End If
                End If
            Next

            lblTotalCosts.Text = FormatCurrency(decTotalCosts)

            UpdateTotal()

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
        End Try

    End Sub

    Private Sub InitializeForm()

        TFInitializeForm()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        Try
            MyBase.OnResize(e)

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The layout stacks the grid, the totals panel and the links with 5-pixel gaps.
                ' For example, a client height of 400, a link height of 20, a panel height of 30
                ' and a grid top of 10 give a grid height of 325.
                dgvInvoices.Height = Me.ClientRectangle.Height - 5 - lnkOk.Height - 5 - panTotals.Height - 5 - dgvInvoices.Top
                panTotals.Top = dgvInvoices.Top + dgvInvoices.Height + 5
                lnkOk.Top = panTotals.Top + panTotals.Height + 5
                lnkCancel.Top = lnkOk.Top
            End If
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' The grid keeps equal left and right margins. Cancel sits 2 pixels in from the
                ' grid's right edge, and OK sits 10 pixels to its left.
                dgvInvoices.Width = Me.ClientRectangle.Width - (dgvInvoices.Left * 2)
                panTotals.Width = dgvInvoices.Width
                lnkCancel.Left = dgvInvoices.Left + dgvInvoices.Width - 2 - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - 10 - lnkOk.Width
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub UpdateTotal()

        Dim dr As System.Data.DataRow
        Dim decTotalCosts As Decimal

        Try
            ' Charge rows whose status is 'Client Quote' are left out of the allocated total, even
            ' though the grid still lists them.
            For Each dr In mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("(LoadInvoiceType='Charge') AND (InvoiceStatus<>'Client Quote')")
                If dr.RowState <> DataRowState.Deleted Then
                    decTotalCosts += Convert.ToDecimal(Nz(dr("AllocatedCostAmount"), 0))
                End If
            Next
            lblAllocatedCosts.Text = FormatCurrency(decTotalCosts)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
            ' UpdateUI runs even if summing fails.
            UpdateUI()
        End Try

    End Sub

    Private Sub Invoices_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)

        UpdateTotal()

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Me.Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Try

            ' The check compares the currency-formatted strings, so totals that differ only below
            ' the displayed precision pass. A mismatch goes to ShowErrorMsg and the dialog stays
            ' open.
            If lblAllocatedCosts.Text <> lblTotalCosts.Text Then Throw New Exception("Allocated costs total must equal total costs.")
            Me.Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try

    End Sub

End Class
