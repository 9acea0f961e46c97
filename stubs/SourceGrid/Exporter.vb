' Stands in for the SourceGrid exporters (namespace SourceGrid.Exporter): a grid drawn to a bitmap,
' written as an HTML table, or printed across pages.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Text

Namespace SourceGrid.Exporter

    ''' <summary>
    ''' Renders a grid's cells outside the screen. Image and GridPrintDocument reuse the grid's own
    ''' layout and painting: they take the line sizes from Larghezze and Altezze, lay the shown
    ''' lines of the range end to end, and paint through the grid's DisegnaCelle, so hidden lines
    ''' (size 0) are left out. HTML walks the visible rows and columns instead, skipping the
    ''' positions already covered by an earlier cell's span. GridPrintDocument lays out all its
    ''' pages on the first OnPrintPage of each print job, since OnBeginPrint clears them. Each page
    ''' then paints the repeated fixed rows above one band of rows, within one band of columns.
    ''' </summary>
    Public Class Image
        ''' <summary>The shown rows and columns of the range, drawn at their grid sizes.</summary>
        Public Function Export(grid As Grid, range As Range) As Bitmap
            Dim righe = Posizioni(grid.Altezze(), range.Start.Row, range.End.Row)
            Dim colonne = Posizioni(grid.Larghezze(), range.Start.Column, range.End.Column)
            Dim bmp As New Bitmap(Math.Max(1, colonne.Values.Sum(Function(p) p.Y)), Math.Max(1, righe.Values.Sum(Function(p) p.Y)))
            Using g = Graphics.FromImage(bmp)
                g.Clear(grid.BackColor)
                grid.DisegnaCelle(g, righe, colonne, New Rectangle(Point.Empty, bmp.Size),
                                  range.Start.Row, range.End.Row, range.Start.Column, range.End.Column, Nothing, False)
            End Using
            Return bmp
        End Function

        Private Shared Function Posizioni(dimensioni As Integer(), primo As Integer, ultimo As Integer) As Dictionary(Of Integer, Point)
            Dim m As New Dictionary(Of Integer, Point)
            Dim pos = 0
            For i = primo To ultimo
                If dimensioni(i) = 0 Then Continue For
                m(i) = New Point(pos, dimensioni(i))
                pos += dimensioni(i)
            Next
            Return m
        End Function
    End Class

    <Flags>
    Public Enum ExportHTMLMode
        ''' <summary>Background and text colours of the cell views.</summary>
        Colors = 1
        ''' <summary>Cell images, saved as PNG files beside the page.</summary>
        Images = 2
    End Enum

    Public Class HTML
        Private ReadOnly modo As ExportHTMLMode
        Private ReadOnly cartellaImmagini, urlImmagini As String
        Private ReadOnly flusso As Stream

        ''' <summary>imagesPath is the folder the images are saved to, imagesUrl what the page puts
        ''' before their file names.</summary>
        Public Sub New(mode As ExportHTMLMode, imagesPath As String, imagesUrl As String, stream As Stream)
            modo = mode
            cartellaImmagini = imagesPath
            urlImmagini = imagesUrl
            flusso = stream
        End Sub

        ''' <summary>Writes the shown rows and columns as a table; spans become rowspan/colspan.
        ''' The stream is left open.</summary>
        Public Sub Export(grid As Grid)
            Dim righe = Enumerable.Range(0, grid.RowsCount).Where(Function(r) grid.Rows(r).Visible).ToList()
            Dim colonne = Enumerable.Range(0, grid.ColumnsCount).Where(Function(c) grid.Columns(c).Visible).ToList()
            Dim coperte As New HashSet(Of Position)
            Using w As New StreamWriter(flusso, New UTF8Encoding(False), 1024, True)
                w.WriteLine("<html><head><meta charset=""utf-8""></head><body><table border=""1"" cellspacing=""0"" cellpadding=""3"">")
                For Each r In righe
                    w.Write("<tr>")
                    For Each c In colonne
                        If coperte.Contains(New Position(r, c)) Then Continue For
                        Dim cella = grid(r, c)
                        If cella Is Nothing Then
                            w.Write("<td></td>")
                            Continue For
                        End If
                        For rr = r To r + cella.RowSpan - 1
                            For cc = c To c + cella.ColumnSpan - 1
                                coperte.Add(New Position(rr, cc))
                            Next
                        Next
                        Dim rs = righe.Where(Function(x) x >= r AndAlso x < r + cella.RowSpan).Count()
                        Dim cs = colonne.Where(Function(x) x >= c AndAlso x < c + cella.ColumnSpan).Count()
                        w.Write("<td")
                        If rs > 1 Then w.Write(" rowspan=""" & rs & """")
                        If cs > 1 Then w.Write(" colspan=""" & cs & """")
                        If cella.View.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter Then w.Write(" align=""center""")
                        If modo.HasFlag(ExportHTMLMode.Colors) Then
                            w.Write(" style=""background-color:" & ColorTranslator.ToHtml(cella.View.BackColor) & ";color:" & ColorTranslator.ToHtml(cella.View.ForeColor) & """")
                        End If
                        w.Write(">")
                        If modo.HasFlag(ExportHTMLMode.Images) AndAlso cella.Image IsNot Nothing Then
                            Dim nome = "cella_" & r & "_" & c & ".png"
                            cella.Image.Save(Path.Combine(cartellaImmagini, nome), ImageFormat.Png)
                            w.Write("<img src=""" & urlImmagini & nome & """>")
                        End If
                        w.Write(WebUtility.HtmlEncode(cella.DisplayText).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>").Replace(vbCr, "<br>"))
                        w.Write("</td>")
                    Next
                    w.WriteLine("</tr>")
                Next
                w.WriteLine("</table></body></html>")
            End Using
        End Sub
    End Class

    ''' <summary>Prints RangeToPrint across pages: rows that do not fit go to the next page,
    ''' columns that do not fit to further pages; the grid's fixed rows repeat on every page.
    ''' [PageNo] and [PageCount] in the header, title and footer become the page numbers; a tab
    ''' splits a text into a left, centre and right part.</summary>
    Public Class GridPrintDocument
        Inherits PrintDocument

        Private ReadOnly griglia As Grid
        Private pagine As List(Of Tuple(Of List(Of Integer), List(Of Integer)))
        Private altezze As Dictionary(Of Integer, Integer)
        Private intestazione As List(Of Integer)
        Private numero As Integer

        Public Property RangeToPrint As Range
        Public Property PageHeaderText As String = ""
        Public Property PageFooterText As String = ""
        Public Property PageTitleText As String = ""
        ''' <summary>Word wrap and trimming used when printing the cells (header cells: the
        ''' HeaderCellPrintView); colours and alignment stay those of each cell's view.</summary>
        Public ReadOnly Property CellPrintView As New Cells.Views.Cell
        Public ReadOnly Property HeaderCellPrintView As New Cells.Views.Cell

        Public Sub New(grid As Grid)
            griglia = grid
            RangeToPrint = grid.CompleteRange
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            pagine = Nothing
            numero = 0
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim g = e.Graphics, area = e.MarginBounds, font = griglia.Font
            Using titolo As New Font(font.FontFamily, font.Size * 1.5F, FontStyle.Bold)
                Dim hIntestazione = If(PageHeaderText = "", 0, font.Height + 4)
                Dim hTitolo = If(PageTitleText = "", 0, titolo.Height + 4)
                Dim hPiede = If(PageFooterText = "", 0, font.Height + 4)
                Dim corpo As New Rectangle(area.Left, area.Top + hIntestazione + hTitolo, area.Width, area.Height - hIntestazione - hTitolo - hPiede)
                If pagine Is Nothing Then Impagina(g, corpo)
                Scrivi(g, PageHeaderText, font, New Rectangle(area.Left, area.Top, area.Width, font.Height))
                Scrivi(g, PageTitleText, titolo, New Rectangle(area.Left, area.Top + hIntestazione, area.Width, titolo.Height))
                Scrivi(g, PageFooterText, font, New Rectangle(area.Left, area.Bottom - font.Height, area.Width, font.Height))

                Dim larghezze = griglia.Larghezze()
                Dim righe As New Dictionary(Of Integer, Point), colonne As New Dictionary(Of Integer, Point)
                Dim y = corpo.Top, x = corpo.Left
                For Each r In intestazione.Concat(pagine(numero).Item1)
                    righe(r) = New Point(y, altezze(r))
                    y += altezze(r)
                Next
                For Each c In pagine(numero).Item2
                    colonne(c) = New Point(x, larghezze(c))
                    x += larghezze(c)
                Next
                griglia.DisegnaCelle(g, righe, colonne, corpo, RangeToPrint.Start.Row, RangeToPrint.End.Row,
                                     RangeToPrint.Start.Column, RangeToPrint.End.Column, Me, False)
            End Using
            numero += 1
            e.HasMorePages = numero < pagine.Count
        End Sub

        ''' <summary>Row heights for print (grown to fit wrapped text) and the pages, each a band
        ''' of rows within a band of columns.</summary>
        Private Sub Impagina(g As Graphics, corpo As Rectangle)
            Dim w = griglia.Larghezze(), h = griglia.Altezze()
            Dim rg = RangeToPrint
            Dim colonne = Enumerable.Range(rg.Start.Column, rg.End.Column - rg.Start.Column + 1).Where(Function(c) w(c) > 0).ToList()
            Dim righe = Enumerable.Range(rg.Start.Row, rg.End.Row - rg.Start.Row + 1).Where(Function(r) h(r) > 0).ToList()
            altezze = New Dictionary(Of Integer, Integer)
            For Each r In righe
                Dim alt = h(r)
                For Each c In colonne
                    Dim cella = griglia(r, c)
                    If cella Is Nothing OrElse cella.RowSpan > 1 Then Continue For
                    If Not If(TypeOf cella Is Cells.ColumnHeader, HeaderCellPrintView, CellPrintView).WordWrap Then Continue For
                    Dim larg = colonne.Where(Function(k) k >= c AndAlso k < c + cella.ColumnSpan).Sum(Function(k) w(k))
                    alt = Math.Max(alt, cella.View.Misura(g, cella, griglia.Font, larg, True).Height)
                Next
                altezze(r) = alt
            Next
            intestazione = righe.Where(Function(r) r < griglia.FixedRows).ToList()
            Dim fasceRighe = Fasce(righe.Where(Function(r) r >= griglia.FixedRows).ToList(), Function(r) altezze(r),
                                   corpo.Height - intestazione.Sum(Function(r) altezze(r)))
            Dim fasceColonne = Fasce(colonne, Function(c) w(c), corpo.Width)
            pagine = (From fc In fasceColonne From fr In fasceRighe Select Tuple.Create(fr, fc)).ToList()
        End Sub

        ''' <summary>Splits lines into consecutive groups that fit the room (at least one line each).</summary>
        Private Shared Function Fasce(linee As List(Of Integer), dimensione As Func(Of Integer, Integer), spazio As Integer) As List(Of List(Of Integer))
            Dim elenco As New List(Of List(Of Integer)), corrente As New List(Of Integer)
            Dim usato = 0
            For Each l In linee
                If corrente.Count > 0 AndAlso usato + dimensione(l) > spazio Then
                    elenco.Add(corrente)
                    corrente = New List(Of Integer)
                    usato = 0
                End If
                corrente.Add(l)
                usato += dimensione(l)
            Next
            elenco.Add(corrente)
            Return elenco
        End Function

        Private Sub Scrivi(g As Graphics, testo As String, font As Font, r As Rectangle)
            If testo = "" Then Return
            Dim parti = testo.Replace("[PageNo]", CStr(numero + 1)).Replace("[PageCount]", CStr(pagine.Count)).Split(ControlChars.Tab)
            Dim allineamenti = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            For i = 0 To Math.Min(parti.Length, 3) - 1
                Using f As New StringFormat With {.Alignment = allineamenti(i)}
                    g.DrawString(parti(i), font, Brushes.Black, r, f)
                End Using
            Next
        End Sub
    End Class

End Namespace
