' Builds, for the date in DateTimePicker1, the list of sales that belong to clients with
' appointments that day. BackgroundWorker3_DoWork gathers the distinct client values from that
' day's appointments into collClientiGiorn. It then turns them into an OR filter on Acq.ID_Cliente
' and passes it to VisualizzaVenditeParziali2, or sets an empty dtChiDevePagareParz when there is
' no client. VisualizzaVendita loads sales, recomputes paid and balance amounts, links each sale
' to its appointment, and hides promo children, future rows and clients missing from
' collClientiGiorn. It then stores the remaining rows in dtChiDevePagare after
' InserisciAcquistiNelDT adds a text description of each sale. The dtPublic tables are loaded on
' first use and reused by later calls, so they keep whatever data they held when first filled.
Option Compare Text

Imports System.Management
Imports System.Drawing.Imaging
Imports Google
Imports Google.Apis.Calendar.v3
Imports SourceGrid
Imports SourceGrid.Cells.Editors
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Google.Apis.Util
Imports Google.Apis.Auth.OAuth2

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundWorker3_DoWork() Handles BackgroundWorker3.DoWork

        ' A new collection on every run, so clients from a previously chosen date are not kept;
        ' VisualizzaVendita later reads this same collection to filter rows.
        collClientiGiorn = New Collection

        Dim dtAppGiorn As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")

        'Estrai collezione clienti
        For Each r As DataRow In dtAppGiorn.Rows
            ' IsInCollection skips clients already added, so each client appears only once in the
            ' query filter.
            If StampaAppuntamenti.IsInCollection(collClientiGiorn, CStr(r("Cliente"))) = False Then
                collClientiGiorn.Add(r("Cliente"))
            End If
        Next

        'Crea stringa di ricerca Vendite e Vendite Parziali
        Dim StrQuery As String = "("

        For Each c As String In collClientiGiorn
            ' Single quotes are doubled so a value containing an apostrophe cannot end the SQL
            ' literal early. With clients 5 and 7 the string becomes "(Acq.ID_Cliente='5' OR
            ' Acq.ID_Cliente='7' OR ".
            StrQuery = StrQuery & "Acq.ID_Cliente='" & c.Replace("'", "''") & "'"
            StrQuery = StrQuery & " OR "
        Next
        ' The length is above 1 only when at least one client was appended. The last four
        ' characters " OR " are then cut, and the example ends as " AND (Acq.ID_Cliente='5' OR
        ' Acq.ID_Cliente='7')".
        If StrQuery.Length > 1 Then StrQuery = StrQuery.Substring(0, StrQuery.Length - 4)
        StrQuery = StrQuery & ")"
        ' With no clients the string is just "()" and is turned into an empty string, which
        ' selects the branch that skips the sales query.
        If StrQuery = "()" Then
            StrQuery = ""
        Else
            StrQuery = " AND " & StrQuery
        End If

        If StrQuery <> "" Then
            VisualizzaVenditeParziali2(StrQuery)
        Else
            dtChiDevePagareParz = New DataTable
            BackgroundWorker3.ReportProgress(100)
        End If

        BackgroundWorker3.ReportProgress(100)

    End Sub

    ''' <summary>
    ''' strWhereAcq goes straight to ReturnDTClienteAcquistiAll. The result is written to
    ''' dtChiDevePagare rather than returned.
    ''' </summary>
    Friend Sub VisualizzaVendita(Optional strWhereAcq As String = "")
        Dim dtAcq As DataTable = New Acq().ReturnDTClienteAcquistiAll(True, True, False, strWhereAcq)

        ' This branch runs only when the premium module flag is set, the user is not an
        ' administrator and visFriendPay is false. Totale is then replaced with returnSaldoFake
        ' and Saldo is recomputed from it, so Totale 80 and Versato 30 give Saldo 50.
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay Then
            Dim saldoLim As Decimal = 0

            For Each rAcq As DataRow In dtAcq.Rows
                'id da usare
                Dim id As Integer = rAcq("ID")
                ' A non-empty idAcq points to a parent sale, whose id is used instead of the row's
                ' own ID.
                If rAcq("idAcq") <> "" Then
                    id = rAcq("idAcq")
                End If
                saldoLim = New Acq().returnSaldoFake(id)
                'costo=fake ed aggiorno il saldo
                rAcq("Totale") = saldoLim
                rAcq("Saldo") = saldoLim - rAcq("Versato")
            Next

        End If

        ' Helper columns are added to a copy. hide marks rows to drop, dad marks provisional sales
        ' already acting as promo parents, and the rest are filled from appointments and clients.
        Dim dt As DataTable = dtAcq.Copy
        dt.Columns.Add("hide", System.Type.GetType("System.Boolean"))
        dt.Columns.Add("idPromo", System.Type.GetType("System.String"))
        dt.Columns.Add("dad", System.Type.GetType("System.Boolean"))
        dt.Columns.Add("idApp")
        dt.Columns.Add("Trattamento")
        dt.Columns.Add("DataApp", System.Type.GetType("System.DateTime"))
        dt.Columns.Add("Cliente", System.Type.GetType("System.String"))

        'resetta gli importi se bloccato
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay Then
            For Each r As DataRow In dt.Rows
                If r("Totale") = 0 Then
                    r("hide") = True
                    r("dad") = False
                Else
                    Dim nuovoParz As Decimal = 0
                    ' Versato is rebuilt from scratch out of every non-deleted, non-Prenotazioni
                    ' payment of the row itself (ID) and of its children (idAcq). With Totale 100,
                    ' its own 20 and a child's 30, the row gets Versato 50 and Saldo 50.
                    Dim nuovoSaldo As Decimal = CDec(r("Totale"))

                    ' The shared sales table is loaded once and reused by later rows and later
                    ' calls.
                    If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")

                    For Each rr As DataRow In dtPublic._DtAcqPublic.Select("Pagamento <> 'Prenotazioni' AND DEL ='False' AND (idAcq='" & r("ID").ToString & "' OR ID=" & r("ID").ToString & ")")
                        'Assegnamento importi agli elementi della vendita parent considerando anche eventuali figli
                        nuovoParz = nuovoParz + rr("Versato")
                        nuovoSaldo = nuovoSaldo - rr("Versato")

                    Next
                    r("Versato") = nuovoParz
                    r("Saldo") = nuovoSaldo
                    r("hide") = False
                    r("dad") = False
                    r("idPromo") = ""

                    If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

                    Dim rCl() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & r("ID_Cliente"))
                    ' The client name is stored as "Cognome Nome" when the client id is found,
                    ' including deleted clients.
                    If rCl.Length > 0 Then r("Cliente") = rCl(0)("Cognome") & " " & rCl(0)("Nome")

                End If
            Next
        Else
            ' Unlike the branch above, this one keeps the row's own Versato and only adds the
            ' children's payments, without excluding Prenotazioni. With Versato 20, Saldo 80 and a
            ' child paying 30, the row becomes 50 and 50.
            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")

            For Each r As DataRow In dt.Rows
                For Each rr As DataRow In dtPublic._DtAcqPublic.Select("idAcq='" & r("ID").ToString & "' AND DEL ='False'")
                    'Assegnamento importi agli elementi della vendita parent considerando anche eventuali figli
                    If r("ID").ToString = rr("idAcq") Then
                        r("Versato") += rr("Versato")
                        r("Saldo") -= rr("Versato")
                    End If
                Next
                r("hide") = False
                r("dad") = False
                r("idPromo") = ""

                If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

                Dim rCl() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & r("ID_Cliente"))
                If rCl.Length > 0 Then r("Cliente") = rCl(0)("Cognome") & " " & rCl(0)("Nome")
            Next
        End If

        'Generazione stringa filtro
        Dim ListaId As String = String.Empty
        For Each rr As DataRow In dt.Rows
            ' Each id is followed by " OR ". Cutting three characters drops "OR " and leaves a
            ' trailing space, so ids 4 and 9 end as "AND ( ID_Acq='4' OR  ID_Acq='9' )".
            ListaId = ListaId & " ID_Acq='" & rr("ID").ToString.Replace("'", "''") & "' OR "
        Next
        If ListaId.Length >= 3 Then
            ListaId = ListaId.Substring(0, ListaId.Length - 3)
        End If

        ' With no sales the list stays empty and the appointment query is limited only by
        ' idApp=ID.
        If ListaId <> String.Empty Then ListaId = "AND (" & ListaId & ")"

        Dim DTApp As DataTable = New Appuntamento().AppuntamentiDT(" AND idApp=ID " & ListaId)

        'Associazione dati Appuntamenti
        For Each r As DataRow In dt.Rows
            ' Only the first matching appointment is used. A sale with none is treated as a
            ' product sale and gets no appointment data.
            Dim RApp() As DataRow = DTApp.Select("ID_Acq='" & r("ID") & "' and idApp=ID")
            If RApp.Length = 0 Then
                'Prodotti
            Else
                'Trattamenti
                If RApp(0)("idPromo") = 0 Then
                    r("idPromo") = ""
                    r("idApp") = RApp(0)("idApp")
                    r("Trattamento") = RApp(0)("Trattamento")
                Else
                    r("idPromo") = RApp(0)("idPromo")
                    r("idApp") = RApp(0)("idApp")
                    r("Trattamento") = RApp(0)("Trattamento")
                End If
                r("DataApp") = RApp(0)("Data")
            End If
        Next

        'Setta Hide riga di acquisto
        For Each r As DataRow In dt.Rows
            ' Only provisional sales can act as promo parents. Confirmed sales are left as they
            ' are.
            If r("Provvisorio") = False Then
                'Se è un acquisto effettivo non fare nulla
            Else
                'Se sei un Acquisto provvisorio
                If r("idPromo") <> "" And r("hide") = False And r("dad") = False Then
                    ' Setting dad here keeps this row from being picked as another parent's child
                    ' in later passes.
                    r("dad") = True
                    'Attivazione adozione delle figlie da parte dei padri per le promo
                    Dim dt_Pr As DataTable = New Promo With {.Centro = CentroUtente}.ProdottiCollegati(r("idPromo"))

                    For Each rr As DataRow In dt_Pr.Rows
                        'Considerazione delle quantità
                        If rr("Prodotto") = True Then

                        Else
                            ' The parent itself covers one unit, so Qta minus one sibling sales
                            ' are hidden. With Qta 3 there are two passes, and each hides at most
                            ' one matching sibling.
                            Dim Qta As Integer = rr("Qta") - 1
                            For idx As Integer = 1 To Qta
                                For Each rrr As DataRow In dt.Rows
                                    If rrr("ID_Cliente") <> r("ID_Cliente") Then
                                        'Se non è la vendita appartenente al cliente del padre non ti curare...

                                    ElseIf rrr("Provvisorio") = False Then
                                        'Se è un acquisto effettivo deve essere saltato...

                                    ElseIf rrr("ID") = r("ID") Then
                                        'Se è il padre deve essere saltato...

                                    ElseIf rrr("idPromo") <> r("idPromo") Then
                                        'Se non appartiene alla medesima promo del padre deve essere saltato

                                    ElseIf rrr("hide") = True Then
                                        'Se è già stato nascosto lo ignoriamo

                                    ElseIf rrr("dad") = True Then
                                        'Se è già stato associato ad un padre lo ignoriamo

                                    Else
                                        'Se il figlio corrisponde all'oggetto della promo viene nascosto
                                        Dim A As Acquisto = New Acquisto
                                        ' Rows(0) requires the child sale to have at least one
                                        ' purchase line. Its BLOG value is compared with the promo
                                        ' item's ID_Oggetto.
                                        Dim dtA As DataTable = A.ReturnDTAcquistiDatoAcq(rrr("ID"))
                                        Dim r0 As DataRow = dtA.Rows(0)
                                        If rr("ID_Oggetto") = r0("BLOG") Then
                                            rrr("hide") = True
                                            rrr("dad") = False
                                            ' Exit For leaves the scan after one match, so each
                                            ' pass of the idx loop hides exactly one sibling at
                                            ' most.
                                            Exit For
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
            End If
        Next

        For Each r As DataRow In dt.Rows
            If Not IsDBNull(r("DataApp")) Then
                ' Sales whose appointment falls after today are hidden.
                If CDate(r("DataApp")).Date > Today.Date Then
                    r("hide") = True
                End If
            End If
            ' ID_Cliente is compared, as a string, with the Cliente values collected by DoWork. A
            ' client not found there is hidden.
            If StampaAppuntamenti.IsInCollection(collClientiGiorn, CStr(r("ID_Cliente"))) = False Then
                r("hide") = True
            End If
        Next

        ' Clone copies only the schema, so dtt receives just the rows left visible.
        Dim dtt = dt.Clone
        For Each r As DataRow In dt.Rows
            If r("hide") = False Then
                dtt.ImportRow(r)
            End If
        Next

        dtt = InserisciAcquistiNelDT(dtt.Copy)

        dtChiDevePagare = dtt

    End Sub

    ''' <summary>
    ''' The untyped parameter is late-bound. The method adds an Acquisto text column and fills it
    ''' from the purchase lines whose ID_Acq equals the sale's ID.
    ''' </summary>
    Friend Function InserisciAcquistiNelDT(ByVal dt) As DataTable
        Dim c As New DataColumn("Acquisto")
        dt.Columns.Add(c)
        Dim dtApp As DataTable
        ' This suffix is appended only to provisional sales that have purchase lines.
        Dim txt As String = " " & My.Resources.situazionevendite_04
        If IsNothing(dtPublic._DtAcquistiPublic) Then dtPublic._DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
        dtApp = dtPublic._DtAcquistiPublic

        For Each r As DataRow In dt.Rows
            Dim righeAcq() As DataRow = dtApp.Select("ID_Acq=" & r("ID"))
            For Each rr As DataRow In righeAcq
                ' Lines are split into three cases by ID_Promo and Prodotto. A line with both a
                ' promo and Prodotto True adds no text.
                If rr("ID_Promo") = 0 AndAlso rr("Prodotto") = False Then
                    'Se è un trattamento non legato ad una promozione
                    Dim trts() As String = Split(rr("BLOG"), "-")
                    Dim ctrlstring As Integer = 0
                    For Each ttt As String In trts
                        ctrlstring += 1
                        Dim t As New Trattamento()
                        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                        Dim rrA() As DataRow = dtPublic._DtTrattPublic.Select("ID=" & ttt)
                        ' When the id is not found, CaricaDati is not called and t.Nome stays as
                        ' it was on the new object.
                        If rrA.Length > 0 Then t.CaricaDati(rrA(0), True)
                        ' A line break is added before the first name only when earlier purchase
                        ' lines already wrote text. This separates lines of the same sale, while a
                        ' fresh cell gets no leading break.
                        If ctrlstring = 1 AndAlso Not IsDBNull(r("Acquisto")) Then r("Acquisto") = r("Acquisto") & vbCrLf
                        r("Acquisto") = r("Acquisto") & "• " & t.Nome
                        If ctrlstring < trts.Length Then
                            r("Acquisto") = r("Acquisto") & vbCrLf
                        End If
                    Next

                    'Regali
                    If LockPremium.moduloRegali = True Then

                        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")

                        Dim rAc() As DataRow = dtPublic._DtAcqPublic.Select("ID=" & r("ID"))
                        If rAc.Length > 0 Then
                            ' A positive idRegalato adds a further line with a resource text and
                            ' the recipient's "Cognome Nome", provided that client exists.
                            If rAc(0)("idRegalato") > 0 Then
                                If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                                Dim rCliente() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & rAc(0)("idRegalato"))
                                If rCliente.Length > 0 Then
                                    r("Acquisto") = r("Acquisto") & vbCrLf & My.Resources.situazionevendite_12 & " " & rCliente(0)("Cognome") & " " & rCliente(0)("Nome")
                                End If
                            End If
                        End If
                    End If


                ElseIf rr("ID_Promo") = 0 AndAlso rr("Prodotto") = True Then
                    'Se è un prodotto non legato ad una promozione
                    Dim prds() As String = Split(rr("BLOG"), "-")
                    Dim p As Integer = 0
                    For Each ppp As String In prds
                        p += 1
                        Dim pr As New Prodotto()
                        If IsNothing(dtPublic._DtProdPublic) Then dtPublic._DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)
                        Dim rP() As DataRow = dtPublic._DtProdPublic.Select("ID=" & ppp)
                        If rP.Length > 0 Then pr.CaricaDati(rP(0))
                        ' Product names are joined with line breaks between items, but unlike
                        ' treatments they get no break before the first item.
                        r("Acquisto") = r("Acquisto") & "• " & pr.Descrizione
                        If p < prds.Length Then
                            r("Acquisto") = r("Acquisto") & vbCrLf
                        End If
                    Next
                ElseIf rr("ID_Promo") > 0 AndAlso rr("Prodotto") = False Then
                    'Se è un trattamento legato ad una promozione
                    Dim prmo As Promo = New Promo
                    If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                    ' The promo is looked up by its id. If it is not found, the name of an empty
                    ' Promo object is appended.
                    Dim rRr() As DataRow = dtPublic._DtPromoPublic.Select("ID='" & rr("ID_Promo") & "'")
                    If rRr.Length > 0 Then prmo.CaricaDati(rRr(0))
                    r("Acquisto") = r("Acquisto") & My.Resources.situazionevendite_13 & " " & prmo.Nome
                End If

            Next

            ' For provisional sales, the first appointment linked by ID_Acq supplies the promo
            ' name, when idPromo is positive, and the appointment date.
            If r("Provvisorio") = True AndAlso righeAcq.Length > 0 Then
                If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                Dim rApp() As DataRow = dtPublic._dtAppPublic.Select("ID_Acq=" & r("ID"))
                If rApp.Length > 0 Then
                    If Not IsDBNull(rApp(0)("idPromo")) Then
                        If rApp(0)("idPromo") > 0 Then
                            r("Acquisto") = r("Acquisto") & " " & My.Resources.situazionevendite_14
                            If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                            Dim rP() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & rApp(0)("idPromo"))
                            If rP.Length > 0 Then
                                r("Acquisto") = r("Acquisto") & ": " & rP(0)("Nome")
                            End If
                        End If
                    End If
                    ' DataApp is overwritten with this appointment's date, replacing any value set
                    ' in VisualizzaVendita.
                    r("DataApp") = CDate(rApp(0)("Data"))
                    ' A resource text, the short date and a closing parenthesis are appended after
                    ' the description.
                    r("Acquisto") = r("Acquisto") & " " & My.Resources.situazionevendite_15 & CDate(rApp(0)("Data")).ToShortDateString & ")"
                End If
                r("Acquisto") = r("Acquisto") & txt
            End If
        Next

        Return dt
    End Function

End Class
