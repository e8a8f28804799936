Imports System.Data

Public Class clsReportParameter
    Private mstrParameterName As String
    Private mstrParameterValue As String
    Private mstrParameterType As String

    ''' <summary>
    ''' Builds a DataSet named "ReportParameters" holding one table, "Parameters", with string
    ''' columns Name, Value and Type. It adds one row per collection item in enumeration order, so
    ''' an empty collection yields the table with no rows. The collection is only read, although it
    ''' is passed ByRef.
    ''' </summary>
    Public Shared Function GetReportParametersDataSet(ByRef colParameters As Collection) As DataSet
        Dim dsParameters As DataSet
        Dim dtParameters As DataTable
        Dim drParameters As DataRow
        Dim objParameter As clsReportParameter

        dsParameters = New DataSet("ReportParameters")
        dsParameters.Tables.Add("Parameters")
        dtParameters = dsParameters.Tables(0)
        dtParameters.Columns.Add("Name", Type.GetType("System.String"))
        dtParameters.Columns.Add("Value", Type.GetType("System.String"))
        dtParameters.Columns.Add("Type", Type.GetType("System.String"))

        'Add the parameter collection to the parameters dataset
        For Each objParameter In colParameters
            ' The loop variable's type casts each item to clsReportParameter, so any other object
            ' in the collection throws InvalidCastException partway through, after earlier rows
            ' were added.
            drParameters = dtParameters.NewRow
            drParameters("Name") = objParameter.ParameterName
            drParameters("Value") = objParameter.ParameterValue
            drParameters("Type") = objParameter.ParameterType
            dtParameters.Rows.Add(drParameters)
        Next

        Return dsParameters
    End Function


    Public Property ParameterName() As String
        Get
            Return mstrParameterName
        End Get
        Set(ByVal Value As String)
            mstrParameterName = Value
        End Set
    End Property

    Public Property ParameterValue() As String
        Get
            Return mstrParameterValue
        End Get
        Set(ByVal Value As String)
            mstrParameterValue = Value
        End Set
    End Property

    Public Property ParameterType() As String
        Get
            Return mstrParameterType
        End Get
        Set(ByVal Value As String)
            mstrParameterType = Value
        End Set
    End Property


    ''' <summary>
    ''' This is the only constructor, so every parameter is created with all three values supplied
    ''' at once.
    ''' </summary>
    Public Sub New(ByVal strName As String, ByVal strValue As String, ByVal strType As String)
        mstrParameterName = strName
        mstrParameterValue = strValue
        mstrParameterType = strType
    End Sub
End Class
