Option Compare Text

''' <summary>
''' Lists the logged-in user's system messages; activating a row opens that message in
''' frmSystemMessage.
''' </summary>
Public Class frmSystemMessages
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        TFInitializeForm()
        GetSystemMessages()
    End Sub

    Private Sub GetSystemMessages()
        Dim dsMessages As DataSet = Nothing

        Try
            ' Read and unread messages alike.
            dsMessages = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetUserSystemMessages(pRequestSettings, pobjUser.SubscriberLoginID, False)

            With tflvwMessages
                .TFClear()
                .TFAddColumn("MessageDate", "Date", 80, HorizontalAlignment.Center, "TFDate")
                .TFAddColumn("Subject", "Subject", 250, HorizontalAlignment.Left, "")
                .TFAddColumn("Author", "Author", 120, HorizontalAlignment.Left, "")
                .SetDataTable(dsMessages.Tables(0), "SystemMessageID")
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dsMessages IsNot Nothing Then dsMessages.Dispose()
        End Try
    End Sub

    Private Sub tflvwMessages_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwMessages.ItemActivate
        Dim frmMessage As frmSystemMessage = Nothing
        Dim drMessage As DataRow

        Try
            drMessage = tflvwMessages.GetItem(tflvwMessages.SelectedItems(0).Tag)

            frmMessage = New frmSystemMessage
            With frmMessage
                ' DisplayData shows only what has been set, so every property is set first.
                .Subject = Nz(drMessage("Subject"))
                .Author = Nz(drMessage("Author"))
                .Message = Nz(drMessage("Message"))
                .MessageDate = Nz(drMessage("MessageDate"), Nothing)
                .DisplayData()
                .ShowDialog(pfrmMDIMain)
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmMessage IsNot Nothing Then frmMessage.Dispose()
        End Try
    End Sub

End Class
