' Lists the animals whose DEL is 'False' in a grid, with edit and delete buttons on each row. The
' full set is held in dtanimal, and Ricerca filters copies of it without ever changing it. Edit
' opens aggiungianimale already filled in from the clicked row. Delete reloads dtanimal from the
' database and then reruns Ricerca, so the current filter still applies.
Option Compare Text
Public Class RicercaAnimali
    Friend dtanimal As New DataTable
    ''' <summary>
    ''' Both button columns are kept in fields so that Ricerca can add them again after it clears
    ''' the grid's columns.
    ''' </summary>
    Private modcolumn As New DataGridViewButtonColumn() With {.Name = "mod", .HeaderText = "", .FillWeight = 30, .UseColumnTextForButtonValue = True, .Text = "Modifica"}
    Private delcolumn As New DataGridViewButtonColumn() With {.Name = "elimina", .HeaderText = "", .FillWeight = 30, .UseColumnTextForButtonValue = True, .Text = "Elimina"}

    Private Sub RicercaAnimali_Load(sender As Object, e As EventArgs) Handles Me.Load
        CaricaInComboBox.CaricaClientiCombo(ComboBox1, True)

        dtanimal = New animale().returndtMoreInfo("animali.DEL='False'")
        DataGridView1.DataSource = dtanimal
        DataGridView1.Columns.Add(modcolumn)
        DataGridView1.Columns.Add(delcolumn)
        formattadgv()
    End Sub
    ''' <summary>
    ''' This indexes columns by name, so the bound table must contain id, id_cliente, razza, DEL,
    ''' Razza1 and Padrone.
    ''' </summary>
    Private Sub formattadgv()
        With DataGridView1
            .Columns("id").Visible = False
            .Columns("id_cliente").Visible = False
            .Columns("razza").Visible = False
            .Columns("DEL").Visible = False
            .Columns("Razza1").HeaderText = "Razza"
            .Columns("Razza1").FillWeight = 50
            .Columns("Padrone").FillWeight = 50
        End With
    End Sub
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Friend Sub Ricerca() Handles CognomeText.KeyUp
        Try
            Dim str As String = ""
            ' Index 0 is never used as a client filter.
            If ComboBox1.SelectedIndex > 0 Then
                ' The client is joined with OR, so a row matches by name prefix or by owner. For
                ' example, text "Fi" with client 7 gives "nome like 'Fi%' OR id_cliente='7'".
                str = " OR id_cliente='" & CStr(ComboBox1.SelectedValue) & "' "
            End If
            Dim rows() As DataRow = dtanimal.Select("nome like '" & EscapeLike(Trim(CognomeText.Text)) & "%'" & str)
            ' Clone copies only the schema and ImportRow copies the matching rows, so dtanimal
            ' stays whole for later searches.
            Dim dt As DataTable = dtanimal.Clone()
            For Each row As DataRow In rows
                dt.ImportRow(row)
            Next

            ' Clearing also removes the button columns, so they are added again after binding to
            ' keep them last, and the formatting is applied again.
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = dt
            DataGridView1.Columns.Add(modcolumn)
            DataGridView1.Columns.Add(delcolumn)
            formattadgv()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ApriForm(aggiungianimale, Home)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns.Item("mod").Index Then
            'Mod
            Dim mod_aggAnimale As New aggiungianimale
            ' The edit flag and the id are set before the form is opened.
            mod_aggAnimale.edit = True
            mod_aggAnimale.idDaMod = DataGridView1.Item("id", e.RowIndex).Value
            ApriForm(mod_aggAnimale, Home)

            mod_aggAnimale.NomeText.Text = DataGridView1.Item("nome", e.RowIndex).Value
            mod_aggAnimale.razzaComboBox.SelectedValue = DataGridView1.Item("razza", e.RowIndex).Value

            mod_aggAnimale.ComboBox1.SelectedValue = DataGridView1.Item("id_cliente", e.RowIndex).Value   'anzichè seleziona idcliente
            ' The dash-separated parts of the text go to day, month and year in that order.
            If DataGridView1.Item("DataTxt", e.RowIndex).FormattedValue <> "" Then
                mod_aggAnimale.GiornoText.Text = CStr(DataGridView1.Item("DataTxt", e.RowIndex).FormattedValue).Split("-")(0)
                mod_aggAnimale.MeseText.Text = CStr(DataGridView1.Item("DataTxt", e.RowIndex).FormattedValue).Split("-")(1)
                mod_aggAnimale.AnnoText.Text = CStr(DataGridView1.Item("DataTxt", e.RowIndex).FormattedValue).Split("-")(2)
            End If

        ElseIf e.ColumnIndex = DataGridView1.Columns.Item("elimina").Index Then
            'cancella
            Dim risp = MsgBox("Sei sicuro di voler eliminare l'animale?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If risp = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                'elimino
                Dim bl As New animale
                bl.delete(DataGridView1.Item("id", e.RowIndex).Value)
                'ricarico dt
                dtanimal = New animale().returndtMoreInfo("animali.DEL='False'")
                Ricerca()
            End If

        End If
    End Sub
End Class
