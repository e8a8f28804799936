' Keeps each form's screen layout and list column widths across sessions, refreshes single list
' rows from the remote services, and tracks open forms. SaveFormPosition and SetFormPosition write
' and read a form's size, position and window state in the application's ScreenSettings section.
' SaveListViewColWidths and GetListViewColWidths do the same for a list's column widths string. In
' each pair, the save and read methods build the same key from the form name with a leading "frm"
' dropped, so a change to one must be matched in the other. The shared Forms collection holds open
' forms in the order they were added. Option Compare Text makes every string comparison here
' ignore case, including the "frm" prefix test, the column name tests and Find.
Option Compare Text

Module basFormUtilities

    'FormsCollection - An array of forms currently running
    Public Forms As New FormsCollectionClass

    ''' <summary>
    ''' Selects the remote service, ID column and status column names that RefreshListViewRow uses;
    ''' None makes it do nothing.
    ''' </summary>
    Public Enum ListviewItemType
        None
        Quote
        LoadOrder
        Load
        Driver
        Equipment
    End Enum

    ''' <summary>
    ''' Re-reads one record from its service and merges the fresh values into the list row held
    ''' under strKey. A row with no record behind it is removed instead, and any error is shown to
    ''' the user rather than thrown.
    ''' </summary>
    Public Sub RefreshListViewRow(ByVal lvw As ctlTFListview, ByVal strKey As String, ByVal typ As ListviewItemType)
        Dim ds As DataSet
        Dim dr As DataRow
        Dim intID As Integer
        Dim lcol As DataColumn
        Try
            ' The row object is changed in place and then handed back to UpdateRow.
            dr = lvw.GetItem(strKey)

            Select Case typ
                ' This exit happens before ds is set, so the Finally block sees Nothing and skips
                ' Dispose.
                Case ListviewItemType.None
                    Exit Sub
                Case ListviewItemType.Driver
                    intID = CInt(dr("DriverID"))
                    ' Each case reads the ID from a type-specific column of the list row. It then
                    ' fetches that single record, scoped to the current user's company and
                    ' subscriber.
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID)
                Case ListviewItemType.Equipment
                    intID = CInt(dr("EquipmentID"))
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID)
                Case ListviewItemType.Load
                    intID = CInt(dr("LoadID"))
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID, False)
                Case ListviewItemType.Quote
                    intID = CInt(dr("CustomerOrderID"))
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).GetCustomerOrder(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID, pobjUser.UserName)
                Case ListviewItemType.LoadOrder
                    intID = CInt(dr("LoadOrderID"))
                    ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).GetLoadOrder(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intID)
                ' Only reached by a value cast to the enum that matches none of its members; the
                ' message reaches ShowErrorMsg through the outer Catch.
                Case Else
                    Throw New Exception("RefreshListviewRow does not expect specified item type.")
            End Select

            If ds.Tables(0).Rows.Count = 0 Then
                ' No row back means the record no longer exists for this company and subscriber,
                ' so the row and item of strKey are taken off the list instead of being refreshed,
                ' and there is nothing left for UpdateRow to update.
                lvw.RemoveRow(strKey)
                Exit Sub
            Else
                ' The loop walks the list row's columns, so fetched columns that the list does not
                ' hold are ignored.
                For Each lcol In dr.Table.Columns
                    ' A column missing from the fetched table, or a value the column cannot take,
                    ' leaves that cell's old value in place without stopping the remaining
                    ' columns.
                    Try
                        ' The list uses the generic names StatusID and StatusDescription, while
                        ' each service returns prefixed names. For example, a Driver's
                        ' DriverStatusID fills StatusID, and a LoadOrder's description comes from
                        ' LoadOrderStatus.
                        If lcol.ColumnName = "StatusID" Then
                            Select Case typ
                                Case ListviewItemType.Driver
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("DriverStatusID")
                                Case ListviewItemType.Equipment
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("EquipmentStatusID")
                                Case ListviewItemType.Load
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("LoadStatusID")
                                Case ListviewItemType.Quote
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("CustomerOrderStatusID")
                                Case ListviewItemType.LoadOrder
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("LoadOrderStatusID")
                            End Select
                        ElseIf lcol.ColumnName = "StatusDescription" Then
                            Select Case typ
                                Case ListviewItemType.Driver
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("DriverStatusDescription")
                                Case ListviewItemType.Equipment
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("EquipmentStatusDescription")
                                Case ListviewItemType.Load
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("LoadStatusDescription")
                                Case ListviewItemType.Quote
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("CustomerOrderStatusDescription")
                                Case ListviewItemType.LoadOrder
                                    dr(lcol.ColumnName) = ds.Tables(0).Rows(0)("LoadOrderStatus")
                            End Select
                        Else
                            ' Every other column is copied from the fetched column with the same
                            ' name.
                            dr(lcol.ColumnName) = ds.Tables(0).Rows(0)(lcol.ColumnName)
                        End If
                    Catch
                    End Try
                Next lcol
            End If
            ' Reached only when a record came back, after all columns have been merged.
            lvw.UpdateRow(strKey, dr)
        Catch ex As Exception
            ' Errors are shown, not rethrown, so callers carry on as if the refresh finished.
            ShowErrorMsg(ex, False)
        Finally
            ' The Finally block also runs on the Exit Sub paths above.
            If Not ds Is Nothing Then ds.Dispose()
            dr = Nothing
            lcol = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form's size, position and window state under keys derived from its name, for
    ''' SetFormPosition to read back.
    ''' </summary>
    Public Sub SaveFormPosition(ByRef frm As System.Windows.Forms.Form)
        '**********************************************************************************
        ' Properties: None
        '
        '     Called By: 
        '
        '     Modification history:
        '
        '     Date       Reason
        ' 11/19/01       Use a more universal way of creating names
        '**********************************************************************************
        Dim strKey As String

        Try
            ' With no application name set, nothing is saved; the other layout methods make the
            ' same check.
            If pstrApplicationName Is Nothing Then
                Exit Sub
            End If

            '   Put together a key value like "frmFreightBill" for Freight Bills Form
            If Left(frm.Name, 3) = "frm" Then
                ' Mid is 1-based, so Mid(name, 4) drops the three prefix letters: "frmFreightBill"
                ' becomes "FreightBill". Because of Option Compare Text, a prefix such as "FRM" is
                ' dropped too.
                strKey = Mid(frm.Name, 4)
            Else
                strKey = frm.Name
            End If

            '   Save size if form is resizable
            If (frm.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Or frm.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow) And frm.WindowState = FormWindowState.Normal Then
                ' Size is saved only in Normal state, so maximized or minimized bounds never
                ' replace the restored size that SetFormPosition applies.
                SaveSetting(pstrApplicationName, "ScreenSettings", strKey & ".Width", CStr(frm.Width))
                SaveSetting(pstrApplicationName, "ScreenSettings", strKey & ".Height", CStr(frm.Height))
            End If

            Dim returnForm As Boolean = False

            '   Save coordinates
            '   If it is a frmTFBase form instantiated as a Modal form and
            '   set as a returnform, do not save the top position so the
            '   form will be centered properly.
            Try
                ' The cast throws for forms that are not frmTFBase, and the Catch turns that into
                ' False.
                returnForm = Not CType(frm, frmTFBase).ReturnForm Is Nothing
            Catch ex As Exception
                returnForm = False
            End Try

            ' SetFormPosition recentres such forms on their parent every time, so their stored
            ' Left, Top and State are left untouched.
            If frm.Modal And returnForm Then
                '   Do Nothing
            Else
                SaveSetting(pstrApplicationName, "ScreenSettings", strKey & ".Left", CStr(frm.Left))
                SaveSetting(pstrApplicationName, "ScreenSettings", strKey & ".Top", CStr(frm.Top))
                ' State is stored as the enum's integer value; SetFormPosition ignores a stored
                ' Minimized.
                SaveSetting(pstrApplicationName, "ScreenSettings", strKey & ".State", CStr(frm.WindowState))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the form's current bounds, replaces each one with its stored value when that
    ''' value is numeric and in range, and recentres modal return forms over their parent before
    ''' applying the result.
    ''' </summary>
    Public Sub SetFormPosition(ByRef frm As System.Windows.Forms.Form)
        '**********************************************************************************
        ' Properties: None
        '
        '     Called By: 
        '
        '     Modification history:
        '
        '     Date       Reason
        ' 11/19/01       Use a more universal way of creating names
        '**********************************************************************************
        Dim strKey As String
        Dim intFormState As Integer
        Dim strValue As String
        Dim pntPosition As System.Drawing.Point
        Dim sizFormSize As System.Drawing.Size
        Dim frmParent As Form

        Try
            If pstrApplicationName Is Nothing Then
                Exit Sub
            End If

            '   Put together a key value like "frmFreightBill" for Freight Bills Form
            If Left(frm.Name, 3) = "frm" Then
                strKey = Mid(frm.Name, 4)
            Else
                strKey = frm.Name
            End If

            '   Save coordinates
            pntPosition.X = frm.Left
            pntPosition.Y = frm.Top

            sizFormSize.Width = frm.Width
            sizFormSize.Height = frm.Height
            intFormState = CInt(frm.WindowState) '   1=minimized, 2=maximized

            '   Load coordinates
            strValue = GetSetting(pstrApplicationName, "ScreenSettings", strKey & ".Left", "")
            ' A missing key returns "", which IsNumeric rejects, so the current value stays.
            ' Values of -100 or less are also ignored: a stored Left of "-150" keeps the current
            ' Left, while "-50" is used.
            If IsNumeric(strValue) Then
                If CInt(strValue) > -100 Then
                    pntPosition.X = CInt(strValue)
                End If
            End If

            strValue = GetSetting(pstrApplicationName, "ScreenSettings", strKey & ".Top", "")
            If IsNumeric(strValue) Then
                If CInt(strValue) > -100 Then
                    pntPosition.Y = CInt(strValue)
                End If
            End If

            strValue = GetSetting(pstrApplicationName, "ScreenSettings", strKey & ".Width", "")
            If IsNumeric(strValue) Then
                ' Stored widths and heights of 10 or less are treated as unusable and leave the
                ' current size.
                If CInt(strValue) > 10 Then
                    sizFormSize.Width = CInt(strValue)
                End If
            End If

            strValue = GetSetting(pstrApplicationName, "ScreenSettings", strKey & ".Height", "")
            If IsNumeric(strValue) Then
                If CInt(strValue) > 10 Then
                    sizFormSize.Height = CInt(strValue)
                End If
            End If

            strValue = GetSetting(pstrApplicationName, "ScreenSettings", strKey & ".State", "")
            If IsNumeric(strValue) Then
                ' Any numeric state is taken here; it is applied at the end, unless it is
                ' Minimized.
                intFormState = CInt(strValue)
            End If

            '   Set size if form is resizable
            If frm.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Or frm.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow Then
                ' Forms without a sizable border keep their own size even when a stored size
                ' exists.
                frm.Width = sizFormSize.Width
                frm.Height = sizFormSize.Height
            End If

            ' frmParent stays Nothing for non-modal forms and for modal forms that are not
            ' frmTFBase, so those forms keep the loaded position.
            If frm.Modal Then
                Try
                    frmParent = CType(CType(frm, frmTFBase).ReturnForm, Form)
                Catch ex As Exception
                    frmParent = Nothing
                End Try
            End If

            If Not frmParent Is Nothing Then
                If frmParent.WindowState = FormWindowState.Normal Then
                    ' The form is centred over its parent. For a parent at Left 100 and Width 800,
                    ' a form 400 wide gets X = 100 + 200 = 300. Because "/" yields a Double, CInt
                    ' rounds halves to even: a width gap of 399 gives 199.5, which becomes 200.
                    pntPosition.X = CInt(frmParent.Left + ((frmParent.Width - frm.Width) / 2))
                    pntPosition.Y = CInt(frmParent.Top + ((frmParent.Height - frm.Height) / 2))

                    ' If this is an mdichild form then move into proper position
                    If Not frmParent.MdiParent Is Nothing Then
                        ' An MDI child's coordinates are relative to the main window. Adding the
                        ' main window's Left plus 6, and its Top plus MenuHeight, moves the
                        ' centred point into screen terms.
                        pntPosition.X = pntPosition.X + (pfrmMDIMain.Left + 6)
                        pntPosition.Y = pntPosition.Y + (pfrmMDIMain.Top + pfrmMDIMain.MenuHeight)
                    End If
                Else
                    ' When the parent is maximized or minimized, the form is centred on the main
                    ' window instead.
                    pntPosition.X = CInt(((pfrmMDIMain.Width - frm.Width) / 2) + pfrmMDIMain.Left + 6)
                    pntPosition.Y = CInt(((pfrmMDIMain.Height - frm.Height) / 2) + pfrmMDIMain.Top)
                End If


                '   Validate to make sure form is positioned on screen
                If pntPosition.X < 10 Then pntPosition.X = 10
                If pntPosition.Y < 10 Then pntPosition.Y = 10
            End If
            ' Recentred positions are kept at least 10 pixels in from the top left by the clamps
            ' above. Positions taken from settings are limited only by the -100 test.
            frm.Left = pntPosition.X
            frm.Top = pntPosition.Y
            ' A form closed while minimized reopens in its own state, not as an icon.
            If intFormState <> FormWindowState.Minimized Then frm.WindowState = CType(intFormState, FormWindowState)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the list's column widths string exactly as the control reports it, under a key shared
    ''' with GetListViewColWidths.
    ''' </summary>
    Public Sub SaveListViewColWidths(ByRef frm As System.Windows.Forms.Form, ByRef lvwView As ctlTFListview)
        Dim strKey As String

        Try
            If pstrApplicationName Is Nothing Then
                Exit Sub
            End If

            '   Put together a key value like "frmFreightBill" for Freight Bills Form
            If Left(frm.Name, 3) = "frm" Then
                strKey = Mid(frm.Name, 4)
            Else
                strKey = frm.Name
            End If

            ' For a form "frmFreightBill" and a list "List1", the key is
            ' "FreightBill.List1.ColumnWidths".
            strKey = strKey & "." & lvwView.Name & ".ColumnWidths"

            '   Save coordinates
            SaveSetting(pstrApplicationName, "ScreenSettings", strKey, lvwView.TFDefaultColumnWidths)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads back the string written by SaveListViewColWidths. Unlike the other layout methods, it
    ''' passes errors on to the caller.
    ''' </summary>
    Public Sub GetListViewColWidths(ByRef frm As System.Windows.Forms.Form, ByRef lvwView As ctlTFListview)
        Dim strKey As String

        Try

            If pstrApplicationName Is Nothing Then
                Exit Sub
            End If

            '   Put together a key value like "frmFreightBill" for Freight Bills Form
            If Left(frm.Name, 3) = "frm" Then
                strKey = Mid(frm.Name, 4)
            Else
                strKey = frm.Name
            End If

            strKey = strKey & "." & lvwView.Name & ".ColumnWidths"

            Dim strValues As String
            strValues = GetSetting(pstrApplicationName, "ScreenSettings", strKey, "")
            ' The value is assigned even when nothing was saved, in which case it is "".
            lvwView.TFDefaultColumnWidths = strValues

        Catch ex As Exception
            ' Callers must handle this exception themselves; it is not shown to the user here.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Wraps a 1-based VB Collection in which forms are stored without keys, in the order they were
    ''' added.
    ''' </summary>
    Public Class FormsCollectionClass
        Implements IEnumerable

        '**********************************************************************************
        '
        '   Purpose:   This class is used to create a global list of all open forms.
        '
        '**********************************************************************************

        Private colForms As Collection

        Public Sub New()
            colForms = New Collection
        End Sub

        Public Sub Add(ByVal f As Form)
            ' No key is given, so adding the same form twice stores two entries, and Remove takes
            ' them out one call at a time.
            colForms.Add(f)
        End Sub

        ''' <summary>
        ''' Matches by reference and removes only the first match; a form not in the list leaves it
        ''' unchanged.
        ''' </summary>
        Public Sub Remove(ByVal f As Form)
            Dim i As Integer
            For i = 1 To colForms.Count
                If f Is colForms.Item(i) Then
                    ' Leaving right after the removal avoids indexing past the count, which has
                    ' now shrunk by one.
                    colForms.Remove(i)
                    Exit Sub
                End If
            Next i
        End Sub

        ''' <summary>
        ''' The index goes straight to Collection.Item. Since Add supplies no keys, it must be a
        ''' 1-based position; use Find to look up a form by name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Form
            Get
                Item = CType(colForms.Item(index), Form)
            End Get
        End Property

        ''' <summary>
        ''' Returning the Collection's enumerator lets For Each run over Forms directly.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return colForms.GetEnumerator
        End Function

        ''' <summary>
        ''' Matches names ignoring case and returns the first match in the order forms were added.
        ''' Returns Nothing when no form matches or the list is empty.
        ''' </summary>
        Public Function Find(ByVal strFormName As String) As Form
            '**********************************************************************************
            '   Purpose:   This function returns an instance of a specific form from the
            '              Global Collection of forms.
            '
            '***********************************************************************************
            Dim frm As Form
            ' The flag is needed because after a loop that matches nothing, frm still holds the
            ' last form visited, so returning frm alone would hand back the wrong form.
            Dim fFound As Boolean = False

            '   Iterate through the global collection of forms. If the form found, simply return it.
            For Each frm In colForms
                If frm.Name = strFormName Then
                    fFound = True
                    Exit For
                End If
            Next

            If fFound Then
                Return frm
            Else
                Return Nothing
            End If
        End Function
    End Class
End Module
