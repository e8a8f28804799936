''' <summary>
''' This dialog edits the ContactEquipmentTypes table of a dataset owned by the caller.
''' </summary>
Public Class frmContactEquipmentTypes
    Inherits PRILAVEX.frmTFBase

#Region " Class Level Declarations "
    Private mobjDSContact As DataSet
#End Region

#Region " Form Level Events "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub
#End Region

#Region " Class Level Methods "
    ''' <summary>
    ''' Only the reference is stored, so changes made on Ok land in the caller's dataset.
    ''' </summary>
    Public Sub SetContactDataSet(ByRef objDSContact As DataSet)
        Try
            mobjDSContact = objDSContact
            DisplayContactEquipmentTypes()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub DisplayContactEquipmentTypes()
        Dim objDT As DataTable

        Try
            objDT = mobjDSContact.Tables("ContactEquipmentTypes")
            With tflvwEquipmentTypes
                'reload the columns
                SetupColumnHeaders()
                ' lnkOk writes each checked item's Tag back as EquipmentTypeID, so the key column
                ' here must stay EquipmentTypeID.
                .SetDataTable(objDT, New String() {"EquipmentTypeID"})

            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objDT = Nothing
        End Try
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
        tflvwEquipmentTypes.CheckBoxes = True

    End Sub


    Private Sub SetupColumnHeaders()
        Try
            With tflvwEquipmentTypes
                .TFClear()
                .CheckedColumnName = "IsAvailable"
                ' The single column takes the list's full width.
                .TFAddColumn("EquipmentTypeDescription", "Equipment Type", .Width, HorizontalAlignment.Left, "")
            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        'Add in check to ensure we won't wipe out valid label.text data as the screen
        ' gets resized down below the minimum form height / width.
        Try
            Call MyBase.OnResize(e)
            If ResizeFormWidth >= Me.ClientRectangle.Width Then
                tflvwEquipmentTypes.Width = Me.ClientRectangle.Width - 8 - lnkOk.Width - 8 - tflvwEquipmentTypes.Left
                lnkOk.Left = tflvwEquipmentTypes.Left + tflvwEquipmentTypes.Width + 8
                lnkCancel.Left = lnkOk.Left
            End If

            If ResizeFormHeight >= Me.ClientRectangle.Height Then
                tflvwEquipmentTypes.Height = Me.ClientRectangle.Height - 8 - tflvwEquipmentTypes.Top
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim objLVItem As ListViewItem
        Dim objDR As DataRow, objDT As DataTable

        Try
            objDT = mobjDSContact.Tables("ContactEquipmentTypes")

            ' Every existing row is marked deleted and one new row is added per list item, with
            ' IsAvailable taken from the item's check state.
            For Each objDR In objDT.Select()
                objDR.Delete()
            Next

            For Each objLVItem In tflvwEquipmentTypes.Items

                objDR = objDT.NewRow()

                ' EquipmentTypeID, description and availability are filled in, and other columns keep their defaults.
                objDR("EquipmentTypeID") = objLVItem.Tag
                objDR("EquipmentTypeDescription") = objLVItem.Text
                objDR("IsAvailable") = objLVItem.Checked
                objDT.Rows.Add(objDR)
            Next

            Modified = False
            ' Setting DialogResult closes the modal dialog.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objDT = Nothing
            objDR = Nothing
            objLVItem = Nothing
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' The dataset is left untouched, since rows are only rewritten in lnkOk.
        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region


End Class
