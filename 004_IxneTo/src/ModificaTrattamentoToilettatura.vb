' Edits an existing grooming treatment and its linked breeds. LoadInForm fills the controls from
' TrattamentoLoad, showing the stored net price with VAT added, and ticks the breed rows linked to
' it. It can only tick rows that the Load handler has already put in the grid. The save button
' checks the input, turns the gross price back into a net one, replaces the breed links and saves
' the edit. It then refreshes the treatment list and, when asked, rewrites invoice row `row` in
' NuovaFattura.
Option Compare Text

''' <summary>
''' Text comparison makes the name check in the save handler ignore case, so changing only the
''' letter case does not trigger the duplicate check.
''' </summary>
Public Class ModificaTrattamentoToilettatura
    Friend TrattamentoLoad As New Trattamento
    ''' <summary>
    ''' Index of the NuovaFattura grid row to overwrite after saving; read only when the invoice
    ''' update runs.
    ''' </summary>
    Friend row As Integer
    ''' <summary>
    ''' When True, the invoice row is rewritten even if ScegliTrattamento is not open.
    ''' </summary>
    Friend updateincasso As Boolean = False
    Friend Utenti As DataTable = New Utente With {.CodiceCentro = ModuloAccesso.CentroUtente.ID}.RestituisciDTall
    Friend Sub LoadInForm()
        NomeText.Text = TrattamentoLoad.Nome
        CategoriaText.SelectedValue = CInt(TrattamentoLoad.Categoria)
        NumericUpDown1.Value = TrattamentoLoad.Durata
        ' The price is stored net, so VAT is added for display; for example Prezzo 10 with PercIVA
        ' 22 shows 12.2.
        PrezzoText.Text = Math.Round(TrattamentoLoad.Prezzo * (1 + (ModuloImpostazioni.PercIVA / 100)), 2)
        ColorePanel.BackColor = Color.FromArgb(TrattamentoLoad.Colore)


        'update tratt_razza in datagrid
        Dim dt As DataTable = New tratt_razza().dt
        ' Each link row whose tratt matches this treatment gives a breed id to look for among the
        ' grid rows.
        Dim drr As DataRow() = dt.Select("tratt='" & TrattamentoLoad.ID & "'")
        For Each dr As DataRow In drr
            For Each irow As DataGridViewRow In DataGridView1.Rows
                If irow.Cells("id").Value = dr("razza") Then
                    irow.Cells("check").Value = True
                    ' A breed appears once in the grid, so the search stops at the first match.
                    Exit For
                End If
            Next

        Next
    End Sub

    Private Sub PrezzoText_TextChanged(sender As Object, e As EventArgs) Handles PrezzoText.TextChanged
        ' Non-numeric text clears both labels, so they never show stale figures.
        If Not IsNumeric(PrezzoText.Text) Then
            IVA1Label.Text = ""
            Netto1Label.Text = ""
        Else
            Dim _IvaValue As Decimal = CalcoliPercentuali.CalcolaIvaDaTotale(PrezzoText.Text, ModuloImpostazioni.PercIVA)

            IVA1Label.Text = FormatNumber(_IvaValue, 2) & " " & ModuloImpostazioni.SimboloValuta
            ' The net amount is the typed gross minus the VAT portion, with banker's rounding to 2
            ' decimals.
            Netto1Label.Text = Math.Round(CDec(PrezzoText.Text) - _IvaValue, 2, MidpointRounding.ToEven) & " " & ModuloImpostazioni.SimboloValuta
        End If
    End Sub

    Private Sub ModificaTrattamentoToilettatura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'carica categorie esistenti
        CaricaCategorieInComboBox(CategoriaText, False, False, False)
        'carica razze
        NuovoTrattamentoToilettatura.loadRazzeInDGV(DataGridView1)

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim _PriceDec As Decimal
        Dim _CatString As String

        'controllo dati inseriti
        If Trim(PrezzoText.Text) = "" Then
            MsgBox(ModificaTrattamento.war1, MsgBoxStyle.Exclamation)

        Else
            'aggiunta campi
            If IsNumeric(Replace(PrezzoText.Text, ".", ",")) Then
                _PriceDec = CDec(Replace(PrezzoText.Text, ".", ","))

                If _PriceDec = 0 Then _PriceDec = 0
            Else
                ' Assigning Nothing leaves a Decimal at zero.
                _PriceDec = Nothing
            End If
            ' Minutes must be a positive multiple of 5: 25 passes, while 0 or 27 shows the
            ' warning.
            If (NumericUpDown1.Value Mod 5) <> 0 Or NumericUpDown1.Value = 0 Then 'controlla correttezza di minuti
                MsgBox(ModificaTrattamento.war2, MsgBoxStyle.Exclamation)
            Else
                ' The entered gross price is turned into the net price that gets stored, rounded
                ' to 3 decimals.
                _PriceDec = Math.Round(_PriceDec - CalcoliPercentuali.CalcolaIvaDaTotale(_PriceDec, ModuloImpostazioni.PercIVA), 3)
                _CatString = ""


                'aggiunta dati trattamento
                Dim ToiletTratt As Trattamento = New Trattamento(NomeText.Text, CategoriaText.SelectedValue, CInt(NumericUpDown1.Value), _PriceDec, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario With {.ID = 0}, _CatString, "", 0)
                ToiletTratt.Colore = ColorePanel.BackColor.ToArgb
                If ToiletTratt.ControlloCampi Then
                    'controllo esistenza trattamento
                    If ToiletTratt.Nome <> TrattamentoLoad.Nome Or ToiletTratt.Centro.ID <> TrattamentoLoad.Centro.ID Then
                        If ToiletTratt.TrattamentoExist Then Exit Sub
                    End If

                    'rimozione associazione razze e tratt
                    Dim ttrobj As New tratt_razza
                    ' All old breed links are removed first, so breeds that were unticked
                    ' disappear when only the ticked rows are added back.
                    ttrobj.cleanTrattamento(TrattamentoLoad.ID)
                    'aggiunta associazione razza e tratt
                    Dim _tratt As Integer = TrattamentoLoad.ID
                    For Each irow As DataGridViewRow In DataGridView1.Rows
                        If irow.Cells("check").Value = True Then ttrobj.addtodb(_tratt, irow.Cells("ID").Value)
                    Next


                    'modifica trattamento
                    ToiletTratt.EditTrattamento(TrattamentoLoad.ID)

                    'aggiornamento datagrid listatrattamenti
                    If FunzioniFormMDI.VerificaFormAperto("ListaTrattamenti") Then
                        ' The list's table is reloaded from the data source before its search runs
                        ' again, so the edit shows up.
                        ListaTrattamenti.dtTr = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataTableGestione(" minuti")
                        ListaTrattamenti.cerca()
                    End If
                    dtPublic._dtOpPublic = Nothing
                    'aggiornamento datagrid da form Incassa
                    If VerificaFormAperto("ScegliTrattamento") Or updateincasso Then
                        ScegliTrattamento.Close()

                        With NuovaFattura.DataGridView1
                            'update fattura
                            If .Item("Prezzo", row).Value = Nothing And .Item("Descrizione", row).Value = Nothing Then .Rows.Add()
                            .Item("Descrizione", row).Value = ToiletTratt.Nome
                            ' Price and total both get the gross value; for example net 10 at 22%
                            ' gives 12.2.
                            .Item("Prezzo", row).Value = ToiletTratt.Prezzo + (ToiletTratt.Prezzo * ModuloImpostazioni.PercIVA / 100)
                            .Item("PrezzoTot", row).Value = ToiletTratt.Prezzo + (ToiletTratt.Prezzo * ModuloImpostazioni.PercIVA / 100)
                            .Item("Prod", row).Value = False
                            .Item("Promo", row).Value = False
                            .Item("Trattamento", row).Value = True
                            .Item("ID", row).Value = TrattamentoLoad.ID
                        End With
                        NuovaFattura.AggiornaTotali(False)


                        Dim stlct As String = My.Resources.modificatratt_10
                        Dim stlrtt As String = My.Resources.modificatratt_11
                        ' The SEL button stops using the column's text and shows the resource
                        ' string instead.
                        Dim btn As DataGridViewButtonCell = NuovaFattura.DataGridView1.Rows(row).Cells("SEL")
                        btn.UseColumnTextForButtonValue = False
                        btn.Value = stlct
                        ' When the edited row was the last one, a blank row is appended so there
                        ' is still an empty row at the end.
                        If row = NuovaFattura.DataGridView1.RowCount - 1 Then NuovaFattura.DataGridView1.Rows.Add()
                    End If
                    dtPublic._DtTrattPublic = Nothing
                    Me.Close()
                End If

            End If
        End If

    End Sub
End Class
