' Stand-in for the outside OutlookBar control library (skeleton; see README).
Namespace Global.OutlookBar
Public Class OutlookBar : Inherits Control
Public Event ButtonClick(sender As Object, e As OutlookBarButtonClickEventArgs)
Public Event SelectedCategoryChanged(sender As Object, e As EventArgs)
End Class
Public Class OutlookBarCategory
End Class
Public Class OutlookBarButton
End Class
Public Class OutlookBarButtonClickEventArgs : Inherits EventArgs
End Class
End Namespace
