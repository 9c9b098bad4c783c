''' <summary>
''' The map table's grid (Form2). Every member the table uses is DataGridView's own.
''' </summary>
Public Class DataGridViewUserControl
    Inherits DataGridView
End Class
