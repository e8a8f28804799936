' Shows one system message: the caller sets Author, Subject, Message and MessageDate, then calls
' DisplayData to copy them into the text boxes. Changing a property later does not update the
' screen until DisplayData runs again.
Option Strict On
Option Explicit On

Public Class frmSystemMessage
    Inherits frmTFBase

    Private mstrAuthor As String
    Private mstrSubject As String
    Private mstrMessage As String
    ''' <summary>
    ''' If never set, this keeps Date's default value, which DisplayData still formats and shows.
    ''' </summary>
    Private mdtmMessageDate As Date

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#Region "Public Properties"
    Public Property Author() As String
        Get
            Return mstrAuthor
        End Get
        Set(ByVal Value As String)
            mstrAuthor = Value
        End Set
    End Property
    Public Property Subject() As String
        Get
            Return mstrSubject
        End Get
        Set(ByVal Value As String)
            mstrSubject = Value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return mstrMessage
        End Get
        Set(ByVal Value As String)
            mstrMessage = Value
        End Set
    End Property
    Public Property MessageDate() As Date
        Get
            Return mdtmMessageDate
        End Get
        Set(ByVal Value As Date)
            mdtmMessageDate = Value
        End Set
    End Property
#End Region
#Region "Public Methods"

    Public Sub DisplayData()
        Try
            With Me
                .txtSubject.Text = Subject
                .txtAuthor.Text = Author
                ' Shows only the date, in the current culture's short format, so any time of day
                ' is dropped.
                .txtMessageDate.Text = MessageDate.ToShortDateString
                .txtMessage.Text = Message
            End With
        Catch ex As Exception
            ' A failure while filling the boxes goes to ShowErrorMsg instead of reaching the
            ' caller.
            ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

    Private Sub lnkTest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTest.LinkClicked
        Try

            ' Throws on purpose so the link runs the same ShowErrorMsg path that DisplayData uses.
            Throw New System.Exception("This is a test exception")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
