' Shows a client's body-measurement history in a grid, lets the user add, edit or delete entries
' through entry forms chosen by sex, and exports the history to an Excel sheet with per-measure
' averages. ScriviGrigliaDimagrimento rebuilds the grid from datiDimagrimento.returnDTCl, so
' idCliente and sesso must be set before it runs, and the delete handler calls it again to
' refresh. The field sesso picks both the chest column header and which entry form opens. The
' export takes headers and formatted text from the grid but computes averages from the bound
' DataTable, so both must carry the same measurement columns. Option Compare Text makes every =
' and <> string comparison here case-insensitive, including the sesso and column-name checks.
Option Compare Text

Imports System.Drawing.Imaging
Imports System.IO
Imports Google.Apis.Calendar.v3
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing
Imports OfficeOpenXml.Style

Public Class GestioneDimagrimento

    ''' <summary>
    ''' Key passed to CaricaDati, returnDTCl and the entry forms; the default of 0 is used unless a
    ''' caller sets it first.
    ''' </summary>
    Friend idCliente As Integer = 0
    ''' <summary>
    ''' Only "M" opens the male entry form; any other value opens the female one. Only "F" gives the
    ''' "Giro seno" header; any other value gives "Giro petto".
    ''' </summary>
    Friend sesso As String = "F"

    ''' <summary>
    ''' Declared without a type, so it is an Object; it is only concatenated into the Excel title.
    ''' </summary>
    Friend clienteString = ""
    ''' <summary>
    ''' Refilled by CaricaDati on every grid refresh; only its altezza is read here.
    ''' </summary>
    Friend clienteAnalizzato As New Cliente

    ''' <summary>
    ''' One button column instance is kept for the form's lifetime and re-added on each refresh.
    ''' This works because Columns.Clear() first detaches it, since a column can belong to only one
    ''' grid at a time.
    ''' </summary>
    Private delCol As New DataGridViewButtonColumn With {.Name = "DEL", .UseColumnTextForButtonValue = True, .Text = "Elimina", .FillWeight = 80, .HeaderText = ""}
    Private modCol As New DataGridViewButtonColumn With {.Name = "MOD", .UseColumnTextForButtonValue = True, .Text = "Modifica", .FillWeight = 80, .HeaderText = ""}

    ''' <summary>
    ''' The column names used below must exist in the table returned by returnDTCl, or the
    ''' Columns(...) lookup yields Nothing and the header assignment fails.
    ''' </summary>
    Friend Sub ScriviGrigliaDimagrimento()

        ' Clearing first removes the previous data columns and the two button columns, so
        ' re-adding modCol and delCol below does not throw.
        DataGridView1.Columns.Clear()

        clienteAnalizzato.CaricaDati(idCliente)

        ' A non-positive height is treated as unknown, and the label is blanked instead of showing
        ' "0 cm".
        If clienteAnalizzato.altezza > 0 Then
            altezzaLabel.Text = "Altezza: " & clienteAnalizzato.altezza & " cm"
        Else
            altezzaLabel.Text = ""
        End If

        DataGridView1.DataSource = (New datiDimagrimento).returnDTCl(idCliente)

        With DataGridView1

            ' Both ids stay in the bound table for delete and edit lookups but are hidden from the
            ' user. They are therefore also left out of the Excel export, which copies only
            ' visible columns.
            .Columns("idCliente").Visible = False
            .Columns("ID").Visible = False

            .Columns("peso").HeaderText = "Peso"
            .Columns("giroCollo").HeaderText = "Giro collo"

            If sesso = "F" Then
                .Columns("giroSeno").HeaderText = "Giro seno"
            Else
                .Columns("giroSeno").HeaderText = "Giro petto"
            End If

            .Columns("giroVita").HeaderText = "Giro vita"
            .Columns("giroAddome").HeaderText = "Giro addome"
            .Columns("giroFianchi").HeaderText = "Giro fianchi"
            .Columns("giroPolsi").HeaderText = "Giro polsi"
            .Columns("giroCoscia").HeaderText = "Giro coscia"
            .Columns("giroCaviglie").HeaderText = "Giro caviglie"

            .Columns("data").HeaderText = "Data"

            ' Added after binding so both buttons sit after all data columns. The click handler
            ' finds them by name rather than by position.
            .Columns.Add(modCol)
            .Columns.Add(delCol)

        End With

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click

        Me.Close()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' The male and female forms are separate instances; each gets the client id before it is
        ' opened.
        If sesso = "M" Then
            InserimentoDatiFisiciM.idCliente = idCliente
            ApriForm(InserimentoDatiFisiciM, Home)
        Else
            InserimentoDatiFisiciF.idCliente = idCliente
            ApriForm(InserimentoDatiFisiciF, Home)
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' The click is matched by column index, so clicks on data cells fall through both branches
        ' and do nothing.
        If (e.ColumnIndex = DataGridView1.Columns("DEL").Index) Then
            Dim scelta = MsgBox("Sei sicuro di voler eliminare i dati selezionati?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If scelta = MsgBoxResult.Yes Then
                Dim dati As New datiDimagrimento
                ' Deletes by the hidden ID of the clicked row. The grid is then rebuilt so the
                ' removed record disappears from view.
                dati.Delete(DataGridView1("ID", e.RowIndex).Value)
                ' 64 is MsgBoxStyle.Information.
                MsgBox("Opearzione effettuata con successo!", 64)
                ScriviGrigliaDimagrimento()
            End If
        ElseIf e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            If sesso = "M" Then
                InserimentoDatiFisiciM.idCliente = idCliente
                ' edit and idDaMod are set before opening so the form knows it is updating record
                ' idDaMod rather than inserting a new one.
                InserimentoDatiFisiciM.edit = True
                InserimentoDatiFisiciM.idDaMod = DataGridView1("ID", e.RowIndex).Value
                ApriForm(InserimentoDatiFisiciM, Home)
                With InserimentoDatiFisiciM
                    ' Fields are filled after ApriForm returns. Each stored value carries its
                    ' unit, which is stripped, e.g. "72.5kg" becomes "72.5" and "38cm" becomes
                    ' "38". An empty cell is skipped, so that control keeps whatever text it
                    ' already had.
                    .DateTimePicker1.Value = DataGridView1("data", e.RowIndex).Value
                    If DataGridView1("peso", e.RowIndex).Value <> "" Then .PesoText.Text = CStr(DataGridView1("peso", e.RowIndex).Value).Replace("kg", "")
                    If DataGridView1("giroCollo", e.RowIndex).Value <> "" Then .GiroColloText.Text = CStr(DataGridView1("giroCollo", e.RowIndex).Value).Replace("cm", "")
                    ' The male form has no seno box; the stored giroSeno value goes into its chest
                    ' box.
                    If DataGridView1("giroSeno", e.RowIndex).Value <> "" Then .GiroPettoText.Text = CStr(DataGridView1("giroSeno", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroVita", e.RowIndex).Value <> "" Then .GiroVitaText.Text = CStr(DataGridView1("giroVita", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroAddome", e.RowIndex).Value <> "" Then .GiroAddomeText.Text = CStr(DataGridView1("giroAddome", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroFianchi", e.RowIndex).Value <> "" Then .GiroFianchiText.Text = CStr(DataGridView1("giroFianchi", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroPolsi", e.RowIndex).Value <> "" Then .GiroPolsiText.Text = CStr(DataGridView1("giroPolsi", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroCoscia", e.RowIndex).Value <> "" Then .GiroCosciaText.Text = CStr(DataGridView1("giroCoscia", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroCaviglie", e.RowIndex).Value <> "" Then .GiroCaviglieText.Text = CStr(DataGridView1("giroCaviglie", e.RowIndex).Value).Replace("cm", "")
                End With
            Else
                ' Same sequence as the male branch, but here giroSeno maps to GiroSenoText.
                InserimentoDatiFisiciF.idCliente = idCliente
                InserimentoDatiFisiciF.edit = True
                InserimentoDatiFisiciF.idDaMod = DataGridView1("ID", e.RowIndex).Value
                ApriForm(InserimentoDatiFisiciF, Home)

                With InserimentoDatiFisiciF
                    .DateTimePicker1.Value = DataGridView1("data", e.RowIndex).Value
                    If DataGridView1("peso", e.RowIndex).Value <> "" Then .PesoText.Text = CStr(DataGridView1("peso", e.RowIndex).Value).Replace("kg", "")
                    If DataGridView1("giroCollo", e.RowIndex).Value <> "" Then .GiroColloText.Text = CStr(DataGridView1("giroCollo", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroSeno", e.RowIndex).Value <> "" Then .GiroSenoText.Text = CStr(DataGridView1("giroSeno", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroVita", e.RowIndex).Value <> "" Then .GiroVitaText.Text = CStr(DataGridView1("giroVita", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroAddome", e.RowIndex).Value <> "" Then .GiroAddomeText.Text = CStr(DataGridView1("giroAddome", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroFianchi", e.RowIndex).Value <> "" Then .GiroFianchiText.Text = CStr(DataGridView1("giroFianchi", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroPolsi", e.RowIndex).Value <> "" Then .GiroPolsiText.Text = CStr(DataGridView1("giroPolsi", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroCoscia", e.RowIndex).Value <> "" Then .GiroCosciaText.Text = CStr(DataGridView1("giroCoscia", e.RowIndex).Value).Replace("cm", "")
                    If DataGridView1("giroCaviglie", e.RowIndex).Value <> "" Then .GiroCaviglieText.Text = CStr(DataGridView1("giroCaviglie", e.RowIndex).Value).Replace("cm", "")
                End With
            End If
        End If

    End Sub

    Private Sub StampaRiepilogo() Handles Button1.Click

        ' With no rows there is nothing to export, and no dialog is shown.
        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim dialogFileSalva As New SaveFileDialog
        dialogFileSalva.Filter = "Excel File (*.xlsx)|*.xlsx"
        dialogFileSalva.FilterIndex = 1
        If dialogFileSalva.ShowDialog = DialogResult.OK Then

            Try

                Dim ExcelFile = New FileInfo(dialogFileSalva.FileName)

                ' The existing file is removed so ExcelPackage starts a new workbook instead of
                ' opening and appending to the old one.
                If ExcelFile.Exists Then
                    ExcelFile.Delete()
                End If

                Using package As New ExcelPackage(ExcelFile)

                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")

                    sheet.PrinterSettings.Orientation = eOrientation.Landscape
                    sheet.PrinterSettings.FitToWidth = 1

                    ' A detached table mirrors only the visible data columns, using header text as
                    ' column names. DEL and MOD are excluded by name; the other excluded names
                    ' never occur in this grid.
                    Dim tb As New DataTable
                    Dim numCol = 0
                    For Each col As DataGridViewColumn In DataGridView1.Columns
                        If col.Visible And col.Name <> "DEL" And col.Name <> "MOD" And col.Name <> "CAN" And col.Name <> "CAR" And col.Name <> "SCAR" Then
                            tb.Columns.Add(col.HeaderText)
                            numCol = numCol + 1
                        End If
                    Next
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        Dim index = 0
                        ' Each array slot matches the table column with the same position. The
                        ' cell loop below applies the same filter in the same column order, so
                        ' index never exceeds numCol - 1.
                        Dim arr(numCol - 1) As String
                        For Each cell As DataGridViewCell In row.Cells
                            If DataGridView1.Columns(cell.ColumnIndex).Visible And DataGridView1.Columns(cell.ColumnIndex).Name <> "DEL" And DataGridView1.Columns(cell.ColumnIndex).Name <> "MOD" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAN" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAR" And DataGridView1.Columns(cell.ColumnIndex).Name <> "SCAR" Then
                                arr(index) = cell.FormattedValue
                                index = index + 1
                            End If
                        Next
                        tb.Rows.Add(arr)
                    Next


                    ' Layout at this point: header in row 1 and N data rows in rows 2..N+1, where
                    ' N is DataGridView1.RowCount.
                    sheet.Cells("A1").LoadFromDataTable(tb, True)

                    sheet.Cells.AutoFitColumns()

                    ' FONT E SFONDO PRIMA RIGA
                    Using rng As ExcelRange = sheet.Cells(1, 1, 1, numCol)
                        rng.Style.Font.Bold = True
                        rng.Style.Fill.PatternType = ExcelFillStyle.Solid
                        rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                        rng.Style.Font.Color.SetColor(Color.White)
                    End Using

                    ' CENTRATURA 
                    Using rng As ExcelRange = sheet.Cells(2, 2, DataGridView1.RowCount + 2, numCol)
                        ' Centers every data column except the first, from row 2 down. The range
                        ' ends at N+2, one row past the last data row.
                        rng.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using

                    ' Shifts the whole table down one row to make room for the title. The header
                    ' is now in row 2 and the data in rows 3..N+2.
                    sheet.InsertRow(1, 1)

                    ' Title
                    Using rng As ExcelRange = sheet.Cells(1, 1, 1, numCol)
                        rng.Merge = True
                        rng.Style.Font.Bold = True
                        rng.Style.Font.Size = 16
                        rng.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        rng.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        ' The local sesso hides the field inside this block; Me.sesso still reads
                        ' the field.
                        Dim sesso = "SUL SIGNOR"
                        If Me.sesso = "F" Then sesso = "SULLA SIGNORA"
                        rng.Value = "MISURAZIONI CORPOREE EFFETTUATE " & sesso & " " & clienteString
                    End Using

                    ' After the three inserts below, rows 1-3 hold the info lines, row 4 the
                    ' title, row 5 the header and rows 6..N+5 the data. So N + 6 is the first free
                    ' row. Example: 3 records give data in rows 6-8 and the averages in row 9.
                    Dim offst = 6

                    ' INFO
                    sheet.InsertRow(1, 1)
                    sheet.InsertRow(1, 1)
                    sheet.InsertRow(1, 1)

                    ' The info text starts in column G and is merged right up to the last exported
                    ' column, numCol, then right-aligned.
                    sheet.Cells("G1").Value = NomeCliente
                    sheet.Cells("G1").Style.Font.Bold = True
                    sheet.Cells("G2").Value = CentroUtente.ReturnStringaCentro
                    sheet.Cells("G3").Value = CentroUtente.Telefono1 & " - " & CentroUtente.Email

                    sheet.Cells(1, 7, 1, numCol).Merge = True
                    sheet.Cells(2, 7, 2, numCol).Merge = True
                    sheet.Cells(3, 7, 3, numCol).Merge = True

                    sheet.Cells(1, 7, 1, numCol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Cells(2, 7, 2, numCol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Cells(3, 7, 3, numCol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                    ' LOGO
                    If LockPremium.Logo Then

                        ' RESIZE LOGO
                        Dim resizeImg = ResizeImage(ModuloImpostazioni.Logo, New Size(60, 60), True)

                        ' add the image to the spreadsheet
                        Dim pic As ExcelPicture = sheet.Drawings.AddPicture("Logo", resizeImg)

                        ' position in the spreadsheet
                        pic.SetPosition(0, 0, 0, 0)

                    End If

                    ' Running sums and non-empty counts per measure, read from the bound DataTable
                    ' rather than the grid's formatted cells.
                    Dim pesoTot As Decimal = 0
                    Dim collTot As Decimal = 0
                    Dim senoTot As Decimal = 0
                    Dim vitaTot As Decimal = 0
                    Dim addeTot As Decimal = 0
                    Dim fianTot As Decimal = 0
                    Dim polTot As Decimal = 0
                    Dim cosTot As Decimal = 0
                    Dim cavigTot As Decimal = 0

                    Dim ncp = 0
                    Dim ncoll = 0
                    Dim nsen = 0
                    Dim nvit = 0
                    Dim nadd = 0
                    Dim nfia = 0
                    Dim npol = 0
                    Dim ncos = 0
                    Dim ncaviT = 0

                    For Each row As DataRow In CType(DataGridView1.DataSource, DataTable).Rows

                        ' Both unit suffixes are stripped before the empty check and before the
                        ' CDec parse, which uses the current culture. Example: peso values "70kg",
                        ' "", "72kg" give a total of 142 and a count of 2.
                        If CStr(row("peso")).Replace("kg", "").Replace("cm", "") <> "" Then
                            pesoTot += CDec(CStr(row("peso")).Replace("kg", "").Replace("cm", ""))
                            ncp = ncp + 1
                        End If
                        If CStr(row("giroCollo")).Replace("kg", "").Replace("cm", "") <> "" Then
                            collTot += CDec(CStr(row("giroCollo")).Replace("kg", "").Replace("cm", ""))
                            ncoll = ncoll + 1
                        End If
                        If CStr(row("giroSeno")).Replace("kg", "").Replace("cm", "") <> "" Then
                            senoTot += CDec(CStr(row("giroSeno")).Replace("kg", "").Replace("cm", ""))
                            nsen = nsen + 1
                        End If
                        If CStr(row("giroVita")).Replace("kg", "").Replace("cm", "") <> "" Then
                            vitaTot += CDec(CStr(row("giroVita")).Replace("kg", "").Replace("cm", ""))
                            nvit = nvit + 1
                        End If
                        If CStr(row("giroAddome")).Replace("kg", "").Replace("cm", "") <> "" Then
                            addeTot += CDec(CStr(row("giroAddome")).Replace("kg", "").Replace("cm", ""))
                            nadd = nadd + 1
                        End If
                        If CStr(row("giroFianchi")).Replace("kg", "").Replace("cm", "") <> "" Then
                            fianTot += CDec(CStr(row("giroFianchi")).Replace("kg", "").Replace("cm", ""))
                            nfia = nfia + 1
                        End If
                        If CStr(row("giroPolsi")).Replace("kg", "").Replace("cm", "") <> "" Then
                            polTot += CDec(CStr(row("giroPolsi")).Replace("kg", "").Replace("cm", ""))
                            npol = npol + 1
                        End If
                        If CStr(row("giroCoscia")).Replace("kg", "").Replace("cm", "") <> "" Then
                            cosTot += CDec(CStr(row("giroCoscia")).Replace("kg", "").Replace("cm", ""))
                            ncos = ncos + 1
                        End If
                        If CStr(row("giroCaviglie")).Replace("kg", "").Replace("cm", "") <> "" Then
                            cavigTot += CDec(CStr(row("giroCaviglie")).Replace("kg", "").Replace("cm", ""))
                            ncaviT = ncaviT + 1
                        End If
                    Next

                    ' A measure with no values keeps a count of 1, so its average becomes 0
                    ' instead of a Decimal divide-by-zero exception.
                    If ncp = 0 Then ncp = 1
                    If ncoll = 0 Then ncoll = 1
                    If nsen = 0 Then nsen = 1
                    If nvit = 0 Then nvit = 1
                    If nadd = 0 Then nadd = 1
                    If nfia = 0 Then nfia = 1
                    If npol = 0 Then npol = 1
                    If ncos = 0 Then ncos = 1
                    If ncaviT = 0 Then ncaviT = 1

                    'TOTALI
                    sheet.Cells("A" & DataGridView1.RowCount + offst).Value = "VALORI MEDI:"
                    sheet.Cells("A" & DataGridView1.RowCount + offst).Style.Font.Bold = True

                    ' Averages go in fixed columns B-J in the order peso, collo, seno, vita,
                    ' addome, fianchi, polsi, coscia, caviglie. They line up with the headers only
                    ' when the exported columns follow that order after column A. Math.Round uses
                    ' banker's rounding, so 70.125 gives 70.12. With the example above, peso shows
                    ' "71kg".
                    sheet.Cells("B" & DataGridView1.RowCount + offst).Value = Math.Round(pesoTot / ncp, 2) & "kg"
                    sheet.Cells("C" & DataGridView1.RowCount + offst).Value = Math.Round(collTot / ncoll, 2) & "cm"
                    sheet.Cells("D" & DataGridView1.RowCount + offst).Value = Math.Round(senoTot / nsen, 2) & "cm"
                    sheet.Cells("E" & DataGridView1.RowCount + offst).Value = Math.Round(vitaTot / nvit, 2) & "cm"
                    sheet.Cells("F" & DataGridView1.RowCount + offst).Value = Math.Round(addeTot / nadd, 2) & "cm"
                    sheet.Cells("G" & DataGridView1.RowCount + offst).Value = Math.Round(fianTot / nfia, 2) & "cm"
                    sheet.Cells("H" & DataGridView1.RowCount + offst).Value = Math.Round(polTot / npol, 2) & "cm"
                    sheet.Cells("I" & DataGridView1.RowCount + offst).Value = Math.Round(cosTot / ncos, 2) & "cm"
                    sheet.Cells("J" & DataGridView1.RowCount + offst).Value = Math.Round(cavigTot / ncaviT, 2) & "cm"

                    ' A merged row with a bottom border, two rows below the averages, separates
                    ' the table from the signature area.
                    sheet.Cells(DataGridView1.RowCount + offst + 2, 1, DataGridView1.RowCount + offst + 2, numCol).Merge = True
                    sheet.Cells(DataGridView1.RowCount + offst + 2, 1, DataGridView1.RowCount + offst + 2, numCol).Style.Border.Bottom.Style = ExcelBorderStyle.Thin

                    ' Labels sit four rows below the averages. The lines to sign on are drawn two
                    ' rows further down, at N + 12 for N records.
                    sheet.Cells("B" & DataGridView1.RowCount + offst + 4).Value = "DATA"
                    sheet.Cells("I" & DataGridView1.RowCount + offst + 4).Value = "LA DIREZIONE"
                    sheet.Cells("B" & DataGridView1.RowCount + offst + 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    sheet.Cells("I" & DataGridView1.RowCount + offst + 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

                    sheet.Cells("B" & DataGridView1.RowCount + offst + 6).Style.Border.Bottom.Style = ExcelBorderStyle.Thin
                    sheet.Cells("I" & DataGridView1.RowCount + offst + 6).Style.Border.Bottom.Style = ExcelBorderStyle.Thin

                    ' Run again so widths also cover the averages and footer rows added after the
                    ' first fit.
                    sheet.Cells.AutoFitColumns()

                    package.Save()

                End Using

                ' Reached only after package.Save succeeds. Answering Yes opens the file with the
                ' application associated with .xlsx.
                Dim result = MsgBox($"File Excel ""{ExcelFile.Name}"" generato con successo. Vuoi aprirlo ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
                If result = MsgBoxResult.Yes Then
                    System.Diagnostics.Process.Start(ExcelFile.FullName)
                End If

            Catch ex As Exception
                ' Any failure from file deletion, building or saving is reported here, and no file
                ' is offered for opening.
                MsgBox("Failed to export to Excel. Original error: " & ex.Message)
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Returns a new Bitmap that the caller owns; the source image is only read.
    ''' </summary>
    Public Shared Function ResizeImage(image As Image, size As Size, Optional preserveAspectRatio As Boolean = True) As Image

        Dim newWidth As Integer
        Dim newHeight As Integer
        ' The smaller of the two scale factors is used, so the result fits inside size with no
        ' side exceeding it. Example: a 300x150 logo into 60x60 gives factors 0.2 and 0.4, and 0.2
        ' yields 60x30.
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth = CSng(size.Width) / CSng(originalWidth)
            Dim percentHeight = CSng(size.Height) / CSng(originalHeight)
            Dim percent = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CInt(originalWidth * percent)
            newHeight = CInt(originalHeight * percent)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        ' Without aspect preservation the image is stretched to exactly size.
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage

    End Function

End Class
