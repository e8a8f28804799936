Imports System
Imports System.Data
Imports System.Text
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Describes one filter condition (column, data type, operator and values), with GetXML and
''' CreateFromXML converting an instance to XML text and back through XmlSerializer.
''' </summary>
Public Class clsQueryFilter
    'Private members matching XML schema
    Private mstrQueryFilterContext As String
    Private mstrQueryFilterGroupName As String
    Private mstrQueryFilterCategory As String
    Private mstrQueryFilterDescription As String
    Private mstrColumnName As String
    Private mstrColumnDescription As String
    ''' <summary>
    ''' Defaults to fdtText, the zero member, when never assigned.
    ''' </summary>
    Private mfdtColumnDataType As FilterDataType
    Private mstrColumnLookupQuery As String
    Private mstrOperator As String
    Private mstrOperatorDescription As String
    ''' <summary>
    ''' Holds several values for operators such as IN or BETWEEN. It is replaced as a whole through
    ''' Value and never resized here.
    ''' </summary>
    Private mobjValue() As Object
    ''' <summary>
    ''' Only the ColumnDataType setter writes this field. It stays Nothing until that setter runs,
    ''' even though the data type already reads as fdtText.
    ''' </summary>
    Private mstrOperatorsAllowed As String
    Private mstrToolTip As String

    'Private members not in XML schema
    Private mbIsVisible As Boolean
    Private mbIsRequired As Boolean

    Public Enum FilterDataType
        fdtText
        fdtDate
        fdtNumber
        fdtBoolean
    End Enum

    ''' <summary>
    ''' A fresh UTF8Encoding decodes every byte, so a byte-order mark at the start of the array
    ''' survives as a leading U+FEFF character in the string.
    ''' </summary>
    Private Shared Function UTF8ByteArrayToString(ByVal characters() As Byte) As String

        Dim encoding As New System.Text.UTF8Encoding()
        Return encoding.GetString(characters)

    End Function
    Private Shared Function StringToUTF8ByteArray(ByVal pXmlString As String) As Byte()

        Dim encoding As New System.Text.UTF8Encoding()
        Return encoding.GetBytes(pXmlString)

    End Function

    ''' <summary>
    ''' Serializes the runtime type, so a subclass instance is written with its own members.
    ''' XmlSerializer writes only public read/write properties, which leaves OperatorsAllowed out of
    ''' the XML.
    ''' </summary>
    Public Function GetXML() As String
        Dim ms As MemoryStream = New MemoryStream()

        ' Create the serializer for this type.
        Dim s As XmlSerializer = _
                New XmlSerializer(Me.GetType())

        ' Create the writer.
        Dim w As XmlTextWriter = New XmlTextWriter(ms, Encoding.UTF8)

        ' Serialize the configuration item.
        s.Serialize(w, Me)
        ms = CType(w.BaseStream, MemoryStream)

        ' The writer was created with Encoding.UTF8, so the stream starts with that encoding's
        ' byte-order mark, and UTF8ByteArrayToString keeps it. CreateFromXML turns the string back
        ' into the same bytes, so the round trip still parses.
        Return UTF8ByteArrayToString(ms.ToArray())

    End Function
    ''' <summary>
    ''' The type is looked up by the fixed name "BridaLin.clsQueryFilter,BridaLin". If no type with
    ''' that name exists in an assembly named BridaLin, Type.GetType returns Nothing and
    ''' constructing the XmlSerializer throws.
    ''' </summary>
    Public Shared Function CreateFromXML(ByVal pXmlizedString As String) As clsQueryFilter

        Dim xs As XmlSerializer = New XmlSerializer(System.Type.GetType("BridaLin.clsQueryFilter,BridaLin"))
        Dim memoryStream As MemoryStream = New MemoryStream(StringToUTF8ByteArray(pXmlizedString))
        Dim xmlTextWriter As XmlTextWriter = New XmlTextWriter(memoryStream, System.Text.Encoding.UTF8)
        ' Deserializes directly from the byte stream, so the reader detects the encoding itself.
        ' ColumnDataType is assigned through its setter during this step, which rebuilds
        ' OperatorsAllowed even though that value was never in the XML.
        Return CType(xs.Deserialize(memoryStream), clsQueryFilter)

    End Function


    Public Property QueryFilterContext() As String
        Get
            Return mstrQueryFilterContext
        End Get
        Set(ByVal value As String)
            mstrQueryFilterContext = value
        End Set
    End Property
    Public Property QueryFilterGroupName() As String
        Get
            Return mstrQueryFilterGroupName
        End Get
        Set(ByVal value As String)
            mstrQueryFilterGroupName = value
        End Set
    End Property
    Public Property QueryFilterCategory() As String
        Get
            Return mstrQueryFilterCategory
        End Get
        Set(ByVal value As String)
            mstrQueryFilterCategory = value
        End Set
    End Property
    Public Property QueryFilterDescription() As String
        Get
            Return mstrQueryFilterDescription
        End Get
        Set(ByVal value As String)
            mstrQueryFilterDescription = value
        End Set
    End Property
    Public Property ColumnName() As String
        Get
            Return mstrColumnName
        End Get
        Set(ByVal value As String)
            mstrColumnName = value
        End Set
    End Property
    Public Property ColumnDescription() As String
        Get
            Return mstrColumnDescription
        End Get
        Set(ByVal value As String)
            mstrColumnDescription = value
        End Set
    End Property
    Public Property ColumnDataType() As FilterDataType
        Get
            Return mfdtColumnDataType
        End Get
        Set(ByVal Value As FilterDataType)
            mfdtColumnDataType = Value

            ' Example: fdtNumber or fdtDate give "=,!=,>,>=,<,<=,IN,NOT IN,BETWEEN", fdtBoolean
            ' gives "=", and fdtText falls to Case Else and gives "".
            Select Case mfdtColumnDataType
                Case FilterDataType.fdtBoolean
                    mstrOperatorsAllowed = "="
                Case FilterDataType.fdtDate
                    mstrOperatorsAllowed = "=,!=,>,>=,<,<=,IN,NOT IN,BETWEEN"
                Case FilterDataType.fdtNumber
                    mstrOperatorsAllowed = "=,!=,>,>=,<,<=,IN,NOT IN,BETWEEN"
                Case Else
                    mstrOperatorsAllowed = ""
            End Select
        End Set
    End Property
    Public Property ColumnLookupQuery() As String
        Get
            Return mstrColumnLookupQuery
        End Get
        Set(ByVal value As String)
            mstrColumnLookupQuery = value
        End Set
    End Property
    Public Property Value() As Object()
        Get
            Return mobjValue
        End Get
        Set(ByVal value As Object())
            mobjValue = value
        End Set
    End Property
    ''' <summary>
    ''' Brackets are needed because Operator is a VB keyword. Nothing here checks the value against
    ''' OperatorsAllowed.
    ''' </summary>
    Public Property [Operator]() As String
        Get
            Return mstrOperator
        End Get
        Set(ByVal value As String)
            mstrOperator = value
        End Set
    End Property
    Public Property OperatorDescription() As String
        Get
            Return mstrOperatorDescription
        End Get
        Set(ByVal value As String)
            mstrOperatorDescription = value
        End Set
    End Property
    Public ReadOnly Property OperatorsAllowed() As String
        Get
            Return mstrOperatorsAllowed
        End Get
    End Property
    Public Property ToolTip() As String
        Get
            Return mstrToolTip
        End Get
        Set(ByVal value As String)
            mstrToolTip = value
        End Set
    End Property

    Public Property IsVisible() As Boolean
        Get
            Return mbIsVisible
        End Get
        Set(ByVal value As Boolean)
            mbIsVisible = value
        End Set
    End Property
    Public Property IsRequired() As Boolean
        Get
            Return mbIsRequired
        End Get
        Set(ByVal value As Boolean)
            mbIsRequired = value
        End Set
    End Property

End Class
