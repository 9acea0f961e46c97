' Manages marketing campaigns and analyses one campaign's results. The top grid lists campaigns
' with Modifica and Elimina buttons; the buttons open the campaign form or delete the row.
' Loadcampagne rebuilds that grid on load and after each delete. Picking a campaign in the combo
' fills a second grid with client count, appointments and gross revenue. Those figures come from
' client, appointment and purchase tables cached in dtPublic, which are loaded only the first time
' they are needed. The second grid can be exported to an Excel file.
Option Compare Text
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Public Class analisiCampagna
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub analisiCampagna_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Loadcampagne()
        caricaInComboBox.caricaCampagneinCombo(ComboBox1)
    End Sub

    ''' <summary>
    ''' Columns are cleared first so that a reload does not add the button columns a second time.
    ''' The button columns come after the bound data columns, so they sit at the right end. Their
    ''' names "edit" and "EL" are the keys that CellContentClick checks.
    ''' </summary>
    Friend Sub Loadcampagne()
        DataGridView1.Columns.Clear()
        Dim dtnew As DataTable = New campagna().returnDTnoDEL
        DataGridView1.DataSource = dtnew
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("DEL").Visible = False
        DataGridView1.Columns("centro").Visible = False

        Dim nb As New DataGridViewButtonColumn
        Dim mod2 As New DataGridViewButtonColumn
        mod2.Name = "edit"
        mod2.UseColumnTextForButtonValue = True
        mod2.Text = "Modifica"
        mod2.HeaderText = ""
        mod2.FillWeight = 40

        nb.Name = "EL"
        nb.UseColumnTextForButtonValue = True
        nb.Text = "Elimina"
        nb.HeaderText = ""
        nb.FillWeight = 40

        DataGridView1.Columns.Add(mod2)
        DataGridView1.Columns.Add(nb)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Resets the shared edit state so the campaign form opens as a new campaign, not with an
        ' id left over from an earlier edit.
        nuovaCampagna.edit = False
        nuovaCampagna.idDaMod = 0
        ApriForm(nuovaCampagna, Home)
    End Sub

    'modifica ed elimina campagne
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' The clicked column is picked by name. Because of Option Compare Text, "EL" and "edit"
        ' match regardless of letter case.
        If DataGridView1.Columns(e.ColumnIndex).Name = "EL" Then
            Dim msgres As Object = MsgBox("Sei sicuro di voler eliminare la campagna?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            ' Any answer other than Yes leaves the campaign untouched.
            If msgres <> MsgBoxResult.Yes Then Exit Sub
            Dim dd As New campagna
            dd.delete(DataGridView1.Item("id", e.RowIndex).Value)

            ' Reloads the table so the grid shows the data as it is after the delete.
            Loadcampagne()
        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "edit" Then
            nuovaCampagna.edit = True
            nuovaCampagna.idDaMod = DataGridView1.Item("id", e.RowIndex).Value

            ' The form is opened first, and then the name and date are copied into it from the
            ' clicked row.
            ApriForm(nuovaCampagna, Home)
            nuovaCampagna.TextBox1.Text = DataGridView1.Item("nome", e.RowIndex).Value
            nuovaCampagna.DateTimePicker1.Value = DataGridView1.Item("data", e.RowIndex).Value
        End If
    End Sub

    ''' <summary>
    ''' Only handles a selection the user commits. Index 0 produces no analysis, so the details grid
    ''' stays empty for that entry.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        DataGridView2.Columns.Clear()
        If ComboBox1.SelectedIndex > 0 Then
            scriviDettagliCampagna(DataGridView2, ComboBox1.SelectedValue)
        End If
        DataGridView2.ClearSelection()
    End Sub

    ''' <summary>
    ''' Always produces three label/value rows: clients, appointments and revenue. Clients are
    ''' matched by campaign id, and their IDs then filter the other two tables.
    ''' </summary>
    Sub scriviDettagliCampagna(dgv As DataGridView, idCampagna As Integer)

        Dim dtDett As New DataTable
        dtDett.Columns.Add("Analisi")
        dtDett.Columns.Add("Valore")

        'clienti iscritti
        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim cc As New Cliente With {.Centro = CentroUtente}
            dtPublic._dtClientiPublic = cc.RestituisciDTconEliminati
        End If
        ' DEL is compared as the text 'False', so only rows not marked deleted are counted.
        Dim ris = dtPublic._dtClientiPublic.Select("DEL='False' AND idCampagna='" & idCampagna & "'")
        dtDett.Rows.Add("Clienti registrati", ris.Length)

        ' Builds two OR filters over the same client IDs, one per target column name. For clients
        ' 3 and 7, selClienti becomes "Cliente = '3' OR Cliente='7'".
        Dim selClienti As String = ""
        Dim selAcq As String = ""
        For Each rr In ris
            If selClienti <> "" Then
                selClienti = selClienti & " OR Cliente='" & rr("ID") & "'"
            Else
                selClienti = "Cliente = '" & rr("ID") & "'"
            End If
            If selAcq <> "" Then
                selAcq = selAcq & " OR ID_Cliente='" & rr("ID") & "'"
            Else
                selAcq = "ID_Cliente = '" & rr("ID") & "'"
            End If
        Next

        'appuntamenti
        If selClienti <> "" Then
            If IsNothing(dtPublic._dtAppPublic) Then
                dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT
            End If
            ' A row counts only if its ID equals its own idApp value and its Cliente is one of the
            ' campaign's clients.
            Dim rapp = dtPublic._dtAppPublic.Select("ID=idApp AND (" & selClienti & ")")
            dtDett.Rows.Add("Appuntamenti presi", rapp.Length)
        Else
            dtDett.Rows.Add("Appuntamenti presi", 0)
        End If

        'incassi generati
        If selAcq <> "" Then
            If IsNothing(dtPublic._DtAcqPublic) Then
                dtPublic._DtAcqPublic = New Acq().ReturnDTTot
            End If
            ' Keeps purchases of those clients that are not deleted and have an empty idAcq.
            Dim rincassi = dtPublic._DtAcqPublic.Select("idAcq='' AND DEL='False' AND (" & selAcq & ")")
            Dim tot As Decimal = 0
            For Each rr In rincassi
                ' Adds VAT to each line's total. For example, Totale 100 with IVA 22 adds 100 ×
                ' 1.22 = 122.
                tot += rr("Totale") * (1 + (rr("IVA") / 100))
            Next
            dtDett.Rows.Add("Incassi generati", SimboloValuta & FormatNumber(tot, 2))
        Else
            dtDett.Rows.Add("Incassi generati", SimboloValuta & FormatNumber(0, 2))
        End If


        dgv.DataSource = dtDett
    End Sub

    Private Sub stampaButton_Click(sender As Object, e As EventArgs) Handles stampaButton.Click
        ' An empty details grid means no campaign was analysed, so there is nothing to export.
        If DataGridView2.RowCount = 0 Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel File (*.xlsx)|*.xlsx"
        sfd.FilterIndex = 1
        If sfd.ShowDialog() = DialogResult.OK Then
            Try
                'forzo
                Dim fi As New IO.FileInfo(sfd.FileName)

                ' Deleting an existing file makes ExcelPackage start a fresh workbook instead of
                ' opening the old one.
                If fi.Exists Then fi.Delete()

                Using ePP As ExcelPackage = New ExcelPackage(fi)
                    Dim ws As ExcelWorksheet = ePP.Workbook.Worksheets.Add("Sheet1")
                    ws.PrinterSettings.Orientation = eOrientation.Landscape
                    ws.PrinterSettings.FitToWidth = 1

                    Dim dt As New DataTable
                    Dim ccntr As Integer = 0
                    For Each cl As DataGridViewColumn In DataGridView2.Columns
                        If cl.Visible = True And cl.Name <> "DEL" And cl.Name <> "MOD" And cl.Name <> "CAN" And cl.Name <> "CAR" And cl.Name <> "SCAR" Then
                            dt.Columns.Add(cl.HeaderText)
                            ccntr += 1
                        End If
                    Next

                    For Each row As DataGridViewRow In DataGridView2.Rows
                        Dim cellCntr As Integer = 0
                        ' The upper bound is ccntr - 1, so the array holds exactly ccntr values.
                        Dim vals(CInt(ccntr - 1)) As String
                        For Each cell As DataGridViewCell In row.Cells
                            If DataGridView2.Columns(cell.ColumnIndex).Visible = True And DataGridView2.Columns(cell.ColumnIndex).Name <> "DEL" And DataGridView2.Columns(cell.ColumnIndex).Name <> "MOD" And DataGridView2.Columns(cell.ColumnIndex).Name <> "CAN" And DataGridView2.Columns(cell.ColumnIndex).Name <> "CAR" And DataGridView2.Columns(cell.ColumnIndex).Name <> "SCAR" Then
                                ' FormattedValue exports the text as the grid displays it, such as
                                ' the currency-formatted revenue.
                                vals(cellCntr) = cell.FormattedValue
                                cellCntr += 1
                            End If
                        Next
                        dt.Rows.Add(vals)
                    Next

                    ' The header row goes in row 1 and the data starts at row 2, which is why the
                    ' body range below begins at row 2.
                    ws.Cells("A1").LoadFromDataTable(dt, True)
                    ws.Cells.AutoFitColumns()
                    'assegno stile
                    Using headerRange As ExcelRange = ws.Cells(1, 1, 1, ccntr)
                        headerRange.Style.Font.Bold = True
                        headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                        headerRange.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                        headerRange.Style.Font.Color.SetColor(Color.White)
                    End Using
                    Using bodyRange As ExcelRange = ws.Cells(2, 1, DataGridView2.RowCount + 1, ccntr)
                        bodyRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        bodyRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using
                    ws.Cells.AutoFitColumns()

                    ePP.Save()
                End Using


                Dim stDocPath As Object = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", fi.Name), vbYesNo Or vbInformation)
                If stDocPath = MsgBoxResult.Yes Then
                    Process.Start(fi.FullName)
                End If
            Catch ex As Exception
                ' Any failure while writing, saving or opening the file ends up here and is shown
                ' to the user.
                MsgBox("Failed to export to Excel. Original error: " + ex.Message)

            End Try
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ApriForm(graficoCampagna, Home)
    End Sub
End Class
