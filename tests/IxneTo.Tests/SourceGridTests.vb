Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports SourceGrid

Public Class SourceGridTests

    ''' <summary>A grid whose mouse handling the tests drive, as the control does on a click.</summary>
    Private Class GrigliaCliccabile
        Inherits Grid

        Public Sub Clic(x As Integer, y As Integer, tasto As MouseButtons)
            OnMouseDown(New MouseEventArgs(tasto, 1, x, y, 0))
            OnMouseUp(New MouseEventArgs(tasto, 1, x, y, 0))
        End Sub
    End Class

    ''' <summary>Keeps what a right click hands to a controller, as PopupMenu reads it.</summary>
    Private Class MenuDiProva
        Inherits Cells.Controllers.ControllerBase
        Public Posizione As Position, Punto As Point

        Public Overrides Sub OnMouseUp(sender As CellContext, e As MouseEventArgs)
            MyBase.OnMouseUp(sender, e)
            If e.Button = MouseButtons.Right Then
                Posizione = sender.Position
                Punto = e.Location
            End If
        End Sub
    End Class

    ''' <summary>Planner layout per operator: text, button, hidden appointment ID, time; row 0
    ''' holds the operator id over the hidden column. 20 px rows, 60 px columns.</summary>
    Private Shared Function Agenda() As GrigliaCliccabile
        Dim g As New GrigliaCliccabile With {.Size = New Size(400, 400), .FixedRows = 1}
        g.Redim(9, 4)
        g(0, 0) = New Cells.ColumnHeader("Anna")
        g(0, 2) = New Cells.ColumnHeader("7")
        For r = 1 To 8
            g(r, 0) = New Cells.Cell("")
            g(r, 3) = New Cells.Cell("09:" & ((r - 1) * 5).ToString("00"))
            g.Rows(r).Height = 20
        Next
        For c = 0 To 3
            g.Columns(c).Width = 60
        Next
        g.Columns(2).Visible = False
        Return g
    End Function

    ''' <summary>Writes a booking as PopolaVistaAlternativa does: text and view on the text cell,
    ''' the ID on the hidden cell two columns right, the rows below cleared, then the span.</summary>
    Private Shared Function Prenota(g As Grid, riga As Integer, righe As Integer, id As Integer) As Cells.Cell
        Dim vista As New Cells.Views.Cell With {.BackColor = Color.DarkRed, .ForeColor = Color.White, .WordWrap = True}
        Dim testo = g(riga, 0)
        testo.View = vista
        testo.Value = "Rossi Anna" & vbNewLine & "Massaggio"
        g(riga, testo.Column.Index + 2) = New Cells.Cell(id)
        For r = riga + 1 To riga + righe - 1
            g(r, 0) = Nothing
        Next
        testo.RowSpan = righe
        Return testo
    End Function

    <Fact>
    Public Sub AgendaConservaPrenotazioniSpanEColonneNascoste()
        Dim g = Agenda()
        Dim cella = Prenota(g, 2, 3, 41)

        ' What the planner's readers find again by offset from the text cell.
        Assert.Equal(2, cella.Row.Index)
        Assert.Equal(41, g(cella.Row.Index, cella.Column.Index + 2).Value)
        Assert.Equal("09:05", g(2, 3).DisplayText)
        Assert.Null(g(3, 0))
        Assert.Null(g(4, 0))
        Assert.Same(cella, g.Item(2, 0))

        ' Painted: the hidden column takes no room, the span is filled over its three rows,
        ' the row after it is a plain cell again.
        Dim bmp = New Exporter.Image().Export(g, g.CompleteRange)
        Assert.Equal(180, bmp.Width)
        Assert.Equal(g.Rows(0).Height + 160, bmp.Height)
        Dim y0 = g.Rows(0).Height
        For Each y In {y0 + 22, y0 + 45, y0 + 78}
            Assert.Equal(Color.DarkRed.ToArgb(), bmp.GetPixel(1, y).ToArgb())
        Next
        Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(1, y0 + 90).ToArgb())
    End Sub

    <Fact>
    Public Sub ClicSuPrenotazioneDaLaPosizioneDiInizioAiController()
        Dim g = Agenda()
        Dim cella = Prenota(g, 2, 3, 41)
        Dim idLetto As Object = Nothing
        Dim pulsante As New Cells.Controllers.Button
        ' As the planner's handlers: no arguments, the cell comes from the active position.
        AddHandler pulsante.Executed, Sub() idLetto = g(g.Selection.ActivePosition.Row, g.Selection.ActivePosition.Column + 2).Value
        Dim menu As New MenuDiProva
        cella.AddController(pulsante)
        cella.AddController(menu)

        ' Both clicks land on the third row covered by the span.
        Dim y = g.Rows(0).Height + 3 * 20 + 10
        g.Clic(30, y, MouseButtons.Right)
        Assert.Null(idLetto)
        Assert.Equal(New Position(2, 0), menu.Posizione)
        Assert.Equal(New Point(30, y), menu.Punto)

        g.Clic(30, y, MouseButtons.Left)
        Assert.Equal(41, idLetto)
        Assert.Equal(New Position(2, 0), g.Selection.ActivePosition)
    End Sub

    <Fact>
    Public Sub OrdinamentoSpostaLeRigheInteriELasciaLeVuoteInFondo()
        Dim g As New GrigliaCliccabile With {.Size = New Size(300, 300), .FixedRows = 1, .EnableSort = True}
        g.Redim(5, 2)
        g(0, 0) = New Cells.ColumnHeader("Orario")
        g.Columns(1).Visible = False
        Dim righe = {"Dalle 10:00", "Dalle 09:00", Nothing, "Dalle 08:30"}
        For i = 0 To 3
            If righe(i) Is Nothing Then Continue For
            g(i + 1, 0) = New Cells.Cell(righe(i))
            g(i + 1, 1) = New Cells.Cell(i)
        Next

        DirectCast(g(0, 0), Cells.ColumnHeader).Sort(True)
        Assert.Equal({"Dalle 08:30", "Dalle 09:00", "Dalle 10:00"}, {g(1, 0).Value, g(2, 0).Value, g(3, 0).Value})
        Assert.Equal(New Object() {3, 1, 0}, {g(1, 1).Value, g(2, 1).Value, g(3, 1).Value})
        Assert.Null(g(4, 0))
        Assert.Equal(3, g(3, 1).Row.Index)

        ' A click on the header sorts again, the other way round after the first time.
        g.Clic(10, 5, MouseButtons.Left)
        g.Clic(10, 5, MouseButtons.Left)
        Assert.Equal("Dalle 10:00", g(1, 0).Value)
        Assert.Null(g(4, 0))
    End Sub

    ''' <summary>Runs the document's own page events on bitmaps: Mono refuses Print() when no
    ''' printer is installed.</summary>
    Private Class StampaSuImmagini
        Inherits Exporter.GridPrintDocument

        Public Sub New(g As Grid)
            MyBase.New(g)
        End Sub

        Public Function Pagine(area As Rectangle, pagina As Size) As List(Of Bitmap)
            Dim elenco As New List(Of Bitmap)
            Dim e As PrintPageEventArgs
            OnBeginPrint(New PrintEventArgs())
            Do
                Dim bmp As New Bitmap(pagina.Width, pagina.Height)
                elenco.Add(bmp)
                Using gr = Graphics.FromImage(bmp)
                    gr.Clear(Color.White)
                    e = New PrintPageEventArgs(gr, area, New Rectangle(Point.Empty, pagina), Nothing)
                    OnPrintPage(e)
                End Using
            Loop While e.HasMorePages
            OnEndPrint(New PrintEventArgs())
            Return elenco
        End Function
    End Class

    <Fact>
    Public Sub StampaDivideLeRigheInPagineConIntestazioneENumeri()
        Dim g = Agenda()
        g.Redim(31, 4)
        For r = 9 To 30
            g(r, 0) = New Cells.Cell("")
            g.Rows(r).Height = 20
        Next
        g.Rows(0).Height = 20
        Prenota(g, 28, 2, 99)
        Dim stampa As New StampaSuImmagini(g) With {
            .RangeToPrint = New Range(0, 0, g.Rows.Count - 1, g.Columns.Count - 1),
            .PageFooterText = vbTab & "Pagina [PageNo] di [PageCount]"
        }
        ' 300 px of margin area less the footer line leaves room for the header and 13 rows.
        Dim area As New Rectangle(10, 10, 300, 300)
        Dim pagine = stampa.Pagine(area, New Size(320, 320))
        Dim piede = g.Font.Height

        Assert.Equal(3, pagine.Count)
        For n = 1 To 3
            Assert.True(StessiPixel(Testo("Pagina " & n & " di 3", g.Font, 300, piede), pagine(n - 1), New Point(10, 310 - piede)))
        Next
        ' The header row is repeated on the last page, above its rows 27-30: the booking spans
        ' rows 28-29 there, and is on no other page.
        Assert.Equal(SystemColors.Control.ToArgb(), pagine(2).GetPixel(60, 20).ToArgb())
        Assert.Equal(Color.DarkRed.ToArgb(), pagine(2).GetPixel(11, 10 + 20 + 2 * 20 + 5).ToArgb())
        Assert.Equal(Color.White.ToArgb(), pagine(1).GetPixel(11, 10 + 20 + 2 * 20 + 5).ToArgb())
    End Sub

    Private Shared Function Testo(s As String, font As Font, larghezza As Integer, altezza As Integer) As Bitmap
        Dim bmp As New Bitmap(larghezza, altezza)
        Using gr = Graphics.FromImage(bmp), f As New StringFormat With {.Alignment = StringAlignment.Center}
            gr.Clear(Color.White)
            gr.DrawString(s, font, Brushes.Black, New Rectangle(0, 0, larghezza, altezza), f)
        End Using
        Return bmp
    End Function

    Private Shared Function StessiPixel(atteso As Bitmap, pagina As Bitmap, da As Point) As Boolean
        For x = 0 To atteso.Width - 1
            For y = 0 To atteso.Height - 1
                If atteso.GetPixel(x, y).ToArgb() <> pagina.GetPixel(da.X + x, da.Y + y).ToArgb() Then Return False
            Next
        Next
        Return True
    End Function
End Class
