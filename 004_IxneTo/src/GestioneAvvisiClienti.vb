Option Compare Text
''' <summary>
''' Client notices: the clients to call back when a slot for the treatments they asked for frees up.
''' AddAvvisoCliente and addAvvisoAlternative add them and refresh this list when it is open.
''' </summary>
Public Class GestioneAvvisiClienti

    ''' <summary>
    ''' The handler has no arguments so the combo box and the grid can call it to rebuild the list
    ''' after every change.
    ''' </summary>
    Friend Sub GestioneAvvisiClienti_Load() Handles MyBase.Load
        ' With no choice made yet, index 0 is selected, so the first load shows only the notices
        ' not yet handled.
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 0
        Dim dt As DataTable = New AvvisoCliente().ReturnDTInner("")
        ' Clone copies only the columns. The rows are then imported sorted by Data, so the grid
        ' shows that order.
        Dim lista As DataTable = dt.Clone
        ' Index 0 keeps the notices not yet handled.
        For Each r As DataRow In dt.Select(If(ComboBox1.SelectedIndex = 0, "Stato <> 'Gestito'", ""), "Data")
            lista.ImportRow(r)
        Next
        ' The columns are cleared before each rebind; otherwise the GES and DEL button columns
        ' would be added again on every reload.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = lista
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("BLOG").Visible = False
        DataGridView1.Columns("aggiuntaDate").HeaderText = "Aggiunto il"
        DataGridView1.Columns("Data").HeaderText = "Dal giorno"
        DataGridView1.Columns("data_a").HeaderText = "Al giorno"
        For Each c As String In {"aggiuntaDate", "Data", "data_a"}
            DataGridView1.Columns(c).DefaultCellStyle.Format = "d"
        Next
        DataGridView1.Columns("Dalle").DefaultCellStyle.Format = "HH:mm"
        DataGridView1.Columns("Alle").DefaultCellStyle.Format = "HH:mm"
        ' The button columns are added after binding, so they sit after all the data columns.
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "GES", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Gestito"})
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Elimina"})
        DataGridView1.ClearSelection()
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        GestioneAvvisiClienti_Load()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A click on the header row has index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The id comes from the hidden ID column of the clicked row.
        Dim id As Integer = DataGridView1("ID", e.RowIndex).Value
        If e.ColumnIndex = DataGridView1.Columns("GES").Index Then
            Call New AvvisoCliente().updateStato(id)
        ElseIf e.ColumnIndex = DataGridView1.Columns("DEL").Index Then
            If funzioni_pubbliche.MsgBox("Sei sicuro di voler eliminare l'elemento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Call New AvvisoCliente().Delete(id)
        Else
            ' A click on any data cell ends here without reloading.
            Exit Sub
        End If
        ' After a change the list is rebuilt. Under index 0 a notice marked handled drops out at
        ' once.
        GestioneAvvisiClienti_Load()
    End Sub

    Private Sub AggiungiButton_Click(sender As Object, e As EventArgs) Handles AggiungiButton.Click
        Using frm As New AddAvvisoCliente
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub GiornataButton_Click(sender As Object, e As EventArgs) Handles GiornataButton.Click
        Using frm As New addAvvisoAlternative
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
