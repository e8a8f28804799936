' Stand-in for Microsoft.VisualBasic.PowerPacks line shapes (skeleton; see README).
Namespace Global.Microsoft.VisualBasic.PowerPacks
Public Class ShapeContainer : Inherits Control
End Class
Public Class LineShape : Inherits System.ComponentModel.Component
End Class
End Namespace
