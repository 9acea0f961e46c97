' Lets the user set incentive percentages for treatments, products and promos, see each operator's
' accumulated incentive, and record payouts to operators. Load binds four grids and reads the
' stored incentive rows into dtIncentivi. Shown then adds an editable "perc" column to three grids
' and fills it by matching each row's ID against those stored rows. Saving deletes every stored
' incentive and writes back each numeric percentage. A "Liquida" click records a payout, links the
' operator's movements to it, and rebuilds the summary and payout grids.
Option Compare Text
Imports System.Threading

Public Class IncentiviOperatori
    ''' <summary>
    ''' Read once at Load and used only by compila to prefill percentages; saving does not reload
    ''' it.
    ''' </summary>
    Dim dtIncentivi As DataTable

    ''' <summary>
    ''' Runs before Shown, so every grid is bound and its columns exist when compila formats them.
    ''' </summary>
    Private Sub form_Load() Handles MyBase.Load
        CaricaInComboBox.CaricaOperatriciInComboBox_Persone(ComboBox1)


        Dim obProdotto As New Prodotto() With {.Centro = CentroUtente}
        prodottiDataGridView.DataSource = obProdotto.RestituisciDataSet().Tables(0)
        Dim obTratt As New Trattamento With {.Centro = CentroUtente}
        DataGridView1.DataSource = obTratt.RestituisciDataTableTrattamenti
        Dim obPromo As New Promo
        promoDataGridView.DataSource = obPromo.VisualizzaPromoInDS("main").Tables(0)
        Dim obIN As New incentivo
        dtIncentivi = obIN.ReturnDt
        Dim dtDEST As DataTable = New Utente().RestituisciDTPersone
        ' Adds an empty Decimal column to the person table so each operator row has a cell for the
        ' sum written in compila; FormattaDGV displays it in currency format C2.
        dtDEST.Columns.Add("Incentivo", GetType(Decimal))
        riepilogoDataGridView.DataSource = dtDEST

    End Sub

    ''' <summary>
    ''' FormattaDGV must run first because it creates the "perc" columns filled below; it is called
    ''' only here because each call adds another set of columns.
    ''' </summary>
    Sub compila() Handles Me.Shown
        FormattaDGV()
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Matches the row ID against idOgg, with tipo '1' for this grid; if several rows
            ' match, only the first one's percentage is used, and a row with no match keeps an
            ' empty cell.
            Dim ListaIncentivi As DataRow() = dtIncentivi.Select("idOgg='" & row.Cells("ID").Value & "' and tipo ='1'")
            If ListaIncentivi.Length > 0 Then
                row.Cells("perc").Value = ListaIncentivi(0).Item("incentivo")
            End If
        Next
        For Each row As DataGridViewRow In prodottiDataGridView.Rows

            Dim ListaIncentivi As DataRow() = dtIncentivi.Select("idOgg='" & row.Cells("ID").Value & "' and tipo ='2'")
            If ListaIncentivi.Length > 0 Then
                row.Cells("perc").Value = ListaIncentivi(0).Item("incentivo")
            End If
        Next
        For Each row As DataGridViewRow In promoDataGridView.Rows
            Dim ListaIncentivi As DataRow() = dtIncentivi.Select("idOgg='" & row.Cells("ID").Value & "' and tipo ='3'")
            If ListaIncentivi.Length > 0 Then
                row.Cells("perc").Value = ListaIncentivi(0).Item("incentivo")
            End If
        Next
        ' Each operator row gets its total from a fresh MovimentoIncentivi query keyed on that
        ' operator's ID.
        For Each row As DataGridViewRow In riepilogoDataGridView.Rows
            row.Cells("incentivo").Value = New MovimentoIncentivi().ReturnSumOp(row.Cells("ID").Value())
        Next
        riepilogoDataGridView.Columns("ID").Visible = False
    End Sub

    ''' <summary>
    ''' The culture name must equal "en", "es", "fr" or "de" exactly, ignoring case under Option
    ''' Compare Text. A specific culture such as "en-US" matches none of them, so the Italian
    ''' headers stay.
    ''' </summary>
    Sub FormattaDGV()
        Dim pro As String = "Trattamento"
        Dim tre As String = "Prodotto"
        If Thread.CurrentThread.CurrentCulture.Name = "en" Then
            pro = "Treatment"
            tre = "Product"
        ElseIf Thread.CurrentThread.CurrentCulture.Name = "es" Then
            pro = "Tratamiento"
            tre = "Producto"
        ElseIf Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            pro = "Traitement"
            tre = "Produit"
        ElseIf Thread.CurrentThread.CurrentCulture.Name = "de" Then
            pro = "Behandlung"
            tre = "Erzeugnis"
        End If

        'prodotti--------------------------------------------------------------------------------
        With prodottiDataGridView

            ' Unbound column, so its values live only in the grid until Button1 saves them;
            ' DisplayIndex 0 shows it first.
            Dim bascol As New DataGridViewTextBoxColumn

            bascol.Name = "perc"
            bascol.FillWeight = 45
            bascol.DisplayIndex = 0
            bascol.HeaderText = "Perc. Inc."
            bascol.ReadOnly = False
            .Columns("Descrizione").ReadOnly = True
            .Columns("Descrizione").HeaderText = tre

            .Columns("Nome").Visible = False
            .Columns("Codice").Visible = False
            .Columns("ID").Visible = False
            .Columns("ID_Fornitore").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("Quantità").Visible = False
            .Columns("UM").Visible = False
            .Columns("PrezzoVendita").Visible = False
            .Columns.Add(bascol)

        End With
        With DataGridView1

            Dim bascol As New DataGridViewTextBoxColumn

            bascol.Name = "perc"
            bascol.FillWeight = 45
            bascol.DisplayIndex = 0
            bascol.HeaderText = "Perc. Inc."
            bascol.ReadOnly = False

            .Columns("Nome").ReadOnly = True
            .Columns("Nome").HeaderText = pro
            .Columns("Categoria").Visible = False
            .Columns("Super").Visible = False
            .Columns("ID").Visible = False
            .Columns("Durata").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("ItemPrenotabili").Visible = False
            .Columns("Centro").Visible = False
            .Columns("ORDINE").Visible = False
            .Columns("CatID").Visible = False
            .Columns.Add(bascol)

        End With
        With promoDataGridView

            Dim bascol As New DataGridViewTextBoxColumn
            bascol.Name = "perc"
            bascol.FillWeight = 45
            bascol.DisplayIndex = 0
            bascol.HeaderText = "Perc. Inc."
            bascol.ReadOnly = False
            .Columns("Nome").ReadOnly = True
            .Columns("Nome").HeaderText = "Promo"
            .Columns("ID").Visible = False
            .Columns("DEL").Visible = False
            .Columns("SempreValida").Visible = False
            .Columns("Centro").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("Validità1").Visible = False
            .Columns("Validità2").Visible = False
            .Columns("Descrizione").Visible = False
            .Columns.Add(bascol)

        End With
        With riepilogoDataGridView

            ' The button column is added after binding, so it appears to the right of the data
            ' columns.
            .Columns("ID").Visible = False
            .Columns("NAME").HeaderText = "Operatore"
            .Columns("Incentivo").DefaultCellStyle.Format = "C2"
            Dim btnCol As New DataGridViewButtonColumn
            btnCol.Name = "Liquida"
            btnCol.HeaderText = ""
            btnCol.UseColumnTextForButtonValue = True
            btnCol.Text = "Liquida"
            btnCol.FillWeight = 45
            .Columns.Add(btnCol)
            .ClearSelection()
        End With
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves by replacing everything: DeleteAll runs first, then only rows whose percentage is
    ''' numeric are added again. Clearing a cell therefore removes that item's incentive.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim objinc As New incentivo
            objinc.DeleteAll()

            For Each riga As DataGridViewRow In DataGridView1.Rows
                ' IsNumeric and CDec both follow the current culture, so under an Italian culture
                ' "12,5" passes and becomes 12.5, while "abc" or a blank cell is skipped.
                Dim valore As String = Trim(riga.Cells("perc").FormattedValue)
                If IsNumeric(valore) Then
                    Dim obj As New incentivo(incentivo.OggettoIncentivo.trattamento, CDec(valore), CInt(riga.Cells("ID").Value), 0)
                    obj.AddToDB()
                End If
            Next
            For Each riga As DataGridViewRow In prodottiDataGridView.Rows
                Dim valore As String = Trim(riga.Cells("perc").FormattedValue)
                If IsNumeric(valore) Then
                    Dim obj As New incentivo(incentivo.OggettoIncentivo.prodotto, CDec(valore), CInt(riga.Cells("ID").Value), 0)
                    obj.AddToDB()
                End If
            Next
            For Each riga As DataGridViewRow In promoDataGridView.Rows
                Dim valore As String = Trim(riga.Cells("perc").FormattedValue)
                If IsNumeric(valore) Then
                    Dim obj As New incentivo(incentivo.OggettoIncentivo.promo, CDec(valore), CInt(riga.Cells("ID").Value), 0)
                    obj.AddToDB()
                End If
            Next
            MsgBox("Operazione effettuata con successo", MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub riepilogoDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles riepilogoDataGridView.CellContentClick
        If e.ColumnIndex = riepilogoDataGridView.Columns("Liquida").Index Then
            ' A zero or negative balance stops here before the confirmation prompt, so nothing is
            ' paid out.
            If riepilogoDataGridView.Rows(e.RowIndex).Cells("incentivo").Value <= 0 Then
                Exit Sub
            End If
            Dim risposta = MsgBox("Sei sicuro di voler liquidare l'operatore?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If risposta <> vbYes Then
                Exit Sub
            End If
            Try
                ' Records the payout for the operator in this row, dated today, for the total
                ' shown in the grid.
                Dim obLi As New liquidazione(CInt(riepilogoDataGridView.Rows(e.RowIndex).Cells("ID").Value()), Today.Date(), CDec(riepilogoDataGridView.Rows(e.RowIndex).Cells("incentivo").Value()))
                obLi.AddToDB()
                ' Gets the ID of the liquidazioni row just inserted; each movement below is tagged
                ' with it, so the AddToDB call must come first.
                Dim id = RecuparaIdentity("liquidazioni")
                ' Each movement returned for this operator is edited with True and the new payout
                ' ID, linking it to this payout.
                Dim dtValidi = New MovimentoIncentivi().ReturnDtValidiOp(CInt(riepilogoDataGridView.Rows(e.RowIndex).Cells("ID").Value()))
                Dim obmi As New MovimentoIncentivi
                For Each rowMovimenti As DataRow In dtValidi.Rows
                    obmi.edit(CInt(rowMovimenti.Item("ID")), True, id)
                Next
                ' Both grids are rebuilt so the summary total and the payout list reflect the new
                ' records.
                refreshRiepilogo()
                refreshLiquidazioni()

            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clears all columns, including the earlier "Liquida" button, before rebinding. Without that
    ''' the button column would be added again on each refresh. Totals are queried again for every
    ''' operator.
    ''' </summary>
    Friend Sub refreshRiepilogo()
        riepilogoDataGridView.Columns.Clear()
        Dim dtDEST As DataTable = New Utente().RestituisciDTPersone
        dtDEST.Columns.Add("Incentivo", GetType(Decimal))

        riepilogoDataGridView.DataSource = dtDEST
        For Each row As DataGridViewRow In riepilogoDataGridView.Rows
            row.Cells("incentivo").Value = New MovimentoIncentivi().ReturnSumOp(row.Cells("ID").Value())
        Next
        With riepilogoDataGridView
            .Columns("ID").Visible = False
            .Columns("NAME").HeaderText = "Operatore"
            .Columns("Incentivo").DefaultCellStyle.Format = "C2"
            Dim btnCol As New DataGridViewButtonColumn
            btnCol.Name = "Liquida"
            btnCol.HeaderText = ""
            btnCol.UseColumnTextForButtonValue = True
            btnCol.Text = "Liquida"
            btnCol.FillWeight = 45
            .Columns.Add(btnCol)
            .ClearSelection()
        End With
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        refreshLiquidazioni()

    End Sub
    ''' <summary>
    ''' The button column is built first but added only after the data is bound, so it ends up last.
    ''' Clearing columns beforehand keeps "Dettagli" from being duplicated.
    ''' </summary>
    Private Sub refreshLiquidazioni()
        Dim btnCol As New DataGridViewButtonColumn
        btnCol.Name = "Dettagli"
        btnCol.HeaderText = ""
        btnCol.UseColumnTextForButtonValue = True
        btnCol.Text = "Dettagli"
        btnCol.FillWeight = 45

        LiquidazioniDataGridView.Columns.Clear()


        ' When the first entry is selected or nothing is selected (index -1), all payouts are
        ' listed. Otherwise SelectedValue is used as the operator ID filter.
        If ComboBox1.SelectedIndex <= 0 Then
            LiquidazioniDataGridView.DataSource = New liquidazione().ReturnDt()
        Else
            LiquidazioniDataGridView.DataSource = New liquidazione().ReturnDt(CInt(ComboBox1.SelectedValue))
        End If
        LiquidazioniDataGridView.Columns.Add(btnCol)
        LiquidazioniDataGridView.Columns("id").Visible = False
        LiquidazioniDataGridView.Columns("idUt").Visible = False
        LiquidazioniDataGridView.Columns("totale").DefaultCellStyle.Format = "C2"

    End Sub

    ''' <summary>
    ''' Opens the detail form as a dialog for the clicked payout, passing its hidden id column
    ''' through idPassato.
    ''' </summary>
    Private Sub LiquidazioniDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles LiquidazioniDataGridView.CellContentClick
        If e.ColumnIndex = LiquidazioniDataGridView.Columns("Dettagli").Index Then
            Dim frmView As New MatAcqInc
            frmView.idPassato = CInt(LiquidazioniDataGridView("id", e.RowIndex).Value)
            frmView.ShowDialog()
        End If
    End Sub


End Class
