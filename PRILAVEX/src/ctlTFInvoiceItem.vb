' Edits one freight line of an invoice inside a grid: description, freight class, contract and
' benchmark FAK values, package type, pallets, pieces, weight and dimensions. The constructor
' fills both combos. PopulateMemberValues copies the bound data row into the controls,
' PopulateDefaultValues fills blank fields from the table's column defaults, and UpdateDataRow
' writes the controls back and derives DimWeight and Cube. OnResize stacks an optional label
' header over one row of controls laid out from the right edge. Validating handlers keep focus on
' a bad freight class or a zero weight except on the new row, and leaving a changed freight class
' zeroes both FAK values.
Option Compare Text
Option Explicit On

Public Class ctlTFInvoiceItem
    Inherits PRILAVEX.ctlTFGridMember

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Package types come from the shared data functions and are copied into the combo in their
        ' returned order. The combo is cleared first, so only the fetched list is offered.
        Dim arrPackageTypes As ArrayList
        Dim intIndex As Integer

        PopulateFreightClassCombo(Me.cboFreightClass)

        arrPackageTypes = BridaLin.ClientObjects.clsDataFunctions.GetPackageTypes()

        With Me.cboPackageType
            .Items.Clear()

            For intIndex = 0 To arrPackageTypes.Count - 1
                .Items.Add(arrPackageTypes(intIndex))
            Next intIndex
        End With

        Me.TFInitializeControl()
    End Sub

#End Region

    ''' <summary>
    ''' Cleared when the freight class combo gains focus and set by any later text change, including
    ''' the text rewrite done in Validating. Leave reads it to decide whether the FAK values must be
    ''' reset.
    ''' </summary>
    Private mbFreightClassModified As Boolean

    Friend Overrides Property IsValid() As Boolean
        Get
            ' The getter works out validity from the controls alone: a non-blank freight class and
            ' a non-zero weight are both required. It never reads the value passed to the setter,
            ' which only goes to the base class.
            If ((Trim(Me.cboFreightClass.Text) <> "") And (Trim(Me.tfdecWeight.Value) <> 0)) Then
                IsValid = True
            Else
                IsValid = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsValid = Value
        End Set
    End Property

    ''' <summary>
    ''' Controls are chained from the right: the delete link sits 7 pixels in from the panel edge,
    ''' and each box's Left is the Left of the box to its right minus its own width. For example,
    ''' with a panel width of 800 and a 50-wide link, the link starts at 743 and a 60-wide height
    ''' box at 683. The description then fills everything from 0 to the freight class combo.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim ctl As Control

        Try
            Me.panControls.Width = Me.Width
            Me.panControls.Left = 0

            For Each ctl In Me.panControls.Controls
                ctl.Top = 0
            Next ctl

            Me.lnkDelete.Left = Me.panControls.Width - Me.lnkDelete.Width - 7
            Me.tfdecHeight.Left = Me.lnkDelete.Left - Me.tfdecHeight.Width
            Me.tfdecWidth.Left = Me.tfdecHeight.Left - Me.tfdecWidth.Width
            Me.tfdecLength.Left = Me.tfdecWidth.Left - Me.tfdecLength.Width
            Me.tfdecWeight.Left = Me.tfdecLength.Left - Me.tfdecWeight.Width
            Me.tfdecPieces.Left = Me.tfdecWeight.Left - Me.tfdecPieces.Width
            Me.tfdecPallets.Left = Me.tfdecPieces.Left - Me.tfdecPallets.Width
            Me.cboPackageType.Left = Me.tfdecPallets.Left - Me.cboPackageType.Width
            Me.tfdecBenchmarkFAK.Left = Me.cboPackageType.Left - Me.tfdecBenchmarkFAK.Width
            Me.tfdecContractFAK.Left = Me.tfdecBenchmarkFAK.Left - Me.tfdecContractFAK.Width
            Me.cboFreightClass.Left = Me.tfdecContractFAK.Left - Me.cboFreightClass.Width

            Me.txtItemDescription.Left = 0
            Me.txtItemDescription.Width = Me.cboFreightClass.Left

            Me.panControls.Height = Me.cboFreightClass.Height

            ' Each header label takes the Left of its matching control, so the columns line up.
            ' The control row sits just below the header, and the control's total height covers
            ' both panels.
            If Me.ShowHeader = True Then
                Me.panHeader.Width = Me.Width
                Me.panHeader.Left = 0
                Me.panHeader.Visible = True

                Me.panHeader.Top = 0
                For Each ctl In Me.panHeader.Controls
                    ctl.Top = 0
                Next ctl

                Me.lblItemDescription.Left = Me.txtItemDescription.Left
                Me.lblFreightClass.Left = Me.cboFreightClass.Left
                Me.lblContractFAK.Left = Me.tfdecContractFAK.Left
                Me.lblBenchmarkFAK.Left = Me.tfdecBenchmarkFAK.Left
                Me.lblPackageType.Left = Me.cboPackageType.Left
                Me.lblPallets.Left = Me.tfdecPallets.Left
                Me.lblPieces.Left = Me.tfdecPieces.Left
                Me.lblWeight.Left = Me.tfdecWeight.Left
                Me.lblLength.Left = Me.tfdecLength.Left
                Me.lblWidth.Left = Me.tfdecWidth.Left
                Me.lblHeight.Left = Me.tfdecHeight.Left

                Me.panHeader.Height = Me.lblItemDescription.Height

                Me.panControls.Top = Me.panHeader.Top + Me.panHeader.Height
            Else
                Me.panHeader.Visible = False
                Me.panControls.Top = 0
            End If

            Me.Height = Me.panControls.Top + Me.panControls.Height
        Catch ex As Exception

        Finally

        End Try
        ' Any layout exception is swallowed above, so the base resize handling still runs.
        MyBase.OnResize(e)
    End Sub

    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            Return 264
        End Get
    End Property

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        ' The base class removes this row when passed the row itself.
        Me.DeleteMember(Me)
    End Sub

    Friend Overrides Sub UpdateUI()
        Try
            ' The new row never shows a delete link. Other rows enable it only when deletion is
            ' allowed and the row is not read-only.
            Me.lnkDelete.Visible = Not (Me.IsNewRow)
            Me.lnkDelete.Enabled = Not (Me.IsNewRow) And Me.CanDelete And Not Me.IsReadOnly
            Me.txtItemDescription.Enabled = Not Me.IsReadOnly
            Me.cboFreightClass.Enabled = Not Me.IsReadOnly
            Me.tfdecPieces.Enabled = Not Me.IsReadOnly
            Me.tfdecWeight.Enabled = Not Me.IsReadOnly
            Me.cboPackageType.Enabled = Not Me.IsReadOnly
            Me.tfdecPallets.Enabled = Not Me.IsReadOnly
            Me.tfdecLength.Enabled = Not Me.IsReadOnly
            Me.tfdecWidth.Enabled = Not Me.IsReadOnly
            Me.tfdecHeight.Enabled = Not Me.IsReadOnly
        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub cboFreightClass_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreightClass.Enter
        mbFreightClassModified = False
    End Sub

    Private Sub cboFreightClass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreightClass.TextChanged
        mbFreightClassModified = True
    End Sub

    ''' <summary>
    ''' A freight class changed while focused clears both FAK values, so figures entered for the
    ''' previous class are not kept.
    ''' </summary>
    Private Sub cboFreightClass_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreightClass.Leave
        If mbFreightClassModified = True Then
            Me.tfdecContractFAK.Value = 0
            Me.tfdecBenchmarkFAK.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Numeric text is compared by decimal value against items from index 1 on, and the text is
    ''' replaced by the matching item's own text. For example, typing "85.0" becomes the text of the
    ''' item that converts to 85. Non-numeric text is blanked on the new row. On other rows it
    ''' raises an error, which the Catch turns into a cancelled focus change and a message.
    ''' </summary>
    Private Sub cboFreightClass_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboFreightClass.Validating
        Dim intIndex As Integer
        Dim bMatched As Boolean

        Try
            With Me.cboFreightClass
                If IsNumeric(.Text) Then
                    For intIndex = 1 To .Items.Count - 1
                        If CDec(.Items(intIndex).ToString) = CDec(.Text) Then
                            .Text = .Items(intIndex).ToString
                            bMatched = True
                        End If
                    Next intIndex

                    If Not (bMatched) Then
                        MsgBox("Invalid freight class.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        e.Cancel = True
                    End If
                Else
                    If Me.IsNewRow Then
                        .Text = ""
                    Else
                        Throw New Exception("Freight class is required.")
                    End If
                End If
            End With
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Populating stays true while the row is copied and is reset in Finally. UpdateUI then always
    ''' runs, even if a conversion throws. With no Catch, that exception still reaches the caller.
    ''' </summary>
    Friend Overrides Sub PopulateMemberValues()
        Dim intIndex As Integer
        Dim bMatchedFreightClass As Boolean
        Dim itmFreightClass As ComboItem

        Try
            Me.Populating = True

            If Not Me.MemberDataRow Is Nothing Then
                With Me.MemberDataRow
                    Me.txtItemDescription.Text = Nz(.Item("ItemDescription"))

                    bMatchedFreightClass = False

                    ' The freight class is matched by decimal value on each item's Value, so a
                    ' stored 70 matches an item whose Value is "70.0". If nothing matches, or the
                    ' stored value is null or non-numeric, the combo text is blanked.
                    For Each itmFreightClass In Me.cboFreightClass.Items
                        If IsNumeric(itmFreightClass.Value) And IsNumeric(Nz(.Item("FreightClass"))) Then
                            If CDec(itmFreightClass.Value) = CDec(.Item("FreightClass")) Then
                                bMatchedFreightClass = True
                                Me.cboFreightClass.SelectedItem = itmFreightClass
                                Exit For
                            End If
                        End If
                    Next itmFreightClass

                    If Not (bMatchedFreightClass) Then
                        Me.cboFreightClass.Text = ""
                    End If

                    ' Null numeric columns load as 0.
                    Me.tfdecContractFAK.Value = CDec(Nz(.Item("ContractFAK"), 0))
                    Me.tfdecBenchmarkFAK.Value = CDec(Nz(.Item("BenchmarkFAK"), 0))

                    bMatchedFreightClass = False

                    ' Option Compare Text makes this package type comparison case-insensitive. If
                    ' no item matches, the combo falls back to "Pallet".
                    For intIndex = 0 To Me.cboPackageType.Items.Count - 1
                        If Me.cboPackageType.Items(intIndex).ToString = Nz(.Item("PackageType")) Then
                            Me.cboPackageType.SelectedIndex = intIndex
                            bMatchedFreightClass = True
                            Exit For
                        End If
                    Next intIndex

                    If Not (bMatchedFreightClass) Then
                        Me.cboPackageType.Text = "Pallet"
                    End If

                    Me.tfdecPallets.Value = CDec(Nz(.Item("Pallets"), 0))
                    Me.tfdecPieces.Value = CDec(Nz(.Item("Pieces"), 0))
                    Me.tfdecWeight.Value = CDec(Nz(.Item("ActualWeight"), 0))

                    Me.tfdecLength.Value = CDec(Nz(.Item("Length"), 0))
                    Me.tfdecWidth.Value = CDec(Nz(.Item("Width"), 0))
                    Me.tfdecHeight.Value = CDec(Nz(.Item("Height"), 0))
                End With
            End If
        Finally
            itmFreightClass = Nothing
            Me.Populating = False
            Me.UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Only a blank description and a non-numeric freight class are filled from the column
    ''' defaults; a null freight class default counts as 0. The package type is always overwritten
    ''' with "Pallet", whatever was entered.
    ''' </summary>
    Friend Overrides Sub PopulateDefaultValues()
        Dim intIndex As Integer

        If Trim(Me.txtItemDescription.Text) = "" Then Me.txtItemDescription.Text = Nz(Me.GridPanel.MemberTable.Columns("ItemDescription").DefaultValue)

        With Me.cboFreightClass
            If Not (IsNumeric(.Text)) Then
                If .Items.Count > 1 Then
                    ' The search starts at item 1, as in Validating, and selects the first item
                    ' equal to the default.
                    For intIndex = 1 To .Items.Count - 1
                        If CDec(.Items(intIndex).ToString) = CDec(Nz(Me.GridPanel.MemberTable.Columns("FreightClass").DefaultValue, 0)) Then
                            .SelectedIndex = intIndex
                            Exit For
                        End If
                    Next intIndex
                End If
            End If
        End With

        Me.cboPackageType.Text = "Pallet"
    End Sub

    ''' <summary>
    ''' MemberDataRow must be set; unlike PopulateMemberValues, nothing here checks it for Nothing.
    ''' A non-numeric freight class is stored as DBNull.
    ''' </summary>
    Friend Overrides Sub UpdateDataRow()
        With Me.MemberDataRow
            .Item("ItemDescription") = Trim(Me.txtItemDescription.Text)

            If IsNumeric(Me.cboFreightClass.Text) Then
                .Item("FreightClass") = CDec(Me.cboFreightClass.Text)
            Else
                .Item("FreightClass") = DBNull.Value
            End If

            .Item("ContractFAK") = Me.tfdecContractFAK.Value
            .Item("BenchmarkFAK") = Me.tfdecBenchmarkFAK.Value

            .Item("PackageType") = Me.cboPackageType.Text
            .Item("Pallets") = Me.tfdecPallets.Value
            .Item("Pieces") = Me.tfdecPieces.Value
            .Item("ActualWeight") = Me.tfdecWeight.Value
            .Item("Length") = Me.tfdecLength.Value
            .Item("Width") = Me.tfdecWidth.Value
            .Item("Height") = Me.tfdecHeight.Value

            ' DimWeight and Cube are recomputed from the current control values on every call,
            ' using the row's SystemOfMeasurement and, for DimWeight, IsUS. Values stored earlier
            ' are never reused.
            .Item("DimWeight") = BridaLin.ClientObjects.clsDataFunctions.CalculateDimWeight(Me.tfdecWeight.Value, Me.tfdecPallets.Value, Me.tfdecPieces.Value, Me.tfdecLength.Value, Me.tfdecWidth.Value, Me.tfdecHeight.Value, Me.SystemOfMeasurement, Me.IsUS)
            .Item("Cube") = BridaLin.ClientObjects.clsDataFunctions.CalculateCube(Me.tfdecPallets.Value, Me.tfdecPieces.Value, Me.tfdecLength.Value, Me.tfdecWidth.Value, Me.tfdecHeight.Value, Me.SystemOfMeasurement)
        End With
    End Sub

    Private Sub tfdecWeight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tfdecWeight.Validating
        Try
            ' A zero weight is allowed only on the new row. Any other row keeps focus here and
            ' shows the error.
            If Me.tfdecWeight.Value = 0 Then
                If Me.IsNewRow = False Then
                    Throw New Exception("Weight is required.")
                End If
            End If
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub
End Class
