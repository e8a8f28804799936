' A dialog for editing a single rate profile filter row. The caller passes the row, the filters
' already in use and a filter family to SetFilterDataRow. That method lists the filter types for
' the family, leaving out types taken by other filters, and shows the row's current type and
' values. Choosing a type relabels the FROM and TO boxes to match. Save checks the input, writes
' it into the shared row and closes with OK, while Cancel closes without touching the row. Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmRateProfileFilters
    Inherits frmTFBase

    ''' <summary>
    ''' The caller's row, edited in place, so a saved change is visible to the caller without
    ''' copying anything back.
    ''' </summary>
    Private mobjDRFilter As DataRow
    Private mstrFilterFamily As String

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

#Region "Form Related Functions"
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
#End Region

#Region "Control Event Procedures"
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            ' Checks run in order: type, then FROM, then TO. The first failure is shown by
            ' ShowErrorMsg, and because DialogResult stays unset the dialog remains open for
            ' correction.
            If Me.cboFilterType.SelectedItem Is Nothing Then Throw New Exception("You must select a filter type.")
            If Trim(txtFromValue.Text) = "" Then
                ' The wording follows the chosen type's text, so a type such as "Not From List"
                ' asks for NOT FROM values.
                If InStr(Me.cboFilterType.Text, "NOT FROM", CompareMethod.Text) > 0 Then
                    Throw New Exception("Please specify NOT FROM value(s).")
                Else
                    Throw New Exception("Please specify FROM value(s).")
                End If
            End If
            If Trim(txtToValue.Text) = "" Then
                If InStr(Me.cboFilterType.Text, "NOT TO", CompareMethod.Text) > 0 Then
                    Throw New Exception("Please specify NOT TO value(s).")
                Else
                    Throw New Exception("Please specify TO value(s).")
                End If
            End If
            ' Values are stored exactly as typed; the Trim calls above only test for blank input.
            With mobjDRFilter
                .Item("RateProfileFilterTypeID") = CType(cboFilterType.SelectedItem, ComboItem).ID
                .Item("FilterTypeDescription") = CType(cboFilterType.SelectedItem, ComboItem).ToString
                .Item("FilterValue1") = txtFromValue.Text
                .Item("FilterValue2") = txtToValue.Text
            End With
            Modified = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region "Public Sub"
    ''' <summary>
    ''' Must run before Save, because Save writes into the row stored here.
    ''' </summary>
    Sub SetFilterDataRow(ByVal objDRFilter As DataRow, _
                        ByVal objDRCurrentFilters() As DataRow, _
                        ByVal strFilterFamily As String)
        Dim objDS As DataSet
        Dim objDT As DataTable
        Dim objNewDR As DataRow
        Dim objRP As IRateProfiles
        Dim blnAlreadyExists As Boolean
        Dim intTempIndex As Integer
        Dim objRule As DataRow
        Dim strFilterType As String

        Try
            objRP = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)

            mobjDRFilter = objDRFilter
            mstrFilterFamily = strFilterFamily
            'Store the filter type.
            strFilterType = Nz(mobjDRFilter.Item("FilterTypeDescription"))

            objDS = objRP.GetRateProfileFilterTypes _
                (pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strFilterFamily)

            objDT = objDS.Tables(0)

            ' For example, if the family has types 1, 2 and 3, another filter uses 2, and this row
            ' uses 1, the list shows 1 and 3. The row itself is skipped by reference, so its own
            ' type stays selectable.
            For Each objNewDR In objDT.Rows
                blnAlreadyExists = False
                For Each objRule In objDRCurrentFilters
                    If objRule Is objDRFilter Then
                        'Don't compare with itself.
                    Else
                        If objRule.Item("RateProfileFilterTypeID") = objNewDR.Item("RateProfileFilterTypeID") Then
                            blnAlreadyExists = True
                            Exit For
                        End If
                    End If
                Next
                If Not blnAlreadyExists Then
                    'Add it 
                    cboFilterType.Items.Add _
                        (New ComboItem _
                            (CStr(objNewDR.Item("FilterTypeDescription")), CType(objNewDR.Item("RateProfileFilterTypeID"), Integer)))
                End If
            Next

            ' A new row with no description leaves nothing selected, so Save will ask for a type.
            If strFilterType <> "" Then
                With Me.cboFilterType
                    intTempIndex = .FindStringExact(strFilterType)
                    ' If the stored description is no longer offered, the first listed type is
                    ' selected instead.
                    .SelectedIndex = IIf(intTempIndex >= 0, intTempIndex, 0)
                    Me.txtFromValue.Text = Nz(mobjDRFilter.Item("FilterValue1"))
                    Me.txtToValue.Text = Nz(mobjDRFilter.Item("FilterValue2"))
                End With
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDT Is Nothing Then objDT.Dispose()
            objNewDR = Nothing
            objRule = Nothing
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' These are the same NOT FROM and NOT TO text tests that Save uses for its messages, so the
    ''' labels and the error wording stay in step.
    ''' </summary>
    Private Sub cboFilterType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilterType.SelectedIndexChanged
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
