Option Compare Text
''' <summary>
''' List of the centre's promotions, with their editing (data, price and the quantities of the linked
''' treatments and products) and deletion.
''' </summary>
Public Class VisualizzaPromo
    ''' <summary>
    ''' The ID of the promotion loaded in GroupBox1, with 0 for none. SalvaButton saves to it, and
    ''' Elimina resets it when that promotion is deleted.
    ''' </summary>
    Private idInModifica As Integer = 0

    Private Sub VisualizzaPromo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cerca()
    End Sub

    ''' <summary>
    ''' Reloads the list, keeping the promotions whose name starts with the search text. The price
    ''' is shown with VAT.
    ''' </summary>
    Friend Sub Cerca() Handles TextBox1.TextChanged
        ' Every keystroke reads all promotions of the user's centre again and filters them in
        ' memory.
        Dim dt As DataTable = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
        ' Clone copies only the schema, so lista starts empty with the same columns.
        Dim lista As DataTable = dt.Clone
        ' The typed text goes through EscapeLike and gets a trailing %, so an empty box keeps
        ' every row. Rows are sorted by Nome.
        For Each r As DataRow In dt.Select("Nome LIKE '" & EscapeLike(TextBox1.Text) & "%'", "Nome")
            lista.ImportRow(r)
        Next
        lista.Columns.Add("PrezzoIvato", GetType(Decimal))
        For Each r As DataRow In lista.Rows
            ' Prezzo is net of VAT. With 100 and PercIVA 22 the list shows 122.00.
            r("PrezzoIvato") = Math.Round(r("Prezzo") * (1 + PercIVA / 100), 2)
        Next
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = lista
        For Each c As DataGridViewColumn In DataGridView1.Columns
            ' Only these six columns are shown. ID and Prezzo stay bound, so the click handler can
            ' still read ID.
            c.Visible = {"Nome", "Descrizione", "SempreValida", "Validità1", "Validità2", "PrezzoIvato"}.Contains(c.Name)
        Next
        DataGridView1.Columns("SempreValida").HeaderText = "Sempre valida"
        DataGridView1.Columns("Validità1").HeaderText = "Valida dal"
        DataGridView1.Columns("Validità2").HeaderText = "Valida al"
        DataGridView1.Columns("PrezzoIvato").HeaderText = "Prezzo"
        ' A price of 122 is shown as 122.00 followed by SimboloValuta.
        DataGridView1.Columns("PrezzoIvato").DefaultCellStyle.Format = "0.00" & SimboloValuta
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .FillWeight = 60, .UseColumnTextForButtonValue = True, .Text = "Modifica"})
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .FillWeight = 60, .UseColumnTextForButtonValue = True, .Text = "Elimina"})
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1("ID", e.RowIndex).Value
        ' The button indexes are looked up by name, because the buttons come after the bound
        ' columns.
        If e.ColumnIndex = DataGridView1.Columns("DEL").Index Then
            If funzioni_pubbliche.MsgBox("Sei sicuro di voler eliminare l'elemento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Elimina(id)
        ElseIf e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            Modifica(id)
        End If
    End Sub

    Friend Sub Elimina(id As Integer)
        Call New Promo().EliminaPromo(id)
        ' Deleting the promotion being edited closes and empties the edit panel, so no save
        ' targets the removed ID.
        If idInModifica = id Then
            idInModifica = 0
            GroupBox1.Enabled = False
            DataGridView2.DataSource = Nothing
        End If
        Cerca()
    End Sub

    Friend Sub Modifica(id As Integer)
        Dim p As New Promo
        p.CaricaDati(id)
        idInModifica = id
        NomeText.Text = p.Nome
        DescrizioneText.Text = p.Descrizione
        SempreCheckBox.Checked = p.SempreValida
        DateTimePicker1.Value = p.Validità1
        DateTimePicker2.Value = p.Validità2
        ' The same VAT formula as the list is used. SalvaButton takes the VAT back out before
        ' storing.
        PrezzoUpDown.Value = Math.Round(p.Prezzo * (1 + PercIVA / 100), 2)
        CaricaElementi()
        GroupBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Lists the treatments and products linked to the promotion being edited, with their quantity.
    ''' </summary>
    Private Sub CaricaElementi()
        ' Each link row is later read through ID, ID_Oggetto, Prodotto and Qta. Elemento is added
        ' only to show a name.
        Dim dt As DataTable = Promo_Ogg.RecuperaOggettiPromo(idInModifica)
        dt.Columns.Add("Elemento", GetType(String))
        For Each r As DataRow In dt.Rows
            Dim trovati() As DataRow
            ' Prodotto True means ID_Oggetto is a product; otherwise it is a treatment. Each
            ' shared table is loaded only when still empty.
            If r("Prodotto") = True Then
                If IsNothing(_DtProdPublic) Then _DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)
                trovati = _DtProdPublic.Select("ID='" & r("ID_Oggetto") & "'")
                ' An object missing from the table leaves Elemento empty.
                If trovati.Length > 0 Then r("Elemento") = trovati(0)("Descrizione")
            Else
                If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                trovati = _DtTrattPublic.Select("ID='" & r("ID_Oggetto") & "'")
                If trovati.Length > 0 Then r("Elemento") = trovati(0)("Nome")
            End If
        Next
        DataGridView2.Columns.Clear()
        DataGridView2.DataSource = dt
        For Each c As DataGridViewColumn In DataGridView2.Columns
            ' Only Elemento and Qta are shown, and only Qta can be edited. The hidden columns are
            ' still read when saving.
            c.Visible = c.Name = "Elemento" Or c.Name = "Qta"
            c.ReadOnly = c.Name <> "Qta"
        Next
        ' Elemento was added last, so DisplayIndex moves it to the front.
        DataGridView2.Columns("Elemento").DisplayIndex = 0
        DataGridView2.Columns.Add(New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .FillWeight = 60, .UseColumnTextForButtonValue = True, .Text = "Rimuovi"})
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> DataGridView2.Columns("DEL").Index Then Exit Sub
        ' The link is removed at once, without Save. _DtPromoPublic is cleared so later reads
        ' reload it.
        Promo_Ogg.EliminaLegamePromo(CInt(DataGridView2("ID", e.RowIndex).Value))
        _DtPromoPublic = Nothing
        CaricaElementi()
    End Sub

    Private Sub SempreCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SempreCheckBox.CheckedChanged
        DateTimePicker1.Enabled = Not SempreCheckBox.Checked
        DateTimePicker2.Enabled = Not SempreCheckBox.Checked
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        ' An always-valid promotion skips the period check. Equal start and end dates pass.
        If Not SempreCheckBox.Checked AndAlso DateTimePicker2.Value.Date < DateTimePicker1.Value.Date Then
            funzioni_pubbliche.MsgBox("Attenzione: periodo della promozione non valido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' EndEdit commits a Qta still being typed, so the check below reads it.
        DataGridView2.EndEdit()
        For Each row As DataGridViewRow In DataGridView2.Rows
            ' A non-numeric, zero or negative quantity stops the save before anything is written.
            If Not IsNumeric(row.Cells("Qta").Value) OrElse row.Cells("Qta").Value <= 0 Then
                funzioni_pubbliche.MsgBox("Attenzione: inserire quantità valide", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        ' As in AggiungiPromo, the price is stored net of VAT.
        Dim p As New Promo(NomeText.Text, DescrizioneText.Text, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, Math.Round(PrezzoUpDown.Value - CalcolaIvaDaTotale(PrezzoUpDown.Value, PercIVA), 3), SempreCheckBox.Checked, CentroUtente, idInModifica)
        ' When Controllo fails, neither the promotion nor the quantities are written.
        If Not p.Controllo Then Exit Sub
        p.ModificaPromo(idInModifica)
        For Each row As DataGridViewRow In DataGridView2.Rows
            ' Each quantity is keyed by promotion, object and kind. CInt rounds half to even, so
            ' 2.5 is stored as 2.
            Promo_Ogg.UpdateQuantità(idInModifica, row.Cells("ID_Oggetto").Value, row.Cells("Prodotto").Value, CInt(row.Cells("Qta").Value))
        Next
        funzioni_pubbliche.MsgBox("Modifica effettuata con successo!", MsgBoxStyle.Information)
        ' The list is reloaded while the edit panel stays on the same promotion.
        Cerca()
    End Sub

    Private Sub NuovaButton_Click(sender As Object, e As EventArgs) Handles NuovaButton.Click
        ApriForm(AggiungiPromo, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
