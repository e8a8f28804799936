' Edits one routing guide filter row in a dialog. The caller passes the row and its sibling filter
' rows to SetFilterDataRow, which fills the type dropdown and loads any existing values. Changing
' the selected type relabels the FROM and TO captions. Save checks the inputs, writes them back
' into that same row and closes with OK; Cancel closes without touching the row. Because Save
' writes into the stored row, SetFilterDataRow must run before the user can save.
Option Compare Text
Imports PRILAVEX.basMain
Imports BridaLin
Public Class frmRoutingGuideRuleFilter
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' The caller's row being edited, not a copy, so a successful save changes the caller's data
    ''' directly.
    ''' </summary>
    Private mobjDRFilter As DataRow


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()
    End Sub


    Private Sub InitializeForm()
        Try
            TFInitializeForm()

            Populating = True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            ' Checks run in this order: type, then FROM, then TO. The first failure is shown by
            ' ShowErrorMsg, and the dialog stays open because DialogResult is never set.
            If cboFilterType.SelectedItem Is Nothing Then
                Throw New Exception("You must select a filter type.")
            End If

            If Trim(txtFromValue.Text) = "" Then
                ' The wording follows the selected type's text, matched case-insensitively, so a
                ' type whose text contains "not from" asks for NOT FROM values.
                If InStr(cboFilterType.Text, "NOT FROM", CompareMethod.Text) > 0 Then
                    Throw New Exception("Please specify NOT FROM value(s).")
                Else
                    Throw New Exception("Please specify FROM value(s).")
                End If
            End If

            If Trim(txtToValue.Text) = "" Then
                If InStr(cboFilterType.Text, "NOT TO", CompareMethod.Text) > 0 Then
                    Throw New Exception("Please specify NOT TO value(s).")
                Else
                    Throw New Exception("Please specify TO value(s).")
                End If
            End If

            ' The row is only written after every check passes, so a failed save leaves it as it
            ' was.
            With mobjDRFilter
                .Item("RoutingGuideFilterTypeID") = CType(cboFilterType.SelectedItem, basStringUtils.ComboItem).ID
                .Item("FilterTypeDescription") = CType(cboFilterType.SelectedItem, basStringUtils.ComboItem).ToString
                .Item("FilterValue1") = txtFromValue.Text
                .Item("FilterValue2") = txtToValue.Text
            End With

            Modified = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub SetFilterDataRow(ByVal objDRFilter As DataRow, ByVal objDRCurrentFilters As DataRow())
        Dim lintIndex As Integer
        Dim lstrFilterTypeDescription As String
        Dim lobjDTFilterTypes As DataTable
        Dim lobjDRFilterType As DataRow 'of possible filters
        Dim lobjDRCurrentFilter As DataRow
        Dim lbFilterTypeIsAvailable As Boolean
        Dim lobjRateProfiles As BridaLin.IRateProfiles

        Try

            lobjRateProfiles = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)

            mobjDRFilter = objDRFilter
            ' The current description is read before the dropdown is filled so the same type can
            ' be selected again afterwards.
            lstrFilterTypeDescription = Nz(mobjDRFilter.Item("FilterTypeDescription"))
            lobjDTFilterTypes = lobjRateProfiles.GetRoutingGuideFilterTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "*").Tables(0)

            'Add available options to dropdown
            For Each lobjDRFilterType In lobjDTFilterTypes.Rows
                lbFilterTypeIsAvailable = True

                For Each lobjDRCurrentFilter In objDRCurrentFilters
                    ' The Is test compares references, so the row being edited never hides its own
                    ' type. For example, if the sibling rows use types 3 and 5 and this row is
                    ' type 5, only type 3 is left out.
                    If Not lobjDRCurrentFilter Is objDRFilter AndAlso lobjDRCurrentFilter.Item("RoutingGuideFilterTypeID") = lobjDRFilterType("RoutingGuideFilterTypeID") Then  'This one's taken... don't show it.
                        lbFilterTypeIsAvailable = False
                        Exit For
                    End If
                Next


                If lbFilterTypeIsAvailable Then
                    cboFilterType.Items.Add(New basStringUtils.ComboItem(CStr(lobjDRFilterType.Item("FilterTypeDescription")), CInt(lobjDRFilterType.Item("RoutingGuideFilterTypeID"))))
                End If
            Next

            ' A row with no description, such as a new one, leaves nothing selected and both value
            ' boxes blank.
            If lstrFilterTypeDescription <> "" Then
                With cboFilterType
                    lintIndex = .FindStringExact(lstrFilterTypeDescription)
                    ' If the saved description is not among the listed items, the first item is
                    ' selected instead.
                    .SelectedIndex = CType(IIf(lintIndex >= 0, lintIndex, 0), Integer)
                    txtFromValue.Text = Nz(mobjDRFilter.Item("FilterValue1"))
                    txtToValue.Text = Nz(mobjDRFilter.Item("FilterValue2"))
                End With
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The Finally block disposes the table whether or not loading succeeded.
            If Not lobjDTFilterTypes Is Nothing Then
                lobjDTFilterTypes.Dispose()
            End If
            lobjDRFilterType = Nothing
            lobjDRCurrentFilter = Nothing
        End Try
    End Sub

    Private Sub cboFilterType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilterType.SelectedIndexChanged
        ' This handler also runs when SetFilterDataRow sets SelectedIndex, so the captions match a
        ' loaded filter without any extra call.
        If InStr(cboFilterType.Text, "NOT FROM", CompareMethod.Text) > 0 Then
            lblFromValue.Text = "NOT FROM Value(s)"
        Else
            lblFromValue.Text = "FROM Value(s)"
        End If

        If InStr(cboFilterType.Text, "NOT TO", CompareMethod.Text) > 0 Then
            lblToValue.Text = "NOT TO Value(s)"
        Else
            lblToValue.Text = "TO Value(s)"
        End If
    End Sub
End Class
