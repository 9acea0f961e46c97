' Shows saved quotes in a grid and lets the user preview, print or delete each one. loadGrid reads
' the quotes joined to their client, builds a description from each quote's items, binds the
' table, and then calls formatGrid to label the columns and append three button columns. A click
' on a button cell is handled by column name. Print loads the quote and builds an EPPlus worksheet
' in the temp folder, then hands it to the shell "print" verb. Delete removes the quote and its
' items and reloads the grid, and preview opens another form as a child of Home. Option Compare
' Text makes the string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Public Class gestPreventivi

    ''' <summary>
    ''' These column objects are created once per form and added again on every reload; loadGrid
    ''' clears the grid's columns first, which detaches them before formatGrid adds them back.
    ''' </summary>
    Private btnStampa As New DataGridViewButtonColumn() With {.Name = "print", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Stampa", .FillWeight = 45}
    Private btnElimina As New DataGridViewButtonColumn() With {.Name = "elimina", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Elimina", .FillWeight = 45}
    Private btnAnteprima As New DataGridViewButtonColumn() With {.Name = "anteprima", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Anteprima", .FillWeight = 45}

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        nuovoPreventivo.MdiParent = Home
        nuovoPreventivo.Show()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. Clearing the columns also drops the button columns from the
    ''' previous call, so reloading never duplicates them.
    ''' </summary>
    Friend Sub loadGrid()
        DataGridView1.Columns.Clear()

        ' The inner join lists only quotes whose client row exists, newest date first.
        ' ClienteString is Nome and Cognome joined by a space.
        Dim cmd As New SqlCeCommand("select preventivi.id, preventivi.nPreventivo, preventivi.data, preventivi.cliente, cliente.Nome + ' ' + cliente.Cognome as ClienteString, preventivi.sconto AS sconto, preventivi.tot, preventivi.note from preventivi inner join Cliente on Cliente.ID=preventivi.cliente order by data desc", New SqlCeConnection(Conn.ConnectionString))
        Dim dt As DataTable = New SQLQuery().RestituisciDataTable(cmd)
        ' All item rows are read once here and then filtered in memory for each quote below.
        Dim dt_elementi As DataTable = New SQLQuery().RestituisciDataTable(New SqlCeCommand("select * from preventivi_elemento", New SqlCeConnection(Conn.ConnectionString)))

        dt.Columns.Add("Dati")
        ' Taking note's ordinal pushes note one place right, so Descrizione appears just before
        ' Note.
        dt.Columns("Dati").SetOrdinal(dt.Columns("note").Ordinal)
        For Each row As DataRow In dt.Rows
            ' Every item whose id_prev matches the quote id appends one line, such as "text -
            ' €12.50", with the amount formatted to two decimals. A quote with no items keeps an
            ' empty description.
            For Each r As DataRow In dt_elementi.Select("id_prev='" & row("id") & "'")
                row("Dati") &= r("testo") & " - €" & FormatNumber(r("Importo"), 2) & vbNewLine
            Next
        Next

        DataGridView1.DataSource = dt

        formatGrid()
    End Sub

    Private Sub formatGrid()

        With Me.DataGridView1
            ' id stays in the grid while hidden, because the click handler reads it to find the
            ' quote.
            .Columns("id").Visible = False
            .Columns("cliente").Visible = False
            .Columns("sconto").Visible = False
            ' C2 shows the total as currency with two decimals in the current culture.
            .Columns("tot").DefaultCellStyle.Format = "C2"
            .Columns("nPreventivo").HeaderText = "N°"
            .Columns("note").HeaderText = "Note"
            .Columns("ClienteString").HeaderText = "Cliente"
            .Columns("data").HeaderText = "Data"
            .Columns("tot").HeaderText = "Totale"
            .Columns("Dati").HeaderText = "Descrizione"
            .Columns("sconto").HeaderText = "Sconto (%)"

            .Columns("tot").FillWeight = 40
            .Columns("data").FillWeight = 50
            .Columns("nPreventivo").FillWeight = 35
            .Columns("note").FillWeight = 80
            .Columns("sconto").FillWeight = 35

            ' Appended after the data columns, the buttons sit at the right in preview, print,
            ' delete order.
            .Columns.Add(btnAnteprima)
            .Columns.Add(btnStampa)
            .Columns.Add(btnElimina)
        End With
    End Sub
    Private Sub gestPreventivi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.loadGrid()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' The clicked column index is compared with each button column; clicks on data columns
        ' match none of the branches and do nothing.
        If e.ColumnIndex = DataGridView1.Columns("print").Index Then
            Try
                Dim p As New Preventivi.preventivo
                ' The quote is loaded by the hidden id of the clicked row before the sheet is
                ' built.
                p.CaricaDati(DataGridView1("id", e.RowIndex).Value)
                GeneraFatturaExcel(p, 22)
            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try

        ElseIf e.ColumnIndex = DataGridView1.Columns("elimina").Index Then
            Dim risp = MsgBox("Vuoi davvero eliminare il preventivo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' Nothing is deleted unless the user answers Yes. The quote row goes first, then its
            ' items, and the reload removes the row from view.
            If risp = vbYes Then
                Dim q As New SQLQuery
                q.EseguiNonQuery("delete from preventivi where id='" & DataGridView1("id", e.RowIndex).Value & "'")
                q.EseguiNonQuery("delete from preventivi_elemento where id_prev='" & DataGridView1("id", e.RowIndex).Value & "'")
                loadGrid()
            End If

        ElseIf e.ColumnIndex = DataGridView1.Columns("anteprima").Index Then
            Dim anteprima As New anteprimaPreventivo
            ' The id is set before the form is passed to ApriForm with Home as parent.
            anteprima.idPreventivo = DataGridView1("id", e.RowIndex).Value
            FunzioniFormMDI.ApriForm(anteprima, Home)

        End If
    End Sub
    ''' <summary>
    ''' Lays out one sheet: business header in rows 1-4, title in row 6, client block in column E
    ''' rows 5-8, table header in row 10, items from row 11, then the discount and total box and a
    ''' merged notes area. It saves to the temp folder and prints.
    ''' </summary>
    Private Sub GeneraFatturaExcel(_p As Preventivi.preventivo, Optional IvaLocale As Integer = 22)
        Try

            Dim acquaplus As New Acq
            Dim d As String = System.IO.Path.GetTempPath()
            Dim n As Integer = _p.nPreventivo
            ' For example, quote 7 becomes "Preventivo 07.xlsx" and quote 123 becomes "Preventivo
            ' 123.xlsx". The same number always reuses the same path, so any old file is deleted
            ' first; otherwise ExcelPackage would open the existing workbook instead of starting
            ' empty.
            Dim nomeFile As String = "Preventivo " + n.ToString("00") + ".xlsx"
            Dim percorso As String = System.IO.Path.Combine(d, nomeFile)
            Dim fi As New FileInfo(percorso)
            If File.Exists(fi.FullName) Then
                File.Delete(fi.FullName)
            End If

            Dim ef As New ExcelPackage(fi)

            Dim fatt As String = "Fatt. " + n.ToString("00")
            Dim ws = ef.Workbook.Worksheets.Add(fatt)

            'HEADER
            With ws
                Dim indexCol As Integer = 1
                ' With the Logo flag set, the header text moves to column B and column A is left
                ' empty.
                If LockPremium.Logo Then indexCol = 2
                .Cells(1, indexCol).Value = NomeCliente & ""
                .Cells(1, indexCol).Style.Font.Bold = True

                .Cells(2, indexCol).Value = CentroUtente.Indirizzo + "," + CentroUtente.Civico
                .Cells(3, indexCol).Value = CentroUtente.CAP + " " + CentroUtente.Città + " " + CentroUtente.Provincia
                .Cells(4, indexCol).Value = "P.I." + ModuloImpostazioni.PIVA

                ''titolo
                .Cells(6, 1, 6, 4).Merge = True
                .Cells(6, 1).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                .Cells(6, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                ' For example, quote 7 gives "Prev. Nr.07/" followed by the quote's year and its
                ' short date. Row 6 is made tall so the wrapped title fits.
                .Cells(6, 1).Value = "Prev. Nr." + n.ToString("00") + "/" + CStr(_p.data.Year) + " del " + _p.data.ToShortDateString
                .Cells(6, 1).Style.WrapText = True
                .Row(6).Height = 75

                Dim c = _p.cliente
                ' The client block shares rows 5-8 with the header, in column E to the right of
                ' the merged title.
                .Cells(5, 5).Value = "Spett.le " + c.Cognome + " " + c.Nome
                .Cells(6, 5).Value = c.Indirizzo
                .Cells(7, 5).Value = c.CAP + " " + c.Città
                If c.Provincia <> "" Then .Cells(7, 5).Value &= " (" + c.Provincia + ")"
                .Cells(8, 5).Value = "C.F. " + c.CF
                If c.PIVA <> "" Then .Cells(8, 5).Value &= " - P.IVA " + c.PIVA
            End With
            ''HEADER

            With ws
                Using rng As ExcelRange = ws.Cells(10, 1, 10, 4)
                    rng.Merge = True
                    rng.Value = "SERVIZIO"
                    rng.Style.Font.Bold = True
                    rng.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    rng.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    rng.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                End Using
                Using rng As ExcelRange = ws.Cells(10, 5)
                    rng.Merge = True
                    rng.Value = "IMPORTO"
                    rng.Style.Font.Bold = True
                    rng.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    rng.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    rng.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                End Using
            End With

            With ws
                Dim i As Integer = 11
                ' One row per item, starting at 11: the text is merged across A-D and the amount
                ' goes in E as a text string with a euro sign, not as a number.
                For Each e In _p.elementi
                    .Cells(i, 1, i, 4).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                    .Cells(i, 1, i, 4).Merge = True
                    .Cells(i, 1, i, 4).Style.WrapText = True  'otimizza la dimensione della cella in previsione di stampa
                    .Cells(i, 1, i, 4).Value = e.testo
                    .Cells(i, 1, i, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                    .Cells(i, 1, i, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                    .Cells(i, 5).Value = "€" + FormatNumber(e.importo, 2)
                    .Cells(i, 5).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                    .Cells(i, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Cells(i, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                    .Row(i).CustomHeight = True
                    .Row(i).Height = 80

                    i += 1
                Next

                ' i += 2 leaves one blank row, and r1 points at it. With three items (rows 11-13),
                ' i ends at 14, becomes 16, and r1 is 15. With a discount, SCONTO sits on row 16
                ' and TOTALE on 17, so r2 is 18 and the box is D15:E18. Without one, the box is
                ' D15:E17.
                Dim tot As Decimal = _p.totale
                i += 2
                Dim r1 As Integer = i - 1

                'sconto   
                If _p.sconto > 0 Then
                    .Cells(i, 4).Value = "SCONTO"
                    .Cells(i, 5).Value = _p.sconto & "%"
                    .Cells(i, 4).Style.Font.Bold = True
                    i += 1
                End If
                'totale   
                Dim text As String = "TOTALE:"
                .Cells(i, 4).Value = text
                .Cells(i, 5).Value = "€" + FormatNumber(tot, 2)
                .Cells(i, 4).Style.Font.Bold = True
                i += 1
                Dim r2 As Integer = i

                Using rngBOT As ExcelRange = ws.Cells(r1, 4, r2, 5)
                    rngBOT.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                End Using

                'FONT SIZE
                Dim all = ws.Cells(1, 1, ws.Dimension.End.Row, ws.Dimension.End.Column)
                all.Style.Font.Size = 22

                'NOTE

                i += 1
                ' After i += 1, the notes block covers rows r2+2 to r2+5 across A-E; with r2 = 18
                ' that is A20:E23.
                With .Cells(i + 1, 1, i + 4, 5)
                    .Merge = True
                    .Style.WrapText = True
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                End With
            End With

            'optimize settings
            ws.Cells.AutoFitColumns()
            ' Column A is set after AutoFit, so its fixed width of 20 replaces the fitted one.
            ws.Column(1).Width = 20
            ws.PrinterSettings.Orientation = eOrientation.Portrait
            ' These settings scale the sheet to exactly one A4 portrait page.
            ws.PrinterSettings.FitToPage = True
            ws.PrinterSettings.FitToHeight = 1
            ws.PrinterSettings.FitToWidth = 1
            ws.PrinterSettings.PaperSize = ePaperSize.A4

            'salvataggio
            ef.SaveAs(fi)
            ef.Dispose()

            Dim ppp As New System.Diagnostics.ProcessStartInfo
            With ppp
                .FileName = fi.FullName
                .WindowStyle = ProcessWindowStyle.Hidden
                ' The "print" verb needs UseShellExecute and is handled by whatever application is
                ' registered for .xlsx. A failure here shows a message box instead of going to
                ' CatchError.
                .Verb = "print"
                .CreateNoWindow = True
                .UseShellExecute = True
            End With
            Try
                Diagnostics.Process.Start(ppp)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
