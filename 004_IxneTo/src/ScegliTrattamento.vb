' A picker form that lists the centre's treatments, narrows them by name prefix and optionally by
' category, and on double-click copies the chosen treatment into one line of whichever document
' editor is open: the invoice form or the quote form. The Friend field row must already hold the
' index of the target line in that editor's grid. The handler writes into that line, refreshes the
' editor's totals, appends a blank line when the target was the last one, and then closes the
' picker. The full list is loaded once into dtTLocal, and each search binds a filtered copy of it,
' so the master table is never altered. Option Compare Text makes the = and <> string comparisons
' in this file case-insensitive.
Option Compare Text

Public Class ScegliTrattamento
    ''' <summary>
    ''' Index of the editor grid line that the double-click handler fills; it is only read in this
    ''' file.
    ''' </summary>
    Friend row As Integer
    Friend col As Integer
    Friend Scontrino As Boolean
    Private Sub SetLangString() Handles MyBase.Load
    End Sub

    Dim dialog1 As String = My.Resources.sceglipromo_07
    Dim dialog2 As String = My.Resources.sceglipromo_08
    ''' <summary>
    ''' Runs when the form is constructed, before Load, querying the treatments of CentroUtente
    ''' once; cerca always filters this unfiltered table.
    ''' </summary>
    Private dtTLocal As DataTable = New Trattamento With {.Centro = CentroUtente}.RestituisciDataTableTrattamenti
    ''' <summary>
    ''' When FiltroTrattamento is on, the search box sits 5 pixels right of the category combo
    ''' (combo at X=10, width 150 gives X=165); otherwise the hidden combo's spot is reused.
    ''' </summary>
    Friend Sub ScegliTrattamento_Load() Handles MyBase.Load

        DataGridView1.DataSource = dtTLocal

        Formatta()
        If FiltroTrattamento Then
            CaricaInComboBox.CaricaCategorieInComboBox(CategoriaTrattCombo, False, True, False)
        End If
        CategoriaTrattCombo.Visible = FiltroTrattamento
        If FiltroTrattamento Then
            TextBox1.Location = New Point With {.X = CategoriaTrattCombo.Location.X + CategoriaTrattCombo.Size.Width + 5, .Y = CategoriaTrattCombo.Location.Y}
        Else
            TextBox1.Location = New Point With {.X = CategoriaTrattCombo.Location.X, .Y = CategoriaTrattCombo.Location.Y}
        End If
    End Sub
    ''' <summary>
    ''' Must run after every rebind, because cerca clears the columns and the regenerated ones come
    ''' back visible and unformatted.
    ''' </summary>
    Private Sub Formatta()
        With DataGridView1
            .Columns("ID").Visible = False
            .Columns("ItemPrenotabili").Visible = False
            .Columns("Centro").Visible = False
            .Columns("ORDINE").Visible = False
            .Columns("Super").Visible = False
            .Columns("CatID").Visible = False
            .Columns("scontomax").Visible = False
            ' The custom format appends the currency symbol as a literal, so 12.5 shows as 12.50
            ' followed by the symbol.
            .Columns("Prezzo").DefaultCellStyle.Format = "0.00" & SimboloValuta
            ' Under fill sizing this gives Nome twice the default weight of 100.
            .Columns("Nome").FillWeight = 200
        End With
        TranslateDGV()
    End Sub
    Private Sub TranslateDGV()
        Dim ColumnNome As String = My.Resources.sceglipromo_09
        Dim ColumnCat As String = My.Resources.sceglipromo_10
        Dim ColumnDurata As String = My.Resources.sceglipromo_11
        Dim ColumnPrezzo As String = My.Resources.sceglipromo_12
        With DataGridView1
            .Columns("Nome").HeaderText = ColumnNome
            .Columns("Categoria").HeaderText = ColumnCat
            .Columns("Durata").HeaderText = ColumnDurata
            .Columns("Prezzo").HeaderText = ColumnPrezzo

        End With
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim RowSelezionata As Integer = e.RowIndex
        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If RowSelezionata < 0 Then
            Exit Sub
        End If

        ' The invoice editor is checked first, so it wins when both editors are open.
        If VerificaFormAperto("NuovaFattura") = True Then
            'INSERIMENTO LINEE SCONTRINO
            'INSERIMENTO LINEE SCONTRINO
            'INSERIMENTO LINEE SCONTRINO
            With My.Forms.NuovaFattura.DataGridView1
                ' Grid1 column indexes are found by header text, so the loop below does not depend
                ' on column order.
                Dim indexcolonnadesc As Integer = TrovaIndexColumnSourceGrid(My.Forms.NuovaFattura.Grid1, My.Resources.nuovafattura_46)
                Dim indexcolonnaTP As Integer = TrovaIndexColumnSourceGrid(My.Forms.NuovaFattura.Grid1, "")
                Dim indexcolonnaIDpromo As Integer = TrovaIndexColumnSourceGrid(My.Forms.NuovaFattura.Grid1, "idPromo")
                'Inserimento automatico promozione e ricerca membership
                For riga As Integer = 1 To My.Forms.NuovaFattura.Grid1.Rows.Count - 1
                    ' A Grid1 row matches when column 3 holds the chosen treatment's ID, its type
                    ' cell equals sceglipromo_15 and its description contains sceglipromo_16; And
                    ' evaluates all three terms.
                    If DataGridView1.Item("ID", e.RowIndex).Value = My.Forms.NuovaFattura.Grid1.Item(riga, 3).Value And My.Forms.NuovaFattura.Grid1.Item(riga, indexcolonnaTP).Value = My.Resources.sceglipromo_15 And My.Forms.NuovaFattura.Grid1.Item(riga, indexcolonnadesc).Value.ToString.Contains(My.Resources.sceglipromo_16) Then
                        Dim promoinfattura As String = My.Forms.NuovaFattura.Grid1.Item(riga, indexcolonnadesc).Value.ToString
                        Dim v = MsgBox(My.Resources.sceglipromo_13 & promoinfattura & My.Resources.sceglipromo_14, vbYesNo + vbQuestion)
                        ' Yes passes the idPromo of every Grid1 row with the same description to
                        ' SetIDpromo and re-runs the customer handler; No closes the picker
                        ' without inserting anything.
                        If v = vbYes Then
                            For promoaggiuntacondn As Integer = 1 To My.Forms.NuovaFattura.Grid1.Rows.Count - 1
                                If promoinfattura = My.Forms.NuovaFattura.Grid1.Item(promoaggiuntacondn, indexcolonnadesc).Value Then
                                    Dim trovaappuntamento As New Appuntamento
                                    trovaappuntamento.SetIDpromo(My.Forms.NuovaFattura.Grid1.Item(promoaggiuntacondn, indexcolonnaIDpromo).Value, 0)
                                End If
                            Next
                            My.Forms.NuovaFattura.ClienteCombo_SelectedIndexChanged()
                        Else
                            Me.Close()
                            Exit Sub
                        End If

                    End If
                Next
                'RICERCA SCONTO CLIENTE SE ATTIVATA QUESTA OPZIONE
                'RICERCA SCONTO CLIENTE SE ATTIVATA QUESTA OPZIONE
                'RICERCA SCONTO CLIENTE SE ATTIVATA QUESTA OPZIONE
                If .Item("Prezzo", row).Value = Nothing And .Item("Descrizione", row).Value = Nothing Then
                    .Rows.Add()
                End If
                .Item("Descrizione", row).Value = DataGridView1.Item("Nome", e.RowIndex).Value
                .Item("Prezzo", row).Value = DataGridView1.Item("Prezzo", e.RowIndex).Value
                ' prezzoListino keeps the list price even when a customer price replaces Prezzo
                ' below.
                .Item("prezzoListino", row).Value = DataGridView1.Item("Prezzo", e.RowIndex).Value
                .Item("scontospec", row).Value = False
                ' A customer price applies only with the premium module on, a customer selected
                ' (SelectedValue > 0) and scontoType 1. The first row of that customer's price
                ' table whose trattamento equals the chosen ID replaces Prezzo, shows the warning
                ' label and sets scontospec.
                If LockPremium.moduloScontoFissoCliente = True Then
                    If VerificaFormAperto("NuovaFattura") = True Then
                        If My.Forms.NuovaFattura.ClienteCombo.SelectedValue > 0 Then
                            Dim utente = New Cliente()

                            utente.CaricaDati(My.Forms.NuovaFattura.ClienteCombo.SelectedValue)
                            If utente.scontoType = 1 Then
                                Dim scontiServizi As DataTable = New scontoCliente().returnDTcliente(My.Forms.NuovaFattura.ClienteCombo.SelectedValue)
                                Dim rows() As DataRow = scontiServizi.Select("trattamento='" & DataGridView1.Item("ID", e.RowIndex).Value & "'")
                                If rows.Length > 0 Then
                                    .Item("Prezzo", row).Value = rows(0)("prezzo")
                                    My.Forms.NuovaFattura.scontoWarLabel.Visible = True
                                    .Item("scontospec", row).Value = True
                                End If
                            End If
                        End If
                    End If
                End If
                ' Line total is price times the displayed quantity; for example 40 × 2 gives 80.
                .Item("PrezzoTot", row).Value = .Item("Prezzo", row).Value * .Item("Quantità", row).FormattedValue
                .Item("Prod", row).Value = False
                .Item("Promo", row).Value = False
                .Item("Trattamento", row).Value = True
                .Item("ID", row).Value = DataGridView1.Item("ID", e.RowIndex).Value
                ' Ivato describes the VAT contained in the gross price, and totiva stores the
                ' price minus that same amount.
                .Item("Ivato", row).Value = "di cui " & FormatNumber(CalcoliPercentuali.CalcolaIvaDaTotale(.Item("Prezzo", row).Value, ModuloImpostazioni.PercIVA), 2) & ModuloImpostazioni.SimboloValuta & " " & My.Resources.sceglipromo_17 & " " & ModuloImpostazioni.PercIVA & "%"
                .Item("totiva", row).Value = .Item("Prezzo", row).Value - CalcoliPercentuali.CalcolaIvaDaTotale(.Item("Prezzo", row).Value, ModuloImpostazioni.PercIVA)
                .Item("percivacol", row).Value = ModuloImpostazioni.PercIVA
                ' Compared as text: link IDs are kept only when idApp equals
                ' idDiPartenzaImmediata, otherwise both are blanked.
                If .Item("idApp", row).FormattedValue <> My.Forms.NuovaFattura.idDiPartenzaImmediata.ToString Then
                    .Item("idAcq", row).Value = ""
                    .Item("idApp", row).Value = ""
                End If
                .Item("scontomax", row).Value = DataGridView1.Item("scontomax", e.RowIndex).Value
                .Item("assInc", row).Value = True
                .Item("assInc", row).ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"
                My.Forms.NuovaFattura.AggiornaTotali(False)
                'APERTURA PULSANTI DI ELIMINAZIONE ELA VOCE APPENA INSERITA
                'APERTURA PULSANTI DI ELIMINAZIONE ELA VOCE APPENA INSERITA
                'APERTURA PULSANTI DI ELIMINAZIONE ELA VOCE APPENA INSERITA
                Dim dialog1 As String = My.Resources.sceglipromo_18
                Dim dialog2 As String = My.Resources.sceglipromo_19
                ' The delete button in column SEL shows its own text instead of the column's text.
                Dim pulsanteeliminadgv As DataGridViewButtonCell = CType(My.Forms.NuovaFattura.DataGridView1.Rows.Item(row).Cells("SEL"), DataGridViewButtonCell)
                pulsanteeliminadgv.UseColumnTextForButtonValue = False
                pulsanteeliminadgv.Value = dialog1
                ' Keeps an empty line at the bottom so the next treatment has somewhere to go.
                If row = My.Forms.NuovaFattura.DataGridView1.RowCount - 1 Then
                    My.Forms.NuovaFattura.DataGridView1.Rows.Add()
                End If
                ' The customer handler is re-run only while CheckBox1 is unchecked.
                If My.Forms.NuovaFattura.CheckBox1.Checked = False Then
                    My.Forms.NuovaFattura.ClienteCombo_SelectedIndexChanged()
                End If

            End With
        ElseIf VerificaFormAperto("nuovoPreventivo") Then
            'INSERIMENTO LINEE DI PREVENTIVO
            'INSERIMENTO LINEE DI PREVENTIVO
            With My.Forms.nuovoPreventivo.DataGridView1
                ' Quote lines get only description, list price as total and type flags: no VAT
                ' fields and no customer price.
                .Rows(row).Cells("Descrizione").Value = DataGridView1.Item("Nome", e.RowIndex).Value
                .Item("PrezzoTot", row).Value = DataGridView1.Item("Prezzo", e.RowIndex).Value
                .Item("Prod", row).Value = False
                .Item("Promo", row).Value = False
                .Item("Trattamento", row).Value = True
                Dim dialog1 As String = My.Resources.sceglipromo_18
                Dim pulsanteeliminadgv As DataGridViewButtonCell = CType(My.Forms.nuovoPreventivo.DataGridView1.Rows.Item(row).Cells("SEL"), DataGridViewButtonCell)
                pulsanteeliminadgv.UseColumnTextForButtonValue = False
                pulsanteeliminadgv.Value = dialog1
                My.Forms.nuovoPreventivo.AggiornaTotali(False)
                ' Totals are refreshed before the blank line is appended, so the empty row plays
                ' no part in them.
                If row = My.Forms.nuovoPreventivo.DataGridView1.RowCount - 1 Then
                    My.Forms.nuovoPreventivo.DataGridView1.Rows.Add()

                End If
            End With
        End If
        ' Reached after either editor is filled, and also when neither editor is open.
        Me.Close()

    End Sub

    Private Sub AnnullaButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires on each key release and on each committed category change.
    ''' </summary>
    Friend Sub cerca() Handles TextBox1.KeyUp, CategoriaTrattCombo.SelectionChangeCommitted
        ' Clearing the columns lets the new source regenerate them, and Formatta then reapplies
        ' hiding and headers.
        Me.DataGridView1.Columns.Clear()
        Dim ulteriori_filtri As String = ""
        If FiltroTrattamento Then
            ' A SelectedValue above 0 means a real category is chosen; otherwise no category
            ' condition is added.
            If CategoriaTrattCombo.SelectedValue > 0 Then
                ulteriori_filtri = " AND CatID ='" & CategoriaTrattCombo.SelectedValue & "' "
            End If
        End If
        ' Single quotes are doubled so they cannot end the literal, and + '%' makes it a prefix
        ' match: typing "mas" gives Nome LIKE 'mas' + '%'.
        Dim rows() As DataRow = dtTLocal.Select("Nome LIKE '" & Trim(TextBox1.Text.Replace("'", "''")) & "' + '%' " & ulteriori_filtri)

        ' Clone copies only the schema; ImportRow then copies each matching row with its values.
        Dim dt As DataTable = dtTLocal.Clone()

        For Each r As DataRow In rows
            dt.ImportRow(CType(r, DataRow))
        Next
        Me.DataGridView1.DataSource = dt
        Formatta()
        ' Leaves no row preselected after the rebind.
        Me.DataGridView1.ClearSelection()
    End Sub

End Class
