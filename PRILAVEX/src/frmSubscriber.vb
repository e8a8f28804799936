' A Windows form for viewing and editing the subscribers of a chosen company. Choosing a company
' sets mintCompanyID and reloads the subscriber list from the remote ISystemUtilities service.
' Selecting one row copies its values into the two edit pages and fetches that subscriber's
' application settings through IConnection. The Add New/Save and Cancel/Close links change role
' with the inherited Modified flag, and a save writes the subscriber record, then its settings,
' then reloads and reselects the saved row. Populating marks loads done by code so that the
' selection and text-change handlers ignore them.
Option Compare Text
Imports BridaLin


Public Class frmSubscriber
    Inherits frmTFBase
    ''' <summary>
    ''' ID of the selected company; 0 means the blank entry or no selection, which disables Add New
    ''' and makes it throw.
    ''' </summary>
    Private mintCompanyID As Integer
    ''' <summary>
    ''' True only after the user edits the master web password box; each subscriber load resets it,
    ''' so a save sends an empty password unless the user typed a new one.
    ''' </summary>
    Private mbMasterWebPasswordModified As Boolean


    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it uses designer controls such as
        ' cboPRONumberType and tflvwSubscriber.
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        MyBase.TFInitializeForm()

        ' The company combo is built in code; because its handler uses Handles, assigning this
        ' instance attaches cboCompany_SelectedIndexChanged.
        cboCompany = New ComboBox
        cboCompany.DropDownStyle = ComboBoxStyle.DropDownList
        cboCompany.Location = New Point(72, 8)
        cboCompany.Name = "cboCompany"
        cboCompany.Size = New Size(128, 21)
        cboCompany.TabIndex = 1
        Me.Controls.Add(cboCompany)


        ' PickSubscriber selects one of these entries by comparing its Value with the row's
        ' PRONumberType. If none matches, the earlier selection stays.
        cboPRONumberType.Items.Add(New ComboItem(""))
        cboPRONumberType.Items.Add(New ComboItem("Sequential"))
        cboPRONumberType.Items.Add(New ComboItem("LoadID"))

        ' Adding items does not select one, so no subscribers load until the user picks a company.
        DisplayCompanies()
        SetupColumnHeaders()
    End Sub

    Private Sub DisplayCompanies()
        Dim objSystemUtilities As ISystemUtilities
        Dim dtbCompanies As DataTable
        Dim drwCompany As DataRow

        Try
            objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
            dtbCompanies = objSystemUtilities.GetCompanies(pRequestSettings).Tables(0)

            cboCompany.Items.Clear()
            ' The blank entry with ID 0 lets the user return to "no company", which sets
            ' mintCompanyID to 0.
            cboCompany.Items.Add(New ComboItem("", 0))

            For Each drwCompany In dtbCompanies.Rows
                cboCompany.Items.Add(New ComboItem(CType(drwCompany("CompanyName"), String), CType(drwCompany("CompanyID"), Integer)))
            Next
        Catch ex As Exception
            ' On failure the message is shown and the combo keeps whatever items were added before
            ' the error.
            ShowErrorMsg(ex, False)
        End Try

    End Sub
    Private Sub DisplayCompanySubscribers()
        Dim objSystemUtilities As ISystemUtilities
        Dim dtb As DataTable
        Try
            ' Set so that selection events raised while SetDataTable fills the list do not run
            ' PickSubscriber; PickSubscriber's Finally sets it back to False.
            Populating = True
            objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
            dtb = objSystemUtilities.GetCompanySubscribers(pRequestSettings, mintCompanyID).Tables(0)

            With tflvwSubscriber
                ' SetupColumnHeaders clears the list, so columns and rows are rebuilt together on
                ' each load.
                SetupColumnHeaders()
                ' SubscriberID is the key column; each item's Tag holds it, and GetItem and
                ' PickItem look rows up by it.
                .SetDataTable(dtb, New String() {"SubscriberID"})
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs even after an error, so the edit pages match the current selection and
            ' Populating is cleared.
            PickSubscriber()
        End Try
    End Sub
    Private Sub SetupColumnHeaders()
        With tflvwSubscriber
            .TFClear()
            .TFAddColumn("SubscriberID", "ID", 100, HorizontalAlignment.Left, "ID")
            .TFAddColumn("SubscriberName", "Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberStreet", "Street", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberCity", "City", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberState", "State", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberZip", "Zip", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberCountry", "Country", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberPhone", "Phone", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberFax", "Fax", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberWATTS", "WATTS", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRONumberType", "PRONumberType", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRONumberPrefix", "PRONumberPrefix", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PRONumberZeroPaddedLength", "PRONumberZeroPaddedLength", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AllowMessaging", "Messaging", 80, HorizontalAlignment.Center, "Y/N")
            .TFAddColumn("AllowAudit", "Audit", 80, HorizontalAlignment.Center, "Y/N")
            .TFAddColumn("AllowClaims", "Claims", 80, HorizontalAlignment.Center, "Y/N")
        End With
    End Sub

    Private Sub cboCompany_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        Try
            If cboCompany.SelectedItem Is Nothing Then
                mintCompanyID = 0
            Else
                ' The cast holds because DisplayCompanies adds only ComboItem entries.
                mintCompanyID = CType(cboCompany.SelectedItem, ComboItem).ID
            End If
            DisplayCompanySubscribers()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    Public Overrides Sub UpdateUI()
        ' The list is disabled while editing, so a new selection cannot replace unsaved edits.
        lnkAddNew.Enabled = Not mintCompanyID = 0
        tflvwSubscriber.Enabled = Not Modified

        ' The link texts double as commands; both click handlers branch on these exact strings.
        lnkAddNew.Text = CStr(IIf(Modified, "Save", "Add New"))
        lnkCancel.Text = CStr(IIf(Modified, "Cancel", "Close"))
        MyBase.UpdateUI()
    End Sub
    Private Sub PickSubscriber()
        Dim lngSubscriberID As Integer
        Dim objConnection As IConnection
        Dim dstSubscriberSettings As DataSet
        Dim comItem As ComboItem
        Dim drwSubscriber As DataRow


        Try
            Populating = True
            ' Zero or several selected rows clear and lock both pages instead of showing one
            ' subscriber.
            If tflvwSubscriber.SelectedItems.Count <> 1 Then
                ClearFields(pagSubscriberInfo)
                SetControlsReadOnly(pagSubscriberInfo, True)
                ClearFields(pagApplicationSettings)
                SetControlsReadOnly(pagApplicationSettings, True)
            Else
                ' The item's Tag is the SubscriberID key: as a string it finds the DataRow, and as
                ' an integer it is the ID sent to the settings call.
                drwSubscriber = tflvwSubscriber.GetItem(CStr(tflvwSubscriber.SelectedItems.Item(0).Tag))
                lngSubscriberID = CInt(tflvwSubscriber.SelectedItems(0).Tag)

                With drwSubscriber
                    txtName.Text = Nz(.Item("SubscriberName"))
                    txtStreet.Text = Nz(.Item("SubscriberStreet"))
                    txtCity.Text = Nz(.Item("SubscriberCity"))
                    txtState.Text = Nz(.Item("SubscriberState"))
                    txtZip.Text = Nz(.Item("SubscriberZip"))
                    ' A null country falls back to the user's default country for all three phone
                    ' fields.
                    tfphoPhone.SetValue(Nz(.Item("SubscriberPhone")), Nz(.Item("SubscriberCountry"), pobjUser.DefaultCountry))
                    tfphoFax.SetValue(Nz(.Item("SubscriberFax")), Nz(.Item("SubscriberCountry"), pobjUser.DefaultCountry))
                    tfphoWATTS.SetValue(Nz(.Item("SubscriberWATTS")), Nz(.Item("SubscriberCountry"), pobjUser.DefaultCountry))

                    For Each comItem In cboPRONumberType.Items
                        If comItem.Value = Nz(.Item("PRONumberType")) Then
                            cboPRONumberType.SelectedItem = comItem
                            Exit For
                        End If
                    Next
                    txtPRONumberPrefix.Text = Nz(.Item("PRONumberPrefix"))
                    txtPRONumberZeroPaddingLength.Text = Nz(.Item("PRONumberZeroPaddedLength"))
                    chkAllowMessaging.Checked = CBool(Nz(.Item("AllowMessaging"), False))
                    chkAllowAudit.Checked = CBool(Nz(.Item("AllowAudit"), False))
                    chkAllowClaims.Checked = CBool(Nz(.Item("AllowClaims"), False))

                End With
                SetControlsReadOnly(pagSubscriberInfo, False)

                objConnection = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IConnection,BridaLin"))

                ' Application settings come from a separate service per company, subscriber and
                ' user name, not from the list row.
                dstSubscriberSettings = objConnection.GetSubscriberApplicationSettings(mintCompanyID, lngSubscriberID, pobjUser.UserName)
                ' Only exactly one row fills the boxes; zero or several rows leave them blank.
                If dstSubscriberSettings.Tables(0).Rows.Count = 1 Then
                    txtApplicationConnectionName.Text = dstSubscriberSettings.Tables(0).Rows(0)("ApplicationConnectionName").ToString
                    txtMasterWebPassword.Text = dstSubscriberSettings.Tables(0).Rows(0)("MasterWebPassword").ToString
                Else
                    'currently we only want to allow one setting for each subscriber.
                    txtApplicationConnectionName.Text = ""
                    txtMasterWebPassword.Text = ""
                End If
                SetControlsReadOnly(pagApplicationSettings, False)
                ' Cleared after the password box is filled so a previous edit does not carry over
                ' to this subscriber.
                mbMasterWebPasswordModified = False

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Every exit leaves the form out of edit mode, so UpdateUI shows Add New and Close
            ' again.
            Populating = False
            AddNew = False
            Modified = False
            comItem = Nothing

            ' Stays Nothing when the selection was not exactly one row or the fetch failed, so it
            ' is disposed only when it was set.
            If dstSubscriberSettings IsNot Nothing Then
                dstSubscriberSettings.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub
    Private Sub lnkAddNew_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        Try
            ' Late-bound text read; with Option Compare Text the match ignores case.
            Select Case sender.text
                Case "Add New"
                    If mintCompanyID = 0 Then
                        ' Thrown only so the Catch below shows the message.
                        Throw New Exception("Pick a company")
                    End If
                    ClearFields(pagSubscriberInfo)
                    ClearFields(pagApplicationSettings)

                    ' AddNew is set before Modify, which turns editing on. The pages are unlocked
                    ' after it because clearing leaves them as they were.
                    AddNew = True
                    Modify()
                    SetControlsReadOnly(pagSubscriberInfo, False)
                    SetControlsReadOnly(pagApplicationSettings, False)
                Case "Save"
                    SaveSubscriber()
            End Select
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub
    Private Sub SaveSubscriber()
        Dim objSystemUtilities As ISystemUtilities
        Dim lngSubscriberID As Integer
        Dim strNewMasterPasword As String
        Dim objCountry As Object = pobjUser.DefaultCountry
        Try
            ' A new subscriber goes to the service with ID 0 and the user's default country.
            If AddNew Then
                lngSubscriberID = 0
            Else
                ' Editing needs the selected row; the list stays disabled while Modified, so the
                ' selection is the row that was loaded.
                lngSubscriberID = CInt(tflvwSubscriber.GetItem(CStr(tflvwSubscriber.SelectedItems.Item(0).Tag)).Item("SubscriberID"))
                objCountry = Nz(tflvwSubscriber.GetItem(CStr(tflvwSubscriber.SelectedItems.Item(0).Tag)).Item("SubscriberCountry"), pobjUser.DefaultCountry)
            End If
            objSystemUtilities = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
            ' The returned ID replaces 0 for a new subscriber, so the settings save below targets
            ' the record just written.
            lngSubscriberID = objSystemUtilities.SaveSubscriber(pRequestSettings, _
                                                          mintCompanyID, _
                                                          lngSubscriberID, _
                                                          txtName.Text, _
                                                          txtStreet.Text, _
                                                          txtCity.Text, _
                                                          txtState.Text, _
                                                          txtZip.Text, _
                                                          objCountry, _
                                                          tfphoPhone.Text, _
                                                          tfphoFax.Text, _
                                                          tfphoWATTS.Text, _
                                                          CType(cboPRONumberType.SelectedItem, ComboItem).Value, _
                                                          txtPRONumberPrefix.Text, _
                                                          CInt(IIf(txtPRONumberZeroPaddingLength.Text = "", 0, txtPRONumberZeroPaddingLength.Text)), _
                                                          chkAllowMessaging.Checked, _
                                                          chkAllowAudit.Checked, _
                                                          chkAllowClaims.Checked)

            'only save the master web password when it is modified
            If mbMasterWebPasswordModified = True Then
                strNewMasterPasword = txtMasterWebPassword.Text
            Else
                ' An empty string is sent when the user did not change the password.
                strNewMasterPasword = ""
            End If

            ' The ID returned here is the one reselected after reload.
            lngSubscriberID = objSystemUtilities.SaveSubscriberApplicationSettings(pRequestSettings, mintCompanyID, lngSubscriberID, txtApplicationConnectionName.Text, strNewMasterPasword, pobjUser.UserName)

            ' Reload, reselect the saved ID, then call PickSubscriber directly so the pages show
            ' that row and the edit flags are cleared.
            DisplayCompanySubscribers()
            tflvwSubscriber.PickItem(lngSubscriberID.ToString)
            PickSubscriber()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Select Case sender.text
            Case "Cancel"
                ' Discards edits by reloading the selected subscriber. During an add with no
                ' selection it clears and locks the pages.
                PickSubscriber()
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Public Overrides Sub Modify()
        MyBase.Modify()
        ' Editing with no selected row is treated as adding a new subscriber.
        If tflvwSubscriber.SelectedItems.Count = 0 Then
            AddNew = True
        End If

    End Sub

    Private Sub tflvwSubscriber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwSubscriber.SelectedIndexChanged
        ' Ignores selection changes raised while the list is being filled by code.
        If Not Populating Then
            PickSubscriber()
        End If
    End Sub

    Private Sub txtMasterWebPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMasterWebPassword.TextChanged
        ' Filling the box by code does not count as a password change.
        If Not Populating Then
            mbMasterWebPasswordModified = True
        End If
    End Sub
End Class
