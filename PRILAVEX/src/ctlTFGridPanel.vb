' Hosts a vertical stack of editable row controls, one per row of a filtered and sorted DataTable,
' with an optional blank "new row" member at the bottom. The GridMemberType string picks the
' concrete member control and which lookup tables are loaded, so callers set it first, then call
' SetParentForm for ContactService panels, then SetDataTable. After SetDataTable, the panel's
' Controls collection is the list of members, and mintMemberTop is where the next member will go.
' Edits flow back through each member's Validating and Validated events: a valid edited new row is
' turned into a DataRow, added to MemberTable and replaced by a fresh blank row. With Option
' Compare Text, every string comparison here ignores case, including the GridMemberType Select
' Case tests.
Option Compare Text
Option Explicit On

#Region "Imports"

Imports System.ComponentModel

#End Region

''' <summary>
''' Members are laid out from the top in the order they were added to Controls, so GridMembers,
''' FocusOnNewRow and RemoveMember all depend on that order.
''' </summary>
Public Class ctlTFGridPanel
    Inherits System.Windows.Forms.Panel

#Region "Delegates"

    ''' <summary>
    ''' The row is passed ByRef so a handler can fill the new DataRow, or replace it, before the
    ''' panel adds it to MemberTable.
    ''' </summary>
    Public Delegate Sub GridMemberAddingEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember, ByRef row As DataRow)
    Public Delegate Sub GridMemberAssigningCarrierEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)
    Public Delegate Sub GridMemberDeletingEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)
    Public Delegate Sub GridMemberRequestingBidEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)
    Public Delegate Sub GridMemberRequestingCarrierRateEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)
    Public Delegate Sub GridMemberUpdatedEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)
    Public Delegate Sub SelectedGridMemberChangedEventHandler(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember)

#End Region

#Region "Events"

    ''' <summary>
    ''' Each member event is re-raised with the panel as sender, so a form can handle one panel
    ''' instead of wiring every row control.
    ''' </summary>
    Public Event GridMemberDeleting As GridMemberDeletingEventHandler
    Public Event GridMemberAdding As GridMemberAddingEventHandler
    Public Event GridMemberUpdated As GridMemberUpdatedEventHandler
    Public Event SelectedGridMemberChanged As SelectedGridMemberChangedEventHandler
    Public Event GridMemberRequestingBid As GridMemberRequestingBidEventHandler
    Public Event GridMemberAssigningCarrier As GridMemberAssigningCarrierEventHandler
    Public Event GridMemberRequestingCarrierRate As GridMemberRequestingCarrierRateEventHandler

#End Region

#Region "Private Variables"

    ''' <summary>
    ''' Logical Y position (ignoring scrolling) where the next member will be placed; it is reset to
    ''' 0 by SetDataTable and moved by AddGridMember and RemoveMember.
    ''' </summary>
    Private mintMemberTop As Integer
    Private mstrGridMemberType As String
    Private mbIsReadOnly As Boolean
    Private mbAutoAddNew As Boolean
    Private mintRowPadding As Integer
    Private mstrMemberFilter As String
    Private mstrMemberSort As String
    Private mintHeaderRowDisplay As tfHeaderRowDisplay
    ''' <summary>
    ''' Hands a member's own validity from GridMember_Validating to GridMember_Validated, since the
    ''' Validated event carries no result.
    ''' </summary>
    Private mbIsValid As Boolean
    ''' <summary>
    ''' Held as Object so AddGridMember can read ShowCarrierRates and similar flags through late
    ''' binding; it must be set before ContactService members are created.
    ''' </summary>
    Private mfrmParentForm As Object

    Private mstrSystemOfMeasurement As String = "English"
    Private mbIsUS As Boolean = True

    Friend MemberTable As System.Data.DataTable
    ''' <summary>
    ''' Slots are sized by the GridMemberType setter: slot 0 holds charges, and for
    ''' InvoiceAdjustment slot 1 holds the adjustment reasons.
    ''' </summary>
    Friend LookupTables() As System.Data.DataTable
    Private mbLoadInvoiceIsReadOnly As Boolean

#End Region

#Region "Enumerations"

    ''' <summary>
    ''' Controls which members get ShowHeader: none, only the topmost member, or every member.
    ''' </summary>
    Public Enum tfHeaderRowDisplay
        NoHeader
        HeaderFirstRowOnly
        HeaderEachRow
    End Enum

#End Region

#Region "Procedures"

    Public Sub New()
    End Sub

    Public Sub New(ByVal GridMemberType As String)
    End Sub

    Public Sub SetParentForm(ByRef frm As Form)

        mfrmParentForm = frm

    End Sub

    ''' <summary>
    ''' For AuditCharge and InvoiceItem panels, only the last member gets focus, which after
    ''' SetDataTable is the auto-added new row. For InvoiceCode panels, the first member whose
    ''' visible value control is empty gets focus, and the search stops there.
    ''' </summary>
    Public Sub FocusOnNewRow()

        Dim objMember As ctlTFGridMember
        Dim intMemberCount As Integer
        Dim i As Integer

        intMemberCount = Me.GridMembers.Count

        ' GridMembers is a VB Collection, so indexes run from 1 to Count.
        For i = 1 To intMemberCount

            objMember = CType(Me.GridMembers.Item(i), ctlTFGridMember)

            If TypeOf objMember Is ctlTFAuditCharge Then

                If (i = Me.GridMembers.Count) Then
                    CType(objMember, ctlTFAuditCharge).txtChargeCode.Focus()
                End If

            ElseIf TypeOf objMember Is ctlTFInvoiceCode Then

                ' Whichever of the three value editors is visible decides which text is tested for
                ' emptiness.
                If CType(objMember, ctlTFInvoiceCode).cboCodeValueList.Visible = True Then
                    If CType(objMember, ctlTFInvoiceCode).cboCodeValueList.Text = "" Then
                        CType(objMember, ctlTFInvoiceCode).cboCodeValueList.Focus()
                        Exit Sub
                    End If
                ElseIf CType(objMember, ctlTFInvoiceCode).cboCodeValue.Visible = True Then
                    If CType(objMember, ctlTFInvoiceCode).cboCodeValue.Text = "" Then
                        CType(objMember, ctlTFInvoiceCode).cboCodeValue.Focus()
                        Exit Sub
                    End If
                Else
                    If CType(objMember, ctlTFInvoiceCode).txtCodeValue.Text = "" Then
                        CType(objMember, ctlTFInvoiceCode).txtCodeValue.Focus()
                        Exit Sub
                    End If
                End If


            ElseIf TypeOf objMember Is ctlTFInvoiceItem Then

                If (i = Me.GridMembers.Count) Then
                    CType(objMember, ctlTFInvoiceItem).txtItemDescription.Focus()
                End If

            End If
            
        Next

    End Sub

    ''' <summary>
    ''' Walks a snapshot of the members: a member that passes is committed through
    ''' GridMember_Validated, as if it had lost focus. An invalid new row is skipped, so an empty
    ''' trailing row does not block saving; an invalid existing row returns False at once.
    ''' </summary>
    Public Function AllMembersAreValid() As Boolean

        Dim objMember As ctlTFGridMember
        Dim bSaveIsValid As Boolean


        Try
            ' mbIsValid is overwritten per member so GridMember_Validated sees the current result;
            ' the Finally block restores the caller's value even on an early Return.
            bSaveIsValid = mbIsValid
            For Each objMember In GridMembers
                mbIsValid = IsGridMemberValid(objMember)
                If mbIsValid Then
                    ' If this commits a new row, a further blank member is added to Controls, but
                    ' the snapshot being looped over does not include it.
                    GridMember_Validated(objMember, New EventArgs)
                Else
                    If Not objMember.IsNewRow Then Return False
                End If
            Next
            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            mbIsValid = bSaveIsValid
        End Try

    End Function

    ''' <summary>
    ''' Runs in two stages: the member's own IsValid first, then a late-bound, type-specific method
    ''' on the member's containing form, whose result is converted with CBool. ContactService rows
    ''' only need the first stage, and an unknown type throws.
    ''' </summary>
    Public Function IsGridMemberValid(ByVal ctl As ctlTFGridMember) As Boolean

        Dim objMember As Object
        objMember = ctl

        If ctl.IsValid Then
            Select Case mstrGridMemberType
                Case "InvoiceCode"
                    ' ParentForm is reached through an Object variable, so the method is resolved
                    ' at run time and a form without it fails only when this line runs.
                    Return CBool(objMember.ParentForm.ValidateInvoiceCode(CType(objMember, ctlTFInvoiceCode)))
                Case "InvoiceItem"
                    Return CBool(objMember.ParentForm.ValidateInvoiceItem(CType(objMember, ctlTFInvoiceItem)))
                Case "AuditCharge"
                    Return CBool(objMember.ParentForm.ValidateAuditCharge(CType(objMember, ctlTFAuditCharge)))
                Case "InvoiceAdjustment"
                    Return CBool(objMember.ParentForm.ValidateInvoiceAdjustment(CType(objMember, ctlTFInvoiceAdjustment)))
                Case "InvoiceTransactionDetail"
                    Return CBool(objMember.ParentForm.ValidateInvoiceTransactionDetail(CType(objMember, ctlTFInvoiceTransactionDetail)))
                Case "ContactService"
                    Return True
                Case Else
                    Throw New Exception("Validating event called for an unsupported grid member type.")
            End Select

        Else
            Return False
        End If

    End Function

    Public Property SystemOfMeasurement() As String
        Get
            Return mstrSystemOfMeasurement
        End Get

        Set(ByVal Value As String)
            mstrSystemOfMeasurement = Value
        End Set
    End Property

    Public Property IsUS() As Boolean
        Get
            Return mbIsUS
        End Get

        Set(ByVal Value As Boolean)
            mbIsUS = Value
        End Set
    End Property

    Public Property LoadInvoiceIsReadOnly() As Boolean
        Get
            Return mbLoadInvoiceIsReadOnly
        End Get

        Set(ByVal Value As Boolean)
            mbLoadInvoiceIsReadOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting an empty or Nothing value leaves the current type unchanged. Any other value also
    ''' resets HeaderRowDisplay to HeaderFirstRowOnly, so a custom header mode must be set after
    ''' this property.
    ''' </summary>
    Public Property GridMemberType() As String
        Get
            Return (mstrGridMemberType)
        End Get

        Set(ByVal Value As String)

            If Value <> vbNullString Then

                Me.BackColor = System.Drawing.SystemColors.AppWorkspace

                ' The type is stored before the Select Case, so an unknown value is still stored
                ' when the exception is thrown.
                mstrGridMemberType = Value
                mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderFirstRowOnly

                Select Case mstrGridMemberType
                    Case "InvoiceCode"
                        Me.RowPadding = 0
                        Me.LookupTables = Nothing
                    Case "InvoiceItem"
                        Me.RowPadding = 0
                        Me.LookupTables = Nothing
                    Case "AuditCharge"
                        Me.RowPadding = 0
                        ' GetLookupLists writes into LookupTables(0), so AuditCharge needs this
                        ' one-slot array to exist before SetDataTable runs.
                        Me.LookupTables = New System.Data.DataTable(0) {}
                    Case "InvoiceAdjustment"
                        Me.RowPadding = 0
                        ' Two slots: index 0 for charges and index 1 for load invoice adjustment
                        ' reasons.
                        Me.LookupTables = New System.Data.DataTable(1) {}
                    Case "InvoiceTransactionDetail"
                        Me.RowPadding = 0
                        Me.LookupTables = New System.Data.DataTable(0) {}
                    Case "ContactService"
                        Me.RowPadding = 0
                        Me.LookupTables = Nothing
                    Case Else
                        Throw New Exception("Invalid grid member type specified.")
                End Select

            End If   'Value <> ""

        End Set

    End Property

    ''' <summary>
    ''' Rebuilds every member from MemberTable, using the filter, sort, read-only and auto-add
    ''' settings from the last SetDataTable call.
    ''' </summary>
    Public Sub RefreshPanel()

        Try
            Call SetDataTable(Me.MemberTable, mstrMemberFilter, mstrMemberSort, IsReadOnly, mbAutoAddNew)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the panel: lookups are loaded first so members can bind to them, then
    ''' existing rows are added, then the optional blank new row, and finally widths are
    ''' recalculated.
    ''' </summary>
    Public Sub SetDataTable(ByVal objDT As System.Data.DataTable, ByVal strMemberFilter As String, ByVal strMemberSort As String, ByVal bIsReadOnly As Boolean, ByVal bAutoAddNew As Boolean)

        Dim intMemberCount As Integer

        Dim bShowHeader As Boolean

        Try
            mintMemberTop = 0
            Me.MemberTable = objDT
            mstrMemberFilter = strMemberFilter
            mstrMemberSort = strMemberSort
            ' Old members are removed from Controls, which also empties what GridMembers returns,
            ' so the rows are laid out again from top 0.
            Me.Controls.Clear()

            ' Controls is empty at this point, so this only stores the flag; AddGridMember applies
            ' it to each new member.
            Me.IsReadOnly = bIsReadOnly
            mbAutoAddNew = bAutoAddNew

            Call GetLookupLists()
            intMemberCount = PopulateMembers()

            If mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderEachRow Then
                bShowHeader = True
            ElseIf mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderFirstRowOnly Then
                ' In first-row-only mode, the new row shows the header only when there are no data
                ' rows above it; for example, with 3 rows intMemberCount is 3 and the header stays
                ' off.
                bShowHeader = (intMemberCount = 0)
            Else
                bShowHeader = False
            End If

            ' A read-only panel never gets the blank new row, even when bAutoAddNew is set.
            If (Not bIsReadOnly And mbAutoAddNew) Then
                Call AddGridMember(True, Nothing, bShowHeader)
            End If

            Call OnResize(New EventArgs)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure a charge ID is present in a lookup table before a member displays it, fetching
    ''' the single charge remotely when the table's Select finds no match. Other panel types do
    ''' nothing.
    ''' </summary>
    Public Sub AddLookupValue(ByVal intArrayIndex As Integer, ByVal intValueID As Integer)

        Dim objNewDR As System.Data.DataRow
        Dim objDT As System.Data.DataTable

        Try

            Select Case mstrGridMemberType

                Case "AuditCharge", "InvoiceAdjustment"

                    If LookupTables(intArrayIndex) Is Nothing Then Exit Sub

                    'If we don't have the value in the lookup table, retrieve it and add it.
                    If LookupTables(intArrayIndex).Select("ChargeID=" & intValueID).Length = 0 Then

                        objDT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intValueID).Tables(0)

                        If objDT.Rows.Count = 1 Then
                            ' The fetched row is always appended to LookupTables(0), whichever
                            ' index was checked above.
                            objNewDR = LookupTables(0).NewRow
                            objNewDR.Item("ChargeID") = objDT.Rows(0).Item("ChargeID")
                            objNewDR.Item("ChargeCode") = objDT.Rows(0).Item("ChargeCode")
                            objNewDR.Item("ChargeType") = objDT.Rows(0).Item("ChargeType")
                            objNewDR.Item("ChargeDescription") = objDT.Rows(0).Item("ChargeDescription")
                            LookupTables(0).Rows.Add(objNewDR)
                        End If

                    End If

                    ' Marks the lookup rows as Unchanged so the lookup table holds no pending
                    ' edits.
                    LookupTables(0).AcceptChanges()

            End Select

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objNewDR = Nothing
            If Not (objDT Is Nothing) Then objDT.Dispose()
            objDT = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Loads the full charge list into slot 0. Any charge ID used by a non-deleted member row but
    ''' missing from that list is fetched one at a time and added, so existing rows can still show
    ''' codes the full list leaves out.
    ''' </summary>
    Private Sub GetLookupLists()

        Dim objLookups As BridaLin.ILookups
        Dim objTableDR As System.Data.DataRow
        Dim intChargeID As Integer
        Dim bChargeIDFound As Boolean
        Dim tblCharge As System.Data.DataTable
        Dim objNewDR As System.Data.DataRow

        Try

            Select Case mstrGridMemberType

                Case "InvoiceCode", "InvoiceItem", "InvoiceTransactionDetail", "ContactService"
                    'No lookup tables needed.

                Case "AuditCharge", "InvoiceAdjustment"
                    ' The previous table in the slot is disposed before being replaced, because
                    ' each SetDataTable or RefreshPanel call loads it again.
                    If Me.LookupTables(0) Is Nothing = False Then Me.LookupTables(0).Dispose()
                    objLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
                    LookupTables(0) = objLookups.GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, False).Tables(0)
                    For Each objTableDR In MemberTable.Rows
                        ' Deleted rows are skipped because reading a field of a deleted DataRow
                        ' throws.
                        If Not (objTableDR.RowState = DataRowState.Deleted) Then
                            intChargeID = CInt(Nz(objTableDR.Item("ChargeID"), 0))
                            bChargeIDFound = False
                            ' A linear scan for each member row, so the cost grows with the number
                            ' of member rows times the number of charges.
                            For Each objLookupDR As System.Data.DataRow In LookupTables(0).Rows
                                If (Nz(objLookupDR.Item("ChargeID"), 0) = intChargeID) Then
                                    bChargeIDFound = True
                                    Exit For
                                End If
                            Next
                            If Not bChargeIDFound Then
                                tblCharge = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intChargeID).Tables(0)
                                If tblCharge.Rows.Count = 0 Then
                                    ' A charge that cannot be found is reported to the user and
                                    ' left out of the lookup, and loading carries on with the next
                                    ' row.
                                    MsgBox("Charge code '" & Nz(objTableDR.Item("ChargeCode")) & "' could not be retrieved from the database.", , pstrMsgBoxTitle)
                                Else
                                    objNewDR = LookupTables(0).NewRow
                                    objNewDR.Item("ChargeID") = tblCharge.Rows(0).Item("ChargeID")
                                    objNewDR.Item("ChargeCode") = tblCharge.Rows(0).Item("ChargeCode")
                                    objNewDR.Item("ChargeType") = tblCharge.Rows(0).Item("ChargeType")
                                    objNewDR.Item("ChargeDescription") = tblCharge.Rows(0).Item("ChargeDescription")
                                    LookupTables(0).Rows.Add(objNewDR)
                                End If
                            End If
                        End If
                    Next
                    LookupTables(0).AcceptChanges()
                    'since load invoice adjustments are not editable, put all adjustment reasons in second lookup table: 
                    If mstrGridMemberType = "InvoiceAdjustment" Then
                        If Me.LookupTables(1) Is Nothing = False Then Me.LookupTables(1).Dispose()
                        LookupTables(1) = objLookups.GetLoadInvoiceAdjustmentReasons(pRequestSettings).Tables(0)
                    End If

                ' Unknown types throw here, but the Catch below reports the error through
                ' ShowErrorMsg instead of passing it up, so SetDataTable still goes on to populate
                ' members.
                Case Else
                    Throw New Exception("Invalid grid member type specified.")

            End Select

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objLookups = Nothing
            objNewDR = Nothing
            objTableDR = Nothing
            ' Only the last table fetched for a single charge is still referenced here; its rows
            ' have already been copied into LookupTables(0).
            If tblCharge Is Nothing = False Then tblCharge.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Calls PopulateDefaultValues on every member, including members bound to existing rows, not
    ''' just the new row.
    ''' </summary>
    Public Sub ApplyDefaultMemberValues()

        Dim objMember As ctlTFGridMember

        For Each objMember In GridMembers
            objMember.PopulateDefaultValues()
        Next

    End Sub

#End Region

#Region "Properties"

    Public Property RowPadding() As Integer
        Get
            Return mintRowPadding
        End Get

        Set(ByVal Value As Integer)
            mintRowPadding = Value
        End Set
    End Property

    ''' <summary>
    ''' Pushes the flag to every member. When switching to read-only, it also removes the blank new
    ''' row through RemoveMember, which moves the rows below it up.
    ''' </summary>
    Public Property IsReadOnly() As Boolean
        Get
            Return (mbIsReadOnly)
        End Get

        Set(ByVal Value As Boolean)
            Dim ctlLoop As Control

            mbIsReadOnly = Value
            For Each ctlLoop In Me.Controls
                If TypeOf ctlLoop Is ctlTFGridMember Then
                    CType(ctlLoop, ctlTFGridMember).IsReadOnly = Value
                    If mbIsReadOnly AndAlso CType(ctlLoop, ctlTFGridMember).IsNewRow Then
                        'we just set read only, so get rid of the new row if any
                        RemoveMember(CType(ctlLoop, ctlTFGridMember))
                    End If
                End If
            Next
        End Set
    End Property

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Builds one member control for the current GridMemberType, binds it to objDR or marks it as
    ''' the new row, places it at mintMemberTop, and advances mintMemberTop by its height plus
    ''' RowPadding.
    ''' </summary>
    Private Function AddGridMember(ByVal bCanDelete As Boolean, _
        ByRef objDR As System.Data.DataRow, ByVal bShowHeader As Boolean) _
        As ctlTFGridMember

        Dim objGridMember As ctlTFGridMember

        If mstrGridMemberType = "InvoiceCode" Then
            objGridMember = New ctlTFInvoiceCode
        ElseIf mstrGridMemberType = "InvoiceItem" Then
            objGridMember = New ctlTFInvoiceItem
        ElseIf mstrGridMemberType = "AuditCharge" Then
            objGridMember = New ctlTFAuditCharge
        ElseIf mstrGridMemberType = "InvoiceAdjustment" Then
            objGridMember = New ctlTFInvoiceAdjustment
        ElseIf mstrGridMemberType = "InvoiceTransactionDetail" Then
            objGridMember = New ctlTFInvoiceTransactionDetail
        ElseIf mstrGridMemberType = "ContactService" Then
            objGridMember = New ctlTFContactService
        Else
            Throw New Exception("Invalid or missing grid member type specified.")
        End If

        ' The back-reference is set before InitializeControl so the member can reach the panel's
        ' lookup tables and settings while it initializes.
        objGridMember.GridPanel = Me
        objGridMember.InitializeControl()
        AddHandler objGridMember.Validating, AddressOf GridMember_Validating
        AddHandler objGridMember.Validated, AddressOf GridMember_Validated
        AddHandler objGridMember.MemberDeleting, AddressOf GridMember_MemberDeleting

        If TypeOf objGridMember Is ctlTFContactService Then
            AddHandler CType(objGridMember, ctlTFContactService).MemberSelectedChanged, AddressOf GridMember_MemberSelectedChanged
            AddHandler CType(objGridMember, ctlTFContactService).AssigningCarrier, AddressOf GridMember_AssigningCarrier
            AddHandler CType(objGridMember, ctlTFContactService).RequestingBid, AddressOf GridMember_RequestingBid
            AddHandler CType(objGridMember, ctlTFContactService).RequestingCarrierRate, AddressOf GridMember_RequestingCarrierRate

            ' Reads the flags late-bound from the form given to SetParentForm; without that call
            ' mfrmParentForm is Nothing and this line throws.
            CType(objGridMember, ctlTFContactService).ShowCarrierRate = CBool(mfrmParentForm.ShowCarrierRates)
            CType(objGridMember, ctlTFContactService).ShowCustomerRate = CBool(mfrmParentForm.ShowCustomerRates)
            CType(objGridMember, ctlTFContactService).ShowServiceGuideTransitDays = CBool(mfrmParentForm.ShowServiceTimes)
            CType(objGridMember, ctlTFContactService).ShowOnTimePercentage = False
            CType(objGridMember, ctlTFContactService).ShowClaimPercentage = False
        End If

        ' A Nothing row means the blank new row: it gets default values and no DataRow until
        ' GridMember_Validated creates one.
        If objDR Is Nothing Then
            objGridMember.IsNewRow = True
            objGridMember.PopulateDefaultValues()
        Else
            objGridMember.IsNewRow = False
            objGridMember.SetDataRow(objDR)
            objGridMember.PopulateMemberValues()
        End If
        objGridMember.ShowHeader = bShowHeader
        objGridMember.CanDelete = bCanDelete
        ' AutoScrollPosition is zero or negative when scrolled, so this turns the logical top into
        ' a display position. For example, mintMemberTop 200 while scrolled down 50 gives Top 150.
        objGridMember.Top = mintMemberTop + Me.AutoScrollPosition.Y
        objGridMember.Left = 0 + Me.AutoScrollPosition.X
        objGridMember.IsReadOnly = mbIsReadOnly

        ' Adding a control can make the vertical scrollbar appear, which reduces the usable width,
        ' so the state is saved to detect that change.
        Dim bSaveScroll As Boolean = Me.VScroll
        Me.Controls.Add(CType(objGridMember, System.Windows.Forms.Control))

        'we always set the width, but sometimes it takes an additional
        'resize, to fix the horizontal scrollbar appearing: Access
        'invoice, fixed width new columns > displayable width and in
        'edit mode, the new row happens for the clicked column, and
        'B/c its last now, it scrolls right and the resizing messes
        'the frozen TFID Namevalue
        If bSaveScroll <> Me.VScroll Then
            OnResize(New EventArgs)
        End If

        ' Width is set after the member is added, so SetMemberWidth sees the current VScroll
        ' state.
        SetMemberWidth(objGridMember)

        'we also increment the top in all cases, including in Access
        'where the vertical scrollbar appears.
        mintMemberTop += mintRowPadding + objGridMember.Height

        Return (objGridMember)

    End Function

    ''' <summary>
    ''' Returns False when the control is not in this panel or an error occurs. Otherwise it closes
    ''' the gap by moving every lower member up by the removed member's height plus RowPadding.
    ''' </summary>
    Public Function RemoveMember(ByVal member As ctlTFGridMember) As Boolean

        Dim ctl As Control
        Dim bMemberFound As Boolean
        Dim bSaveScroll As Boolean
        Dim intTop As Integer
        Dim intHeight As Integer
        Dim bAllBelowMoved As Boolean
        Dim bShowHeader As Boolean

        Try

            bMemberFound = False
            bSaveScroll = Me.VScroll
            For Each ctl In Me.Controls
                If ctl Is member Then
                    bMemberFound = True
                    intTop = ctl.Top
                    intHeight = ctl.Height + mintRowPadding
                    bShowHeader = CType(ctl, ctlTFGridMember).ShowHeader
                    Me.Controls.Remove(ctl)
                    Exit For
                End If
            Next

            If bMemberFound = False Then Return False

            'move all the other members down.
            bAllBelowMoved = True
            ' For example, with three 20-pixel rows at tops 0, 20 and 40 and no padding, removing
            ' the row at 20 moves the last row to 20 and lowers mintMemberTop from 60 to 40.
            For Each ctl In Me.Controls
                If TypeOf ctl Is ctlTFGridMember Then
                    If (ctl.Top > intTop) Then
                        ctl.Top -= intHeight
                    Else
                        ' Any member at or above the removed one means the removed member was not
                        ' the topmost.
                        bAllBelowMoved = False
                    End If
                End If
            Next

            'If all moved and we show the bHeader on first row only, then we need to refresh the panel
            If (mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderFirstRowOnly And bAllBelowMoved = True) Then
                RefreshPanel()
            Else
                'otherwise next member goes where the deleted member was.
                mintMemberTop -= intHeight
                If bSaveScroll <> Me.VScroll Then
                    OnResize(New EventArgs)
                End If
            End If

            Return True

        Catch

            Return False

        Finally
            ctl = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Adds one member per row returned by MemberTable.Select using the stored filter and sort, and
    ''' returns the number of rows added.
    ''' </summary>
    Private Function PopulateMembers() As Integer

        Dim intMemberCount As Integer
        Dim intMemberIndex As Integer
        Dim objDR As System.Data.DataRow
        Dim bCanDelete As Boolean
        Dim bShowHeader As Boolean
        Dim objDRS() As System.Data.DataRow

        Try

            If MemberTable Is Nothing Then
                Throw New Exception("No member table specified to grid panel.")
            Else

                ' DataTable.Select with a filter and sort returns only current rows, so deleted
                ' rows get no member.
                objDRS = Me.MemberTable.Select(mstrMemberFilter, mstrMemberSort)

                For intMemberIndex = 0 To (objDRS.Length - 1)
                    objDR = objDRS(intMemberIndex)
                    Try
                        ' A missing, null or non-Boolean CanDelete value throws, and the row is
                        ' then treated as deletable.
                        bCanDelete = CBool(objDR.Item("CanDelete"))
                    Catch ex As Exception
                        bCanDelete = True
                    End Try
                    If mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderEachRow Then
                        bShowHeader = True
                    ElseIf mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderFirstRowOnly Then
                        bShowHeader = (intMemberIndex = 0)
                    Else
                        bShowHeader = False
                    End If
                    Call AddGridMember(bCanDelete, objDR, bShowHeader)
                Next
            End If

            ' After the For loop, intMemberIndex equals the row count; with no rows, the loop "0
            ' To -1" never runs and it stays 0.
            Return intMemberIndex

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return 0

        Finally
            objDR = Nothing
            objDRS = Nothing

        End Try

    End Function

    Private Sub GridMember_MemberDeleting(ByVal sender As ctlTFGridMember)

        RaiseEvent GridMemberDeleting(Me, sender)

    End Sub

    Private Sub GridMember_MemberSelectedChanged(ByVal sender As ctlTFGridMember)

        RaiseEvent SelectedGridMemberChanged(Me, sender)

    End Sub

    Private Sub GridMember_RequestingBid(ByVal sender As ctlTFGridMember)

        RaiseEvent GridMemberRequestingBid(Me, sender)

    End Sub

    Private Sub GridMember_AssigningCarrier(ByVal sender As ctlTFGridMember)

        RaiseEvent GridMemberAssigningCarrier(Me, sender)

    End Sub

    Private Sub GridMember_RequestingCarrierRate(ByVal sender As ctlTFGridMember)

        RaiseEvent GridMemberRequestingCarrierRate(Me, sender)

    End Sub

    ''' <summary>
    ''' Only members with edits are checked. Setting e.Cancel keeps focus on the member and stops
    ''' Validated from being raised.
    ''' </summary>
    Private Sub GridMember_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try
            With CType(sender, ctlTFGridMember)
                If Not .Modified Then Exit Sub
                ' Stored for GridMember_Validated, which commits the member only if this is True.
                mbIsValid = .IsValid
                If mbIsValid Then
                    e.Cancel = Not IsGridMemberValid(CType(sender, ctlTFGridMember))
                Else
                    ' An invalid new row is allowed to lose focus without being committed; an
                    ' invalid existing row keeps focus until it is fixed.
                    If Not .IsNewRow Then e.Cancel = True
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Commits a modified, valid member. A new row first gets a DataRow from MemberTable, filled by
    ''' GridMemberAdding handlers, added to the table and bound, and then a fresh blank row is
    ''' appended and focused. Every committed member then copies its values into its DataRow, and
    ''' GridMemberUpdated is raised.
    ''' </summary>
    Private Sub GridMember_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objTableDR As System.Data.DataRow
        Dim bShowHeader As Boolean

        Try

            With CType(sender, ctlTFGridMember)
                If Not .Modified Then Exit Sub
                If Not mbIsValid Then Exit Sub
                If .IsNewRow Then
                    .IsNewRow = False
                    objTableDR = Me.MemberTable.NewRow
                    RaiseEvent GridMemberAdding(Me, CType(sender, ctlTFGridMember), objTableDR)
                    System.Windows.Forms.Application.DoEvents() 'like active window is not changed yet

                    Me.MemberTable.Rows.Add(objTableDR)
                    .SetDataRow(objTableDR)
                    ' The replacement new row always has data rows above it, so it shows a header
                    ' only in HeaderEachRow mode.
                    bShowHeader = (mintHeaderRowDisplay = tfHeaderRowDisplay.HeaderEachRow)
                    AddGridMember(True, Nothing, bShowHeader).Focus()
                End If
                ' Runs after SetDataRow, so a newly added row is bound before its values are
                ' written.
                .UpdateDataRow()
                RaiseEvent GridMemberUpdated(Me, CType(sender, ctlTFGridMember))
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            objTableDR = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Fills the visible width unless MinimumWidth is larger. For example, a 500-pixel panel with
    ''' Left 0 and a vertical scrollbar gives 478; a MinimumWidth of 600 then sets the width to 600,
    ''' and the horizontal scrollbar appears.
    ''' </summary>
    Private Sub SetMemberWidth(ByVal ctl As ctlTFGridMember)

        Dim intWidth As Integer

        intWidth = Me.Width - ctl.Left - 2
        ' 20 pixels are set aside for the vertical scrollbar when it is showing.
        If Me.VScroll Then intWidth -= 20

        If ctl.MinimumWidth = 0 Then
            ctl.Width = intWidth
            Exit Sub 'Values.MinimumWidth.NotSpecified
        ElseIf (ctl.MinimumWidth < intWidth) Then
            ctl.Width = intWidth
            Exit Sub 'Values.MinimumWidth < ControlWidth
        Else
            ctl.Width = ctl.MinimumWidth
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The value is applied only when members are created, so a change takes effect on the next
    ''' SetDataTable or RefreshPanel.
    ''' </summary>
    Public Property HeaderRowDisplay() As tfHeaderRowDisplay
        Get
            Return (mintHeaderRowDisplay)
        End Get

        Set(ByVal Value As tfHeaderRowDisplay)
            mintHeaderRowDisplay = Value
        End Set
    End Property

    ''' <summary>
    ''' A new 1-based Collection is built on each call from Controls, in layout order, so it is a
    ''' snapshot that does not change when members are later added or removed.
    ''' </summary>
    Public ReadOnly Property GridMembers() As Collection

        Get
            Dim colGridMembers As Collection
            Dim ctlLoop As Control

            colGridMembers = New Collection
            For Each ctlLoop In Me.Controls
                If TypeOf ctlLoop Is ctlTFGridMember Then
                    colGridMembers.Add(ctlLoop)
                End If
            Next

            Return (colGridMembers)
        End Get

    End Property

    ''' <summary>
    ''' Recalculates every member's width with SetMemberWidth. AddGridMember, RemoveMember and
    ''' SetDataTable also call it directly when the vertical scrollbar may have appeared or gone.
    ''' </summary>
    Protected Overloads Overrides Sub OnResize(ByVal e As System.EventArgs)
        'we always set the width, but sometimes it takes an additional
        'resize, to fix the horizontal scrollbar appearing: Access
        'invoice, fixed width new columns > displayable width and in
        'edit mode, the new row happens for the clicked column, and
        'B/c its last now, it scrolls right and the resizing messes
        'the frozen TFID Namevalue
        Dim ctl As Control

        Try
            MyBase.OnResize(e)
            For Each ctl In Me.Controls
                If TypeOf ctl Is ctlTFGridMember Then
                    SetMemberWidth(CType(ctl, ctlTFGridMember))
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
End Class
