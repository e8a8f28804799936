' Shows companies from a remote system-utilities service in a list view, fills the edit fields
' when a row is clicked, and sends adds or edits back through the same service. The constructor
' runs designer setup and then loads the list. AddNew, Modified and Populating are shared with the
' base form. UpdateUI relabels the two links from Modified, and the link handlers branch on those
' captions; Option Compare Text makes those caption tests case-insensitive. Save and Cancel reload
' the list, reset the flags, then reselect a row by ID.
Option Compare Text

Imports System.Resources

Public Class frmCompany
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        '
        'Initialize the UI
        '
        TFInitializeForm()
        '
        'Display initial data
        '
        DisplayCompanies()
    End Sub

    ''' <summary>
    ''' TFClear runs first, so each call to DisplayCompanies rebuilds the headers instead of
    ''' appending a second set.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwCompany
            .TFClear()

            .TFAddColumn("CompanyID", "ID", 100, HorizontalAlignment.Left, "ID")
            .TFAddColumn("CompanyName", "Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyStreet", "Street", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyCity", "City", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyState", "State", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyZip", "Zip", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyCountry", "Country", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyPhone", "Phone", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyFax", "Fax", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CompanyWATTS", "WATTS", 100, HorizontalAlignment.Left, "")
        End With
    End Sub

    Private Sub DisplayCompanies()
        Dim dt As DataTable

        Try
            ' Resolves the service interface by assembly-qualified name through the remoting
            ' helper and uses only the first table of the returned result.
            dt = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetCompanies(pRequestSettings)).Tables(0)

            With Me.tflvwCompany
                SetupColumnHeaders()
                ' CompanyID is the key column, so GetItem and PickItem elsewhere look up rows by
                ' the ID converted to a string.
                .SetDataTable(dt, New String() {"CompanyID"})
            End With
        Catch ex As Exception
            ' If the service call fails, the error is shown and the list is not rebound.
            ShowErrorMsg(ex, False)
        Finally
            dt = Nothing
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        ' Disables the list while edits are pending, so the selected row cannot change mid-edit.
        Me.tflvwCompany.Enabled = Not Modified

        ' These exact captions are what lnkAddNew_LinkClicked and lnkCancel_LinkClicked compare
        ' against, so any change must be made in both places.
        Me.lnkAddNew.Text = IIf(Modified, "Save", "Add New")
        Me.lnkCancel.Text = IIf(Modified, "Cancel", "Close")
    End Sub

    Private Sub PickCompany(ByVal intCompanyID As Integer)
        Dim dr As DataRow

        ' Populating stays raised only while the fields are filled from the row.
        Populating = True

        dr = Me.tflvwCompany.GetItem(intCompanyID.ToString)

        Me.txtName.Text = Nz(dr("CompanyName"))
        Me.txtStreet.Text = Nz(dr("CompanyStreet"))
        Me.txtCity.Text = Nz(dr("CompanyCity"))
        Me.txtState.Text = Nz(dr("CompanyState"))
        Me.txtZip.Text = Nz(dr("CompanyZip"))

        ' Phone values are set with the user's default country, not the row's CompanyCountry.
        Me.tfphoPhone.SetValue(Nz(dr("CompanyPhone")), pobjUser.DefaultCountry)
        Me.tfphoFax.SetValue(Nz(dr("CompanyFax")), pobjUser.DefaultCountry)
        Me.tfphoWATTS.SetValue(Nz(dr("CompanyWATTS")), pobjUser.DefaultCountry)

        dr = Nothing

        Populating = False
    End Sub

    Private Sub tflvwCompany_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwCompany.Click
        Try
            ' A click that leaves nothing selected returns early, but the Finally block still
            ' calls UpdateUI.
            If Me.tflvwCompany.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' Each item's Tag holds its company ID.
            PickCompany(CInt(Me.tflvwCompany.SelectedItems(0).Tag))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    '***************************************************************
    '* Link click event
    '*
    Private Sub lnkAddNew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        ' The caption, set by UpdateUI, decides whether this click starts a new entry or saves.
        Dim strLinkCaption As Object = sender.text

        If strLinkCaption = "Add New" Then
            '
            'Clear any existing vaules
            '
            ClearFields(fraMain)

            '------------------------------------------------------------------------------
            ' Set new mode
            ' ************* This needs to happen here BEFORE populating or modifying *****
            '-----------------------------------------------------------------------------
            AddNew = True

            'Enable main screen controls for entry
            Modify()
        ElseIf strLinkCaption = "Save" Then
            SaveCompany()
        End If

        UpdateUI()
    End Sub

    Private Sub SaveCompany()
        Try
            Dim intCompanyID As Integer

            If AddNew Then
                ' ID 0 is passed to the service for a new company.
                intCompanyID = 0
            Else
                ' For an edit, the ID is read from the data row behind the selected item.
                intCompanyID = Me.tflvwCompany.GetItem(CStr(Me.tflvwCompany.SelectedItems(0).Tag))("CompanyID")
            End If

            ' The country is always the user's default, since the form has no country field.
            CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).SaveCompany(pRequestSettings, intCompanyID, _
                                            Me.txtName.Text, Me.txtStreet.Text, Me.txtCity.Text, Me.txtState.Text, Me.txtZip.Text, pobjUser.DefaultCountry, Me.tfphoPhone.Text, Me.tfphoFax.Text, Me.tfphoWATTS.Text)


            ' The list is reloaded before the flags are reset, so the saved values appear in it.
            DisplayCompanies()

            '-----------------------------------------------------------------------------
            ' set view mode
            ' ********* This needs to happen here BEFORE populating *********************
            '-----------------------------------------------------------------------------
            AddNew = False
            Modified = False

            UpdateUI()

            '-----------------------------------------------------------------------------
            ' Pick this entry now
            '-----------------------------------------------------------------------------
            Me.tflvwCompany.PickItem(intCompanyID.ToString)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Dim intCompanyID As Integer
        Dim strLinkCaption As Object = sender.text

        If strLinkCaption = "Cancel" Then
            ' The ID is captured before DisplayCompanies replaces the items and clears the
            ' selection.
            If Me.AddNew = False Then intCompanyID = CInt(Me.tflvwCompany.SelectedItems(0).Tag)

            DisplayCompanies()

            If Me.AddNew = False Then
                Me.tflvwCompany.PickItem(intCompanyID.ToString)
                ' Refilling the fields from the reloaded row discards the unsaved edits.
                PickCompany(intCompanyID)
            End If

            AddNew = False
            Modified = False

        ElseIf strLinkCaption = "Close" Then
            ' Close is reached only in view mode, when the caption reads "Close".
            Me.Close()
        End If

        UpdateUI()
    End Sub

End Class
