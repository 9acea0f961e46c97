' Builds a detail table of the current year's sales and writes any DataTable to a formatted Excel
' workbook. returnDtExportDetails reads the non-deleted purchases of the year whose idAcq is
' empty. For each one it looks up the detail lines in shared cached tables, resolves each line to
' a treatment, product or promo name, and emits one row per line with running cash and bank
' totals. PrintDtToExcel lays such a table out under a merged title and a header row using EPPlus,
' saves it to the Desktop and opens it. Option Compare Text makes the payment-type string
' comparisons below case-insensitive.
Option Compare Text

Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports OfficeOpenXml
Imports Task = System.Threading.Tasks.Task

Imports IxneTo.Prodotto
Imports IxneTo.Promo
Imports IxneTo.Trattamento
Imports IxneTo.UCListaAppuntamenti

Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are explicit and not consecutive (Promo is 12, TrattamentoEProdotto is 13), so any
    ''' conversion to or from integers must use these exact numbers.
    ''' </summary>
    Public Enum TipoElementoAcquisto
        Trattamento = 1
        Prodotto = 2
        Promo = 12
        TrattamentoEProdotto = 13
    End Enum

    ''' <summary>
    ''' Returns one row per resolved detail line, in purchase date order. The last two columns carry
    ''' the cumulative cash and bank totals as they stand after that line.
    ''' </summary>
    Private Function returnDtExportDetails() As DataTable

        ' Columns added by name only are String columns, so prices, percentages and totals are
        ' stored as already formatted text with the € and % signs.
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("ID inc.")
        dt.Columns.Add("Data")
        dt.Columns.Add("Cliente")
        dt.Columns.Add("Contenuto")
        dt.Columns.Add("Tipologia")
        dt.Columns.Add("Pagamento")
        dt.Columns.Add("n° Doc fisc.")
        dt.Columns.Add("Prezzo")
        dt.Columns.Add("%IVA")
        dt.Columns.Add("Sconto")
        dt.Columns.Add("Saldo cassa")
        dt.Columns.Add("Saldo banca")

        ' The document number is the invoice number when a progrFattura row exists, otherwise the
        ' receipt number. Ascending date order makes the running totals accumulate
        ' chronologically. A purchase with no client gives a null Cliente, which ToString turns
        ' into an empty string.
        Dim dtAcq As DataTable = New SQLQuery().RestituisciDataTable("select Acq.*, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, CONVERT(NVARCHAR,CASE WHEN progrFattura.num IS NULL THEN Acq.nRicevuta ELSE progrFattura.num END) AS ndoc 
from Acq 
left outer join Cliente ON Acq.ID_Cliente = Cliente.id
left outer join progrFattura ON progrFattura.idAcq=Acq.ID
where Acq.DEL='False' AND Acq.idAcq='' AND DATEPART(YEAR,Data)='" & Today.Year & "'  
ORDER BY Data ASC ")

        ' These totals are never reset, so they run across the whole year rather than per
        ' purchase.
        Dim TotAcqC As Decimal = 0
        Dim TotAcqB As Decimal = 0

        For Each rowAcq As DataRow In dtAcq.Rows

            ' Created anew for each purchase, so promo lines are de-duplicated only within the
            ' same purchase.
            Dim ColComposizione As New Collection

            ' The detail, treatment, product and promo tables are loaded on first need into
            ' dtPublic and reused by every later iteration and call.
            If IsNothing(dtPublic._DtAcquistiPublic) Then dtPublic._DtAcquistiPublic = New Acquisto().ReturnDTTot("main")

            Dim DrRowDett() As DataRow
            DrRowDett = dtPublic._DtAcquistiPublic.Select("ID_Acq='" & rowAcq("ID") & "'")
            ' A purchase with no detail lines contributes no rows and nothing to the totals.
            If DrRowDett.Length = 0 Then Continue For

            For Each rowDett As DataRow In DrRowDett

                ' ID_Promo 0 marks a non-promo line; the Prodotto flag then chooses between the
                ' product and treatment tables, with BLOG holding the item's ID.
                If rowDett("ID_Promo") = 0 Then
                    If rowDett("Prodotto") = False Then

                        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                        Dim drRowscada() As DataRow
                        drRowscada = dtPublic._DtTrattPublic.Select("ID='" & rowDett("BLOG") & "'")
                        ' A line whose item is not found is dropped silently, so it is neither
                        ' listed nor added to the totals.
                        If drRowscada.Length > 0 Then

                            ' Prenotazioni lines are listed but not counted. Contanti goes to the
                            ' cash total, and any other payment goes to the bank total.
                            If Not rowAcq("Pagamento").ToString = "Prenotazioni" Then
                                If rowAcq("Pagamento").ToString = "Contanti" Then
                                    ' Gross price is net plus VAT, rounded per line before
                                    ' summing; for example, Prezzo 100 and PercIva 22 give 100 ×
                                    ' 1.22 = 122.00.
                                    TotAcqC += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                                Else
                                    TotAcqB += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                                End If
                            End If

                            ' Both running totals are written on every row, so each row shows the
                            ' totals after this line whatever its payment type.
                            dt.Rows.Add(rowAcq("ID"), CDate(rowAcq("Data")).ToShortDateString, rowAcq("Cliente").ToString, drRowscada(0)("Nome"), "Trattamento", rowAcq("Pagamento").ToString, rowAcq("nDoc").ToString, "€" & FormatNumber(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2), rowDett("PercIva") & "%", rowDett("Sconto") & "%", "€" & FormatNumber(TotAcqC, 2), "€" & FormatNumber(TotAcqB, 2))

                        End If

                    Else

                        ' Products come from the first table of the returned DataSet, and their
                        ' display name is in Descrizione rather than Nome.
                        If IsNothing(dtPublic._DtProdPublic) Then dtPublic._DtProdPublic = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetAll.Tables(0)
                        Dim drRowscada() As DataRow
                        drRowscada = dtPublic._DtProdPublic.Select("ID='" & rowDett("BLOG") & "'")
                        If drRowscada.Length > 0 Then

                            If Not rowAcq("Pagamento").ToString = "Prenotazioni" Then
                                If rowAcq("Pagamento").ToString = "Contanti" Then
                                    TotAcqC += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                                Else
                                    TotAcqB += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                                End If
                            End If

                            dt.Rows.Add(rowAcq("ID"), CDate(rowAcq("Data")).ToShortDateString, rowAcq("Cliente").ToString, drRowscada(0)("Descrizione"), "Prodotto", rowAcq("Pagamento").ToString, rowAcq("nDoc").ToString, "€" & FormatNumber(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2), rowDett("PercIva") & "%", rowDett("Sconto") & "%", "€" & FormatNumber(TotAcqC, 2), "€" & FormatNumber(TotAcqB, 2))

                        End If

                    End If
                Else

                    ' Key is purchase ID and idAcquisto joined by a semicolon. A promo whose key
                    ' is already recorded for this purchase is skipped, so only its first line is
                    ' listed and totalled.
                    If StampaAppuntamenti.IsInCollection(ColComposizione, rowAcq("ID") & ";" & rowDett("idAcquisto")) Then
                        Continue For
                    End If

                    If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                    Dim drRowscada() As DataRow
                    ' Promo lines are looked up by ID_Promo, not by BLOG as the other branches
                    ' are.
                    drRowscada = dtPublic._DtPromoPublic.Select("ID='" & rowDett("ID_Promo") & "'")
                    If drRowscada.Length > 0 Then

                        If Not rowAcq("Pagamento").ToString = "Prenotazioni" Then
                            If rowAcq("Pagamento").ToString = "Contanti" Then
                                TotAcqC += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                            Else
                                TotAcqB += Math.Round(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2)
                            End If
                        End If

                        dt.Rows.Add(rowAcq("ID"), CDate(rowAcq("Data")).ToShortDateString, rowAcq("Cliente").ToString, drRowscada(0)("Nome"), "Promo", rowAcq("Pagamento").ToString, rowAcq("nDoc").ToString, "€" & FormatNumber(rowDett("Prezzo") * (1 + (rowDett("PercIva") / 100)), 2), rowDett("PercIva") & "%", rowDett("Sconto") & "%", "€" & FormatNumber(TotAcqC, 2), "€" & FormatNumber(TotAcqB, 2))
                        ' Recorded only when the promo was found, so an unresolved promo line does
                        ' not block a later line with the same key.
                        ColComposizione.Add(rowAcq("ID") & ";" & rowDett("idAcquisto"))

                    End If

                End If

            Next

        Next

        Return dt

    End Function

    ''' <summary>
    ''' Writes the table to a single worksheet: title in rows 1–2, column captions in row 3, data
    ''' from row 4. It then saves the workbook to the Desktop under _FileName and opens it.
    ''' </summary>
    Friend Function PrintDtToExcel(_FileName As String, _Title As String, _dt As DataTable)

        Try

            ' The busy cursor is restored in the inner Finally whether or not the export succeeds.
            Me.Cursor = Cursors.AppStarting

            Try

                Using pck As New ExcelPackage
                    Dim Wk = pck.Workbook

                    Dim WSheet1 = Wk.Worksheets.Add("Foglio 1")

                    Dim numeroColonne = _dt.Columns.Count
                    ' Data rows start at 4 because rows 1–2 hold the merged title and row 3 the
                    ' header.
                    Dim startNumRowDett As Integer = 4

                    With WSheet1
                        .PrinterSettings.Orientation = eOrientation.Portrait
                        .PrinterSettings.FitToPage = True
                        ' FitToWidth 1 with FitToHeight 0 prints one page wide and as many pages
                        ' tall as needed.
                        .PrinterSettings.FitToWidth = 1
                        .PrinterSettings.FitToHeight = 0
                        .PrinterSettings.PaperSize = ePaperSize.A4
                        ' Repeats the title and header rows at the top of every printed page.
                        .PrinterSettings.RepeatRows = .Cells("1:3")
                        .PrinterSettings.HorizontalCentered = True

                        .Cells(1, 1).Value = _Title
                        ' The title merge spans every table column, so its width follows the
                        ' number of columns in _dt.
                        .Cells(1, 1, 2, numeroColonne).Merge = True
                        .Cells(1, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(1, 1).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        .Cells(1, 1).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        .Cells(1, 1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Blue)
                        .Cells(1, 1).Style.Font.Bold = True
                        .Cells(1, 1).Style.Font.Color.SetColor(System.Drawing.Color.White)
                        .Cells(1, 1, 2, numeroColonne).Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin
                        .Cells(1, 1, 2, numeroColonne).Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                        .Cells(1, 1, 2, numeroColonne).Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                        .Cells(1, 1, 2, numeroColonne).Style.Border.Right.Style = Style.ExcelBorderStyle.Thin

                        'INTESTAZIONE
                        Dim j = 1
                        For Each columHead As DataColumn In _dt.Columns
                            ' Caption falls back to the column name when no caption is set, so the
                            ' header shows the names given when the columns were added.
                            .Cells(3, j).Value = columHead.Caption
                            .Cells(3, j).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Cells(3, j).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Cells(3, j).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            .Cells(3, j).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightBlue)
                            .Cells(3, j).Style.Font.Bold = True
                            .Cells(3, j).Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin
                            .Cells(3, j).Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                            .Cells(3, j).Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                            .Cells(3, j).Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                            .Cells(3, j).Style.WrapText = True
                            j += 1
                        Next

                        'RIGHE
                        For nRowDett = 0 To _dt.Rows.Count - 1


                            j = 1
                            For Each cell As DataColumn In _dt.Columns
                                ' Columns are visited in order, so IndexOf(cell) equals j - 1 and
                                ' each value lands under its own header.
                                .Cells(startNumRowDett, j).Value = _dt.Rows(nRowDett).Item(_dt.Columns.IndexOf(cell))
                                .Cells(startNumRowDett, j).Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin
                                .Cells(startNumRowDett, j).Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                                .Cells(startNumRowDett, j).Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                                .Cells(startNumRowDett, j).Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                                .Cells(startNumRowDett, j).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                                .Cells(startNumRowDett, j).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                                j += 1
                            Next

                            startNumRowDett += 1
                        Next
                        ' Run after all values are written so the widths fit the longest content
                        ' in each column.
                        .Cells.AutoFitColumns()

                    End With

                    ' The file goes to the current user's Desktop folder joined with _FileName,
                    ' which must therefore include its extension.
                    Dim filePath As String = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop), _FileName)
                    Dim Fi As New FileInfo(filePath)
                    pck.SaveAs(Fi)

                    ' Opens the saved workbook with whatever application the shell associates with
                    ' its extension.
                    System.Diagnostics.Process.Start(filePath)

                End Using

            Catch ex As Exception
                ' Errors while building, saving or opening the file are reported here, and the
                ' cursor is still reset.
                funzioni_pubbliche.MsgBox(ex.Message, MsgBoxStyle.Critical)
            Finally
                Me.Cursor = Cursors.Default
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

End Class
