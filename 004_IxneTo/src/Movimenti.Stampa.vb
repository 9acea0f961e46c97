' Prints the movements grid page by page and computes running cash, bank and booking balances into
' a DataTable. BeginPrint resets the print state shared through form fields: row cursor, page
' flags, column geometry and string format. It also sums the widths of the printable columns.
' PrintPage then lays those columns across the margin width on the first page and draws rows until
' one would cross the bottom margin, leaving iRow where the next PrintPage call resumes.
' ContaSaldi walks a table's rows, adds entries and subtracts exits per account, and writes the
' cumulative totals back into each row.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports SourceGrid
Imports SourceGrid.Cells
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Drawing
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports Google.Apis.Auth.OAuth2
Imports System.Data.Common
Imports System.Drawing.Design
Imports SourceGrid.Cells.Views
Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Called once per printed page. It relies on BeginPrint having reset iRow, bFirstPage,
    ''' bNewPage and the column lists, and continues from the row where the previous page stopped.
    ''' </summary>
    Private Sub printDocument1_PrintPage(ByVal sender As Object, _
            ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim iLeftMargin As Integer = e.MarginBounds.Left
            Dim iTopMargin As Integer = e.MarginBounds.Top
            Dim bMorePagesToPrint As Boolean = False

            Dim iTmpWidth As Integer = 0

            ' Column geometry is computed only on the first page and reused for every later page
            ' through arrColumnLefts and arrColumnWidths. Hidden columns and the "DEL" column are
            ' skipped, case-insensitively under Option Compare Text.
            If bFirstPage Then

                For Each GridCol As DataGridViewColumn In DataGrid1.Columns
                    If (GridCol.Visible) And GridCol.Name <> "DEL" Then
                        ' The expression reduces to column width × margin width ÷ iTotalWidth,
                        ' floored. For example, a 100 px column in a 500 px total with a 650 px
                        ' margin width gets 130 px, so the columns together fill the printable
                        ' width.
                        iTmpWidth =
                        CInt(Math.Floor(CDbl(CDbl(GridCol.Width) / CDbl(iTotalWidth) * CDbl(iTotalWidth) *
                                            (CDbl(e.MarginBounds.Width) / CDbl(iTotalWidth)))))

                        ' iHeaderHeight is overwritten for each column, so the header row ends up
                        ' using the height measured for the last printable column plus 11.
                        iHeaderHeight = CInt(e.Graphics.MeasureString(GridCol.HeaderText,
                            GridCol.InheritedStyle.Font, iTmpWidth).Height) + 11
                        arrColumnLefts.Add(iLeftMargin)
                        arrColumnWidths.Add(iTmpWidth)
                        iLeftMargin += iTmpWidth
                    End If
                Next

            End If

            ' A row is drawn only if it fits entirely above the bottom margin; rows are otherwise
            ' emitted in grid order.
            While iRow <= DataGrid1.Rows.Count - 1

                Dim GridRow As DataGridViewRow = DataGrid1.Rows(iRow)

                iCellHeight = GridRow.Height + 5
                Dim iCount As Integer = 0

                ' When the row would reach the bottom margin, iRow is not advanced, so this same
                ' row is the first one drawn on the next page, under a fresh title and header.
                If iTopMargin + iCellHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                    bNewPage = True
                    bFirstPage = False
                    bMorePagesToPrint = True
                    Exit While
                Else

                    ' bNewPage is true for the first row of every page, so the title, print date
                    ' and column header repeat on each page.
                    If bNewPage Then
                        Dim strTitolo As String = "Movimenti dal " & DateTimePicker1.Value.ToShortDateString & " al " & DateTimePicker2.Value.ToShortDateString
                        ' With neither date picker checked there is no range to show, so the title
                        ' states the movements are updated to today.
                        If Not DateTimePicker1.Checked AndAlso Not DateTimePicker2.Checked Then
                            strTitolo = "Movimenti aggiornati al " & Today.ToShortDateString
                        End If
                        'Draw Header
                        e.Graphics.DrawString(strTitolo,
                            New Font(DataGrid1.Font, FontStyle.Bold), Brushes.Black,
                            e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(strTitolo,
                            New Font(DataGrid1.Font, FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                        ' The timestamp is right-aligned by subtracting its measured width from
                        ' the margin width. It shares the title's vertical position above the top
                        ' margin.
                        Dim strDate As String = Date.Now.ToLongDateString() + " " + Date.Now.ToShortTimeString()

                        'Draw Date
                        e.Graphics.DrawString(strDate,
                            New Font(DataGrid1.Font, FontStyle.Bold), Brushes.Black,
                            e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(strDate,
                            New Font(DataGrid1.Font, FontStyle.Bold), e.MarginBounds.Width).Width),
                            e.MarginBounds.Top - e.Graphics.MeasureString(strTitolo, _
                            New Font(New Font(DataGrid1.Font, FontStyle.Bold), FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                        'Draw Columns
                        iTopMargin = e.MarginBounds.Top
                        ' The header cells use the same iCount indexing into the column lists as
                        ' the data cells, so both walk the printable columns in the same order.
                        For Each GridCol As DataGridViewColumn In DataGrid1.Columns
                            If (GridCol.Visible) And GridCol.Name <> "DEL" Then
                                e.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.LightGray),
                                    New Rectangle(CInt(arrColumnLefts(iCount)), iTopMargin,
                                    CInt(arrColumnWidths(iCount)), iHeaderHeight))

                                e.Graphics.DrawRectangle(Pens.Black,
                                    New Rectangle(CInt(arrColumnLefts(iCount)), iTopMargin,
                                    CInt(arrColumnWidths(iCount)), iHeaderHeight))

                                e.Graphics.DrawString(GridCol.HeaderText, GridCol.InheritedStyle.Font,
                                    New SolidBrush(GridCol.InheritedStyle.ForeColor),
                                    New RectangleF(CInt(arrColumnLefts(iCount)), iTopMargin,
                                    CInt(arrColumnWidths(iCount)), iHeaderHeight), strFormat)
                                iCount += 1
                            End If

                        Next
                        bNewPage = False
                        iTopMargin += iHeaderHeight
                    End If
                    ' iCount restarts for each row so that each drawn cell uses the left edge and
                    ' width of its printable column slot.
                    iCount = 0

                    'Draw Columns Contents
                    For Each Cel As DataGridViewCell In GridRow.Cells
                        ' Only cells that have a value, are visible and are not in the "DEL"
                        ' column are drawn. FormattedValue is used so null database values still
                        ' show their formatted text.
                        If Cel.Value IsNot Nothing Then
                            If (Cel.Visible) And DataGrid1.Columns(Cel.ColumnIndex).Name <> "DEL" Then

                                'Per far vedere i valori nulli ci vuole il Formatted Value
                                e.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.White),
                                    New Rectangle(CInt(arrColumnLefts(iCount)), CInt(iTopMargin),
                                    CInt(arrColumnWidths(iCount)), iCellHeight))

                                e.Graphics.DrawString(Cel.FormattedValue.ToString, Cel.InheritedStyle.Font,
                                        New SolidBrush(Cel.InheritedStyle.ForeColor),
                                        New RectangleF(CInt(arrColumnLefts(iCount)), CInt(iTopMargin),
                                        CInt(arrColumnWidths(iCount)), CInt(iCellHeight)), strFormat)

                                'Drawing Cells Borders 
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)),
                                    iTopMargin, CInt(arrColumnWidths(iCount)), iCellHeight))

                                iCount += 1 : End If
                        End If
                    Next
                End If

                ' The cursor and vertical position advance only after a row is actually drawn.
                iRow += 1
                iTopMargin += iCellHeight
            End While

            'Contasaldi

            e.Graphics.DrawString(SaldiLabel.Text,
                         New Font(DataGrid1.Font, FontStyle.Bold), Brushes.Black,
                         e.MarginBounds.Left, e.MarginBounds.Bottom + 13)
            ' The totals line from SaldiLabel is drawn below the bottom margin of every page, not
            ' only the last one, as the title is drawn above the top margin.
            If bMorePagesToPrint Then
                ' Setting HasMorePages makes the print engine raise PrintPage again. The row
                ' cursor and page flags kept in fields carry the position over.
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch exc As Exception
            ' After an exception HasMorePages is left at its default of false, so the print job
            ' ends after this page.
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before the first page of every print job, including reprints and previews, so that each
    ''' job starts from the first row with freshly computed geometry.
    ''' </summary>
    Private Sub printDocument1_BeginPrint(ByVal sender As Object, _
         ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try

            ' Text is vertically centered in each cell rectangle and trimmed with an ellipsis when
            ' wider than its column.
            strFormat = New StringFormat()
            strFormat.Alignment = StringAlignment.Near
            strFormat.LineAlignment = StringAlignment.Center
            strFormat.Trimming = StringTrimming.EllipsisCharacter

            ' The lists must be emptied because the first-page branch only appends. Otherwise, on
            ' a second job iCount would index stale geometry left from the previous one.
            arrColumnLefts.Clear()
            arrColumnWidths.Clear()
            iCellHeight = 0
            iRow = 0
            bFirstPage = True
            bNewPage = True

            ' Calculating Total Widths
            iTotalWidth = 0
            ' iTotalWidth uses the same visibility and "DEL" filter as PrintPage, so the
            ' proportional widths add up to the margin width.
            For Each GridCol As DataGridViewColumn In DataGrid1.Columns
                If (GridCol.Visible) And GridCol.Name <> "DEL" Then
                    iTotalWidth += GridCol.Width
                End If

            Next
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Fills sCassa, sBanca, sPrenotazioni and sTotale of each row with the running balances,
    ''' including that row. The rows of dt are updated in place.
    ''' </summary>
    Private Sub ContaSaldi(ByRef dt As DataTable)

        Dim totSaldoCassa As Decimal = 0
        Dim totSaldoBanca As Decimal = 0
        Dim totSaldoPrenotati As Decimal = 0

        ' When ordinamentoPrimaNotaDesc is false, the accumulation runs from the first row to the
        ' last.
        If Not ordinamentoPrimaNotaDesc Then

            ' With conteggioSaldi = 1 the totals start from the balances Movimento returns for the
            ' first row's date. Otherwise, or for an empty table, they start at zero.
            If dt.Rows.Count > 0 And conteggioSaldi = 1 Then
                totSaldoCassa = (New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idCassaPublic, CDate(dt.Rows(0).Item("Data")).Date)
                totSaldoBanca = (New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idBancaPublic, CDate(dt.Rows(0).Item("Data")).Date)
                totSaldoPrenotati = (New Movimento).ReturnSaldoPrenotati(CDate(dt.Rows(0).Item("Data")).Date)
            End If
            For Each dr As DataRow In dt.Rows

                ' Tipo 0 adds Entrata and any other Tipo subtracts Uscita. For example, a cash
                ' opening of 100 plus an Entrata of 50.004 gives sCassa 150.00.
                If dr("Tipo") = 0 Then
                    If dr("cf") = dtPublic._idCassaPublic Then
                        totSaldoCassa += Math.Round(dr.Item("Entrata"), 2)
                    ElseIf dr("cf") = dtPublic._idBancaPublic Then
                        totSaldoBanca += Math.Round(dr.Item("Entrata"), 2)
                    ElseIf dr("cf") = 0 Then
                        If dr("CoB") = 1 Then
                            totSaldoCassa += Math.Round(dr.Item("Entrata"), 2)
                        ElseIf dr("CoB") = 2 Then
                            totSaldoBanca += Math.Round(dr.Item("Entrata"), 2)
                        End If
                    End If
                Else
                    If dr("cf") = dtPublic._idCassaPublic Then
                        totSaldoCassa -= Math.Round(dr.Item("Uscita"), 2)
                    ElseIf dr("cf") = dtPublic._idBancaPublic Then
                        totSaldoBanca -= Math.Round(dr.Item("Uscita"), 2)
                    ElseIf dr("cf") = 0 Then
                        If dr("CoB") = 1 Then
                            totSaldoCassa -= Math.Round(dr.Item("Uscita"), 2)
                        ElseIf dr("CoB") = 2 Then
                            totSaldoBanca -= Math.Round(dr.Item("Uscita"), 2)
                        End If
                    End If
                End If

                ' Prenotazioni is added on every row regardless of Tipo or account.
                totSaldoPrenotati += Math.Round(dr.Item("Prenotazioni"), 2)

                ' Each running total is rounded to two decimals when stored. sTotale is the sum of
                ' the three totals, rounded once more.
                dr("sCassa") = Math.Round(totSaldoCassa, 2)
                dr("sBanca") = Math.Round(totSaldoBanca, 2)
                dr("sPrenotazioni") = Math.Round(totSaldoPrenotati, 2)
                dr("sTotale") = Math.Round(totSaldoCassa + totSaldoBanca + totSaldoPrenotati, 2)
            Next
        Else

            ' In the other ordering, the opening balances are taken at the date of the last row,
            ' because accumulation starts there.
            If dt.Rows.Count > 0 And conteggioSaldi = 1 Then
                totSaldoCassa = (New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idCassaPublic, CDate(dt.Rows(dt.Rows.Count - 1).Item("Data")).Date)
                totSaldoBanca = (New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idBancaPublic, CDate(dt.Rows(dt.Rows.Count - 1).Item("Data")).Date)
                totSaldoPrenotati = (New Movimento).ReturnSaldoPrenotati(CDate(dt.Rows(dt.Rows.Count - 1).Item("Data")).Date)
            End If

            ' Walks from the last row back to the first, so each row's balances include itself and
            ' every row below it, with the same classification rules as the forward branch.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                Dim dr As DataRow = dt.Rows(i)
                If dr("Tipo") = 0 Then
                    If dr("cf") = dtPublic._idCassaPublic Then
                        totSaldoCassa += Math.Round(dr.Item("Entrata"), 2)
                    ElseIf dr("cf") = dtPublic._idBancaPublic Then
                        totSaldoBanca += Math.Round(dr.Item("Entrata"), 2)
                    ElseIf dr("cf") = 0 Then
                        If dr("CoB") = 1 Then
                            totSaldoCassa += Math.Round(dr.Item("Entrata"), 2)
                        ElseIf dr("CoB") = 2 Then
                            totSaldoBanca += Math.Round(dr.Item("Entrata"), 2)
                        End If
                    End If
                Else
                    If dr("cf") = dtPublic._idCassaPublic Then
                        totSaldoCassa -= Math.Round(dr.Item("Uscita"), 2)
                    ElseIf dr("cf") = dtPublic._idBancaPublic Then
                        totSaldoBanca -= Math.Round(dr.Item("Uscita"), 2)
                    ElseIf dr("cf") = 0 Then
                        If dr("CoB") = 1 Then
                            totSaldoCassa -= Math.Round(dr.Item("Uscita"), 2)
                        ElseIf dr("CoB") = 2 Then
                            totSaldoBanca -= Math.Round(dr.Item("Uscita"), 2)
                        End If
                    End If
                End If

                totSaldoPrenotati += Math.Round(dr.Item("Prenotazioni"), 2)

                dr("sCassa") = Math.Round(totSaldoCassa, 2)
                dr("sBanca") = Math.Round(totSaldoBanca, 2)
                dr("sPrenotazioni") = Math.Round(totSaldoPrenotati, 2)
                dr("sTotale") = Math.Round(totSaldoCassa + totSaldoBanca + totSaldoPrenotati, 2)
            Next
        End If

    End Sub


End Class
