Namespace DataGridTextBoxCombo
Public Class DataGridComboBoxColumn : Inherits DataGridTextBoxColumn
Public ColumnComboBox As NoKeyUpCombo
End Class
End Namespace
