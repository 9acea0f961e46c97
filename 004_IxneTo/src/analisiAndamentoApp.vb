' Lists the center's non-cancelled appointments in a date range, optionally for one treatment, and
' exports the shown grid to an Excel file. On load the range is set to the current month. The
' search button fetches rows, filters them by treatment, turns them into display rows in LavoraDt
' and then sets up the grid columns. The export button copies the grid's visible columns as
' formatted text into a DataTable and writes it with EPPlus. Option Compare Text makes string
' comparisons such as "Pausa pranzo" and the column-name checks case-insensitive.
Option Compare Text
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class analisiAndamentoApp
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub analisiAndamentoApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaTrattamentiInComboBox(ComboBox1, False, True, False)

        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        ' Last day of the month: for a start of 1 March, adding a month gives 1 April and
        ' subtracting a day gives 31 March.
        DateTimePicker2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, DateTimePicker1.Value.Date))
    End Sub

    Private Sub cercaButton_Click(sender As Object, e As EventArgs) Handles cercaButton.Click
        ' Clearing the columns first lets the new DataSource rebuild them, so the header and width
        ' settings below apply to fresh columns.
        DataGridView1.Columns.Clear()

        Dim _dt As DataTable = New Appuntamento().AppuntamentiNonAnnullatiInvervallo(DateTimePicker1.Value, DateTimePicker2.Value, UtenteLoggato.CodiceCentro)

        ' Index 0 means no treatment filter and the whole table is shown.
        If ComboBox1.SelectedIndex > 0 Then
            Dim rowFilter() As DataRow = _dt.Select("Trattamento='" & ComboBox1.SelectedValue & "'")
            ' Clone copies only the schema, so ImportRow then fills it with just the matching
            ' rows.
            Dim tableFilter = _dt.Clone()
            For Each r As DataRow In rowFilter
                tableFilter.ImportRow(r)
            Next

            DataGridView1.DataSource = LavoraDt(tableFilter)
        Else
            DataGridView1.DataSource = LavoraDt(_dt)
        End If

        Label4.Text = "n° app.: " & DataGridView1.RowCount

        ' Colora is always False from LavoraDt, so it is hidden and also left out of the export.
        DataGridView1.Columns("Colora").Visible = False
        ' Data holds the "Dalle … alle …" time-range text and Data1 the real date, so their
        ' headers are swapped to match.
        DataGridView1.Columns("Data").HeaderText = "Orario"
        DataGridView1.Columns("Data1").HeaderText = "Data"

        ' Moving Data1 to display position 0 shows the date first, even though it is added as the
        ' first column anyway.
        DataGridView1.Columns("Data1").DisplayIndex = 0
        DataGridView1.Columns("Data1").DefaultCellStyle.Format = "d"


        ' These are relative widths, which the grid applies when its columns are sized in fill
        ' mode.
        DataGridView1.Columns("Data1").FillWeight = 35
        DataGridView1.Columns("Data").FillWeight = 55
        DataGridView1.Columns("Cabina").FillWeight = 60
        DataGridView1.Columns("Cliente").FillWeight = 60
        DataGridView1.Columns("Operatore").FillWeight = 60
    End Sub

    ''' <summary>
    ''' Builds the display table with one row per appointment or booking; for bookings spanning
    ''' several source rows, only the row whose idApp equals its own ID is emitted.
    ''' </summary>
    Private Function LavoraDt(_dtDaL As DataTable) As DataTable
        'COSTRUISCO DATATABLE CON CUI ANDRO' A SOLETIARE LE DATE
        Dim dt As DataTable = New DataTable()
        dt.Columns.Add("Data1", GetType(Date))
        dt.Columns.Add("Data")
        dt.Columns.Add("Cliente")
        dt.Columns.Add("Trattamento")
        dt.Columns.Add("Cabina")
        dt.Columns.Add("Operatore")
        dt.Columns.Add("Colora")

        Dim _col As New Collection,
        _col2 As New Collection,
        _dt2 As New Date
        _dt2 = CDate(Nothing)

        Dim dtApp As DateTime
        Dim fineapp As String

        For Each _r As DataRow In _dtDaL.Rows

            ' Planner gives the start minute for the row; dtApp uses today's date and only its
            ' Minute is read, so Ora=9 and a minute of 30 give "Dalle 09:30 alle …".
            Dim Min As Integer = Planner.BoolToMinInizio(_r)
            dtApp = New Date(Today.Year, Today.Month, Today.Day, _r("Ora"), Min, 0)

            Dim noteapp As String, daCliente As String, daTrattamento As String

            ' Super rows are listed only when they are the leading row of their group and their
            ' treatment is named "Pausa pranzo"; any other super row is skipped.
            If _r("Super") = True Then

                'è un super! 
                If _r("idApp") = _r("ID") Then
                    'è il primo quello giusto
                    If IsNothing(_DtTrattPublic) Then
                        ' The treatment list for the user's center is loaded once into
                        ' _DtTrattPublic, and later calls reuse the cached table.
                        _DtTrattPublic = New Trattamento With {
                        .Centro = CentroUtente
                        }.ReturnDTAll("main")
                    End If

                    Dim _DrTratt As DataRow()
                    ' The Trattamento value is used unquoted here, as a numeric ID, to find the
                    ' treatment's name.
                    _DrTratt = _DtTrattPublic.Select("ID=" & _r("Trattamento"))
                    If _DrTratt.Length > 0 Then
                        If _DrTratt(0)("Nome") = "Pausa pranzo" Then 'solo così al momento!


                            ' ReturnFineApp gets the whole source table, so it can work out the
                            ' end time from the appointment's related rows.
                            fineapp = Planner.ReturnFineApp(_r, _dtDaL, True)

                            dt.Rows.Add(_r("Data"), "Dalle " & CInt(_r("Ora")).ToString("D2") & ":" & dtApp.Minute.ToString("D2") & " alle " & fineapp, _r("NomeCliente"), _r("NomeTratt"), _r("NomeCabina"), _r("NomeOperatrice"), False)

                        End If
                    End If

                End If

            Else

                noteapp = ""
                If _r("Note") <> "" Then
                    noteapp = " (" & _r("Note") & ")"
                End If
                daCliente = ""
                daTrattamento = ""

                ' A null idApp marks a standalone appointment, so every such row is listed.
                If IsDBNull(_r("idApp")) Then
                    'si tratta di appuntamento non prenotazione

                    fineapp = Planner.ReturnFineApp(_r, _dtDaL, True)

                    ' _col keeps each client already listed; because daCliente is empty, the first
                    ' and later rows for a client produce the same text.
                    If StampaAppuntamenti.IsInCollection(_col, _r("Cliente")) = False Then
                        dt.Rows.Add(_r("Data"), "Dalle " & CInt(_r("Ora")).ToString("D2") & ":" & dtApp.Minute.ToString("D2") & " alle " & fineapp, _r("NomeCliente") & daCliente, _r("NomeTratt") & noteapp, _r("NomeCabina"), _r("NomeOperatrice"), False)
                        _col.Add(_r("Cliente"))
                    Else
                        dt.Rows.Add(_r("Data"), "Dalle " & CInt(_r("Ora")).ToString("D2") & ":" & dtApp.Minute.ToString("D2") & " alle " & fineapp, _r("NomeCliente"), _r("NomeTratt") & noteapp, _r("NomeCabina"), _r("NomeOperatrice"), False)
                    End If
                Else
                    ' For a booking, only the leading row is listed, so a booking made of several
                    ' rows shows once.
                    If _r("idApp") = _r("ID") Then
                        'è il primo quello giusto
                        fineapp = Planner.ReturnFineApp(_r, _dtDaL, True)

                        If StampaAppuntamenti.IsInCollection(_col, _r("Cliente")) = False Then
                            dt.Rows.Add(_r("Data"), "Dalle " & CInt(_r("Ora")).ToString("D2") & ":" & dtApp.Minute.ToString("D2") & " alle " & fineapp, _r("NomeCliente") & daCliente, _r("NomeTratt") & noteapp, _r("NomeCabina"), _r("NomeOperatrice"), False)
                            _col.Add(_r("Cliente"))
                        Else
                            dt.Rows.Add(_r("Data"), "Dalle " & CInt(_r("Ora")).ToString("D2") & ":" & dtApp.Minute.ToString("D2") & " alle " & fineapp, _r("NomeCliente"), _r("NomeTratt") & noteapp, _r("NomeCabina"), _r("NomeOperatrice"), False)
                        End If
                    End If
                End If

            End If

        Next

        Return dt

    End Function

    ''' <summary>
    ''' Exports the grid as it is displayed, skipping hidden columns and the named action columns.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim saveExcel As New SaveFileDialog
        saveExcel.Filter = "Excel File (*.xlsx)|*.xlsx"
        saveExcel.FilterIndex = 1

        If saveExcel.ShowDialog = DialogResult.OK Then
            Try
                Dim fi As New FileInfo(saveExcel.FileName)
                If fi.Exists Then
                    fi.Delete() ' To avoid file already exist type of exception, ensure any existing file of the same name is deleted
                End If

                Using excelpackage As New ExcelPackage(fi)
                    Dim createdworksheet As ExcelWorksheet = excelpackage.Workbook.Worksheets.Add("Sheet1")
                    createdworksheet.PrinterSettings.Orientation = eOrientation.Landscape
                    createdworksheet.PrinterSettings.FitToPage = True
                    createdworksheet.PrinterSettings.FitToWidth = 1

                    ' FitToWidth 1 with FitToHeight 0 prints all columns on one page width with no
                    ' limit on the number of pages tall.
                    createdworksheet.PrinterSettings.FitToHeight = 0

                    Dim dt As New DataTable
                    Dim iColumn As Integer = 0
                    For Each col As DataGridViewColumn In DataGridView1.Columns
                        ' iColumn counts the exported columns and sizes both the row arrays and
                        ' the header range below.
                        If col.Visible And col.Name <> "DEL" And col.Name <> "MOD" And col.Name <> "CAN" And col.Name <> "CAR" And col.Name <> "Colora" Then
                            dt.Columns.Add(col.HeaderText)
                            iColumn += 1
                        End If
                    Next

                    For Each rw As DataGridViewRow In DataGridView1.Rows
                        Dim ind As Integer = 0
                        ' Cells are taken in Columns collection order, the same order the header
                        ' loop used, so values line up with headers whatever their DisplayIndex.
                        Dim x(iColumn - 1) As String
                        For Each cell As DataGridViewCell In rw.Cells
                            If DataGridView1.Columns(cell.ColumnIndex).Visible And DataGridView1.Columns(cell.ColumnIndex).Name <> "DEL" And DataGridView1.Columns(cell.ColumnIndex).Name <> "MOD" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAN" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAR" And DataGridView1.Columns(cell.ColumnIndex).Name <> "Colora" Then
                                ' FormattedValue exports the text as shown, so Data1 comes out as
                                ' a short-date string, not as a date value.
                                x(ind) = cell.FormattedValue
                                ind += 1
                            End If
                        Next
                        dt.Rows.Add(x)
                    Next

                    ' Passing True writes the headers in row 1, so the data starts in row 2.
                    createdworksheet.Cells("A1").LoadFromDataTable(dt, True)
                    createdworksheet.Cells.AutoFitColumns()   'Autofit columns for all cells

                    Using cellX As ExcelRange = createdworksheet.Cells(1, 1, 1, iColumn)
                        cellX.Style.Font.Bold = True
                        cellX.Style.Fill.PatternType = ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                        cellX.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))  'Set color to dark blue
                        cellX.Style.Font.Color.SetColor(Color.White)                               'Set font color to white
                    End Using

                    ' Centers from column 3 (Cliente in the exported order) to the last column;
                    ' data starts at row 2, so with 10 rows the range is rows 2 to 11.
                    Using cellX As ExcelRange = createdworksheet.Cells(2, 3, DataGridView1.RowCount + 1, iColumn)
                        cellX.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        cellX.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using

                    excelpackage.Save()
                End Using

                ' If the user answers Yes, Process.Start opens the saved file with its associated
                ' program.
                Dim dRes = MsgBox(String.Format(My.Resources.ricercaprodotto_18, fi.Name), MsgBoxStyle.YesNo + MsgBoxStyle.Information)
                If dRes = MsgBoxResult.Yes Then
                    Process.Start(fi.FullName)
                End If
            Catch ex As Exception
                ' Any failure while deleting, writing or saving the file is shown here, and the
                ' form stays open.
                MsgBox("Failed to export to Excel. Original error: " & ex.Message, MessageBoxButtons.OK)
            End Try
        End If
    End Sub
End Class
