Option Compare Text
''' <summary>
''' Product list of the centre, filtered by the text typed. The rows come from _dtProd, which
''' NuovoProdotto and ModificaProdotto reload before calling Ricerca.
''' </summary>
Public Class RicercaProdotto
    ''' <summary>
    ''' Cached product table. Nothing means the next Ricerca must reload it from the database.
    ''' </summary>
    Friend _dtProd As DataTable

    Private Modifica As New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .Text = "Modifica", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private CaricoCol As New DataGridViewButtonColumn With {.Name = "CAR", .HeaderText = "", .Text = "Carico", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private Elimina As New DataGridViewButtonColumn With {.Name = "CAN", .HeaderText = "", .Text = "Elimina", .FillWeight = 50, .UseColumnTextForButtonValue = True}

    Friend Sub Ricerca() Handles NomeText.KeyUp, MyBase.Load
        Try
            ' Queries the database only when the cache is empty. Typing afterwards filters the
            ' cached rows without a new query.
            If IsNothing(_dtProd) Then _dtProd = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetPerFilter.Tables(0)
            ' The button columns are added again after each binding, so they are cleared first.
            DataGridView1.Columns.Clear()
            Dim testo As String = EscapeLike(NomeText.Text)
            ' The filter uses whichever columns exist. Descrizione is always searched, Codice and
            ' codbarre only when present, all inside one pair of parentheses so the DEL test
            ' applies to the whole group. With "ab" and all columns present this gives
            ' (Descrizione LIKE '%ab%' OR Codice LIKE '%ab%' OR codbarre LIKE '%ab%') AND DEL =
            ' 'False'.
            Dim filtro As String = "(Descrizione LIKE '%" & testo & "%'"
            If _dtProd.Columns.Contains("Codice") Then filtro &= " OR Codice LIKE '%" & testo & "%'"
            If _dtProd.Columns.Contains("codbarre") Then filtro &= " OR codbarre LIKE '%" & testo & "%'"
            filtro &= ")"
            ' Products flagged as deleted are left out whenever the table has the DEL column.
            If _dtProd.Columns.Contains("DEL") Then filtro &= " AND DEL = 'False'"
            Dim dt As DataTable = _dtProd.Clone
            ' The matching rows are imported into an empty copy of the schema, sorted by
            ' Descrizione.
            For Each r As DataRow In _dtProd.Select(filtro, "Descrizione")
                dt.ImportRow(r)
            Next
            DataGridView1.DataSource = dt
            ' Each column is hidden only if it exists, so a table lacking one of them does not
            ' throw.
            For Each nome As String In {"ID", "DEL", "Centro", "id_Fornitore", "messMag", "qtaMag"}
                If DataGridView1.Columns.Contains(nome) Then DataGridView1.Columns(nome).Visible = False
            Next
            ' Prices show two decimals followed by the currency symbol, so 12.5 is displayed as
            ' 12.50 with the symbol after it.
            DataGridView1.Columns("PrezzoVendita").DefaultCellStyle.Format = "0.00" & ModuloImpostazioni.SimboloValuta
            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(CaricoCol)
            DataGridView1.Columns.Add(Elimina)
            DataGridView1.ClearSelection()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
        ' Here the clicked button is recognised by column name rather than by index.
        Dim nomeCol As String = DataGridView1.Columns(e.ColumnIndex).Name
        If nomeCol = "MOD" Then
            Dim frm As New ModificaProdotto
            ' The ID is set before the form opens, and its data is loaded and shown after
            ' ApriForm.
            frm.ID = id
            ApriForm(frm, Home)
            frm.Pr.CaricaDati(id)
            frm.RiempiCampi()
        ElseIf nomeCol = "CAR" Then
            ' Carico is one shared form. After it opens, the product is selected in its combo and
            ' its data are loaded into it.
            ApriForm(Carico, Home)
            Carico.ComboBox1.SelectedValue = id
            Carico.pr.CaricaDati(id)
            Carico.RiempiCampi()
        ElseIf nomeCol = "CAN" Then
            Dim r = MsgBox("Vuoi eliminare il prodotto " & DataGridView1.Rows(e.RowIndex).Cells("Descrizione").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If r <> MsgBoxResult.Yes Then Exit Sub
            ' Products stay in the table for the sales that refer to them; only the flag is set.
            Dim cmd As New SqlServerCe.SqlCeCommand("UPDATE Prodotto SET DEL='True' WHERE ID=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@id", id)
            Dim q As New SQLQuery
            q.EseguiNonQuery(cmd)
            ' Both the shared product table and this form's cache are dropped, so they are rebuilt
            ' from the database and the product no longer appears.
            dtPublic._DtProdPublic = Nothing
            _dtProd = Nothing
            ' Reloads the cache from the database and reapplies the current filter text.
            Ricerca()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' NuovoProdotto opens as a child of Home through ApriForm.
        ApriForm(NuovoProdotto, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
