' Lets the user search trailers by number and description, either company-wide or limited to the
' user's subscriber, and then open or return the chosen trailer. Setting TrailerNumber or calling
' Search runs the same handler as clicking Find. That handler queries a remote trailers service
' and fills the list, with TrailerID passed as the key column. Activating an item or pressing
' Enter calls OpenTrailer. The Modified flag controls whether Enter acts as Find: it is cleared
' once results appear, and UpdateUI reapplies the choice after every search.
Option Compare Text

Public Class frmTrailerSearch
	Inherits PRILAVEX.frmTFBase

	Private mstrTrailerNumber As String

#Region " InitializeComponent "
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call.
		InitializeForm()

	End Sub

#End Region

#Region " Methods "

	Public Sub Search()
		' Builds click arguments from the first link of lnkFind, so the label must have at least
		' one link.
		lnkFind_LinkClicked(lnkFind, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkFind.Links.Item(0)))
	End Sub

#End Region

#Region " Properties, Public "

	Public WriteOnly Property TrailerNumber() As String
		Set(ByVal Value As String)
			txtTrailerNumber.Text = Trim(Value)
			mstrTrailerNumber = Trim(Value)

			' Only a non-blank number starts a search automatically. Trimming first means a value
			' like "  " leaves the list untouched.
			If mstrTrailerNumber <> "" Then
				lnkFind_LinkClicked(lnkFind, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkFind.Links.Item(0)))
			End If
		End Set
	End Property

#End Region

#Region " Methods, Private "

	''' <summary>
	''' Setup the search results columns
	''' </summary>
	''' <remarks></remarks>
	Private Sub SetupColumnHeaders()

		With tflvwTrailers

			'Clear out any old column headers.
			.TFClear()

			.TFAddColumn("TrailerNumber", "Number", 100, System.Windows.Forms.HorizontalAlignment.Left, "")
			.TFAddColumn("TrailerDescription", "Description", 300, System.Windows.Forms.HorizontalAlignment.Left, "")
			.TFAddColumn("Comments", "Comments", 300, System.Windows.Forms.HorizontalAlignment.Left, "")

		End With

	End Sub

	''' Double click
	''' <remarks></remarks>
	Private Sub tflvwTrailer_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwTrailers.ItemActivate
		OpenTrailer()
	End Sub

	Private Sub InitializeForm()
		TFInitializeForm()

		Me.Width = 512
		Me.Height = 288

		SetupColumnHeaders()

		Modified = False
		UpdateUI()
	End Sub

	''' <summary>
	''' Keeps controls from overlapping
	''' </summary>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			' The layout is recalculated only while the tracked size is at or above the form's
			' minimum, so shrinking further does not push controls into negative sizes.
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
				tflvwTrailers.Width = fraMain.Width - (tflvwTrailers.Left * 2)
				lnkFind.Left = tflvwTrailers.Left + tflvwTrailers.Width - lnkFind.Width
				lnkCancel.Left = lnkFind.Left
			End If

			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
				tflvwTrailers.Height = fraMain.Height - 8 - tflvwTrailers.Top
			End If

		Catch ex As Exception
			'do nothing
		End Try
	End Sub

	Private Sub OpenTrailer()
		Dim lintTrailerID As Integer
		Dim lfrmChild As frmTrailer

		Try
			' Throws if nothing is selected or the Tag is not numeric. The Catch below then skips
			' silently.
			lintTrailerID = CInt(tflvwTrailers.SelectedItems(0).Tag)

			If ReturnForm Is Nothing Then
				'Open the trailer with the selected trailerid
				lfrmChild = New frmTrailer
				lfrmChild.MdiParent = pfrmMDIMain
				lfrmChild.TrailerID = lintTrailerID
				' If the trailer form does not keep the requested ID after it is assigned, loading
				' is treated as failed and the form is discarded unshown.
				If lfrmChild.TrailerID = lintTrailerID Then
					lfrmChild.Show()
				Else
					lfrmChild.Dispose()	'Error loading Trailer 
				End If
			Else
				' When another form asked for a trailer, the ID is handed back to it instead of
				' opening a new window.
				ReturnForm.TrailerID = lintTrailerID
				Me.Close()
			End If
		Catch ex As Exception
			'do nothing
		Finally
			lfrmChild = Nothing
		End Try
	End Sub

	Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Try
			If e.KeyChar = Chr(13) Then
				If tflvwTrailers.SelectedItems.Count <> 0 And tflvwTrailers.Enabled Then
					OpenTrailer()
				End If
			End If

		Catch ex As Exception
			'do nothing
		End Try
	End Sub

	Public Overrides Sub UpdateUI()
		MyBase.UpdateUI()
		' Find is the default button only while criteria have changed, so after results load,
		' Enter falls through to OnKeyPress and opens the selection.
		Me.AcceptButton = IIf(Modified, lnkFind, Nothing)
		' Cancel is shown only when the form is not an MDI child, for example when shown
		' standalone to pick a trailer.
		lnkCancel.Visible = (Me.MdiParent Is Nothing)
	End Sub

	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		Me.Text = "Find Trailers"
		MyBase.OnClosed(e)
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		Modified = False
		MyBase.OnClosing(e)
	End Sub

#End Region

#Region " Events Add "
	Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
		Dim ldsTrailers As DataTable

		Try
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			' A subscriber ID of 0 is sent when the subscriber option is unchecked.
			ldsTrailers = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ITrailers,BridaLin")), BridaLin.ITrailers).FindTrailers(
					pRequestSettings,
					pobjUser.CompanyID,
					CInt(IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0)),
					Trim(txtTrailerNumber.Text),
					Trim(txtTrailerDescription.Text)).Tables(0)

			With tflvwTrailers
				SetupColumnHeaders()
				.SetDataTable(ldsTrailers, New String() {"TrailerID"})

				' With no results, Modified stays set, so Enter keeps triggering Find.
				If .Items.Count > 0 Then
					'Select the first item and set the focus.
					.Items.Item(0).Selected = True
					Modified = False
					.Focus()
				End If
			End With

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If Not ldsTrailers Is Nothing Then ldsTrailers.Dispose()
			' Runs even after an error, so the default button always matches the current Modified
			' state.
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Me.Close()
	End Sub
#End Region


  End Class
