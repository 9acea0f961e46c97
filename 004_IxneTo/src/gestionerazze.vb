' Form that lists the breeds not marked deleted, with a prefix search box and Modifica and Elimina
' button columns. dtSearch holds the full unfiltered list, and TextBox1_KeyUp filters it into a
' copy and rebinds the grid. The add, edit and delete paths reload dtSearch before calling
' TextBox1_KeyUp. Modifica opens aggiungi_razza in edit mode, and Elimina deletes a breed only
' when no animal that is not deleted refers to it.
Option Compare Text
Public Class gestionerazze
    Friend dtSearch As DataTable = (New razza).dt("DEL = 'False'")
    Dim modcolumn As New DataGridViewButtonColumn With {.Name = "mod", .HeaderText = "", .FillWeight = 30, _
                                                        .UseColumnTextForButtonValue = True, .Text = "Modifica"}
    Dim delcolumn As New DataGridViewButtonColumn With {.Name = "elimina", .HeaderText = "", .FillWeight = 30, _
                                                        .UseColumnTextForButtonValue = True, .Text = "Elimina"}
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FunzioniFormMDI.ApriForm(aggiungi_razza, Home)
    End Sub

    Private Sub gestionerazze_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = dtSearch
        formattadgv()
    End Sub

    Private Sub formattadgv()
        ' The bound table must contain id and DEL columns, or this line throws.
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("DEL").Visible = False
        ' The button columns are added after binding, so they sit after the data columns. The same
        ' two column objects are added again after each rebind.
        DataGridView1.Columns.Add(modcolumn)
        DataGridView1.Columns.Add(delcolumn)

    End Sub

    Friend Sub TextBox1_KeyUp() Handles TextBox1.KeyUp
        Try
            ' This is a prefix match: doubling quotes turns D'A into the filter nome like 'D''A%'.
            Dim datarowfiltered As DataRow() = dtSearch.Select("nome like '" & Trim(TextBox1.Text).Replace("'", "''") & "%'")

            Dim dtFiltered As DataTable = dtSearch.Clone
            For Each row As DataRow In datarowfiltered
                dtFiltered.ImportRow(row)
            Next

            ' Clearing the columns drops the button columns, so formattadgv can add them again
            ' without making duplicates.
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = dtFiltered
            formattadgv()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns("mod").Index Then
            Dim frm As New aggiungi_razza With {.iddamod = CInt(DataGridView1("id", e.RowIndex).Value), .edit = True}
            FunzioniFormMDI.ApriForm(frm, Home)
            ' The current name is put into the form's text box so the user edits the existing
            ' value.
            frm.TextBox1.Text = DataGridView1("nome", e.RowIndex).Value

        ElseIf e.ColumnIndex = DataGridView1.Columns("elimina").Index Then
            Dim animalidb As New animale
            Dim dt As DataTable = animalidb.returndt("")

            ' The razza column of the animal table is compared with this breed's id.
            Dim dra As DataRow() = dt.Select("DEL='False' AND razza='" & DataGridView1("id", e.RowIndex).Value & "'")

            If dra.Length > 0 Then
                MsgBox("Attenzione: non è possibile eliminare la razza poichè risultano registrati animali appartenenti ad essa", _
                       MsgBoxStyle.OkOnly)
                Return
            End If

            Dim mess = MsgBox("Sei sicuro di voler eliminare la razza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If mess = MsgBoxResult.Yes Then
                Dim db As New razza
                db.delete(CInt(DataGridView1("id", e.RowIndex).Value))
                ' dtSearch is reloaded so the deleted breed is dropped from the unfiltered list
                ' before the current filter is applied again.
                dtSearch = (New razza).dt("DEL = 'False'")
                TextBox1_KeyUp()
            End If
        End If
    End Sub
End Class
