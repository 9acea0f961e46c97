' Stands in for the SourceGrid cell controllers (namespace SourceGrid.Cells.Controllers): objects
' attached to cells that the grid calls on the mouse events of those cells.
Imports System.Windows.Forms

Namespace SourceGrid.Cells.Controllers

    Public Class ControllerContainer
        Friend ReadOnly Elenco As New List(Of ControllerBase)

        Public Sub AddController(controller As ControllerBase)
            If Not Elenco.Contains(controller) Then Elenco.Add(controller)
        End Sub
    End Class

    ''' <summary>Base of the controllers. The grid calls OnMouseEnter/OnMouseLeave as the mouse
    ''' crosses cells, OnMouseUp on a release over a cell, then OnClick when a left press and
    ''' release happened on the same cell; by then the cell is the grid's active position.
    ''' e carries coordinates relative to the grid.</summary>
    Public MustInherit Class ControllerBase
        Public Overridable Sub OnMouseUp(sender As CellContext, e As MouseEventArgs)
        End Sub

        Public Overridable Sub OnMouseEnter(sender As CellContext, e As EventArgs)
        End Sub

        Public Overridable Sub OnMouseLeave(sender As CellContext, e As EventArgs)
        End Sub

        Public Overridable Sub OnClick(sender As CellContext, e As EventArgs)
        End Sub
    End Class

    ''' <summary>Raises Executed when its cell is clicked.</summary>
    Public Class Button
        Inherits ControllerBase

        Public Event Executed As EventHandler

        Public Overrides Sub OnClick(sender As CellContext, e As EventArgs)
            RaiseEvent Executed(sender, e)
        End Sub
    End Class

    ''' <summary>Shows the cell's ToolTipText while the mouse is over the cell.</summary>
    Public Class ToolTipText
        Inherits ControllerBase

        Public Property ToolTipIcon As ToolTipIcon
        Public Property ToolTipTitle As String = ""
        Public Property IsBalloon As Boolean

        Public Overrides Sub OnMouseEnter(sender As CellContext, e As EventArgs)
            Dim t = sender.Grid.Suggerimento
            t.ToolTipIcon = ToolTipIcon
            t.ToolTipTitle = ToolTipTitle
            t.IsBalloon = IsBalloon
            t.SetToolTip(sender.Grid, sender.Cell.ToolTipText)
        End Sub

        Public Overrides Sub OnMouseLeave(sender As CellContext, e As EventArgs)
            sender.Grid.Suggerimento.SetToolTip(sender.Grid, "")
        End Sub
    End Class

    ''' <summary>Shows a mouse cursor over the cell, from the moment the mouse enters it when
    ''' applyOnMouseEnter is set; the grid's default cursor comes back when it leaves.</summary>
    Public Class MouseCursor
        Inherits ControllerBase

        Private ReadOnly cursore As Cursor
        Private ReadOnly allEntrata As Boolean

        Public Sub New(cursor As Cursor, applyOnMouseEnter As Boolean)
            cursore = cursor
            allEntrata = applyOnMouseEnter
        End Sub

        Public Overrides Sub OnMouseEnter(sender As CellContext, e As EventArgs)
            If allEntrata Then sender.Grid.Cursor = cursore
        End Sub

        Public Overrides Sub OnMouseLeave(sender As CellContext, e As EventArgs)
            sender.Grid.Cursor = Cursors.Default
        End Sub
    End Class

End Namespace
