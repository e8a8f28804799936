' Presents one order's items as a checkable list, where a check means the item belongs to a
' particular load stop, and writes the user's choices back into the caller's stop-item table. The
' caller passes the order row, the stop's current item rows, the full stop-item table and the
' stop's screen ID to SetOrderDataRow, which then builds the display. DisplayLoadOrderItems copies
' each item into a private table with an added IsOnStop flag and binds it to the list view. On OK,
' each list item's check is compared with the stop's existing rows, and rows are added to or
' deleted from the shared table.
Option Compare Text

Public Class frmLoadOrderItems
    Inherits PRILAVEX.frmTFBase
    '---------------------------------------------------------------------------
    'Variable Declarations
    '---------------------------------------------------------------------------
    Private mobjDROrder As System.Data.DataRow
    ''' <summary>
    ''' The stop's item rows as they were when the dialog opened; each OK pass searches them to
    ''' decide whether an item is already on the stop.
    ''' </summary>
    Private mobjDRLoadStopOrderItems() As System.Data.DataRow
    ''' <summary>
    ''' The shared table that OK edits directly, so changes reach the caller without being copied
    ''' back.
    ''' </summary>
    Private mobjDTLoadStopOrderItems As System.Data.DataTable
    Private mintLoadStopOrderScreenID As Integer = 0
    ''' <summary>
    ''' Zero-based sub-item index of the hidden LoadOrderItemID column, the twelfth column added in
    ''' SetupColumnHeaders; it must change if the column order changes.
    ''' </summary>
    Private Const SUBITEM_LOADORDERITEMID As Integer = 11

    '---------------------------------------------------------------------------
    'Form Handling Functions
    '---------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        'Initialize form values and structure
        InitializeForm()

    End Sub

    '---------------------------------------------------------------------------
    'Public Functions
    '---------------------------------------------------------------------------
    Public Sub SetOrderDataRow(ByRef objDROrder As System.Data.DataRow, _
            ByRef objDRLoadStopOrderItems() As System.Data.DataRow, _
            ByRef objDTLoadStopOrderItems As System.Data.DataTable, _
            ByVal intLoadStopOrderScreenID As Integer)

        Try
            ' The flag stays raised for the whole load and is cleared in Finally, even when the
            ' display throws.
            Populating = True
            mintLoadStopOrderScreenID = intLoadStopOrderScreenID
            mobjDROrder = objDROrder
            mobjDRLoadStopOrderItems = objDRLoadStopOrderItems
            mobjDTLoadStopOrderItems = objDTLoadStopOrderItems
            DisplayLoadOrderItems()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
        End Try

    End Sub

    '---------------------------------------------------------------------------
    'Form Private Routines
    '---------------------------------------------------------------------------
    Private Sub InitializeForm()
        TFInitializeForm()
    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwOrderItems
            ' The list is cleared before the columns are rebuilt, so calling this again does not
            ' duplicate them.
            .TFClear()
            .CheckBoxes = True
            ' Ties each row's check box to the IsOnStop column that DisplayLoadOrderItems adds.
            .CheckedColumnName = "IsOnStop"
            .TFAddColumn("ItemCode", "Code", 50, HorizontalAlignment.Left, "")
            .TFAddColumn("ItemDescription", "Description", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("FreightClass", "Class", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("Pallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("Pieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("Length", "Length", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("Width", "Width", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("Height", "Height", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("Cube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("ActualWeight", "Actual Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("DimWeight", "Dim Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
            ' A zero width hides the column, but lnkOk still reads the item ID from its sub-item
            ' text.
            .TFAddColumn("LoadOrderItemID", "LoadOrderItemID", 0, HorizontalAlignment.Center, "ID")
        End With
    End Sub

    Private Sub DisplayLoadOrderItems()
        Dim objDROrderItems() As System.Data.DataRow
        Dim objDROrderItem As System.Data.DataRow
        Dim blnFound As Boolean
        Dim objDROrderItemsTable As System.Data.DataTable

        Try
            objDROrderItems = mobjDROrder.GetChildRows("LoadOrdersToLoadOrderItems")

            If objDROrderItems.Length > 0 Then
                ' Clone copies only the schema, so the display table starts empty and edits to it
                ' never touch the order's own item rows.
                objDROrderItemsTable = objDROrderItems(0).Table.Clone()
                objDROrderItemsTable.Columns.Add(New System.Data.DataColumn("IsOnStop", System.Type.GetType("System.Boolean")))
                For Each objDROrderItem In objDROrderItems
                    blnFound = False
                    ' Matching is on screen ID, so items that have not been saved yet can still be
                    ' recognised as being on the stop.
                    For Each objDRSearch As DataRow In mobjDRLoadStopOrderItems
                        If objDRSearch("LoadOrderItemScreenID") = objDROrderItem("LoadOrderItemScreenID") Then
                            blnFound = True
                            Exit For
                        End If
                    Next

                    'Create Row in UITEMS Table
                    Dim objDrUItems As System.Data.DataRow = objDROrderItemsTable.NewRow()
                    objDrUItems("LoadOrderItemScreenID") = objDROrderItem("LoadOrderItemScreenID")
                    objDrUItems("IsOnStop") = blnFound
                    objDrUItems("ItemCode") = objDROrderItem("ItemCode")
                    objDrUItems("ItemDescription") = objDROrderItem("ItemDescription")
                    objDrUItems("FreightClass") = objDROrderItem("FreightClass")
                    objDrUItems("Pallets") = objDROrderItem("Pallets")
                    objDrUItems("Pieces") = objDROrderItem("Pieces")
                    objDrUItems("Length") = objDROrderItem("Length")
                    objDrUItems("Width") = objDROrderItem("Width")
                    objDrUItems("Height") = objDROrderItem("Height")
                    objDrUItems("Cube") = objDROrderItem("Cube")
                    objDrUItems("ActualWeight") = objDROrderItem("ActualWeight")
                    objDrUItems("DimWeight") = objDROrderItem("DimWeight")
                    objDrUItems("LoadOrderItemID") = objDROrderItem("LoadOrderItemID")

                    objDROrderItemsTable.Rows.Add(objDrUItems)
                Next
            End If


            With tflvwOrderItems
                SetupColumnHeaders()
                ' If the order has no child items, the table is never created and the list keeps
                ' only its freshly cleared headers.
                If Not objDROrderItemsTable Is Nothing Then
                    .SetDataTable(objDROrderItemsTable, New String() {"LoadOrderItemScreenID"})
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try

            MyBase.OnResize(e)
            ' Places OK 8 pixels from the right edge, aligns Cancel under it, and fills the list
            ' up to 8 pixels before OK. For example, with a 600-pixel client width, a 60-pixel
            ' link and the list at Left 8, OK goes to 532 and the list becomes 516 wide.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                lnkOk.Left = Me.ClientRectangle.Width - 8 - lnkOk.Width
                lnkCancel.Left = lnkOk.Left
                tflvwOrderItems.Width = lnkOk.Left - 8 - tflvwOrderItems.Left
            End If
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                tflvwOrderItems.Height = Me.ClientRectangle.Height - tflvwOrderItems.Top - 8
            End If

        Catch ex As Exception
        End Try

    End Sub

    '---------------------------------------------------------------------------
    'Form Public Routines
    '---------------------------------------------------------------------------
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cleared before the base handler runs, so any base logic that checks Modified while
        ' closing sees False.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim intOrderItemScreenID As Integer
        Dim intOrderItemID As Integer
        Dim objDRLoadStopOrderItem As System.Data.DataRow
        Dim blnFound As Boolean
        Dim objLVI As Windows.Forms.ListViewItem
        Dim intOrderScreenID As Integer

        Try
            intOrderScreenID = CInt(mobjDROrder("LoadOrderScreenID"))

            ' UPDATE DETAIL RECORDS
            For Each objLVI In tflvwOrderItems.Items
                ' The Tag is taken as the item's screen ID, which is the key column passed to
                ' SetDataTable.
                intOrderItemScreenID = CInt(objLVI.Tag)
                ' An empty ID cell gives 0; otherwise the text is converted implicitly. IIf
                ' evaluates both branches before it chooses one.
                intOrderItemID = IIf(objLVI.SubItems(SUBITEM_LOADORDERITEMID).Text = "", 0, objLVI.SubItems(SUBITEM_LOADORDERITEMID).Text)
                blnFound = False
                For Each objDRLoadStopOrderItem In mobjDRLoadStopOrderItems
                    ' Deleted or detached rows are skipped, because reading fields from a deleted
                    ' row throws.
                    If objDRLoadStopOrderItem.RowState <> System.Data.DataRowState.Deleted And _
                       objDRLoadStopOrderItem.RowState <> System.Data.DataRowState.Detached Then
                        If objDRLoadStopOrderItem("LoadOrderItemScreenID") = intOrderItemScreenID Then
                            blnFound = True
                            Exit For
                        End If
                    End If
                Next

                ' Only two of the four cases act: an item on the stop that is now unchecked gets
                ' its row deleted, and an unchecked item that is now checked gets a row added. The
                ' other two cases leave the table unchanged.
                If blnFound And (Not objLVI.Checked) Then
                    For Each objDRLoadStopOrderItem In mobjDTLoadStopOrderItems.Rows
                        If objDRLoadStopOrderItem.RowState <> System.Data.DataRowState.Deleted And _
                           objDRLoadStopOrderItem.RowState <> System.Data.DataRowState.Detached Then
                            ' Matching both the stop and the item ensures that only this stop's
                            ' link is deleted, and Exit For removes just the first match.
                            If objDRLoadStopOrderItem("LoadStopOrderScreenID") = mintLoadStopOrderScreenID And _
                               objDRLoadStopOrderItem("LoadOrderItemScreenID") = intOrderItemScreenID Then
                                objDRLoadStopOrderItem.Delete()
                                Exit For
                            End If
                        End If
                    Next
                ElseIf (Not blnFound) And objLVI.Checked Then
                    ' Only the two screen IDs and the item ID are set on the new row; any other
                    ' columns keep their defaults.
                    objDRLoadStopOrderItem = mobjDTLoadStopOrderItems.NewRow
                    objDRLoadStopOrderItem("LoadStopOrderScreenID") = mintLoadStopOrderScreenID
                    objDRLoadStopOrderItem("LoadOrderItemScreenID") = intOrderItemScreenID
                    objDRLoadStopOrderItem("LoadOrderItemID") = intOrderItemID
                    mobjDTLoadStopOrderItems.Rows.Add(objDRLoadStopOrderItem)
                End If

            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

        ' This runs after the Catch block, so the dialog closes with OK even if the loop stopped
        ' partway through.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    '---------------------------------------------------------------------------
    'Form Control Arrays and Structures
    '---------------------------------------------------------------------------
    Friend Overrides Property IsReadOnly() As Boolean
        Get
            Return MyBase.IsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsReadOnly = Value

            ' The title shows the read-only state, and the setter updates it every time IsReadOnly
            ' is assigned.
            If Value = True Then
                Me.Text = "Order Items (Read Only)"
            Else
                Me.Text = "Order Items"
            End If

        End Set
    End Property

    Public Overrides Sub UpdateUI()
        ' In read-only mode OK is disabled, so nothing can be written back to the stop table.
        lnkOk.Enabled = (Not Me.IsReadOnly)
        MyBase.UpdateUI()
    End Sub

    Private Sub tflvwOrderItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwOrderItems.ItemCheck
        If Me.IsReadOnly() Then
            ' Restoring the current value cancels the user's check change, so in read-only mode
            ' the check boxes only display the stop state.
            e.NewValue = e.CurrentValue
        End If
    End Sub
End Class
