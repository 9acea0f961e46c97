' Builds an Excel invoice, or a facsimile, with EPPlus from the state of this form and saves it in
' ModuloImpostazioni.pathFatture. The sheet is filled in a fixed order: the issuer block, the
' invoice number and payment, the client block, the column headers, one row per grid line,
' optional wallet deductions through scriviADedurre, and then the totals box. Several cells are
' written at fixed rows, and later InsertRow calls shift them, so the row numbers used near the
' end already allow for those shifts. After saving, a real invoice records its progressive number
' through Acq.inserisciProgFattura and the user is offered to open the file. Option Compare Text
' makes the string tests below case-insensitive, including the match on "Borsellino virtuale".
Option Compare Text

Imports System.IO
Imports OfficeOpenXml
Imports FatturaElettronica

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ivalocale rate is used both to split VAT out of amounts and in the "IVA (n%)" label. Any
    ''' exception raised anywhere in the body is passed to Stack.CatchError instead of reaching the
    ''' caller.
    ''' </summary>
    Private Sub GeneraFatturaExcel(cl As Cliente, idIncasso As Integer, Optional ivalocale As Integer = 22)
        Try
            ' A failure to create the folder is swallowed here on purpose; the second Exists check
            ' reports it to the user and stops the method.
            If (Not IO.Directory.Exists(ModuloImpostazioni.pathFatture)) Then
                Try

                    Directory.CreateDirectory(ModuloImpostazioni.pathFatture)
                Catch ex As Exception

                End Try
            End If
            If (Not IO.Directory.Exists(ModuloImpostazioni.pathFatture)) Then
                MsgBox("Attenzione: cartella fatture specificata non esistente!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim acqfatt As New Acq
            ' CInt throws on a non-numeric invoice number, and the outer Catch handles it. With
            ' nFat = 7, the "00" format gives "07", so the name becomes "Fatt. 07.<year>.xlsx".
            Dim nFat As Integer = CInt(nRicevutaText.Text)
            Dim filename As String = "Fatt. " & nFat.ToString("00") & "." & DateTimePicker1.Value.Year & ".xlsx"
            If ModuloImpostazioni._facsimilefatture Then
                ' A facsimile name uses the current date and time, with the separators "/", "\"
                ' and ":" replaced by dots so they are valid in a file name. Each facsimile
                ' therefore gets its own file and never overwrites a numbered invoice.
                filename = "Fattura FAC-SIMILE " & Now.Date.ToShortDateString.Replace("/", ".").Replace("\", ".") & " " & Now.ToShortTimeString.Replace(":", ".") & ".xlsx"
            End If
            Dim path As String = IO.Path.Combine(ModuloImpostazioni.pathFatture, filename)
            Dim f As New FileInfo(path)
            ' The old file is deleted first because an ExcelPackage built on an existing FileInfo
            ' loads that workbook. Adding a worksheet with the same name would then fail.
            If (IO.File.Exists(f.FullName)) Then
                IO.File.Delete(f.FullName)
            End If

            Using excelapp As New ExcelPackage(f)

            Dim namews As String = "Fatt. " & nFat.ToString("00")
            If (ModuloImpostazioni._facsimilefatture) Then
                namews = "FAC-SIMILE"
            End If
            Dim sheet As ExcelWorksheet = excelapp.Workbook.Worksheets.Add(namews)

            With sheet
                ' Cells takes (row, column), so rigainizio is a column index. With a logo, the
                ' issuer block moves to column B and leaves column A free for the picture placed
                ' at 0,0 further down.
                Dim rigainizio As Integer = 1
                If (LockPremium.Logo) Then
                    rigainizio = 2
                End If

                'cliente
                .Cells(1, rigainizio).Value = ModuloImpostazioni.NomeCliente
                .Cells(1, rigainizio).Style.Font.Bold = True
                .Cells(2, rigainizio).Value = CentroUtente.Indirizzo & "," & CentroUtente.Civico
                .Cells(3, rigainizio).Value = CentroUtente.CAP & " " & CentroUtente.Città & " " & CentroUtente.Provincia
                .Cells(4, rigainizio).Value = "P.I." & ModuloImpostazioni.PIVA
                ' "P.I." is always written, and the fiscal code is appended to the same cell only
                ' when one is configured.
                If Not ModuloImpostazioni._cf = "" Then
                    .Cells(4, rigainizio).Value &= " - C.F. " & ModuloImpostazioni._cf
                End If

                'num fattura
                .Cells(6, 1, 6, 4).Merge = True
                .Cells(6, 1).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                .Cells(6, 1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                If ModuloImpostazioni._facsimilefatture Then
                    .Cells(6, 1).Value = "FAC-SIMILE " & vbCrLf & DateTimePicker1.Value.ToShortDateString
                Else
                    .Cells(6, 1).Value = "Fattura Nr." & nFat.ToString("00") & "/" & DateTimePicker1.Value.Year & " del " & DateTimePicker1.Value.ToShortDateString
                End If
                .Cells(6, 1).Style.WrapText = True
                .Cells(7, 1).Value = "Pagamento: " & PagamentoCombo.Text

                If Not Trim(idBolloTextBox.Text) = "" Then
                    .Cells(8, 1).Value = "ID Bollo: " & idBolloTextBox.Text
                End If

                ' The client is reloaded from its own ID before its fields are read, so the sheet
                ' shows the stored data rather than whatever the passed object held.
                cl.CaricaDati(cl.ID)
                ' The company name wins if present; otherwise the surname and first name are used.
                If (Not cl.RagioneSociale = String.Empty) Then
                    .Cells(5, 5).Value = "Spett.le " & cl.RagioneSociale
                Else
                    .Cells(5, 5).Value = "Spett.le " & cl.Cognome & " " & cl.Nome
                End If
                Dim indirizzofatt As String = cl.Indirizzo
                If (Not cl.Civico = String.Empty) Then indirizzofatt &= ", " & cl.Civico
                .Cells(6, 5).Value = indirizzofatt
                .Cells(7, 5).Value = cl.CAP & " " & cl.Città
                If Not cl.Provincia = "" Then
                    .Cells(7, 5).Value &= " (" & cl.Provincia & ")"
                End If

                ' The deposit banner goes in A9, above the headers in row 10, so it never collides
                ' with the line items.
                If (AccontoRadio.Checked) Then
                    Using rng As ExcelRange = sheet.Cells(9, 1)
                        rng.Merge = True
                        rng.Value = "FATTURA IN ACCONTO"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                End If

                'descrizione
                If ModuloImpostazioni._scontoInRiga = False Then
                    Using rng As ExcelRange = sheet.Cells(10, 1, 10, 4)
                        rng.Merge = True
                        rng.Value = "DESCRIZIONE DEL SERVIZIO"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                    Using rng As ExcelRange = sheet.Cells(10, 5)
                        rng.Merge = True
                        rng.Value = "IMPORTO"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                Else 'con sconto
                    Using rng As ExcelRange = sheet.Cells(10, 1, 10, 2)
                        rng.Merge = True
                        rng.Value = "SERVIZIO"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                    Using rng As ExcelRange = sheet.Cells(10, 3)
                        rng.Merge = True
                        rng.Value = "IMP."
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                    Using rng As ExcelRange = sheet.Cells(10, 4)
                        rng.Merge = True
                        rng.Value = "SC.(%)"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                    Using rng As ExcelRange = sheet.Cells(10, 5)
                        rng.Merge = True
                        rng.Value = "TOTALE"
                        rng.Style.Font.Bold = True
                        rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    End Using
                End If

                ' Line items start at row 11, directly under the headers. rigakss is then the
                ' running "next free row" for everything below.
                Dim rigakss As Integer = 11

                'riempio le righe
                For Each riga As DataGridViewRow In DataGridView1.Rows
                    ' Grid rows with an empty description, such as the new-row placeholder, are
                    ' skipped and do not use up a sheet row.
                    If riga.Cells("Descrizione").FormattedValue = "" Then Continue For

                    If (ModuloImpostazioni._scontoInRiga = False) Then
                        .Cells(rigakss, 1, rigakss, 4).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 1, rigakss, 4).Merge = True
                        .Cells(rigakss, 1, rigakss, 4).Value = riga.Cells("Descrizione").FormattedValue
                        .Cells(rigakss, 1, rigakss, 4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                        .Cells(rigakss, 1, rigakss, 4).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center


                        ' Under the flat-rate regime the price is printed as entered. Otherwise
                        ' the value returned by CalcolaIvaDaTotale for that price and ivalocale is
                        ' subtracted first, so the column shows the amount before VAT.
                        If ModuloImpostazioni._regimeForfettario Then
                            .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(CDec(riga.Cells("Prezzo").Value), 2)

                        Else
                            .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(CDec(riga.Cells("Prezzo").Value) - CalcoliPercentuali.CalcolaIvaDaTotale(CDec(riga.Cells("Prezzo").Value), ivalocale), 2)
                        End If
                        .Cells(rigakss, 5).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Cells(rigakss, 5).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    Else
                        .Cells(rigakss, 1, rigakss, 2).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 1, rigakss, 2).Merge = True
                        .Cells(rigakss, 1, rigakss, 2).Value = riga.Cells("Descrizione").FormattedValue
                        .Cells(rigakss, 1, rigakss, 2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                        .Cells(rigakss, 1, rigakss, 2).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        .Cells(rigakss, 3).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(CDec(riga.Cells("Prezzo").Value), 2)
                        .Cells(rigakss, 3).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Cells(rigakss, 3).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        ' The discount comes from the grid's formatted text with "%" appended, not
                        ' from a number computed here.
                        .Cells(rigakss, 4).Value = riga.Cells("Sconto").FormattedValue & "%"
                        .Cells(rigakss, 4).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Cells(rigakss, 4).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center

                        If ModuloImpostazioni._regimeForfettario Then
                            .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(CDec(riga.Cells("PrezzoTot").Value), 2)

                        Else
                            ' This is the same VAT split as the plain layout, but it is applied to
                            ' the discounted line total PrezzoTot instead of Prezzo.
                            .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(CDec(riga.Cells("PrezzoTot").Value) - CalcoliPercentuali.CalcolaIvaDaTotale(CDec(riga.Cells("PrezzoTot").Value), ivalocale), 2)
                        End If

                        .Cells(rigakss, 5).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        .Cells(rigakss, 5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Cells(rigakss, 5).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    End If

                    rigakss += 1
                Next

                ' Wallet deductions are listed only when the wallet module is enabled and the
                ' selected payment item is the wallet.
                If ModuloAccesso.LockPremium.moduloBorsellinoX AndAlso (PagamentoCombo.SelectedItem = "Borsellino virtuale") Then

                    Dim dtIn As DataTable = (New BorsellinoVirtuale).returnDT
                    Dim dtFatt As DataTable = New SQLQuery().RestituisciDataTable("select * from progrFattura")

                    'scrivo quelli che sono stati dedotti
                    For Each idBolls As Integer In borselliniDaCuiSièScalato
                        Dim bb As New BorsellinoVirtuale
                        bb.CaricaDati(idBolls)
                        ' A wallet with no parent is written directly. Otherwise its idBorsPadre
                        ' is a ";"-separated list of parent IDs, and each parent is written
                        ' instead. Empty pieces, such as those left by a trailing semicolon, are
                        ' skipped before CInt.
                        If bb.idBorsPadre = String.Empty Then
                            scriviADedurre(sheet, idBolls, dtFatt, rigakss)
                        Else
                            Dim ss() As String = bb.idBorsPadre.Split(";")
                            For Each s1 As String In ss
                                If s1 = String.Empty Then Continue For
                                Dim i1 As Integer = CInt(s1)
                                scriviADedurre(sheet, i1, dtFatt, rigakss)
                                s1 = i1
                            Next
                        End If
                    Next
                End If

                'totale
                Dim totrata, imprata, daccontorata As Decimal
                ' EuroText holds the cents as a whole number. With TotaleText "120" and EuroText
                ' "50", totrata = 120 + 50 × 0.01 = 120.50.
                totrata = Math.Round(CDbl(TotaleText.Text) + CDbl(EuroText.Text) * 0.01, 2)

                ' imprata is the value that ends up on the IVA line, and daccontorata, the
                ' remainder of the total, ends up on the IMPONIBILE line.
                imprata = CalcoliPercentuali.CalcolaIvaDaTotale(totrata, ivalocale)
                daccontorata = totrata - imprata


                If AccontoRadio.Checked Then
                    ' For a deposit invoice, the deposit amount replaces the full total. Dots are
                    ' changed to commas before CDec, so the text is parsed as if a comma were the
                    ' decimal separator. Under such a culture, "50.5" reads as 50.5.
                    totrata = Math.Round(CDec((AccontoText.Text.Replace(".", ","))), 2)
                    imprata = CalcoliPercentuali.CalcolaIvaDaTotale(totrata, ivalocale)
                    daccontorata = totrata - imprata
                End If

                ' One blank row is left after the lines, and rigainiziomat points to it. With
                ' three item rows, rigakss ends the loop at 14, jumps to 16, and the border box
                ' starts at row 15.
                rigakss += 2

                Dim rigainiziomat As Integer = rigakss - 1
                Dim cellimportototale As String = "IMPORTO TOTALE:"

                ' The comparison base is the sum of the line totals, or of the unit prices in the
                ' per-line discount layout.
                Dim tottot As Decimal = Math.Round(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2)
                If (ModuloImpostazioni._scontoInRiga) Then
                    tottot = Math.Round(SommaColonnaDGV(DataGridView1, "Prezzo"), 2)
                End If
                ' If that sum differs from the entered total and the invoice is not a deposit, the
                ' sum is printed first and the next row is relabelled "TOT. SCONTATO". For
                ' example, a sum of 130 against a total of 120.50 gives both rows.
                If Not AccontoRadio.Checked AndAlso Not tottot = totrata Then
                    .Cells(rigakss, 4).Value = "IMPORTO TOTALE:"
                    .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(tottot, 2)
                    .Cells(rigakss, 4).Style.Font.Bold = True
                    rigakss += 1
                    cellimportototale = "TOT. SCONTATO"
                End If

                .Cells(rigakss, 4).Value = cellimportototale
                .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(totrata, 2)
                .Cells(rigakss, 4).Style.Font.Bold = True
                rigakss += 1
                ' A normal invoice shows the taxable amount and the VAT. The flat-rate regime
                ' shows neither and may add a fixed 2 labelled BOLLO instead.
                If (ModuloImpostazioni._regimeForfettario = False) Then
                    .Cells(rigakss, 4).Value = "IMPONIBILE"
                    .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(daccontorata, 2)
                    .Cells(rigakss, 4).Style.Font.Bold = True
                    rigakss += 1

                    .Cells(rigakss, 4).Value = "IVA (" & ivalocale & "%)"
                    .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(imprata, 2)
                    .Cells(rigakss, 4).Style.Font.Bold = True
                    rigakss += 1
                Else
                    ' The stamp row and the grand total appear only when totrata is at least 77.47
                    ' and the _marcaDaBolloaCarico setting is off. For example, a total of 100
                    ' shows BOLLO 2 and TOT. GENERALE 102.
                    If totrata >= 77.47 AndAlso ModuloImpostazioni._marcaDaBolloaCarico = False Then
                        .Cells(rigakss, 4).Value = "BOLLO"
                        .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(2, 2)
                        .Cells(rigakss, 4).Style.Font.Bold = True
                        rigakss += 1
                        .Cells(rigakss, 4).Value = "TOT. GENERALE"
                        .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(totrata + 2, 2)
                        .Cells(rigakss, 4).Style.Font.Bold = True
                        rigakss += 1
                    End If
                End If

                .Cells(rigakss, 4).Value = "TOT. DA PAGARE"
                .Cells(rigakss, 4).Style.Font.Bold = True


                ' This check reads PagamentoCombo.Text, not SelectedItem. When the wallet covers
                ' the invoice and BorsellinoCheck is ticked, the amount due is shown as zero.
                If ModuloAccesso.LockPremium.moduloBorsellinoX AndAlso PagamentoCombo.Text = "Borsellino virtuale" AndAlso BorsellinoCheck.Checked Then
                    .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(0, 2)
                Else
                    ' The same stamp condition as above is repeated here so that the amount due
                    ' matches TOT. GENERALE.
                    If ModuloImpostazioni._regimeForfettario AndAlso totrata >= 77.47 AndAlso ModuloImpostazioni._marcaDaBolloaCarico = False Then
                        .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(totrata + 2, 2)
                    Else
                        .Cells(rigakss, 5).Value = ModuloImpostazioni.SimboloValuta & FormatNumber(totrata, 2)
                    End If
                End If

                rigakss += 1

                Dim finemat As Integer = rigakss
                ' A single thin border is drawn around columns D–E, from the blank row above the
                ' totals through the row after "TOT. DA PAGARE".
                Using rng As ExcelRange = sheet.Cells(rigainiziomat, 4, finemat, 5)
                    rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                End Using
                ' Dimension gives the used area at this point, so the configured font size reaches
                ' every cell written so far. The rows inserted later set their own size.
                Dim fullrange As ExcelRange = .Cells(1, 1, .Dimension.End.Row, .Dimension.End.Column)
                fullrange.Style.Font.Size = ModuloImpostazioni._fontSizeFattura

                rigakss += 1

                If (ModuloImpostazioni._regimeForfettario) Then
                    ' Two rows are inserted at the top for the flat-rate legal notice, and every
                    ' row written above moves down by two. The fixed rows used for the client's
                    ' fiscal codes below allow for this shift.
                    sheet.InsertRow(1, 2)

                    sheet.Cells(1, 1).Value = "Operazione effettuata ai sensi dell'art. 1, commi da 54 a 89, della Legge n.190/2014, e articolo 1, commi da 111 a 113, della Legge n.208/2015, e s.m. - Regime forfettario"
                    ' The notice is five points smaller than the invoice font. If that would be
                    ' zero or negative, the normal size is kept.
                    Dim fontsizeriga1 As Integer = ModuloImpostazioni._fontSizeFattura - 5
                    If fontsizeriga1 <= 0 Then fontsizeriga1 = ModuloImpostazioni._fontSizeFattura
                    sheet.Cells(1, 1).Style.Font.Size = fontsizeriga1
                    sheet.Cells(1, 1, 2, 5).Merge = True
                    sheet.Cells(1, 1, 2, 5).Style.WrapText = True
                    sheet.Cells(1, 1, 2, 5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    sheet.Cells(1, 1, 2, 5).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                End If

                If (ModuloImpostazioni._regimeForfettario) Then
                    If (Not cl.CF = "") Then
                        ' With the two-row shift, row 10 is the original row 8, the first free
                        ' cell under the client's postal address in column E.
                        .Cells(10, 5).Value = "C.F. " & cl.CF
                    End If
                    If (Not cl.PIVA = "") Then
                        If cl.CF = String.Empty Then
                            .Cells(10, 5).Value = "P.IVA " & cl.PIVA
                        Else
                            'se è inserito cf e pi, pi va inserita a x-1
                            .InsertRow(11, 1)
                            .Cells(10, 5).Copy(.Cells(11, 5))
                            .Cells(11, 5).Value = "P.IVA " & cl.PIVA
                        End If
                    End If

                Else
                    ' There is no notice shift here, so row 8 in column E directly follows the
                    ' client address at rows 5–7.
                    If (Not cl.CF = "") Then
                        .Cells(8, 5).Value = "C.F. " & cl.CF
                    End If
                    If (Not cl.PIVA = "") Then
                        If cl.CF = String.Empty Then
                            .Cells(8, 5).Value = "P.IVA " & cl.PIVA
                        Else
                            'se è inserito cf e pi, pi va inserita a x-1
                            .InsertRow(9, 1)
                            .Cells(8, 5).Copy(.Cells(9, 5))
                            .Cells(9, 5).Value = "P.IVA " & cl.PIVA
                        End If
                    End If
                End If

                ' Columns are autofitted only after all the text, including the inserted rows, is
                ' in place.
                .Cells.AutoFitColumns()
                If (LockPremium.Logo) Then
                    'inserisci logo
                    Dim logo As Image
                    ' The logo is scaled to fit 100×100 before it is added as a picture anchored
                    ' at the top-left cell. This is the space left free by shifting the issuer
                    ' block to column B.
                    logo = FunzioniFormMDI.ResizeImage(ModuloImpostazioni.Logo, New Size(100, 100), True)
                    Dim excellogo As OfficeOpenXml.Drawing.ExcelPicture = .Drawings.AddPicture("logo", logo)
                    excellogo.SetPosition(0, 0, 0, 0)
                End If

                .PrinterSettings.Orientation = OfficeOpenXml.eOrientation.Portrait
                ' The page setup forces the whole invoice onto one page, one wide by one tall, in
                ' the configured paper size.
                .PrinterSettings.FitToPage = True
                .PrinterSettings.FitToHeight = 1
                .PrinterSettings.FitToWidth = 1
                .PrinterSettings.PaperSize = ModuloImpostazioni._formatoFatt
            End With
            excelapp.SaveAs(f)
            End Using
            If Not ModuloImpostazioni._facsimilefatture Then
                ' The progressive number is recorded only after a successful save and only for
                ' real invoices, so facsimiles never use up an invoice number.
                acqfatt.inserisciProgFattura(nFat, DateTimePicker1.Value.Year, idIncasso)
            End If

            Dim q2 As Object = MsgBox("Vuoi aprire la fattura appena generata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If q2 = MsgBoxResult.Yes Then
                ' Process.Start opens the saved file with whatever program the system associates
                ' with .xlsx files.
                System.Diagnostics.Process.Start(f.FullName)
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub
End Class
