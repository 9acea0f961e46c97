' Builds the grid of a loaded customer's purchases with open or partial balances, and lists
' customers who have unpaid purchases. VisualizzaVenditeParziali keeps the customer's top-level
' purchases (rows with no idAcq) in a working table and adds the Versato of their linked rows into
' them. It then attaches the first matching appointment to each, hides rows covered by a promo or
' with no balance left, filters the rest, binds them to DataGridView3 and appends button columns.
' ControllaClientiDaNotificare reads the customer and purchase tables cached in dtPublic, loading
' each one only when it is Nothing. Option Compare Text makes string comparisons with = and <> in
' this file case-insensitive.
Option Compare Text
Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two optional ids default to 0, which turns their filter off; any value above 0 enables
    ''' the text filter on the matching combo box.
    ''' </summary>
    Friend Sub VisualizzaVenditeParziali(Optional idTrFilter As Integer = 0, Optional idPrFilter As Integer = 0)
        DataGridView3.Columns.Clear()
        Dim Dtacq As New Acq
        Dim DTAcquisti = Dtacq.ReturnDTClienteAcquisti(_ClienteCaricato.ID, True, "", True)

        ' The FriendPay gate holds when the module is on and the user is neither an administrator
        ' nor allowed visFriendPay. With visAllCheck unchecked, each Totale becomes
        ' returnSaldoFake of the root purchase (idAcq when set, else the row's own ID). Saldo is
        ' then recomputed, e.g. Dotae 100 and Versato 30 give Saldo 70.
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay Then
            If visAllCheck.Checked = False Then
                For Each rowOriginale As DataRow In DTAcquisti.Rows
                    Dim idDotae As Integer = rowOriginale("ID")
                    If rowOriginale("idAcq") <> "" Then idDotae = rowOriginale("idAcq")
                    Dim Dotae = New Acq().returnSaldoFake(idDotae)
                    rowOriginale("Totale") = Dotae
                    rowOriginale("Saldo") = Dotae - rowOriginale("Versato")
                Next
            End If
        End If

        ' Top-level purchases are the rows whose idAcq is null or empty; rows with an idAcq point
        ' to their parent's ID.
        Dim Collegati = DTAcquisti.Select("idAcq IS NULL or idAcq=''")

        ' Clone copies only the schema. hide marks rows left out of the grid, dad marks a promo
        ' row already expanded, and idApp, Trattamento and DataApp receive the appointment data.
        Dim dtAvanzati As DataTable = DTAcquisti.Clone
        dtAvanzati.Columns.Add("hide", GetType(Boolean))
        dtAvanzati.Columns.Add("idPromo", GetType(String))
        dtAvanzati.Columns.Add("dad", GetType(Boolean))
        dtAvanzati.Columns.Add("idApp")
        dtAvanzati.Columns.Add("Trattamento")
        dtAvanzati.Columns.Add("DataApp", GetType(Date))

        ' Only non-provisional rows are imported. If ImmediataCheck is unchecked and any top-level
        ' row exists, the method returns here before the grid is rebound.
        For Each daa As DataRow In Collegati
            If ImmediataCheck.Checked Then
                If daa("Provvisorio") = False Then
                    dtAvanzati.ImportRow(daa)
                End If
            Else
                Exit Sub
            End If
        Next

        ' Under the gate, rows with Totale 0 are hidden. Other rows have Versato and Saldo rebuilt
        ' from zero over the row itself and its linked rows, skipping Prenotazioni. Example:
        ' Totale 100, own Versato 20 and a child paying 30 give Versato 50 and Saldo 50.
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay And visAllCheck.Checked = False Then
            For Each row As DataRow In dtAvanzati.Rows
                'Calcola le prenotazioni associate e le somma
                If row("Totale") = 0 Then
                    row("hide") = True
                    row("dad") = False
                Else
                    Dim versato As Decimal = 0
                    Dim saldo As Decimal = row("Totale")
                    For Each legato As DataRow In DTAcquisti.Rows
                        If legato("Pagamento") = "Prenotazioni" Then Continue For 'Abbiamo già cacolato il costo delle prenotazioni associate
                        ' Or does not short-circuit, so both tests run on every linked row.
                        If row("ID").ToString = legato("idAcq") Or row("ID") = legato("ID") Then
                            versato += legato("Versato")
                            saldo -= legato("Versato")
                        End If
                    Next
                    row("Versato") = versato
                    row("Saldo") = saldo
                    row("hide") = False
                    row("dad") = False
                    row("idPromo") = ""
                End If
            Next
        Else
            'Verifichiamo le prenotazioni associate: aggiorniamo i saldi e le quantità e le istanze delle prenotazioni
            For Each row As DataRow In dtAvanzati.Rows
                'Calcola le prenotazioni associate e le somma
                For Each legato As DataRow In DTAcquisti.Rows
                    If row("ID").ToString = legato("idAcq") Then
                        row("Versato") += legato("Versato")
                        row("Saldo") -= legato("Versato")
                    End If
                Next
                row("hide") = False
                row("dad") = False
                row("idPromo") = ""
            Next
        End If
        ' For IDs 1 and 2 this builds "( ID_Acq='1' OR  ID_Acq='2' )". Cutting 3 characters drops
        ' the trailing "OR " and leaves a space. With no rows conf stays "(" and becomes "()" of
        ' length 2, so the test below chooses the unfiltered query.
        Dim conf = "("
        For Each row As DataRow In dtAvanzati.Rows
            conf &= " ID_Acq='" & row("ID") & "' OR "
        Next
        If conf.Length > 3 Then
            conf = conf.Substring(0, conf.Length - 3)
        End If
        conf &= ")"

        Dim DTARChatted As DataTable
        If conf.Length > 3 Then
            ' Passes the ID list and the idApp=ID condition to AppuntamentiDT as the filter text,
            ' so one query serves all rows.
            DTARChatted = New Appuntamento().AppuntamentiDT(" AND " & conf & " AND idApp=ID")
        Else
            DTARChatted = New Appuntamento().AppuntamentiDT(" AND idApp=ID")

        End If
        'Controllo se sono presenti degli appuntamenti associati
        For Each Prodotto As DataRow In dtAvanzati.Rows
            ' Only the first matching appointment, APPRows(0), is used. An idPromo of 0 is stored
            ' as "" so that the promo pass below skips the row.
            Dim APPRows As DataRow() = DTARChatted.Select("ID_Acq=" & Prodotto("ID") & " and idApp=ID")

            If APPRows.Length = 0 Then
                'Non ci sono appuntamenti associati
            Else
                If APPRows(0)("idPromo") = 0 Then
                    Prodotto("idPromo") = ""
                    Prodotto("idApp") = APPRows(0)("idApp")
                    Prodotto("Trattamento") = APPRows(0)("Trattamento")
                Else
                    Prodotto("idPromo") = APPRows(0)("idPromo")
                    Prodotto("idApp") = APPRows(0)("idApp")
                    Prodotto("Trattamento") = APPRows(0)("Trattamento")
                End If
                Prodotto("DataApp") = APPRows(0)("Data")
            End If

        Next

        'Attribuiamo il nome dei prodotti collegati
        For Each row As DataRow In dtAvanzati.Rows
            ' Promo grouping only touches rows flagged Provvisorio. Any other row keeps the hide
            ' value set above.
            If row("Provvisorio") = False Then Continue For
            'Otteniamo i prodotti collegati
            If row("idPromo") <> "" And row("hide") = False And row("dad") = False Then
                ' Setting dad marks this row as the head of its promo, so another head's pass
                ' cannot hide it.
                row("dad") = True
                Dim prodottiCollegati = New Promo With {.Centro = CentroUtente}.ProdottiCollegati(row("idPromo"))

                For Each prodottiCollegato As DataRow In prodottiCollegati.Rows 'prodottiCollegati è il risultato della stored che mi restituisce i vari prodotti di una promo, prodottiCollegato è la riga dei vari Prodotti che possono essere a loro volta o delle promo (Prodotto=False) o dei prodotti singoli (Prodotto=True)
                    If prodottiCollegato("Prodotto") = True Then Continue For 'Se prodottiCollegato("Prodotto") è true vuol dire che sono nell'iterazione che rappresenta un prodotto singolo quindi continuo
                    'Rappresenta le qtà collegate al prodotto
                    For x As Integer = 1 To prodottiCollegato("Qta") - 1
                        'rapresenta le righe dello storico Acquisti
                        For Each TrovaProd As DataRow In dtAvanzati.Rows
                            If TrovaProd("Provvisorio") = False Then Continue For
                            If TrovaProd("ID") = row("ID") Then Continue For
                            If TrovaProd("idPromo") <> row("idPromo") Then Continue For
                            If TrovaProd("hide") = True Then Continue For
                            If TrovaProd("dad") = True Then Continue For
                            Dim Ac As New Acquisto
                            ' A sibling matches when its purchase's BLOG equals the component's
                            ' ID_Oggetto. Rows(0) requires ReturnDTAcquistiDatoAcq to return at
                            ' least one row. Exit For stops after the first match, so each unit
                            ' hides at most one row.
                            Dim dtDatiAcq = Ac.ReturnDTAcquistiDatoAcq(TrovaProd("ID")) 'Fa il confronto ID_Oggetto Blog 
                            Dim drAcq = dtDatiAcq.Rows(0)
                            If prodottiCollegato("ID_Oggetto") = drAcq("BLOG") Then
                                TrovaProd("hide") = True
                                TrovaProd("dad") = False
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
        Next

        ' With ImmediataCheck on, rows whose appointment date is after today are hidden. So are
        ' rows whose Saldo rounds to 0 at two decimals, e.g. 0.004.
        If ImmediataCheck.Checked Then
            For Each row As DataRow In dtAvanzati.Rows
                If IsDBNull(row("DataApp")) = False Then
                    If CDate(row("DataApp")).Date > Today.Date Then
                        'qua arrivano appuntamenti con stato 3 ma con data spostata in avanti nel futuro
                        row("hide") = True
                    End If
                End If

                If Math.Round(row("Saldo"), 2) = 0 Then
                    'qua arrivano GLI APPUNTAMENTI in stato 5 eliminati o GLI APPUNTAMENTI eliminati in attesa di riscossione o pagamento oppure un appuntamento di stato 3 ma con data spostata in avanti nel futuro per errore
                    row("hide") = True
                End If
            Next
        End If


        ' Only rows still visible reach InserisciAcquistiNelDT, which receives a copy and whose
        ' result replaces the table.
        Dim dtImmediate As DataTable = dtAvanzati.Clone
        For Each row As DataRow In dtAvanzati.Rows
            If row("hide") = False Then
                dtImmediate.ImportRow(row)
            End If
        Next
        dtImmediate = InserisciAcquistiNelDT(dtImmediate.Copy)

        ' Keeps rows whose Acquisto contains the treatment combo text, escaped for LIKE by
        ' EscapeLike, or whose Trattamento equals idTrFilter.
        If idTrFilter > 0 Then
            Dim newdtimmediate As DataTable = dtImmediate.Clone
            Dim rows = dtImmediate.Select("Acquisto like '%" & EscapeLike(trattComboBox.Text) & "%' or Trattamento='" & idTrFilter & "'")
            For Each dRow As DataRow In rows
                newdtimmediate.ImportRow(dRow)
            Next
            dtImmediate = newdtimmediate
        End If

        ' This filter runs after the treatment filter, so with both ids set a row must pass both.
        If idPrFilter > 0 Then
            Dim newdtimmediate As DataTable = dtImmediate.Clone
            Dim rows = dtImmediate.Select("Acquisto like '%" & EscapeLike(promoComboBox.Text) & "%'")
            For Each dRow As DataRow In rows
                newdtimmediate.ImportRow(dRow)
            Next
            dtImmediate = newdtimmediate
        End If
        DataGridView3.DataSource = dtImmediate

        formatta(DataGridView3)


        Dim _mod = My.Resources.situazionevendite_37
        ' The button columns are added after binding so they follow the data columns. Their Names
        ' are the keys used by the row loop below.
        Dim visualizza As New DataGridViewButtonColumn()
        visualizza.Name = "VIS"
        visualizza.FillWeight = 60
        visualizza.HeaderText = ""
        visualizza.Text = My.Resources.situazionevendite_02
        visualizza.UseColumnTextForButtonValue = True
        Dim modifica As New DataGridViewButtonColumn()
        modifica.Name = "MOD"
        modifica.FillWeight = 60
        modifica.HeaderText = ""
        modifica.Text = _mod
        modifica.UseColumnTextForButtonValue = True
        Dim storiaComposizioneButton As New DataGridViewButtonColumn
        storiaComposizioneButton.Name = "Storia"
        storiaComposizioneButton.FillWeight = 60
        storiaComposizioneButton.HeaderText = ""
        storiaComposizioneButton.Text = My.Resources.situazionevendite_03
        storiaComposizioneButton.UseColumnTextForButtonValue = True

        Dim Storna As New DataGridViewButtonColumn
        Storna.Name = "stornaBtn"
        Storna.FillWeight = 60
        Storna.HeaderText = ""
        Storna.Text = "Storna saldo residuo"
        Storna.UseColumnTextForButtonValue = True


        DataGridView3.Columns.Add(storiaComposizioneButton)
        DataGridView3.Columns.Add(visualizza)
        DataGridView3.Columns.Add(modifica)
        DataGridView3.Columns.Add(Storna)

        ' Each row may override its button captions. A row whose Acquisto contains the
        ' situazionevendite_04 text gets a different MOD caption. Otherwise a Saldo of exactly 0
        ' (not rounded here) changes the MOD caption and blanks the storno button.
        For Each nrow As DataGridViewRow In DataGridView3.Rows
            If CStr(nrow.Cells("Acquisto").FormattedValue).Contains(My.Resources.situazionevendite_04) Then
                CType(nrow.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                CType(nrow.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_05
            Else
                If nrow.Cells("Saldo").Value = 0 Then
                    CType(nrow.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(nrow.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_06

                    CType(nrow.Cells("stornaBtn"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(nrow.Cells("stornaBtn"), DataGridViewButtonCell).Value = ""
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Returns one row per non-deleted customer with at least one unpaid, non-deleted purchase. The
    ''' Provvisorio parameter is not read in the body.
    ''' </summary>
    Friend Function ControllaClientiDaNotificare(Provvisorio As Boolean) As DataTable
        'Creiamo un DataTable che conterrà le informazioni sui clienti da notificare
        Dim DTFinale = New DataTable
        DTFinale.Columns.Add("ID")
        DTFinale.Columns.Add("Cliente")
        DTFinale.Columns.Add("Telefono")
        DTFinale.Columns.Add("Cognome")
        DTFinale.Columns.Add("Nome")


        ' Both cached tables are loaded only when they are Nothing; later calls reuse whatever
        ' dtPublic holds.
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim DtClierti = dtPublic._dtClientiPublic
        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
        Dim dtAcquisti = dtPublic._DtAcqPublic
        Dim filterSaldo As String = ""
        ' Under the same FriendPay gate as the grid, purchases with Pagamento Prenotazioni do not
        ' count as unpaid.
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay Then
            filterSaldo = " AND Pagamento <> 'Prenotazioni' "
        End If
        For Each rowcliente As DataRow In DtClierti.Rows
            If rowcliente("DEL") = True Then
                Continue For 'Saltiamo i clienti eliminati
            End If
            'Eliminati non posso permetterli nello storico acquint
            Dim AcquistiCliente As DataRow() = dtAcquisti.Select("DEL='False' AND ID_Cliente=" & rowcliente("ID") & filterSaldo)

            For Each Acquisto As DataRow In AcquistiCliente
                If Acquisto("Pagato") = False Then
                    Dim Trovato = False
                    ' Duplicates are avoided by a linear search on the ID column of DTFinale. A
                    ' customer with several unpaid purchases is therefore added once.
                    For Each rowTrovati As DataRow In DTFinale.Rows
                        If CStr(rowTrovati(0)) = CStr(Acquisto("ID_Cliente")) Then
                            Trovato = True
                            Exit For
                        End If
                    Next
                    If Trovato = False Then
                        Dim Cliente = New Cliente
                        Dim rowCliente2 = dtPublic._dtClientiPublic.Select("ID=" & Acquisto("ID_Cliente"))
                        ' The customer's details come from the cached table; the added row takes
                        ' whatever the Cliente object holds after CaricaDati.
                        If rowCliente2.Length > 0 Then Cliente.CaricaDati(rowCliente2(0))

                        DTFinale.Rows.Add(Cliente.ID, Cliente.Cognome & " " & Cliente.Nome, Cliente.Telefono, Cliente.Cognome, Cliente.Nome)

                    End If
                End If
            Next
        Next
        Return DTFinale
    End Function

End Class
