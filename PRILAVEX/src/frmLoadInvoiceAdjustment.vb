' Edits a single invoice adjustment DataRow supplied by the caller. The user picks a charge from a
' combo filled by the remote ILookups service, enters an amount and can set a GL code by typing it
' or through the GL codes form. The GLCodeID setter checks an ID against the remote IGLCodes
' service and keeps mintGLCodeID, mstrGLCode and the text box in step. On Leave, the text box is
' looked up only if it was edited since it gained focus. On OK, the entered values are written
' straight into the caller's row.
Option Compare Text

Imports BridaLin
Imports System.Runtime.Remoting

Public Class frmLoadInvoiceAdjustment
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

#End Region

#Region " Class Level Declarations "
    ''' <summary>
    ''' Holds the caller's row by reference, so values written on OK go straight into it. It is
    ''' released in OnClosed.
    ''' </summary>
    Private mobjDRAdjustment As DataRow
    Private mintGLCodeID As Integer
    Private mstrGLCode As String
    ''' <summary>
    ''' Set by TextChanged when not Populating, and cleared on Enter and at the end of every Leave.
    ''' </summary>
    Private mbGLCodeModified As Boolean

#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Must be called before OK is clicked, otherwise there is no row to write the adjustment into.
    ''' </summary>
    Public Sub SetAdjustmentDataRow(ByRef objDR As DataRow)
        mobjDRAdjustment = objDR
    End Sub

    Public Property GLCodeID() As Integer
        Get
            Return mintGLCodeID
        End Get
        Set(value As Integer)
            Dim dt As DataTable
            Try
                ' The ID is checked against the remote service. An ID with no matching row is
                ' stored as 0, and the code and text box are cleared.
                dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value).Tables(0)

                If dt.Rows.Count = 0 Then
                    'not a valid GL code ID
                    mintGLCodeID = 0
                Else
                    mintGLCodeID = value
                End If
                If mintGLCodeID = 0 Then
                    'invalid GL code
                    Me.txtGLCode.Text = ""
                    Me.mstrGLCode = ""
                Else
                    'valid GL. Get the code.
                    Me.mstrGLCode = CStr(dt.Rows(0)("GLCode"))
                    Me.txtGLCode.Text = Me.mstrGLCode
                End If


            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' dt stays Nothing if the remote call throws before assigning it.
                If Not dt Is Nothing Then
                    dt.Dispose()
                End If
            End Try
        End Set
    End Property
#End Region

#Region " Private Methods "
    Private Sub InitializeForm()
        Dim dt As DataTable
        Dim dr As DataRow

        Try
            MyBase.TFInitializeForm()

            Me.tfdecChargeAmount.Height = 19

            Me.mintGLCodeID = 0
            Me.mstrGLCode = ""

            'load the cbo
            Me.Populating = True


            ' The charge list comes from the remote lookups service for the current company and
            ' subscriber.
            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)


            'populate the Charge Code combo
            With cboChargeCode
                .Items.Clear()

                'put a blank item at the front
                .Items.Add(New ComboItem("", 0, ""))

                'populate the cbo
                For Each dr In dt.Rows
                    'chargeID will be the cbo itemData
                    .Items.Add(New ComboItem(Nz(dr("ChargeCode")), CInt(Nz(dr("ChargeID"), 0)), Nz(dr("ChargeDescription"))))

                Next
                ' Leaves the blank item, whose ID is 0, selected, so OK refuses the adjustment
                ' until a real charge is chosen.
                .SelectedIndex = 0

            End With

        Catch ex As Exception
            'do not show a msg box
            Throw ex
        Finally
            ' Modified is reset after loading, so filling the combo does not count as a user
            ' change. UpdateUI and disposal run even when the error is rethrown.
            Modified = False
            Populating = False
            dr = Nothing
            Me.UpdateUI()
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region " Event Handlers "
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            'validate the user input
            If CType(cboChargeCode.SelectedItem, ComboItem).ID = 0 Then
                Throw New Exception("Please select a charge code for this adjustment.")
            End If

            ' Only zero is rejected, so a negative amount passes this check.
            If Me.tfdecChargeAmount.Value = 0 Then
                Throw New Exception("Please enter an adjustment amount.")
            End If

            'save off the adjustment info to the data row
            mobjDRAdjustment("ChargeID") = CType(cboChargeCode.SelectedItem, ComboItem).ID
            ' Stays 0 when no valid GL code was set.
            mobjDRAdjustment("GLCodeID") = Me.mintGLCodeID
            ' The same amount goes into both UnitCharge and ChargeAmount.
            mobjDRAdjustment("UnitCharge") = Me.tfdecChargeAmount.Value
            mobjDRAdjustment("ChargeAmount") = Me.tfdecChargeAmount.Value
            mobjDRAdjustment("CustomerReferenceNumber") = Me.txtCustomerReferenceNumber.Text
            mobjDRAdjustment("ChargeComments") = Trim(txtChargeComments.Text)

            ' Cleared before closing, the same way Cancel does.
            Modified = False

            'set the dialog result
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Drops the reference to the caller's row.
        mobjDRAdjustment = Nothing
        MyBase.OnClosed(e)
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub txtGLCode_TextChanged(sender As Object, e As System.EventArgs) Handles txtGLCode.TextChanged
        If Not Populating Then
            Me.mbGLCodeModified = True
        End If
    End Sub

    Private Sub txtGLCode_Enter(sender As Object, e As System.EventArgs) Handles txtGLCode.Enter
        Me.mbGLCodeModified = False
    End Sub

    Private Sub txtGLCode_Leave(sender As Object, e As System.EventArgs) Handles txtGLCode.Leave
        Dim dt As DataTable

        Try

            ' Skips the remote lookup when focus merely passed through the box without an edit.
            If Me.mbGLCodeModified Then
                'the user has changed the text in the control
                If Trim(Me.txtGLCode.Text) = "" Then
                    ' A blank box clears the GL code through the setter.
                    Me.GLCodeID = 0
                Else
                    ' Looks the code up by its text. On success, the setter then looks it up again
                    ' by ID and rewrites the box with the stored code.
                    dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.txtGLCode.Text).Tables(0)

                    If dt.Rows.Count = 0 Then
                        'not a valid GL code
                        'show msg that this is not a valid GL code, and revert back to orginal data
                        MsgBox("Invalid GL code.", , pstrMsgBoxTitle)
                        ' Writing the old code back fires TextChanged, which sets the flag again.
                        ' That is why it is cleared on the next line.
                        Me.txtGLCode.Text = Me.mstrGLCode
                        Me.mbGLCodeModified = False
                        ' Returns focus to the box so the user can correct the code.
                        Me.txtGLCode.Focus()
                    Else
                        'valid code, set the GLCodeID
                        Me.GLCodeID = CInt(dt.Rows(0)("GLCodeID"))
                    End If

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The setter writes to the text box, which fires TextChanged and sets the flag.
            ' Clearing it here stops the next Leave from repeating the lookup unless the text was
            ' edited again.
            Me.mbGLCodeModified = False
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
        End Try
    End Sub

    Private Sub lnkGetGLCode_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetGLCode.LinkClicked

        Dim objGLCodeFrm As frmGLCodes

        Try
            'show the GL Codes form as dialog
            objGLCodeFrm = New frmGLCodes
            objGLCodeFrm.ReturnForm = Me

            ' ShowDialog blocks until the GL codes form closes. The form is disposed in Finally
            ' whether or not it threw.
            objGLCodeFrm.ShowDialog(Me)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objGLCodeFrm Is Nothing Then
                objGLCodeFrm.Dispose()
            End If
        End Try
    End Sub
#End Region


End Class
