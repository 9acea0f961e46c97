' Manages the movements grid of the Movimenti form and turns sales into ledger income. A click in
' the DEL column deletes a movement and reverses its amount on the cash or bank balance and on the
' balance keyed by the row's Movimento value. For a movFin movement it also deletes an adjacent
' mirror entry. It can then cascade to the linked sale, the stock and the appointments before
' reloading the grid; a click in MOD opens the edit form instead. ImportaAcquistiNonPresenti walks
' the sales and, using AcquistoPresenteInMov, adds an income movement for each sale that has none,
' describing its items and its instalment status. The shared table _DtAcqPublic is filled on first
' need and then reused.
Option Compare Text
Imports Google.Apis.Calendar.v3.Data.Acl
Imports System.Data.SqlServerCe
Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form


    Private Sub DataGrid1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid1.CellClick
        ' Only the DEL and MOD columns react; a click in any other column matches neither branch
        ' and does nothing.
        If e.ColumnIndex = DataGrid1.Columns("DEL").Index Then
            Dim messaggio
            messaggio = funzioni_pubbliche.MsgBox("Vuoi davvero eliminare il movimento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If messaggio = MsgBoxResult.Yes Then
                Dim movDaEliminare As New Movimento
                movDaEliminare.CaricaDatiID(DataGrid1.Item("ID", e.RowIndex).Value)
                ' A movFin movement may have a mirror at ID+1 or ID-1. The mirror is also movFin,
                ' on the same day, with the same absolute Entrata+Uscita+Prenotazioni and an
                ' opposite Tipo (row Tipo 1 when the deleted one is Entrata, 0 when Uscita). That
                ' mirror is deleted with it.
                If movDaEliminare.movFin Then
                    Dim dt As DataTable = New Movimento().ReturnDT(Nothing, Nothing, "")
                    Dim idEliminato As Integer = 0
                    ' The neighbour search relies on the two entries having consecutive IDs;
                    ' deleting ID 40 checks rows 41 and 39.
                    Dim movSucc As DataRow() = dt.Select("ID='" & movDaEliminare.ID + 1 & "'")
                    If movSucc.Length > 0 Then
                        If movSucc(0)("movFin") Then
                            If CDate(movSucc(0)("Data")).Date = movDaEliminare.Data.Date Then
                                ' Absolute values let a pair match whatever signs its columns
                                ' carry, e.g. 50 against -50.
                                If Math.Abs(CDec(movSucc(0)("Entrata") + movSucc(0)("Uscita") + movSucc(0)("Prenotazioni"))) = Math.Abs(movDaEliminare.Entrata + movDaEliminare.Uscita + movDaEliminare.Prenotazione) Then
                                    ' And binds tighter than Or, so this reads (Entrata and row
                                    ' Tipo 1) or (Uscita and row Tipo 0); neither operator
                                    ' short-circuits.
                                    If movDaEliminare.Tipo = Movimento.TipoMovimento.Entrata And movSucc(0)("Tipo") = 1 Or movDaEliminare.Tipo = Movimento.TipoMovimento.Uscita And movSucc(0)("Tipo") = 0 Then
                                        idEliminato = movSucc(0)("ID")
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The predecessor is checked second, so when both neighbours qualify its ID
                    ' overwrites the successor's and only one mirror is deleted.
                    Dim movPrec As DataRow() = dt.Select("ID='" & movDaEliminare.ID - 1 & "'")
                    If movPrec.Length > 0 Then
                        If movPrec(0)("movFin") Then
                            If CDate(movPrec(0)("Data")).Date = movDaEliminare.Data.Date Then
                                If Math.Abs(CDec(movPrec(0)("Entrata") + movPrec(0)("Uscita") + movPrec(0)("Prenotazioni"))) = Math.Abs(movDaEliminare.Entrata + movDaEliminare.Uscita + movDaEliminare.Prenotazione) Then
                                    If movDaEliminare.Tipo = Movimento.TipoMovimento.Entrata And movPrec(0)("Tipo") = 1 Or movDaEliminare.Tipo = Movimento.TipoMovimento.Uscita And movPrec(0)("Tipo") = 0 Then
                                        idEliminato = movPrec(0)("ID")
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' idEliminato stays 0 when no neighbour qualifies, so no extra delete happens.
                    If idEliminato > 0 Then
                        movDaEliminare.Delete(idEliminato, True)
                    End If
                End If
                ' Every value used for the balance reversal below is read from the grid row, not
                ' from movDaEliminare.
                movDaEliminare.Delete(DataGrid1.Item("ID", e.RowIndex).Value, True)
                ' CoB 2 selects the bank account; any other value uses the cash account.
                Dim idcuentaC As Integer = _idCassaPublic
                If DataGrid1.Item("CoB", e.RowIndex).Value = 2 Then idcuentaC = _idBancaPublic
                Dim valMov As Decimal = DataGrid1.Item("Entrata", e.RowIndex).Value
                ' Tipo 1 rows carry their amount in Uscita, others in Entrata. Deleting a cash
                ' outflow of 30 raises the cash balance by 30; deleting an inflow of 30 lowers it
                ' by 30.
                If DataGrid1.Item("Tipo", e.RowIndex).Value = 1 Then valMov = DataGrid1.Item("Uscita", e.RowIndex).Value
                Dim valSaldoCC As Decimal = movDaEliminare.ReturnSaldo(idcuentaC)
                If DataGrid1.Item("Tipo", e.RowIndex).Value = 1 Then
                    movDaEliminare.AggiornaSaldo(valSaldoCC + valMov, idcuentaC)
                Else
                    movDaEliminare.AggiornaSaldo(valSaldoCC - valMov, idcuentaC)
                End If

                ' The balance keyed by the row's Movimento value is reduced by valMov whatever the
                ' Tipo.
                valSaldoCC = movDaEliminare.ReturnSaldo(DataGrid1.Item("Movimento", e.RowIndex).Value)
                movDaEliminare.AggiornaSaldo(valSaldoCC - valMov, DataGrid1.Item("Movimento", e.RowIndex).Value)
                If Not IsDBNull(DataGrid1.Item("idIncasso", e.RowIndex).Value) Then
                    ' FormattedValue 0 means no linked sale, and a set pianoconticheck1 skips the
                    ' whole sale cascade.
                    If DataGrid1.Item("idIncasso", e.RowIndex).FormattedValue <> 0 And Not pianoconticheck1 Then
                        Dim elimincasso
                        elimincasso = funzioni_pubbliche.MsgBox("Vuoi eliminare anche l'incasso registrato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If elimincasso = MsgBoxResult.Yes Then
                            Dim incasso As New Acq
                            incasso.LoadFromID(DataGrid1.Item("idIncasso", e.RowIndex).Value)
                            Dim dtAcq As DataTable = New Acquisto().ReturnDTAcquistiDatoAcq(DataGrid1.Item("idIncasso", e.RowIndex).Value)
                            ' Stock is restored only if the sale had updated it and the user
                            ' agrees. Each promotion line returns every linked product's Qta, each
                            ' direct product line returns one unit, and treatment lines are
                            ' ignored; a promotion bundling 2 of product 7 adds 2 to product 7.
                            If incasso.MagAggiornato Then
                                Dim magg
                                magg = funzioni_pubbliche.MsgBox("Nell'acquisto erano presenti uno o più prodotti, ripristinare il magazzino?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                                If magg = MsgBoxResult.Yes Then
                                    For Each dr As DataRow In dtAcq.Rows
                                        If dr("ID_Promo") > 0 Then
                                            Dim dtp As DataTable
                                            Dim pro As Promo = New Promo()
                                            pro.Centro = ModuloAccesso.CentroUtente
                                            dtp = pro.ProdottiCollegati(dr("ID_Promo"))
                                            For Each drP As DataRow In dtp.Rows
                                                If drP("Prodotto") = True Then
                                                    Dim prod As New Prodotto
                                                    prod.CaricaDati(drP("ID_Oggetto"))
                                                    prod.AggiornaQuantità(drP("ID_Oggetto"), prod.Quantità + drP("Qta"), False, True)
                                                End If
                                            Next
                                        Else
                                            If dr("Prodotto") = True Then
                                                Dim prod As New Prodotto()
                                                prod.CaricaDati(dr("BLOG"))
                                                prod.AggiornaQuantità(dr("BLOG"), prod.Quantità + 1, False, True)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                            Dim audistnv As New Appuntamento
                            ' Linked appointments are read before the sale is logically deleted,
                            ' and this list drives both choices below.
                            Dim dtAppAcq As DataTable = audistnv.AppuntamentoClienteDatoAcq(incasso.ID)
                            incasso.DeleteLogico(incasso.ID, True)
                            If dtAppAcq.Rows.Count > 0 And Not pianoconticheck2 Then
                                Dim eliminaApp = funzioni_pubbliche.MsgBox("Vuoi eliminare anche l'appuntamento collegato a questo acquisto?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                                If eliminaApp = MsgBoxResult.Yes Then
                                    ' Only the first linked appointment is deleted, together with
                                    ' the appointments chained to it.
                                    audistnv.EliminaAppuntamentiCollegati(dtAppAcq.Rows(0)("ID"), True)
                                    audistnv.EliminaAppuntamento(dtAppAcq.Rows(0)("ID"))


                                Else

                                    ' If the appointments are kept, every treatment line of the
                                    ' old sale is detached by setting its purchase and appointment
                                    ' IDs to 0. Each appointment is then made provisional and
                                    ' given a new provisional cash sale dated today at its
                                    ' treatment's price.
                                    Dim appCollegato As New Appuntamento
                                    Dim dtAppuntamento As DataTable = dtAppAcq
                                    For Each drStornoTr As DataRow In New AcqTr().ReturnDtDatoAcq(incasso.ID, "").Rows
                                        Dim trattamentoAcq As New AcqTr
                                        trattamentoAcq.CaricaDati(drStornoTr("ID"))
                                        trattamentoAcq.ElementoAcquisto = New Acquisto With {
                                                .ID = 0}
                                        trattamentoAcq.AppuntamentoCollegato = New Appuntamento With {
                                            .ID = 0}
                                        trattamentoAcq.edit(trattamentoAcq.ID, True)
                                    Next

                                    For Each dr As DataRow In dtAppuntamento.Rows
                                        appCollegato.CaricaDati(dr("ID"))
                                        appCollegato.Provvisorio = True
                                        appCollegato.ModificaAppuntamento(appCollegato.ID, True)
                                        Dim acqNuovo As New Acq(Today.Date, appCollegato.Trattamento.Prezzo, 0, 0, False, appCollegato.Cliente, "Contanti", "", PercIVA, 0, False, False, False, "", "", 0, 0)
                                        acqNuovo.Provvisorio = True
                                        acqNuovo.AddToDb(False)
                                        ' RecuparaIdentity("Acq") is read right after
                                        ' acqNuovo.AddToDb, so both the new line and the
                                        ' appointment point at the sale just added.
                                        Dim acquisto2 As New Acquisto(appCollegato.Trattamento.ID, Today.Date, New Promo With {
                                                               .ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), appCollegato.Trattamento.Prezzo, 0)
                                        acquisto2.AddToDb(True)
                                        appCollegato.Provvisorio = True
                                        appCollegato.ID_Acq = ModuloAccesso.RecuparaIdentity("Acq")
                                        appCollegato.ID = appCollegato.ID
                                        appCollegato.ModificaAppuntamento(appCollegato.ID, True)
                                    Next
                                End If

                            End If

                        End If
                    End If

                    ' The grid is reloaded only after a confirmed deletion.
                    CaricaGriglia()
                End If
            End If
        ElseIf e.ColumnIndex = DataGrid1.Columns("MOD").Index Then
            ' A row without an ID opens nothing.
            If IsNothing(DataGrid1.Item("ID", e.RowIndex).Value) Then Exit Sub
            Dim formModifica As New modMovimento
            formModifica.idDaModificare = DataGrid1.Item("ID", e.RowIndex).Value
            FunzioniFormMDI.ApriForm(formModifica, Home)
        End If
    End Sub

    ''' <summary>
    ''' With dataImpPN unset every sale is scanned, otherwise only those returned for that date. All
    ''' lookup tables are loaded once up front and filtered in memory for each sale.
    ''' </summary>
    Friend Sub ImportaAcquistiNonPresenti()
        Dim dtAC As DataTable
        If IsNothing(dataImpPN) Then
            dtAC = New Acq().ReturnDTTot("")
        Else
            dtAC = New Acq().ReturnDTImpPNDate(CDate(dataImpPN))
        End If
        ' Movements include deleted ones, so a sale whose movement was deleted is not imported
        ' again.
        Dim dtMov As DataTable = New Movimento().ReturnDTConEliminati("")
        Dim dtCl As DataTable = New Cliente With {
            .Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
        Dim dtAcqn As DataTable = New Acquisto().ReturnDT
        Dim dtTtt As DataTable = New Trattamento().ReturnDTAll("main")
        Dim dtProdotto As DataTable = New Prodotto() With {
                    .Centro = ModuloAccesso.CentroUtente}.RestituisciDataSet.Tables(0)
        Dim dtPromo As DataTable = New Promo() With {
                    .Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
        For Each dr As DataRow In dtAC.Rows
            ' Sales flagged DEL or totalBors never get a movement.
            If dr("DEL") = True Then Continue For
            If dr("totalBors") = True Then Continue For
            If AcquistoPresenteInMov(dr("ID"), dtMov) = False Then
                Dim elencotrattamenti As String = ""
                Dim costo As Decimal = 0
                Dim _tipoElementoAcquisto As TipoElementoAcquisto = TipoElementoAcquisto.Trattamento
                elencotrattamenti = ""
                Dim idacCheck As Integer = dr("ID")
                Dim dtAcq1 As DataTable = dtAcqn.Clone
                ' An instalment (idAcq set) takes its item lines from the parent sale's ID; a sale
                ' with no item lines is skipped.
                If IsDBNull(dr("idAcq")) = False Then If dr("idAcq") <> "" Then idacCheck = dr("idAcq")
                Dim rowAcq As DataRow() = dtAcqn.Select("ID_Acq=" + idacCheck.ToString)
                If rowAcq.Length = 0 Then Continue For
                ' The description holds one item per line: the promotion name plus "
                ' (Promozione)", the product Descrizione or the treatment Nome. IDs with no match
                ' in the lookup tables are silently left out.
                For Each drTr As DataRow In rowAcq
                    If drTr("ID_Promo") = 0 Then
                        If drTr("Prodotto") = True Then
                            Dim rowProdotto As DataRow() = dtProdotto.Select("ID=" & drTr("BLOG"))
                            If rowProdotto.Length > 0 Then elencotrattamenti = elencotrattamenti & rowProdotto(0)("Descrizione") & vbCrLf
                        Else
                            Dim rowTtt As DataRow() = dtTtt.Select("ID=" & drTr("BLOG"))
                            If rowTtt.Length > 0 Then elencotrattamenti = elencotrattamenti & rowTtt(0)("Nome") & vbCrLf
                        End If
                    Else
                        Dim rowPromo As DataRow() = dtPromo.Select("ID=" & drTr("ID_Promo"))
                        If rowPromo.Length > 0 Then elencotrattamenti = elencotrattamenti & rowPromo(0)("Nome") & " (Promozione)" & vbCrLf
                    End If
                Next
                If dr("idAcq") <> "" Then
                    Dim totdav As Decimal = 0
                    Dim versato As Decimal = 0
                    ' _DtAcqPublic is loaded only while still Nothing and is then reused across
                    ' calls.
                    If IsNothing(_DtAcqPublic) Then
                        _DtAcqPublic = New Acq().ReturnDTTot("")
                    End If
                    Dim acquistoPadreDt As DataRow() = _DtAcqPublic.Select("ID=" & dr("idAcq"))
                    If acquistoPadreDt.Length > 0 Then
                        ' The gross total is Totale plus PercIVA percent, and the parent's own
                        ' Versato is the starting amount paid. With no parent row found both stay
                        ' 0.
                        totdav = acquistoPadreDt(0)("Totale") + acquistoPadreDt(0)("Totale") * PercIVA / 100
                        versato = acquistoPadreDt(0)("Versato")
                    End If
                    Dim dr2() As DataRow = _DtAcqPublic.Select("idAcq='" & dr("idAcq") & "'")
                    Dim dortAcq As DataTable = _DtAcqPublic.Clone
                    dortAcq.Columns.Add("Stato", GetType(String))
                    ' The parent is imported first, so Rows(0) is the parent and gets Stato
                    ' "Padre". Because its Stato is set, the running sum below skips it.
                    For Each drAcqPadre As DataRow In acquistoPadreDt

                        dortAcq.ImportRow(drAcqPadre)
                        dortAcq.Rows(0)("Stato") = "Padre"
                    Next

                    For Each dr3 As DataRow In dr2
                        dortAcq.ImportRow(dr3)
                    Next
                    dortAcq.DefaultView.Sort = "Data ASC, ID ASC"
                    ' Instalments are walked by Data then ID, each adding its Versato; the one
                    ' that brings the rounded total to the gross total becomes "Saldo", the others
                    ' "Acconto". Totale 100 at PercIVA 22 gives 122; a parent paying 22 then
                    ' instalments of 50 and 50 reach 72 (Acconto) and 122 (Saldo).
                    For Each dr3 As DataRow In dortAcq.Select("", dortAcq.DefaultView.Sort)
                        If IsDBNull(dr3("Stato")) Then
                            versato = versato + dr3("Versato")

                            If Math.Round(versato, 2) = Math.Round(totdav, 2) Then
                                dr3("Stato") = "Saldo"
                            Else
                                dr3("Stato") = "Acconto"
                            End If
                        End If
                    Next
                    Dim acquistoTr As DataRow() = dortAcq.Select("ID=" & dr("ID"))
                    ' The current sale's status prefixes the description, e.g. "Acconto: "
                    ' followed by the item list.
                    If acquistoTr.Length > 0 Then elencotrattamenti = acquistoTr(0)("Stato") & ": " & elencotrattamenti
                End If
                Dim _entrata As Decimal = costo
                ' The movement amount is what this sale paid (Versato); the costo start value is
                ' overwritten.
                _entrata = dr("Versato")
                Dim _tipo As Integer = 0
                ' Option Compare Text makes these payment comparisons case-insensitive. Contanti
                ' and Prenotazioni go to the cash account (tipo 1), any other payment goes to the
                ' bank (tipo 2).
                If dr("Pagamento") = "Contanti" Or dr("Pagamento") = "Prenotazioni" Then
                    _tipo = 1
                Else
                    _tipo = 2
                End If
                Dim _credito As Decimal = 0
                Dim _debito As Decimal = 0
                Dim idcuentaC As Integer = _idCassaPublic
                If _tipo = 2 Then idcuentaC = _idBancaPublic
                Dim sconto As Decimal = 0
                ' For Prenotazioni the paid amount is recorded as sconto and entrata becomes 0, so
                ' no balance is raised. Other payments take valueAmicizia as sconto.
                If dr("Pagamento") = "Prenotazioni" Then
                    sconto = _entrata
                    _entrata = 0
                Else
                    sconto = dr("valueAmicizia")
                End If
                ' Every imported movement is an Entrata of element type Trattamento, whatever its
                ' items. It carries an Acquisto holding the sale's ID and a starting balance equal
                ' to the current Trattamento balance plus entrata.
                Dim mov As New Movimento(Movimento.TipoMovimento.Entrata, CDate(dr("Data")).Date, _tipoElementoAcquisto, elencotrattamenti, _entrata, 0, sconto, New Movimento().ReturnSaldo(_tipoElementoAcquisto) + _entrata, New Acquisto With {
                                         .ID = dr("ID")}, _tipo, _credito, _debito, idcuentaC, 0)
                mov.AddToDB()
                ' After the movement is stored, the Trattamento balance is set to the value read
                ' again plus entrata.
                mov.AggiornaSaldo(_m.ReturnSaldo(_tipoElementoAcquisto) + _entrata, _tipoElementoAcquisto)
            End If

        Next
    End Sub
    ''' <summary>
    ''' Linear scan over all movements, run once per sale; returns True at the first non-null
    ''' idIncasso equal to _id, and False for an empty table.
    ''' </summary>
    Private Function AcquistoPresenteInMov(_id As Object, mov As DataTable) As Boolean
        Dim trovato As Boolean = False
        For Each dr As DataRow In mov.Rows
            If Not IsDBNull(dr("idIncasso")) AndAlso dr("idIncasso") = _id Then
                trovato = True
                Return trovato
            End If
        Next
        Return trovato
    End Function


End Class
