' Search dialog for picking a TFConnector record. The Find link sends the trimmed criteria text
' boxes to the remote ITFConnectors service and loads the first returned table into tflvwResults.
' Activating a row, or pressing Enter on a selection, writes that row's Tag to
' ReturnForm.TFConnector and sets DialogResult to OK. Assigning the TFConnector property first
' pre-fills the code box and searches at once.
Option Compare Text
Option Explicit On

Public Class frmTFConnectorSearch
	Inherits frmTFBase

	''' <summary>
	''' Trimmed value of the last TFConnector assignment; it is read only to decide whether that
	''' assignment triggers a search.
	''' </summary>
	Private mstrTFConnector As String

	Public Sub New()

		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Call InitializeForm()

    End Sub

	''' <summary>
	''' Runs the Find handler directly, building click arguments from lnkFind's first link, so
	''' lnkFind must have at least one link.
	''' </summary>
	Public Sub Search()

		' Perform the Find Here
        Call lnkFind_LinkClicked(lnkFind, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))

	End Sub

	Public WriteOnly Property TFConnector() As String
		Set(ByVal Value As String)


			' The box is filled because the search reads its criteria from the text boxes, not
			' this field; "  A12 " becomes "A12", and an all-blank value skips the search.
			txtTFConnector.Text = Trim(Value)
			mstrTFConnector = Trim(Value)

			' If we have a contact code then perform a search, otherwise there
			' is no point in having an initial search for no criteria.
			If mstrTFConnector <> "" Then
                Call lnkFind_LinkClicked(lnkFind, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))
			End If

		End Set
	End Property

	Private Sub InitializeForm()

		' *** Base Form Setup ***
		Call TFInitializeForm()

		' *** Form Control Setup ***
		Call SetupColumnHeaders()

	End Sub

	Private Sub SetupColumnHeaders()

		' *** setup the column headers for the contactled listview ***
		With tflvwResults
			' Clearing first lets this run before every search without stacking duplicate columns.
			Call .TFClear()
			Call .TFAddColumn("TFConnector", "TFConnector", 80, HorizontalAlignment.Left, "")
            Call .TFAddColumn("ContactName", "Name", 150, HorizontalAlignment.Left, "")
            Call .TFAddColumn("ContactStreet", "Street", 150, HorizontalAlignment.Left, "")
            Call .TFAddColumn("ContactCity", "City", 80, HorizontalAlignment.Left, "")
            Call .TFAddColumn("ContactState", "State/Locale", 80, HorizontalAlignment.Left, "")
            Call .TFAddColumn("ContactZip", "Zip/Post", 80, HorizontalAlignment.Left, "")
		End With
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

		Try

			MyBase.OnResize(e)

			' Layout only adjusts at or above the minimum size, keeping equal margins: a 600 wide
			' client with fraMain.Left of 8 gives a 584 wide frame.
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
				tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)

				' Find is right-aligned 8 pixels inside the frame, and Cancel shares its left
				' edge.
				lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
				lnkCancel.Left = lnkFind.Left
			End If
			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - (fraMain.Top * 2)
				' The list fills the frame down to an 8 pixel bottom margin.
				tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
			End If

		Catch ex As Exception
		End Try

	End Sub

	Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
		Call OpenTFConnector()
	End Sub

	Private Sub OpenTFConnector()

		' *** open the currently selected contact ***

		Try

			' Exits silently unless there is a caller form and exactly one row is selected.
			If ReturnForm Is Nothing Then Exit Sub
			If tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

			ReturnForm.TFConnector = tflvwResults.SelectedItems(0).Tag
			DialogResult = DialogResult.OK

		Catch ex As Exception
			' *** Error Occured ***
			Call ShowErrorMsg(ex, False)
		End Try

	End Sub
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try

            ' Chr(13) is Enter; OpenTFConnector still rejects multiple selections.
            If e.KeyChar = Chr(13) Then
                If tflvwResults.SelectedItems.Count <> 0 And tflvwResults.Enabled = True Then
                    Call OpenTFConnector()
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
    Public Overrides Sub UpdateUI()

        Try

            MyBase.UpdateUI()

            ' Find is the accept button only while the criteria are modified, so Enter after a
            ' successful search opens a row instead of searching again.
            AcceptButton = IIf(MyBase.Modified = True, lnkFind, Nothing)

            ' Cancel shows only when the form is not an MDI child.
            lnkCancel.Visible = (MdiParent Is Nothing)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

        Dim dTable As DataTable

        Try

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            ' The service is resolved by type name through the remoting helper; the two zero
            ' arguments are passed unchanged.
            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ITFConnectors,BridaLin")), BridaLin.ITFConnectors)
                dTable = .FindTFConnectors(pRequestSettings, 0, 0, Trim(txtTFConnector.Text), Trim(txtName.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), Trim(txtCountry.Text), Trim(txtPhone.Text), Trim(txtMCNumber.Text)).Tables(0)
            End With

            With tflvwResults

                Call SetupColumnHeaders()

                Call .SetDataTable(dTable, New String() {"TFConnector"})

                ' Hightlight the first item
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    ' Modified is cleared only when rows came back, so an empty result leaves Find
                    ' as the accept button.
                    MyBase.Modified = False
                    .Focus()
                End If

            End With

        Catch ex As Exception
            ' *** Error Occured ***
            Call ShowErrorMsg(ex, False)

        Finally
            ' Runs even when the query fails, so the wait cursor is always reset and the UI
            ' refreshed; dTable stays Nothing if the call threw.
            If Not dTable Is Nothing Then dTable.Dispose()
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Call UpdateUI()
        End Try

    End Sub
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Call Me.Close()
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Cleared before the base closing logic runs, so that logic sees an unmodified form.
        Modified = False

        MyBase.OnClosing(e)

    End Sub
End Class
