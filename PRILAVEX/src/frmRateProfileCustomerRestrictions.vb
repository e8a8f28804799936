' Manages a two-list editor for one rate profile: the customers it applies to (inclusions) and the
' customers it must skip (exclusions), both held on the server behind the IRateProfiles service.
' Assigning RateProfileID loads both lists. The add links open a modal contact search, read back
' the contact ID it delivers through the ContactID setter, reject duplicates, save the contact and
' reload that list. The delete links and the Delete key remove the selected row on the server
' first, then from the list. Option Compare Text makes every string comparison here
' case-insensitive, including the form-name, list-name and "BillTo" checks.
Option Compare Text

Public Class frmRateProfileCustomerRestrictions
    Inherits frmTFBase

    '================================================================================
    ' What this form is trying to do:
    ' Let the user specify the customers that this rate profile should be
    ' used for and specify any exclusions
    '================================================================================

    Private mintRateProfileID As Integer
    ''' <summary>
    ''' Contact chosen in the search dialog. lnkAdd_LinkClicked resets it to 0 before opening the
    ''' dialog, so 0 afterwards means nothing was picked.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Gates the ContactID setter: a value is stored only while this holds "BillTo", which
    ''' lnkAdd_LinkClicked sets before showing the search.
    ''' </summary>
    Private mstrContactType As String

    Public Sub New()
        MyBase.New()

        Call InitializeComponent()
        Call InitializeForm()
    End Sub

    ''' <summary>
    ''' Setting this reloads both lists for the new profile, even when the value is unchanged or 0.
    ''' </summary>
    Public Property RateProfileID() As Integer
        Get
            Return mintRateProfileID
        End Get
        Set(ByVal Value As Integer)
            Dim frm As Form
            Try
                ' The duplicate-window scan runs only for a nonzero, changed ID. This form can
                ' never match itself, because its current ID differs from Value by this condition.
                ' A match disposes this form and throws to the caller, which must handle the
                ' exception.
                If Value <> 0 And Value <> mintRateProfileID Then
                    For Each frm In basFormUtilities.Forms
                        If frm.Name = "frmRateProfileCustomerRestrictions" Then
                            If CType(frm, frmRateProfileCustomerRestrictions).RateProfileID = Value Then
                                Me.Dispose()
                                Throw New Exception("This rate profile is already open.")
                            End If
                        End If
                    Next frm
                End If

                ' The wait cursor covers both server round trips; the Finally block restores it on
                ' success and failure alike.
                Cursor.Current = Cursors.WaitCursor
                mintRateProfileID = Value

                Call PopulateCustomerInclusions()
                Call PopulateCustomerExclusions()

            Catch ex As Exception
                Throw ex
            Finally
                Cursor.Current = Cursors.Default
                frm = Nothing
                Call UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Any name other than "tflvwInclusions" configures the exclusions list. TFClear runs first, so
    ''' repeated calls rebuild rather than append columns. The Name column is the list width minus
    ''' 50, e.g. a list 400 wide gets a 350-wide Name column.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        If strListview = "tflvwInclusions" Then
            With tflvwInclusions
                .TFClear()
                Call .TFAddColumn("ContactCode", "Code", 100, HorizontalAlignment.Left, "")
                Call .TFAddColumn("ContactName", "Name", tflvwInclusions.Width - 50, HorizontalAlignment.Left, "")
            End With
        Else
            With tflvwExclusions
                .TFClear()
                Call .TFAddColumn("ContactCode", "Code", 100, HorizontalAlignment.Left, "")
                Call .TFAddColumn("ContactName", "Name", tflvwExclusions.Width - 50, HorizontalAlignment.Left, "")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Called from the constructor after InitializeComponent, so both list views already exist when
    ''' their columns are built.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            Call TFInitializeForm()
            Call SetupColumnHeaders("tflvwInclusions")
            Call SetupColumnHeaders("tflvwExclusions")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Errors are shown here rather than rethrown. A failed inclusions load therefore does not stop
    ''' the RateProfileID setter from loading exclusions.
    ''' </summary>
    Private Sub PopulateCustomerInclusions()

        Dim objCustomerRestrictions As BridaLin.IRateProfiles
        Dim dstCustomerRestrictions As DataSet = Nothing

        Try
            objCustomerRestrictions = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            dstCustomerRestrictions = objCustomerRestrictions.GetRateProfileCustomerInclusions(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID)

            With tflvwInclusions
                Call SetupColumnHeaders("tflvwInclusions")
                ' ContactID is the key column. The delete handler passes an item's Tag converted
                ' to an integer, and the add handler's duplicate check looks rows up by Tag, so
                ' both depend on this key.
                Call .SetDataTable(dstCustomerRestrictions.Tables("RateProfileCustomerInclusions"), New String() {"ContactID"})
                ' Selecting the first row makes the delete link usable at once after UpdateUI runs
                ' in Finally.
                If tflvwInclusions.Items.Count > 0 Then
                    tflvwInclusions.Items(0).Selected = True
                    tflvwInclusions.Items(0).EnsureVisible()
                End If
            End With
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The dataset is disposed on every path; the Nothing check covers a failure before the
            ' server call returned.
            If Not dstCustomerRestrictions Is Nothing Then dstCustomerRestrictions.Dispose()
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors PopulateCustomerInclusions but uses the exclusions call and table name, so the two
    ''' lists load independently.
    ''' </summary>
    Private Sub PopulateCustomerExclusions()

        Dim objCustomerRestrictions As BridaLin.IRateProfiles
        Dim dstCustomerRestrictions As DataSet = Nothing

        Try
            objCustomerRestrictions = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            dstCustomerRestrictions = objCustomerRestrictions.GetRateProfileCustomerExclusions(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID)

            With tflvwExclusions
                Call SetupColumnHeaders("tflvwExclusions")
                Call .SetDataTable(dstCustomerRestrictions.Tables("RateProfileCustomerExclusions"), New String() {"ContactID"})
                If tflvwExclusions.Items.Count > 0 Then
                    tflvwExclusions.Items(0).Selected = True
                    tflvwExclusions.Items(0).EnsureVisible()
                End If
            End With
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If Not dstCustomerRestrictions Is Nothing Then dstCustomerRestrictions.Dispose()
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Exceptions during layout are swallowed so a resize never surfaces an error. Each axis is
    ''' laid out only when ResizeFormWidth or ResizeFormHeight is at least the form's minimum size.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' The frames fill the client width with a right margin equal to their left offset:
                ' a client width of 600 with Left 8 gives 584.
                fraInclusions.Width = ClientSize.Width - (fraInclusions.Left * 2)
                fraExclusions.Width = fraInclusions.Width

                ' The list view takes the frame width minus the button panel, a 4-pixel gap and
                ' its own left offset; the panel then sits 2 pixels to its right.
                tflvwInclusions.Width = fraInclusions.Width - panInclusions.Width - 4 - tflvwInclusions.Left
                tflvwExclusions.Width = tflvwInclusions.Width
                panInclusions.Left = tflvwInclusions.Left + tflvwInclusions.Width + 2
                panExclusions.Left = panInclusions.Left
                lblInclusions.Left = tflvwInclusions.Left
                lblExclusions.Left = tflvwInclusions.Left
                lblInclusions.Width = tflvwInclusions.Width
                lblExclusions.Width = tflvwInclusions.Width
                lnkClose.Left = fraInclusions.Left + fraInclusions.Width - lnkClose.Width
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The space below the first frame's top, minus the close link, the exclusions
                ' label and five 5-pixel gaps, is split evenly between the two frames. For a
                ' height of 500, a link of 20, a label of 15 and Top 10: (500 − 25 − 20 − 15 − 10)
                ' / 2 = 215. CInt rounds halves to even.
                fraInclusions.Height = CInt((ClientSize.Height - 5 - lnkClose.Height - 5 - 5 - 5 - lblExclusions.Height - 5 - fraInclusions.Top) / 2)
                fraExclusions.Height = fraInclusions.Height

                tflvwInclusions.Height = fraInclusions.Height - 5 - tflvwInclusions.Top
                tflvwExclusions.Height = tflvwInclusions.Height

                ' Stacks, each 5 pixels apart: the exclusions label under the first frame, the
                ' second frame under it, and the close link under that.
                lblExclusions.Top = fraInclusions.Top + fraInclusions.Height + 5
                fraExclusions.Top = lblExclusions.Top + lblExclusions.Height + 5
                lnkClose.Top = fraExclusions.Top + fraExclusions.Height + 5
            End If

        Catch
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' A delete link is enabled only when exactly one row is selected in its list;
    ''' lnkAddExclusion's state is left as it is here.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        lnkAddInclusion.Enabled = True
        lnkDeleteInclusion.Enabled = (tflvwInclusions.SelectedItems.Count = 1)
        lnkDeleteExclusion.Enabled = (tflvwExclusions.SelectedItems.Count = 1)

        MyBase.UpdateUI()
    End Sub

#Region "Event Handlers"
    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Modified is cleared before the base handler runs, so the base class sees no pending edits.
    ''' Every add and delete has already been sent to the server.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' The sender picks the list. The remembered index lets the handler reselect a neighbour after
    ''' removal, and the confirm box defaults to No.
    ''' </summary>
    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteInclusion.LinkClicked, lnkDeleteExclusion.LinkClicked

        Dim objRateProfiles As BridaLin.IRateProfiles
        Dim intIndex As Integer

        Try

            If sender Is lnkDeleteInclusion Then
                If tflvwInclusions.SelectedItems.Count <> 1 Then Return

                intIndex = tflvwInclusions.SelectedItems(0).Index

                If MsgBox("Are you sure you want to remove this customer from the list of included customers?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = vbNo Then
                    Return
                End If

                objRateProfiles = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
                Call objRateProfiles.DeleteRateProfileCustomerInclusion(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID, CInt(tflvwInclusions.SelectedItems(0).Tag), pobjUser.UserName)
                ' The row is removed only after the server call returns; if that call throws, the
                ' list is unchanged and the error is shown.
                tflvwInclusions.SelectedItems(0).Remove()
                If tflvwInclusions.Items.Count > 0 Then
                    ' The same position is reselected, or the new last row if the removed row was
                    ' last. Deleting index 2 of 3 leaves 2 rows, so index 1 is selected; deleting
                    ' index 0 of 3 selects the new index 0.
                    If intIndex > tflvwInclusions.Items.Count - 1 Then
                        tflvwInclusions.Items(tflvwInclusions.Items.Count - 1).Selected = True
                    Else
                        tflvwInclusions.Items(intIndex).Selected = True
                    End If
                End If
            Else
                If tflvwExclusions.SelectedItems.Count <> 1 Then Return

                intIndex = tflvwExclusions.SelectedItems(0).Index

                If MsgBox("Are you sure you want to remove this customer from the list of excluded customers?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = vbNo Then
                    Return
                End If

                objRateProfiles = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
                Call objRateProfiles.DeleteRateProfileCustomerExclusion(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID, CInt(tflvwExclusions.SelectedItems(0).Tag), pobjUser.UserName)
                tflvwExclusions.SelectedItems(0).Remove()
                If tflvwExclusions.Items.Count > 0 Then
                    If intIndex > tflvwExclusions.Items.Count - 1 Then
                        tflvwExclusions.Items(tflvwExclusions.Items.Count - 1).Selected = True
                    Else
                        tflvwExclusions.Items(intIndex).Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Both add links share this handler; the sender decides which list is checked, which server
    ''' save runs and which list is reloaded.
    ''' </summary>
    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddInclusion.LinkClicked, lnkAddExclusion.LinkClicked
        Dim objContactRecords As BridaLin.IContacts
        Dim frmContacts As frmContactSearch = Nothing
        Dim dtContact As DataTable = Nothing
        Dim lvwItem As ListViewItem
        Dim strCode As String
        Dim strName As String
        Dim blnContactFound As Boolean
        Dim objRateProfiles As BridaLin.IRateProfiles
        Dim lvwExistingCustomers As ctlTFListview

        Try

            frmContacts = New frmContactSearch
            ' The reset happens before ShowDialog, so a search closed without a choice leaves 0
            ' and the handler returns at the check below.
            mintBillToContactID = 0
            mstrContactType = "BillTo"
            frmContacts.ContactType = "BillTo"
            frmContacts.ReturnForm = Me
            frmContacts.ShowDialog(pfrmMDIMain)

            If sender Is lnkAddInclusion Then
                lvwExistingCustomers = tflvwInclusions
            Else
                lvwExistingCustomers = tflvwExclusions
            End If

            objContactRecords = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            If mintBillToContactID = 0 Then Return

            dtContact = objContactRecords.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBillToContactID, False).Tables(0)

            ' An empty result is turned into an error so the Item lookups below never run on a
            ' missing row.
            If dtContact.Rows.Count = 0 Then Throw New Exception("Could not find specified contact record.")

            strCode = CStr(dtContact.Rows(0).Item("ContactCode"))
            strName = CStr(dtContact.Rows(0).Item("ContactName"))

            blnContactFound = False

            ' Only the target list is scanned for the chosen contact, comparing each row's
            ' ContactID to mintBillToContactID.
            For Each lvwItem In lvwExistingCustomers.Items
                If Nz(lvwExistingCustomers.GetItem(CStr(lvwItem.Tag)).Item("ContactID"), 0) = mintBillToContactID Then
                    blnContactFound = True
                    Exit For
                End If
            Next lvwItem

            If blnContactFound Then
                If sender Is lnkAddInclusion Then
                    Throw New Exception("Specified customer is already included for this rate profile.")
                Else
                    Throw New Exception("Specified customer is already excluded for this rate profile.")
                End If
            End If

            objRateProfiles = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)
            If sender Is lnkAddInclusion Then
                Call objRateProfiles.SaveRateProfileCustomerInclusion(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID, mintBillToContactID, pobjUser.UserName)
                ' After saving, the whole list is reloaded rather than adding one item, so the new
                ' row carries the same key and columns as the rest.
                Call PopulateCustomerInclusions()
            Else
                Call objRateProfiles.SaveRateProfileCustomerExclusion(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID, mintBillToContactID, pobjUser.UserName)
                Call PopulateCustomerExclusions()
            End If
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The search form is disposed here, after its result has been read through ContactID.
            If Not frmContacts Is Nothing Then frmContacts.Dispose()
            If Not dtContact Is Nothing Then dtContact.Dispose()
            objContactRecords = Nothing
            lvwItem = Nothing
            lvwExistingCustomers = Nothing
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key reuses the link handler, passing the matching link as sender. It only does so
    ''' while that link is enabled, which means exactly one row is selected.
    ''' </summary>
    Private Sub tflvw_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwInclusions.KeyUp, tflvwExclusions.KeyUp
        If e.KeyCode = Keys.Delete Then
            If sender Is tflvwInclusions Then
                If lnkDeleteInclusion.Enabled Then
                    Call lnkDelete_LinkClicked(lnkDeleteInclusion, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkDeleteInclusion.Links(0)))
                End If
            Else
                If lnkDeleteExclusion.Enabled Then
                    Call lnkDelete_LinkClicked(lnkDeleteExclusion, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkDeleteExclusion.Links(0)))
                End If
            End If
        End If
    End Sub

#End Region

#Region "Property Accessors"
    ''' <summary>
    ''' Write-only entry point that the contact search can use to hand back its choice, since
    ''' ReturnForm is set to this form.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal value As Integer)
            ' Values arriving while mstrContactType is not "BillTo" are ignored, but UpdateUI
            ' still runs.
            If mstrContactType = "BillTo" Then
                mintBillToContactID = value
            End If
            Call UpdateUI()
        End Set
    End Property
#End Region

End Class
