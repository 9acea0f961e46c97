' Exports the employee selected in ComboBox1 to an Excel workbook through EPPlus and runs the
' clock-in/clock-out screen. The export writes a table of the seven weekday fixed shifts and, when
' the grid has rows, a table of one-off shifts. It then inserts a title row above both.
' Clocking-in goes from PIN to operator, then to Timbratura.StartOrEnd, then to saving a new or
' closed Timbratura. After every change, LoadTimbratureDay reloads the grid for the date in
' timbratureDateTimePicker. Option Compare Text makes every string comparison here
' case-insensitive, including the column-name and status checks.
Option Compare Text

Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO

Partial Public Class GestioneTurni
    Inherits System.Windows.Forms.Form

    Private Sub stampaturniButton_Click(sender As Object, e As EventArgs) Handles stampaturniButton.Click

        ' Index 0 and no selection (-1) both stop the export, so a real choice must be at index 1
        ' or later.
        If Not ComboBox1.SelectedIndex > 0 Then Exit Sub

        Dim saveDialog As New SaveFileDialog()

        saveDialog.Filter = "Excel File (*.xlsx)|*.xlsx"
        saveDialog.FilterIndex = 1

        If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Try

                Dim file As New FileInfo(saveDialog.FileName)

                ' EPPlus opens an existing file given to ExcelPackage, so deleting it first gives
                ' an empty workbook and lets Worksheets.Add("Sheet1") succeed.
                If file.Exists Then file.Delete()
                Using xlPackage As New ExcelPackage(file)

                    Dim worksheet As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Sheet1")

                    With worksheet

                        .PrinterSettings.Orientation = eOrientation.Portrait
                        .PrinterSettings.FitToWidth = 1

                        .Cells(1, 1).Value = "Turni fissi:"

                        .Cells(2, 1).Value = "Lunedì"
                        ' Each weekday row passes its own shift flags and two from/to time pairs,
                        ' formatted as short time strings, to returnStringTurno; column B holds
                        ' whatever text it returns.
                        .Cells(2, 2).Value = returnStringTurno(Full1.Checked, PartTime1Radio.Checked, Rip1.Checked, CheckBox1.Checked, da1.Value.ToShortTimeString, a1.Value.ToShortTimeString, da11.Value.ToShortTimeString, a11.Value.ToShortTimeString)
                        .Cells(3, 1).Value = "Martedì"
                        .Cells(3, 2).Value = returnStringTurno(Full2.Checked, PartTime2Radio.Checked, Rip2.Checked, CheckBox2.Checked, da2.Value.ToShortTimeString, a2.Value.ToShortTimeString, da22.Value.ToShortTimeString, a22.Value.ToShortTimeString)
                        .Cells(4, 1).Value = "Mercoledì"
                        .Cells(4, 2).Value = returnStringTurno(Full3.Checked, PartTime3Radio.Checked, Rip3.Checked, CheckBox3.Checked, da3.Value.ToShortTimeString, a3.Value.ToShortTimeString, da33.Value.ToShortTimeString, a33.Value.ToShortTimeString)
                        .Cells(5, 1).Value = "Giovedì"
                        .Cells(5, 2).Value = returnStringTurno(Full4.Checked, PartTime4Radio.Checked, RIp4.Checked, CheckBox4.Checked, da4.Value.ToShortTimeString, a4.Value.ToShortTimeString, da44.Value.ToShortTimeString, a44.Value.ToShortTimeString)
                        .Cells(6, 1).Value = "Venerdì"
                        .Cells(6, 2).Value = returnStringTurno(Full5.Checked, PartTime5Radio.Checked, Rip5.Checked, CheckBox5.Checked, da5.Value.ToShortTimeString, a5.Value.ToShortTimeString, da55.Value.ToShortTimeString, a55.Value.ToShortTimeString)
                        .Cells(7, 1).Value = "Sabato"
                        .Cells(7, 2).Value = returnStringTurno(Full6.Checked, PartTime6Radio.Checked, Rip6.Checked, CheckBox6.Checked, da6.Value.ToShortTimeString, a6.Value.ToShortTimeString, da66.Value.ToShortTimeString, a66.Value.ToShortTimeString)
                        .Cells(8, 1).Value = "Domenica"
                        .Cells(8, 2).Value = returnStringTurno(Full7.Checked, PartTime7Radio.Checked, Rip7.Checked, CheckBox7.Checked, da7.Value.ToShortTimeString, a7.Value.ToShortTimeString, da77.Value.ToShortTimeString, a77.Value.ToShortTimeString)

                        ' Styles the weekday labels in A2:A8; the style moves with the cells when
                        ' a row is inserted later.
                        Using headerRange As ExcelRange = .Cells(2, 1, 8, 1)
                            With headerRange

                                .Style.Font.Bold = True
                                .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                                .Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                                .Style.Font.Color.SetColor(Color.White)

                            End With
                        End Using

                        If DataGridView1.RowCount > 0 Then

                            .Cells(10, 1).Value = "Turni una-tantum:"

                            Dim dt As New DataTable()
                            Dim countColumn As Integer = 0

                            For Each column As DataGridViewColumn In DataGridView1.Columns

                                ' Hidden columns and the DEL, MOD, CAN, CAR and SCAR columns are
                                ' left out. This filter must stay identical to the one applied to
                                ' cells below so that values line up with dt's columns. For
                                ' example, 8 columns with 2 hidden and DEL and MOD visible give
                                ' countColumn = 4.
                                If column.Visible And Not column.Name = "DEL" And Not column.Name = "MOD" And Not column.Name = "CAN" And Not column.Name = "CAR" And Not column.Name = "SCAR" Then
                                    dt.Columns.Add(column.HeaderText)
                                    countColumn += 1
                                End If

                            Next

                            For Each row As DataGridViewRow In DataGridView1.Rows

                                Dim countCell As Integer = 0
                                ' The upper bound countColumn - 1 gives exactly countColumn slots,
                                ' one per exported column.
                                Dim values(countColumn - 1) As String

                                For Each cell As DataGridViewCell In row.Cells

                                    If DataGridView1.Columns(cell.ColumnIndex).Visible And Not DataGridView1.Columns(cell.ColumnIndex).Name = "DEL" And Not DataGridView1.Columns(cell.ColumnIndex).Name = "MOD" And Not DataGridView1.Columns(cell.ColumnIndex).Name = "CAN" And Not DataGridView1.Columns(cell.ColumnIndex).Name = "CAR" And Not DataGridView1.Columns(cell.ColumnIndex).Name = "SCAR" Then
                                        ' FormattedValue takes the text as displayed in the grid,
                                        ' not the underlying bound value.
                                        values(countCell) = cell.FormattedValue
                                        countCell += 1
                                    End If

                                Next

                                ' DataRowCollection.Add(Object()) fills dt's columns in order from
                                ' the array.
                                dt.Rows.Add(values)

                            Next

                            ' With the header flag set, the column headers go in row 11 and data
                            ' starts at row 12, just below the "Turni una-tantum:" label in row
                            ' 10.
                            .Cells("A11").LoadFromDataTable(dt, True)

                            'autofit width of cells with small content
                            .Cells.AutoFitColumns()

                            ' Styles only the header cells written by LoadFromDataTable, from
                            ' column 1 to countColumn.
                            Using columnsRange As ExcelRange = .Cells(11, 1, 11, countColumn)
                                With columnsRange

                                    .Style.Font.Bold = True
                                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                                    .Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                                    .Style.Font.Color.SetColor(Color.White)

                                End With
                            End Using

                        End If

                        ' Shifting everything down by one row lets the code above use fixed
                        ' coordinates. Afterwards the weekdays sit in rows 3–9, the one-off label
                        ' in row 11 and its table header in row 12. A1 becomes the title.
                        worksheet.InsertRow(1, 1)
                        .Cells(1, 1).Value = ComboBox1.Text
                        .Cells(1, 1).Style.Font.Bold = True

                        'autofit width of cells with small content
                        .Cells.AutoFitColumns()

                    End With

                    ' Nothing reaches disk until Save; an exception before it leaves no new
                    ' workbook and jumps to the Catch.
                    xlPackage.Save()

                End Using

                Dim apri = funzioni_pubbliche.MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", file.Name), MsgBoxStyle.Information + MsgBoxStyle.YesNo)

                If apri = MsgBoxResult.Yes Then
                    ' Opens the saved file with the program associated with .xlsx.
                    Process.Start(file.FullName)
                End If
            Catch ex As Exception
                ' Any failure while building or saving the workbook ends here with the exception
                ' text.
                funzioni_pubbliche.MsgBox("Failed to export to Excel. Original error: " + ex.Message, MessageBoxButtons.OK)
            End Try

        End If

    End Sub

    Private Sub pinTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles pinTextBox.KeyPress

        ' Setting Handled drops the key, so only control keys such as Backspace, digits and "."
        ' reach the PIN box.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub

    Private Sub timbraButton_Click(sender As Object, e As EventArgs) Handles timbraButton.Click

        Dim idOperatore As Integer = Utente.getIdFromPin(pinTextBox.Text.Trim)

        ' getIdFromPin returning 0 is taken as "no operator with this PIN".
        If idOperatore = 0 Then
            MsgBox("Attenzione: PIN non associato a nessun operatore!", vbExclamation)
            Exit Sub
        End If

        Dim u As New Utente
        u.CaricaDati(idOperatore)

        Dim answ As MsgBoxResult = MsgBox("Sei sicuro di voler eseguire la timbratura?", vbQuestion + vbYesNo)

        If answ <> vbYes Then Exit Sub

        ' StartOrEnd returns a status in element 0. For "TimbraUscita", element 1 is the ID of the
        ' record to close. Any other status saves nothing, but the PIN is still cleared.
        Dim status = Timbratura.StartOrEnd(u, Now)

        ' "Presente" is handled exactly like "TimbraIngresso": a new open entry is created.
        If status(0) = "TimbraIngresso" OrElse status(0) = "Presente" Then

            Dim t As New Timbratura
            t.Operatore = u
            t.StartTime = Now
            ' The delay comes from the current timbrature settings and is stored with the entry.
            t.Delay = ModuloImpostazioni._delayTimbro
            ' A Nothing EndTime leaves the entry open until a later exit stamp fills it.
            t.EndTime = Nothing
            t.Save()
            LoadTimbratureDay(timbratureDateTimePicker.Value.Date)

        ElseIf status(0) = "TimbraUscita" Then

            Dim t As New Timbratura(status(1))

            ' The record is updated only if loading by the returned ID produced a positive ID.
            If t.ID > 0 Then
                t.EndTime = Now
                t.Save()
                LoadTimbratureDay(timbratureDateTimePicker.Value.Date)
            End If

        End If

        ' Reached only after the user confirmed; the early exits above keep the typed PIN.
        pinTextBox.Clear()

    End Sub

    Private Sub timbratureDateTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles timbratureDateTimePicker.ValueChanged
        LoadTimbratureDay(timbratureDateTimePicker.Value.Date)
    End Sub

    Private Sub LoadTimbratureDay(ByVal day As DateTime)

        ' With auto-generation off, only the designer-defined columns show, bound through their
        ' property names.
        timbratureDataGridView.AutoGenerateColumns = False

        ' Timbratura.getDay is called with the date in the picker.
        Dim list() As Timbratura = Timbratura.getDay(timbratureDateTimePicker.Value.Date, True)

        timbratureDataGridView.DataSource = list

        ' Rebinding selects the first row by default; clearing it leaves no row highlighted.
        timbratureDataGridView.ClearSelection()

    End Sub

    Private Sub settingsButton_Click(sender As Object, e As EventArgs) Handles settingsButton.Click
        Dim frm As New ImpostazioniTimbrature
        frm.ShowDialog()
    End Sub

    Private Sub timbratureDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles timbratureDataGridView.CellClick

        If IsNothing(e) Then Exit Sub
        ' Clicks on the header row or row-header column arrive with index -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        If e.ColumnIndex = timbratureDataGridView.Columns("elimina").Index Then

            Dim s As MsgBoxResult = MsgBox("Sei sicuro di voler eliminare la timbratura?", vbQuestion + vbYesNo)
            If s <> vbYes Then Exit Sub

            ' The grid's ID column supplies the key of the entry to delete.
            Timbratura.Delete(timbratureDataGridView.Item("ID", e.RowIndex).Value)
            LoadTimbratureDay(timbratureDateTimePicker.Value.Date)

        ElseIf e.ColumnIndex = timbratureDataGridView.Columns("edit").Index Then

            Dim frm As New editTimbratura
            frm.id = timbratureDataGridView.Item("ID", e.RowIndex).Value
            frm.ShowDialog()

            ' The grid is reloaded after the edit dialog closes so any saved change appears.
            If Not IsNothing(frm) Then LoadTimbratureDay(timbratureDateTimePicker.Value.Date)

        End If

    End Sub

    Private Sub reportButton_Click(sender As Object, e As EventArgs) Handles reportButton.Click
        Dim frm As New ExportTimbratureForm
        frm.ShowDialog()
        ' The export runs only when the dialog set Result to True, using the operator and date
        ' range chosen there.
        If Not IsNothing(frm.Result) AndAlso frm.Result Then
            Timbratura.ExportReport(frm.Utente, frm.DataStart, frm.DataStop)
        End If

    End Sub

    Private Sub timbratureDataGridView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles timbratureDataGridView.CellFormatting
        Try
            ' An Ingresso or Uscita cell with no value is painted red. Any error raised here, such
            ' as a missing column, is swallowed by the empty Catch.
            If IsNothing(e.Value) AndAlso (e.ColumnIndex = timbratureDataGridView.Columns("Uscita").Index OrElse e.ColumnIndex = timbratureDataGridView.Columns("Ingresso").Index) Then
                Dim Cell As DataGridViewCell = timbratureDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Cell.Style.BackColor = Color.Red
            End If
        Catch : End Try
    End Sub

End Class
