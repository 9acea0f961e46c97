Option Compare Text
''' <summary>
''' The centre's open commitments: add, mark as done, delete. Home lists the ones due at start-up.
''' </summary>
Public Class impegni

    Private Sub impegni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Carica()
    End Sub

    Friend Sub Carica()
        ' The ESE and DEL button columns are added on each load, so they are cleared first to
        ' avoid duplicates.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = New impegno().returnImpegni()
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("eseguito").Visible = False
        DataGridView1.Columns("data").HeaderText = "Data"
        ' "d" shows the short date only, without the time.
        DataGridView1.Columns("data").DefaultCellStyle.Format = "d"
        DataGridView1.Columns("data").FillWeight = 40
        DataGridView1.Columns("impegno").HeaderText = "Impegno"
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "ESE", .HeaderText = "", .FillWeight = 40, .UseColumnTextForButtonValue = True, .Text = "Eseguito"})
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .FillWeight = 40, .UseColumnTextForButtonValue = True, .Text = "Elimina"})
        DataGridView1.ClearSelection()
    End Sub

    Private Sub AggiungiButton_Click(sender As Object, e As EventArgs) Handles AggiungiButton.Click
        ' A blank or all-space description is refused, and the list is left unchanged.
        If TextBox1.Text.Trim = "" Then
            funzioni_pubbliche.MsgBox("Attenzione: descrivere l'impegno", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Only the date part of the picker is stored, so the time of day never affects the due
        ' date.
        Call New impegno(TextBox1.Text.Trim, DateTimePicker1.Value.Date).addTodb()
        TextBox1.Clear()
        Carica()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicks on the header row, which has index -1, are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1("id", e.RowIndex).Value
        ' Columns are matched by their index, so a click on a data cell reaches the final Else.
        If e.ColumnIndex = DataGridView1.Columns("ESE").Index Then
            Call New impegno().checkEseguito(id, True)
        ElseIf e.ColumnIndex = DataGridView1.Columns("DEL").Index Then
            If funzioni_pubbliche.MsgBox("Sei sicuro di voler eliminare l'elemento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Call New impegno().delete(id)
        Else
            ' A click on a data cell does nothing and does not reload the grid.
            Exit Sub
        End If
        ' Reached only after a mark or a confirmed delete, so the grid shows the new state.
        Carica()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
