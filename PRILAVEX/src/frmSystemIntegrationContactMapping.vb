' Shows system-integration contact mapping rows (imported name and address data) from a remote
' ISystemIntegration service in a DataGrid, and lets a user with edit rights attach a contact to
' each row. Construction builds the filter checkbox, then SetupGrid defines the columns and
' RefreshMapping fetches and binds the data. The contact browse column calls back through the
' ContactID or ContactCode properties, which look up the contact and write its code and ID into
' the current row. SaveMapping sends every modified row and reloads. The Populating flag keeps
' loads from marking the form Modified, and Modified drives the Save and Undo menu items and locks
' the filter checkbox.
Option Compare Text
Imports BridaLin
Public Class frmSystemIntegrationContactMapping
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Read when the contact column is built in SetupGrid and when each reload sets AllowEdit on
    ''' the view.
    ''' </summary>
    Public CanEditContactMapping As Boolean


#Region "Class level declarations"
    ''' <summary>
    ''' Holds the most recently fetched data; each RefreshMapping replaces it, and SaveMapping scans
    ''' its table for modified rows.
    ''' </summary>
    Private mobjDSSystemIntegration As DataSet
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on chkOnlyShowUnmapped_CheckedChanged connects as
    ''' soon as InitializeForm assigns the new CheckBox.
    ''' </summary>
    Friend WithEvents chkOnlyShowUnmapped As CheckBox

#End Region

#Region "Form level functions"

    ''' <summary>
    ''' InitializeComponent must run first because InitializeForm adds the checkbox to panBottom and
    ''' binds grdMapping.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        Call InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Try
            Call TFInitializeForm() 'Sets form to Transportation Font and Color scheme

            'Create the Only Show Unmapped checkbox
            Me.chkOnlyShowUnmapped = New CheckBox()
            With Me.chkOnlyShowUnmapped
                .AutoSize = True
                ' Setting Checked raises CheckedChanged here, but the handler ignores it because
                ' the form has not been shown yet. The first load therefore asks the service for
                ' unmapped rows only.
                .Checked = True
                .CheckState = System.Windows.Forms.CheckState.Checked
                .Location = New System.Drawing.Point(6, 4)
                .Name = "chkOnlyShowUnmapped"
                .Size = New System.Drawing.Size(184, 17)
                .TabIndex = 0
                .Text = "Only Show Unmapped Addresses"
                .UseVisualStyleBackColor = True
            End With
            Me.panBottom.Controls.Add(Me.chkOnlyShowUnmapped)

            ' Keeps CheckedChanged and RowChanged from reacting while the initial setup and load
            ' run.
            Me.Populating = True

            Call SetupGrid()
            Call RefreshMapping()

        Catch ex As Exception
            ' Errors are shown rather than rethrown, so the form is still constructed if the first
            ' load fails.
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Me.Populating = False
        End Try
    End Sub

#End Region

#Region "Grid stuff"

    Private Sub SetupGrid()
        Dim objDGTS As New DataGridTableStyle
        Dim objDGTB As DataGridTextBoxColumn


        Try

            With objDGTS
                ' The style only applies when this matches the name of the bound DataView's table,
                ' which RefreshMapping reads from the dataset.
                .MappingName = "SystemIntegrationContactMapping"

                'IDs
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "SystemIntegrationContactMappingID"
                ' A width of 0 hides the ID columns but keeps them in GridColumnStyles. That keeps
                ' the column order used by CurrentCell.ColumnNumber in the ContactID setter:
                ' ContactCode sits at index 8.
                objDGTB.Width = 0
                .GridColumnStyles.Add(objDGTB)

                'ID
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "ContactID"
                objDGTB.Width = 0
                .GridColumnStyles.Add(objDGTB)

                'Name
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "Name"
                objDGTB.HeaderText = "Name"
                objDGTB.Width = 150
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                'Street
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "Street"
                objDGTB.HeaderText = "Street"
                objDGTB.Width = 150
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                'City
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "City"
                objDGTB.HeaderText = "City"
                objDGTB.Width = 100
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                'State
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "State"
                objDGTB.HeaderText = "State"
                objDGTB.Width = 40
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                'Zip
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "Zip"
                objDGTB.HeaderText = "Zip"
                objDGTB.Width = 50
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                'Country
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "Country"
                objDGTB.HeaderText = "Country"
                objDGTB.Width = 50
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                ' With edit rights, ContactCode becomes a browse column with this form as its
                ' ReturnForm, and it is the only editable column. Otherwise it is read-only like
                ' the rest.
                If CanEditContactMapping = True Then
                    'Contact Code
                    objDGTB = New DataGridTextBoxWithBrowse.DataGridTextBoxWithBrowseColumn()
                    DirectCast(objDGTB, DataGridTextBoxWithBrowse.DataGridTextBoxWithBrowseColumn).BrowseButtonType = "Contact"
                    DirectCast(objDGTB, DataGridTextBoxWithBrowse.DataGridTextBoxWithBrowseColumn).ReturnForm = Me
                    objDGTB.MappingName = "ContactCode"
                    objDGTB.HeaderText = "Contact"
                    objDGTB.Width = 75
                    objDGTB.NullText = ""
                    .GridColumnStyles.Add(objDGTB)
                Else
                    'Contact Code
                    objDGTB = New DataGridColoredTextBoxColumn()
                    objDGTB.MappingName = "ContactCode"
                    objDGTB.HeaderText = "Contact"
                    objDGTB.Width = 75
                    objDGTB.ReadOnly = True
                    objDGTB.NullText = ""
                    .GridColumnStyles.Add(objDGTB)
                End If


                'CreatedDate
                objDGTB = New DataGridColoredTextBoxColumn()
                objDGTB.MappingName = "CreatedDate"
                objDGTB.HeaderText = "Created"
                objDGTB.Width = 100
                objDGTB.ReadOnly = True
                objDGTB.NullText = ""
                .GridColumnStyles.Add(objDGTB)

                ' The ContactID and ContactCode setters use the grid's CurrentRowIndex as an index
                ' into Table.Rows, which matches the right row only while view order follows table
                ' order.
                .AllowSorting = False
            End With

            ' Clearing first leaves exactly one style, so TableStyles(0) in the setters refers to
            ' this one.
            Me.grdMapping.TableStyles.Clear()
            Me.grdMapping.TableStyles.Add(objDGTS)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub RefreshMapping()
        Dim lobjSystemIntegration As ISystemIntegration

        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Populating = True

            lobjSystemIntegration = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemIntegration,BridaLin"))
            ' The checkbox state is passed to the service as the filter. The returned dataset
            ' replaces the old one, so any unsaved edits are discarded.
            mobjDSSystemIntegration = lobjSystemIntegration.GetSystemIntegrationContactMapping(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.chkOnlyShowUnmapped.Checked, pobjUser.UserName)

            Dim lobjDataView As New DataView(mobjDSSystemIntegration.Tables("SystemIntegrationContactMapping"))
            lobjDataView.AllowDelete = False
            lobjDataView.AllowNew = False
            ' Deletes and new rows are refused. Edits are allowed only with edit rights, and even
            ' then only the ContactCode column accepts them.
            lobjDataView.AllowEdit = CanEditContactMapping

            Me.grdMapping.SetDataBinding(lobjDataView, "")

            ' Once Populating is cleared, any change to a row in this table marks the form
            ' Modified.
            AddHandler DirectCast(Me.grdMapping.DataSource, DataView).Table.RowChanged, AddressOf Mapping_RowChanged

        Catch ex As Exception
            Throw ex
        Finally
            Me.Populating = False
            ' Cleared in Finally so a reload, successful or not, leaves Save and Undo disabled
            ' after UpdateUI runs.
            Me.Modified = False
            lobjSystemIntegration = Nothing
            Cursor.Current = Cursors.Default

            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The sender and event args are not read, which lets the ContactID setter call this directly
    ''' with Nothing.
    ''' </summary>
    Private Sub Mapping_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Try
            If Me.Populating = False Then
                Me.Modified = True
                Call UpdateUI()
            End If

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub CancelMapping()
        'We'll just reload the form's data

        Me.Modified = False
        ' Undo works by refetching, since RefreshMapping replaces the whole dataset and so drops
        ' pending row changes.
        RefreshMapping()

    End Sub

    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            'Called when called back by the contact browse.  Launches grid rebind and population
            Try

                ' A value of 0 is ignored and leaves the row unchanged.
                If Value <> 0 Then
                    Dim lobjContacts As IContacts
                    Dim ldtbContact As DataTable

                    lobjContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
                    ldtbContact = lobjContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    If ldtbContact.Rows.Count = 0 Then
                        ' A missing contact stops the setter here. The error goes to ShowErrorMsg
                        ' in the Catch and the row is not touched.
                        Throw New Exception("Contact record not found in database.")
                    End If

                    Dim ldrMapping As DataRow
                    Dim lDGI As DataGrid = Me.grdMapping.TableStyles(0).DataGrid
                    ' This is the row under the grid's current cell, found through its view index.
                    ldrMapping = CType(lDGI.DataSource, DataView).Table.Rows(lDGI.CurrentRowIndex)

                    If ldtbContact.Rows.Count = 0 Then 'There must be at least one row
                        ldrMapping("ContactCode") = ""
                        ldrMapping("ContactID") = 0
                        lDGI.Refresh()

                        Throw New Exception("Contact record not found in database.")
                    Else
                        ldrMapping("ContactCode") = ldtbContact.Rows(0)("ContactCode")
                        ldrMapping("ContactID") = ldtbContact.Rows(0)("ContactID")
                        lDGI.Refresh()
                    End If

                    ' Marks the form Modified and refreshes menu state after the row update.
                    Call Mapping_RowChanged(Nothing, Nothing)

                    'Now set the value in the textbox in the datagrid.  We know the textbox exists because it was created
                    'at runtime as such.

                    If TypeOf (Me.grdMapping.TableStyles(0).GridColumnStyles(lDGI.CurrentCell.ColumnNumber)) Is DataGridTextBoxWithBrowse.DataGridTextBoxWithBrowseColumn Then
                        ' Copies the stored code into the browse column's editing textbox so the
                        ' open cell shows the looked-up code.
                        CType(Me.grdMapping.TableStyles(0).GridColumnStyles(lDGI.CurrentCell.ColumnNumber), DataGridTextBoxWithBrowse.DataGridTextBoxWithBrowseColumn).ColumnTextBox.Value = ldrMapping("ContactCode")
                    End If

                    lDGI = Nothing

                End If

            Catch ex As Exception
                Call basErrorHandler.ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    Public WriteOnly Property ContactCode() As String
        Set(ByVal Value As String)
            'Called when called back by the contact browse.  Launches grid rebind and population
            Try
                Dim lobjContact As IContacts
                Dim ldtbContact As DataTable
                Dim ldrMapping As DataRow
                Dim lDGI As DataGrid

                ' An empty value clears the mapping, setting ContactCode to "" and ContactID to 0
                ' in the else branch.
                If Value <> "" Then
                    lobjContact = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

                    ldtbContact = lobjContact.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                    lDGI = Me.grdMapping.TableStyles(0).DataGrid
                    ldrMapping = CType(lDGI.DataSource, DataView).Table.Rows(lDGI.CurrentRowIndex)

                    ' An unknown code, for example a typed "XYZ", blanks both fields of the row
                    ' before throwing, so the row is left unmapped rather than keeping a stale
                    ' contact. The Catch then shows the message.
                    If ldtbContact.Rows.Count = 0 Then 'There must be at leastone row
                        ldrMapping("ContactCode") = ""
                        ldrMapping("ContactID") = 0
                        lDGI.Refresh()
                        Throw New Exception("Contact record not found in database.")
                    Else
                        ldrMapping("ContactCode") = ldtbContact.Rows(0)("ContactCode")
                        ldrMapping("ContactID") = ldtbContact.Rows(0)("ContactID")
                        lDGI.Refresh()
                    End If
                    lDGI = Nothing
                Else
                    lDGI = Me.grdMapping.TableStyles(0).DataGrid
                    ldrMapping = CType(lDGI.DataSource, DataView).Table.Rows(lDGI.CurrentRowIndex)
                    ldrMapping("ContactCode") = ""
                    ldrMapping("ContactID") = 0
                    lDGI.Refresh()
                    lDGI = Nothing
                End If


            Catch ex As Exception
                Call basErrorHandler.ShowErrorMsg(ex, False)
            End Try

        End Set
    End Property

    Public Sub SaveMapping()
        Dim dtrMapping As DataRow
        Dim lobjSystemIntegration As ISystemIntegration
        Dim lstrMessage As String

        Try
            Cursor.Current = Cursors.WaitCursor

            lobjSystemIntegration = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemIntegration,BridaLin"))

            ' Asked once per save, and the same text is sent with every row. If the dialog is
            ' cancelled, InputBox returns an empty string and the save still proceeds.
            lstrMessage = InputBox("Please enter search context", pstrMsgBoxTitle)

            For Each dtrMapping In Me.mobjDSSystemIntegration.Tables("SystemIntegrationContactMapping").Rows
                ' Only rows whose RowState is Modified are sent. The view blocks adds and deletes,
                ' so no other changes are pending.
                If dtrMapping.RowState = DataRowState.Modified Then
                    ' Each value is wrapped in Nz with a fallback of 0 or "" before conversion.
                    ' DataImportID, Code and ContactServiceID are not grid columns but must exist
                    ' in the table, or the indexer throws.
                    lobjSystemIntegration.SaveSystemIntegrationContactMapping(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                          CInt(dtrMapping("SystemIntegrationContactMappingID")),
                          CInt(Nz(dtrMapping("DataImportID"), 0)), lstrMessage,
                          CStr(Nz(dtrMapping("Code"), "")), CStr(Nz(dtrMapping("Name"), "")), CStr(Nz(dtrMapping("Street"), "")),
                          CStr(Nz(dtrMapping("City"), "")), CStr(Nz(dtrMapping("State"), "")), CStr(Nz(dtrMapping("Zip"), "")),
                          CStr(Nz(dtrMapping("Country"), "")), CInt(Nz(dtrMapping("ContactID"), 0)), CInt(Nz(dtrMapping("ContactServiceID"), 0)),
                          pobjUser.UserName)
                End If
            Next

            ' Reached only when every row saved. If a call fails partway, earlier rows are already
            ' stored, Modified stays True and no reload happens. The reload picks up server state
            ' and, with the filter on, drops rows that are now mapped.
            Modified = False
            Call RefreshMapping()
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            Call UpdateUI()
        End Try

    End Sub


    Public Overrides Sub UpdateUI()
        Try
            With pfrmMDIMain
                .SetApplicationFunction("File.New", False)
                .SetApplicationFunction("File.Open", False)
                ' Save and Undo are available only while there are unsaved edits.
                .SetApplicationFunction("File.Save", Me.Modified)
                .SetApplicationFunction("File.Undo", Me.Modified)
                .SetApplicationFunction("File.Delete", False)
                .SetApplicationFunction("File.Print", False)
            End With

            ' Locked while modified because changing the filter reloads the data and would discard
            ' unsaved edits.
            Me.chkOnlyShowUnmapped.Enabled = Not Me.Modified

            MyBase.UpdateUI()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' The frame fills the client width with equal margins on both sides. For example,
                ' a client width of 800 and a frame Left of 8 give a frame width of 784, and the
                ' grid is inset the same way inside it.
                Me.fraAddresses.Width = Me.ClientSize.Width - (Me.fraAddresses.Left * 2)
                Me.grdMapping.Width = Me.fraAddresses.Width - (Me.grdMapping.Left * 2)
                Me.panBottom.Width = Me.fraAddresses.Width
                ' Keeps the close link right-aligned 8 pixels from the panel's right edge.
                Me.lnkClose.Left = Me.panBottom.Width - Me.lnkClose.Width - 8
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Leaves an 8-pixel bottom margin, the panel's height and a 4-pixel gap below the
                ' frame. For example, a client height of 600, a panel height of 30 and a frame Top
                ' of 8 give a frame height of 550, and the panel Top becomes 562.
                Me.fraAddresses.Height = (Me.ClientSize.Height - 8 - Me.panBottom.Height - 4) - Me.fraAddresses.Top
                Me.grdMapping.Height = Me.fraAddresses.Height - Me.grdMapping.Top - 8
                Me.panBottom.Top = Me.fraAddresses.Top + Me.fraAddresses.Height + 4
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkOnlyShowUnmapped_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnlyShowUnmapped.CheckedChanged
        ' Skips the programmatic Checked change made in InitializeForm (the form is not yet shown)
        ' and any change made while a load is running.
        If Me.Populating = False And Me.HasBeenShown = True Then
            Me.Populating = True
            Try
                RefreshMapping()
            Catch ex As Exception
                Call basErrorHandler.ShowErrorMsg(ex, False)
            End Try
            Me.Populating = False
        End If
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Close()
    End Sub

#End Region

End Class
