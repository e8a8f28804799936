''' <summary>
''' An empty class with no members, so it adds no behavior.
''' </summary>
Public Class AssettaDataGridCombo

End Class
