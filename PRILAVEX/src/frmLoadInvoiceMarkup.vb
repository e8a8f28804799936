' Lets the user mark up a load invoice's charge rows, either by a percentage or by a fixed
' currency amount, applied to all charges or only to freight charges. InitializeForm prefixes the
' fixed-amount radio captions with the current culture's currency symbol and restores the choices
' saved on the last OK. The OK handler reads the chosen radio caption or "Other:" value, saves it,
' and rewrites ChargeAmount and UnitCharge in the table handed in through SetLoadInvoiceCharges.
' That call must come before OK is clicked. Option Compare Text makes every string comparison
' below case-insensitive.
Option Compare Text
Option Explicit On

Public Class frmLoadInvoiceMarkup
    Inherits frmTFBase

    Private mstrCurrencySymbol As String

    ' This is the table that will be markup'd. Passed by reference.
    Private mobjDTLoadInvoiceCharges As DataTable


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Try
            'PURPOSE: To initialize the form.
            TFInitializeForm()
            ' Populating stays True while saved values are restored, and the Finally block clears
            ' it even if restoring throws.
            Populating = True

            Me.mstrCurrencySymbol = System.Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol

            Dim objControl As Control

            ' Load the values here.
            For Each objControl In Me.fraMarkupByFixedAmount.Controls
                If TypeOf objControl Is RadioButton Then
                    With CType(objControl, RadioButton)
                        ' The "Other:" radio is excluded, so with "$" the caption "5" becomes
                        ' "$5". OK later strips the symbol again.
                        If .Text <> "Other:" Then
                            .Text = Me.mstrCurrencySymbol & .Text
                        End If
                    End With
                End If
            Next

            'Screen Setting Recall
            Dim strMarkupMode As String = GetSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.MarkupMode", "Percentage")
            Dim strRadioText As String = GetSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.RadioText", "")
            Dim strOtherText As String = GetSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.OtherText", "")
            Dim strChargeToMarkup As String = GetSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.ChargesToMarkup", "All")

            'Mark the appropriate options
            chkMarkupByPercentage.Checked = (strMarkupMode = "Percentage")
            ' Only the two check boxes are set here, so both enabled states are settled by
            ' UpdateUI in the Finally block.
            chkMarkupByFixedAmount.Checked = Not chkMarkupByPercentage.Checked
            radMarkupAllCharges.Checked = (strChargeToMarkup = "All")
            radMarkupOnlyFreightCharge.Checked = Not radMarkupAllCharges.Checked

            ' Any saved mode other than "Percentage" falls to the fixed-amount branch. The saved
            ' radio caption was stored with the currency symbol, so "$5" matches the prefixed
            ' caption.
            If strMarkupMode = "Percentage" Then      'Percentage Markup
                For Each objControl In Me.fraMarkupByPercentage.Controls
                    If TypeOf objControl Is RadioButton Then              'Find the radio button
                        With CType(objControl, RadioButton)
                            If .Text = strRadioText Then                  'If it is the one from the last time the screen was used, select it
                                .Checked = True
                                Exit For
                            End If
                        End With
                    End If
                Next
            Else 'Fixed Markup
                For Each objControl In Me.fraMarkupByFixedAmount.Controls
                    If TypeOf objControl Is RadioButton Then              'Find the radio button
                        With CType(objControl, RadioButton)
                            If .Text = strRadioText Then                  'If it is the one from the last time the screen was used, select it
                                .Checked = True
                                Exit For
                            End If
                        End With
                    End If
                Next
            End If

            ' OtherText is only non-empty when "Other:" was chosen. It was written with
            ' Decimal.ToString, so it parses back under the same culture.
            If (strMarkupMode = "Percentage") And (strOtherText <> "") Then
                tfdecMarkupByPercentageOther.Value = CType(strOtherText, Decimal)
            ElseIf (strMarkupMode = "Fixed") And (strOtherText <> "") Then
                tfdecMarkupByFixedAmountOther.Value = CType(strOtherText, Decimal)
            End If

        Catch ex As System.Exception
            Throw ex
        Finally
            Populating = False
            UpdateUI()
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        ' Enable or disable the appropriate group box
        MyBase.UpdateUI()

        Me.fraMarkupByPercentage.Enabled = Me.chkMarkupByPercentage.Checked
        Me.fraMarkupByFixedAmount.Enabled = Me.chkMarkupByFixedAmount.Checked
    End Sub

    ''' <summary>
    ''' Setting the other box's Checked re-enters that box's handler, which assigns this box the
    ''' value it already has. WinForms raises no event for an unchanged Checked, so the pair of
    ''' handlers stops after one round.
    ''' </summary>
    Private Sub chkMarkupByFixedAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarkupByFixedAmount.CheckedChanged
        Me.chkMarkupByPercentage.Checked = Not Me.chkMarkupByFixedAmount.Checked
        Me.UpdateUI()
    End Sub

    Private Sub chkMarkupByPercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarkupByPercentage.CheckedChanged
        Me.chkMarkupByFixedAmount.Checked = Not Me.chkMarkupByPercentage.Checked
        Me.UpdateUI()
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim strMarkupMode As String = ""
        Dim strRadioText As String = ""
        Dim strOtherText As String = ""
        Dim strChargeToMarkup As String = ""
        Dim decMarkup As Decimal

        Try
            ' The mode and captions are gathered first and saved before any row is touched, so the
            ' loop below works only from these strings.
            strMarkupMode = CStr(IIf(Me.chkMarkupByPercentage.Checked, "Percentage", "Fixed"))

            If Me.chkMarkupByPercentage.Checked Then
                Dim objControl As System.Windows.Forms.Control

                ' Get the amount.
                For Each objControl In Me.fraMarkupByPercentage.Controls
                    If TypeOf objControl Is RadioButton Then
                        If CType(objControl, RadioButton).Checked Then
                            strRadioText = CType(objControl, RadioButton).Text
                            Exit For
                        End If
                    End If
                Next
                ' Get the other amount.
                If strRadioText = "Other:" Then
                    decMarkup = CType(Me.tfdecMarkupByPercentageOther.Value, Decimal)
                    strOtherText = decMarkup.ToString
                End If
            Else
                Dim objControl As System.Windows.Forms.Control

                ' Get the amount.
                For Each objControl In Me.fraMarkupByFixedAmount.Controls
                    If TypeOf objControl Is RadioButton Then
                        If CType(objControl, RadioButton).Checked Then
                            strRadioText = CType(objControl, RadioButton).Text
                            Exit For
                        End If
                    End If
                Next
                ' Get the other amount.
                If strRadioText = "Other:" Then
                    decMarkup = CType(Me.tfdecMarkupByFixedAmountOther.Value, Decimal)
                    strOtherText = decMarkup.ToString
                End If
            End If

            'Save what options were chosen for the next time
            strChargeToMarkup = CStr(IIf(Me.radMarkupAllCharges.Checked, "All", "Freight"))
            SaveSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.MarkupMode", strMarkupMode)
            SaveSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.RadioText", strRadioText)
            SaveSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.OtherText", strOtherText)
            SaveSetting(pstrApplicationName, "ScreenValues", "NewLoadWizardMarkupInvoice.ChargesToMarkup", strChargeToMarkup)

            ' Charges other than "Freight" are skipped only in freight-only mode.
            For Each objDR As DataRow In Me.mobjDTLoadInvoiceCharges.Rows
                If strChargeToMarkup = "Freight" AndAlso objDR("ChargeType") <> "Freight" Then Continue For
                ' decMarkup is recomputed for every row from the same strings, so every row gets
                ' the same rate.
                If strMarkupMode = "Percentage" Then
                    If strOtherText <> "" Then
                        decMarkup = Convert.ToDecimal(strOtherText) / 100
                    Else
                        ' For example, "10%" becomes 0.10, and a ChargeAmount of 250 becomes 250 +
                        ' TFRound(25, pintCurrencyPrecision) = 275. UnitCharge gets the same
                        ' percentage separately.
                        strRadioText = strRadioText.Replace("%", "")
                        decMarkup = Convert.ToDecimal(strRadioText) / 100
                    End If

                    objDR("ChargeAmount") = CDec(objDR("ChargeAmount")) + basMain.TFRound((CDec(objDR("ChargeAmount")) * decMarkup), basMain.pintCurrencyPrecision)
                    objDR("UnitCharge") = CDec(objDR("UnitCharge")) + basMain.TFRound((CDec(objDR("UnitCharge")) * decMarkup), basMain.pintCurrencyPrecision)
                Else
                    If strOtherText <> "" Then
                        decMarkup = Convert.ToDecimal(strOtherText)
                    Else
                        ' For example, "$5" becomes 5, and it is added unrounded to both
                        ' ChargeAmount and UnitCharge, so 250 becomes 255.
                        strRadioText = strRadioText.Replace(Me.mstrCurrencySymbol, "")
                        decMarkup = Convert.ToDecimal(strRadioText)
                    End If

                    objDR("ChargeAmount") = CDec(objDR("ChargeAmount")) + decMarkup
                    objDR("UnitCharge") = CDec(objDR("UnitCharge")) + decMarkup
                End If
            Next

            Modified = False
            ' When the form is shown modally, setting DialogResult closes it. On an exception this
            ' line is skipped, the error is shown, and the form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Nothing is saved and the table is not touched on cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The form keeps the caller's table object, so the edits made in lnkOk_LinkClicked reach the
    ''' caller without a return value.
    ''' </summary>
    Friend Sub SetLoadInvoiceCharges(ByRef objdt As DataTable)
        Me.mobjDTLoadInvoiceCharges = objdt
    End Sub
End Class
