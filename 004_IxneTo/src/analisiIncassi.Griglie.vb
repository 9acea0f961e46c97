' Builds the income-analysis form: on load it fills three operator combo boxes and hides tab
' pages, and the Button1 handler (also fired by the promo and count check boxes) rebuilds the
' interval table dtIntervallo, then refills every grid and the chart. Each grid method makes a
' fresh DataTable from a master list cached in dtPublic, loading that list on first use and
' skipping rows flagged DEL. A helper function then computes each row's total. Operator totals
' read the cached purchase and payment tables and split each payment across the purchase's items.
' Option Compare Text makes string comparisons with = in this file case-insensitive.
Option Compare Text

Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub analisiIncassi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        tt.SetToolTip(assAppLiberiButton, "Questa funzione consente di procedere all'incasso di tutti gli appuntamenti aperti e non incassati fino alla data precedente a quella odierna. Es. se oggi è venerdì, verranno incassati al prezzo di listino tutti gli appuntamenti effettuati fino a giovedì.")

        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(ComboBox1, False)
        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(ComboBox2, False)
        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(ComboBox3, False)

        ' The direct-arrivals tab stays hidden when the module flag is off; scriviAltreGriglie
        ' checks the same flag before filling that grid.
        If LockPremium.moduloArriviDiretti = False Then
            ExtensionTabControl.HideTabPage(TabControl1, "arriviDirettiPage")
        End If

        ' TabPage1 is hidden every time, whatever the flags are.
        ExtensionTabControl.HideTabPage(TabControl1, "TabPage1")

    End Sub

    Private Sub contaCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles contaCheckBox.CheckedChanged
        ' While firststart is still True (ClickButton is what clears it), toggling this box does
        ' not start the analysis. After the first run, every toggle recomputes all grids.
        If firststart = True Then Exit Sub

        Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Order matters: dtIntervallo must be rebuilt before scriviAltreGriglie, because
    ''' returntotaleTrattamento and the other per-interval helpers read it. The operator grid reads
    ''' the date pickers directly instead.
    ''' </summary>
    Private Sub ClickButton() Handles Button1.Click
        firststart = False
        Me.Cursor = Cursors.WaitCursor
        dtIntervallo = creaDTperAnalisi()
        scriviGrigliaOperatore()
        scriviAltreGriglie()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one row for each non-deleted operator, with the total from returnTotaleOperatore, then
    ''' draws a chart with one series for each operator whose total is non-zero.
    ''' </summary>
    Private Sub scriviGrigliaOperatore()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Operatore", GetType(String))
        dt.Columns.Add("Totale", GetType(Decimal))

        ' The operator list is loaded once and shared through dtPublic. scriviGrigliaAppOperatore
        ' reuses the same cache.
        If IsNothing(dtPublic._dtOpPublic) = True Then
            Dim Operatrici As New Utente
            Operatrici.CodiceCentro = UtenteLoggato.CodiceCentro
            dtPublic._dtOpPublic = Operatrici.RestituisciDTOperatriciAncheEliminate()
        End If


        For Each row As DataRow In dtPublic._dtOpPublic.Rows
            ' The source list also holds deleted operators, so the DEL flag is what keeps them out
            ' of the grid.
            If row("DEL") = True Then
                Continue For
            End If

            dt.Rows.Add(row("ID"), row("Cognome") & " " & row("Nome"), returnTotaleOperatore(row("ID")))
        Next


        ' Sorting only affects DefaultView, which the grid shows. dt.Rows keeps insertion order,
        ' so the chart loop below walks the operators unsorted.
        dt.DefaultView.Sort = "Operatore"

        DataGridView1.DataSource = dt

        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("Totale").FillWeight = 30
        DataGridView1.Columns("Totale").DefaultCellStyle.Format = "C2"

        Dim Counter As Integer
        Counter = 0

        ' Clearing the series stops repeated runs from stacking old series on the chart.
        Chart1.Series.Clear()

        ' Counter holds the index of the series just added, which differs from the row index once
        ' zero rows are skipped. Example: totals 0, 50, 20 give series 0 and 1 for the second and
        ' third rows.
        For Each row As DataRow In dt.Rows
            If row("Totale") = 0 Then Continue For

            Chart1.Series.Add(row("Operatore"))

            Chart1.Series(Counter).Points.AddXY(row("Operatore"), row("Totale"))
            ' Each series holds a single point. Its axis label and point label are blanked, so the
            ' series name is what identifies the operator.
            Chart1.Series(Counter).Points(0).AxisLabel = ""
            Chart1.Series(Counter).Points(0).Label = ""


            Counter = Counter + 1
        Next


    End Sub

    ''' <summary>
    ''' Appointment grid per operator. returntotaleAppuntamenti returns an array whose element 0
    ''' goes in the count column and element 1 in the value column. The promo check box state is
    ''' passed through to it.
    ''' </summary>
    Private Sub scriviGrigliaAppOperatore()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Operatore", GetType(String))

        dt.Columns.Add("Appuntamenti process.", GetType(Decimal))
        dt.Columns.Add("Valore", GetType(Decimal))

        If IsNothing(dtPublic._dtOpPublic) = True Then
            Dim Operatrici As New Utente
            Operatrici.CodiceCentro = UtenteLoggato.CodiceCentro
            dtPublic._dtOpPublic = Operatrici.RestituisciDTOperatriciAncheEliminate()
        End If


        For Each row As DataRow In dtPublic._dtOpPublic.Rows
            If row("DEL") = True Then
                Continue For
            End If

            Dim data() As Decimal = returntotaleAppuntamenti(row("ID"), promoCheckBox.Checked)
            ' The count goes through CInt before being stored in the Decimal column, so any
            ' fractional part is rounded away.
            dt.Rows.Add(row("ID"), row("Cognome") & " " & row("Nome"), CInt(data(0)), data(1))
        Next

        dt.DefaultView.Sort = "Operatore"

        DataGridView13.DataSource = dt

        DataGridView13.Columns("ID").Visible = False
        DataGridView13.Columns("Valore").DefaultCellStyle.Format = "C2"

    End Sub

    ''' <summary>
    ''' Fills every grid except the operator one. The direct-arrivals grid is filled only when its
    ''' module is enabled, and ComboBox2's handler is called directly at the end so its view is
    ''' refreshed along with the rest.
    ''' </summary>
    Private Sub scriviAltreGriglie()
        scriviGrigliaAppOperatore()
        ScriviGrigliaTratt()
        scriviCategoriaTrattamento()
        scriviGrigliaPromo()
        scriviGrigliaProd()
        GeneraAnalisiAvanzata()

        If LockPremium.moduloArriviDiretti = True Then
            scriviGrigliaArriviDiretti()
        End If

        ComboBox2_SelectedIndexChanged()

    End Sub

    Private Sub ScriviGrigliaTratt()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Trattamento", GetType(String))
        dt.Columns.Add("Totale", GetType(Decimal))

        If IsNothing(dtPublic._DtTrattPublic) = True Then
            Dim reptratt As New Trattamento
            reptratt.Centro = CentroUtente
            dtPublic._DtTrattPublic = reptratt.ReturnDTAll("main")
        End If

        ' Keeps only treatments that are not deleted, hidden or Super, and that match the current
        ' Version value and the selected language. Boolean values are concatenated into the filter
        ' as text.
        Dim rowstratt() As DataRow = dtPublic._DtTrattPublic.Select("DEL='" & False & "' AND hide='" & False & "' AND Super='" & False & "' AND Version='" & CInt(IxneTo.Update.SW.Destination) & "' AND LANG='" & CInt(LinguaSelezionata) & "'")

        For Each riga As DataRow In rowstratt
            ' Each treatment's total is summed from dtIntervallo, so the grid reflects the
            ' interval built in ClickButton.
            dt.Rows.Add(riga("ID"), riga("Nome"), returntotaleTrattamento(riga("ID")))
        Next

        dt.DefaultView.Sort = "Trattamento"


        DataGridView3.DataSource = dt

        DataGridView3.Columns("ID").Visible = False
        DataGridView3.Columns("Totale").FillWeight = 30
        DataGridView3.Columns("Totale").DefaultCellStyle.Format = "C2"

    End Sub

    ''' <summary>
    ''' Product grid with amount and piece count. Both helpers receive the category chosen in
    ''' ComboBox3, or 0 when no category is chosen.
    ''' </summary>
    Private Sub scriviGrigliaProd()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Prodotto", GetType(String))
        dt.Columns.Add("Totale", GetType(Decimal))
        dt.Columns.Add("n", GetType(Integer))


        Dim idCateg As Integer = 0

        ' A SelectedIndex of 0 (the first entry) is treated the same as no selection, so idCateg
        ' stays 0.
        If Not ComboBox3.SelectedIndex <= 0 Then
            idCateg = ComboBox3.SelectedValue
        End If

        If IsNothing(dtPublic._DtProdPublic) Then
            Dim repProd As New Prodotto
            repProd.Centro = CentroUtente
            dtPublic._DtProdPublic = repProd.RestituisciDataSetAll.Tables(0)
        End If

        Dim rigaProd() As DataRow = dtPublic._DtProdPublic.Select("DEL='" & False & "'")

        For Each riga As DataRow In rigaProd
            dt.Rows.Add(riga("ID"), riga("Descrizione"), returntotaleProdotto(riga("ID"), idCateg), returnNProdotto(riga("ID"), idCateg))
        Next

        dt.DefaultView.Sort = "Prodotto"

        DataGridView5.DataSource = dt

        ' The sums are read back from the bound grid after binding, so they cover every listed
        ' product. ChrW(8364) appends the euro sign.
        TextBox3.Text = FormatNumber(SommaColonnaDGV(DataGridView5, "Totale"), 2) & "" & ChrW(8364)
        TextBox1.Text = SommaColonnaDGV(DataGridView5, "n")

        DataGridView5.Columns("ID").Visible = False
        DataGridView5.Columns("Totale").FillWeight = 30
        DataGridView5.Columns("n").FillWeight = 30
        DataGridView5.Columns("n").HeaderText = "N° pezzi"
        DataGridView5.Columns("Totale").DefaultCellStyle.Format = "C2"

    End Sub

    Private Sub ComboBox3_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboBox3.SelectionChangeCommitted
        ' SelectionChangeCommitted fires on user picks only, and just the product grid is rebuilt
        ' for the new category.
        If ComboBox3.SelectedIndex < 0 Then Exit Sub

        scriviGrigliaProd()
    End Sub

    ''' <summary>
    ''' Category grid: for each non-deleted treatment category, the total amount and count come from
    ''' returnTotaleCategoria and returnnCategoria.
    ''' </summary>
    Private Sub scriviCategoriaTrattamento()

        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Categoria", GetType(String))
        dt.Columns.Add("Totale", GetType(Decimal))
        dt.Columns.Add("n", GetType(Integer))


        If IsNothing(dtPublic._dtCategoriePublic) Then
            Dim categorie As New CategoriaTrattamento
            dtPublic._dtCategoriePublic = categorie.DT("")
        End If

        Dim rowCateg() As DataRow = dtPublic._dtCategoriePublic.Select("DEL='" & False & "'")

        For Each row As DataRow In rowCateg
            dt.Rows.Add(row("ID"), row("Nome"), returnTotaleCategoria(row("ID")), returnnCategoria(row("ID")))
        Next

        dt.DefaultView.Sort = "Categoria"

        DataGridView2.DataSource = dt

        DataGridView2.Columns("ID").Visible = False

        DataGridView2.Columns("Totale").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("Totale").FillWeight = 45
        DataGridView2.Columns("n").FillWeight = 35

    End Sub

    ''' <summary>
    ''' Promotion grid: one row per non-deleted promotion, with its total from returntotalePromo.
    ''' </summary>
    Private Sub scriviGrigliaPromo()

        Dim dtPromo As New DataTable
        dtPromo.Columns.Add("ID", GetType(Integer))
        dtPromo.Columns.Add("Promozione", GetType(String))
        dtPromo.Columns.Add("Totale", GetType(Decimal))

        If IsNothing(dtPublic._DtPromoPublic) = True Then
            Dim repPromo As New Promo
            repPromo.Centro = CentroUtente
            dtPublic._DtPromoPublic = repPromo.VisualizzaPromoInDS("main").Tables(0)
        End If

        Dim rowPromo() As DataRow = dtPublic._DtPromoPublic.Select("DEL='" & False & "'")

        For Each riga As DataRow In rowPromo
            dtPromo.Rows.Add(riga("ID"), riga("Nome"), returntotalePromo(riga("ID")))
        Next

        dtPromo.DefaultView.Sort = "Promozione"

        DataGridView4.DataSource = dtPromo

        DataGridView4.Columns("ID").Visible = False
        DataGridView4.Columns("Totale").FillWeight = 30
        DataGridView4.Columns("Totale").DefaultCellStyle.Format = "C2"

    End Sub

    ''' <summary>
    ''' Looks up the purchase items for idAcq and prices only the first match. By default it returns
    ''' the net price; with senzaIva False it returns the gross price, e.g. Prezzo 100 with PercIva
    ''' 22 gives 122. With no match it returns 0.
    ''' </summary>
    Function returnTotaleAcquistoSecondoGliElementi(ByVal idAcq As Integer, Optional ByVal senzaIva As Boolean = True) As Decimal

        Dim totale As Decimal = 0

        If IsNothing(dtPublic._DtAcquistiPublic) = True Then
            Dim idAcquisto As New Acquisto
            dtPublic._DtAcquistiPublic = idAcquisto.ReturnDTTot("main")
        End If

        Dim row() As DataRow = dtPublic._DtAcquistiPublic.Select("ID_Acq='" & idAcq & "'")

        If row.Length > 0 Then

            If senzaIva = True Then
                totale = totale + row(0)("Prezzo")
            Else
                totale = totale + (row(0)("Prezzo") * (1 + (row(0)("PercIva") / 100)))
            End If

        End If

        Return Math.Round(totale, 2)

    End Function

    ''' <summary>
    ''' Sums Versato plus valueAmicizia over every non-deleted payment row whose idAcq or ID equals
    ''' the given id, so the main record and the payments linked to it all count. Example: rows 30+0
    ''' and 20+5 give 55.
    ''' </summary>
    Function returnTotaleVersato(ByVal idAcq As Integer) As Decimal
        Dim totale As Decimal = 0

        If IsNothing(dtPublic._DtAcqPublic) Then
            Dim Acconto As New Acq
            dtPublic._DtAcqPublic = Acconto.ReturnDTTot("")
        End If


        Dim row() As DataRow = dtPublic._DtAcqPublic.Select("DEL='" & False & "' AND (idAcq='" & idAcq & "' OR ID='" & idAcq & "')")


        If row.Length > 0 Then
            For Each ri As DataRow In row
                totale = totale + (ri("Versato") + ri("valueAmicizia"))
            Next

        End If

        Return Math.Round(totale, 2)
    End Function

    ''' <summary>
    ''' For each non-deleted payment dated inside the picker range, this finds that payment's items
    ''' for the operator and adds each item's share to the total. If the purchase is fully paid,
    ''' each item adds its own gross price. Otherwise it adds versato * itemGross / purchaseGross.
    ''' Example: Totale 100, IVA 22 gives 122; an item at 50 + 22% gives 61; with versato 61 the
    ''' item adds 30.5.
    ''' </summary>
    Function returnTotaleOperatore(ByVal idOp As Integer) As Decimal

        Dim dt As DataTable = makeDtAnalisiIncOpVuoto()
        Dim totaleVar As Decimal = 0

        If IsNothing(dtPublic._DtAcqPublic) Then
            Dim Acconto As New Acq
            dtPublic._DtAcqPublic = Acconto.ReturnDTTot("")
        End If

        For Each riga As DataRow In dtPublic._DtAcqPublic.Select("DEL='" & False & "'")

            Dim data As Date = riga("Data")


            ' Only the date part is compared, and both ends of the range are inclusive.
            If data.Date < DateTimePicker1.Value.Date Or data.Date > DateTimePicker2.Value.Date Then
                Continue For
            End If

            Dim IdApp As String = riga("ID")

            ' An empty idAcq means the record is the purchase itself. Otherwise totals are
            ' gathered through the parent id.
            If Not riga("idAcq") = "" Then
                IdApp = riga("idAcq")
            End If


            'se nell'id acquisto non c'è l'operatrice inserita, continua
            If IsNothing(dtPublic._DtAcquistiPublic) Then
                Dim IdAcquisto As New Acquisto
                dtPublic._DtAcquistiPublic = IdAcquisto.ReturnDTTot("main")
            End If

            ' Items are matched on the payment row's own ID together with the operator id. A
            ' payment with no items for this operator contributes nothing.
            Dim rowAcq() As DataRow = dtPublic._DtAcquistiPublic.Select("ID_Acq='" & riga("ID") & "' AND idOp='" & idOp & "'")
            Dim versato As Decimal = riga("Versato")

            If rowAcq.Length = 0 Then Continue For

            versato = returnTotaleVersato(IdApp)

            Dim sommaOp As Boolean = False

            ' sommaOp is True when the gross total plus valueAmicizia exactly equals the amount
            ' paid, which switches item pricing from proportional shares to full item prices.
            If Math.Round(riga("Totale") * (1 + (riga("IVA") / 100)), 2) + riga("valueAmicizia") = versato Then sommaOp = True

            ' This collection is recreated for each payment row, so de-duplication only works
            ' within a single payment.
            Dim collIdAcquisto As New Collection

            For Each prod As DataRow In rowAcq

                Dim prezzoProdScontato As Decimal
                Dim prezzoListino As Decimal

                'se il prodotto fa parte di una promo
                If prod("ID_Promo") > 0 Then
                    ' Items of the same promotion in the same purchase line are counted once,
                    ' using a key of payment ID, promo ID and idAcquisto, e.g. "12-3-7".
                    Dim chiave As String = riga("ID") & "-" & prod("ID_Promo") & "-" & prod("idAcquisto")
                    'non è già inserito nella collection?
                    If StampaAppuntamenti.IsInCollection(collIdAcquisto, chiave) = False Then
                        collIdAcquisto.Add(chiave)
                    Else
                        Continue For
                    End If
                End If

                prezzoProdScontato = Math.Round(prod("Prezzo") * (1 + (prod("PercIva") / 100)), 2)
                prezzoListino = Math.Round(riga("Totale") * (1 + (riga("IVA") / 100)), 2)

                If prod("ID_Promo") > 0 Then

                    If IsNothing(dtPublic._DtPromoPublic) Then
                        Dim Promo As New Promo
                        Promo.Centro = CentroUtente
                        dtPublic._DtPromoPublic = Promo.VisualizzaPromoInDS("main").Tables(0)
                    End If

                    ' The test only requires that at least one non-deleted promotion exists. The
                    ' rows are not filtered by this item's ID_Promo.
                    Dim rowPromo() As DataRow = dtPublic._DtPromoPublic.Select("DEL='" & False & "'")

                    If rowPromo.Length > 0 Then
                        If Not sommaOp = True Then
                            totaleVar = totaleVar + (versato * prezzoProdScontato / prezzoListino)
                        Else
                            totaleVar = totaleVar + Math.Round(prod("Prezzo") * (1 + (prod("PercIva") / 100)), 3)
                        End If
                    End If

                ElseIf prod("Prodotto") = False Then

                    If IsNothing(dtPublic._DtTrattPublic) = True Then
                        Dim repTratt As New Trattamento
                        repTratt.Centro = CentroUtente
                        dtPublic._DtTrattPublic = repTratt.ReturnDTAll("main")
                    End If

                    ' BLOG holds treatment IDs joined by "-". The amount is added once for each ID
                    ' found, so "4-9" with both treatments present adds it twice.
                    Dim nomiTratt() As String = CStr(prod("BLOG")).Split("-")

                    For Each id As String In nomiTratt
                        Dim rowTratta() As DataRow = dtPublic._DtTrattPublic.Select("ID='" & id & "'")

                        If rowTratta.Length > 0 Then

                            If Not sommaOp = True Then
                                totaleVar = totaleVar + (versato * prezzoProdScontato / prezzoListino)
                            Else
                                totaleVar = totaleVar + Math.Round(prod("Prezzo") * (1 + (prod("PercIva") / 100)), 3)
                            End If
                        End If

                    Next

                Else

                    If IsNothing(dtPublic._DtProdPublic) Then
                        Dim repProd As New Prodotto
                        repProd.Centro = CentroUtente
                        dtPublic._DtProdPublic = repProd.RestituisciDataSetAll.Tables(0)
                    End If

                    ' Products follow the same rule: one addition for each "-"-separated ID in
                    ' BLOG that exists in the product list.
                    Dim nomiProd() As String = CStr(prod("BLOG")).Split("-")

                    For Each id As String In nomiProd

                        Dim rowProdotto() As DataRow = dtPublic._DtProdPublic.Select("ID='" & id & "'")

                        If rowProdotto.Length > 0 Then
                            If Not sommaOp = True Then
                                totaleVar = totaleVar + (versato * prezzoProdScontato / prezzoListino)
                            Else
                                totaleVar = totaleVar + Math.Round(prod("Prezzo") * (1 + (prod("PercIva") / 100)), 3)
                            End If
                        End If

                    Next


                End If

            Next


        Next

        ' The sum is returned unrounded. Full-price additions are rounded to three decimals each,
        ' and proportional shares are not rounded.
        Return totaleVar
    End Function

    ''' <summary>
    ''' There is no firststart guard here, so any change of the promo box reruns the whole analysis,
    ''' including the first change.
    ''' </summary>
    Private Sub promoCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles promoCheckBox.CheckedChanged
        Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Sums prezzo over the dtIntervallo rows of type Trattamento with this ID, or returns 0 when
    ''' there are none. dtIntervallo must already have been built by ClickButton.
    ''' </summary>
    Function returntotaleTrattamento(ByVal idTratta As Integer) As Decimal
        Dim totale As Decimal = 0

        Dim row() As DataRow = dtIntervallo.Select("Tipo='Trattamento' AND ID='" & idTratta & "'")
        For Each riga As DataRow In row
            totale = totale + riga("prezzo")
        Next
        Return totale
    End Function


End Class
