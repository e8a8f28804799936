' Lets the user add, edit and delete the sales reps attached to one load invoice, working directly
' in a DataSet supplied by the caller. SetLoadDataSet must be called first: it stores the DataSet
' and invoice row, rebuilds the columns and fills the list from the invoice's child rows. Add and
' edit pass a row to a frmContactSalesRep dialog and apply the change to the shared table and the
' list only when that dialog returns OK. Every link handler ends in UpdateUI, and closing reports
' OK to the caller when anything was changed.
Option Strict On
Option Explicit On

Public Class frmLoadInvoiceSalesReps
    Inherits PRILAVEX.frmTFBase
    ''' <summary>
    ''' Holds the caller's DataSet reference, so rows added or deleted here show up in the caller's
    ''' DataSet.
    ''' </summary>
    Private mobjDSLoad As DataSet
    ''' <summary>
    ''' Parent invoice row whose keys are copied into each new sales rep row.
    ''' </summary>
    Private mobjDRInvoice As DataRow

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Public Sub SetLoadDataSet(ByRef objDSLoad As DataSet, ByRef objDRInvoice As DataRow)

        Dim objChildDR() As DataRow

        Try
            mobjDSLoad = objDSLoad
            mobjDRInvoice = objDRInvoice

            ' Runs again here as well as in InitializeForm, each time after TFClear.
            SetupColumnHeaders()

            objChildDR = mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceSalesReps")
            ' Each item is tagged with LoadInvoiceSalesRepScreenID, which the edit and delete
            ' handlers pass to Rows.Find, so that column must be the table's primary key.
            tflvwSalesReps.SetDataTable(objChildDR, New String() {"LoadInvoiceSalesRepScreenID"})

        Catch excErrObj As Exception
            ShowErrorMsg(excErrObj, False)
        Finally
            objChildDR = Nothing
        End Try

    End Sub

    Private Sub InitializeForm()

        'Call the base method first
        TFInitializeForm()

        SetupColumnHeaders()

    End Sub

    Private Sub SetupColumnHeaders()

        'Just to try something new, I'm going to preface method calls with "with <this object>"
        With tflvwSalesReps
            .TFClear()

            .TFAddColumn("SalesRepName", "Sales Rep", 200, HorizontalAlignment.Left, "")
            .TFAddColumn("CommissionPercentage", "Commission %", 100, HorizontalAlignment.Center, "Percent")
        End With

    End Sub

    'Handle the resizing of the form
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Only stretches controls when the form is at least its minimum size; for example, a
            ' client width of 600 with the frame at Left 8 gives a 584 wide frame, and the panel
            ' sits 2 pixels inside its right edge.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraSalesReps.Width = Me.ClientRectangle.Width - (Me.fraSalesReps.Left * 2)
                Me.panSalesReps.Left = Me.fraSalesReps.Width - Me.panSalesReps.Width - 2
                Me.tflvwSalesReps.Width = Me.panSalesReps.Left - Me.tflvwSalesReps.Left
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraSalesReps.Height = Me.ClientRectangle.Height - Me.fraSalesReps.Top - 8
                Me.tflvwSalesReps.Height = Me.fraSalesReps.Height - Me.tflvwSalesReps.Top - 5
            End If
        Catch
        End Try

    End Sub

    Private Sub lnkAddSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddSalesRep.LinkClicked

        Dim objNewDR As DataRow
        Dim frmSR As frmContactSalesRep = Nothing

        Try

            ' The new row stays detached until the dialog returns OK, so cancelling leaves the
            ' table untouched.
            objNewDR = mobjDSLoad.Tables("LoadInvoiceSalesReps").NewRow
            objNewDR("LoadInvoiceSalesRepID") = 0
            objNewDR("SalesRepID") = 0
            ' Both invoice keys are copied so the row joins the invoice through the
            ' LoadInvoicesToLoadInvoiceSalesReps relation.
            objNewDR("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
            objNewDR("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
            frmSR = New frmContactSalesRep
            frmSR.ReturnForm = Me
            frmSR.SetSalesRepDataRow(objNewDR)
            frmSR.Modify()

            If frmSR.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                mobjDSLoad.Tables("LoadInvoiceSalesReps").Rows.Add(objNewDR)
                ' AddRow returns the new list item, which is selected so the edit and delete links
                ' become usable.
                tflvwSalesReps.AddRow(objNewDR).Selected = True
                Modify()
            End If

        Catch excErrObj As Exception
            ShowErrorMsg(excErrObj, False)
        Finally
            objNewDR = Nothing
            If Not frmSR Is Nothing Then frmSR.Dispose()
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkEditSalesRep_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditSalesRep.LinkClicked

        Dim frmSR As frmContactSalesRep = Nothing
        Dim objDR As DataRow

        Try

            ' Exit Sub still runs the Finally block, so UpdateUI is called.
            If tflvwSalesReps.SelectedItems.Count <> 1 Then Exit Sub

            objDR = mobjDSLoad.Tables("LoadInvoiceSalesReps").Rows.Find(tflvwSalesReps.SelectedItems(0).Tag)

            If objDR Is Nothing Then Throw New Exception("Could not find sales rep record in underlying dataset.")

            frmSR = New frmContactSalesRep
            frmSR.ReturnForm = Me
            frmSR.SetSalesRepDataRow(objDR)

            If frmSR.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' The dialog edits objDR in place, so the list item is refreshed from that same
                ' row.
                tflvwSalesReps.UpdateRow(CStr(tflvwSalesReps.SelectedItems(0).Tag), objDR)
                Modify()
            End If

        Catch excErrObj As Exception
            ShowErrorMsg(excErrObj, False)
        Finally
            If Not frmSR Is Nothing Then frmSR.Dispose()
            objDR = Nothing
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkDeleteSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteSalesRep.LinkClicked

        Dim intSelectedIndex As Integer
        Dim objDR As DataRow

        Try
            'Get the index of the item to be deleted
            intSelectedIndex = tflvwSalesReps.SelectedItems(0).Index

            ' The tag is converted to Integer here, while the edit handler passes it to Rows.Find
            ' unconverted.
            Dim iSalesRepID As Integer = CInt(tflvwSalesReps.SelectedItems(0).Tag)

            objDR = mobjDSLoad.Tables("LoadInvoiceSalesReps").Rows.Find(iSalesRepID)

            If objDR Is Nothing Then Throw New Exception("Could not find sales rep record in underlying dataset.")

            ' DefaultButton2 makes No the default answer; leaving here skips the delete but still
            ' runs Finally.
            If MsgBox("Are you sure you want to delete this sales rep?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Delete from DS
            objDR.Delete()

            'Remove from listview
            tflvwSalesReps.RemoveRow(CStr(tflvwSalesReps.SelectedItems(0).Tag))

            Modify()

            'Select the next item in the list
            If tflvwSalesReps.Items.Count > 0 Then
                ' Keeps the selection at the same position: with three items, deleting index 2
                ' leaves two, so the last (index 1) is selected; deleting index 0 selects the item
                ' that moved into index 0.
                If intSelectedIndex > tflvwSalesReps.Items.Count - 1 Then
                    tflvwSalesReps.Items(tflvwSalesReps.Items.Count - 1).Selected = True
                Else
                    tflvwSalesReps.Items(intSelectedIndex).Selected = True
                End If
            End If

        Catch excErrObj As Exception
            ShowErrorMsg(excErrObj, False)
        Finally
            objDR = Nothing
            UpdateUI()
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        lnkAddSalesRep.Enabled = Not IsReadOnly
        ' Edit and delete need exactly one selected item, matching the count check in the edit
        ' handler.
        lnkEditSalesRep.Enabled = Not IsReadOnly And (tflvwSalesReps.SelectedItems.Count = 1)
        lnkDeleteSalesRep.Enabled = Not IsReadOnly And (tflvwSalesReps.SelectedItems.Count = 1)

        MyBase.UpdateUI()

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before MyBase.OnClosing runs, and OK tells the caller that the
        ' shared DataSet was changed.
        If Modified Then
            Modified = False
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If

        MyBase.OnClosing(e)

    End Sub

End Class
