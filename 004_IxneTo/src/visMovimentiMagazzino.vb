' Shows the warehouse movements table in a filterable grid, with per-row edit and delete buttons
' and export to an Excel file. Movements are loaded once into dt. loaddgv copies the rows that
' match the text boxes and the combo into a new table and binds it, and every filter change
' rebuilds the grid that way. After an edit or delete, dt is reloaded from MovimentoMagazzino and
' the grid is rebuilt, so the grid always shows a filtered copy and never dt itself.
Option Compare Text
Imports IxneTo.ModuloAccesso
Public Class visMovimentiMagazzino
    ''' <summary>
    ''' Button columns are created once and added again on every rebuild after Columns.Clear, so
    ''' they always sit at the right end of the grid.
    ''' </summary>
    Dim modCol As New DataGridViewButtonColumn With {.Name = "mod", .UseColumnTextForButtonValue = True, .Text = "Modifica", .HeaderText = "", .FillWeight = 50}
    Dim delCol As New DataGridViewButtonColumn With {.Name = "del", .UseColumnTextForButtonValue = True, .Text = "Elimina", .HeaderText = "", .FillWeight = 50}
    Friend dt As DataTable = (New MovimentoMagazzino).returnDt
    Private Sub visMovimentiMagazzino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = My.Resources.Logo
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the grid is
        ' built only once here, and index 0 adds no Operazione filter.
        ComboBox1.SelectedIndex = 0
        loaddgv()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid by binding a schema clone of dt that holds only the matching rows, then
    ''' restyles the generated columns by name.
    ''' </summary>
    Friend Sub loaddgv()
        ' Clearing first drops the previous rebuild's button columns, which would otherwise appear
        ' twice when added again below.
        DataGridView1.Columns.Clear()
        Dim dtg As DataTable = dt.Clone
        Dim operChk As String = ""
        If ComboBox1.SelectedIndex > 0 Then
            operChk = " AND Operazione = '" & ComboBox1.Text & "'"
        End If
        ' The conditions are joined with AND, so a row must contain every typed fragment; for
        ' example, TextBox1 "car" with the other boxes empty keeps rows whose Causale contains
        ' "car".
        Dim rows() As DataRow = dt.Select("Causale like '%" & EscapeLike(TextBox1.Text) & "%' AND DDT like '%" & EscapeLike(ddtTextBox.Text) & "%' AND Prodotto like '%" & EscapeLike(TextBox2.Text) & "%' AND codBarre like '%" & EscapeLike(TextBox3.Text) & "%'" & operChk)
        For Each riga As DataRow In rows
            dtg.ImportRow(riga)
        Next
        DataGridView1.DataSource = dtg
        DataGridView1.Columns.Item("ID").Visible = False
        ' The barcode column is shown only when LockPremium.moduloPistola is true.
        DataGridView1.Columns.Item("codbarre").Visible = LockPremium.moduloPistola
        DataGridView1.Columns.Item("Q").HeaderText = "Quantità"
        DataGridView1.Columns.Item("Q").FillWeight = 30
        DataGridView1.Columns.Item("Data").FillWeight = 50
        DataGridView1.Columns.Item("Operazione").FillWeight = 35
        DataGridView1.Columns.Item("DDT").FillWeight = 50
        DataGridView1.Columns.Item("prezzo").FillWeight = 35
        DataGridView1.Columns.Item("prezzo").HeaderText = "Prezzo"
        DataGridView1.Columns.Item("prezzo").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("codbarre").HeaderText = "Cod. a barre"
        DataGridView1.Columns.Add(modCol)
        DataGridView1.Columns.Add(delCol)
    End Sub

    ''' <summary>
    ''' Every filter box change and every committed combo choice rebuilds the whole grid.
    ''' </summary>
    Private Sub TextBox1_TextChanged() Handles TextBox1.TextChanged, TextBox2.TextChanged, ComboBox1.SelectionChangeCommitted, ddtTextBox.TextChanged, TextBox3.TextChanged
        loaddgv()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no rows there is nothing to export, so no dialog opens.
        If DataGridView1.RowCount = 0 Then Exit Sub
        Dim a As New SaveFileDialog With {.Filter = "Excel File (*.xlsx)|*.xlsx", .FilterIndex = 1}
        If a.ShowDialog = DialogResult.OK Then
            Try
                Dim output As New IO.FileInfo(a.FileName)
                ' The existing file is deleted so the package starts as a new workbook instead of
                ' opening the old one.
                If output.Exists Then output.Delete()
                Using pkg As New OfficeOpenXml.ExcelPackage(output)
                    Dim sheeto As OfficeOpenXml.ExcelWorksheet = pkg.Workbook.Worksheets.Add("Sheet1")
                    sheeto.PrinterSettings.Orientation = OfficeOpenXml.eOrientation.Landscape
                    sheeto.PrinterSettings.FitToWidth = 1
                    'LOAD mod memorizzato DataGridView
                    Dim dt As New DataTable
                    ' count holds the number of exported columns; it sizes each row's value array
                    ' and the width of the styled header.
                    Dim count As Integer = 0
                    For Each dataGridViewColumnL As DataGridViewColumn In DataGridView1.Columns
                        'IF visible as GRID
                        If dataGridViewColumnL.Visible And Not dataGridViewColumnL.Name = "DEL" And Not dataGridViewColumnL.Name = "MOD" And Not dataGridViewColumnL.Name = "CAN" And Not dataGridViewColumnL.Name = "CAR" And Not dataGridViewColumnL.Name = "SCAR" Then
                            'Add column in DT
                            dt.Columns.Add(dataGridViewColumnL.HeaderText)
                            count = count + 1
                        End If
                    Next
                    For Each dataGridViewRowL As DataGridViewRow In DataGridView1.Rows
                        Dim i As Integer = 0
                        ' The cell filter repeats the column filter, so values(i) lines up with
                        ' the i-th exported column.
                        Dim values(count - 1) As String
                        For Each dataGridViewCellL As DataGridViewCell In dataGridViewRowL.Cells
                            If DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Visible And Not DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Name = "DEL" And Not DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Name = "MOD" And Not DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Name = "CAN" And Not DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Name = "CAR" And Not DataGridView1.Columns.Item(dataGridViewCellL.ColumnIndex).Name = "SCAR" Then
                                ' FormattedValue exports the text as shown on screen, so prezzo
                                ' becomes currency text in C2 format.
                                values(i) = dataGridViewCellL.FormattedValue
                                i = i + 1
                            End If
                        Next
                        'AND add to datatable
                        dt.Rows.Add(values)
                    Next
                    'Load Range
                    sheeto.Cells("A1").LoadFromDataTable(dt, True)
                    sheeto.Cells.AutoFitColumns()
                    'Style header
                    Using range As OfficeOpenXml.ExcelRange = sheeto.Cells(1, 1, 1, count)
                        range.Style.Font.Bold = True
                        range.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                        range.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                        range.Style.Font.Color.SetColor(Color.White)
                    End Using
                    ' Columns are auto-fitted again after the header becomes bold, since bold text
                    ' can be wider.
                    sheeto.Cells.AutoFitColumns()
                    pkg.Save()
                End Using
                'Scelta apertura file
                Dim result = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", output.Name), MsgBoxStyle.YesNo + MsgBoxStyle.Information)
                If result = MsgBoxResult.Yes Then
                    Process.Start(output.FullName)
                End If
            Catch e1 As Exception
                MsgBox("Failed to export to Excel. Original error: " & e1.Message, MessageBoxButtons.OK)
            End Try
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Any other column matches neither branch and is ignored.
        If IsNothing(e) Then Exit Sub
        If DataGridView1.Columns("mod").Index = e.ColumnIndex Then
            Dim a As New modVisMag
            a.idDaModificare = DataGridView1.Item("ID", e.RowIndex).Value
            ' The dialog is modal, so the reload below runs only after it closes, whatever its
            ' result.
            a.ShowDialog()
            dt = (New MovimentoMagazzino).returnDt
            loaddgv()
        ElseIf DataGridView1.Columns("del").Index = e.ColumnIndex Then
            Dim ris = MsgBox("Vuoi procedere con l'eliminazione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If ris <> MsgBoxResult.Yes Then Exit Sub
            Dim sql As New SQLQuery
            ' The ID is converted with CInt before it is put into the statement.
            sql.EseguiNonQuery("delete from movMag where id='" & CInt(DataGridView1.Item("ID", e.RowIndex).Value) & "'")
            ' dt is reloaded from the source and the grid rebuilt, so the deleted row disappears
            ' while the current filters stay applied.
            dt = (New MovimentoMagazzino).returnDt
            loaddgv()
        End If
    End Sub

End Class
