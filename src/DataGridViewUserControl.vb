''' <summary>
''' The map table's grid (Form2). Every member the table uses is DataGridView's own; the
''' overrides below raise, under Mono, the events that Mono's grid leaves out.
''' </summary>
Public Class DataGridViewUserControl
    Inherits DataGridView

    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' DataGridView's CellMouseClick, raised again here so that header clicks can reach the
    ''' table under Mono too.
    ''' </summary>
    Public Shadows Event CellMouseClick As DataGridViewCellMouseEventHandler

    Protected Overrides Sub OnCellMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
        MyBase.OnCellMouseClick(e)
        RaiseEvent CellMouseClick(Me, e)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        ' Mono raises no CellMouseClick for a header click (and throws if asked to): raise it here.
        If Not OnMono Then Exit Sub
        Dim hit As HitTestInfo = HitTest(e.X, e.Y)
        If hit.Type = DataGridViewHitTestType.ColumnHeader Or hit.Type = DataGridViewHitTestType.RowHeader Or hit.Type = DataGridViewHitTestType.TopLeftHeader Then
            Dim cell As Rectangle = GetCellDisplayRectangle(hit.ColumnIndex, hit.RowIndex, False)
            RaiseEvent CellMouseClick(Me, New DataGridViewCellMouseEventArgs(hit.ColumnIndex, hit.RowIndex, e.X - cell.X, e.Y - cell.Y, e))
        End If
    End Sub

    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        MyBase.OnCellValidating(e)
        ' Mono never raises CellParsing (nor marks the cell dirty): raise it once a changed value has
        ' passed validation, before the grid stores it.
        If OnMono AndAlso Not e.Cancel AndAlso IsCurrentCellInEditMode AndAlso CType(EditingControl, IDataGridViewEditingControl).EditingControlValueChanged Then
            OnCellParsing(New DataGridViewCellParsingEventArgs(e.RowIndex, e.ColumnIndex, e.FormattedValue, Columns(e.ColumnIndex).ValueType, CurrentCell.InheritedStyle))
        End If
    End Sub

End Class
