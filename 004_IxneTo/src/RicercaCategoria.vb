Option Compare Text
''' <summary>
''' Treatment categories of the centre. A category is renamed, with its maximum discount, through
''' ModificaDialog: var and var2 carry the name and the discount to the dialog and back.
''' </summary>
Public Class RicercaCategoria
    ''' <summary>
    ''' Category name exchanged with ModificaDialog. It is set before the dialog is shown and read
    ''' back after OK.
    ''' </summary>
    Friend var As String = ""
    ''' <summary>
    ''' Maximum discount exchanged the same way. It is 100 when the row has no value.
    ''' </summary>
    Friend var2 As Integer = 0

    Private Modifica As New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .Text = "Modifica", .FillWeight = 30, .UseColumnTextForButtonValue = True}
    Private Elimina As New DataGridViewButtonColumn With {.Name = "CAN", .HeaderText = "", .Text = "Elimina", .FillWeight = 30, .UseColumnTextForButtonValue = True}

    Friend Sub Cerca() Handles NomeText.KeyUp, MyBase.Load
        Try
            ' Clearing first means the grid holds a single copy of the two button columns after
            ' every search.
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = New CategoriaTrattamento().DT(NomeText.Text)
            For Each col As DataGridViewColumn In DataGridView1.Columns
                ' Only Nome and scontomax stay visible. ID stays bound but hidden, so the click
                ' handler can still read it. Option Compare Text makes these name tests ignore
                ' case.
                col.Visible = (col.Name = "Nome" Or col.Name = "scontomax")
            Next
            DataGridView1.Columns("scontomax").HeaderText = "Sconto massimo (%)"
            ' The discount column is shown only when the discount module is active. The header
            ' text is set regardless.
            DataGridView1.Columns("scontomax").Visible = LockPremium.moduloScontoMax
            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(Elimina)
            DataGridView1.ClearSelection()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Header clicks have row index -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
        ' The clicked button is told apart by comparing with the column indexes of MOD and CAN.
        ' Clicks on data cells match neither and do nothing.
        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            var = DataGridView1.Rows(e.RowIndex).Cells("Nome").Value
            var2 = 100
            ' A null scontomax keeps the default of 100 in the dialog.
            If Not IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("scontomax").Value) Then var2 = DataGridView1.Rows(e.RowIndex).Cells("scontomax").Value
            ' Cancelling, or a name left blank after trimming, changes nothing.
            If ModificaDialog.ShowDialog() <> DialogResult.OK OrElse Trim(var) = "" Then Exit Sub
            Dim cat As New CategoriaTrattamento(Trim(var), CentroUtente, id)
            cat.scontomax = var2
            ' The category is saved under the same id, and the list is reloaded with the current
            ' filter text.
            cat.Update(id)
            Cerca()
        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then
            Dim cat As New CategoriaTrattamento
            ' A category that still has treatments attached is refused before any confirmation is
            ' asked.
            If cat.NTrattamentiAllegati(id) > 0 Then
                MsgBox("Impossibile eliminare la categoria: ci sono trattamenti collegati", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If MsgBox("Vuoi eliminare la categoria " & DataGridView1.Rows(e.RowIndex).Cells("Nome").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            ' The row is removed through DeleteLogico, and the reload drops it from the list.
            cat.DeleteLogico(id)
            Cerca()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The quick-add popup closes itself when it loses focus; the list is reloaded then.
        If FunzioniFormMDI.VerificaFormAperto("AddCategoria") Then Exit Sub
        ' The list reloads when the popup closes, so a category added there shows at once.
        AddHandler AddCategoria.FormClosed, Sub() Cerca()
        ' The popup opens at the mouse pointer, in screen coordinates.
        AddCategoria.Location = MousePosition
        AddCategoria.Show()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
