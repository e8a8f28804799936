' Stand-in for the Microsoft.VisualBasic.PowerPacks line shapes the designers use: a container control
' that draws the lines placed on it. Written from the designers' calls (frmAuditInvoice).
Imports System.ComponentModel

Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Inherits Component

        Public Property Name As String

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            g.DrawLine(SystemPens.ControlText, X1, Y1, X2, Y2)
        End Sub
    End Class

    ''' <summary>The shapes of a container; disposing it only empties it, the shapes stay alive.</summary>
    Public Class ShapeCollection
        Inherits List(Of Shape)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
        End Sub
    End Class

    ''' <summary>Sits behind the other controls of its parent and paints its shapes in its own coordinates.</summary>
    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each objShape As Shape In Shapes
                objShape.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
