Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' Receipt register: one year's receipts of the centre, with their total; a receipt can be opened
''' or deleted.
''' </summary>
Public Class RegistroScontrini

    ''' <summary>
    ''' Runs on load and on the button, so the grid always shows the year set in DateTimePicker1.
    ''' Only the picker's year is used; its month and day play no part in the query.
    ''' </summary>
    Private Sub Button1_Click() Handles Button1.Click, MyBase.Load
        DataGridView1.DataSource = New Scontrino With {.Centro = CentroUtente}.VisualizzaFattureInDS(DateTimePicker1.Value.Year).Tables(0)
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("ModalitàPagamento").HeaderText = "Pagamento"
        DataGridView1.Columns("TotaleFattura").HeaderText = "Totale"
        DataGridView1.Columns("ImpostaIVA").HeaderText = "IVA"
        DataGridView1.Columns("TotaleFattura").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns("ImpostaIVA").DefaultCellStyle.Format = "C2"
        ' The total is summed from the grid's TotaleFattura column after binding, so it covers
        ' exactly the rows shown. It is formatted to two decimals and followed by the currency
        ' symbol.
        TotaleText.Text = FormatNumber(SommaColonnaDGV(DataGridView1, "TotaleFattura"), 2) & " " & SimboloValuta
    End Sub

    Private Sub ApriButton_Click() Handles ApriButton.Click, DataGridView1.CellDoubleClick
        ' Opening needs exactly one selected row; with none or several, nothing happens. A
        ' double-click on a cell also comes here.
        If DataGridView1.SelectedRows.Count <> 1 Then Exit Sub
        ' The query reads only the stored PDF column of the selected receipt's ID. It goes through
        ' the command form of VisualizzaFattureInDS.
        Dim cmd As New SqlCeCommand("SELECT PDF FROM Fattura WHERE ID=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", DataGridView1.SelectedRows(0).Cells("ID").Value)
        Dim dt As DataTable = New Scontrino().VisualizzaFattureInDS(cmd).Tables(0)
        ' A missing row or a null PDF column leaves nothing to open.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Exit Sub
        ' The receipt is stored as the text written by Scontrino.CreaFileScontrino.
        Dim file As String = IO.Path.GetTempFileName() & ".txt"
        ' The stored bytes are written unchanged. The ".txt" suffix lets Process.Start hand the
        ' path to the program associated with text files.
        IO.File.WriteAllBytes(file, dt.Rows(0)(0))
        Process.Start(file)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Deleting accepts any number of selected rows. One confirmation covers them all, and then
        ' each row's ID is deleted in turn.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox("Sei sicuro di voler eliminare gli scontrini selezionati?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim s As New Scontrino
        For Each r As DataGridViewRow In DataGridView1.SelectedRows
            s.EliminaFatturaDB(r.Cells("ID").Value)
        Next
        ' Reloads the grid and the total through the same handler used on load.
        Button1_Click()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
