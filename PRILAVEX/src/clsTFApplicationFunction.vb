''' <summary>
''' Holds a function's name with enabled and visible flags and copies flag changes onto a linked
''' menu item and button item. Both are late-bound Objects, so their Text, Enabled and Visible
''' members are resolved at run time.
''' </summary>
Public Class clsTFApplicationFunction
    Private mstrFunctionName As String = ""
    Private mbVisible As Boolean
    Private mbEnabled As Boolean = False
    Private mobjMenuItem As Object
    Private mobjButtonItem As Object

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Visible is not set here, so it stays False and the menu item is left untouched until Visible
    ''' is assigned.
    ''' </summary>
    Public Sub New(ByVal strFunctionName As String, ByVal bEnabled As Boolean, ByRef objMenuItem As Object)
        mstrFunctionName = strFunctionName
        mbEnabled = bEnabled
        mobjMenuItem = objMenuItem
    End Sub

    ''' <summary>
    ''' A button attached later picks up the flags only on the next Enabled or Visible assignment.
    ''' </summary>
    Public Sub SetButtonItem(ByRef obj As Object)
        mobjButtonItem = obj
    End Sub

    Public Property FunctionName() As String
        Get
            Return mstrFunctionName
        End Get
        Set(ByVal Value As String)
            mstrFunctionName = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike Enabled and Visible, MenuText does not check for a missing menu item, so it works
    ''' only after the three-argument constructor has supplied one.
    ''' </summary>
    Public Property MenuText() As String
        Get
            Return mobjMenuItem.Text
        End Get
        Set(ByVal Value As String)
            mobjMenuItem.text = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return mbEnabled
        End Get
        Set(ByVal Value As Boolean)
            mbEnabled = Value
            If Not mobjMenuItem Is Nothing Then
                mobjMenuItem.enabled = mbEnabled
            End If
            If Not mobjButtonItem Is Nothing Then
                mobjButtonItem.Enabled = mbEnabled
            End If
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return mbVisible
        End Get
        Set(ByVal Value As Boolean)
            mbVisible = Value
            If Not (mobjMenuItem Is Nothing) Then
                mobjMenuItem.Visible = mbVisible
            End If
            If Not mobjButtonItem Is Nothing Then
                mobjButtonItem.Visible = mbVisible
            End If
        End Set
    End Property
End Class
