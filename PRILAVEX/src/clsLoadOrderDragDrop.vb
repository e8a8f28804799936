''' <summary>
''' Carries a load order ID and a load order screen ID as two plain integer properties, both 0 until
''' set, with no other state or logic.
''' </summary>
Public Class clsLoadOrderDragDrop
    Dim mintLoadOrderID As Integer
    Dim mintLoadOrderScreenID As Integer

    Public Property LoadOrderID() As Integer
        Get
            Return mintLoadOrderID
        End Get
        Set(ByVal Value As Integer)
            mintLoadOrderID = Value
        End Set
    End Property
    Public Property LoadOrderScreenID() As Integer
        Get
            Return mintLoadOrderScreenID
        End Get
        Set(ByVal Value As Integer)
            mintLoadOrderScreenID = Value
        End Set
    End Property
End Class
