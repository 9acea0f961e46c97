' Stands in for the SourceGrid cells (namespace SourceGrid.Cells): a cell keeps a value, a view, a
' tooltip text, an image, its spans and its controllers.
Imports System.Drawing

Namespace SourceGrid.Cells

    Public Interface ICellVirtual
        Property View As Views.Cell
        Sub AddController(controller As Controllers.ControllerBase)
    End Interface

    Public Class Cell
        Implements ICellVirtual

        Friend Riga As GridRow
        Friend Colonna As GridColumn
        Private valore As Object
        Private vista As Views.Cell
        Private immagine As Image
        Private spanRighe As Integer = 1, spanColonne As Integer = 1

        Public ReadOnly Property Controller As New Controllers.ControllerContainer

        Public Sub New()
        End Sub

        Public Sub New(value As Object)
            valore = value
        End Sub

        Public Property Value As Object
            Get
                Return valore
            End Get
            Set(value As Object)
                valore = value
                Ridisegna()
            End Set
        End Property

        Public Overridable ReadOnly Property DisplayText As String
            Get
                Return Convert.ToString(valore)
            End Get
        End Property

        ''' <summary>The view set on the cell, or the view shared by every cell of its kind that
        ''' has none of its own.</summary>
        Public Property View As Views.Cell Implements ICellVirtual.View
            Get
                Return If(vista, VistaPredefinita)
            End Get
            Set(value As Views.Cell)
                vista = value
                Ridisegna()
            End Set
        End Property

        Friend Overridable ReadOnly Property VistaPredefinita As Views.Cell
            Get
                Return Views.Cell.Predefinita
            End Get
        End Property

        Public Property ToolTipText As String

        Public Property Image As Image
            Get
                Return immagine
            End Get
            Set(value As Image)
                immagine = value
                Ridisegna()
            End Set
        End Property

        ''' <summary>How many rows the cell covers from its own down.</summary>
        Public Property RowSpan As Integer
            Get
                Return spanRighe
            End Get
            Set(value As Integer)
                spanRighe = value
                Ridisegna()
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return spanColonne
            End Get
            Set(value As Integer)
                spanColonne = value
                Ridisegna()
            End Set
        End Property

        Public ReadOnly Property Row As GridRow
            Get
                Return Riga
            End Get
        End Property

        Public ReadOnly Property Column As GridColumn
            Get
                Return Colonna
            End Get
        End Property

        Public Sub AddController(controller As Controllers.ControllerBase) Implements ICellVirtual.AddController
            Me.Controller.AddController(controller)
        End Sub

        ''' <summary>What the cell itself does on a left click, before its controllers.</summary>
        Friend Overridable Sub Cliccata(ctx As CellContext)
        End Sub

        Private Sub Ridisegna()
            If Riga IsNot Nothing Then Riga.Grid.Aggiorna(False)
        End Sub
    End Class

    ''' <summary>A header cell: a click sorts the rows below it when the grid has EnableSort.</summary>
    Public Class ColumnHeader
        Inherits Cell

        Private crescente As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(value As Object)
            MyBase.New(value)
        End Sub

        Friend Overrides ReadOnly Property VistaPredefinita As Views.Cell
            Get
                Return Views.Button.Predefinita
            End Get
        End Property

        ''' <summary>Sorts the rows below the header (and below the fixed rows) by this column.</summary>
        Public Sub Sort(ascending As Boolean)
            Row.Grid.OrdinaRighe(Column.Index, ascending, Math.Max(Row.Grid.FixedRows, Row.Index + 1))
        End Sub

        Friend Overrides Sub Cliccata(ctx As CellContext)
            If Not ctx.Grid.EnableSort Then Return
            Sort(crescente)
            crescente = Not crescente
        End Sub
    End Class

    Public Class Button
        Inherits Cell

        Public Sub New(value As Object)
            MyBase.New(value)
        End Sub

        Friend Overrides ReadOnly Property VistaPredefinita As Views.Cell
            Get
                Return Views.Button.Predefinita
            End Get
        End Property
    End Class

    ''' <summary>A check box with a caption; its Value is the Boolean state, switched by a click.</summary>
    Public Class CheckBox
        Inherits Cell

        Private ReadOnly caption As String

        Public Sub New()
            MyBase.New(False)
        End Sub

        Public Sub New(caption As String, checked As Boolean)
            MyBase.New(checked)
            Me.caption = caption
        End Sub

        Public Overrides ReadOnly Property DisplayText As String
            Get
                Return caption
            End Get
        End Property

        Friend Overrides Sub Cliccata(ctx As CellContext)
            Value = Not Equals(Value, True)
        End Sub
    End Class

End Namespace
