' Stands in for the SourceGrid grid control (namespace SourceGrid): a WinForms control that keeps
' its cells in rows and columns and paints them, with fixed rows and columns, row and column spans,
' hidden lines, selection, sorting, autosize and stretch.
Imports System.Drawing
Imports System.Windows.Forms

Namespace SourceGrid

    ''' <summary>
    ''' Keeps each row's cells in a list with one slot per column, and works out line sizes lazily.
    ''' Setters mark the layout dirty through Aggiorna, and Ricalcola, run before painting, hit
    ''' testing and exporting, stretches the lines and places the scroll bars in three passes.
    ''' OnPaint calls DisegnaCelle for four clipped layers, so the fixed rows and columns stay on
    ''' top of the scrolled cells. Mouse events turn a point into a cell position with PosizioneDa
    ''' and call that cell's controllers: enter and leave as the pointer moves, mouse-up on release,
    ''' and a click only when press and release fall on the same position. Sorting and changes to
    ''' the row or column count renumber the lines and reset the selection.
    ''' </summary>
    Public Enum CellOptimizeMode
        ForRows
    End Enum

    ''' <summary>
    ''' Only Cell and Row exist in this stub; SourceGrid's GridSelectionMode also has Column.
    ''' </summary>
    Public Enum GridSelectionMode
        Cell
        Row
    End Enum

    <Flags>
    Public Enum AutoSizeMode
        EnableAutoSize = 1
        EnableStretch = 2
    End Enum

    Public Enum TrimmingMode
        ''' <summary>Text that does not fit ends with an ellipsis after the last whole word.</summary>
        Word
        None
    End Enum

    Public Structure Position
        Friend Shared ReadOnly Empty As New Position(-1, -1)
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Structure

    ''' <summary>A block of cells, both corners included.</summary>
    Public Structure Range
        Friend ReadOnly Start, [End] As Position
        Public Sub New(startRow As Integer, startCol As Integer, endRow As Integer, endCol As Integer)
            Start = New Position(startRow, startCol)
            [End] = New Position(endRow, endCol)
        End Sub
    End Structure

    ''' <summary>The cell a controller is called for, with its grid and its (span start) position.</summary>
    Public Class CellContext
        Public ReadOnly Property Grid As GridVirtual
        Public ReadOnly Property Position As Position
        Friend ReadOnly Cell As Cells.Cell
        Friend Sub New(grid As GridVirtual, position As Position, cell As Cells.Cell)
            Me.Grid = grid
            Me.Position = position
            Me.Cell = cell
        End Sub
    End Class

    ''' <summary>A row or a column of the grid.</summary>
    Public MustInherit Class GridLine
        Friend Grid As GridVirtual
        Friend Idx As Integer
        Friend Dimensione As Integer
        Private visibile As Boolean = True

        Public ReadOnly Property Index As Integer
            Get
                Return Idx
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return visibile
            End Get
            Set(value As Boolean)
                visibile = value
                Grid.Aggiorna(True)
            End Set
        End Property

        Public Property AutoSizeMode As AutoSizeMode = AutoSizeMode.EnableAutoSize Or AutoSizeMode.EnableStretch

        Protected Sub ImpostaDimensione(value As Integer)
            Dimensione = value
            Grid.Aggiorna(True)
        End Sub

        ''' <summary>The size on screen: 0 while hidden.</summary>
        Friend ReadOnly Property Effettiva As Integer
            Get
                Return If(visibile, Dimensione, 0)
            End Get
        End Property
    End Class

    Public Class GridRow
        Inherits GridLine
        ''' <summary>The cells of the row, one slot per column; Nothing where no cell is set.</summary>
        Friend ReadOnly Celle As New List(Of Cells.Cell)

        Public Property Height As Integer
            Get
                Return Dimensione
            End Get
            Set(value As Integer)
                ImpostaDimensione(value)
            End Set
        End Property
    End Class

    Public Class GridColumn
        Inherits GridLine

        Public Property Width As Integer
            Get
                Return Dimensione
            End Get
            Set(value As Integer)
                ImpostaDimensione(value)
            End Set
        End Property

        Public Property MinimalWidth As Integer
        Public Property MaximalWidth As Integer = Integer.MaxValue
    End Class

    Public MustInherit Class GridLines(Of T As GridLine)
        Implements IEnumerable(Of T)

        Friend ReadOnly Lista As New List(Of T)
        Friend ReadOnly Grid As GridVirtual

        Friend Sub New(grid As GridVirtual)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return Lista(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Public Sub Clear()
            ImpostaNumero(0)
        End Sub

        ''' <summary>Fits every line to its content; with useAutoSizeMode only the lines whose
        ''' AutoSizeMode has EnableAutoSize.</summary>
        Public Sub AutoSize(useAutoSizeMode As Boolean)
            For Each l In Lista
                If Not useAutoSizeMode OrElse (l.AutoSizeMode And AutoSizeMode.EnableAutoSize) <> 0 Then AdattaLinea(l.Idx)
            Next
        End Sub

        Public Sub AutoSizeView()
            AutoSize(True)
        End Sub

        Friend MustOverride Sub AdattaLinea(index As Integer)
        Friend MustOverride Sub ImpostaNumero(n As Integer)

        Friend Sub Rinumera()
            For i = 0 To Lista.Count - 1
                Lista(i).Idx = i
            Next
            Grid.Selection.Reset()
            Grid.Aggiorna(True)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Lista.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lista.GetEnumerator()
        End Function
    End Class

    Public Class GridRows
        Inherits GridLines(Of GridRow)

        Friend Sub New(grid As GridVirtual)
            MyBase.New(grid)
        End Sub

        Friend Overrides Sub ImpostaNumero(n As Integer)
            Do While Lista.Count < n
                Dim r As New GridRow With {.Grid = Grid, .Dimensione = Grid.Font.Height + 6}
                r.Celle.AddRange(New Cells.Cell(Grid.Columns.Count - 1) {})
                Lista.Add(r)
            Loop
            If Lista.Count > n Then Lista.RemoveRange(n, Lista.Count - n)
            Rinumera()
        End Sub

        ''' <summary>Row height = tallest single-row cell, its text wrapped at the width of the
        ''' columns it covers when its view has WordWrap.</summary>
        Friend Overrides Sub AdattaLinea(index As Integer)
            Dim h = 0
            For c = 0 To Grid.Columns.Count - 1
                Dim cella = Lista(index).Celle(c)
                If cella Is Nothing OrElse cella.RowSpan > 1 OrElse Not Grid.Columns(c).Visible Then Continue For
                Dim w = 0
                For k = c To Math.Min(c + cella.ColumnSpan, Grid.Columns.Count) - 1
                    w += Grid.Columns(k).Effettiva
                Next
                h = Math.Max(h, Grid.Misura(cella, w, cella.View.WordWrap).Height)
            Next
            If h > 0 Then Lista(index).Height = h
        End Sub
    End Class

    Public Class GridColumns
        Inherits GridLines(Of GridColumn)

        Friend Sub New(grid As GridVirtual)
            MyBase.New(grid)
        End Sub

        Friend Overrides Sub ImpostaNumero(n As Integer)
            Do While Lista.Count < n
                Lista.Add(New GridColumn With {.Grid = Grid, .Dimensione = 80})
                For Each r In Grid.Rows.Lista
                    r.Celle.Add(Nothing)
                Next
            Loop
            Do While Lista.Count > n
                Remove(Lista.Count - 1)
            Loop
            Rinumera()
        End Sub

        Public Sub Remove(index As Integer)
            Lista.RemoveAt(index)
            For Each r In Grid.Rows.Lista
                r.Celle.RemoveAt(index)
            Next
            Rinumera()
        End Sub

        Public Sub AutoSizeColumn(index As Integer)
            AdattaLinea(index)
        End Sub

        ''' <summary>Column width = widest single-column cell on one line, kept within
        ''' MinimalWidth and MaximalWidth.</summary>
        Friend Overrides Sub AdattaLinea(index As Integer)
            Dim w = 0
            For Each r In Grid.Rows.Lista
                Dim cella = r.Celle(index)
                If cella IsNot Nothing AndAlso cella.ColumnSpan = 1 AndAlso r.Visible Then w = Math.Max(w, Grid.Misura(cella, 0, False).Width)
            Next
            Dim col = Lista(index)
            If w > 0 Then col.Width = Math.Min(Math.Max(w, col.MinimalWidth), col.MaximalWidth)
        End Sub

        ''' <summary>Widens the stretchable columns so that together they fill the visible width.</summary>
        Public Sub StretchToFit()
            Dim larghezze = GridVirtual.Stira(Lista, True, Grid.AreaVisibile.Width)
            For i = 0 To Lista.Count - 1
                If Lista(i).Visible Then Lista(i).Width = larghezze(i)
            Next
        End Sub
    End Class

    ''' <summary>The control: layout, scrolling, painting and mouse handling of the cells.</summary>
    Public MustInherit Class GridVirtual
        Inherits UserControl

        Private ReadOnly barraV As New VScrollBar With {.Visible = False}
        Private ReadOnly barraH As New HScrollBar With {.Visible = False}
        Private sporco As Boolean = True
        Private dimColonne As Integer() = {}, dimRighe As Integer() = {}
        Private fixedR, fixedC As Integer
        Private modoSelezione As GridSelectionMode
        Private premuta As Position = Position.Empty
        Private sopra As CellContext
        Private suggerimentoGriglia As ToolTip
        Private Shared ReadOnly misuratore As Graphics = Graphics.FromImage(New Bitmap(1, 1))

        Public ReadOnly Property Rows As GridRows
        Public ReadOnly Property Columns As GridColumns
        Public ReadOnly Property Selection As Global.SourceGrid.Selection.SelectionBase
        Public Property EnableSort As Boolean
        Public Property OptimizeMode As CellOptimizeMode
        Public Property ToolTipText As String
        Public Property AutoStretchColumnsToFitWidth As Boolean
        Public Property AutoStretchRowsToFitHeight As Boolean

        Protected Sub New()
            Rows = New GridRows(Me)
            Columns = New GridColumns(Me)
            Selection = New Global.SourceGrid.Selection.SelectionBase(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Controls.Add(barraV)
            Controls.Add(barraH)
            AddHandler barraV.ValueChanged, Sub() Invalidate()
            AddHandler barraH.ValueChanged, Sub() Invalidate()
        End Sub

        Public Property FixedRows As Integer
            Get
                Return fixedR
            End Get
            Set(value As Integer)
                fixedR = value
                Aggiorna(True)
            End Set
        End Property

        Public Property FixedColumns As Integer
            Get
                Return fixedC
            End Get
            Set(value As Integer)
                fixedC = value
                Aggiorna(True)
            End Set
        End Property

        Public Property SelectionMode As GridSelectionMode
            Get
                Return modoSelezione
            End Get
            Set(value As GridSelectionMode)
                modoSelezione = value
                Aggiorna(False)
            End Set
        End Property

        Friend Function CellAt(row As Integer, col As Integer) As Cells.Cell
            Return Rows.Lista(row).Celle(col)
        End Function

        ''' <summary>The one tooltip window of the grid, shared by its tooltip controllers.</summary>
        Friend ReadOnly Property Suggerimento As ToolTip
            Get
                If suggerimentoGriglia Is Nothing Then suggerimentoGriglia = New ToolTip()
                Return suggerimentoGriglia
            End Get
        End Property

        Friend Sub Aggiorna(layout As Boolean)
            If layout Then sporco = True
            If IsHandleCreated Then Invalidate()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            sporco = True
            MyBase.OnSizeChanged(e)
        End Sub

        Friend Function Misura(cella As Cells.Cell, larghezza As Integer, aCapo As Boolean) As Size
            Return cella.View.Misura(misuratore, cella, Font, larghezza, aCapo)
        End Function

        ''' <summary>Line sizes as painted: hidden lines 0, and with stretch the spare room shared
        ''' among the visible lines that allow it.</summary>
        Friend Shared Function Stira(Of T As GridLine)(linee As List(Of T), stretch As Boolean, disponibile As Integer) As Integer()
            Dim s = linee.Select(Function(l) l.Effettiva).ToArray()
            Dim estendibili = Enumerable.Range(0, s.Length).Where(Function(i) s(i) > 0 AndAlso (linee(i).AutoSizeMode And Global.SourceGrid.AutoSizeMode.EnableStretch) <> 0).ToList()
            Dim avanzo = disponibile - s.Sum()
            If stretch AndAlso avanzo > 0 AndAlso estendibili.Count > 0 Then
                For k = 0 To estendibili.Count - 1
                    s(estendibili(k)) += avanzo \ estendibili.Count + If(k < avanzo Mod estendibili.Count, 1, 0)
                Next
            End If
            Return s
        End Function

        ''' <summary>The client area left to the cells once the scroll bars are placed.</summary>
        Friend ReadOnly Property AreaVisibile As Rectangle
            Get
                Ricalcola()
                Return New Rectangle(0, 0, ClientSize.Width - If(barraV.Visible, barraV.Width, 0), ClientSize.Height - If(barraH.Visible, barraH.Height, 0))
            End Get
        End Property

        ''' <summary>Line sizes for the current layout (stretch included), as painted.</summary>
        Friend Function Larghezze() As Integer()
            Ricalcola()
            Return dimColonne
        End Function

        Friend Function Altezze() As Integer()
            Ricalcola()
            Return dimRighe
        End Function

        Private Sub Ricalcola()
            If Not sporco Then Return
            sporco = False
            Dim mostraV = False, mostraH = False
            Dim aw, ah As Integer
            For passo = 1 To 3
                aw = ClientSize.Width - If(mostraV, barraV.Width, 0)
                ah = ClientSize.Height - If(mostraH, barraH.Height, 0)
                dimColonne = Stira(Columns.Lista, AutoStretchColumnsToFitWidth, aw)
                dimRighe = Stira(Rows.Lista, AutoStretchRowsToFitHeight, ah)
                mostraH = dimColonne.Sum() > aw
                mostraV = dimRighe.Sum() > ah
            Next
            Barra(barraV, mostraV, dimRighe, fixedR, ah)
            Barra(barraH, mostraH, dimColonne, fixedC, aw)
            barraV.Bounds = New Rectangle(ClientSize.Width - barraV.Width, 0, barraV.Width, ah)
            barraH.Bounds = New Rectangle(0, ClientSize.Height - barraH.Height, aw, barraH.Height)
        End Sub

        Private Shared Sub Barra(b As ScrollBar, mostra As Boolean, dimensioni As Integer(), fisse As Integer, visibile As Integer)
            Dim bloccate = dimensioni.Take(fisse).Sum()
            b.Visible = mostra
            b.Maximum = Math.Max(0, dimensioni.Sum() - bloccate - 1)
            b.LargeChange = Math.Max(1, visibile - bloccate)
            b.SmallChange = 20
            b.Value = Math.Min(b.Value, Math.Max(0, b.Maximum - b.LargeChange + 1))
            If Not mostra Then b.Value = 0
        End Sub

        ''' <summary>Where each shown line lies: index -> (position, size). Fixed lines stay put,
        ''' the others move by the scroll offset.</summary>
        Private Shared Function Mappa(dimensioni As Integer(), fisse As Integer, scostamento As Integer) As Dictionary(Of Integer, Point)
            Dim m As New Dictionary(Of Integer, Point)
            Dim pos = 0
            For i = 0 To dimensioni.Length - 1
                If dimensioni(i) > 0 Then m(i) = New Point(If(i < fisse, pos, pos - scostamento), dimensioni(i))
                pos += dimensioni(i)
            Next
            Return m
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Ricalcola()
            Dim righe = Mappa(dimRighe, fixedR, barraV.Value)
            Dim colonne = Mappa(dimColonne, fixedC, barraH.Value)
            Dim area = New Rectangle(0, 0, ClientSize.Width - If(barraV.Visible, barraV.Width, 0), ClientSize.Height - If(barraH.Visible, barraH.Height, 0))
            Dim fw = dimColonne.Take(fixedC).Sum(), fh = dimRighe.Take(fixedR).Sum()
            ' Scrolling cells first, then the fixed rows, the fixed columns and their corner on top.
            For Each z In {(False, False), (True, False), (False, True), (True, True)}
                Dim x0 = If(z.Item2, 0, fw), y0 = If(z.Item1, 0, fh)
                Dim clip = Rectangle.Intersect(area, New Rectangle(x0, y0, If(z.Item2, fw, area.Width - fw), If(z.Item1, fh, area.Height - fh)))
                If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                DisegnaCelle(e.Graphics, righe, colonne, clip,
                             If(z.Item1, 0, fixedR), If(z.Item1, fixedR - 1, Integer.MaxValue),
                             If(z.Item2, 0, fixedC), If(z.Item2, fixedC - 1, Integer.MaxValue), Nothing, True)
            Next
        End Sub

        ''' <summary>Covers pos..pos+count-1 of a map: the span of a cell over the lines shown.</summary>
        Private Shared Function Estensione(m As Dictionary(Of Integer, Point), primo As Integer, quanti As Integer, ByRef pos As Integer, ByRef dimensione As Integer) As Boolean
            Dim a = Integer.MaxValue, b = Integer.MinValue
            For i = primo To primo + quanti - 1
                Dim p As Point
                If m.TryGetValue(i, p) Then
                    a = Math.Min(a, p.X)
                    b = Math.Max(b, p.X + p.Y)
                End If
            Next
            pos = a
            dimensione = b - a
            Return a <> Integer.MaxValue
        End Function

        ''' <summary>Paints each cell that starts on a shown line within the given index bounds,
        ''' once over the whole area of its span. stampa gives the print views' wrap and trimming.</summary>
        Friend Sub DisegnaCelle(g As Graphics, righe As Dictionary(Of Integer, Point), colonne As Dictionary(Of Integer, Point), clip As Rectangle,
                                r0 As Integer, r1 As Integer, c0 As Integer, c1 As Integer,
                                stampa As Exporter.GridPrintDocument, evidenzia As Boolean)
            Dim statoClip = g.Save()
            g.SetClip(clip)
            For Each r In righe.Keys
                If r < r0 OrElse r > r1 Then Continue For
                For Each c In colonne.Keys
                    If c < c0 OrElse c > c1 Then Continue For
                    Dim cella = CellAt(r, c)
                    If cella Is Nothing Then Continue For
                    Dim x, y, w, h As Integer
                    Estensione(colonne, c, cella.ColumnSpan, x, w)
                    Estensione(righe, r, cella.RowSpan, y, h)
                    Dim rett As New Rectangle(x, y, w, h)
                    If Not rett.IntersectsWith(clip) Then Continue For
                    Dim vista = cella.View
                    If stampa Is Nothing Then
                        vista.Disegna(g, rett, cella, Font, vista.WordWrap, vista.TrimmingMode)
                    Else
                        Dim pv = If(TypeOf cella Is Cells.ColumnHeader, stampa.HeaderCellPrintView, stampa.CellPrintView)
                        vista.Disegna(g, rett, cella, Font, pv.WordWrap, pv.TrimmingMode)
                    End If
                    If evidenzia AndAlso Selection.Evidenziata(r, c) Then
                        Using b As New SolidBrush(Color.FromArgb(70, SystemColors.Highlight))
                            g.FillRectangle(b, rett)
                        End Using
                    End If
                    If evidenzia AndAlso Selection.ActivePosition.Equals(New Position(r, c)) Then
                        Using p As New Pen(SystemColors.Highlight, 2)
                            g.DrawRectangle(p, rett.X + 1, rett.Y + 1, rett.Width - 2, rett.Height - 2)
                        End Using
                    End If
                Next
            Next
            g.Restore(statoClip)
        End Sub

        ''' <summary>The line under a coordinate: fixed lines first, since they are drawn on top.</summary>
        Private Shared Function Linea(dimensioni As Integer(), fisse As Integer, scostamento As Integer, v As Integer) As Integer
            Dim m = Mappa(dimensioni, fisse, scostamento)
            Dim fisso = dimensioni.Take(fisse).Sum()
            For Each kv In m
                If (kv.Key < fisse) = (v < fisso) AndAlso v >= kv.Value.X AndAlso v < kv.Value.X + kv.Value.Y Then Return kv.Key
            Next
            Return -1
        End Function

        ''' <summary>The cell position under a point; inside a span, the position of the
        ''' spanning cell. Empty outside the cells.</summary>
        Friend Function PosizioneDa(pt As Point) As Position
            Ricalcola()
            If Not AreaVisibile.Contains(pt) Then Return Position.Empty
            Dim r = Linea(dimRighe, fixedR, barraV.Value, pt.Y)
            Dim c = Linea(dimColonne, fixedC, barraH.Value, pt.X)
            If r < 0 OrElse c < 0 Then Return Position.Empty
            If CellAt(r, c) IsNot Nothing Then Return New Position(r, c)
            For rr = r To 0 Step -1
                For cc = c To 0 Step -1
                    Dim s = CellAt(rr, cc)
                    If s IsNot Nothing AndAlso rr + s.RowSpan > r AndAlso cc + s.ColumnSpan > c Then Return New Position(rr, cc)
                Next
            Next
            Return New Position(r, c)
        End Function

        Private Function Contesto(p As Position) As CellContext
            If p.Row < 0 Then Return Nothing
            Dim cella = CellAt(p.Row, p.Column)
            Return If(cella Is Nothing, Nothing, New CellContext(Me, p, cella))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If CanFocus Then Focus()
            premuta = PosizioneDa(e.Location)
            If premuta.Row >= 0 Then Selection.Focus(premuta, True)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim p = PosizioneDa(e.Location)
            Dim ctx = Contesto(p)
            If ctx Is Nothing Then Return
            For Each c In ctx.Cell.Controller.Elenco.ToArray()
                c.OnMouseUp(ctx, e)
            Next
            If e.Button = MouseButtons.Left AndAlso p.Equals(premuta) Then
                ctx.Cell.Cliccata(ctx)
                For Each c In ctx.Cell.Controller.Elenco.ToArray()
                    c.OnClick(ctx, EventArgs.Empty)
                Next
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim p = PosizioneDa(e.Location)
            If sopra IsNot Nothing AndAlso sopra.Position.Equals(p) AndAlso sopra.Cell Is CellAt(p.Row, p.Column) Then Return
            Esci()
            sopra = Contesto(p)
            If sopra IsNot Nothing Then
                For Each c In sopra.Cell.Controller.Elenco.ToArray()
                    c.OnMouseEnter(sopra, EventArgs.Empty)
                Next
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            Esci()
        End Sub

        Private Sub Esci()
            If sopra Is Nothing Then Return
            For Each c In sopra.Cell.Controller.Elenco.ToArray()
                c.OnMouseLeave(sopra, EventArgs.Empty)
            Next
            sopra = Nothing
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not barraV.Visible Then Return
            Dim v = barraV.Value - (e.Delta \ 120) * 3 * barraV.SmallChange
            barraV.Value = Math.Max(0, Math.Min(v, barraV.Maximum - barraV.LargeChange + 1))
        End Sub

        ''' <summary>Reorders the rows from primaRiga down by the values in one column; rows
        ''' without a cell there go last. The order is stable.</summary>
        Friend Sub OrdinaRighe(colonna As Integer, crescente As Boolean, primaRiga As Integer)
            If primaRiga >= Rows.Count Then Return
            Dim parte = Rows.Lista.Skip(primaRiga).ToList()
            Dim piene = parte.Where(Function(r) r.Celle(colonna) IsNot Nothing).ToList()
            Dim confronto As Comparison(Of GridRow) =
                Function(a, b)
                    Dim x = a.Celle(colonna), y = b.Celle(colonna)
                    Dim n As Integer
                    If x.Value IsNot Nothing AndAlso y.Value IsNot Nothing AndAlso x.Value.GetType() Is y.Value.GetType() AndAlso TypeOf x.Value Is IComparable Then
                        n = DirectCast(x.Value, IComparable).CompareTo(y.Value)
                    Else
                        n = String.Compare(x.DisplayText, y.DisplayText, StringComparison.CurrentCulture)
                    End If
                    Return If(crescente, n, -n)
                End Function
            Dim ordinate = piene.OrderBy(Function(r) r, Comparer(Of GridRow).Create(confronto)).ToList()
            ordinate.AddRange(parte.Where(Function(r) r.Celle(colonna) Is Nothing))
            Rows.Lista.RemoveRange(primaRiga, ordinate.Count)
            Rows.Lista.AddRange(ordinate)
            Rows.Rinumera()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso suggerimentoGriglia IsNot Nothing Then suggerimentoGriglia.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The grid with its cells kept in memory.</summary>
    Public Class Grid
        Inherits GridVirtual

        ''' <summary>The cell stored at a position. A position covered by another cell's span
        ''' holds whatever was stored there (the callers clear it to Nothing first).</summary>
        Default Public Property Item(row As Integer, col As Integer) As Cells.Cell
            Get
                Return CellAt(row, col)
            End Get
            Set(value As Cells.Cell)
                Dim riga = Rows.Lista(row)
                riga.Celle(col) = value
                If value IsNot Nothing Then
                    value.Riga = riga
                    value.Colonna = Columns.Lista(col)
                End If
                Aggiorna(False)
            End Set
        End Property

        ''' <summary>Sets the number of rows and columns, keeping the cells that stay inside.</summary>
        Public Sub [Redim](rows As Integer, cols As Integer)
            Me.Rows.ImpostaNumero(rows)
            Columns.ImpostaNumero(cols)
        End Sub

        Public ReadOnly Property RowsCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property ColumnsCount As Integer
            Get
                Return Columns.Count
            End Get
        End Property

        Public ReadOnly Property CompleteRange As Range
            Get
                Return New Range(0, 0, Rows.Count - 1, Columns.Count - 1)
            End Get
        End Property

        Public Sub AutoSizeCells()
            Columns.AutoSize(False)
            Rows.AutoSize(False)
        End Sub
    End Class

End Namespace
