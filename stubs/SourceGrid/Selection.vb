' Stands in for the SourceGrid selection (namespace SourceGrid.Selection): the focused cell and the
' selected cells of a grid.
Namespace SourceGrid.Selection

    Public Class SelectionBase
        Private ReadOnly griglia As GridVirtual
        Private ReadOnly selezionate As New List(Of Position)
        Private attiva As Position = Position.Empty

        Friend Sub New(grid As GridVirtual)
            griglia = grid
        End Sub

        ''' <summary>The focused cell: the last one clicked or given to Focus.</summary>
        Public ReadOnly Property ActivePosition As Position
            Get
                Return attiva
            End Get
        End Property

        Public Sub Focus(position As Position, resetSelection As Boolean)
            attiva = position
            If resetSelection Then selezionate.Clear()
            SelectCell(position, True)
        End Sub

        Public Sub SelectCell(position As Position, [select] As Boolean)
            selezionate.Remove(position)
            If [select] Then selezionate.Add(position)
            griglia.Aggiorna(False)
        End Sub

        Friend Sub Reset()
            attiva = Position.Empty
            selezionate.Clear()
        End Sub

        ''' <summary>Whether a cell is drawn as selected: the cell itself, or in Row mode any
        ''' cell of a selected row.</summary>
        Friend Function Evidenziata(row As Integer, col As Integer) As Boolean
            If griglia.SelectionMode = GridSelectionMode.Row Then Return selezionate.Any(Function(p) p.Row = row)
            Return selezionate.Contains(New Position(row, col))
        End Function
    End Class

End Namespace
