Option Compare Text
Option Strict Off
Option Explicit On

Imports TFConnect.TFDALSQL

Public Class ctlTFTextBoxWithBrowse
    Inherits System.Windows.Forms.UserControl
	
    Public Event ValueChanged As System.EventHandler
	
	Private mfrmReturnForm As Form
    Private mstrBrowseButtonType As String
	'The following Boolean variable indicates that the Value property is currently being populating,
	'so the changed event of the textbox should not fire a ValueChanged event of its own.
	Private mbPopulating As Boolean
	
	Public Property Value() As Object
        Get
            Value = Me.txtValue.Text

        End Get
        Set(ByVal Value As Object)
			'Set a Boolean value so that the textchanged event will not process.
			mbPopulating = True
			
            Me.txtValue.Text = Value
			
			'Turn the Boolean off again.
			mbPopulating = False

        End Set
    End Property

    Public Property ReturnForm() As Form
        Get
            ReturnForm = mfrmReturnForm

        End Get
        Set(ByVal Value As Form)
            mfrmReturnForm = Value

        End Set
    End Property

    Public Property BrowseButtonType() As Object
        Get
            BrowseButtonType = mstrBrowseButtonType

        End Get
        Set(ByVal Value As Object)
            Try

                ' "Contact" is the only accepted type. Any other value throws and keeps the
                ' previous type.
                If Value = "Contact" Then

                    mstrBrowseButtonType = Value

                Else
                    Throw New Exception("Invalid browse type specified: " & Value)

                End If

            Catch ex As Exception
                Throw ex

            End Try


        End Set
    End Property

	Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
		
		'Only fire the ValueChanged event if we are not currently poulating the values.
		If (mbPopulating = False) Then
			RaiseEvent ValueChanged(Me, New System.EventArgs)
		End If
		
	End Sub

	
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' This keeps a 3-pixel gap and pins the button to the right edge. At width 150 with a
            ' 24-pixel button, the text box is 123 wide and the button's Left is 126. Errors here
            ' are ignored.
            Me.txtValue.Width = Me.Width - Me.cmdBrowse.Width - 3
            Me.cmdBrowse.Left = Me.Width - Me.cmdBrowse.Width
        Catch ex As Exception
        End Try
        
	End Sub
	
	Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
		
        Try

            ' If no browse type was set, clicking does nothing.
            If mstrBrowseButtonType = "Contact" Then
                Dim objContactSearch As New frmContactSearch
                objContactSearch.ReturnForm = mfrmReturnForm

                ' The search opens modally, owned by pfrmMDIMain, and receives ReturnForm as set
                ' on this control.
                Call objContactSearch.ShowDialog(pfrmMDIMain)
                objContactSearch.Dispose()
            End If
 
        Catch ex As Exception
            Throw ex

        End Try
		
	End Sub


End Class
