' A search form for rate profiles, filtered by profile type, carrier (agent), bill-to, customer,
' description, a validity date and blanket pricing, that calls the remote rate-profile service and
' lists the matches. Each contact filter is resolved to an ID either from a code typed into its
' box, checked when the box loses focus, or through the contact search dialog. mstrContactType
' decides which of the three contact slots the ContactID setter fills, so callers set it first.
' Activating a result either opens that rate profile in its own MDI child or passes its ID back to
' ReturnForm. The Modified flag decides whether Find is the form's default button.
Option Compare Text

Imports System.ComponentModel
Imports BridaLin

Public Class frmRateProfileSearch
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Holds "Agent", "BillTo", "Customer" or "". It is set by the link handler, the Leave handlers
    ''' and BillToContactID just before they assign ContactID.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' The contact IDs are passed straight to FindRateProfiles and are 0 whenever no contact is
    ''' chosen or a lookup fails.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' The *CodeModified flags are set by TextChanged, cleared on Enter and at the end of each
    ''' Leave, so a code is looked up only when it was edited during the current visit to the box.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    Private mintBillToContactID As Integer
    Private mbBillToCodeModified As Boolean
    Private mintCustomerContactID As Integer
    Private mbCustomerCodeModified As Boolean
    ''' <summary>
    ''' Makes sure the first activation moves focus to the agent code box, and that later
    ''' activations, such as returning from a dialog, leave focus where it is.
    ''' </summary>
    Private mbActivated As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        If Not mbActivated Then
            mbActivated = True
            txtAgentCode.Focus()
        End If
        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' For a nonzero ID, fetches the contact with the user's CompanyID and SubscriberID; if no row
    ''' comes back, the ID is treated as 0. The result is written to the slot named by
    ''' mstrContactType. For example, with "BillTo" and 42 found, mintBillToContactID becomes 42 and
    ''' the bill-to code and name boxes are filled from the row. With any other type value nothing
    ''' is stored, but the Finally block still runs.
    ''' </summary>
    Public Overloads WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            ' Set the contact values
            Dim dsobjContact As DataTable
            Try
                Cursor.Current = Cursors.WaitCursor

                ' If an ID passed in, look it up
                If Value <> 0 Then
                    ' Get a dataview for this company's non-internal contacts
                    dsobjContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    If dsobjContact.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", , pstrMsgBoxTitle)
                        Value = 0
                    End If
                End If

                Select Case mstrContactType
                    Case "Agent"
                        mintAgentContactID = Value
                        If mintAgentContactID = 0 Then
                            txtAgentCode.Text = ""
                            txtAgentName.Text = ""
                        Else
                            ' Nz covers DBNull in the returned code and name columns.
                            txtAgentCode.Text = Nz(dsobjContact.Rows(0).Item("ContactCode"))
                            txtAgentName.Text = Nz(dsobjContact.Rows(0).Item("ContactName"))
                        End If
                    Case "BillTo"
                        mintBillToContactID = Value
                        If mintBillToContactID = 0 Then
                            txtBillToCode.Text = ""
                            txtBillToName.Text = ""
                        Else
                            txtBillToCode.Text = Nz(dsobjContact.Rows(0).Item("ContactCode"))
                            txtBillToName.Text = Nz(dsobjContact.Rows(0).Item("ContactName"))
                        End If
                    Case "Customer"
                        mintCustomerContactID = Value
                        If mintCustomerContactID = 0 Then
                            txtCustomerCode.Text = ""
                            txtCustomerName.Text = ""
                        Else
                            txtCustomerCode.Text = Nz(dsobjContact.Rows(0).Item("ContactCode"))
                            txtCustomerName.Text = Nz(dsobjContact.Rows(0).Item("ContactName"))
                        End If
                End Select
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not dsobjContact Is Nothing Then dsobjContact.Dispose()
                ' Runs even when the lookup fails, so any contact change makes Find the default
                ' button again.
                Modified = True
                UpdateUI()
                Cursor.Current = Cursors.Default
            End Try
        End Set
    End Property

    Public WriteOnly Property RateProfileType() As String
        Set(ByVal Value As String)
            ' Option Compare Text makes these matches case-insensitive. Only "Customer" and
            ' "Carrier" are acted on; they lock optAll, optCustomer and optCarrier, and any other
            ' value leaves the options unchanged.
            If Value = "Customer" Then
                optCustomer.Checked = True
                optAll.Enabled = False
                optCustomer.Enabled = False
                optCarrier.Enabled = False
            ElseIf Value = "Carrier" Then
                optCarrier.Checked = True
                optAll.Enabled = False
                optCustomer.Enabled = False
                optCarrier.Enabled = False
            End If
        End Set
    End Property

    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal Value As Integer)
            ' The type is set before ContactID because the setter reads it to pick the slot.
            mstrContactType = "BillTo"
            ContactID = Value
        End Set
    End Property

    ''' <summary>
    ''' TFClear removes the existing columns, so this is called before every fill. Each first
    ''' argument is a column name in the result table, and the two date columns use the TFDateInt
    ''' format.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        ' Setup column headings
        With tflvwResults
            .TFClear()
            .TFAddColumn("RateProfileType", "Type", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactName", "Carrier", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("AgentContactServiceDescription", "Service", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("CustomerContactName", "Customer", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("RateProfileDescription", "Profile Description", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("ValidFromDateInt", "Valid From", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("ValidToDateInt", "Valid To", 80, HorizontalAlignment.Left, "TFDateInt")
        End With
    End Sub

    Public Overrides Sub UpdateUI()
        ' Enable/Disable controls on form as necessary
        MyBase.UpdateUI()

        ' The find button is the default button
        AcceptButton = CType(IIf(Modified, lnkFind, Nothing), IButtonControl)
    End Sub

    ''' <summary>
    ''' One handler serves all three links by comparing the late-bound sender name. mstrContactType
    ''' is set before the modal dialog opens, so any ContactID assignment made while it is open
    ''' lands in the matching slot.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked, lnkGetCustomerCode.LinkClicked
        Dim frmContactSearch As frmContactSearch
        Try
            frmContactSearch = New frmContactSearch
            frmContactSearch.ReturnForm = Me
            If sender.name = "lnkGetAgentCode" Then
                frmContactSearch.ContactType = "Agent"
                mstrContactType = "Agent"
            ElseIf sender.name = "lnkGetBillToCode" Then
                frmContactSearch.ContactType = "BillTo"
                mstrContactType = "BillTo"
            ElseIf sender.name = "lnkGetCustomerCode" Then
                frmContactSearch.ContactType = "Customer"
                mstrContactType = "Customer"
            End If
            frmContactSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog is disposed even if showing it failed, and UpdateUI then refreshes the
            ' default button.
            If Not frmContactSearch Is Nothing Then frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkFind_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dsobjRateProfiles As DataSet
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Make sure the current control data is fully entered
            If Me.ActiveControl Is txtAgentCode Then Call txtAgentCode_Leave(New System.Object, New System.EventArgs)
            ' Clicking the link does not fire Leave on a code box that still has focus, so the
            ' handler is called directly to turn a typed code into an ID before searching. Its
            ' Finally clears the flag, so a later real Leave does not look the code up again.
            If Me.ActiveControl Is txtBillToCode Then Call txtBillToCode_Leave(New System.Object, New System.EventArgs)
            If Me.ActiveControl Is txtCustomerCode Then Call txtCustomerCode_Leave(New System.Object, New System.EventArgs)

            Dim strRateProfileType As String

            ' If no specific type option is checked, for example when optAll is selected, the type
            ' is sent as "".
            If optCustomer.Checked Then
                strRateProfileType = "Customer"
            ElseIf optBenchmark.Checked Then
                strRateProfileType = "Benchmark"
            ElseIf optCarrier.Checked Then
                strRateProfileType = "Carrier"
            ElseIf optClient.Checked Then
                strRateProfileType = "Client"
            Else
                strRateProfileType = ""
            End If
            ' The subscriber argument is 0 when searching across the company and the user's
            ' SubscriberID otherwise.
            dsobjRateProfiles = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).FindRateProfiles( _
                pRequestSettings, pobjUser.CompanyID, IIf(optSearchInCompany.Checked, 0, pobjUser.SubscriberID), strRateProfileType, mintAgentContactID, Me.mintBillToContactID, mintCustomerContactID, chkBlanketPricingOnly.Checked, Me.txtRateProfileDescription.Text, datValidDate.IntValue)

            ' The MaxResults table is optional. A missing table or row throws, the empty Catch
            ' swallows it, and the count stays 0, which omits the "max" part of the title.
            Dim iMaxResults As Integer = 0
            Try
                iMaxResults = CInt(Nz(dsobjRateProfiles.Tables("MaxResults").Rows(0).Item("MaxResults"), 0))
            Catch ex As Exception
            End Try

            ' Fill the listview
            With tflvwResults
                SetupColumnHeaders()
                ' Rows are keyed by RateProfileID; OpenRateProfile later reads the selected item's
                ' Tag as that ID.
                .SetDataTable(dsobjRateProfiles.Tables(0), "RateProfileID")
                ' <PropertySetCode colspec="[ColumnHeaderCode]">
                Me.Text = "Search Rate Profiles (" & dsobjRateProfiles.Tables(0).Rows.Count & IIf(dsobjRateProfiles.Tables(0).Rows.Count = 1, " rate proile", " rate profiles") & " found"
                ' For example, 3 rows with MaxResults 100 give the title "Search Rate Profiles (3
                ' rate profiles found, 100 max)".
                If iMaxResults = 0 Then
                    Me.Text &= ")"
                Else
                    Me.Text &= ", " & iMaxResults & " max)"
                End If
                ' </PropertySetCode>
                If .Items.Count > 0 Then
                    .Items.Item(0).Selected = True
                    tflvwResults.Focus()
                    Modified = False
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dsobjRateProfiles Is Nothing Then dsobjRateProfiles.Dispose()
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    Private Sub InitializeForm()
        Try
            TFInitializeForm()

            ' Prepare the form
            Cursor.Current = Cursors.WaitCursor
            ' Fields are reset with Modified False and then set to True at the end, so Find is the
            ' default button when the form first opens.
            Me.Width = 552
            Me.Height = 376
            Modified = False
            mstrContactType = ""
            mintAgentContactID = 0
            mbAgentCodeModified = False
            mintBillToContactID = 0
            mbBillToCodeModified = False
            mintCustomerContactID = 0
            mbCustomerCodeModified = False

            SetupColumnHeaders()

            Modified = True
            mstrContactType = ""

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Done
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub

    Private Sub OpenRateProfile()
        ' Open the selected rate profile
        Dim frmRateProfile As frmRateProfile
        ' Precondition: an item must be selected, because SelectedItems(0) throws otherwise.
        ' ItemActivate supplies one.
        Dim iRateProfileID As Integer

        ' Get the rate profile ID of the selected rate profile
        iRateProfileID = tflvwResults.SelectedItems(0).Tag

        If ReturnForm Is Nothing Then
            ' Create and show the form for the selected rate profile
            frmRateProfile = New frmRateProfile
            frmRateProfile.MdiParent = pfrmMDIMain
            frmRateProfile.RateProfileID = iRateProfileID
            ' If reading RateProfileID back gives a different value, the new form did not take the
            ' profile, so it is disposed instead of shown.
            If frmRateProfile.RateProfileID = iRateProfileID Then
                frmRateProfile.Show()
            Else
                frmRateProfile.Dispose()
            End If
        Else
            ' Close the search and pass the selected rate profile back to the invoking form
            CType(ReturnForm, Object).RateProfileID = iRateProfileID
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any edit marks the box's code as changed, including text set by code such as the ContactID
    ''' setter. TriggerTextBox_Enter resets the flag on the next visit.
    ''' </summary>
    Private Sub TriggerTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtCustomerCode.TextChanged, txtBillToCode.TextChanged, txtAgentCode.TextChanged
        If sender.name = "txtAgentCode" Then
            mbAgentCodeModified = True
        ElseIf sender.name = "txtBillToCode" Then
            mbBillToCodeModified = True
        ElseIf sender.name = "txtCustomerCode" Then
            mbCustomerCodeModified = True
        End If
    End Sub

    Private Sub TriggerTextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomerCode.Enter, txtBillToCode.Enter, txtAgentCode.Enter
        ' Toggle a flag indicating that the text hasn't changed (or has) since we entered the field
        If sender.name = "txtAgentCode" Then
            mbAgentCodeModified = False
        ElseIf sender.name = "txtBillToCode" Then
            mbBillToCodeModified = False
        ElseIf sender.name = "txtCustomerCode" Then
            mbCustomerCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Stretches fraMain to the client area with equal left and right margins and sizes the list
    ''' and Find link to it, but only while the form is at least its minimum size. For example,
    ''' client width 544 with fraMain.Left 4 gives a frame width of 536, and a list at Left 8
    ''' becomes 520 wide. Layout exceptions are swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' Resize the form
        Try
            MyBase.OnResize(e)
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
            End If
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A blank code clears the agent through ContactID 0. Otherwise the code is looked up using
    ''' SearchContextSubscriberID. If it is not found, the boxes and ID are reset directly and focus
    ''' returns to the box. If it is found, its ID goes through ContactID, which fetches the contact
    ''' again by ID and fills the name box.
    ''' </summary>
    Private Sub txtAgentCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
        Dim dsobjContact As DataTable
        Try
            If mbAgentCodeModified Then
                ' The contact code has been modified.  If the user didn't type anything in the field,
                ' reset to 0.
                If Trim(txtAgentCode.Text) = "" Then
                    mstrContactType = "Agent"
                    ContactID = 0
                    ' Clear the contact name label
                Else
                    ' Get a dataview for this company's non-internal contacts
                    dsobjContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)
                    If dsobjContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        txtAgentCode.Text = ""
                        txtAgentName.Text = ""
                        mintAgentContactID = 0
                        txtAgentCode.Focus()
                    Else
                        mstrContactType = "Agent"
                        ContactID = CInt(dsobjContact.Rows(0).Item("ContactID"))
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Cleared after every exit path, so leaving the box again without edits does not
            ' repeat the lookup or the error message.
            mbAgentCodeModified = False
            If Not dsobjContact Is Nothing Then dsobjContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the agent box, but for the bill-to slot.
    ''' </summary>
    Private Sub txtBillToCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave
        Dim dsobjContact As DataTable
        Try
            If mbBillToCodeModified Then
                ' The contact code has been modified.  If the user didn't type anything in the field,
                ' reset to 0.
                If Trim(txtBillToCode.Text) = "" Then
                    mstrContactType = "BillTo"
                    ContactID = 0
                    ' Clear the contact name label
                Else
                    ' Get a dataview for this company's non-internal contacts
                    dsobjContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtBillToCode.Text).Tables(0)
                    If dsobjContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                        mintBillToContactID = 0
                        txtBillToCode.Focus()
                    Else
                        mstrContactType = "BillTo"
                        ContactID = CInt(dsobjContact.Rows(0).Item("ContactID"))
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dsobjContact Is Nothing Then dsobjContact.Dispose()
            mbBillToCodeModified = False
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the agent box, but for the customer slot.
    ''' </summary>
    Private Sub txtCustomerCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomerCode.Leave
        Dim dsobjContact As DataTable
        Try
            If mbCustomerCodeModified Then
                ' The contact code has been modified.  If the user didn't type anything in the field,
                ' reset to 0.
                If Trim(txtCustomerCode.Text) = "" Then
                    mstrContactType = "Customer"
                    ContactID = 0
                    ' Clear the contact name label
                Else
                    ' Get a dataview for this company's non-internal contacts
                    dsobjContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact( _
                        pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtCustomerCode.Text).Tables(0)
                    If dsobjContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        txtCustomerCode.Text = ""
                        txtCustomerName.Text = ""
                        mintCustomerContactID = 0
                        txtCustomerCode.Focus()
                    Else
                        mstrContactType = "Customer"
                        ContactID = CInt(dsobjContact.Rows(0).Item("ContactID"))
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dsobjContact Is Nothing Then dsobjContact.Dispose()
            mbCustomerCodeModified = False
        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Modified is cleared before the base handler runs, so whatever the base class does with
        ' Modified while closing sees False.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        ' Activating a row, for example by double-click or Enter on a selected item, opens it or
        ' returns it to the calling form.
        OpenRateProfile()
    End Sub

End Class
