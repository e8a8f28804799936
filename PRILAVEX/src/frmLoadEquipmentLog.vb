' Shows the equipment log entries for one load in a list view and lets the user add, edit or
' delete them. Assigning LoadID fetches the log through the remoted loads service, rebuilds the
' columns and binds the first returned table. Add and edit open a modal entry form and, when it
' returns OK, reassign LoadID to reload the list. Delete calls the service and then removes the
' row locally. SystemOfMeasurement should be set before LoadID, because the distance column
' heading is chosen each time the columns are built.
Option Compare Text
Option Explicit On 
Imports BridaLin

Public Class frmLoadEquipmentLog
    Inherits PRILAVEX.frmTFBase
    Private mintLoadID As Integer
    Private mstrSystemOfMeasurement As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs before SystemOfMeasurement can be assigned, so the columns built here get the
        ' "Miles Logged" heading; the LoadID setter rebuilds them later.
        InitializeForm()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region "      Form Initialization"
    Private Sub InitializeForm()

        'Initialize the form
        MyBase.TFInitializeForm()
        Call SetupColumnHeaders()

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwLog
            .TFClear()
            .TFAddColumn("LogDateInt", "Date", 80, HorizontalAlignment.Left, "TFDateInt")
            .TFAddColumn("EquipmentDescription", "Equipment", 130, HorizontalAlignment.Left, "")
            ' Option Compare Text makes this match case-insensitive, so "metric" also selects
            ' kilometres.
            If mstrSystemOfMeasurement = "Metric" Then
                .TFAddColumn("MilesLogged", "Km Logged", 100, HorizontalAlignment.Center, "Decimal(2)")
            Else
                .TFAddColumn("MilesLogged", "Miles Logged", 100, HorizontalAlignment.Center, "Decimal(2)")
            End If
            .TFAddColumn("Comments", "Comments", 200, HorizontalAlignment.Left, "")

        End With

    End Sub

#End Region

#Region "      Form Resizing"
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        ' Any error while laying out controls during a resize is caught and ignored.
        Try
            'Process Windows Base Class OnResize
            MyBase.OnResize(e)

            ' Resize the width of the controls
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Leaves 10 px to the right of the panel, which sits 5 px past the list. For
                ' example, client width 800, panel width 150 and list left 8 give a list width of
                ' 632 and a panel left of 645.
                tflvwLog.Width = Me.ClientSize.Width - panLog.Width - tflvwLog.Left - 10
                panLog.Left = tflvwLog.Left + tflvwLog.Width + 5
            End If

            ' Resize the height of the controls
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Keeps an 8 px margin below the list.
                tflvwLog.Height = Me.ClientSize.Height - tflvwLog.Top - 8
            End If

        Catch ex As System.Exception
            'Exception occurred while changing the form size
        End Try

    End Sub
#End Region

    Public Property SystemOfMeasurement() As String
        Get
            SystemOfMeasurement = mstrSystemOfMeasurement
        End Get

        Set(ByVal Value As String)
            mstrSystemOfMeasurement = Value
        End Set
    End Property

#Region "      TFLIB Methods"
    Public Property LoadID() As Integer
        Get
            LoadID = mintLoadID
        End Get
        Set(ByVal Value As Integer)

            Dim objdsLoadEquipments As DataSet
            Dim blnErrorOccurred As Boolean

            Try
                blnErrorOccurred = False

                ' The ID is stored before the fetch, so the add, edit and delete handlers use it
                ' even if loading fails.
                mintLoadID = Value

                Dim objLoads As ILoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

                ' Get the Equipment Log data for the selected load
                objdsLoadEquipments = objLoads.GetLoadEquipmentLog(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintLoadID, 0)

                With tflvwLog
                    Call SetupColumnHeaders()
                    ' The handlers below read each item's Tag as its LoadEquipmentLogID.
                    .SetDataTable(objdsLoadEquipments.Tables(0), New String() {"LoadEquipmentLogID"})
                End With

                ' Loading from the service is not a user edit, so the form is marked unmodified.
                Modified = False

            Catch ex As System.Exception
                blnErrorOccurred = True
                ' The error is rethrown to the caller; the Finally block still disposes the
                ' dataset but skips UpdateUI.
                Throw ex
            Finally
                If Not objdsLoadEquipments Is Nothing Then objdsLoadEquipments.Dispose()

                If Not blnErrorOccurred Then UpdateUI()

            End Try

        End Set
    End Property

    Private Sub AddEditLog_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditLog.LinkClicked, lnkAddLog.LinkClicked
        'Add and Edit Equipment Log

        Dim intEquipmentLogID As Integer
        Dim frm As frmLoadEquipmentLogEntry

        Try
            ' The sender's name is late-bound and compared case-insensitively. An ID of 0 tells
            ' the entry form to create a new record.
            If sender.name = "lnkAddLog" Then
                intEquipmentLogID = 0
            Else
                ' Determine if the user selected an item
                If tflvwLog.SelectedItems.Count = 0 Then Exit Sub
                intEquipmentLogID = CType(tflvwLog.SelectedItems(0).Tag, Integer)
            End If

            frm = New frmLoadEquipmentLogEntry
            ' Set the form to return back to
            frm.ReturnForm = Me

            ' Passing the unit system lets the entry form label distances the same way as this
            ' list.
            frm.SetLoadEquipmentLogID(intEquipmentLogID, mintLoadID, mstrSystemOfMeasurement)
            ' Reassigning LoadID runs the property setter again, which reloads the whole log.
            If frm.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' Load the log information
                LoadID = mintLoadID
            End If


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Runs even when the dialog is cancelled or an error was shown.
            UpdateUI()
        End Try

    End Sub
    Private Sub lnkDeleteLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteLog.LinkClicked
        'Delete an Equipment Log

        Dim intItemIndex As Integer
        Dim intLogID As Integer

        Try
            If tflvwLog.SelectedItems.Count = 0 Then Return

            ' Get the Equipment Log ID from the selected item
            intLogID = CType(tflvwLog.SelectedItems(0).Tag, Integer)

            ' Get the index of the selected item
            intItemIndex = tflvwLog.SelectedItems(0).Index

            ' Exiting here still runs the Finally block, which restores the cursor and refreshes
            ' the UI.
            If MsgBox("Are you sure you want to delete this record?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Dim objLoads As ILoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

            ' The row is removed only if the service reports success; the Tag is converted to a
            ' string to serve as the row key.
            If objLoads.DeleteLoadEquipmentLog(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intLogID, basMain.pobjUser.UserName) Then

                'Remove it from the list
                tflvwLog.RemoveRow(CType(tflvwLog.SelectedItems(0).Tag, String))

                ' Pick the next item
                If tflvwLog.Items.Count > 0 Then
                    ' This keeps a selection near the deleted row. For example, deleting index 4
                    ' of 5 items leaves 4 items, so index 3 is picked; deleting index 1 selects
                    ' whichever item moved into index 1.
                    If intItemIndex > tflvwLog.Items.Count - 1 Then
                        tflvwLog.PickItem(tflvwLog.Items.Count - 1)
                    Else
                        tflvwLog.PickItem(intItemIndex)
                    End If

                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

    End Sub
#End Region

    Private Sub tflvwLog_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLog.ItemActivate
        'Edit the equipment log when the item is activated
        If lnkEditLog.Enabled Then
            ' The Enabled check means activation only edits when the edit link is currently
            ' allowed.
            Call AddEditLog_LinkClicked(lnkEditLog, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkEditLog.Links(0)))
        End If
    End Sub

    Private Sub tflvwLog_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwLog.KeyUp
        'Delete the equipment log when the delete key is pressed
        If e.KeyCode = Keys.Delete AndAlso lnkDeleteLog.Enabled Then
            ' The Delete key reuses the link handler, including its confirmation prompt.
            Call lnkDeleteLog_LinkClicked(lnkDeleteLog, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkDeleteLog.Links(0)))
        End If
    End Sub
End Class
