' Builds the advanced takings analysis for the operator chosen in ComboBox1 over the range set by
' DateTimePicker1 and DateTimePicker2. Treatment and promo sale lines are gathered into one table
' and shown in DataGridView6, then totalled per active category in DataGridView8, and then the
' operator's product sales fill DataGridView9. Shared lookup tables for purchases, clients,
' treatments, categories and promos are loaded the first time they are Nothing and reused after
' that. A second path fills the direct-arrivals grid with all product sales, totals them and
' counts distinct client/day visits.
Option Compare Text


Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every operator change; firststart stops it while the form is still being set up. Any
    ''' index of 0 or below, including -1 for no selection, only empties the three grids.
    ''' </summary>
    Private Sub GeneraAnalisiAvanzata() Handles ComboBox1.SelectedIndexChanged
        If firststart Then Exit Sub
        If IsNothing(ComboBox1.SelectedIndex) OrElse Not ComboBox1.SelectedIndex > 0 Then
            DataGridView6.Columns.Clear()
            DataGridView8.Columns.Clear()
            DataGridView9.Columns.Clear()
            Exit Sub
        End If
        DataGridView6.Columns.Clear()
        DataGridView8.Columns.Clear()
        DataGridView9.Columns.Clear()

        ' One row per non-product sale line of the operator; CategoriaID is what the category
        ' summary below groups on, and idPr keeps the promo ID (0 for a plain treatment).
        Dim dtIncassi As New DataTable
        dtIncassi.Columns.Add("idApp", GetType(Integer))
        dtIncassi.Columns.Add("Data", GetType(Date))
        dtIncassi.Columns.Add("idcliente", GetType(Integer))
        dtIncassi.Columns.Add("Cliente", GetType(String))
        dtIncassi.Columns.Add("Trattamento", GetType(String))
        dtIncassi.Columns.Add("idTr", GetType(Integer))
        dtIncassi.Columns.Add("idPr", GetType(Integer))
        dtIncassi.Columns.Add("Incasso", GetType(Decimal))
        dtIncassi.Columns.Add("Categoria", GetType(String))
        dtIncassi.Columns.Add("CategoriaID", GetType(Integer))

        If IsNothing(_DtAcquistiPublic) Then
            Dim Acq As New Acquisto
            _DtAcquistiPublic = Acq.ReturnDTTot("main")
        End If
        Dim row() As DataRow
        ' The selected operator ID is concatenated into the filter text, and only lines with
        ' Prodotto False are kept, so product lines never reach this table.
        row = _DtAcquistiPublic.Select("idOp='" & ComboBox1.SelectedValue & "' and Prodotto='False'")
        For Each dr As DataRow In row
            If IsNothing(_DtAcqPublic) Then
                Dim A As New Acq
                _DtAcqPublic = A.ReturnDTTot("")
            End If
            Dim AppuntamentoRow() As DataRow = _DtAcqPublic.Select("ID='" & dr("ID_Acq") & "'")

            ' Lines whose parent purchase is flagged DEL are skipped; a line with no matching
            ' parent row is kept.
            If AppuntamentoRow.Length > 0 AndAlso CBool(AppuntamentoRow(0)("DEL")) Then Continue For


            Dim data As Date = CDate(dr("Data")).Date

            ' Both ends are compared by date only, so the range includes the whole last day: with
            ' 1 to 31 March, a sale at 31 March 18:00 becomes 31 March and passes.
            If (data >= DateTimePicker1.Value.Date And data <= DateTimePicker2.Value.Date = True) Then

            Else
                Continue For
            End If

            Dim idCliente As Integer = 0
            If IsNothing(_DtAcqPublic) Then
                Dim A As New Acq
                _DtAcqPublic = A.ReturnDTTot("")
            End If
            Dim appuntamentoRowDip() As DataRow = _DtAcqPublic.Select("ID='" & dr("ID_Acq") & "'")
            ' The client comes from the parent purchase; if that row is missing idCliente stays 0
            ' and the client name stays empty.
            If appuntamentoRowDip.Length > 0 Then idCliente = CInt(appuntamentoRowDip(0)("ID_Cliente"))
            If IsNothing(_dtClientiPublic) Then
                Dim cliente As New Cliente
                cliente.Centro = CentroUtente
                _dtClientiPublic = cliente.RestituisciDTconEliminati("main")

            End If
            Dim clienteRow() As DataRow = _dtClientiPublic.Select("ID='" & idCliente & "'")
            Dim NomeCliente As String = ""

            If clienteRow.Length > 0 Then
                NomeCliente = clienteRow(0)("Cognome") & " " & clienteRow(0)("Nome")
            End If

            Dim NomeTrattamento As String = ""
            Dim IDTratt As Integer = 0
            Dim IdCat As Integer = 0
            Dim NomeCat As String = ""

            ' ID_Promo 0 marks a plain treatment whose ID is read from BLOG; only this branch sets
            ' IDTratt, IdCat and NomeCat, so promo lines keep CategoriaID 0 and are left out of
            ' the first category sum.
            If dr("ID_Promo") = 0 Then
                If IsNothing(_DtTrattPublic) Then
                    Dim T As New Trattamento
                    T.Centro = CentroUtente
                    _DtTrattPublic = T.ReturnDTAll("main")
                End If
                Dim TRow() As DataRow = _DtTrattPublic.Select("ID='" & dr("BLOG") & "'")
                If TRow.Length > 0 Then
                    NomeTrattamento = TRow(0)("Nome")
                    IDTratt = CInt(dr("BLOG"))
                    IdCat = CInt(TRow(0)("Categoria"))
                    ' The category name is looked up only for a category above 0; otherwise IdCat
                    ' holds that value and NomeCat stays empty.
                    If TRow(0)("Categoria") > 0 Then
                        If IsNothing(_dtCategoriePublic) Then
                            Dim Cat As New CategoriaTrattamento
                            _dtCategoriePublic = Cat.DT("")
                        End If
                        Dim CatRow() As DataRow = _dtCategoriePublic.Select("ID='" & TRow(0)("Categoria") & "'")
                        If CatRow.Length > 0 Then
                            NomeCat = CatRow(0)("Nome")
                        End If
                    End If
                End If
            Else
                If IsNothing(_DtPromoPublic) Then
                    Dim Pr As New Promo
                    Pr.Centro = CentroUtente
                    _DtPromoPublic = Pr.VisualizzaPromoInDS("main").Tables(0)
                End If
                Dim PRow() As DataRow = _DtPromoPublic.Select("ID='" & dr("ID_Promo") & "'")
                If PRow.Length > 0 Then
                    ' Promo lines show the promo name with a prefix; their cost is split across
                    ' categories later, in the category loop.
                    NomeTrattamento = "Promo: " & PRow(0)("Nome")

                End If
            End If
            ' Gross amount is Prezzo times (1 + PercIva/100), rounded to 2 places with
            ' Math.Round's default banker's rounding: 9.99 at 22 gives 12.1878, shown as 12.19.
            Dim Prezzo As Decimal = Math.Round((dr("Prezzo") * (1 + (dr("PercIva") / 100))), 2)
            dtIncassi.Rows.Add(dr("ID"), CDate(dr("Data")).Date, idCliente, NomeCliente, NomeTrattamento, IDTratt, dr("ID_Promo"), Prezzo, NomeCat, IdCat)
        Next
        ' The table is bound first, because its generated columns must exist before they can be
        ' styled or hidden by name.
        DataGridView6.DataSource = dtIncassi
        Me.DataGridView6.Columns("Incasso").DefaultCellStyle.Format = "C2"
        Me.DataGridView6.Columns("Incasso").FillWeight = 40
        Me.DataGridView6.Columns("Data").FillWeight = 40
        Me.DataGridView6.Columns("Cliente").FillWeight = 50
        Me.DataGridView6.Columns("idApp").Visible = False
        Me.DataGridView6.Columns("idcliente").Visible = False
        Me.DataGridView6.Columns("idTr").Visible = False
        Me.DataGridView6.Columns("idPr").Visible = False
        Me.DataGridView6.Columns("Categoria").Visible = False
        Me.DataGridView6.Columns("CategoriaID").Visible = False
        DataGridView6.ClearSelection()

        ' Category summary with the takings total and item count per category.
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Categoria", GetType(String))
        dt.Columns.Add("Totale", GetType(Decimal))
        dt.Columns.Add("n", GetType(Integer))
        If IsNothing(_dtCategoriePublic) Then
            Dim CatTab As New CategoriaTrattamento
            _dtCategoriePublic = CatTab.DT("")
        End If
        ' Only categories not flagged DEL get a row, so sales in a deleted category appear in no
        ' total.
        Dim CategorieRow() As DataRow = _dtCategoriePublic.Select("DEL='False'")
        For Each dr As DataRow In CategorieRow
            Dim catRow As DataRow = dt.Rows.Add(dr("ID"), dr("Nome"), 0, 0)
            Dim TotCat As Decimal = 0
            Dim nTot As Integer = 0
            Dim TrattamentiCatRow() As DataRow = dtIncassi.Select("CategoriaID='" & dr("ID") & "'")
            For Each drTr As DataRow In TrattamentiCatRow
                TotCat = TotCat + drTr("Incasso")
                nTot = nTot + 1
            Next
            ' When this module flag is on, each promo line's takings are split over its linked
            ' items and the share for treatments in this category is added. The loop runs again
            ' for every category.
            If LockPremium.moduloArriviDiretti Then
                Dim prodottiRow() As DataRow = dtIncassi.Select("idPr > '0'")

                For Each dr2 As DataRow In prodottiRow
                    If IsNothing(_DtPromoPublic) Then
                        Dim Pr As New Promo
                        Pr.Centro = CentroUtente
                        _DtPromoPublic = Pr.VisualizzaPromoInDS("main").Tables(0)
                    End If
                    Dim PrRow() As DataRow = _DtPromoPublic.Select("ID='" & dr2("idPr") & "'")

                    ' nPrTot counts every linked unit, products included, so each unit gets an
                    ' equal share of the promo amount.
                    Dim nPrTot As Integer = 0
                    Dim Promo As New Promo
                    Dim dtProdotti As DataTable = Promo.ProdottiCollegati(CInt(dr2("idPr")))
                    For Each dr3 As DataRow In dtProdotti.Rows
                        nPrTot = nPrTot + dr3("Qta")
                    Next
                    Dim ProdottiRowPromo() As DataRow = dtProdotti.Select("Prodotto='False'")
                    For Each drT As DataRow In ProdottiRowPromo
                        Dim idCat = 0
                        If IsNothing(_DtTrattPublic) Then
                            Dim T As New Trattamento
                            T.Centro = CentroUtente
                            _DtTrattPublic = T.ReturnDTAll("main")
                        End If
                        Dim TrattRow() As DataRow = _DtTrattPublic.Select("ID='" & drT("ID_Oggetto") & "'")
                        ' A treatment not found in the table keeps idCat 0 and matches only a
                        ' category whose ID is 0.
                        If TrattRow.Length > 0 Then idCat = TrattRow(0)("Categoria")
                        If idCat = dr("ID") Then
                            ' Example: a 100.00 promo with 2 treatment units in this category and
                            ' 1 product unit gives nPrTot 3 and 33.33 per unit, adding 66.66 and 2
                            ' to n; the product's share goes to no category.
                            Dim prezzoTrat As Decimal = Math.Round(dr2("Incasso") / nPrTot, 2)
                            TotCat = TotCat + (prezzoTrat * drT("Qta"))
                            nTot = nTot + drT("Qta")
                        Else
                            Continue For
                        End If
                    Next
                Next
            End If
            catRow("Totale") = TotCat
            catRow("n") = nTot
        Next
        ' The sort is set on the DefaultView, which is what the bound grid shows, so rows appear
        ' in name order.
        dt.DefaultView.Sort = "Categoria"
        DataGridView8.DataSource = dt
        Me.DataGridView8.Columns("ID").Visible = False
        Me.DataGridView8.Columns("Totale").DefaultCellStyle.Format = "C2"
        Me.DataGridView8.Columns("Totale").FillWeight = 45
        Me.DataGridView8.Columns("n").FillWeight = 35
        ScriviProdottiOperatore()

    End Sub
    ''' <summary>
    ''' Lists the product sales of the chosen operator in the same date range; the returned table
    ''' must have the idCl, ID_Acq, Data, Cliente, Operatrice and Prezzo columns used below.
    ''' </summary>
    Private Sub ScriviProdottiOperatore()
        DataGridView9.Columns.Clear()
        DataGridView9.DataSource = VendutoProdotti(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, CInt(ComboBox1.SelectedValue))

        Me.DataGridView9.Columns("idCl").Visible = False
        Me.DataGridView9.Columns("ID_Acq").HeaderText = "ID inc."

        Me.DataGridView9.Columns("Data").FillWeight = 25
        Me.DataGridView9.Columns("ID_Acq").FillWeight = 25
        Me.DataGridView9.Columns("Cliente").FillWeight = 50
        Me.DataGridView9.Columns("Operatrice").FillWeight = 50
        Me.DataGridView9.Columns("Prezzo").FillWeight = 40
        Me.DataGridView9.Columns("Prezzo").DefaultCellStyle.Format = "C2"
        Me.DataGridView9.Columns("Prezzo").HeaderText = "Incasso"
    End Sub
    ''' <summary>
    ''' Fills the direct-arrivals product grid for all operators, then sets the product total and
    ''' the count of distinct client visits.
    ''' </summary>
    Private Sub scriviGrigliaArriviDiretti()

        Grid2.Rows.Clear()
        Grid2.Columns.Clear()
        DataGridView7.Columns.Clear()
        returnDtDate()

        ' No operator filter here; Prezzo is hidden in the grid but still read by
        ' calcolaTotaliProdotti.
        DataGridView7.DataSource = VendutoProdotti(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        Me.DataGridView7.Columns("idCl").Visible = False
        Me.DataGridView7.Columns("Prezzo").Visible = False
        Me.DataGridView7.Columns("ID_Acq").HeaderText = "ID inc."

        Me.DataGridView7.Columns("Data").FillWeight = 25
        Me.DataGridView7.Columns("ID_Acq").FillWeight = 25
        Me.DataGridView7.Columns("Cliente").FillWeight = 50
        Me.DataGridView7.Columns("Operatrice").FillWeight = 50
        calcolaTotaliProdotti()
        Dim col As New Collection
        Dim n As Integer = 0


        ' Row 0 is skipped and each row gives a key from the client in column 8 and the date in
        ' column 7, so a client counts once per day: client 12 on 5 March seen here and again in
        ' DataGridView7 adds 1 in all.
        For i = 1 To Grid2.RowsCount - 1
            If StampaAppuntamenti.IsInCollection(col, Grid2(i, 8).Value & " - " & CDate(Grid2(i, 7).Value).ToShortDateString) = False Then
                n = n + 1
                col.Add(Grid2(i, 8).Value & " - " & CDate(Grid2(i, 7).Value).ToShortDateString)
            End If
        Next
        ' The same client/day keys are checked against the keys taken from Grid2, so visits with
        ' only product sales are also counted.
        For Each r As DataGridViewRow In DataGridView7.Rows
            If StampaAppuntamenti.IsInCollection(col, r.Cells("idCl").Value & " - " & CDate(r.Cells("Data").Value).ToShortDateString) = False Then
                n = n + 1
                col.Add(r.Cells("idCl").Value & " - " & CDate(r.Cells("Data").Value).ToShortDateString)
            End If
        Next
        entrateTextBox.Text = n
    End Sub
    ''' <summary>
    ''' Sums Prezzo once per ID_Acq: two rows with ID_Acq 40 and Prezzo 30 add 30, not 60, since the
    ''' first row seen sets that purchase's amount.
    ''' </summary>
    Private Sub calcolaTotaliProdotti()
        Dim stot As Decimal = 0
        Dim IdApp As New Collection
        For Each r As DataGridViewRow In DataGridView7.Rows
            If StampaAppuntamenti.IsInCollection(IdApp, CStr(r.Cells("ID_Acq").Value)) = False Then
                stot = stot + r.Cells("Prezzo").Value
                IdApp.Add(r.Cells("ID_Acq").Value)
            End If
        Next
        ' The total is shown with a euro sign and two decimals from FormatNumber.
        totProdText.Text = "€" & (FormatNumber(stot, 2))
    End Sub
End Class
