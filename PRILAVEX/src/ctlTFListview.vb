Option Compare Text
Option Explicit On

Imports System.Text
''' <summary>
''' A Details-view ListView backed by a private DataTable copy, mobjDTItems. Each item's Tag holds
''' the row's backslash-joined key. mcolColumnNames and mcolColumnFormats are 1-based collections
''' whose entry i describes Columns(i - 1).
''' </summary>
Public Class ctlTFListview
    Inherits System.Windows.Forms.ListView

    Private mintCheckedCount As Integer
    Private mbCanSort As Boolean
    Private mbHasBeenShown As Boolean
    Private mobjDTItems As DataTable
    Private mstrSortColumn As String
    Private mbSortAscending As Boolean
    Private mcolColumnFormats As New Collection
    Private mcolColumnNames As New Collection
    ''' <summary>
    ''' While True, OnItemCheck neither writes checkbox changes to the table nor raises ItemCheck.
    ''' </summary>
    Private mbPopulating As Boolean
    Private mstrKeyColumnNames() As String
    Private mstrCheckedColumnName As String
    Private mstrColWidths As String
    Private maryDefaultColWidthsArray() As Int32 = New Int32() {}
    Public Event ListViewRefreshed(ByVal sender As ctlTFListview)

#Region " Public Contstructors "
    Public Sub New()

        ' Call the inherited class's constructor
        MyBase.New()

        ' Set the default view of the Listview
        MyBase.View = System.Windows.Forms.View.Details
        MyBase.MultiSelect = False
        MyBase.FullRowSelect = True
        MyBase.HideSelection = False
        mintCheckedCount = 0

        ' Add a context menu
        Dim contextMenu As ContextMenu = New ContextMenu

        contextMenu.MenuItems.Add("Copy Selected Rows", New EventHandler(AddressOf CopySelectedRows_Click))
        contextMenu.MenuItems.Add("Copy All Rows", New EventHandler(AddressOf CopyAllRows_Click))
        contextMenu.MenuItems.Add("Export Contents", New EventHandler(AddressOf Export_Click))

        MyBase.ContextMenu = contextMenu

        mbCanSort = True
        mbHasBeenShown = False
        mstrSortColumn = ""
        mbSortAscending = True
        mbPopulating = False
        mstrColWidths = ""

    End Sub
#End Region

#Region " Public Properties "

    Public Property CanSort() As Boolean
        Get
            CanSort = mbCanSort
        End Get
        Set(ByVal Value As Boolean)
            mbCanSort = Value
        End Set
    End Property

    Public ReadOnly Property TFCheckedCount() As Integer
        Get
            TFCheckedCount = mintCheckedCount
        End Get
    End Property

    ''' <summary>
    ''' The column name from the database to which the checkbox value will refer.
    ''' </summary>
    Public Property CheckedColumnName() As String
        Get
            CheckedColumnName = mstrCheckedColumnName
        End Get
        Set(ByVal Value As String)
            mstrCheckedColumnName = Value
        End Set

    End Property

    ''' <summary>
    '''  The default widths for columns.  When the form is grown, this enables 
    ''' the width of the columns to be determined rather than just having the space 
    ''' wasted on the right end of the row.
    ''' </summary>
    Public Property TFDefaultColumnWidths As String
        Get
            ' While columns exist, the live widths are returned rather than the stored string.
            If Columns.Count > 0 Then
                '  First, get the current col widths
                Return TFGetColumnsWidthsAsDelimtedString()
            Else
                Return mstrColWidths
            End If

        End Get
        Set(ByVal Value As String)

            '  Save the delimited string for later use after columns are added
            mstrColWidths = Value

            '  If columns already exist, update their widths
            If Columns.Count > 0 Then
                ' Only as many columns as exist are resized. The rest apply as columns are added.
                SetColumnWidthsFromDelimtedString(mstrColWidths)
            End If

            '  Also populate our local variable
            Dim arColWidths() As String
            ' Entries that are not numeric become 0, and 0 means "keep the passed width" in
            ' TFAddColumn. For example, "120,,80" gives {120,0,80}.
            arColWidths = Value.Split(",")
            ReDim maryDefaultColWidthsArray(arColWidths.Length - 1)
            For i As Integer = 0 To arColWidths.Length - 1
                If IsNumeric(arColWidths(i)) Then
                    maryDefaultColWidthsArray(i) = Convert.ToInt32(arColWidths(i))
                Else
                    maryDefaultColWidthsArray(i) = 0
                End If
            Next

        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Clears all of the columns AND items from the listview.
    ''' </summary>
    ''' <remarks>
    ''' mobjDTItems is preserved by this routine.  If it exists prior
    ''' to the call, it will exist after the call and will contain
    ''' any rows.
    ''' 
    ''' Rows stored in the data table will be cleared, however, and the
    ''' keys for each row will be lost.
    ''' </remarks>
    Public Sub TFClear()

        '  First, grab the current col widths
        Dim i As Integer = 0
        ' The current widths are kept so that TFAddColumn restores them when columns are rebuilt.
        ' With no columns, the earlier array is left as it was.
        If Columns.Count > 0 Then
            ReDim maryDefaultColWidthsArray(Columns.Count - 1)
            For i = 0 To maryDefaultColWidthsArray.Length - 1
                maryDefaultColWidthsArray(i) = Columns(i).Width
            Next
        End If
        Columns.Clear()
        Items.Clear()
        mstrSortColumn = ""
        mintCheckedCount = 0
        If mobjDTItems IsNot Nothing Then
            mobjDTItems.Rows.Clear()
            mobjDTItems.Dispose()
        End If
        ' The loop bound is read once, so removing entry 1 that many times empties the collection.
        For i = 1 To mcolColumnFormats.Count
            mcolColumnFormats.Remove(1)
        Next
        For i = 1 To mcolColumnNames.Count
            mcolColumnNames.Remove(1)
        Next
        mstrCheckedColumnName = ""

    End Sub

    Public Overloads Sub TFAddColumn(ByVal strColumnName As String, _
        ByVal strHeaderText As String, _
        ByVal intWidth As Integer, _
        Optional ByVal textalign As HorizontalAlignment = HorizontalAlignment.Left, _
        Optional ByVal strFormat As String = "")

        '  Adds a column to the listview.
        Try
            Dim intCol As Integer = MyBase.Columns.Add(strHeaderText, intWidth, textalign).Index

            '  Check whether the user wants to restore a default col width
            If intCol < maryDefaultColWidthsArray.Length Then
                If maryDefaultColWidthsArray(intCol) > 0 Then
                    MyBase.Columns(intCol).Width = maryDefaultColWidthsArray(intCol)
                End If
            End If
            ' Format and name are added in column order, which keeps collection entry i aligned
            ' with Columns(i - 1).
            mcolColumnFormats.Add(strFormat)
            mcolColumnNames.Add(strColumnName)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' This overload adds no name or format entry. PopulateRow, GetFormattedValue, OnColumnClick
    ''' and TFExport only see columns added through the other overload.
    ''' </summary>
    Public Overloads Sub TFAddColumn(ByVal str As String, ByVal width As Integer,
               ByVal textAlign As HorizontalAlignment)

        Dim intCol As Integer = MyBase.Columns.Add(str, width, textAlign).Index
        '  Check whether the user wants to restore a default col width
        If intCol < maryDefaultColWidthsArray.Length Then
            If maryDefaultColWidthsArray(intCol) > 0 Then
                MyBase.Columns(intCol).Width = maryDefaultColWidthsArray(intCol)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Populates the listview from a datatable.  Rows will be
    ''' automatically added to the listview.
    ''' </summary>
    ''' <param name="objDT">The datatable to use for the listview</param>
    ''' <param name="strKeyColumnNames">Array of the key fields for each row in the datatable.</param>
    ''' <remarks>This method also establishes the key for each listview
    ''' item, the Tag property.</remarks>
    Public Sub SetDataTable(ByVal objDT As DataTable, _
        ByVal ParamArray strKeyColumnNames() As String)

        Dim i As Integer
        Dim column As DataColumn
        Dim aryThisKey() As DataColumn

        Try

            ' Edits here act on a copy, so the caller's table is not changed.
            mobjDTItems = objDT.Copy
            mobjDTItems.TableName = "Items"

            '  Set the primary key to enable finding of rows
            With mobjDTItems
                i = 0
                ' With no key names passed, the table's own primary key is used. If the table has
                ' none, aryThisKey is empty and the check below throws.
                If strKeyColumnNames Is Nothing Then
                    ReDim aryThisKey(.PrimaryKey.Length - 1)
                    For Each column In .PrimaryKey
                        aryThisKey(i) = column
                        i += 1
                    Next
                Else
                    ReDim aryThisKey(strKeyColumnNames.Length - 1)
                    For Each str As String In strKeyColumnNames
                        aryThisKey(i) = .Columns(str)
                        i += 1
                    Next
                    ' Setting PrimaryKey on the copied table requires the key values to be unique
                    ' and non-null. Duplicates make this assignment throw.
                    .PrimaryKey = aryThisKey
                End If

                If aryThisKey.Length = 0 Then Throw New Exception("A primary key is required when setting the data table property")

                ' Save the column name for each key so that 
                ' we can build the key for each newly entered
                ' row as well as put the key on the tag element
                ' of the listview item
                i = 0
                ' ReDim with the key count gives one more slot than there are key columns, and
                ' that last slot stays Nothing. BuildRowKey skips empty names, so keys {"A","B"}
                ' give {"A","B",Nothing} and still produce a two-part key.
                ReDim mstrKeyColumnNames(aryThisKey.Length)
                For Each column In aryThisKey
                    mstrKeyColumnNames(i) = column.ColumnName
                    i += 1
                Next
            End With

            '  Add the rows to the listview 
            Call PopulateRows()

        Catch ex As Exception
            Throw ex
        Finally
            objDT = Nothing
            column = Nothing
            aryThisKey = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Populates the listview from an array of datarows.  Rows will be
    ''' automatically added to the listview.
    ''' </summary>
    ''' <param name="objDR">The array of rows to use for populating the listview</param>
    ''' <param name="strKeyColumnNames">Array of the key fields for each row in the datatable.</param>
    ''' <remarks>This method also establishes the key for each listview
    ''' item, the Tag property.
    ''' Passing nothing for the object is used to reset the listview</remarks>
    Public Sub SetDataTable(ByVal objDR() As DataRow, _
        ByVal ParamArray strKeyColumnNames() As String)

        Try

            ' An empty array resets the backing table to Nothing but keeps the key names, so a
            ' later AddRow can rebuild the table with them. Items already in the listview are left
            ' as they are.
            If objDR Is Nothing OrElse objDR.Length = 0 Then
                If mobjDTItems IsNot Nothing Then mobjDTItems.Dispose()
                mobjDTItems = Nothing
                mstrKeyColumnNames = strKeyColumnNames
                Exit Sub
            End If

            ' Clone copies the schema without rows. The rows are added below by value, so the
            ' caller's rows are never attached to this table.
            mobjDTItems = objDR(0).Table.Clone
            Dim aryClonedKey() As DataColumn = mobjDTItems.PrimaryKey
            mobjDTItems.Constraints.Clear()
            mobjDTItems.PrimaryKey = aryClonedKey

            '  Set the primary key to enable finding of rows
            Dim i As Integer
            Dim column As DataColumn
            Dim aryThisKey() As DataColumn
            With mobjDTItems
                i = 0
                If strKeyColumnNames Is Nothing Then
                    ReDim aryThisKey(.PrimaryKey.Length - 1)
                    For Each column In .PrimaryKey
                        aryThisKey(i) = column
                        i += 1
                    Next
                Else
                    ReDim aryThisKey(strKeyColumnNames.Length - 1)
                    For Each str As String In strKeyColumnNames
                        aryThisKey(i) = .Columns(str)
                        i += 1
                    Next
                    .PrimaryKey = aryThisKey
                End If

                If aryThisKey.Length = 0 Then Throw New Exception("A primary key is required when setting the data table property")

                ' Save the column name for each key so that 
                ' we can build the key for each newly entered
                ' row as well as put the key on the tag element
                ' of the listview item
                i = 0
                ReDim mstrKeyColumnNames(aryThisKey.Length)
                For Each column In aryThisKey
                    mstrKeyColumnNames(i) = column.ColumnName
                    i += 1
                Next
            End With

            '  Now, copy the rows from the passed array into the table
            With mobjDTItems
                Dim objNewRow As DataRow
                For Each row As DataRow In objDR
                    objNewRow = .NewRow
                    ' ItemArray copies values by position. This relies on every passed row having
                    ' the same column order as the first row's table.
                    objNewRow.ItemArray = row.ItemArray
                    .Rows.Add(objNewRow)
                Next
                ' AcceptChanges leaves the copied rows Unchanged, so later Delete and
                ' AcceptChanges calls in RemoveRow remove them outright.
                .AcceptChanges()
            End With

            '  Add the rows to the listview 
            Call PopulateRows()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Picks the passed item in the listview
    ''' </summary>
    ''' <param name="intIndex">The index location of the item.
    ''' Note that the relationship between the index value of a .NET
    ''' listview and the datatable that populates that listview is 
    ''' not established by this code.</param>
    Public Overloads Function PickItem(ByVal intIndex As Integer) As Boolean

        Try
            '  A quick way to select an item via the index 
            MyBase.Items(intIndex).Selected = True
            MyBase.Items(intIndex).EnsureVisible()
            ' Any failure, such as an index out of range, returns False instead of throwing.
            PickItem = True
        Catch ex As Exception
            PickItem = False
        End Try

    End Function

    ''' <summary>
    ''' Picks the passed item in the listview
    ''' </summary>
    ''' <param name="strKey">The string key of the item to pick</param>
    Public Overloads Function PickItem(ByVal strKey As String) As Boolean

        Try
            Dim i As Integer
            Dim bFound As Boolean = False
            For i = 0 To MyBase.Items.Count - 1
                ' Option Compare Text makes this Tag comparison case-insensitive. Because
                ' MultiSelect is False, selecting this item drops any earlier selection.
                If MyBase.Items(i).Tag = strKey Then
                    MyBase.Items(i).Selected = True
                    MyBase.Items(i).EnsureVisible()
                    bFound = True
                    Exit For
                End If
            Next
            PickItem = bFound

        Catch ex As Exception
            PickItem = False
        End Try

    End Function

    Public Overloads Function FindItem(ByVal strText As String, Optional ByVal bCaseSensitive As Boolean = False) As Boolean

        Try
            Dim i As Integer
            Dim bFound As Boolean = False
            ' Only the first column's text is searched, and only the first match is selected and
            ' scrolled into view.
            For i = 0 To MyBase.Items.Count - 1
                If (bCaseSensitive And MyBase.Items(i).Text = strText) Or (Not bCaseSensitive And MyBase.Items(i).Text.ToLower = strText.ToLower) Then
                    MyBase.Items(i).Selected = True
                    MyBase.Items(i).EnsureVisible()
                    bFound = True
                    Exit For
                End If
            Next
            FindItem = bFound
        Catch ex As Exception
            FindItem = False
        End Try

    End Function

    ''' <summary>
    ''' Returns a given row from the supporting datatable.
    ''' </summary>
    ''' <param name="strKey">The string key of the item to pick</param>
    ''' <remarks>A string vice an array of strings for the key.
    ''' The components of the key are to be delimited by the 
    ''' backslash character</remarks>
    Public Function GetItem(ByVal strKey As String) As DataRow

        '  Build the array from the delimited string key
        Dim strKeyParts() As String = Split(strKey, "\")

        ' Rows.Find returns Nothing when no row matches. It throws when the number of parts
        ' differs from the number of primary key columns.
        GetItem = mobjDTItems.Rows.Find(strKeyParts)

    End Function

    ''' <summary>
    ''' Returns the datatable that drives the listview. 
    ''' </summary>
    ''' <remarks>
    ''' This method is expected to be used when copies of the
    ''' datarows are sent to windows/processes to edit and the
    ''' changes need to be reflected in the listview.  In this
    ''' case, the datatable is returned, the rows are edited
    ''' as desired, and then a call to SetDataTable is used
    ''' to get the list view refreshed.</remarks>
    Public Function GetItems() As DataRow()

        If mobjDTItems Is Nothing Then
            GetItems = Nothing
            Exit Function
        End If

        ' Select("") returns the live rows of the backing table, excluding deleted ones, so edits
        ' to them change this table directly.
        GetItems = mobjDTItems.Select("")
    End Function

    ''' <summary>
    ''' Used for adding a row to the grid from a datarow object.
    ''' </summary>
    ''' <param name="objDR">The datarow to add to the listview</param>
    ''' <returns>The listviewitem number of the row just added.</returns>
    ''' <remarks>This method should ONLY be used when adding a newly
    ''' created row to the datatable for the listview.  If the row
    ''' is to replace an existing row, the UpdateRow method should
    ''' be called instead.</remarks>
    Public Overloads Function AddRow(ByVal objDR As DataRow) As ListViewItem

        Try

            '  Set the 'populating' boolean to true
            '  so that we don't trigger screen changes
            Dim aryNewItem(0) As DataRow

            If mobjDTItems Is Nothing Then
                '  In this instance, we are 'adding' a new row to the 
                '  list view with this instance of the method.  Since there
                '  is no existing datatable for the listview, we can use the
                '   setdatatable method to put this one row into play
                '  for the listviewe
                aryNewItem(0) = objDR
                ' This is the first row with no backing table. SetDataTable builds the table from
                ' this row using the key names kept from the last empty reset, then repopulates,
                ' so exactly one item should result.
                Call SetDataTable(aryNewItem, mstrKeyColumnNames)
                '  Return new listitem 
                If Items.Count = 0 Then Throw New Exception("AddRow failed.  Setting row array failed to create any items.")
                If Items.Count > 1 Then Throw New Exception("AddRow failed.  Setting row array created multiple items.")
                AddRow = Items(0)
                Exit Function
            End If

            '  Create a new row and load it with the passed datarow
            Dim objNewRow As DataRow
            objNewRow = mobjDTItems.NewRow
            mbPopulating = True

            '  When working with the row, use the row number because column numbers
            ' don't seem to work
            With objNewRow.Table.Columns
                ' Values are copied by column name, so objDR must contain every column of the
                ' backing table.
                For Each objColumn As DataColumn In objNewRow.Table.Columns
                    objNewRow(objColumn.ColumnName) = objDR(objColumn.ColumnName)
                Next
            End With

            ' Add row to grid
            mobjDTItems.Rows.Add(objNewRow)

            ' Add listview item 
            Dim itmX As ListViewItem
            ' The new item is appended at the end whatever the current sort is. The sort is only
            ' reapplied on the next PopulateRows. The checkbox is not set here.
            itmX = Me.Items.Add("")

            ' Save item's key in the tag 
            itmX.Tag = BuildRowKey(objDR)

            ' Populate its column values and return new listitem 
            PopulateRow(objDR, itmX, True)
            AddRow = itmX

        Catch ex As Exception
            Throw ex
        Finally
            mbPopulating = False
        End Try

    End Function

    Public Function NewRow(ByVal strKey() As String) As DataRow

        '  Used for adding a completely new row to the listview and datatable
        Try
            mbPopulating = True
            Dim intItem As Integer

            '  Create new data row
            Dim objNewRow As DataRow = mobjDTItems.NewRow
            ' Key values are assigned in key column order, and the DataRow converts each string to
            ' its column's type. The other columns keep their defaults. A key that already exists
            ' makes Rows.Add throw.
            For intItem = 0 To UBound(strKey)
                objNewRow(mstrKeyColumnNames(intItem)) = strKey(intItem)
            Next
            mobjDTItems.Rows.Add(objNewRow)

            ' Add listview item 
            Dim itmX As ListViewItem
            itmX = Me.Items.Add("")

            ' Save item's key in the tag 
            itmX.Tag = BuildRowKey(objNewRow)

            ' Populate its column values and return new listitem 
            PopulateRow(objNewRow, itmX, True)
            NewRow = objNewRow

        Catch ex As Exception
            Throw ex
        Finally
            mbPopulating = False
        End Try

    End Function

    ''' <summary>
    ''' Updates an existing row with the values from the passed datarow
    ''' </summary>
    ''' <param name="strKey">The string key of the item to update</param>
    ''' <param name="objDRUpdatedRow">The datarow to update from</param>
    Public Overloads Function UpdateRow(ByVal strKey As String, ByVal objDRUpdatedRow As DataRow) As ListViewItem

        '  We need to get the corresponding datarow object to be updated
        Dim objDRBase As DataRow
        objDRBase = GetItem(strKey)
        Try
            mbPopulating = True

            '  Get a handle to the corresponding object, if any, in the 
            '  listview (strKey is the .Key value for objItem)
            Dim objItem As ListViewItem
            For Each objItem In MyBase.Items
                If objItem.Tag = strKey Then Exit For
            Next

            '  Update the entire base row
            '  When working with the row, use the row number because column numbers
            '  don't seem to work
            With objDRBase.Table.Columns
                For Each objColumn As DataColumn In objDRBase.Table.Columns
                    ' Every column is copied by name, key columns included, but the item's Tag is
                    ' not rebuilt. The key columns of objDRUpdatedRow must therefore still match
                    ' strKey.
                    objDRBase(objColumn.ColumnName) = objDRUpdatedRow(objColumn.ColumnName)
                Next
            End With

            '  Update the grid values
            PopulateRow(objDRBase, objItem, False)

            Return objItem

        Catch ex As Exception
            Throw ex
        Finally
            mbPopulating = False
        End Try

    End Function


    ''' <summary>
    ''' Updates the list view with values from the base datatable
    ''' </summary>
    ''' <param name="strKey">The string key of the item to update</param>
    Public Overloads Function UpdateRow(ByVal strKey As String) As ListViewItem

        '  Get a handle to the corresponding datarow in the datatable
        Dim objDRBase As DataRow = GetItem(strKey)
        Try
            mbPopulating = True

            '  Get a handle to the corresponding object, if any, in the 
            '  listview (strKey is the .Key value for objItem)
            Dim objItem As ListViewItem
            For Each objItem In MyBase.Items
                If objItem.Tag = strKey Then Exit For
            Next

            '  Update the grid values
            PopulateRow(objDRBase, objItem, False)

            Return objItem

        Catch ex As Exception
            Throw ex
        Finally
            mbPopulating = False
        End Try

    End Function


    ''' <summary>
    ''' Updates the list view with values from the underlying datatable
    ''' </summary>
    ''' <param name="strKeys">The array of strings used for the key</param>
    ''' <returns>The listviewitem object corresponding to the updated item</returns>
    Public Overloads Function UpdateRow(ByVal strKeys() As String) As ListViewItem
        Try
            mbPopulating = True

            '  Get a handle to the corresponding datarow in the datatable
            Dim objDRBase As DataRow = mobjDTItems.Rows.Find(strKeys)
            Dim strKey As String = BuildRowKey(objDRBase)

            '  Get a handle to the corresponding object, if any, in the 
            '  listview (strKey is the .Key value for objItem)
            Dim objItem As ListViewItem
            For Each objItem In MyBase.Items
                If objItem.Tag = strKey Then Exit For
            Next

            '  Update the grid values
            PopulateRow(objDRBase, objItem, False)

            Return objItem

        Catch ex As Exception
            Throw ex
        Finally
            mbPopulating = False
        End Try

    End Function

    ''' <summary>
    ''' Removes a row from the listview
    ''' </summary>
    ''' <param name="strKey">The string key representing the row to delete</param>
    ''' <remarks>This method needs to be tested</remarks>
    Public Sub RemoveRow(ByVal strKey As String)

        '  Remove the corresponding row in the basetable
        GetItem(strKey).Delete()
        ' Delete followed by AcceptChanges removes the row from the table itself, so neither
        ' Select nor PopulateRows returns it afterwards. A key with no matching row makes GetItem
        ' return Nothing, and the Delete call then fails.
        mobjDTItems.AcceptChanges()

        '  Now remove the corresponding row from the listview
        For Each objItem As ListViewItem In MyBase.Items
            If objItem.Tag = strKey Then
                ' The loop exits right after removing the item, so enumeration never resumes over
                ' the changed Items collection.
                MyBase.Items.Remove(objItem)
                Exit Sub
            End If
        Next

    End Sub

    Private Function BuildRowKey(ByVal objDR As DataRow) As String

        '  Builds a string key for the passed datarow.
        ' Key is built from the colums specified in mstrKeyColumnNames (the
        ' primary key of the basetable for this listview)

        Dim i As Integer
        Dim strKey As String

        Try
            ' The key is built from the key column values joined by backslashes. For example, with
            ' key columns TripID=42 and Seq=3 the key is "42\3". strKey starts as Nothing, which
            ' compares equal to "" here.
            For i = 0 To mstrKeyColumnNames.Length - 1
                If Not mstrKeyColumnNames(i) = "" Then
                    If strKey = "" Then
                        strKey = objDR(mstrKeyColumnNames(i))
                    Else
                        strKey = strKey & ("\" & objDR(mstrKeyColumnNames(i)))
                    End If
                End If
            Next
            BuildRowKey = strKey
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Sub PopulateRows()

        Try
            If mobjDTItems Is Nothing Then Exit Sub

            mbPopulating = True
            ' EndUpdate is in Finally so redrawing always resumes. ListViewRefreshed is raised
            ' even when population failed.
            MyBase.BeginUpdate()
            ' Stop listview from calling ItemCheck for
            ' each item we add as it is being repopulated
            MyBase.Items.Clear()

            If mobjDTItems.Rows.Count > 0 Then
                ' Retrieve records in sorted order if appropriate
                Dim strSort As String
                Dim objDR As DataRow
                Dim drarySortedRows() As DataRow

                If mstrSortColumn = "" Then
                    strSort = ""
                    ' With no sort, rows keep the table's physical order. CopyTo may include
                    ' deleted rows, and these are skipped below. Select already leaves them out.
                    ReDim drarySortedRows(mobjDTItems.Rows.Count - 1)
                    mobjDTItems.Rows.CopyTo(drarySortedRows, 0)
                Else
                    ' For example, this yields "PickupDate DESC". mstrSortColumn is a data column
                    ' name, not header text.
                    strSort = mstrSortColumn & IIf(mbSortAscending, " ASC", " DESC")
                    drarySortedRows = mobjDTItems.Select("", strSort)
                End If

                Dim itmX As ListViewItem
                For Each objDR In drarySortedRows
                    If objDR.RowState <> DataRowState.Deleted Then
                        itmX = Me.Items.Add("")

                        ' Save item's key in the tag 
                        ' Which yields a delimited string of the datatable
                        ' key fields
                        itmX.Tag = BuildRowKey(objDR)

                        '  Set the checkbox
                        If MyBase.CheckBoxes And mstrCheckedColumnName <> "" Then
                            ' The checkbox is only loaded when CheckBoxes is on and a checked
                            ' column is named. mbPopulating keeps OnItemCheck from writing the
                            ' value back.
                            itmX.Checked = CBool(Nz(objDR(mstrCheckedColumnName), False))
                        End If

                        ' Populate its column values
                        PopulateRow(objDR, itmX, True)
                    End If
                Next
            End If
            mintCheckedCount = MyBase.CheckedItems.Count
        Catch ex As Exception
            Throw ex
        Finally
            MyBase.EndUpdate()
            mbPopulating = False
            RaiseEvent ListViewRefreshed(Me)

        End Try

    End Sub

    Private Sub PopulateRow(ByVal objDR As DataRow, ByVal itmX As ListViewItem,
                ByVal bAddNew As Boolean)

        '  Populates a listview's visible columns based on the 
        ' current value of the passed datarow.

        '  First, the text component of the listview
        '  Assumes that column 0 is always there and visible
        itmX.Text = GetFormattedValue(objDR.Item(mcolColumnNames(1)), 1)

        '  Then, the columns are filled
        Dim i As Integer
        For i = 2 To mcolColumnNames.Count
            If bAddNew Then
                itmX.SubItems.Add(GetFormattedValue(objDR.Item(mcolColumnNames(i)), i))
            Else
                itmX.SubItems(i - 1).Text = GetFormattedValue(objDR.Item(mcolColumnNames(i)), i)
            End If
        Next

    End Sub

    Private Function GetFormattedValue(ByVal objValue As Object, ByVal intColumnIndex As Integer) As String

        '  Converts the passed value to a string based on the string 
        'formatting requested in the listview colms collection rec

        If mcolColumnFormats(intColumnIndex) = "" Then
            ' In order to avoid misaligned "entire rows" in listviews,
            ' converts carriage returns and linefeeds to something else
            ' Note that we are assuming that there aren't any rows
            ' that contain tabs in the underlying record
            GetFormattedValue = Replace(Nz(objValue), vbCrLf, " \ ")
        ElseIf IsDBNull(objValue) Then
            GetFormattedValue = ""
        Else

            '  Some formatting was requested.
            Dim strFormatOriginal As String = mcolColumnFormats(intColumnIndex)
            Dim strFormatStandard As String = strFormatOriginal

            '  Function (under development) to facilitate specific predicable 
            '  client requirements.  If 'decimal(n)' is specified, this
            '  accepts the format and changes the format code to 'Decimal'.
            '  Decimal(2) -- convert format to 'Decimal' and set number of 
            '       decimal digits to 2
            '  Decimal() -- convert format to 'Decimal' and set number of 
            '       decimal digits to 0
            '  Decimal   -- format code is already decimal with no line digits
            '  Anything else will throw an error.
            Dim intPos1 As Integer
            Dim intPos2 As Integer
            Dim intDecimalDigits As Integer
            ' This prefix test is case-sensitive. For example, "Decimal(2)" gives 2 digits and
            ' "Decimal" gives 0 digits.
            If strFormatStandard.IndexOf("Decimal") = 0 Then
                intPos1 = strFormatOriginal.IndexOf("(")
                intPos2 = strFormatOriginal.IndexOf(")")
                If intPos1 > 0 And intPos2 > 0 Then
                    Try
                        intDecimalDigits = Integer.Parse(strFormatOriginal.Substring(intPos1 + 1, intPos2 - intPos1 - 1))
                    Catch ex As Exception
                        Throw New Exception("Column format '" & strFormatOriginal & "' is invalid.")
                    End Try
                Else
                    intDecimalDigits = 0
                End If
                strFormatStandard = "Decimal"
            End If

            '  Non standard, TF defined formats, if any
            '  This routine sets the variable strFormat that supports
            '  the column format codes used on the TF application 
            Select Case strFormatStandard
                Case "TFDate"
                    '  This must be a "date" if we are here.  This is a system
                    '  generated date, which isn't relevant to the user
                    If CDate(objValue).Year = 1753 And CDate(objValue).Month = 1 And CDate(objValue).Day = 1 Then
                        GetFormattedValue = ""
                    Else
                        GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.ShortDate)
                    End If

                Case "TFDateTime"
                    ' Same thing for TF date/time combos used for tariffs and other stuff
                    If CDate(objValue).Year = 1753 And CDate(objValue).Month = 1 And CDate(objValue).Day = 1 Then
                        ' Just show time if it has no date
                        GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.ShortTime)
                    Else
                        ' Else show date and time
                        GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.GeneralDate)
                    End If

                Case "TFDateInt"
                    '  This routine should never be called by SQL packages (ever)
                    If IsNumeric(objValue) Then
                        Dim datWork As DateTime = ConvertIntegerToDate(CInt(objValue))
                        ' A converted value equal to the default Date shows blank, as does a
                        ' non-numeric value.
                        If datWork = Nothing Then
                            GetFormattedValue = ""
                        ElseIf datWork.Year = 1753 And datWork.Month = 1 And datWork.Day = 1 Then
                            GetFormattedValue = ""
                        Else
                            GetFormattedValue = FormatDateTime(datWork, DateFormat.ShortDate)
                        End If
                    Else
                        GetFormattedValue = ""
                    End If

                Case "ShortDate"
                    GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.ShortDate)

                Case "LongDate"
                    GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.LongDate)

                Case "GeneralDate"
                    GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.GeneralDate)

                Case "ShortTime"
                    GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.ShortTime)

                Case "LongTime"
                    GetFormattedValue = FormatDateTime(CDate(objValue), DateFormat.LongTime)

                Case "Integer"
                    ' Rounds to a whole number, with group separators taken from regional
                    ' settings.
                    GetFormattedValue = FormatNumber(objValue, 0)

                Case "Decimal"
                    GetFormattedValue = FormatNumber(objValue, intDecimalDigits)

                Case "ID"
                    ' No grouping, leading zero or parentheses, so 12345 shows as "12345" rather
                    ' than "12,345".
                    GetFormattedValue = FormatNumber(objValue, 0, TriState.False, TriState.False, TriState.False)

                Case "Y/N"
                    GetFormattedValue = IIf(CBool(objValue), "Y", "N")

                Case "Pickup/Dropoff"
                    ' Under Option Compare Text, "p" and "d" also match. Any other value shows
                    ' blank.
                    GetFormattedValue = IIf(objValue = "P", "Pickup", IIf(objValue = "D", "Dropoff", ""))

                Case "DayOfWeek"
                    GetFormattedValue = WeekdayName(DatePart(Microsoft.VisualBasic.DateInterval.Weekday,
                        CDate(objValue), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), False, FirstDayOfWeek.System)

                Case "DayOfWeekInt"
                    Dim datWork As Date = Nothing
                    If IsNumeric(objValue) Then datWork = ConvertIntegerToDate(CInt(objValue))

                    If datWork = Nothing Then
                        GetFormattedValue = ""
                    Else
                        GetFormattedValue = WeekdayName(DatePart(Microsoft.VisualBasic.DateInterval.Weekday,
                            datWork, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), False, FirstDayOfWeek.System)
                    End If

                Case "Blank"
                    GetFormattedValue = ""

                Case Else
                    ' Unrecognised codes go straight to Format as a format string, for example
                    ' "0.00".
                    GetFormattedValue = Format(objValue, mcolColumnFormats(intColumnIndex))
            End Select
        End If

    End Function
    ''' <summary>
    ''' SortOrder.None clears the sort, so rows return to table order.
    ''' </summary>
    Public Sub PerformSort(ByVal strColumnName As String, ByVal Order As SortOrder)

        If Order = SortOrder.Ascending Then
            mstrSortColumn = strColumnName
            mbSortAscending = True
        ElseIf Order = SortOrder.Descending Then
            mstrSortColumn = strColumnName
            mbSortAscending = False
        Else
            mstrSortColumn = ""
            mbSortAscending = True
        End If

        PopulateRows()

    End Sub

    Public Sub TFExport()

        Dim objExportDS As DataSet
        Dim frmExport As frmExportData

        '  Requirements for benefit of debugging
        Dim objExportRow As DataRow
        Dim objNewRow As DataRow
        Dim intColNumber As Integer
        Dim objExportDT As DataTable

        Try

            '  Validation
            If mobjDTItems Is Nothing Then Throw New Exception("No rows to export.")
            If mobjDTItems.Rows.Count = 0 Then Throw New Exception("No rows to export.")

            Cursor.Current = Cursors.WaitCursor

            '  Set up a table definition to be exported
            objExportDT = New DataTable("Search Results")
            ' Columns with width 0 are left out of the export. The header texts of the exported
            ' columns become the table's column names and must be distinct.
            For intColNumber = 1 To mcolColumnNames.Count
                If Me.Columns(intColNumber - 1).Width > 0 Then
                    objExportDT.Columns.Add(Me.Columns(intColNumber - 1).Text, mobjDTItems.Columns(mcolColumnNames(intColNumber).ToString).DataType)
                End If
            Next

            '  Create a new row for the export DT
            For Each objExportRow In mobjDTItems.Rows
                objNewRow = objExportDT.NewRow
                '  Use intColNumber as a counter to increment through
                '  each field in the row.  This enables reordering of fields
                '  on the table for export.
                For intColNumber = 1 To mcolColumnNames.Count
                    If Me.Columns(intColNumber - 1).Width > 0 Then
                        objNewRow(Me.Columns(intColNumber - 1).Text) = objExportRow(mcolColumnNames(intColNumber).ToString)
                    End If
                Next
                objExportDT.Rows.Add(objNewRow)
            Next

            '  Create the data table to be written, and give it a name
            objExportDS = New DataSet("Search Results")
            objExportDS.Tables.Add(objExportDT)
            objExportDS.Tables(0).TableName = "Search Results"

            '  Set the name from the current class
            frmExport = New frmExportData

            '  Set a reference to the return form
            Dim objParent As Object = Me.Parent
            ' Walks up the parent chain to the first Form, which becomes the export form's return
            ' form.
            Do
                If TypeOf (objParent) Is Form Then
                    frmExport.ReturnForm = objParent
                    Exit Do
                End If
                objParent = objParent.Parent
            Loop While objParent IsNot Nothing

            '  Set Frm1 dataset
            frmExport.SetDataSet(objExportDS)
            Cursor.Current = Cursors.Default

            '  Show the data
            frmExport.ShowDialog(pfrmMDIMain)
            Exit Sub

        Catch ex As Exception
            ' Errors here are shown to the user rather than thrown to the caller.
            ShowErrorMsg(ex, False)
        Finally
            '  Clear all objects
            objExportRow = Nothing
            objNewRow = Nothing
            If objExportDS IsNot Nothing Then objExportDS.Dispose()
            If objExportDT IsNot Nothing Then objExportDT.Dispose()
            If frmExport IsNot Nothing Then frmExport.Dispose()
            Cursor.Current = Cursors.Default
        End Try


    End Sub

    Public ReadOnly Property HasBeenShown() As Boolean
        Get
            HasBeenShown = mbHasBeenShown
        End Get
    End Property


#End Region

#Region " Protected Methods "

    Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)

        Try
            ' The base call runs first, so ColumnClick handlers fire even when sorting is off or
            ' there is no table.
            MyBase.OnColumnClick(e)

            If Not mbCanSort Then Exit Try
            If mobjDTItems Is Nothing Then Exit Try
            ' e.Column is 0-based and the collection is 1-based, so clicking the third header
            ' reads entry 3. The same column toggles direction, and a new column starts ascending.
            Dim strColumnName As String = mcolColumnNames(e.Column + 1)
            If strColumnName = mstrSortColumn Then
                '  Toggling between ascending and descending
                mbSortAscending = Not mbSortAscending
            Else
                mstrSortColumn = strColumnName
                mbSortAscending = True
            End If
            '  Cause the refresh 
            PopulateRows()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Exit Try
        Finally
        End Try

    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)

        ' The flag is only ever set, never cleared, so it stays True after the first time the
        ' control is shown.
        If MyBase.Visible Then mbHasBeenShown = True
        MyBase.OnVisibleChanged(e)

    End Sub

    Protected Overrides Sub OnItemCheck(ByVal ice As System.Windows.Forms.ItemCheckEventArgs)

        ' This routine responds to events both for mouse clicks and keyboard
        ' action when an item in the listview is checked (or unchecked)

        Try

            '  No modification if we are populating the list view
            If mbPopulating Then Exit Try

            If mstrCheckedColumnName <> "" Then
                ' NewValue is the state after the change. It is written into the row's checked
                ' column so that GetItems and TFExport reflect the checkbox. The Tag must resolve
                ' through GetItem to an existing row.
                Me.GetItem(Me.Items(ice.Index).Tag)(mstrCheckedColumnName) = IIf(ice.NewValue = CheckState.Checked, True, False)
            End If

            '  Update checked items count 
            Try
                ' During ItemCheck the checkbox has not changed yet, so CheckedItems still counts
                ' the old state and the count is corrected by one below. For example, with 2
                ' checked and the user checking a third, CheckedItems.Count is 2 and the result is
                ' 3. If reading CheckedItems fails, the previous count is adjusted instead.
                mintCheckedCount = CheckedItems.Count
            Catch
            End Try

            If ice.NewValue = CheckState.Checked Then
                mintCheckedCount += 1
            Else
                mintCheckedCount -= 1
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The base call raises the ItemCheck event, so handlers never see checks set by
            ' PopulateRows while mbPopulating is True.
            If Not mbPopulating Then MyBase.OnItemCheck(ice)
        End Try

    End Sub
    Private Sub Export_Click(sender As Object, e As EventArgs)
        Me.TFExport()
    End Sub

    ''' <summary>
    ''' For example, three columns give "120,80,0".
    ''' </summary>
    Public Function TFGetColumnsWidthsAsDelimtedString() As String

        '  Returns a delimited string of the current column 
        '  widths.  Assumes that the commma is the delimiter.
        '  This routine will obviously cause errors if column widths
        '  can have decimals.
        Try
            Dim colCurrent As ColumnHeader
            TFGetColumnsWidthsAsDelimtedString = ""
            For Each colCurrent In Me.Columns
                If TFGetColumnsWidthsAsDelimtedString <> "" Then TFGetColumnsWidthsAsDelimtedString = TFGetColumnsWidthsAsDelimtedString & ","
                TFGetColumnsWidthsAsDelimtedString = TFGetColumnsWidthsAsDelimtedString & colCurrent.Width.ToString
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Sub SetColumnWidthsFromDelimtedString(ByVal strColWidths As String)

        Dim intCounter As Integer
        Dim ary() As String
        Dim intNumCols As Integer

        Try
            ary = strColWidths.Split(",")
            intNumCols = ary.Length
            ' Extra entries are ignored. Entries that are not numeric leave that column's width
            ' unchanged.
            If intNumCols > Me.Columns.Count Then intNumCols = Me.Columns.Count
            For intCounter = 0 To intNumCols - 1
                If IsNumeric(ary(intCounter)) Then
                    Me.Columns(intCounter).Width = Convert.ToInt32(ary(intCounter))
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            ary = Nothing
        End Try


    End Sub

    Private Sub CopySelectedRows_Click(sender As Object, e As EventArgs)
        CopySelectedRowsToClipboard()
    End Sub

    Private Sub CopyAllRows_Click(sender As Object, e As EventArgs)
        CopyAllRowsToClipboard()
    End Sub

    Public Sub CopyAllRowsToClipboard()

        ' Copies all of the rows in the listview to the clipboard
        Dim strbTmp As New System.Text.StringBuilder
        Dim intCounter As Integer
        Dim intColumnCounter As Integer

        Try

            '  Add a "header" row
            strbTmp.Append("")
            ' Every cell, the last one included, is followed by a tab, and each row ends with CR
            ' LF.
            For intColumnCounter = 0 To Me.Columns.Count - 1
                strbTmp.Append(Me.Columns(intColumnCounter).Text)
                strbTmp.Append(vbTab)

            Next
            strbTmp.Append(vbCrLf)
            For intCounter = 0 To Me.Items.Count - 1
                For intColumnCounter = 0 To Me.Columns.Count - 1
                    ' SubItems(0) is the item's own text.
                    strbTmp.Append(Me.Items(intCounter).SubItems(intColumnCounter).Text)
                    strbTmp.Append(vbTab)
                Next
                strbTmp.Append(vbCrLf)
            Next
            My.Computer.Clipboard.SetText(strbTmp.ToString)
        Catch
            ' Any failure is replaced by this message, and the original exception is not passed
            ' on.
            Throw New Exception("There was a problem copying to your clipboard.")
        Finally
            strbTmp = Nothing
        End Try

    End Sub

    Public Sub CopySelectedRowsToClipboard()

        ' Copies the selected rows in the listview to the clipboard
        Dim strbTmp As New System.Text.StringBuilder()
        Dim intColumnCounter As Integer

        Try
            ' With nothing selected, nothing is copied and the clipboard is left unchanged.
            If Me.SelectedItems.Count > 0 Then
                strbTmp.Append("")
                For intColumnCounter = 0 To Me.Columns.Count - 1
                    strbTmp.Append(Me.Columns(intColumnCounter).Text)
                    strbTmp.Append(vbTab)
                Next
                strbTmp.Append(vbCrLf)
                For Each objLVI As ListViewItem In Me.SelectedItems
                    For intColumnCounter = 0 To Me.Columns.Count - 1
                        strbTmp.Append(Me.Items(objLVI.Index).SubItems(intColumnCounter).Text)
                        strbTmp.Append(vbTab)
                    Next
                    strbTmp.Append(vbCrLf)
                Next
                My.Computer.Clipboard.SetText(strbTmp.ToString)
            End If
        Catch
            Throw New Exception("There was a problem copying to your clipboard.")
        Finally
            strbTmp = Nothing
        End Try

    End Sub
#End Region


End Class
