''' <summary>
''' Holds a single integer QuoteID, 0 until assigned, with no other state.
''' </summary>
Public Class clsQuoteDragDrop
    Dim mintQuoteID As Integer

    Public Property QuoteID() As Integer
        Get
            Return mintQuoteID
        End Get
        Set(ByVal Value As Integer)
            mintQuoteID = Value
        End Set
    End Property
End Class
