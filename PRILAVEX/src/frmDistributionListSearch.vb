' Searches distribution lists and passes the chosen one on. Search sends the name, recipient text
' and scope to the remote IContacts service, binds the first returned table to the list view and
' sets the caption with the count. Activating a row, or pressing Enter on a selection, runs
' OpenDistributionList. That method sends the row's ID to ReturnControl if it is set, otherwise to
' ReturnForm, and otherwise opens a new detail form in the MDI parent. Modified marks edited
' criteria, and UpdateUI uses it to pick the default button.
Imports BridaLin.TFEnums
Imports BridaLin.TFGlobal

Public Class frmDistributionListSearch
    Inherits frmTFBase

    Private mbActivated As Boolean
    ''' <summary>
    ''' Late-bound target for the chosen ID; it must expose a settable DistributionListID, and it
    ''' takes precedence over ReturnForm.
    ''' </summary>
    Private mobjReturnControl As Control

    Public WriteOnly Property ReturnControl() As Control
        Set(ByVal Value As Control)
            mobjReturnControl = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    Private Sub InitializeForm()

        TFInitializeForm()

        ' Clearing both targets makes opening a new detail form the default until a caller assigns
        ' one.
        mobjReturnControl = Nothing
        Me.ReturnForm = Nothing

        Call Me.SetupColumnHeaders()

        ' Lets OnActivated focus the list name box on the first activation only.
        mbActivated = False
        Modified = False
        Call UpdateUI()

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwResults
            ' Clearing first lets Search call this before each rebind without duplicating columns.
            .TFClear()
            .TFAddColumn("DistributionListName", "List Name", 200, HorizontalAlignment.Left, "")
            .TFAddColumn("NumberOfRecipients", "# of Recipients", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
        End With

    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        Call Me.OpenDistributionList()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Example: with fraMain.Left = 8 and a client width of 600, the frame becomes 584
            ' wide; below the minimum size the layout is left alone.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                lnkFind.Left = tflvwResults.Left + tflvwResults.Width - lnkFind.Width
                lnkCancel.Left = lnkFind.Left
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Keeps the frame 8 pixels above the client bottom and the list's bottom 8 pixels
                ' inside the frame.
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If

        Catch excep As Exception

        End Try

    End Sub

    Private Sub OpenDistributionList()

        Dim lngDistributionListID As Integer
        Dim frmDistributionList As frmDistributionList

        Try
            ' Tag holds the DistributionListID key column bound in Search; with no selection this
            ' throws and the empty Catch ends the method silently.
            lngDistributionListID = tflvwResults.SelectedItems(0).Tag

            If Not mobjReturnControl Is Nothing Then
                CType(mobjReturnControl, Object).DistributionListID = lngDistributionListID
                DialogResult = System.Windows.Forms.DialogResult.OK
            ElseIf ReturnForm Is Nothing Then
                frmDistributionList = New frmDistributionList
                frmDistributionList.MdiParent = pfrmMDIMain
                frmDistributionList.DistributionListID = lngDistributionListID
                ' The detail form may not keep the ID it was given; reading it back decides
                ' whether to show the form or dispose of it.
                If frmDistributionList.DistributionListID = lngDistributionListID Then
                    frmDistributionList.Show()
                Else
                    frmDistributionList.Dispose()
                End If
            Else
                CType(ReturnForm, Object).DistributionListID = lngDistributionListID
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch excep As Exception
        Finally
            frmDistributionList = Nothing
        End Try

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try
            With e
                If .KeyChar = Chr(Keys.Return) Then
                    ' And evaluates both sides; Enter only opens a list when a row is selected and
                    ' the list is enabled.
                    If tflvwResults.SelectedItems.Count <> 0 And tflvwResults.Enabled Then
                        Call OpenDistributionList()
                    End If
                End If
            End With
        Catch excep As Exception

        End Try

    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
        ' Find is the default button only while criteria are modified; a search that returns rows
        ' clears Modified and removes it.
        Me.AcceptButton = IIf(Modified = True, lnkFind, Nothing)
        ' Cancel appears only when the form is not an MDI child.
        Me.lnkCancel.Visible = Me.MdiParent Is Nothing
    End Sub

    Public Sub Search()

        Dim dsResults As DataSet
        Dim lngMaxResults As Integer

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                ' Unchecking the subscriber option passes 0 in place of the user's subscriber ID.
                dsResults = CType(.FindDistributionLists(pRequestSettings, pobjUser.CompanyID, IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), txtListName.Text, txtRecipientInfo.Text, pobjUser.UserName), DataSet)
            End With

            lngMaxResults = 0
            Try
                ' The MaxResults table is optional; any failure reading it leaves 0, which drops
                ' the "max" part of the caption.
                lngMaxResults = CInt(Nz(dsResults.Tables("MaxResults").Rows(0)("MaxResults"), 0))
            Catch excep As Exception
            End Try

            ' Example: one row with a maximum of 50 gives "Search Distribution Lists (1
            ' distribution list found, 50 max)".
            Text = ("Search Distribution Lists (" & dsResults.Tables(0).Rows.Count) & IIf(dsResults.Tables(0).Rows.Count = 1, " distribution list", " distribution lists") & " found"
            If lngMaxResults = 0 Then
                Text = Text & ")"
            Else
                Text = Text & ", " & lngMaxResults & " max)"
            End If

            With tflvwResults
                Call Me.SetupColumnHeaders()
                .SetDataTable(dsResults.Tables(0), New String() {"DistributionListID"})
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    ' Modified is reset only when rows were returned, so an empty result keeps
                    ' Find as the default button.
                    Modified = False
                    .Focus()
                End If
            End With

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not dsResults Is Nothing Then
                dsResults.Dispose()
            End If
            ' Runs even after an error, so the default button and Cancel visibility always match
            ' the final state.
            Call UpdateUI()
        End Try

    End Sub

    Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Call Me.Search()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Call Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Reset before the base handler runs, so it sees Modified as False.
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Call ClearFields(fraMain)
        ' Clearing the fields would also uncheck the scope option, so subscriber scope is restored
        ' as the default.
        optSearchInSubscriber.Checked = True
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        If mbActivated = False Then
            mbActivated = True
            txtListName.Focus()
        End If

        MyBase.OnActivated(e)

    End Sub

End Class
