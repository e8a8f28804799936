' Searches rate history for either customers or carriers and lists the matching load invoices. The
' constructor stores the history type and fills the service mode and equipment type combos. The
' user picks a bill-to or agent contact by typing its code, which is resolved when the box is
' left, or through the contact search dialog. Either path must set mstrContactType before writing
' ContactID, or the chosen id is not kept. The Find link sends the filters to the customer or
' carrier query and rebuilds the result columns. The Modified flag, refreshed through UpdateUI,
' decides whether Enter runs Find, and Option Compare Text makes every string comparison here
' ignore case.
Option Compare Text

Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basMain
Imports PRILAVEX.basStringUtils

Public Class frmRateHistory
    Inherits PRILAVEX.frmTFBase

#Region "Local Variables"
    ''' <summary>
    ''' Only the exact text "Customer" (in any case) picks the customer layout, query and search
    ''' type; any other value gets the carrier behaviour.
    ''' </summary>
    Private mstrRateHistoryType As String 'does it represent Cust or Carrier history? - set in New
    ''' <summary>
    ''' ContactID stores the incoming id only while this equals "BillToOrAgent". Every shown path
    ''' sets it just before assigning ContactID or opening the search dialog, and nothing resets it.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' The contact filter passed to both rate history queries; 0 means none chosen, and
    ''' lnkClearSearch returns it to 0.
    ''' </summary>
    Private mintBillToOrAgentContactID As Integer
    ''' <summary>
    ''' True only if the code text was edited by the user since the box was entered, so Leave does
    ''' not repeat a lookup when focus merely passes through.
    ''' </summary>
    Private mbBillToOrAgentCodeModified As Boolean
    ''' <summary>
    ''' Gates both the Open Load context menu item and opening a load by double-click.
    ''' </summary>
    Private mbCanViewLoad As Boolean
#End Region

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' The type goes straight into the field rather than through RateHistoryType, so link text and
    ''' caption stay unset here; the columns are only built when that property is assigned or Find
    ''' runs.
    ''' </summary>
    Public Sub New(ByVal strRateHistoryType As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mstrRateHistoryType = strRateHistoryType
        InitializeForm()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Write-only; the form itself reads the value in InitializeForm and in the double-click
    ''' handler.
    ''' </summary>
    Public WriteOnly Property CanViewLoad() As Boolean
        Set
            mbCanViewLoad = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting "Carrier" gives the link text "Carrier:" and the caption "Carrier Rate History",
    ''' then rebuilds the list columns for that type.
    ''' </summary>
    Public Property RateHistoryType() As String
        Get
            Return mstrRateHistoryType
        End Get
        Set(ByVal Value As String)
            mstrRateHistoryType = Value
            lnkGetBillToOrAgentCode.Text = mstrRateHistoryType & ":"
            Me.Text = mstrRateHistoryType & " Rate History"
            SetupColumnHeaders
        End Set
    End Property

    ''' <summary>
    ''' A non-zero id is checked against the contact service first, and an id with no record is
    ''' treated as 0. The id is kept only when mstrContactType is "BillToOrAgent", which fills or
    ''' clears the code and name boxes. Modified is set even on 0 or on error, so Enter then runs
    ''' Find.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim dtContactRecord As DataTable

            Try

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                If Value <> 0 Then
                    dtContactRecord = CType(pobjRemotingHelper.getObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    If dtContactRecord.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", , pstrMsgBoxTitle)
                        ' Dropping to 0 sends the branch below to clear the boxes instead of
                        ' reading row 0 of an empty table.
                        Value = 0
                    End If
                End If

                If mstrContactType = "BillToOrAgent" Then
                    mintBillToOrAgentContactID = Value
                    If mintBillToOrAgentContactID = 0 Then
                        Me.txtBillToOrAgentCode.Text = ""
                        Me.txtBillToOrAgentName.Text = ""
                    Else
                        ' Reached only with a non-zero Value, which by now means the lookup
                        ' returned at least one row.
                        Me.txtBillToOrAgentCode.Text = Nz(dtContactRecord.Rows(0)("ContactCode"))
                        Me.txtBillToOrAgentName.Text = Nz(dtContactRecord.Rows(0)("ContactName"))
                    End If
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' The table is Nothing when Value was 0, because no lookup ran.
                If Not dtContactRecord Is Nothing Then
                    dtContactRecord.Dispose()
                End If
                Me.Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End Try
        End Set
    End Property

#End Region

#Region "Setup Column Header"
    ''' <summary>
    ''' Clears and rebuilds the list columns for the current history type. The carrier layout swaps
    ''' the first two columns to carrier-then-customer and adds cargo and liability insurance expiry
    ''' columns; Load ID is the final column in both layouts.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With Me.tflvwResults
            If mstrRateHistoryType = "Customer" Then
                .TFClear
                .TFAddColumn("BillToContactName", "Customer", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstCostAgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("PRONumber", "PRO Number", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("LoadInvoiceAmount", "Total Charges", 100, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("FirstStopLocation", "Origin", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LastStopLocation", "Destination", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FuelChargePercent", "% Fuel", 80, HorizontalAlignment.Center, "Percent")
                .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Left, "Decimal(0)")
                .TFAddColumn("CostPerCWT", "Cost/CWT", 100, HorizontalAlignment.Left, "Currency")
                .TFAddColumn("BillableMileage", "Distance", 100, HorizontalAlignment.Left, "Decimal(0)")
                .TFAddColumn("CostPerMile", "Cost/Dist", 100, HorizontalAlignment.Left, "Currency")
                .TFAddColumn("AccessorialCharges", "Other Acc.", 80, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("LoadID", "Load ID", 60, HorizontalAlignment.Center, "ID")
            Else
                .TFClear
                .TFAddColumn("AgentContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstChargeBillToContactName", "Customer", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("PRONumber", "PRO Number", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("LoadInvoiceAmount", "Total Charges", 100, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("FirstStopLocation", "Origin", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("LastStopLocation", "Destination", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FuelChargePercent", "% Fuel", 80, HorizontalAlignment.Center, "Percent")
                .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Left, "Decimal(0)")
                .TFAddColumn("CostPerCWT", "Cost/CWT", 100, HorizontalAlignment.Left, "Currency")
                .TFAddColumn("BillableMileage", "Distance", 100, HorizontalAlignment.Left, "Decimal(0)")
                .TFAddColumn("CostPerMile", "Cost/Dist", 100, HorizontalAlignment.Left, "Currency")
                .TFAddColumn("AccessorialCharges", "Other Acc.", 80, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("CargoInsuranceExpirationDateInt", "Cargo Ins.", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("LiabilityInsuranceExpirationDateInt", "Liability Ins.", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("LoadID", "Load ID", 60, HorizontalAlignment.Center, "ID")
            End If
        End With

    End Sub
#End Region

#Region "Form Functions and Overrides"
    ''' <summary>
    ''' Runs the base setup and clears all fields, then fills both combos with a blank first item
    ''' whose ID is 0 followed by the lookup rows. Modified is reset at the end, so filling the form
    ''' does not count as a user edit.
    ''' </summary>
    Private Sub InitializeForm()

        Dim dtLookup As DataTable
        Dim drLookup As DataRow
        Dim cboTemp As ComboBox

        Try

            TFInitializeForm()

            If mbCanViewLoad Then
                Me.tflvwResults.ContextMenu.MenuItems.Add("Open Load", New EventHandler(AddressOf OpenLoad))
            End If
            ClearFields(Me)


            With CType(pobjRemotingHelper.getObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

                ' service modes
                Me.cboServiceMode.items.Add(new ComboItem("", 0))
                
                ' The blank item added first gives ID 0, the same value lnkFind sends when nothing
                ' is selected, so "no service mode" searches without that filter.
                dtLookup = .GetServiceModes(pRequestSettings).Tables(0)
            
                For Each drLookup in dtLookup.Rows
                    Me.cboServiceMode.items.Add(new ComboItem(drLookup("ServiceModeDescription"), drLookup("ServiceModeID")))
                Next

                Me.cboServiceMode.SelectedIndex = 0

            End With

            dtLookup = CType(pobjRemotingHelper.getObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

            cboTemp = Me.cboEquipmentType
            With cboTemp

                .Items.Clear()

                .Items.Add(new ComboItem("", 0, ""))

                For Each drLookup In dtLookup.Rows
                    .Items.Add(New ComboItem(drLookup("EquipmentTypeDescription"), drLookup("EquipmentTypeID")))
                Next

                ' Index 0 is the blank entry, so the equipment filter starts unset.
                .SelectedIndex = 0

            End With

            cboTemp = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (dtLookup Is Nothing) Then
                dtLookup.Dispose()
            End If
            drLookup = Nothing
            ' Set in Finally so the form opens unmodified even if a lookup failed.
            Me.Modified = False
            UpdateUI
        End Try

    End Sub

    ''' <summary>
    ''' Resizes the frame and list only while the form is at least its minimum size in that
    ''' direction, and keeps the Find and Clear links pinned 8 pixels from the frame's right edge.
    ''' For example, a client height of 500 with the frame's top at 40 gives a frame height of 452.
    ''' Any error during layout is swallowed so resizing never shows a message.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try

            MyBase.OnResize(e)

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientRectangle.Height - 8 - Me.fraMain.Top
                ' The list is centred in the frame with a margin equal to its own left offset on
                ' each side.
                Me.tflvwResults.Width = Me.fraMain.Width - (Me.tflvwResults.Left * 2)
            End If
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.fraMain.Width = Me.ClientRectangle.Width - (Me.fraMain.Left * 2)
                lnkFind.Left = Me.fraMain.Width - 8 - Me.lnkFind.Width
                Me.lnkClearSearch.Left = Me.fraMain.Width - 8 - Me.lnkClearSearch.Width
                Me.tflvwResults.Height = Me.fraMain.Height - 8 - Me.tflvwResults.Top
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing without a selection. Otherwise it reads LoadID from the selected row and looks
    ''' for an open frmLoad showing that load, which gets focus. If none is found, a new frmLoad is
    ''' opened as an MDI child.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frmLocal As System.Windows.Forms.Form
        Dim bFormFound As Boolean
        Dim bCleanupForm As Boolean

        Try
            bCleanupForm = False
            If Me.tflvwResults.SelectedItems.Count = 0 Then Exit Sub

            ' The item's Tag is the key passed to GetItem to fetch the row behind it; the list was
            ' keyed on LoadInvoiceID when filled.
            intLoadID = CInt(tflvwResults.GetItem(CStr(tflvwResults.SelectedItems(0).Tag))("LoadID"))

            bFormFound = False
            'Check if the form is already open.  If it is, then place focus on that form.
            For Each frmLocal In basFormUtilities.Forms
                ' The name is checked first so the cast to frmLoad is only attempted on forms of
                ' that kind.
                If frmLocal.Name = "frmLoad" Then
                    If CType(frmLocal, frmLoad).LoadID = intLoadID Then
                        frmLocal.Focus()
                        bFormFound = True
                        Exit For
                    End If
                End If
            Next
            If Not bFormFound Then
                frmLocal = New frmLoad()
                frmLocal.MdiParent = pfrmMDIMain
                CType(frmLocal, frmLoad).LoadID = intLoadID
                frmLocal.Show()
            End If

        Catch ex As Exception
            ' The flag limits disposal to the failure path; after success the new form stays open
            ' and owned by the MDI parent.
            bCleanupForm = True
            ShowErrorMsg(ex, False)
        Finally
            If bCleanupForm AndAlso Not (frmLocal Is Nothing) Then
                frmLocal.Dispose
            End If
            frmLocal = Nothing
        End Try
    End Sub
#End Region

#Region "Form Events"
    Private Sub txtBillToOrAgentCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillToOrAgentCode.Enter
        ' Starts each visit to the box as unedited.
        mbBillToOrAgentCodeModified = False
    End Sub

    Private Sub txtBillOrAgentToCode_TextChanged (ByVal sender As Object, ByVal e As EventArgs) Handles txtBillToOrAgentCode.TextChanged
        ' Text written while Populating is set is not treated as a user edit.
        If Not Me.Populating Then
            mbBillToOrAgentCodeModified = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only if the code was edited. A blank code clears the contact through ContactID = 0. An
    ''' unknown code shows a message, clears both boxes and the id, and returns focus to the box. A
    ''' found code passes its ContactID to the property, which reloads the record and fills the
    ''' name.
    ''' </summary>
    Private Sub txtBillToOrAgentCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillToOrAgentCode.Leave

        Dim dtContactLookup As DataTable

        Try

            If mbBillToOrAgentCodeModified Then
                If Trim(Me.txtBillToOrAgentCode.Text) = "" Then
                    mstrContactType = "BillToOrAgent"
                    Me.ContactID = 0
                Else
                    dtContactLookup = CType(pobjRemotingHelper.getObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Me.txtBillToOrAgentCode.Text).Tables(0)
                    If dtContactLookup.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", , pstrMsgBoxTitle)
                        ' Blanking the text fires TextChanged and sets the flag again; the Finally
                        ' block resets it, so focus returning here does not start a second lookup.
                        Me.txtBillToOrAgentCode.Text = ""
                        Me.txtBillToOrAgentName.Text = ""
                        Me.mintBillToOrAgentContactID = 0
                        Me.txtBillToOrAgentCode.Focus
                    Else
                        ' Must come before ContactID is assigned, or the property will not keep
                        ' the id.
                        mstrContactType = "BillToOrAgent"
                        Me.ContactID = dtContactLookup.Rows(0)("ContactID")
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (dtContactLookup Is Nothing) Then
                dtContactLookup.Dispose()
            End If
            mbBillToOrAgentCodeModified = False
        End Try

    End Sub

    ''' <summary>
    ''' Opens the contact search modally, asking for Customer contacts in customer mode and Agent
    ''' contacts otherwise. mstrContactType is set first so that a write to ContactID while the
    ''' dialog is open is kept as the bill-to or agent contact; the dialog is disposed and the UI
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub lnkGetBillToCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToOrAgentCode.LinkClicked

        Dim frmSearch As frmContactSearch

        Try

            frmSearch = New frmContactSearch
            frmSearch.ReturnForm = Me

            ' Only the bill-to/agent link chooses a search type and sets the contact type.
            If sender.name = "lnkGetBillToOrAgentCode" Then
                If mstrRateHistoryType = "Customer" Then
                    frmSearch.ContactType = "Customer"
                Else
                    frmSearch.ContactType = "Agent"
                End If
                mstrContactType = "BillToOrAgent"
            End If

            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmSearch Is Nothing) Then
                frmSearch.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Takes the combo IDs, with 0 when nothing is selected, then runs the customer or carrier
    ''' query with the same filter arguments and loads the result into the list. Modified is cleared
    ''' afterwards, so Enter stops triggering Find until a filter changes again.
    ''' </summary>
    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

        Dim objLoadInvoices As BridaLin.ILoadInvoices

        Dim intServiceMode As Integer
        Dim intEquipmentType As Integer
        Dim dtResults As DataTable

        Try

            If cboServiceMode.SelectedItem Is Nothing Then
                intServiceMode = 0
            Else
                intServiceMode = CType(cboServiceMode.SelectedItem, ComboItem).ID
            End If

            If cboEquipmentType.SelectedItem Is Nothing Then
                intEquipmentType = 0
            Else
                intEquipmentType = CType(cboEquipmentType.SelectedItem, ComboItem).ID
            End If

            objLoadInvoices = CType(pobjRemotingHelper.getObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            If mstrRateHistoryType = "Customer" Then

                dtResults = objLoadInvoices.GetCustomerRateHistory(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintBillToOrAgentContactID, CInt(datPRODateFrom.IntValue), CInt(datPRODateTo.IntValue), _
                                           Trim(txtPickupCity.Text), Trim(txtPickupState.Text), Trim(tfcouPickupCountry.Value), Trim(txtPickupZip.Text), _
                                           Trim(txtDropoffCity.Text), Trim(txtDropoffState.Text), Trim(tfcouDropoffCountry.Value), Trim(txtDropoffZip.Text), intServiceMode, intEquipmentType).Tables(0)

            Else

                dtResults = objLoadInvoices.GetCarrierRateHistory(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintBillToOrAgentContactID, CInt(datPRODateFrom.IntValue), CInt(datPRODateTo.IntValue), _
                                                                  Trim(txtPickupCity.Text), Trim(txtPickupState.Text), Trim(tfcouPickupCountry.Value), Trim(txtPickupZip.Text), _
                                                                  Trim(txtDropoffCity.Text), Trim(txtDropoffState.Text), Trim(tfcouDropoffCountry.Value), Trim(txtDropoffZip.Text), intServiceMode, intEquipmentType).Tables(0)

            End If


            With Me.tflvwResults
                ' Rebuilt on every search because the constructor does not create columns, and the
                ' type may have changed through RateHistoryType.
                SetupColumnHeaders
                ' Rows are keyed on LoadInvoiceID; OpenLoad later passes the item's Tag back to
                ' GetItem to find the row.
                .SetDataTable(dtResults, New String() {"LoadInvoiceID"})
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Me.Modified = False
            UpdateUI
        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified here only tracks filter changes not yet searched, so it is cleared before the
        ' base closing logic sees it.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' After the base refresh, the Find link becomes the form's accept button only while Modified
    ''' is true, so Enter searches only after a filter or contact has changed.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        MyBase.UpdateUI()

        'Hit enter key to get to search
        Me.AcceptButton = CType(IIf(Me.Modified, lnkFind, Nothing), System.Windows.Forms.IButtonControl)

    End Sub

#Region "Grid Double Clicked"
    ''' <summary>
    ''' The sender is just passed through; OpenLoad works from the list's current selection.
    ''' </summary>
    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tflvwResults.ItemActivate
        ' Like the Open Load menu item, a double click opens the load only with the right to view it.
        If mbCanViewLoad Then OpenLoad(sender, New EventArgs)
    End Sub
#End Region

    Private Sub lnkClearSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearSearch.LinkClicked
        ClearFields(Me)
        ' The contact id is not held in a visible control, so ClearFields cannot reset it and it
        ' is zeroed here to drop the contact filter from the next search.
        mintBillToOrAgentContactID = 0
    End Sub

#End Region

End Class
