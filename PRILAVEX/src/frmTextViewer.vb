Public Class frmTextViewer

#Region "Constructors"

	Public Sub New()

		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub

#End Region

    ''' <summary>
    ''' This replaces the whole contents.
    ''' </summary>
    Public Sub SetText(ByVal str As String)
        Me.txtMain.Text = str

    End Sub


    Private Sub InitializeForm()
        Call TFInitializeForm() 'Sets form to Transportation Font and Color scheme

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			' The text box fills the entire client area.
			Me.txtMain.Width = Me.ClientSize.Width
			Me.txtMain.Height = Me.ClientSize.Height
		Catch
		End Try
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		' Edits made in the preview are never treated as unsaved changes.
		Me.Modified = False
		MyBase.OnClosing(e)
	End Sub

End Class
