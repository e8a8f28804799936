' Shows every item at every stop of a caller's load dataset as one flat list and lets the user set
' the container number and VIN for one or more selected items. SetLoadDataSet keeps the dataset
' and rebuilds a private DataTable by joining the LoadStopOrders, LoadStopOrderItems and
' LoadOrderItems tables, and the list view displays that table. Once Modify is called outside of
' populating, the form is in an edit state. Update then writes the trimmed text back into the
' matching LoadStopOrderItems rows and rebuilds the list, while Cancel Update only rebuilds it.
' UpdateUI runs after each step and sets which controls are enabled from the edit flag, Modified
' and IsReadOnly.
Option Compare Text

#Region " Imports "

Option Explicit On

#End Region

Public Class frmLoadStopOrderItems
    Inherits frmTFBase

#Region " Member Variables "

    ''' <summary>
    ''' The caller's dataset itself; Update changes its rows in place, and no step here undoes those
    ''' changes when the form closes.
    ''' </summary>
    Private mobjDSLoad As DataSet
    ''' <summary>
    ''' True from Modify until Update or Cancel Update finishes; it locks the list and enables the
    ''' two update links.
    ''' </summary>
    Private mbEditInProgress As Boolean
    ''' <summary>
    ''' Rebuilt from scratch on every refresh, with one row per LoadStopOrderItems row.
    ''' </summary>
    Private mobjDTLoadStopOrderItems As DataTable

#End Region

#Region " Constructors "

    'Constructor
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it configures the list view that
        ' InitializeComponent creates.
        InitializeForm()

    End Sub

#End Region

#Region " Public Methods "

    Public Sub SetLoadDataSet(ByRef objDS As DataSet)

        Try
            ' A newly supplied dataset always starts outside an edit.
            mbEditInProgress = False

            mobjDSLoad = objDS
            RefreshScreenFromDataset()
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            ' Runs even if the refresh throws, so the links still match the edit state.
            UpdateUI()
        End Try

    End Sub

#End Region

#Region " Private Methods "

    Private Sub RefreshScreenFromDataset()

        ' Modify ignores calls while Populating is set, so clearing and refilling the fields does
        ' not start an edit.
        Populating = True
        Call ClearFields(Me.panMain)
        Call DisplayLoadStopOrderItems()
        Populating = False

    End Sub

    Private Sub InitializeForm()

        Call TFInitializeForm()
        Call SetupColumnHeaders()

        ' Multi-select lets a single Update give the same container number and VIN to several
        ' items.
        tflvwLoadStopOrderItems.MultiSelect = True

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwLoadStopOrderItems
            .TFClear()
            ' The first argument of each column must match a column name in the DataTable built by
            ' DisplayLoadStopOrderItems.
            .TFAddColumn("StopSequence", "Stop", 30, HorizontalAlignment.Left, "Integer")
            .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("StopCity", "City", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("OrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("ItemDescription", "Item Desc.", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("ContainerNumber", "Container #", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("VIN", "VIN#", 80, HorizontalAlignment.Left, "")

        End With

    End Sub


    Private Sub DisplayLoadStopOrderItems()

        Dim drLoadStopOrders() As DataRow
        Dim drLoadStopOrderItems() As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim drNew As DataRow
        Dim drLoadOrderItem As DataRow

        Try
            ' The two ScreenID columns get no list column; they are passed to SetDataTable as keys
            ' and read back in Update to find the source row.
            mobjDTLoadStopOrderItems = New DataTable
            With mobjDTLoadStopOrderItems
                .Columns.Add("StopSequence", Type.GetType("System.Int32"))
                .Columns.Add("LoadStopOrderScreenID", Type.GetType("System.Int32"))
                .Columns.Add("LoadOrderItemScreenID", Type.GetType("System.Int32"))
                .Columns.Add("PickupOrDropoff", Type.GetType("System.String"))
                .Columns.Add("StopCity", Type.GetType("System.String"))
                .Columns.Add("OrderNumber", Type.GetType("System.String"))
                .Columns.Add("ItemDescription", Type.GetType("System.String"))
                .Columns.Add("ContainerNumber", Type.GetType("System.String"))
                .Columns.Add("VIN", Type.GetType("System.String"))

                'Loop through LoadStopOrders dataset
                '   Loop through LoadStopOrderItems dataset
                '       Look up the LoadOrderItems row

                drLoadStopOrders = mobjDSLoad.Tables("LoadStopOrders").Select("", "StopSequence")
                ' Stops are taken in StopSequence order, and their items are nested under them.
                ' For example, stop 1 with two items and stop 2 with one item give three rows, in
                ' the order 1, 1, 2.
                For i = 0 To drLoadStopOrders.Length - 1
                    ' The ID is concatenated into the filter unquoted, so it is compared as a
                    ' number.
                    drLoadStopOrderItems = mobjDSLoad.Tables("LoadStopOrderItems").Select("LoadStopOrderScreenID=" & drLoadStopOrders(i)("LoadStopOrderScreenID"))

                    For j = 0 To drLoadStopOrderItems.Length - 1
                        drNew = .NewRow
                        drNew("StopSequence") = drLoadStopOrders(i)("StopSequence")
                        drNew("LoadStopOrderScreenID") = drLoadStopOrders(i)("LoadStopOrderScreenID")
                        drNew("LoadOrderItemScreenID") = drLoadStopOrderItems(j)("LoadOrderItemScreenID")

                        ' Any stop code other than "P" is shown as Drop.
                        If drLoadStopOrders(i)("PickupOrDropoff") = "P" Then
                            drNew("PickupOrDropoff") = "Pick"
                        Else
                            drNew("PickupOrDropoff") = "Drop"
                        End If

                        drNew("StopCity") = Nz(drLoadStopOrders(i)("StopCity"))
                        drNew("OrderNumber") = Nz(drLoadStopOrders(i)("OrderNumber"))
                        drNew("ContainerNumber") = Nz(drLoadStopOrderItems(j)("ContainerNumber"))
                        drNew("VIN") = Nz(drLoadStopOrderItems(j)("VIN"))
                        ' Rows.Find needs LoadOrderItems to have a primary key on
                        ' LoadOrderItemScreenID.
                        drLoadOrderItem = mobjDSLoad.Tables("LoadOrderItems").Rows.Find(drLoadStopOrderItems(j)("LoadOrderItemScreenID"))
                        drNew("ItemDescription") = drLoadOrderItem("ItemDescription")

                        .Rows.Add(drNew)

                    Next j

                Next i

            End With

            With tflvwLoadStopOrderItems
                .SetDataTable(mobjDTLoadStopOrderItems, New String() {"LoadStopOrderScreenID", "LoadOrderItemScreenID"})

                ' Selecting the first row fills the detail fields through the SelectedIndexChanged
                ' handler.
                If .Items.Count > 0 Then
                    .PickItem(0)
                End If

            End With

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            drLoadStopOrders = Nothing
            drLoadStopOrderItems = Nothing
            drNew = Nothing

        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        Dim bSave As Boolean

        Try
            ' Populating is saved here and restored in Finally, in case the base UpdateUI changes
            ' it.
            bSave = Populating
            MyBase.UpdateUI()

            ' OK is enabled only when there are changes, no edit is pending and the form is not
            ' read-only.
            lnkOk.Enabled = Modified And Not mbEditInProgress And Not IsReadOnly
            lnkCancel.Enabled = Not mbEditInProgress
            lnkUpdate.Enabled = mbEditInProgress
            lnkCancelUpdate.Enabled = mbEditInProgress
            panMain.Enabled = tflvwLoadStopOrderItems.SelectedItems.Count > 0 And Not IsReadOnly
            ' The list is disabled during an edit so the selection cannot change under text that
            ' has not been applied.
            tflvwLoadStopOrderItems.Enabled = Not mbEditInProgress

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Populating = bSave
        End Try

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Modified = False
        ' Setting DialogResult closes the modal form; any updates are already in the caller's
        ' dataset.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Example: with a client width of 800, panOkCancel 100 wide and the list at Left
                ' 8, the list becomes 800 - 100 - 16 = 684 wide and the panel moves to 692.
                tflvwLoadStopOrderItems.Width = Me.ClientRectangle.Width - panOkCancel.Width - tflvwLoadStopOrderItems.Left * 2
                panOkCancel.Left = tflvwLoadStopOrderItems.Left + tflvwLoadStopOrderItems.Width
                panMain.Width = tflvwLoadStopOrderItems.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves a 5-pixel gap above panMain and another below it, and the list takes the
                ' remaining height.
                tflvwLoadStopOrderItems.Height = Me.ClientRectangle.Height - 5 - panMain.Height - 5 - tflvwLoadStopOrderItems.Top
                panMain.Top = tflvwLoadStopOrderItems.Top + tflvwLoadStopOrderItems.Height + 5
            End If

        Catch ex As System.Exception
            'Just ignore this. This is raised when the form is restoring window positions. It tries to set the width of the textboxes 
            'with a negative number
        End Try

    End Sub

    Public Overrides Sub Modify()

        Try
            ' Changes made while the screen is being filled are not edits.
            If Not Populating Then
                MyBase.Modify()
                mbEditInProgress = True
                UpdateUI()

            End If

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

    Private Sub tflvwLoadStopOrderItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwLoadStopOrderItems.SelectedIndexChanged
        Dim drItem As DataRow

        Try
            Populating = True

            ' The fields are filled only for a single selection. With several items selected they
            ' keep their earlier text, and Update applies that text to all of them.
            If tflvwLoadStopOrderItems.SelectedItems.Count = 1 Then
                drItem = tflvwLoadStopOrderItems.GetItem(CStr(tflvwLoadStopOrderItems.SelectedItems(0).Tag))
                txtContainerNumber.Text = CStr(Nz(drItem("ContainerNumber"), Nothing))
                txtVIN.Text = CStr(Nz(drItem("VIN"), Nothing))
                drItem = Nothing
            End If


        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            Populating = False
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked
        Dim listviewItem As ListViewItem
        Dim drItem As DataRow
        Dim drLoadItems As DataRow()
        Dim intCurIndex As Integer
        Dim args(2) As Object

        Try
            ' The first selected index is saved so it can be reselected after the rebuild; if
            ' nothing is selected this throws and the error is shown.
            intCurIndex = tflvwLoadStopOrderItems.SelectedItems.Item(0).Index

            'Each drItem(ScreenID) - Loop through LoadStopOrderItems table to update record(s) in dataset
            For Each listviewItem In tflvwLoadStopOrderItems.SelectedItems
                drItem = tflvwLoadStopOrderItems.GetItem(CStr(listviewItem.Tag))
                ' Finds the source row by both IDs and updates only the first match.
                drLoadItems = mobjDSLoad.Tables("LoadStopOrderItems").Select("LoadStopOrderScreenID=" & drItem("LoadStopOrderScreenID") & " AND LoadOrderItemScreenID=" & drItem("LoadOrderItemScreenID"))
                drLoadItems(0).Item("ContainerNumber") = txtContainerNumber.Text.Trim
                drLoadItems(0).Item("VIN") = txtVIN.Text.Trim

            Next listviewItem

            ' Rebuilding reloads the list from the dataset, and only the first of the selected
            ' rows is reselected afterwards.
            RefreshScreenFromDataset()
            tflvwLoadStopOrderItems.PickItem(intCurIndex)

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            listviewItem = Nothing
            drItem = Nothing
            ' The edit ends even if the write fails.
            mbEditInProgress = False
            UpdateUI()
        End Try

    End Sub

    Private Sub lnkCancelUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelUpdate.LinkClicked
        Dim intCurIndex As Integer

        Try
            intCurIndex = tflvwLoadStopOrderItems.SelectedItems.Item(0).Index

            ' Discards the typed text by reloading from the dataset, which no pending edit has
            ' touched yet.
            RefreshScreenFromDataset()
            tflvwLoadStopOrderItems.PickItem(intCurIndex)
            mbEditInProgress = False

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        Finally
            UpdateUI()

        End Try

    End Sub

End Class
