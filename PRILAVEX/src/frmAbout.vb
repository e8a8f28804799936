''' <summary>
''' The program's name and version. With ShowLogin it is also the login dialog that Main shows
''' first: OK logs in through InitializeApplication, Cancel ends the program.
''' </summary>
Public Class frmAbout
    Inherits frmTFBase

    Private mbShowLogin As Boolean
    Private mbShowBorder As Boolean

#Region "Form"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        lblProductName.Text = pstrApplicationName
        lblVersion.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        ShowLogin = False
    End Sub

    Public Property ShowLogin() As Boolean
        Get
            Return mbShowLogin
        End Get
        Set(ByVal Value As Boolean)
            mbShowLogin = Value
            fraLogin.Visible = Value
            cmdCancel.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Draws a line around a form shown without a border.
    ''' </summary>
    Public Property ShowBorder() As Boolean
        Get
            Return mbShowBorder
        End Get
        Set(ByVal Value As Boolean)
            mbShowBorder = Value
            Me.Invalidate()
        End Set
    End Property

    Public Sub SetStatus(ByVal strMessage As String)
        lblStatus.Text = strMessage
        lblStatus.Refresh()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If mbShowBorder Then e.Graphics.DrawRectangle(System.Drawing.SystemPens.ControlDark, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If Not mbShowLogin Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        ' A failed login leaves the dialog open for another try.
        Try
            Me.Cursor = Cursors.WaitCursor
            SetStatus("Logging in...")
            If basMain.InitializeApplication(txtUserName.Text, txtPassword.Text) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                SetStatus("")
            End If
        Catch ex As Exception
            SetStatus(GetErrorMsgText(ex))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
