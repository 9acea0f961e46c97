' Exports the movements grid to Excel and, once the form is shown, runs a background import and
' then reloads the grid. Both export handlers follow the same path: ask for a target file, write
' the grid rows to a worksheet, add cash and bank totals below them, save, and offer to open the
' file. The full export copies the visible grid columns with a header row, and the compact export
' copies four fixed columns with no header. The _formShown flag makes sure that setting the sort
' option during startup does not save a setting or reload the grid. Option Compare Text makes the
' string comparisons below, such as "DEL", "MOD", "C" and "B", case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports System.Math
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every visible grid column except DEL and MOD into a DataTable, summing income and
    ''' expenses per account in the same pass, then loads the table at A1 and writes a summary block
    ''' under the data.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click

        ' Running totals, filled row by row in the loop below and written only into the summary
        ' block.
        Dim incassiCassa As Decimal = 0
        Dim usciteCassa As Decimal = 0
        Dim incassiBanca As Decimal = 0
        Dim usciteBanca As Decimal = 0

        Dim dialog2 As New SaveFileDialog
        dialog2.Filter = "Excel File (*.xlsx)|*.xlsx"
        dialog2.FilterIndex = 1

        ' If the dialog is cancelled, nothing is written.
        If dialog2.ShowDialog() = DialogResult.OK Then

            Try

                Dim newFile = New FileInfo(dialog2.FileName)

                ' Deleting first means the package starts an empty workbook, so adding "Sheet1"
                ' cannot collide with a sheet already in the file.
                If newFile.Exists Then
                    newFile.Delete()
                End If

                Using p As New ExcelPackage(newFile)
                    Dim ExcelWorksheet As ExcelWorksheet = p.Workbook.Worksheets.Add("Sheet1")
                    ExcelWorksheet.PrinterSettings.Orientation = eOrientation.Landscape
                    ExcelWorksheet.PrinterSettings.FitToPage = True
                    ' FitToHeight 0 together with FitToWidth 1 fits all columns onto one page
                    ' width and lets the rows run over as many pages as needed.
                    ExcelWorksheet.PrinterSettings.FitToHeight = 0
                    ExcelWorksheet.PrinterSettings.FitToWidth = 1

                    Dim dT As New DataTable
                    ' jj counts the exported columns; it sizes each row array and sets how many
                    ' header cells get styled.
                    Dim jj As Integer = 0
                    For Each column As DataGridViewColumn In DataGrid1.Columns
                        If column.Visible = True AndAlso column.Name <> "DEL" AndAlso column.Name <> "MOD" Then
                            dT.Columns.Add(column.HeaderText)
                            jj += 1
                        End If
                    Next

                    For Each row As DataGridViewRow In DataGrid1.Rows
                        Dim ii As Integer = 0
                        Dim y((jj - 1)) As String
                        For Each cell As DataGridViewCell In row.Cells
                            If DataGrid1.Columns.Item(cell.ColumnIndex).Visible = True And DataGrid1.Columns.Item(cell.ColumnIndex).Name <> "DEL" And DataGrid1.Columns.Item(cell.ColumnIndex).Name <> "MOD" Then
                                y(ii) = CStr(cell.FormattedValue)
                                ii += 1
                            End If
                        Next
                        dT.Rows.Add(y)
                        ' A row with a positive Entrata counts only as income; Uscita is checked
                        ' only when Entrata is not positive. For example, CB "C" with Entrata 50
                        ' adds 50 to incassiCassa, and CB "B" with Entrata 0 and Uscita 20 adds 20
                        ' to usciteBanca. Rows with any other CB value count toward neither
                        ' account.
                        If row.Cells.Item("CB").FormattedValue = "C" Then
                            If row.Cells("Entrata").Value > 0 Then incassiCassa += row.Cells("Entrata").Value Else If row.Cells("Uscita").Value > 0 Then usciteCassa += row.Cells("Uscita").Value
                        ElseIf row.Cells.Item("CB").FormattedValue = "B" Then
                            If row.Cells("Entrata").Value > 0 Then incassiBanca += row.Cells("Entrata").Value Else If row.Cells("Uscita").Value > 0 Then usciteBanca += row.Cells("Uscita").Value
                        End If
                    Next

                    dT.Columns.Item("Column1").Caption = "C./B."
                    ' SetOrdinal moves the whole column, values included, into second position, so
                    ' rows stay aligned.
                    dT.Columns.Item("Column1").SetOrdinal(1)
                    ' The header goes in row 1 and the data in rows 2 to n+1, where n is
                    ' dT.Rows.Count.
                    ExcelWorksheet.Cells("A1").LoadFromDataTable(dT, True)
                    ExcelWorksheet.Cells.AutoFitColumns()

                    ' Styles only header cells 1 through jj, one for each exported column.
                    Using range1 As ExcelRange = ExcelWorksheet.Cells(1, 1, 1, jj)
                        range1.Style.Font.Bold = True
                        range1.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        range1.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.FromArgb(79, 129, 189))
                        range1.Style.Font.Color.SetColor(System.Drawing.Color.White)
                    End Using

                    ' With the date picker checked and option 6 selected, the summary shows only
                    ' the bank: an opening balance followed by the period movement.
                    If DateTimePicker1.Checked And ComboBox1.SelectedIndex = 6 Then
                        Dim mo As New Movimento
                        Dim saldoCassa As Decimal = mo.ReturnSaldoCassaBanca(1, Me.DateTimePicker1.Value.Date)
                        Dim mo3 As New Movimento
                        Dim saldoBanca As Decimal = mo3.ReturnSaldoCassaBanca(2, Me.DateTimePicker1.Value.Date)

                        ' The opening balance is labelled with the day before the picked date.
                        ' With 10 rows, the data ends at row 11, so this line goes in row 13, then
                        ' rows 15–17, and the closing balance in row 19.
                        ExcelWorksheet.Cells(dT.Rows.Count + 3, 1).Value = "Saldo al " & DateAdd(DateInterval.Day, -1, Me.DateTimePicker1.Value.Date).ToShortDateString & " (banca): " & FormatNumber(saldoBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 5, 1).Value = "Incassi (banca): " & FormatNumber(incassiBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 6, 1).Value = "Uscite (banca): " & FormatNumber(usciteBanca, 2) & ModuloImpostazioni.SimboloValuta
                        Dim delta5 As Decimal = incassiBanca - usciteBanca
                        ExcelWorksheet.Cells(dT.Rows.Count + 7, 1).Value = "Differenza (banca): " & FormatNumber(delta5, 2) & ModuloImpostazioni.SimboloValuta
                        ' Closing balance equals opening balance plus income minus expenses; for
                        ' example, 1000 + (300 − 120) gives 1180.
                        ExcelWorksheet.Cells(dT.Rows.Count + 9, 1).Value = "Saldo (banca): " & FormatNumber(saldoBanca + delta5, 2) & ModuloImpostazioni.SimboloValuta
                    Else
                        ExcelWorksheet.Cells(dT.Rows.Count + 3, 1).Value = "Incassi (cassa): " & FormatNumber(incassiCassa, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 4, 1).Value = "Uscite (cassa): " & FormatNumber(usciteCassa, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 5, 1).Value = "Incassi (banca): " & FormatNumber(incassiBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 6, 1).Value = "Uscite (banca): " & FormatNumber(usciteBanca, 2) & ModuloImpostazioni.SimboloValuta
                    End If

                    p.Save()

                End Using

                Dim jbool As Object
                ' MsgBox returns a MsgBoxResult, which is compared with vbYes.
                jbool = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", newFile.Name), MsgBoxStyle.YesNo + MsgBoxStyle.Information)

                If jbool = vbYes Then
                    ' Opens the saved file with whatever program is associated with .xlsx.
                    System.Diagnostics.Process.Start(newFile.FullName)
                End If

            Catch exc As Exception
                ' Any failure during writing or saving ends here, after the dialog, so a partly
                ' written file may still be on disk.
                MsgBox("Failed to export to Excel. Original error: " & exc.Message, 0)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Compact export: always the four columns Data, Entrata, Uscita and Operazione, whatever the
    ''' grid shows, with the header row removed and the same totals logic as the full export.
    ''' </summary>
    Private Sub BluExportBtn_Click(sender As Object, e As EventArgs) Handles BluExportBtn.Click


        Dim dialog2 As New SaveFileDialog
        dialog2.Filter = "Excel File (*.xlsx)|*.xlsx"
        dialog2.FilterIndex = 1

        If dialog2.ShowDialog() = DialogResult.OK Then

            Try

                Dim newFile = New FileInfo(dialog2.FileName)

                If newFile.Exists Then
                    newFile.Delete()
                End If

                Using p As New ExcelPackage(newFile)
                    Dim ExcelWorksheet As ExcelWorksheet = p.Workbook.Worksheets.Add("Sheet1")
                    ExcelWorksheet.PrinterSettings.Orientation = eOrientation.Landscape
                    ExcelWorksheet.PrinterSettings.FitToPage = True
                    ExcelWorksheet.PrinterSettings.FitToHeight = 0
                    ExcelWorksheet.PrinterSettings.FitToWidth = 1

                    Dim dT As New DataTable
                    ' Fixed at 4 to match the four columns added below.
                    Dim jj As Integer = 4

                    dT.Columns.Add("DATA OPERAZIONE")
                    dT.Columns.Add("ENTRATE")
                    dT.Columns.Add("USCITE")
                    dT.Columns.Add("DESCRIZIONE")

                    Dim incassiCassa As Decimal = 0
                    Dim usciteCassa As Decimal = 0
                    Dim incassiBanca As Decimal = 0
                    Dim usciteBanca As Decimal = 0

                    For Each row As DataGridViewRow In DataGrid1.Rows
                        Dim ii As Integer = 0
                        Dim y((jj - 1)) As String
                        y(0) = CStr(row.Cells("Data").FormattedValue)
                        y(1) = CStr(row.Cells("Entrata").FormattedValue)
                        y(2) = CStr(row.Cells("Uscita").FormattedValue)
                        y(3) = CStr(row.Cells("Operazione").FormattedValue)

                        dT.Rows.Add(y)

                        If row.Cells.Item("CB").FormattedValue = "C" Then
                            If row.Cells("Entrata").Value > 0 Then incassiCassa += row.Cells("Entrata").Value Else If row.Cells("Uscita").Value > 0 Then usciteCassa += row.Cells("Uscita").Value
                        ElseIf row.Cells.Item("CB").FormattedValue = "B" Then
                            If row.Cells("Entrata").Value > 0 Then incassiBanca += row.Cells("Entrata").Value Else If row.Cells("Uscita").Value > 0 Then usciteBanca += row.Cells("Uscita").Value
                        End If

                    Next

                    ' Column widths are fitted before the header is deleted, so the header texts
                    ' still count toward the widths.
                    ExcelWorksheet.Cells("A1").LoadFromDataTable(dT, True)
                    ExcelWorksheet.Cells.AutoFitColumns()

                    'Delete header
                    ExcelWorksheet.DeleteRow(1)

                    If DateTimePicker1.Checked And ComboBox1.SelectedIndex = 6 Then
                        Dim mo As New Movimento
                        Dim saldoCassa As Decimal = mo.ReturnSaldoCassaBanca(1, Me.DateTimePicker1.Value.Date)
                        Dim mo3 As New Movimento
                        Dim saldoBanca As Decimal = mo3.ReturnSaldoCassaBanca(2, Me.DateTimePicker1.Value.Date)

                        ' In this branch, the same n+3 offsets as the full export now leave two
                        ' blank rows after the data, since the data ends at row n.
                        ExcelWorksheet.Cells(dT.Rows.Count + 3, 1).Value = "Saldo al " & DateAdd(DateInterval.Day, -1, Me.DateTimePicker1.Value.Date).ToShortDateString & " (banca): " & FormatNumber(saldoBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 5, 1).Value = "Incassi (banca): " & FormatNumber(incassiBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 6, 1).Value = "Uscite (banca): " & FormatNumber(usciteBanca, 2) & ModuloImpostazioni.SimboloValuta
                        Dim delta5 As Decimal = incassiBanca - usciteBanca
                        ExcelWorksheet.Cells(dT.Rows.Count + 7, 1).Value = "Differenza (banca): " & FormatNumber(delta5, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 9, 1).Value = "Saldo (banca): " & FormatNumber(saldoBanca + delta5, 2) & ModuloImpostazioni.SimboloValuta
                    Else
                        ' With 10 rows, the data occupies rows 1–10, row 11 stays blank, and the
                        ' totals fill rows 12–15.
                        ExcelWorksheet.Cells(dT.Rows.Count + 2, 1).Value = "Incassi (cassa): " & FormatNumber(incassiCassa, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 3, 1).Value = "Uscite (cassa): " & FormatNumber(usciteCassa, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 4, 1).Value = "Incassi (banca): " & FormatNumber(incassiBanca, 2) & ModuloImpostazioni.SimboloValuta
                        ExcelWorksheet.Cells(dT.Rows.Count + 5, 1).Value = "Uscite (banca): " & FormatNumber(usciteBanca, 2) & ModuloImpostazioni.SimboloValuta
                    End If

                    p.Save()

                End Using

                Dim jbool As Object
                jbool = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", newFile.Name), MsgBoxStyle.YesNo + MsgBoxStyle.Information)

                If jbool = vbYes Then
                    System.Diagnostics.Process.Start(newFile.FullName)
                End If

            Catch exc As Exception
                MsgBox("Failed to export to Excel. Original error: " & exc.Message, 0)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs when the form is first shown: it applies the saved sort order, sets _formShown, shows
    ''' the progress widgets and starts the background import.
    ''' </summary>
    Private Sub bWorkerRun() Handles MyBase.Shown

        If ModuloImpostazioni.ordinamentoPrimaNotaDesc = False Then
            ' Checking the ASC button unchecks DESC and raises its CheckedChanged event; because
            ' _formShown is still False at this point, that handler neither saves nor reloads.
            Me.ASCRadioButton3.Checked = True
        End If

        Me._formShown = True

        ProgressBar1.Visible = True
        ImportazioneLabel.Visible = True

        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on the worker thread, so the import must not touch the form's controls directly.
        ImportaAcquistiNonPresenti()
        BackgroundWorker1.ReportProgress(100)

    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, even if it threw. It hides the progress widgets, reports any error,
    ''' and then still sets _loadf and reloads the grid.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Visible = False
        ImportazioneLabel.Visible = False
        Me.Enabled = True
        If e.Error IsNot Nothing Then
            MsgBox("Importazione acquisti non riuscita. Errore: " & e.Error.Message, MsgBoxStyle.Exclamation)
        End If
        _loadf = True
        ' Reloads only if the Movimenti form is still open, since the user may have closed it
        ' while the import was running.
        If FunzioniFormMDI.VerificaFormAperto("Movimenti") Then
            CaricaGriglia()
        End If

        ' Refreshes the chart-of-accounts form too, if it is open, so it reflects any newly
        ' imported data.
        If FunzioniFormMDI.VerificaFormAperto("PianoDeiConti") Then
            PianoDeiConti.meLoad()
        End If

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles DESCRadioButton.CheckedChanged

        ' Each switch between ASC and DESC changes DESC's state once, so every user switch saves
        ' the choice and reloads the grid exactly once.
        If Me._formShown Then
            ModuloImpostazioni.AggiornaImpostazioniOrdinamentoPN(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), DESCRadioButton.Checked)
            CaricaGriglia()
        End If

    End Sub

    Private Sub selectCombo() Handles MyBase.Load
        ' The count check adds the extra option only when the list has exactly 10 items, so
        ' running Load again does not add it twice. It also makes that option index 10.
        If ModuloAccesso.LockPremium.moduloFrienPay = True And ComboBox1.Items.Count = 10 Then
            ComboBox1.Items.Add("Visualizza tutti i movimenti (Gest. inc. + Prima Nota) saldati per Prenotazione")
        End If

        If ModuloAccesso.LockPremium.moduloFrienPay Then
            Label4.Text = Label4.Text & vbNewLine & "P = Prenotati"
        End If
        ' A programmatic selection does not raise SelectionChangeCommitted, so costiaddGroupBox
        ' keeps its initial visibility until the user picks an option.
        ComboBox1.SelectedIndex = 0
        exportDetailsButton.Visible = ModuloImpostazioni._scontoInRiga
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        FunzioniFormMDI.ApriForm(PianoDeiConti, Home)
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        ' Options 4 and 8 are the only ones that show the additional-costs group box.
        If ComboBox1.SelectedIndex = 4 Or ComboBox1.SelectedIndex = 8 Then
            costiaddGroupBox.Visible = True
        Else
            costiaddGroupBox.Visible = False
        End If
    End Sub

    Private Sub exportDetailsButton_Click(sender As Object, e As EventArgs) Handles exportDetailsButton.Click

        ' Builds the details table and writes it to an Excel file under a fixed file name and
        ' title.
        Dim dt As DataTable = returnDtExportDetails()
        PrintDtToExcel("Esportazione linee.xlsx", "Esportazione linee", dt)

    End Sub

End Class
