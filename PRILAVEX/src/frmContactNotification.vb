' Edits one contact notification row in a small dialog. The constructor fills the event-type combo
' from a remote lookup, so it must run before SetContactNotificationDataRow, which selects the
' row's type by ID and shows its e-mail address. UpdateUI enables OK only while the base Modified
' flag is set. OK validates both fields, writes them into the caller's DataRow and closes with OK;
' Cancel closes without touching the row.
Option Compare Text
Imports BridaLin.ClientObjects
Public Class frmContactNotification

    ''' <summary>
    ''' The caller's own row, not a copy, so values written on OK are seen by the caller directly.
    ''' </summary>
    Private mobjDRContactNotification As DataRow

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub


    Public Sub SetContactNotificationDataRow(ByVal objDRContactNotification As DataRow)

        Dim objComboItem As ComboItem

        Try

            mobjDRContactNotification = objDRContactNotification

            With mobjDRContactNotification
                ' Matches by ID rather than text. If no item matches, the loop ends and the combo
                ' keeps its current selection.
                For Each objComboItem In cboNotificationEventType.Items
                    If objComboItem.ID = Nz(mobjDRContactNotification.Item("NotificationEventTypeID"), 0) Then
                        cboNotificationEventType.SelectedItem = objComboItem
                        Exit For
                    End If
                Next
                txtEmailAddress.Text = mobjDRContactNotification.Item("EmailAddress").ToString
            End With

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            objComboItem = Nothing
            ' Cleared after loading so the loaded values don't count as edits and UpdateUI leaves
            ' OK disabled.
            MyBase.Modified = False
            Call Me.UpdateUI()
        End Try
    End Sub

    Private Sub InitializeForm()

        Try


            TFInitializeForm()


            Dim objDS As DataSet

            ' Rows of the first table become items carrying a description and an integer ID, the
            ' ID later matched against the row.
            objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetNotificationEventTypes(pRequestSettings)
            With cboNotificationEventType

                .Items.Clear()

                Dim objRow As DataRow
                For Each objRow In objDS.Tables(0).Rows
                    .Items.Add(New ComboItem(objRow.Item("NotificationEventTypeDescription").ToString, CInt(objRow.Item("NotificationEventTypeID"))))
                Next
            End With

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Me.Modified = False
            Call UpdateUI()
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
        lnkOk.Enabled = MyBase.Modified
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        MyBase.Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try

            If cboNotificationEventType.Text = "" Then
                Throw New Exception("Please choose a notification type.")
            End If

            If (clsStringFunctions.IsValidEmail(txtEmailAddress.Text.Trim) = False) Then
                Throw New Exception("Please specify a valid e-mail address.")
            End If


            ' Reached only after both checks pass, so a rejected entry leaves the row unchanged
            ' and the dialog open.
            With mobjDRContactNotification

                .Item("NotificationEventTypeID") = CType(cboNotificationEventType.SelectedItem, ComboItem).ID
                .Item("NotificationEventTypeDescription") = cboNotificationEventType.Text
                .Item("EmailAddress") = txtEmailAddress.Text.Trim

            End With

            MyBase.Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK


        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try
    End Sub

End Class
