' Stand-in for the GrapeCity.ActiveReports report engine (skeleton; see README).
Namespace Global.GrapeCity.ActiveReports.Document
Public Class SectionDocument
End Class
End Namespace
Namespace Global.GrapeCity.ActiveReports.Viewer.Win
Public Class Viewer : Inherits Control
End Class
End Namespace
