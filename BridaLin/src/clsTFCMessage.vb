Imports System
Imports System.Data

''' <summary>
''' Holds the parts of one e-mail: recipient, copy, sender, subject and body strings, plus
''' attachments as a DataTable. Because the class is Serializable, the attachments table is
''' serialized along with the strings.
''' </summary>
<Serializable()> _
Public Class clsTFCMessage
    Private mstrEmailTo As String
    Private mstrEmailCC As String
    Private mstrEmailBCC As String
    Private mstrEmailFrom As String
    Private mstrEmailSubject As String
    Private mstrEmailBody As String
    Private mDataTableAttachments As DataTable

    'Column constants
    Public Const COLUMN_FILENAME As String = "FileName"
    ''' <summary>
    ''' Column names for the attachments table. This class never builds that table, so whoever fills
    ''' DataTableAttachemants must name its columns with these constants for readers that rely on
    ''' them.
    ''' </summary>
    Public Const COLUMN_FILECONTENTS As String = "FileContents"

    Public Property EmailTo() As String
        Get
            Return mstrEmailTo
        End Get
        Set(ByVal value As String)
            mstrEmailTo = value
        End Set
    End Property
    Public Property EmailCC() As String
        Get
            Return mstrEmailCC
        End Get
        Set(ByVal value As String)
            mstrEmailCC = value
        End Set
    End Property
    Public Property EmailBCC() As String
        Get
            Return mstrEmailBCC
        End Get
        Set(ByVal value As String)
            mstrEmailBCC = value
        End Set
    End Property
    Public Property EmailFrom() As String
        Get
            Return mstrEmailFrom
        End Get
        Set(ByVal value As String)
            mstrEmailFrom = value
        End Set
    End Property
    Public Property EmailSubject() As String
        Get
            Return mstrEmailSubject
        End Get
        Set(ByVal value As String)
            mstrEmailSubject = value
        End Set
    End Property
    Public Property EmailBody() As String
        Get
            Return mstrEmailBody
        End Get
        Set(ByVal value As String)
            mstrEmailBody = value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing until assigned. The same DataTable object is stored and returned, so changes
    ''' made through either reference show in both.
    ''' </summary>
    Public Property DataTableAttachemants() As DataTable
        Get
            Return mDataTableAttachments
        End Get
        Set(ByVal value As DataTable)
            mDataTableAttachments = value
        End Set
    End Property

End Class
