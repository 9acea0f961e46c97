' Builds and saves an Excel invoice for a top-up of a virtual wallet, then records the invoice
' number against the payment when it is not a facsimile. The method first makes sure the invoice
' folder exists. It then fills one worksheet from top to bottom, using a moving row counter, with
' the issuer header, the client block, the service line and the totals, which depend on the
' flat-rate regime and deposit settings. After that it inserts rows that shift the earlier layout,
' and applies the logo, print settings and save. Form state such as DateTimePicker1, AccontoRadio
' and AccontoText, together with shared settings flags, decides the file name, the amounts and
' which rows appear.
Option Compare Text

Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing
Imports OfficeOpenXml.Style

Partial Public Class NuovaFattura
    Inherits Form

#Region "Generazione file Excel - BORSELLINO VIRTUALE"

    Friend Sub GeneraFatturaExcelBorsellino(cl As Cliente, idIncasso As Integer, _prezzo As Decimal, nFatt As Integer, _modpagamento As String, _idBollo As String, Optional ivalocale As Integer = 22)
        Dim pk As ExcelPackage = Nothing
        Try

            ' Any failure to create the folder is swallowed here, so the second check below
            ' decides whether generation can go on.
            If Not Directory.Exists(pathFatture) Then
                Try
                    Dim pth As String = pathFatture
                    Directory.CreateDirectory(pth)
                Catch ex As Exception

                End Try
            End If

            ' If the folder still does not exist, the user is warned and nothing is written or
            ' recorded.
            If Not Directory.Exists(pathFatture) Then
                MsgBox("Attenzione: cartella fatture specificata non esistente!", vbOKOnly + vbExclamation)
                Exit Sub
            End If

            Dim a As New Acq
            'scrive la fattura su file excel

            Dim _nFatt As Integer = nFatt
            ' The number is padded to at least two digits and the year comes from DateTimePicker1.
            ' For example, nFatt 7 gives "Fatt. 07.<year>.xlsx", while 123 stays "123".
            Dim nomefile As String = "Fatt. " & _nFatt.ToString("00") & "." & DateTimePicker1.Value.Year & ".xlsx"

            If _facsimilefatture Then
                ' The facsimile name uses the current date and time, not the picker's date.
                ' Slashes, backslashes and colons become dots so the text is valid in a file name.
                nomefile = "Fattura FAC-SIMILE " & Now.Date.ToShortDateString.Replace("/", ".").Replace("\", ".") & " " & Now.ToShortTimeString.Replace(":", ".") & ".xlsx"
            End If

            Dim pathfile As String = Path.Combine(pathFatture, nomefile)

            Dim fi As New IO.FileInfo(pathfile)
            ' Deleting an existing file first makes ExcelPackage start from an empty workbook
            ' instead of loading the old one, so regenerating the same number overwrites it.
            If File.Exists(fi.FullName) Then File.Delete(fi.FullName)

            pk = New ExcelPackage(fi)

            Dim worksheetName As String = "Fatt. " & _nFatt.ToString("00")
            If _facsimilefatture Then
                worksheetName = "FAC-SIMILE"
            End If
            Dim ws As ExcelWorksheet = pk.Workbook.Worksheets.Add(worksheetName)

            With ws

                Dim colonnaIntestazione As Integer = 1
                ' When a logo will be drawn at the top-left corner, the issuer header moves to
                ' column 2 so the picture does not cover it.
                If LockPremium.Logo Then colonnaIntestazione = 2

                .Cells(1, colonnaIntestazione).Value = NomeCliente
                .Cells(1, colonnaIntestazione).Style.Font.Bold = True

                .Cells(2, colonnaIntestazione).Value = CentroUtente.Indirizzo & "," & CentroUtente.Civico
                .Cells(3, colonnaIntestazione).Value = CentroUtente.CAP & " " & CentroUtente.Città & " " & CentroUtente.Provincia
                .Cells(4, colonnaIntestazione).Value = "P.I." & PIVA
                ' The tax code is appended to the VAT-number line only when _cf is not empty.
                If Not _cf = "" Then .Cells(4, colonnaIntestazione).Value &= " - C.F. " & _cf

                ' Row 6, columns 1 to 4, becomes one merged cell. The title below relies on wrap
                ' text because the facsimile version holds a line break.
                .Cells(6, 1, 6, 4).Merge = True
                .Cells(6, 1).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                .Cells(6, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                If _facsimilefatture Then
                    .Cells(6, 1).Value = "FAC-SIMILE " & vbNewLine & DateTimePicker1.Value.ToShortDateString
                Else
                    .Cells(6, 1).Value = "Fattura Nr." & _nFatt.ToString("00") & "/" & DateTimePicker1.Value.Year & " del " & DateTimePicker1.Value.ToShortDateString
                End If
                .Cells(6, 1).Style.WrapText = True

                .Cells(7, 1).Value = "Pagamento: " & _modpagamento
                ' The stamp-duty ID row is written only when _idBollo has non-blank text.
                If Trim(_idBollo) <> "" Then .Cells(8, 1).Value = "ID Bollo: " & _idBollo

                ' The client is reloaded by its own ID before its fields are read, so the block
                ' uses the stored data.
                cl.CaricaDati(cl.ID)
                'dati cliente
                If cl.RagioneSociale <> String.Empty Then
                    ' The company name is preferred. Surname and name are used only when it is
                    ' empty.
                    .Cells(5, 5).Value = "Spett.le " & cl.RagioneSociale
                Else
                    .Cells(5, 5).Value = "Spett.le " & cl.Cognome & " " & cl.Nome
                End If

                .Cells(6, 5).Value = cl.Indirizzo
                .Cells(7, 5).Value = cl.CAP & " " & cl.Città
                If Not cl.Provincia = "" Then .Cells(7, 5).Value &= " (" & cl.Provincia & ")"


                If Me.AccontoRadio.Checked Then
                    'ACCONTO PARI AL COMPENSO RICEVUTO
                    'es: cliente invia 100 euro su borsellino, ACCONTO = 100, quindi x nuovo credito = 100 * 1,22

                    Using ak As ExcelRange = ws.Cells(9, 1)
                        ak.Merge = True
                        ak.Value = "FATTURA IN ACCONTO"
                        ak.Style.Font.Bold = True
                        ak.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        ak.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        ak.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                End If

                ' Without in-row discount, the table has a description spanning columns 1 to 4 and
                ' an amount in column 5. With it, columns are split into service (1 to 2), gross
                ' price (3), discount (4) and total (5).
                If Not _scontoInRiga Then

                    Using k As ExcelRange = ws.Cells(10, 1, 10, 4)
                        k.Merge = True
                        k.Value = "DESCRIZIONE DEL SERVIZIO"
                        k.Style.Font.Bold = True
                        k.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        k.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        k.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                    Using woqr As ExcelRange = ws.Cells(10, 5)
                        woqr.Merge = True
                        woqr.Value = "IMPORTO"
                        woqr.Style.Font.Bold = True
                        woqr.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        woqr.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        woqr.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                Else
                    Using k As ExcelRange = ws.Cells(10, 1, 10, 2)
                        k.Merge = True
                        k.Value = "SERVIZIO"
                        k.Style.Font.Bold = True
                        k.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        k.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        k.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                    Using woqr As ExcelRange = ws.Cells(10, 3)
                        woqr.Merge = True
                        woqr.Value = "IMP."
                        woqr.Style.Font.Bold = True
                        woqr.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        woqr.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        woqr.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                    Using woqr As ExcelRange = ws.Cells(10, 4)
                        woqr.Merge = True
                        woqr.Value = "SC.(%)"
                        woqr.Style.Font.Bold = True
                        woqr.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        woqr.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        woqr.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                    Using woqr As ExcelRange = ws.Cells(10, 5)
                        woqr.Merge = True
                        woqr.Value = "TOTALE"
                        woqr.Style.Font.Bold = True
                        woqr.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        woqr.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        woqr.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    End Using

                End If

                'descrizione fattura
                Dim prossimarigaDaInserire As Integer = 11
                ' The description is fixed text and the invoice always has exactly one service
                ' line, on row 11.
                Dim _desccomp As String = "Acquisto borsellino virtuale"

                If Not _scontoInRiga Then

                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 4).Merge = True
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 4).Value = _desccomp
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                    If _regimeForfettario Then
                        ' Under the flat-rate regime no VAT is separated, so the line shows the
                        ' full price.
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                    Else
                        ' Otherwise the line shows _prezzo minus the VAT that
                        ' CalcoliPercentuali.CalcolaIvaDaTotale extracts from it at ivalocale, so
                        ' the amount is the net value.
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(_prezzo - CalcoliPercentuali.CalcolaIvaDaTotale(_prezzo, ivalocale), 2)
                    End If

                    .Cells(prossimarigaDaInserire, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(prossimarigaDaInserire, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                Else
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 2).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 2).Merge = True
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 2).Value = _desccomp
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    .Cells(prossimarigaDaInserire, 1, prossimarigaDaInserire, 2).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                    ' Column 3 shows the gross price as given, before the regime-dependent net in
                    ' column 5.
                    .Cells(prossimarigaDaInserire, 3).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                    .Cells(prossimarigaDaInserire, 3).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(prossimarigaDaInserire, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                    ' The discount column is always written as 0% because wallet top-ups carry no
                    ' discount here.
                    .Cells(prossimarigaDaInserire, 4).Value = "0%"
                    .Cells(prossimarigaDaInserire, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(prossimarigaDaInserire, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                    If _regimeForfettario Then
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                    Else
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(_prezzo - CalcoliPercentuali.CalcolaIvaDaTotale(_prezzo, ivalocale), 2)
                    End If

                    .Cells(prossimarigaDaInserire, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    .Cells(prossimarigaDaInserire, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(prossimarigaDaInserire, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                End If

                prossimarigaDaInserire += 1

                ' The totals start from the full price. VAT and net are derived from it in the
                ' same way as the line amount.
                Dim vTotale As Decimal = _prezzo
                Dim VIVA As Decimal = CalcoliPercentuali.CalcolaIvaDaTotale(vTotale, ivalocale)
                Dim vNetto As Decimal = vTotale - VIVA

                If AccontoRadio.Checked Then

                    ' For a deposit, the totals come from the typed deposit amount instead of
                    ' _prezzo. Dots become commas before CDec reads the text with the current
                    ' culture, and the value is rounded to two decimals. Text that cannot be
                    ' converted raises an exception, which ends in the Catch below.
                    vTotale = Math.Round(CDec(AccontoText.Text.Replace(".", ",")), 2)
                    VIVA = CalcoliPercentuali.CalcolaIvaDaTotale(vTotale, ivalocale)
                    vNetto = vTotale - VIVA

                End If

                ' Leaving row 12 empty puts IMPORTO TOTALE on row 14. primarigaTotali is then 13,
                ' the top edge of the border drawn around the totals.
                prossimarigaDaInserire += 2

                Dim primarigaTotali As Integer = prossimarigaDaInserire - 1
                Dim descTotale As String = "IMPORTO TOTALE:"

                'IMPORTO TOTALE
                .Cells(prossimarigaDaInserire, 4).Value = descTotale
                .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(vTotale, 2)
                .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True

                prossimarigaDaInserire += 1

                ' Under the flat-rate scheme, totals of 77.47 or more get the stamp-duty lines
                ' unless _marcaDaBolloaCarico is set. For example, a total of 100 shows BOLLO 2.00
                ' and TOT. GENERALE 102.00.
                If _regimeForfettario AndAlso Convert.ToDouble(vTotale) >= 77.47 Then

                    ' When _marcaDaBolloaCarico is set, neither the BOLLO line nor TOT. GENERALE
                    ' is written, and the amount due stays at vTotale.
                    If Not _marcaDaBolloaCarico Then

                        .Cells(prossimarigaDaInserire, 4).Value = "BOLLO"
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(2, 2)
                        .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True

                        prossimarigaDaInserire += 1

                        .Cells(prossimarigaDaInserire, 4).Value = "TOT. GENERALE"
                        .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(vTotale + 2, 2)
                        .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True

                        prossimarigaDaInserire += 1

                    End If

                End If

                ' Only outside the flat-rate regime are the taxable base and the VAT line shown,
                ' with ivalocale printed in the label.
                If Not _regimeForfettario Then

                    .Cells(prossimarigaDaInserire, 4).Value = "IMPONIBILE"
                    .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(vNetto, 2)
                    .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True

                    prossimarigaDaInserire += 1

                    .Cells(prossimarigaDaInserire, 4).Value = "IVA (" & ivalocale & "%)"
                    .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(VIVA, 2)
                    .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True

                    prossimarigaDaInserire += 1

                Else
                    'CHIARIMENTI OBBLIGATORI REGIME PROFESSIONALE FORFETTARI
                End If

                ' The amount due follows the same three conditions as the BOLLO line, so both
                ' either include the fixed 2.00 or leave it out.
                .Cells(prossimarigaDaInserire, 4).Value = "TOT. DA PAGARE"
                .Cells(prossimarigaDaInserire, 4).Style.Font.Bold = True
                ' Only in the flat-rate regime does the amount due include the 2.00 stamp duty,
                ' matching TOT. GENERALE above.
                If _regimeForfettario AndAlso Convert.ToDouble(vTotale) >= 77.47 AndAlso Not _marcaDaBolloaCarico Then
                    .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(vTotale + 2, 2)
                Else
                    .Cells(prossimarigaDaInserire, 5).Value = SimboloValuta & FormatNumber(vTotale, 2)
                End If

                prossimarigaDaInserire += 1

                ' lastr is the row after TOT. DA PAGARE, so the border around columns 4 to 5 also
                ' takes in one empty row below the totals.
                Dim lastr As Integer = prossimarigaDaInserire

                Using bordoTotali As ExcelRange = ws.Cells(primarigaTotali, 4, lastr, 5)
                    bordoTotali.Style.Border.BorderAround(ExcelBorderStyle.Thin)
                End Using

                'dimensione font negli altri campi
                With .Cells(1, 1, .Dimension.End.Row, .Dimension.End.Column)
                    .Style.Font.Size = _fontSizeFattura
                End With

                prossimarigaDaInserire += 1

                If _regimeForfettario Then
                    ' Two rows are inserted at the top for the legal notice, which pushes every
                    ' row written so far down by two. Later fixed row numbers in this method
                    ' depend on whether this insertion happened.
                    .InsertRow(1, 2)
                    .Cells(1, 1).Value = "Operazione effettuata ai sensi dell'art. 1, commi da 54 a 89, della Legge n.190/2014, e articolo 1, commi da 111 a 113, della Legge n.208/2015, e s.m. - Regime forfettario"
                    ' The notice is five points smaller than the invoice font, unless that would
                    ' be zero or less. For example, size 10 gives 5, but size 4 stays 4.
                    Dim _diminuzioneFattoreStampaRegimeFor As Integer = _fontSizeFattura - 5
                    If _diminuzioneFattoreStampaRegimeFor <= 0 Then _diminuzioneFattoreStampaRegimeFor = _fontSizeFattura
                    .Cells(1, 1).Style.Font.Size = _diminuzioneFattoreStampaRegimeFor
                    .Cells(1, 1, 2, 5).Merge = True
                    .Cells(1, 1, 2, 5).Style.WrapText = True
                    .Cells(1, 1, 2, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(1, 1, 2, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                End If

                ' This four-row merged block is placed from the row counter, which was not
                ' increased by the two inserted notice rows.
                .Cells(prossimarigaDaInserire + 1, 1, prossimarigaDaInserire + 4, 5).Merge = True
                .Cells(prossimarigaDaInserire + 1, 1, prossimarigaDaInserire + 4, 5).Style.WrapText = True
                .Cells(prossimarigaDaInserire + 1, 1, prossimarigaDaInserire + 4, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                .Cells(prossimarigaDaInserire + 1, 1, prossimarigaDaInserire + 4, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center

                If _regimeForfettario Then
                    ' After the two-row shift, the client block has moved from E5–E7 to E7–E9, so
                    ' E10 is the first free cell under the client's city. With both a tax code and
                    ' a VAT number, a row is inserted at 11 and E10 is copied there before being
                    ' overwritten, so the VAT number gets the same formatting on its own line.
                    If cl.CF <> "" Then .Cells(10, 5).Value = "C.F. " & cl.CF
                    If cl.PIVA <> "" Then
                        If cl.CF = String.Empty Then
                            .Cells(10, 5).Value = "P.IVA " & cl.PIVA
                        Else
                            .InsertRow(11, 1)
                            .Cells(10, 5).Copy(.Cells(11, 5))
                            .Cells(11, 5).Value = "P.IVA " & cl.PIVA
                        End If
                    End If

                Else
                    ' Without the notice, the client's city is on E7, so the tax code or VAT
                    ' number goes on E8. A second line is inserted at row 9 when both are present.
                    If cl.CF <> "" Then .Cells(8, 5).Value = "C.F. " & cl.CF
                    If cl.PIVA <> "" Then
                        If cl.CF = String.Empty Then
                            .Cells(8, 5).Value = "P.IVA " & cl.PIVA
                        Else
                            .InsertRow(9, 1)
                            .Cells(8, 5).Copy(.Cells(9, 5))
                            .Cells(9, 5).Value = "P.IVA " & cl.PIVA
                        End If
                    End If
                End If

                ' Columns are auto-fitted only after all values and inserted rows are in place, so
                ' widths match the final content.
                .Cells.AutoFitColumns()

                'aggiunge logo opzionalmente
                If LockPremium.Logo Then
                    ' The logo is resized to fit 100 by 100 pixels and anchored at the top-left
                    ' cell with no offset. This is why the header was moved to column 2.
                    Dim img As Image = FunzioniFormMDI.ResizeImage(ModuloImpostazioni.Logo, New System.Drawing.Size(100, 100), True)
                    Dim pic As ExcelPicture = .Drawings.AddPicture("logo", img)
                    pic.SetPosition(0, 0, 0, 0)
                End If
            End With

            'stampa dimensione carta e orientamento
            With ws
                ' Portrait orientation with fit-to-page at one page wide and one page tall keeps
                ' the whole invoice on a single printed sheet of the configured paper size.
                .PrinterSettings.Orientation = eOrientation.Portrait
                .PrinterSettings.FitToPage = True
                .PrinterSettings.FitToHeight = 1
                .PrinterSettings.FitToWidth = 1
                .PrinterSettings.PaperSize = _formatoFatt
            End With

            ' The progressive number is recorded only after the file has been saved, so a failure
            ' while building or saving leaves it unrecorded.
            pk.SaveAs(fi)

            ' Facsimiles are never recorded, so they do not use up an invoice number.
            If Not _facsimilefatture Then a.inserisciProgFattura(_nFatt, DateTimePicker1.Value.Year, idIncasso)

            Dim rispmsg = MsgBox("Vuoi aprire la fattura appena generata?", vbYesNo + vbQuestion)
            If rispmsg = vbYes Then
                ' Starting the process with the file path opens it in the application that Windows
                ' associates with .xlsx files.
                Process.Start(fi.FullName) 'su un server windows potrebbe non aprire il file FULLNAME
            End If

        Catch ex As Exception
            ' Any exception from building, parsing the deposit, saving or recording is passed to
            ' Stack.CatchError instead of reaching the caller.
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' The package is disposed on every path, including the early exit for a missing folder
            ' (when it is still Nothing) and errors.
            If pk IsNot Nothing Then pk.Dispose()
        End Try

    End Sub

#End Region

End Class
