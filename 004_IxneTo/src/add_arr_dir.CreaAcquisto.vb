' CreaAcq saves one sale for a client and returns its new header ID. It reads the paid amount from
' two text boxes and splits off the VAT. It builds a description from the checked rows of the
' services grid (DataGridView1) and the products grid (DataGridView3), then inserts the Acq
' header. The header's identity is read straight away because every Acquisto row inserted next
' needs it. Promotions are expanded into AcqTr rows before their Acquisto exists, so those rows
' are re-linked afterwards. The method then adds loyalty points and incentive movements, drops
' three cached tables and refreshes any related forms that are open.
Option Compare Text

Partial Class add_arr_dir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' idCl is used only for the Cliente on the header. The points section loads its client from
    ''' ComboBox1.SelectedValue instead. The return value is the identity read back after the Acq
    ''' insert.
    ''' </summary>
    Public Function CreaAcq(idCl As Integer) As Integer
        Dim tot_appo As Decimal
        ' The second box is added at one hundredth of its value, so 50 and 25 give 50.25. Both
        ' texts are converted implicitly using the current culture. An empty second box counts as
        ' 0, and an empty first box or a non-numeric box throws InvalidCastException.
        tot_appo = Math.Round(TotaleText.Text + (If(EuroText.Text.Trim = "", "0", EuroText.Text) * 0.01), 2)

        ' Whatever CalcolaIvaDaTotale returns is treated as the tax part of tot_appo and
        ' subtracted from it on the net line below. If it returned 22 for a total of 122,
        ' netto_tot would be 100.
        Dim imponibileDuo As Decimal = Math.Round(CalcolaIvaDaTotale(tot_appo, PercIVA), 3)

        Dim netto_tot As Decimal
        Dim iva_tot As Decimal
        Dim prezzo_nuovo_netto_pro As Decimal
        Dim prezzo_nuovo_iva_pro As Decimal
        Dim tot_pro As Decimal


        Dim Importo As Decimal

        netto_tot = Math.Round((tot_appo - imponibileDuo), 3)
        ' The net is then grossed up again at PercIVA. With PercIVA 22 and a net of 100, the VAT
        ' is 22.000 and tot_pro is 122, so tot_pro only drifts from tot_appo by the 3-decimal
        ' rounding steps.
        prezzo_nuovo_netto_pro = Math.Round(netto_tot, 3)
        prezzo_nuovo_iva_pro = Math.Round(prezzo_nuovo_netto_pro * (PercIVA / 100), 3)
        ' FormatNumber turns the sum into a culture-formatted string with two decimals, which is
        ' converted implicitly back to Decimal on assignment.
        tot_pro = FormatNumber((Math.Round((prezzo_nuovo_netto_pro + prezzo_nuovo_iva_pro), 3)), 2)

        ' By default the recorded amount is the recomputed gross. When the sale is not marked as
        ' paid in full, it is replaced just below by the deposit box.
        Importo = tot_pro

        If SaldatoRadio.Checked = False Then
            ' Dots are turned into commas before the implicit conversion, so "12.50" becomes
            ' "12,50". The result therefore depends on the current culture reading the comma as
            ' the decimal separator.
            Importo = AccontoText.Text.Replace(".", ",")
        End If
        'inserisco la promo nella box promo e i prodoti coinvolti
        Dim proColl As New Collection
        ' proColl records promo IDs already written into the description, and promoColl records
        ' promos already inserted. Each is shared by the services and products loops, so a promo
        ' on several rows, or in both grids, is handled once per call.
        Dim promoColl As New Collection
        Dim testoPromo As String = ""

        ' Only checked service rows contribute. A plain row adds its formatted treatment name, and
        ' a promo row adds the promo name. A line break follows unless the row is the grid's last
        ' row by index, whether or not that row is checked.
        For Each rw As DataGridViewRow In DataGridView1.Rows
            If rw.Cells("Check").Value = False Then
                Continue For
            Else
                If rw.Cells("idpromo").Value = 0 Then
                    testoPromo &= rw.Cells("Trattamento").FormattedValue
                    If rw.Cells("idpromo").Value > 0 Then
                        testoPromo &= " " & My.Resources.nuovafattura_30
                    End If
                    If DataGridView1.RowCount - 1 > rw.Index Then
                        testoPromo &= vbCrLf
                    End If
                Else
                    If StampaAppuntamenti.IsInCollection(proColl, rw.Cells("idpromo").Value) Then
                        Continue For
                    End If
                    proColl.Add(rw.Cells("idpromo").Value)
                    ' The promo table is loaded lazily for CentroUtente and kept in the shared
                    ' field. It is not cleared at the end of this method, so later calls reuse it.
                    If IsNothing(_DtPromoPublic) Then
                        Dim p As New Promo
                        p.Centro = CentroUtente
                        _DtPromoPublic = p.VisualizzaPromoInDS("main").Tables(0)
                    End If

                    ' The promo name is taken from the first cached row whose ID matches, so the
                    ' promo must be present in that table.
                    testoPromo &= _DtPromoPublic.Select("ID='" & rw.Cells("idpromo").Value & "'")(0).Item("Nome")
                    If rw.Cells("idpromo").Value > 0 Then
                        testoPromo &= " " & My.Resources.nuovafattura_30
                    End If
                    If DataGridView1.RowCount - 1 > rw.Index Then
                        testoPromo &= vbCrLf
                    End If

                End If

            End If
        Next
        'prodotti
        For Each rw As DataGridViewRow In DataGridView3.Rows
            If rw.Cells("Check").Value = False Then
                Continue For
            Else
                If rw.Cells("idpromo").Value = 0 Then
                    ' Each unit of a product gets its own line, so a Qta of 3 writes the product
                    ' name three times separated by line breaks.
                    For x As Integer = 1 To rw.Cells("Qta").Value
                        If x > 1 Then
                            testoPromo &= vbCrLf
                        End If
                        testoPromo &= rw.Cells("Prodotto").FormattedValue
                    Next
                    If DataGridView3.RowCount - 1 > rw.Index Then
                        testoPromo &= vbCrLf
                    End If
                Else
                    If StampaAppuntamenti.IsInCollection(proColl, rw.Cells("idpromo").Value) Then
                        Continue For
                    End If
                    proColl.Add(rw.Cells("idpromo").Value)
                    If IsNothing(_DtPromoPublic) Then
                        Dim p As New Promo
                        p.Centro = CentroUtente
                        _DtPromoPublic = p.VisualizzaPromoInDS("main").Tables(0)
                    End If

                    testoPromo &= _DtPromoPublic.Select("ID='" & rw.Cells("idpromo").Value & "'")(0).Item("Nome")
                    If rw.Cells("idpromo").Value > 0 Then
                        testoPromo &= " " & My.Resources.nuovafattura_30
                    End If
                    If DataGridView3.RowCount - 1 > rw.Index Then
                        testoPromo &= vbCrLf
                    End If

                End If

            End If
        Next

        ' The header is saved before any detail row because every Acquisto below is created with
        ' idAcq. RecuparaIdentity is called immediately after AddToDb so it returns this insert's
        ' ID.
        Dim nuovoAcq As New Acq(Today, prezzo_nuovo_netto_pro, 0, Importo, SaldatoRadio.Checked, New Cliente With {.ID = idCl}, PagamentoCombo.Text, "", PercIVA, "", False, False, False, testoPromo, "", importoPrenotazione, 0)
        nuovoAcq.AddToDb(False)
        Dim idAcq As Integer = RecuparaIdentity("Acq")

        ' Solo in inserimento
        'INSERISCO I PRODOTTI
        For Each riga As DataGridViewRow In DataGridView3.Rows
            If riga.Cells("Check").Value = False Then
                Continue For
            Else
                ' Each product's grid price is treated as a gross price. Its tax is split off the
                ' same way as for the total, and CalcolaSconto is called with a discount of 0.
                Dim prezzoRiga As Decimal = Math.Round(riga.Cells("Prezzo").Value, 3)
                Dim iva, prezzo_netto, prezzo_scontato, prezzo_iva As Decimal

                iva = Math.Round(CalcolaIvaDaTotale(prezzoRiga, PercIVA), 3)
                prezzo_netto = Math.Round((prezzoRiga - iva), 3)
                prezzo_scontato = Math.Round(CalcolaSconto(prezzo_netto, 0), 3)
                prezzo_iva = Math.Round(prezzo_scontato * (PercIVA / 100), 3)


                Dim Importotr, Ivatr, PrezzoNettotr As Decimal
                Importotr = prezzoRiga
                Ivatr = iva
                PrezzoNettotr = prezzo_scontato
                ' A numeric Costo cell overrides the grid price as the gross amount. The net
                ' derived from it then usually differs from prezzo_scontato and is stored as the
                ' row's Prezzo below.
                If IsNumeric(riga.Cells("Costo").Value) Then
                    Importotr = Math.Round(riga.Cells("Costo").Value, 3)
                    Ivatr = Math.Round(CalcolaIvaDaTotale(Importotr, PercIVA), 3)
                    PrezzoNettotr = Math.Round(Importotr - Ivatr, 3)
                End If

                If riga.Cells("idpromo").Value = 0 Then

                    Dim idpro As String = riga.Cells("ID").Value
                    ' A product without a promo is stored as one Acquisto per unit, so a Qta of 2
                    ' gives two identical rows. The fourth constructor argument is True here and
                    ' False for services.
                    For x As Integer = 1 To riga.Cells("Qta").Value
                        Dim Acqto As New Acquisto(idpro, Today, New Promo With {.ID = 0}, True, idAcq, prezzo_scontato, 0)
                        Acqto.idOp = riga.Cells("op").Value

                        ' A discount is copied only when the Sconto cell is present, numeric and
                        ' positive, so zero or blank discounts leave the default.
                        If IsNothing(riga.Cells("Sconto").Value) = False AndAlso IsNumeric(riga.Cells("Sconto").Value) = True AndAlso riga.Cells("Sconto").Value > 0 Then
                            Acqto.sconto = riga.Cells("Sconto").Value
                        End If
                        If Not prezzo_scontato = PrezzoNettotr Then
                            'dipente dal calcolo della cella
                            Acqto.Prezzo = PrezzoNettotr
                        End If
                        ' Products take their VAT rate from the row's percivacol cell, while
                        ' services and promos use PercIVA.
                        Acqto.iva = riga.Cells("percivacol").Value
                        Acqto.AddToDb(True) 'ok
                    Next

                Else
                    'promozione
                    If StampaAppuntamenti.IsInCollection(promoColl, riga.Cells("idpromo").Value) Then
                        Continue For
                    End If
                    ' A promo is inserted once per call even if several rows or both grids carry
                    ' it. The rows that follow are skipped by the check above.
                    promoColl.Add(riga.Cells("idpromo").Value)
                    Dim dtout As New DataTable
                    dtout.Columns.Add("ID")
                    ' Only linked items whose Prodotto flag is False, meaning treatments, are
                    ' expanded. For each unit an AcqTr is inserted with an empty Acquisto, and its
                    ' identity is kept in dtout for linking later.
                    Dim dt As DataTable = New Promo().ProdottiCollegati(riga.Cells("idpromo").Value)
                    Dim idpro As String = ""
                    For Each r As DataRow In dt.Rows
                        If r("Prodotto") = False Then
                            ' The treatments table is cached lazily in the shared field, the same
                            ' way as the promo table.
                            If IsNothing(_DtTrattPublic) Then
                                Dim t As New Trattamento()
                                t.Centro = CentroUtente
                                _DtTrattPublic = t.ReturnDTAll("main")
                            End If

                            Dim rt() As DataRow = _DtTrattPublic.Select("ID='" & r("ID_Oggetto") & "'")
                            If rt.Length > 0 Then
                                ' A treatment whose cached row has DEL set is skipped. One with no
                                ' cached row at all is still inserted.
                                If rt(0)("DEL") = True Then
                                    Continue For
                                End If
                            End If

                            For t As Integer = 1 To r("Qta")
                                ' idpro collects every inserted treatment ID joined by hyphens.
                                ' Items 5 with Qta 2 and 9 with Qta 1 give "5-5-9".
                                If idpro.Length = 0 Then
                                    idpro = r("ID_Oggetto")
                                Else
                                    idpro &= "-" & r("ID_Oggetto")
                                End If

                                Dim acqtr As New AcqTr(New Trattamento With {.ID = r("ID_Oggetto")}, New Promo With {.ID = r("ID_Promo")}, New Appuntamento, New Acquisto, 0)
                                acqtr.AddToDB()
                                dtout.Rows.Add(RecuparaIdentity("AcqTr"))
                            Next

                        End If
                    Next

                    ' The promo's Acquisto carries the price of the grid row that triggered it,
                    ' not a sum of its items.
                    Dim acq As New Acquisto(idpro, Today, New Promo With {.ID = riga.Cells("idpromo").Value}, False, idAcq, prezzo_scontato, 0)
                    acq.idOp = riga.Cells("op").Value
                    acq.iva = PercIVA
                    acq.AddToDb(True)
                    ' This identity must be read right after the promo Acquisto insert, because
                    ' the loop below re-links each stored AcqTr to it. Each one is reloaded by ID
                    ' and edited with the new Acquisto.
                    Dim idAc As Integer = RecuparaIdentity("Acquisti")
                    For Each rr As DataRow In dtout.Rows
                        Dim at As New AcqTr()
                        at.CaricaDati(rr.Item(0))
                        at.ElementoAcquisto = New Acquisto With {.ID = idAc}
                        at.edit(at.ID, True)

                    Next
                End If
            End If

        Next

        ' SERVIZI IN INSERIMENTO
        For Each riga As DataGridViewRow In DataGridView1.Rows
            If riga.Cells("Check").Value = False Then
                Continue For
            Else
                ' A Qta that is missing, non-numeric or empty is taken as 1 and written back into
                ' the grid cell. The OrElse means ToString is never reached on a missing value.
                If Not (IsNothing(riga.Cells("Qta").Value) = False AndAlso IsNumeric(riga.Cells("Qta").Value) = True) OrElse riga.Cells("Qta").Value.ToString = "" Then
                    riga.Cells("Qta").Value = 1
                End If
                ' Each unit of a service is processed separately. For a promo row, only the first
                ' unit inserts anything, because the later units hit the promoColl check and
                ' continue this inner loop.
                For y As Integer = 0 To riga.Cells("Qta").Value - 1

                    Dim prezzoRiga As Decimal = Math.Round(riga.Cells("Prezzo").Value, 3)
                    Dim iva, prezzo_netto, prezzo_scontato, prezzo_iva As Decimal

                    iva = Math.Round(CalcolaIvaDaTotale(prezzoRiga, PercIVA), 3)
                    prezzo_netto = Math.Round((prezzoRiga - iva), 3)
                    prezzo_scontato = Math.Round(CalcolaSconto(prezzo_netto, 0), 3)
                    prezzo_iva = Math.Round(prezzo_scontato * (PercIVA / 100), 3)

                    Dim Importotr, Ivatr, PrezzoNettotr As Decimal
                    Importotr = prezzoRiga
                    Ivatr = iva
                    PrezzoNettotr = prezzo_scontato
                    ' As with products, a numeric Costo replaces the grid price as the gross
                    ' amount for this unit.
                    If IsNumeric(riga.Cells("Costo").Value) Then
                        Dim costo As Decimal = riga.Cells("Costo").Value
                        Importotr = Math.Round(costo, 3)
                        Ivatr = Math.Round(CalcolaIvaDaTotale(Importotr, PercIVA), 3)
                        PrezzoNettotr = Math.Round(Importotr - Ivatr, 3)
                    End If

                    If riga.Cells("idpromo").Value = 0 Then

                        Dim idpro As String = riga.Cells("ID").Value
                        Dim Acqto As New Acquisto(idpro, Today, New Promo With {.ID = 0}, False, idAcq, prezzo_scontato, 0)
                        Acqto.idOp = riga.Cells("op").Value
                        If IsNothing(riga.Cells("Sconto").Value) = False AndAlso IsNumeric(riga.Cells("Sconto").Value) = True AndAlso riga.Cells("Sconto").Value > 0 Then
                            Acqto.sconto = riga.Cells("Sconto").Value
                        End If
                        If Not prezzo_scontato = PrezzoNettotr Then
                            Acqto.Prezzo = PrezzoNettotr
                        End If
                        Acqto.iva = PercIVA
                        Acqto.AddToDb(True)
                        'inserisco il tratamento senza la promo
                        Dim Acqtr As New AcqTr(New Trattamento With {.ID = riga.Cells("ID").Value}, New Promo, New Appuntamento, New Acquisto With {.ID = RecuparaIdentity("Acquisti")}, 0)

                        Acqtr.AddToDB()
                    ElseIf riga.Cells("idpromo").Value > 0 Then
                        If StampaAppuntamenti.IsInCollection(promoColl, riga.Cells("idpromo").Value) Then
                            Continue For
                        End If
                        promoColl.Add(riga.Cells("idpromo").Value)
                        Dim dtout As New DataTable
                        dtout.Columns.Add("ID")
                        ' This repeats the product-side promo expansion: only non-deleted
                        ' treatments, one AcqTr per unit, then one Acquisto for the promo and
                        ' re-linking of every AcqTr to it.
                        Dim dt As DataTable = New Promo().ProdottiCollegati(riga.Cells("idpromo").Value)
                        Dim idpro As String = ""
                        For Each r As DataRow In dt.Rows
                            If r("Prodotto") = False Then
                                If IsNothing(_DtTrattPublic) Then
                                    Dim t As New Trattamento()
                                    t.Centro = CentroUtente
                                    _DtTrattPublic = t.ReturnDTAll("main")
                                End If

                                Dim rt() As DataRow = _DtTrattPublic.Select("ID='" & r("ID_Oggetto") & "'")
                                If rt.Length > 0 Then
                                    If rt(0)("DEL") = True Then
                                        Continue For
                                    End If
                                End If

                                For t As Integer = 1 To r("Qta")
                                    If idpro.Length = 0 Then
                                        idpro = r("ID_Oggetto")
                                    Else
                                        idpro &= "-" & r("ID_Oggetto")
                                    End If

                                    Dim acqtr As New AcqTr(New Trattamento With {.ID = r("ID_Oggetto")}, New Promo With {.ID = r("ID_Promo")}, New Appuntamento, New Acquisto, 0)
                                    acqtr.AddToDB()
                                    dtout.Rows.Add(RecuparaIdentity("AcqTr"))
                                Next


                            End If
                        Next

                        Dim acq As New Acquisto(idpro, Today, New Promo With {.ID = riga.Cells("idpromo").Value}, False, idAcq, prezzo_scontato, 0)
                        acq.iva = PercIVA
                        acq.idOp = riga.Cells("op").Value
                        acq.AddToDb(True)
                        Dim idAc As Integer = RecuparaIdentity("Acquisti")
                        For Each rr As DataRow In dtout.Rows
                            Dim at As New AcqTr()
                            at.CaricaDati(rr.Item(0))
                            at.ElementoAcquisto = New Acquisto With {.ID = idAc}
                            at.edit(at.ID, True)

                        Next
                    End If

                Next
            End If
        Next


        ' AGGIUNGO GLI EVENTUALI PUNTI
        'avvio dei modifica per aggiungere punti
        If LockPremium.Punti = True Then
            ' Points are awarded only when both the licence flag and the points setting are on.
            ' The base is the recomputed gross plus importoPrenotazione, rounded to cents.
            If PuntiAttivo = True Then
                Dim mp As New movimentoPunti

                Dim t_punti = Math.Round(prezzo_nuovo_netto_pro + prezzo_nuovo_iva_pro + importoPrenotazione, 2)

                Dim cc As New Cliente
                ' The client whose points change is the one selected in ComboBox1, loaded fresh so
                ' that its current Punti balance is known.
                cc.CaricaDati(ComboBox1.SelectedValue)

                Dim idCliente As Integer = ComboBox1.SelectedValue
                If Periodicità = True Then
                    ' With a periodic campaign, points are given only if today lies between
                    ' PerioDal and PerioAl, both days included. A negative first difference means
                    ' PerioDal is already past.
                    If (DateDiff(DateInterval.Day, Today.Date, PerioDal) <= 0) And (DateDiff(DateInterval.Day, Today.Date, PerioAl) >= 0) Then
                        ' Fix truncates, so a base of 57.80 with GuadagnaPunti 10 gives 5 points.
                        ' Any base below GuadagnaPunti gives 0, and nothing is recorded.
                        Dim punti As Integer = Fix(t_punti / GuadagnaPunti)
                        If punti > 0 Then
                            ' A client who already has a positive balance gets the balance edited.
                            ' Otherwise AssegnaPremio is called with the new total. In both cases
                            ' a points movement tied to idAcq is stored.
                            If cc.Punti > 0 Then
                                cc.EditPuntiCliente(cc.Punti + punti, idCliente)
                            Else
                                cc.AssegnaPremio(cc.Punti + punti, False, idCliente)
                            End If
                            mp.AddToDb(idCliente, punti, Today.Date, idAcq)
                            ' The SMS reports the balance as the loaded value plus the new points.
                            If PuntismsEnabled = True Then
                                NuovaFattura.InviaSMSSaldoPunti(cc.Punti + punti, cc)
                            End If

                        End If
                    End If
                Else

                    Dim punti As Integer = Fix(t_punti / GuadagnaPunti)

                    If punti > 0 Then
                        If cc.Punti > 0 Then
                            cc.EditPuntiCliente(cc.Punti + punti, idCliente)
                        Else
                            cc.AssegnaPremio(cc.Punti + punti, False, idCliente)
                        End If
                        If PuntismsEnabled = True Then
                            NuovaFattura.InviaSMSSaldoPunti(cc.Punti + punti, cc)
                        End If
                        mp.AddToDb(idCliente, punti, Today.Date, idAcq)

                    End If
                End If
            End If


        End If

        'incentivi
        If LockPremium.moduloIncentivi = True Then
            ' Incentives are computed only when the selected index in ComboBox1 is above 0.
            If ComboBox1.SelectedIndex > 0 Then

                ' importoCassa is the money actually taken, including the booking amount, while
                ' tot is the list total of the Prezzo columns of both grids.
                Dim importoCassa = tot_appo + importoPrenotazione
                Dim _dtInc As DataTable = New incentivo().ReturnDt
                Dim tot As Decimal = (sommaColonnaDgvWithCheck("Prezzo", DataGridView1) + sommaColonnaDgvWithCheck("Prezzo", DataGridView3))
                Dim dtMov As New DataTable

                ' dtMov merges the checked services and products into one list so the incentive
                ' rules below can be applied uniformly.
                dtMov.Columns.Add("id", GetType(Integer))
                dtMov.Columns.Add("desc", GetType(String))
                dtMov.Columns.Add("idpromo", GetType(Integer))
                dtMov.Columns.Add("prezzo", GetType(Decimal))
                dtMov.Columns.Add("qta", GetType(Integer))
                dtMov.Columns.Add("prod", GetType(Boolean))
                dtMov.Columns.Add("idOp", GetType(Integer))

                'caricamento datatable con servizi e prodotti
                For Each rw As DataGridViewRow In DataGridView1.Rows
                    If rw.Cells("check").Value = False Then
                        Continue For
                    End If

                    dtMov.Rows.Add(rw.Cells("ID").Value, rw.Cells("Trattamento").FormattedValue, rw.Cells("idpromo").Value, rw.Cells("prezzo").Value, rw.Cells("qta").Value, False, rw.Cells("op").Value)
                Next

                For Each rw As DataGridViewRow In DataGridView3.Rows
                    If rw.Cells("check").Value = False Then
                        Continue For
                    End If

                    ' Products are given operator 0, while services carry the operator from their
                    ' row.
                    dtMov.Rows.Add(rw.Cells("ID").Value, rw.Cells("Prodotto").FormattedValue, rw.Cells("idpromo").Value, rw.Cells("prezzo").Value, rw.Cells("qta").Value, True, 0)
                Next

                For Each rw As DataRow In dtMov.Rows
                    Dim prezzo = rw("prezzo") * rw("qta")
                    If tot_appo <> Math.Round(tot, 2) Then
                        ' When the amount paid differs from the sum of the list prices, each row
                        ' gets a share in proportion to its price times its quantity. For example,
                        ' prices 30 and 20 (tot 50) with importoCassa 40 give 24 and 16.
                        prezzo = (prezzo * importoCassa) / tot
                    End If
                    ' Incentive rules are matched on the row's ID through idOgg and a type code: 1
                    ' for treatments, 2 for products and 3 for promo rows. Only the first matching
                    ' rule is applied.
                    If rw("idpromo") = 0 Then
                        If rw("prod") = True Then
                            'ricerca incentivo prodotto
                            Dim rt() As DataRow = _dtInc.Select("tipo='2' and idOgg='" & rw("ID") & "'")

                            If rt.Length > 0 Then
                                ' The incentive amount comes from CalcolaPercentuale on the row's
                                ' possibly rescaled total and the rule's incentivo value.
                                ' importoCassa is stored alongside it.
                                Dim dd As Decimal = CalcolaPercentuale(prezzo, rt(0).Item("incentivo"))

                                Dim mInc As New MovimentoIncentivi(importoCassa, rt(0).Item("incentivo"), dd, idAcq, rw("idOp"), rw("ID"), incentivo.OggettoIncentivo.prodotto, False, 0)
                                mInc.AddToDB()
                            End If
                        Else
                            'trattamento
                            'ricerca incentivo trattamento
                            Dim rt() As DataRow = _dtInc.Select("tipo='1' and idOgg='" & rw("ID") & "'")

                            If rt.Length > 0 Then
                                Dim dd As Decimal = CalcolaPercentuale(prezzo, rt(0).Item("incentivo"))

                                Dim mInc As New MovimentoIncentivi(importoCassa, rt(0).Item("incentivo"), dd, idAcq, rw("idOp"), rw("ID"), incentivo.OggettoIncentivo.trattamento, False, 0)
                                mInc.AddToDB()
                            End If
                        End If
                    Else
                        'ricevere incentivo della promo
                        Dim rt() As DataRow = _dtInc.Select("tipo='3' and idOgg='" & rw("ID") & "'")

                        If rt.Length > 0 Then
                            Dim dd As Decimal = CalcolaPercentuale(prezzo, rt(0).Item("incentivo"))

                            ' For promo rows, ComboBox1.SelectedValue is passed where the other
                            ' branches pass the row's operator.
                            Dim mInc As New MovimentoIncentivi(importoCassa, rt(0).Item("incentivo"), dd, idAcq, ComboBox1.SelectedValue, rw("ID"), incentivo.OggettoIncentivo.promo, False, 0)
                            mInc.AddToDB()
                        End If
                    End If
                Next
            End If
        End If
        ' These cached tables are dropped so the next reader reloads them with the rows just
        ' inserted. The promo and treatment caches are left as they are.
        _DtAcqPublic = Nothing
        _DtAcquistiPublic = Nothing
        _dtAcqTrPublic = Nothing


        ' Any open Movimenti form starts its import worker so the new sale appears there. The
        ' message box blocks until the user confirms.
        If VerificaFormAperto("Movimenti") = True Then
            MsgBox("L'aquisto verrà importato immediatamente nei movimenti, premere ok e attendere", MsgBoxStyle.Information)
            Cursor = Cursors.WaitCursor
            Movimenti.ProgressBar1.Visible = True
            Movimenti.ImportazioneLabel.Visible = True
            ' RunWorkerAsync returns at once, so the wait cursor shows only briefly. It is started
            ' only when the worker is not already busy.
            If Not Movimenti.BackgroundWorker1.IsBusy Then
                Movimenti.BackgroundWorker1.RunWorkerAsync()
            End If
            Cursor = Cursors.Default
        End If

        If VerificaFormAperto("SituazioneVendite") = True Then
            ' An open sales summary recomputes which clients need notifying. It then either
            ' restarts its processing or re-runs its cell-click handler, depending on its
            ' ImmediataCheck box.
            SituazioneVendite._dtDaNot = SituazioneVendite.ControllaClientiDaNotificare(False)
            If SituazioneVendite.ImmediataCheck.Checked = True Then
                SituazioneVendite.startProcessVenditeRadio()
                SituazioneVendite.DataGridView2.ClearSelection()
            Else
                SituazioneVendite.DataGridView2_CellClick()
            End If
        End If

        ' An open takings form re-runs its search so the new sale is included.
        If VerificaFormAperto("GestioneIncassi") = True Then
            GestioneIncassi.ricerca()
        End If

        ' The caller receives the header ID, which is the same ID used by every detail, points and
        ' incentive row created above.
        Return idAcq
    End Function

End Class
