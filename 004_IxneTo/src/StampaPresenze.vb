' Builds a day-by-day attendance table for the operator chosen in ComboBox1 and can export it to
' an Excel file. Button1_Click walks each date from DateTimePicker1 to DateTimePicker2 and asks
' scriviFerie whether the day is a holiday. For other days it asks scriviTurno for the shift and,
' when the lunch-break module is on, loads that day's appointments once for scriviPermesso and
' scriviPausaPranzo. The helpers load holiday and shift tables into dtPublic on first use and
' reuse them after that. stampaButton_Click reads back from DataGridView1, so Button1_Click must
' run first; Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class StampaPresenze
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Index 0 is rejected along with no selection (-1), so the first combo entry never counts
        ' as an operator.
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare un operatore!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim dt As New DataTable
        dt.Columns.Add("Data", GetType(Date))
        dt.Columns.Add("Ferie", GetType(String))
        dt.Columns.Add("Permesso", GetType(String))
        dt.Columns.Add("Pausa_pranzo", GetType(String))
        dt.Columns.Add("Orario", GetType(String))
        Dim dtDa, dtA As Date
        dtDa = DateTimePicker1.Value.Date
        dtA = DateTimePicker2.Value.Date
        ' The range includes both ends, so the 1st to the 3rd gives 2 and the loop makes three
        ' rows; an end date before the start gives a negative count and an empty table.
        Dim numGiorniTotali As Integer = DateDiff(DateInterval.Day, dtDa.Date, dtA.Date)
        For i As Integer = 0 To numGiorniTotali
            Dim ogg As Date = DateAdd(DateInterval.Day, i, dtDa).Date
            Dim isFeria As String = Me.scriviFerie(ComboBox1.SelectedValue, ogg)
            Dim isPermesso As String = "NO"
            Dim isPausa As String = "NO"
            Dim isOrario As String = "NO"
            ' A holiday skips every other lookup, so the shift, permission and lunch columns stay
            ' "NO".
            If isFeria <> "SI" Then
                isOrario = Me.scriviTurno(ComboBox1.SelectedValue, ogg)
                If LockPremium.ModuloPausaPranzo = True Then
                    ' The day's appointments are fetched once and shared by both lookups below; a
                    ' permission ID of 0 leaves the permission column at "NO".
                    Dim dtApps As DataTable = Appuntamento.DataTableDay(ogg.Date, "")
                    If ModuloAccesso.idPermessoServizio > 0 Then isPermesso = Me.scriviPermesso(ComboBox1.SelectedValue, ogg, dtApps, idPermessoServizio)
                    isPausa = Me.scriviPausaPranzo(ComboBox1.SelectedValue, ogg, dtApps, idPausaPranzo)
                End If
            End If
            dt.Rows.Add(ogg, isFeria, isPermesso, isPausa, isOrario)
        Next
        DataGridView1.DataSource = dt
        ' Only the display header changes, and the column keeps the name Pausa_pranzo; the export
        ' reads HeaderText, so the spreadsheet shows "Pausa pranzo".
        DataGridView1.Columns("Pausa_pranzo").HeaderText = "Pausa pranzo"
    End Sub

    ''' <summary>
    ''' Returns "SI" when any tipo 1 row for the user has a dal..al range covering the day, both
    ''' ends included and only date parts compared; for example, dal 10th and al 12th gives "SI" on
    ''' the 12th.
    ''' </summary>
    Private Function scriviFerie(ByVal idUtente As Integer, ByVal giorno As Date) As String
        If LockPremium.ModuloPausaPranzo = False Then
            Return "NO"
        End If
        ' The table is loaded only while dtPublic holds nothing, and the cached copy is reused by
        ' later calls and by scriviPausaPranzo.
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = (New Ferie).returndt("main")
        Dim f() As DataRow = dtPublic.dtFeriePublic.Select("tipo='1' and idUt='" & idUtente & "'")
        For Each fer As DataRow In f
            If giorno.Date >= CDate(fer("dal")).Date And giorno.Date <= CDate(fer("al")).Date Then Return "SI"
        Next
        Return "NO"
    End Function

    Public Function scriviTurno(ByVal idUtente As Integer, ByVal giorno As Date) As String
        If LockPremium.ModuloTurni = False Then
            Return "NO"
        End If
        ' DayOfWeek counts Sunday as 0, so it is moved to 7 to get Monday=1 through Sunday=7 for
        ' the day column.
        Dim giornoSettimana As Integer = giorno.DayOfWeek
        If giornoSettimana = 0 Then giornoSettimana = 7
        If IsNothing(dtPublic.dtTurniPublic) Then dtPublic.dtTurniPublic = (New Turni).returndt("main")
        Dim filter() As DataRow = dtPublic.dtTurniPublic.Select("idUt='" & ComboBox1.SelectedValue & "' and unaTantum='False' and day ='" & giornoSettimana & "'")
        'filter2
        Dim filter2() As DataRow = dtPublic.dtTurniPublic.Select("idUt='" & ComboBox1.SelectedValue & "' and unaTantum='True'")
        ' A one-off shift dated on this day takes priority over the weekly pattern, and every
        ' one-off row for that date goes to StringaTurno together.
        For Each row As DataRow In filter2
            If CDate(row("dataUnaT")).Date = giorno.Date Then
                Return StringaTurno(filter2.Where(Function(r) CDate(r("dataUnaT")).Date = giorno.Date).ToArray())
            End If
        Next
        'end
        If filter.Length > 0 Then
            Return StringaTurno(filter)
        Else
            Return "NO"
        End If
    End Function

    ''' <summary>
    ''' Rows are read in order: the first tipo 3 gives "RIPOSO", and the first tipo 1 gives opening
    ''' to closing hours (9 and 19 become "09:00-19:00"). Any other tipo except 2 gives "NO" at
    ''' once.
    ''' </summary>
    Private Function StringaTurno(ByVal filter() As DataRow) As String
        Dim oraDa As String = ""
        Dim oraDaRientro As String = ""
        For Each row In filter
            If row("tipo") = 3 Then Return "RIPOSO"
            If row("tipo") = 1 Then Return OrarioApertura.ToString("00") & ":00-" & OrarioChiusura.ToString("00") & ":00"
            If row("tipo") = 2 Then
                Dim da As Date = CDate(row("da"))
                Dim a As Date = CDate(row("a"))
                ' A slot with rientro False becomes the first part and one with rientro True the
                ' second; a later slot of the same kind overwrites the earlier one.
                If row("rientro") = False Then
                    oraDaRientro = da.ToShortTimeString & "-" & a.ToShortTimeString
                Else
                    oraDa = da.ToShortTimeString & "-" & a.ToShortTimeString
                End If
            Else
                Return "NO"
            End If
        Next
        If oraDa = "" And oraDaRientro = "" Then
            Return "NO"
        Else
            If oraDa = "" Then
                Return oraDaRientro
            Else
                ' For example, 09:00-13:00 without rientro plus 15:00-19:00 with rientro gives
                ' "09:00-13:00 / 15:00-19:00".
                Return oraDaRientro & " / " & oraDa
            End If
        End If
    End Function

    Private Function scriviPermesso(ByVal idUt As Integer, ByVal giorno As Date, ByVal dtDay As DataTable, ByVal idTrattamento As Integer) As String
        ' Keeps only the operator's rows whose idApp equals their own ID.
        Dim tutteApp() As DataRow = dtDay.Select("Trattamento='" & idTrattamento & "' and Operatrice='" & idUt & "' and idApp=ID")
        Dim txt As String = ""
        For Each row In tutteApp
            ' The start is the Ora hour padded to two digits, followed by Planner's minute and end
            ' values; several appointments are joined by line breaks into one cell.
            Dim s As String = CInt(row.Item("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(row) & "-" & Planner.ReturnFineApp(row, dtDay, True)
            If txt = "" Then
                txt = s
            Else
                txt = txt & vbNewLine & s
            End If
        Next
        If txt = "" Then
            Return "NO"
        Else
            Return txt
        End If
    End Function

    ''' <summary>
    ''' A tipo 2 row marked check for the user sets a fixed break from the time parts of dal and al,
    ''' and only the first match is used. Without one, appointments with idPausaPranzo are listed,
    ''' unless that ID is 0.
    ''' </summary>
    Private Function scriviPausaPranzo(ByVal idUt As Integer, ByVal giorno As Date, ByVal dtDay As DataTable, ByVal idTrattamento As Integer) As String
        If LockPremium.ModuloPausaPranzo = False Then
            Return "NO"
        End If
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = (New Ferie).returndt("main")
        Dim f() As DataRow = dtPublic.dtFeriePublic.Select("tipo='2' and idUt='" & idUt & "' and check='True'")
        If f.Length > 0 Then
            Dim fer As DataRow = f(0)
            Dim dal As Date = CDate(fer("dal"))
            Dim al As Date = CDate(fer("al"))
            Return dal.ToShortTimeString & "-" & al.ToShortTimeString
        Else
            If idPausaPranzo = 0 Then
                Return "NO"
            Else
                Return scriviPermesso(idUt, giorno, dtDay, idPausaPranzo)
            End If
        End If
    End Function

    Private Sub StampaPresenze_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills ComboBox1; its SelectedValue is the user ID passed to every lookup above.
        GestioneTurni.CaricaComboOperatriciNoMacchinari(ComboBox1)
    End Sub

    Private Sub stampaButton_Click(sender As Object, e As EventArgs) Handles stampaButton.Click
        ' An empty grid means Button1_Click has not produced rows yet, so there is nothing to
        ' export.
        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim dialog As New SaveFileDialog
        dialog.Filter = "Excel File (*.xlsx)|*.xlsx"
        dialog.FilterIndex = 1
        If dialog.ShowDialog = DialogResult.OK Then
            Try
                Dim newFile As New FileInfo(dialog.FileName)
                ' Create new (or overwrite)
                If newFile.Exists Then
                    newFile.Delete()
                End If
                Using package As New ExcelPackage(newFile)
                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")
                    sheet.PrinterSettings.Orientation = eOrientation.Landscape
                    sheet.PrinterSettings.FitToWidth = 1

                    'salvo colonne

                    'scandisco le colonne

                    Dim dt As New DataTable
                    Dim tot As Integer = 0
                    For Each col As DataGridViewColumn In DataGridView1.Columns
                        ' The same visibility and name filter is repeated per cell below; if the
                        ' two differ, the values no longer line up with the tot headers.
                        If col.Visible = True And col.Name <> "DEL" And col.Name <> "MOD" And col.Name <> "CAN" And col.Name <> "CAR" And col.Name <> "SCAR" Then
                            dt.Columns.Add(col.HeaderText)
                            tot += 1
                        End If
                    Next

                    ' Loop through each row, and add values to our sheet
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        Dim i As Integer = 0
                        Dim valori(tot - 1) As String
                        ' Loop through the cells in the row
                        For Each cell As DataGridViewCell In row.Cells
                            ' Add the cell value to our list of values for this row
                            If DataGridView1.Columns(cell.ColumnIndex).Visible = True And DataGridView1.Columns(cell.ColumnIndex).Name <> "DEL" And DataGridView1.Columns(cell.ColumnIndex).Name <> "MOD" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAN" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAR" And DataGridView1.Columns(cell.ColumnIndex).Name <> "SCAR" Then
                                ' FormattedValue writes each cell as the text shown in the grid,
                                ' so dates reach the sheet as strings.
                                valori(i) = cell.FormattedValue
                                i += 1
                            End If
                        Next
                        ' Add the list of values for this row into the table
                        dt.Rows.Add(valori)
                    Next

                    ' With headers on, row 1 holds the column titles and the data starts on row 2.
                    sheet.Cells("A1").LoadFromDataTable(dt, True)

                    sheet.Cells.AutoFitColumns()

                    ' Styles the header row across the tot exported columns.
                    Using r As ExcelRange = sheet.Cells(1, 1, 1, tot)
                        r.Style.Font.Bold = True
                        r.Style.Fill.PatternType = ExcelFillStyle.Solid                      'Set Pattern for the background to Solid
                        r.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))  'Set color to blue
                        r.Style.Font.Color.SetColor(Color.White)
                    End Using
                    ' Centering starts at column 2, so the first column (Data) keeps its default
                    ' alignment.
                    Using r As ExcelRange = sheet.Cells(2, 2, DataGridView1.RowCount + 2, tot)
                        r.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        r.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using
                    ' Widths are fitted again after styling so the bold headers are measured.
                    sheet.Cells.AutoFitColumns()
                    package.Save()
                End Using
                Dim s As Object = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", newFile.Name), vbYesNo + vbInformation)
                ' Process.Start opens the saved file with the program Windows has set for .xlsx.
                If s = MsgBoxResult.Yes Then Process.Start(newFile.FullName)
            Catch ex As Exception
                ' Any failure while writing or saving ends here, and the dialog shows the
                ' exception message.
                MsgBox("Failed to export to Excel. Original error: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
