' Stand-in for the accounting program's qbXML request processor (skeleton; see README).
Namespace Global.QBXMLRP2Lib
Public Class RequestProcessor2
End Class
End Namespace
