Public Class frmClaimLineItem
    Inherits frmTFBase


    Private mobjDSClaim As DataSet
    Private mobjDRClaim As DataRow

    Private mobjDRClaimLineItem As DataRow

#Region "Form Code"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.InitializeForm()
    End Sub

    Public Overrides Sub UpdateUI()
        Try
            'Check populating flag to prevent recursive call of this Sub while we are updating screen
            If Me.Populating Then Exit Sub
            '=====================================================
            MyBase.UpdateUI()
            '=====================================================
        Catch excError As Exception
            ' The error is shown to the user and not passed on to the caller.
            basErrorHandler.ShowErrorMsg(excError, False)
        End Try
    End Sub

    ''' <summary>
    ''' The row passed as objDRClaimLineItem is edited in place: OK writes straight into it with no
    ''' check for Nothing, so a row must be set before OK is clicked.
    ''' </summary>
    Public Sub SetDataReferences(ByRef objDSClaim As DataSet, ByRef objDRClaim As DataRow, ByVal objDRClaimLineItem As DataRow)

        Dim blnErr As Boolean

        Try
            '=====================================================
            ' Use the Populating flag to cancel the Change/Validate events
            ' of all the fields as they are populating
            '=====================================================
            Me.Populating = True
            blnErr = False

            Me.mobjDSClaim = objDSClaim
            Me.mobjDRClaim = objDRClaim
            Me.mobjDRClaimLineItem = objDRClaimLineItem

            Me.RefreshScreenFromDataRow()

        Catch excError As Exception
            'Set error flag so that we don't refresh the screen if there was an error
            blnErr = True
            ' The Finally block still runs on this path, so Populating is reset to False but
            ' UpdateUI is skipped.
            Throw excError
        Finally
            '=====================================================================
            'Set populating to false - we are done.
            '=====================================================================
            Me.Populating = False

            'do not update the screen if there was an error
            If Not blnErr Then Me.UpdateUI()
        End Try

    End Sub

    Private Sub InitializeForm()

        Call MyBase.TFInitializeForm()

    End Sub
#End Region

#Region "Refresh Screen From Objects"

    Private Sub RefreshScreenFromDataRow()

        Try
            ' With no row, the fields keep their designer defaults: empty text and 0.
            If (IsNothing(Me.mobjDRClaimLineItem)) Then
                Exit Sub
            End If

            With Me.mobjDRClaimLineItem
                Me.txtOrderNumber.Text = Nz(.Item("OrderNumber"))
                Me.txtItemDescription.Text = Nz(.Item("ItemDescription"))
                ' Pieces and pallets controls show no decimals, but their values go back to the
                ' row as Decimal.
                Me.tfdecPieces.Value = Nz(.Item("ClaimOrderedPieces"), 0)
                Me.tfdecPallets.Value = Nz(.Item("ClaimOrderedPallets"), 0)
                Me.tfdecActualWeight.Value = Nz(.Item("ClaimOrderedActualWeight"), 0)
                Me.tfdecFreightClass.Value = Nz(.Item("FreightClass"), 0)
                Me.tfdecFAK.Value = Nz(.Item("FAK"), 0)

            End With
        Catch excError As Exception
            ' If one column read fails, the fields filled before it keep their new values and the
            ' rest keep what they held before.
            Call basErrorHandler.ShowErrorMsg(excError, False)
        End Try

    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Nothing is written to the row here, and Modified is left as it is.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        '=============================================
        'Set DialogResult to Cancel and hide the form.
        '=============================================
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOK_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOK.LinkClicked

        ' Save Entire Form

        Me.mobjDRClaimLineItem.Item("OrderNumber") = Me.txtOrderNumber.Text
        Me.mobjDRClaimLineItem.Item("ItemDescription") = Me.txtItemDescription.Text
        ' Values are written only here, so Cancel leaves every column of the row as it was.
        Me.mobjDRClaimLineItem.Item("ClaimOrderedPieces") = Me.tfdecPieces.Value
        Me.mobjDRClaimLineItem.Item("ClaimOrderedPallets") = Me.tfdecPallets.Value
        Me.mobjDRClaimLineItem.Item("ClaimOrderedActualWeight") = Me.tfdecActualWeight.Value
        Me.mobjDRClaimLineItem.Item("FreightClass") = Me.tfdecFreightClass.Value
        Me.mobjDRClaimLineItem.Item("FAK") = Me.tfdecFAK.Value


        '==================================================================================
        'Turn off Modified so we don't get prompted to save if we close the form or record
        '==================================================================================
        Me.Modified = False

        '=====================================================
        'Set DialogResult to OK and hide the form.
        '=====================================================
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
#End Region

End Class
