' Validates and records a till sale when the form's save button is clicked, all inside one
' handler. Option Compare Text makes every string comparison here case-insensitive, including the
' payment-method tests against "Prenotazioni" and "Borsellino virtuale". The handler first runs a
' long chain of checks; each one shows a message box and leaves with Exit Sub. After them come the
' writes: stock movements, the new-client insert, the Acq header, and one or more Acquisto lines
' per grid row, each tied to the header ID read back earlier. Later come points, coupons, wallet,
' incentives, gifts, printouts and refreshes of other open forms, then the shared cached
' DataTables are cleared.
Option Compare Text

Imports System.Net.Mail
Imports System.Net.WebRequestMethods
Imports System.Xml
Imports FatturaElettronicaNamespace
Imports FatturaElettronicaNamespace.CedentePrestatore
Imports FatturaElettronicaNamespace.Enums
Imports System.Linq

Partial Public Class NuovaFattura
    Inherits Form

    'salva
    Private Sub SalvaButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalvaButton.Click


        Try
            ' The shared Acq cache is dropped here and again after the save, so this save does not
            ' start from an Acq table cached by an earlier one.
            _DtAcqPublic = Nothing

            ' ID_Cliente stays 0 for a client typed into the form until that client is inserted
            ' after the stock step. Any check made before then, such as the coupon-usage test,
            ' therefore sees client 0. The variable n is reused only as the loop index when Grid1
            ' is scanned.
            Dim ID_Cliente, n As Integer
            ID_Cliente = 0
            ' RadioButton1 means an existing client is chosen from the combo. Index 0 is rejected
            ' along with -1, so the first combo entry never counts as a client.
            If ClienteCombo.SelectedIndex <= 0 And RadioButton1.Checked = True Then
                MsgBox(war1, 48)
                Exit Sub
            End If


            ' Otherwise the client is typed in. The candidate is validated and checked against
            ' existing records here, but it is inserted only later, once the remaining checks and
            ' the stock step have run.
            If RadioButton1.Checked = False Then
                'controllo se il nuovo cliente esiste
                Dim newcl As New Cliente With {.Nome = Trim(NomeText.Text), .Cognome = Trim(CognomeText.Text), .Telefono = Trim(TelefonoText.Text), .Centro = ModuloAccesso.CentroUtente}
                If newcl.controllocampi(True) = False Then Exit Sub
                ' When clienteexist reports a match, the save stops. Otherwise NumClienteExist is
                ' called with the typed phone number. Any non-blank result is shown in a Yes/No
                ' prompt, and No cancels the save.
                If newcl.clienteexist(False) = True Then
                    MsgBox(war3, 48)
                    Exit Sub
                Else
                    Dim numcliente As String = newcl.NumClienteExist(TelefonoText.Text, 0)
                    If Trim(numcliente) <> "" Then
                        Dim e1 = MsgBox(My.Resources.nuovafattura_23 & vbNewLine & numcliente & My.Resources.nuovafattura_24, vbQuestion + vbYesNo)
                        If e1 = vbNo Then Exit Sub
                    End If
                End If
            ElseIf RadioButton1.Checked = True Then
                ' SelectedValue is converted to Integer on assignment. This ID is later written to
                ' the sale, points, coupon, wallet and gift records.
                ID_Cliente = ClienteCombo.SelectedValue
            End If

            If PagamentoCombo.SelectedIndex = -1 Then
                MsgBox(war4, 48)
                Exit Sub
            End If

            ' TotaleText holds the whole units and EuroText the cents of the amount charged. Both
            ' must parse, because both feed the total computed further down.
            If Not IsNumeric(TotaleText.Text) Or Not IsNumeric(EuroText.Text) Then
                MsgBox(My.Resources.nuovafattura_25, 48)
                Exit Sub
            End If

            If TotaleText.Text = "" Then
                MsgBox(My.Resources.nuovafattura_25, 48)
                Exit Sub
            End If

            If EuroText.Text = "" Then EuroText.Text = 0
            'controllo impostazioni fatt elettronica 
            If LockPremium.moduloFatturazioneElettronica Then
                If _fattEleState Then
                    If LockPremium.moduloFattureAttive Then
                        If creaFattCheckBox.Checked Then
                            'controllo dati obbligatori per fatt elettronica
                            If _fattElePiva = String.Empty Then
                                MsgBox("Occorre impostare la partita iva del fornitore del servizio di fatturazione elettronica (Es. aruba)", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            If _fattElePath = String.Empty Then
                                MsgBox("Occorre impostare la cartella di esportazione dei file xml dalle impostazioni", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            ' The export folder must already exist; the handler only tests for it
                            ' and never creates it.
                            If Not IO.Directory.Exists(_fattElePath) Then
                                MsgBox("Percorso file xml impostato non valido, modificare dalle impostazioni", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If

                            'controllo dati cliente
                            If Not x.clienteStraniero AndAlso Trim(x.CF) = String.Empty Then
                                MsgBox("Occorre inserire il codice fiscale per il cliente", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If

                            'controllo indirizzo
                            If Trim(x.Indirizzo) = String.Empty Or Trim(x.CAP) = String.Empty Or Trim(x.Città) = String.Empty Or Trim(x.Provincia) = String.Empty Then
                                MsgBox("Occorre inserire l'indirizzo completo per il cliente", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Else

                        'controllo dati obbligatori per fatt elettronica
                        If _fattElePiva = String.Empty Then
                            MsgBox("Occorre impostare la partita iva del fornitore del servizio di fatturazione elettronica (Es. aruba)", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        If _fattElePath = String.Empty Then
                            MsgBox("Occorre impostare la cartella di esportazione dei file xml dalle impostazioni", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        If Not IO.Directory.Exists(_fattElePath) Then
                            MsgBox("Percorso file xml impostato non valido, modificare dalle impostazioni", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                        'controlli fatturazione attiva
                        If LockPremium.moduloFattureAttive Or LockPremium.moduloFatturazioneElettronica Then
                            ' This branch sits inside the moduloFatturazioneElettronica test, so
                            ' the Or condition above always holds. Here a present, numeric receipt
                            ' number is therefore always required.
                            If Trim(nRicevutaText.Text) = String.Empty Then
                                MsgBox("Occorre inserire il numero di fattura", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            If Not IsNumeric(Trim(nRicevutaText.Text)) Then
                                MsgBox("Il campo n° Ricevuta deve essere un numero", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        End If

                        'controllo dati cliente
                        If Not x.clienteStraniero AndAlso Trim(x.CF) = String.Empty Then
                            MsgBox("Occorre inserire il codice fiscale per il cliente", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                        'controllo indirizzo
                        If Trim(x.Indirizzo) = String.Empty Or Trim(x.CAP) = String.Empty Or Trim(x.Città) = String.Empty Or Trim(x.Provincia) = String.Empty Then
                            MsgBox("Occorre inserire l'indirizzo completo per il cliente", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If


                    End If

                End If
            End If


            'controllo presenza coupon
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' A promo row must show a quantity of exactly 1. FormattedValue is used, so the
                ' grid's displayed text is what gets compared.
                If row.Cells("Promo").Value = True And row.Cells("Quantità").FormattedValue <> 1 Then
                    MsgBox(war6, 48)
                    Exit Sub
                End If
            Next


            ' A numeric deposit is demanded only while the sale is not marked as fully paid with
            ' SaldatoRadio.
            If Not IsNumeric(AccontoText.Text) And SaldatoRadio.Checked = False Then
                MsgBox(war7, 48)
                Exit Sub
            End If


            'controllo che gli acquisti abbiano tutti un operatore se presente il modulo movimenti
            If LockPremium.moduloArriviDiretti = True Then

                For Each row As DataGridViewRow In DataGridView1.Rows
                    ' The last grid row is skipped. Every other row must carry an opid that is
                    ' present, numeric and non-zero. OrElse makes CInt run only once the value is
                    ' known to be non-empty and numeric.
                    If row.Index = DataGridView1.Rows.Count - 1 Then Continue For
                    If IsNothing(row.Cells("opid")) Then
                        MsgBox("Selezionare l'operatore per tutti gli elementi", 48)
                        Exit Sub
                    End If
                    If IsNothing(row.Cells("opid").Value) Then
                        MsgBox("Selezionare l'operatore per tutti gli elementi", 48)
                        Exit Sub
                    End If
                    If Not (row.Cells("opid").Value.ToString <> "" AndAlso IsNumeric(row.Cells("opid").Value)) OrElse CInt(row.Cells("opid").Value) = 0 Then
                        MsgBox("Selezionare l'operatore per tutti gli elementi", 48)
                        Exit Sub
                    End If
                Next

            End If


            ' A positive importoPrenotazione cannot be combined with Prenotazioni as the payment
            ' method. The same pair is refused again, with a different message, after the
            ' receipt-number check.
            If importoPrenotazione > 0 Then
                If PagamentoCombo.SelectedItem = "Prenotazioni" Then
                    MsgBox("Attenzione: non è possibile indicare Prenotazioni come metodo di pagamento quando è già stato inserito un parziale con la stessa modalità", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            'controllo che se il metodo di pagamento è prenotazioni non sia selezionata la fattura
            If PagamentoCombo.SelectedItem = "Prenotazioni" Then
                ' A Prenotazioni payment can produce neither an invoice nor a fiscal receipt.
                If creaFattCheckBox.Checked = True Or StampaFiscaleCheck.Checked Then
                    MsgBox("Impossibile creare la fattura con la modalità di pagamento selezionata", 48)
                    Exit Sub
                End If
            End If


            Dim dt As DataTable = Nothing
            If LockPremium.moduloCoupon = True Then
                'controllo se il coupon se c'è è valido
                dt = New Coupon().ReturnDT

                ' A coupon code must meet five rules. It must be exactly six characters and match
                ' a row whose DEL is 'False'. It must pass ApplyCouponCode and, unless
                ' SempreValido is set, fall within its dal–al period. The client must not have
                ' used it before.
                If CodiceText.Text <> "" Then
                    If CodiceText.Text.Length <> 6 Then

                        MsgBox("Attenzione: il codice coupon deve essere di 6 cifre!", 48)
                        Exit Sub
                    End If
                    ' Single quotes are doubled so that a typed code cannot break the
                    ' DataTable.Select filter expression.
                    Dim c_dtrow() As DataRow = dt.Select("Codice='" & CodiceText.Text.Replace("'", "''") & "' AND DEL='False'")

                    If c_dtrow.Length = 0 Then
                        MsgBox("Attenzione: Codice coupon non valido!", 48)
                        Exit Sub
                    End If

                    If Not ApplyCouponCode(Nothing, Nothing) Then Exit Sub

                    ' Both ends of the period are inclusive and compared on .Date only. Example:
                    ' when dal and al are the same day, a sale dated that day passes; one dated
                    ' the next day falls into the Else and stops.
                    If c_dtrow(0)("SempreValido") = False Then
                        Dim DalCoup As Date = c_dtrow(0)("dal")
                        Dim AlCoup As Date = c_dtrow(0)("al")
                        If DateTimePicker1.Value.Date <= AlCoup.Date And DateTimePicker1.Value.Date >= DalCoup.Date Then
                        Else
                            MsgBox("Attenzione: il coupon è scaduto! (Periodo di validità: " & DalCoup.ToShortDateString & " - " & AlCoup.ToShortDateString & ")", 48)
                            Exit Sub
                        End If
                    End If

                    ' For a client still being typed in, ID_Cliente is 0 here, so CouponUsed is
                    ' asked about client 0.
                    If CouponUsed(c_dtrow(0)("ID"), ID_Cliente) Then
                        MsgBox("Attenzione: Il cliente ha già utilizzato questo coupon", 48)
                        Exit Sub
                    End If

                End If

            End If

            Dim totale As Decimal
            ' The total is the whole part plus cents/100, rounded to two places. Example:
            ' TotaleText 45 and EuroText 50 give 45.50.
            totale = Math.Round(CDbl(TotaleText.Text) + CDbl(EuroText.Text) * 0.01, 2)
            ' Dots in the deposit are turned into commas before CDec, so the text matches a
            ' comma-decimal culture. A deposit above the total stops the save. A deposit equal to
            ' the total switches the sale to fully paid, which later makes TotAcq the full amount.
            If CDec(AccontoText.Text.Replace(".", ",")) > totale And SaldatoRadio.Checked = False Then
                MsgBox(war8, 48)
                Exit Sub
            End If
            If CDec(AccontoText.Text.Replace(".", ",")) = totale And SaldatoRadio.Checked = False Then
                SaldatoRadio.Checked = True
            End If

            'controllo che il totale non sia negativo
            If totale < 0 Then
                MsgBox(My.Resources.nuovafattura_26, 48)
                Exit Sub
            End If
            ' An invoice and a fiscal receipt are mutually exclusive for one sale.
            If creaFattCheckBox.Checked = True And StampaFiscaleCheck.Checked = True Then
                MsgBox("Attenzione, non è possibile emettere sia fattura che ricevuta", 48)
                Exit Sub
            End If

            ' For fiscal printing the printer checks run first. A deposit payment may not include
            ' any product row.
            If LockPremium.StampaScontrinoFiscale AndAlso StampaFiscaleCheck.Checked Then
                If ControlliStampanteFiscale() = False Then
                    Exit Sub
                End If
                'controllo che non ci sia acconto
                If AccontoRadio.Checked = True Then
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If row.Cells("Prod").Value = True Then
                            'messaggio
                            MsgBox("Non è possibile pagare un prodotto usando l'opzione acconto. Rimuoverlo dall'incasso e riprovare.", 48)
                            Exit Sub
                        End If
                    Next
                End If
            End If

            ' Non-administrators may not go below a floor: prezzotot minus
            ' CalcolaPercentuale(prezzotot, scontomax). scontomax starts at 100 and drops to the
            ' smallest value found in any row. Rows without a scontomax are ignored for that
            ' minimum but still add their PrezzoTot to prezzotot.
            If LockPremium.moduloScontoMax AndAlso Not ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                Dim scontomax As Integer = 100

                Dim prezzotot As Decimal = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If Not IsNothing(row.Cells("scontomax").Value) Then
                        If row.Cells("scontomax").Value < scontomax Then
                            scontomax = row.Cells("scontomax").Value
                        End If
                    End If
                    prezzotot += row.Cells("PrezzoTot").Value
                Next
                Dim scontomaxeuro As Decimal = Math.Round(prezzotot - CalcolaPercentuale(prezzotot, scontomax), 2)
                If totale < scontomaxeuro Then
                    MsgBox("Sconto massimo superato, diminuire lo sconto!" & vbNewLine & "Importo minore consentito: " & scontomaxeuro & SimboloValuta, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


            End If


            'controllo su percentuali di iva uguali in tutte le righe
            Dim perciva As String = ""
            ' For an invoice, every row that has a VAT percentage must share the same one; rows
            ' with none are skipped. The agreed value stays in perciva and is passed to
            ' GeneraFatturaExcel at the end.
            If LockPremium.moduloFattureAttive = True Then

                If creaFattCheckBox.Checked = True Then
                    For Each row As DataGridViewRow In DataGridView1.Rows

                        If IsNothing(row.Cells("percivacol").Value) Then
                            Continue For
                        Else
                            If perciva = "" Then perciva = row.Cells("percivacol").Value
                            If perciva <> row.Cells("percivacol").Value Then
                                MsgBox("Attenzione: non è possibile emettere fattura se ci sono diverse percentuali di iva negli elementi selezionati", 48)
                                Exit Sub
                            End If
                        End If
                    Next

                    ' Unless facsimile invoices are enabled, the client record itself is checked.
                    ' A client being typed in is refused. A company needs both its name and VAT
                    ' number. A person needs name and surname, plus a 16-character tax code when
                    ' clienteStraniero is not set.
                    If ModuloImpostazioni._facsimilefatture = False Then
                        If RadioButton2.Checked = True Then
                            MsgBox("Attenzione, non è possibile emettere fattura se per il cliente non è registrato il nome, il cognome o il codice fiscale. Aggiungere il cliente da gestione clienti.", 48)
                            Exit Sub
                        End If

                        Dim x As New Cliente
                        ' The client table, deleted clients included, is loaded once into the
                        ' shared _dtClientiPublic and reused by later saves. If no row matches the
                        ' selected ID, x is left as newly constructed.
                        If IsNothing(_dtClientiPublic) Then
                            _dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
                        End If
                        Dim dtclienterows() As DataRow = _dtClientiPublic.Select("ID='" & ClienteCombo.SelectedValue & "'")
                        If dtclienterows.Length > 0 Then
                            x.CaricaDati(dtclienterows(0))
                        End If

                        ' The outer test uses the untrimmed RagioneSociale. A value made only of
                        ' spaces therefore takes the company branch and then fails its Trim check.
                        If x.RagioneSociale <> String.Empty Then
                            If Trim(x.RagioneSociale) = "" Or Trim(x.PIVA) = "" Then
                                MsgBox("Attenzione, non è possibile emettere fattura se per il cliente non è registrata ragione sociale e partita iva.", 48)
                                Exit Sub
                            End If
                        Else
                            If Trim(x.Nome) = "" Or Trim(x.Cognome) = "" Then
                                MsgBox("Attenzione, non è possibile emettere fattura se per il cliente non è registrato il nome, il cognome o il codice fiscale.", 48)
                                Exit Sub
                            Else
                                If Not x.clienteStraniero AndAlso Trim(x.CF).Length <> 16 Then
                                    MsgBox("Attenzione, non è possibile emettere fattura se per il codice fiscale del cliente non è corretto", 48)
                                    Exit Sub
                                End If
                            End If
                        End If

                        If Trim(nRicevutaText.Text) = "" Then
                            MsgBox("Occorre inserire il numero fattura per continuare", 48)
                            Exit Sub
                        End If


                    End If

                    'controllo id della marca da bollo (in caso di regim forfettario) (solo su totale >= 77.47)
                    If _regimeForfettario AndAlso totale >= 77.47 AndAlso Trim(idBolloTextBox.Text) = "" Then
                        Dim s = MsgBox("Attenzione: non hai inserito l'id della marca da bollo. Continuare?", vbYesNo + vbExclamation)
                        If s <> vbYes Then Exit Sub
                    End If

                End If

            End If


            Dim accontobol As Boolean = False
            Dim borsellinolimitato As Boolean = False
            'controllo se scalare dal borsellino
            If LockPremium.moduloBorsellinoX = True And BorsellinoCheck.Checked Then
                Dim bors As New BorsellinoVirtuale
                If bors.exist(ID_Cliente) Then


                    'proposta scalamento automatico
                    Dim sureborsell As MsgBoxResult = MsgBoxResult.Yes
                    If _borsellino_conferma = True Then sureborsell = MsgBox("Sei sicuro di voler scalare l'importo dal borsellino virtuale?", vbYesNo + vbQuestion)
                    If sureborsell = vbYes Then
                        Dim totborsrim As Decimal = bors.returnTotaleBorselliniRimanente(ID_Cliente)
                        ' Case 1 is a full payment above the balance. If the wallet is the chosen
                        ' method, the sale becomes a deposit equal to the balance.
                        ' borsellinolimitato records whether to reopen the sale afterwards.
                        ' Example: total 80 and balance 50 give a deposit of 50.
                        If AccontoRadio.Checked = False AndAlso (totale - totborsrim) > 0 Then
                            'caso in cui il borsellino non è sufficiente per il pagamento
                            If PagamentoCombo.Text = "Borsellino virtuale" Then
                                Dim b As Object = MsgBox("ATTENZIONE: Il borsellino virtuale non è capiente rispetto all'ammontare previsto dall'incasso, esso verrà quindi azzerato. Vuoi procedere con il versamento della restante cifra con altra modalità di pagamento?", vbQuestion + vbYesNo)
                                If b = vbYes Then borsellinolimitato = True
                                AccontoRadio.Checked = True
                                AccontoText.Text = totborsrim
                            End If

                        ElseIf AccontoRadio.Checked = True AndAlso Math.Round(CDec(AccontoText.Text.Replace(".", ",")), 2) - totborsrim > 0 Then
                            'l'acconto supera il totale del borsellino
                            'controllo che nn ci siano altre modalità collegate
                            If PagamentoCombo.Text = "Borsellino virtuale" Then
                                ' Case 2 is a deposit larger than the balance. It is allowed only
                                ' when some other payment method was picked.
                                MsgBox("ATTENZIONE: Il borsellino virtuale non coprirebbe tutto l'acconto, modificare la modalità di pagamento", 48)
                                Exit Sub
                            End If

                        Else
                            ' Case 3 is when the wallet covers the amount. The method is forced to
                            ' the wallet entry, and the read-back check stops the save if the
                            ' combo does not end up showing that text.
                            PagamentoCombo.Text = "Borsellino virtuale"

                            If PagamentoCombo.Text <> "Borsellino virtuale" Then
                                MsgBox("ATTENZIONE: modalità di pagamento non valida", 48)
                                Exit Sub
                            End If

                            ' When the wallet already covers everything, a deposit that reaches
                            ' the total is refused.
                            If AccontoRadio.Checked = True Then
                                'controllo che l'acconto non copra tutto l'importo
                                If Math.Round(CDec(AccontoText.Text.Replace(".", ",")), 2) - totale >= 0 Then
                                    MsgBox("Attenzione: non è possibile inserire un acconto quando il borsellino virtuale copre completamente l'acquisto!", 48)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Else
                        ' When the deduction is declined, the wallet payment method is refused.
                        ' The box is also unticked, so the deduction step after the save skips
                        ' this client.
                        If PagamentoCombo.Text = "Borsellino virtuale" Then
                            MsgBox("ATTENZIONE: modalità di pagamento non valida", 48)
                            Exit Sub
                        End If
                        BorsellinoCheck.Checked = False
                    End If
                End If

            Else
                ' With the wallet box unticked, the wallet cannot be chosen as the payment method.
                If BorsellinoCheck.Checked = False Then
                    If PagamentoCombo.Text = "Borsellino virtuale" Then
                        MsgBox("ATTENZIONE: modalità di pagamento non valida", 48)
                        Exit Sub
                    End If
                End If
            End If


            ' An invoice number already used in the sale's year blocks the save. A receipt number
            ' already used in that year only needs a Yes to go on.
            If nRicevutaText.Text <> "" Then
                If LockPremium.moduloFattureAttive = True AndAlso creaFattCheckBox.Checked = True Then
                    If Acq.progrFattExist(nRicevutaText.Text, DateTimePicker1.Value.Year) Then
                        Interaction.MsgBox("Attenzione: N° Fattura già esistente.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else
                    'permetto la generazione di numeratori multipli (N.B. il numeratore deve manetnersi coerente durante tutto l'anno, all'interno della stessa azienda)
                    Dim a As New Acq
                    If a.VerificaEsistenzaRicevuta(nRicevutaText.Text, DateTimePicker1.Value.Year.ToString) Then
                        Dim r = MsgBox(My.Resources.nuovafattura_27, vbQuestion + vbYesNo)
                        If r <> vbYes Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If PagamentoCombo.SelectedItem = "Prenotazioni" Then
                If importoPrenotazione > 0 Then
                    MsgBox("Non è possibile usare la prenotazione parziale se come tipo di pagamento si è selezionato la prenotazione totale", MsgBoxStyle.Exclamation)
                    Exit Sub

                End If
            End If

            'controllo se ci sono notifiche da lasciare
            If TrattamentoCaricatoDaNotifica.Count <> 0 Then
                ' dtNote gets one row per treatment unit being sold. A plain treatment row adds
                ' its own ID once, and a promo adds each linked object ID Qta times. Each notified
                ' ID then claims the first unclaimed matching row by writing 'x' in column n.
                ' Example: a promo with Qta 2 of treatment 7 satisfies two notified 7s but not
                ' three.
                Dim dtNote As New DataTable
                dtNote.Columns.Add("ID")
                dtNote.Columns.Add("n")
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If row.Cells("Promo").Value = False And row.Cells("Trattamento").Value = True Then
                        dtNote.Rows.Add(row.Cells("ID").Value, "")
                    ElseIf row.Cells("Promo").Value = True And row.Cells("Trattamento").Value = False Then
                        'verifico i trattamenti contenuti nella promo
                        Dim p As New Promo
                        Dim dtpromop As DataTable = p.ProdottiCollegati(row.Cells("ID").FormattedValue)
                        For Each proprow As DataRow In dtpromop.Rows
                            Dim q As Integer = 0
                            Do While q < proprow("Qta")
                                dtNote.Rows.Add(proprow("ID_Oggetto"), "")
                                q += 1
                            Loop
                        Next
                    End If
                Next
                'ora verifico che tutti quelli segnati nel formnotifica siano presenti ed evasi
                For Each rowID In TrattamentoCaricatoDaNotifica
                    ' tot is only tested for zero, meaning this notified ID found no free matching
                    ' row.
                    Dim tot As String = 0
                    For Each row As DataRow In dtNote.Rows
                        If row(1) = "" And row(0) = rowID Then
                            row(1) = "x"
                            tot += 1
                            Exit For
                        End If
                    Next
                    If tot = 0 Then
                        MsgBox(My.Resources.nuovafattura_28, 48)
                        Exit Sub
                    End If
                Next
            End If


            'controllo che il trattamento caricato da notifica non sia eventualmente da accorpare
            If idDiPartenzaImmediata > 0 Then
                'loopo nella riga con questo codice e cerco il trattamento con la colonna edit è uguale ad acc, se lo trovo allora è valido, in caso contrario no
                Dim colass = ModuloAccesso.TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_46)
                Dim accCanc As Boolean = False

                ' Scanning starts at row 1, so row 0 is never compared. Column 0 holds the ID, and
                ' one matching row is enough.
                For n = 1 To Grid1.RowsCount - 1
                    If Grid1(n, 0).Value = idDiPartenzaImmediata Then
                        If Grid1(n, colass).Value = _ass Then
                            accCanc = True

                        End If
                    End If
                Next
                If accCanc = False Then
                    MsgBox(My.Resources.nuovafattura_29, 48)
                    Exit Sub
                End If
            End If

            'provo a dare errore se non si sta incassando il trattamento prenotato
            If idStartIsLinked() = False Then
                Interaction.MsgBox("Attenzione: non si sta incassando l'appuntamento selezionato", MsgBoxStyle.Exclamation)
                Exit Sub
            End If


            ' Gift rules: the recipient must differ from the selected existing client. A requested
            ' notification must be sendable. Every row with an ID must be a plain treatment, with
            ' neither Promo nor Prod set.
            If LockPremium.moduloRegali Then
                If RegalatoCombo.SelectedIndex > 0 Then
                    If RegalatoCombo.SelectedValue = ClienteCombo.SelectedValue And RadioButton1.Checked = True Then
                        MsgBox("Attenzione: il regalo può essere effettuato solo verso terzi", 48)
                        Exit Sub
                    End If
                End If
                If NotificaRegaloCheck.Checked = True Then
                    If ControllaSePossibileInvioNotifica() = False Then Exit Sub
                End If
                'controllo che sia selezionato solo trattamenti
                If RegalatoCombo.SelectedIndex > 0 Then
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If IsNothing(row.Cells("ID").Value) Then
                            Continue For
                        End If
                        If row.Cells("Promo").Value = False And row.Cells("Trattamento").Value = True And row.Cells("Prod").Value = False Then
                            Continue For
                        Else
                            MsgBox("Si possono regalare SOLO trattamenti!", 48)
                            Exit Sub
                        End If
                    Next
                End If
            End If


            ' Stock unload, once the user agrees. ControllaDisponibilitàMagazzino can still cancel
            ' first. Each product row then lowers its stock by the quantity and logs a movement.
            ' Each promo lowers its linked products by quantity × Qta. Example: 2 of a promo
            ' holding 3 of a product takes 6 units. ritMagazzino is saved on the Acq.
            Dim ritMagazzino As Boolean = False
            If ModuloImpostazioni.CarScarAutomatico Then
                If CiSonoProdottiInDGV(DataGridView1) = True Then
                    Dim message As String = MessaggioMagazzino(DataGridView1)
                    Dim a = MsgBox(message, vbQuestion + vbYesNo)
                    If a = vbYes Then
                        'controllo disponibilità sotto soglia NON BLOCCANTE
                        If ControllaDisponibilitàMagazzino() = False Then Exit Sub
                        ritMagazzino = True
                        Me.Cursor = Cursors.WaitCursor
                        Dim p As New Prodotto
                        For Each dgvr As DataGridViewRow In DataGridView1.Rows
                            If Not IsNothing(dgvr.Cells("ID").Value) And dgvr.Cells("Prod").Value = True Then
                                'eseguire il carico
                                p.CaricaDati(dgvr.Cells("ID").Value)

                                'calcolo quanto resta della quantità del prodotto, in base alla res.
                                Dim residuo As Decimal = p.Quantità - dgvr.Cells("Quantità").FormattedValue
                                p.AggiornaQuantità(dgvr.Cells("ID").Value, residuo, False, False)


                                Dim movimento As New MovimentoMagazzino(DateTimePicker1.Value, False, _acquisto, dgvr.Cells("Quantità").FormattedValue, p, 0)
                                movimento.AddToDB()
                            ElseIf Not IsNothing(dgvr.Cells("ID").Value) And dgvr.Cells("Promo").Value = True Then
                                'individuo eventuali prodotti collegati e ne eseguo il carico proporzionale considerando la quantità incassata, se trovo trattamenti lì ignoro e continuo 
                                Dim promoColl As New Promo
                                promoColl.Centro = ModuloAccesso.CentroUtente
                                Dim dtpromoProdColl As DataTable = promoColl.ProdottiCollegati(dgvr.Cells("ID").Value)
                                For Each row As DataRow In dtpromoProdColl.Rows
                                    If row("Prodotto") = True Then
                                        'è un prodotto
                                        p.CaricaDati(row!ID_Oggetto)
                                        Dim residuo As Decimal = p.Quantità - (dgvr.Cells("Quantità").FormattedValue * row!Qta)
                                        p.AggiornaQuantità(row!ID_Oggetto, residuo, False, False)
                                        Dim movimento As New MovimentoMagazzino(DateTimePicker1.Value, False, _acquisto, dgvr.Cells("Quantità").FormattedValue * row!Qta, p, 0)
                                        movimento.AddToDB()
                                    End If
                                Next
                            End If
                        Next

                    End If
                End If
            End If


            'controllo che il cliente non sia di passaggio
            If RadioButton2.Checked = True Then
                'devo inserire il cliente
                Dim newcliente As New Cliente With {.Nome = Trim(NomeText.Text), .Cognome = Trim(CognomeText.Text), .Telefono = Trim(TelefonoText.Text), .Centro = ModuloAccesso.CentroUtente}
                ' The typed-in client is inserted only now, and its ID is read back with
                ' RecuparaIdentity straight after the insert.
                newcliente.addnewcliente(False)
                ID_Cliente = ModuloAccesso.RecuparaIdentity("Cliente")
            End If
            Dim IvaCompresa As Decimal
            IvaCompresa = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(totale, ModuloImpostazioni.PercIVA), 3)
            Dim IvaNonCompresa As Decimal
            IvaNonCompresa = Math.Round(totale - IvaCompresa, 3)
            Dim NettoNonScontato As Decimal
            NettoNonScontato = Math.Round(IvaNonCompresa, 3)
            Dim DivIva As Decimal
            ' DivIva is net × rate / 100. For example, net 100 at rate 22 gives 22, and TotAcq is
            ' then net plus DivIva formatted to two decimals.
            DivIva = Math.Round(NettoNonScontato * (ModuloImpostazioni.PercIVA / 100), 3)
            Dim TotAcq As Decimal
            TotAcq = FormatNumber(Math.Round(NettoNonScontato + DivIva, 3), 2)

            ' For a deposit sale the stored amount is the deposit instead of the total.
            If SaldatoRadio.Checked = False Then
                TotAcq = CDec(AccontoText.Text.Replace(".", ","))

            End If

            'creo la nota
            Dim nota As String = ""
            ' nota joins every row description, with a line break between rows but none after the
            ' last. Promo rows get the resource suffix.
            For Each row As DataGridViewRow In DataGridView1.Rows
                nota &= row.Cells("Descrizione").FormattedValue
                If row.Cells("Promo").Value = True Then
                    nota &= " " & My.Resources.nuovafattura_30
                End If
                If DataGridView1.RowCount - 1 > row.Index Then
                    nota &= vbNewLine
                End If
            Next

            ' For a new sale one Acq header is added. When editing, either the existing header is
            ' updated and its old lines are deleted before new ones are written (accorpa False),
            ' or a further header is added alongside it (accorpa True).
            If edit = False Then
                Dim ele As New Acq(DateTimePicker1.Value, NettoNonScontato, 0, TotAcq, SaldatoRadio.Checked, New Cliente With {.ID = ID_Cliente}, PagamentoCombo.Text, NoteText.Text, ModuloImpostazioni.PercIVA, nRicevutaText.Text, False, False, ritMagazzino, nota, "", importoPrenotazione, 0)
                ' SoloPN and idBollo are set only on the new-sale path; the edit and merge paths
                ' leave them as constructed.
                If ModuloImpostazioni.Check4Import = True Then
                    ele.SoloPN = CheckBox1.Checked
                End If
                'idbollo
                If LockPremium.moduloFattureAttive AndAlso _regimeForfettario Then
                    ele.idBollo = idBolloTextBox.Text
                End If
                If LockPremium.moduloRegali = True And RegalatoCombo.SelectedIndex > 0 Then
                    ele.idRegalato = RegalatoCombo.SelectedValue
                End If
                If LockPremium.moduloFattureAttive AndAlso creaFattCheckBox.Checked = True Then 'in caso di fattura attiva il numero ricevuta non lo inserisco così poi verrà assegnato il numero fattura progressivo
                    ele.nRicevuta = ""
                End If

                ele.AddToDb(False)
            Else
                'modifica 
                If accorpa = False Then
                    'allora devo eliminare l'acquisto precedente collegato a questo appuntamento
                    'edit acquisto su appuntamento
                    app.ModificaAppuntamento(app.ID, True)

                    Dim ele2 As New Acq(DateTimePicker1.Value, NettoNonScontato, 0, TotAcq, SaldatoRadio.Checked, New Cliente With {.ID = ID_Cliente}, PagamentoCombo.Text, NoteText.Text, ModuloImpostazioni.PercIVA, nRicevutaText.Text, False, False, ritMagazzino, nota, "", importoPrenotazione, 0)
                    If LockPremium.moduloRegali = True And RegalatoCombo.SelectedIndex > 0 Then
                        ele2.idRegalato = RegalatoCombo.SelectedValue
                    End If
                    If LockPremium.moduloFattureAttive AndAlso creaFattCheckBox.Checked = True Then 'in caso di fattura attiva il numero ricevuta non lo inserisco così poi verrà assegnato il numero fattura progressivo
                        ele2.nRicevuta = ""
                    End If
                    ' The edited header keeps its ID, and idAcq reuses that ID below.
                    ele2.Update(Acq.ID, True)

                    'cancello l'acquisto
                    Dim acqinit As New Acquisto
                    ' Every line found for Acq.ID is deleted before the new lines are written
                    ' below.
                    For Each oldrow As DataRow In acqinit.ReturnDTAcquistiDatoAcq(Acq.ID).Rows
                        acqinit.Delete(oldrow("ID"))
                    Next

                Else
                    'accorpo acquisto a precedente
                    'intanto inserisco un nuovo acuqisto e carico tutto qua sotto nella tabella acquisto come per un acquisto normale
                    Dim ele As New Acq(DateTimePicker1.Value, NettoNonScontato, 0, TotAcq, SaldatoRadio.Checked, New Cliente With {.ID = ID_Cliente}, PagamentoCombo.Text, NoteText.Text, ModuloImpostazioni.PercIVA, nRicevutaText.Text, False, False, ritMagazzino, nota, "", importoPrenotazione, 0)
                    If LockPremium.moduloRegali = True And RegalatoCombo.SelectedIndex > 0 Then
                        ele.idRegalato = RegalatoCombo.SelectedValue
                    End If
                    If LockPremium.moduloFattureAttive AndAlso creaFattCheckBox.Checked = True Then 'in caso di fattura attiva il numero ricevuta non lo inserisco così poi verrà assegnato il numero fattura progressivo
                        ele.nRicevuta = ""
                    End If
                    ele.AddToDb(False)
                End If

            End If


            Dim idAcq As Integer
            ' idAcq is the edited header's ID, or, for new and merged sales, the Acq identity just
            ' generated. The lines, points, coupon, incentive and gift records written after this
            ' point take it as the sale ID.
            idAcq = Acq.ID
            If edit = False Or accorpa = True Then
                idAcq = ModuloAccesso.RecuparaIdentity("Acq")
            End If

            'controllo impostazioni fatt elettronica 
            If LockPremium.moduloFatturazioneElettronica Then
                ' This mirrors the nesting of the prerequisite checks at the top, so the XML is
                ' written under the same module and checkbox conditions that were validated.
                If _fattEleState Then
                    If LockPremium.moduloFattureAttive Then
                        If creaFattCheckBox.Checked Then
                            ScriviXMLFattura(idAcq)
                        End If
                    Else
                        ScriviXMLFattura(idAcq)

                    End If

                End If
            End If


            ' Lines are stored with amounts scaled to what was actually charged. If the charged
            ' amount differs from the grid sum, a row's share is PrezzoTot × charged / sum, and
            ' VAT at the row's own rate is then removed. Example: rows 60 and 40, charged 90, rate
            ' 22: the first row gets 54, stored as about 44.26.
            Dim SommaDGV As Decimal = Math.Round(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2)
            Dim totaleIncassato As Decimal, runningTotal As Integer = 0
            totaleIncassato = CInt(TotaleText.Text) + (CDec(EuroText.Text) / 100)

            For Each row As DataGridViewRow In DataGridView1.Rows
                ' runningTotal numbers grid rows 1, 2, and so on, and is stored as idAcquisto. All
                ' lines split from one promo share that row's number.
                runningTotal += 1
                Dim PrezzoTot_i As Decimal = Math.Round(row.Cells("PrezzoTot").Value, 3)
                Dim IvaCompresa_i As Decimal = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(PrezzoTot_i, ModuloImpostazioni.PercIVA), 3)
                Dim IvaNonCompresa_i As Decimal = Math.Round(PrezzoTot_i - IvaCompresa_i, 3)
                Dim NettoNonScontato_i As Decimal = Math.Round(CalcoliPercentuali.CalcolaSconto(IvaNonCompresa_i, 0), 3)
                Dim DivIva_i As Decimal = Math.Round(NettoNonScontato_i * (ModuloImpostazioni.PercIVA / 100), 3)

                If totaleIncassato <> SommaDGV Then
                    'nn faccio mai lo sconto
                    NettoNonScontato_i = Math.Round((row.Cells("PrezzoTot").Value * totaleIncassato) / SommaDGV, 3)
                    NettoNonScontato_i = NettoNonScontato_i / (1 + (row.Cells("percivacol").Value / 100))
                End If


                ' A treatment or product row becomes one Acquisto whose collegato repeats the item
                ' ID once per unit, joined by '-'. Example: ID 12 with quantity 3 gives
                ' "12-12-12". The fourth argument is False for treatments and True for products.
                If row.Cells("Trattamento").Value = True Then


                    Dim collegato As String = row.Cells("ID").Value
                    'l'incasso ha successo solo se ha selezionato qta incassato (se la qta incassata cambia il sistema della qta incassata si rovina)
                    'trovo le qta del servizio acquistato nell'appuntamento e inserisco tanti acquisti quanto le qta
                    If row.Cells("Quantità").Value > 1 Then
                        'qta maggiore di 1
                        For y As Integer = 1 To row.Cells("Quantità").Value - 1
                            collegato &= "-" & row.Cells("ID").Value
                        Next
                    End If

                    Dim nuovoAcquisto As New Acquisto(collegato, DateTimePicker1.Value, New Promo With {.ID = 0}, False, idAcq, NettoNonScontato_i, 0)
                    nuovoAcquisto.iva = row.Cells("percivacol").Value
                    nuovoAcquisto.idAcquisto = runningTotal
                    ' The operator is stored only when one of the three modules that use it is
                    ' active.
                    If LockPremium.moduloArriviDiretti = True Or LockPremium.moduloIncentivi = True Or LockPremium.moduloAnalisiIncassi = True Then 'attivato o disattivato il modulo movimenti
                        nuovoAcquisto.idOp = row.Cells("opid").Value
                    End If
                    nuovoAcquisto.AddToDb(True)
                    ' When the treatment is flagged assInc and CheckBox1 is unticked, an AcqTr
                    ' record links it to the Acquisto just inserted. That Acquisto's ID is taken
                    ' from RecuparaIdentity.
                    If CheckBox1.Checked = False And row.Cells("assInc").Value = True Then
                        Dim s As New AcqTr(New Trattamento With {.ID = row.Cells("ID").Value}, New Promo, New Appuntamento, New Acquisto With {.ID = ModuloAccesso.RecuparaIdentity("Acquisti")}, 0)
                        s.AddToDB()

                    End If
                ElseIf row.Cells("Prod").Value = True Then
                    Dim collegato As String = row.Cells("ID").Value

                    If row.Cells("Quantità").Value > 1 Then
                        For y As Integer = 1 To row.Cells("Quantità").Value - 1
                            collegato &= "-" & row.Cells("ID").Value
                        Next
                    End If

                    Dim nuovoAcquisto As New Acquisto(collegato, DateTimePicker1.Value, New Promo With {.ID = 0}, True, idAcq, NettoNonScontato_i, 0)
                    nuovoAcquisto.iva = row.Cells("percivacol").Value
                    nuovoAcquisto.idAcquisto = runningTotal
                    If LockPremium.moduloArriviDiretti = True Or LockPremium.moduloIncentivi = True Or LockPremium.moduloAnalisiIncassi = True Then 'attivato o disattivato il modulo movimenti
                        nuovoAcquisto.idOp = row.Cells("opid").Value
                    End If
                    nuovoAcquisto.AddToDb(True)

                ElseIf row.Cells("Promo").Value = True Then
                    'se è trattamento inserisco idacq come sopra
                    'se è prodotto aggiungo accorpando prezzo e qta accorpando 1.
                    'considerando però (attraverso la qta dell'altra tabella) se sono selezionati 2 o più

                    Dim acctr As New DataTable
                    ' A promo row is split. Each linked product becomes its own Acquisto, with its
                    ' ID repeated Qta times. All treatments that are not deleted are gathered into
                    ' singollo and saved as one Acquisto carrying the promo ID. Every one of these
                    ' lines receives the promo row's scaled amount.
                    acctr.Columns.Add("ID")

                    Dim pp As New Promo
                    Dim dtPromo As DataTable = pp.ProdottiCollegati(row.Cells("ID").Value)
                    Dim singollo As String
                    singollo = ""
                    For Each rowp As DataRow In dtPromo.Rows
                        If rowp("Prodotto") = False Then
                            'non è un prodotto ma un trattamento
                            If IsNothing(_DtTrattPublic) Then
                                ' The treatment table is loaded lazily into the shared
                                ' _DtTrattPublic only to read DEL. A treatment not found there is
                                ' kept.
                                _DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                            End If
                            Dim dtr As DataRow() = _DtTrattPublic.Select("ID='" & rowp!ID_Oggetto & "'")
                            If dtr.Length > 0 Then
                                If dtr(0)!DEL = True Then Continue For
                            End If
                            For j As Integer = 1 To rowp("Qta")
                                If singollo.Length = 0 Then
                                    singollo = rowp!ID_Oggetto
                                Else
                                    singollo &= "-" & rowp!ID_Oggetto
                                End If
                                ' AcqTr records are created per treatment unit before the promo's
                                ' Acquisto exists. Their new IDs are therefore collected in acctr
                                ' and patched afterwards.
                                If CheckBox1.Checked = False And row.Cells("assInc").Value = True Then
                                    Dim s As New AcqTr(New Trattamento With {.ID = rowp!ID_Oggetto}, New Promo With {.ID = rowp("ID_Promo")}, New Appuntamento, New Acquisto, 0)
                                    s.AddToDB()
                                    acctr.Rows.Add(ModuloAccesso.RecuparaIdentity("AcqTr"))
                                End If
                            Next

                        Else
                            Dim collegato As String = ""
                            Dim j As Integer
                            j = rowp("Qta")
                            For i = 1 To j

                                If collegato.Length = 0 Then
                                    collegato = rowp!ID_Oggetto
                                Else
                                    collegato &= "-" & rowp!ID_Oggetto
                                End If
                            Next
                            Dim nuovoAcquisto As New Acquisto(collegato, DateTimePicker1.Value, New Promo With {.ID = rowp!ID_Promo}, True, idAcq, NettoNonScontato_i, 0)
                            nuovoAcquisto.iva = row.Cells("percivacol").Value
                            nuovoAcquisto.idAcquisto = runningTotal
                            If LockPremium.moduloArriviDiretti = True Or LockPremium.moduloIncentivi = True Or LockPremium.moduloAnalisiIncassi = True Then 'attivato o disattivato il modulo movimenti
                                nuovoAcquisto.idOp = row.Cells("opid").Value
                            End If
                            nuovoAcquisto.AddToDb(True)

                        End If
                    Next

                    If singollo <> "" Then


                        Dim s As New Acquisto(singollo, DateTimePicker1.Value, New Promo With {.ID = row.Cells("ID").Value}, False, idAcq, NettoNonScontato_i, 0)
                        s.iva = row.Cells("percivacol").Value
                        s.idAcquisto = runningTotal
                        If LockPremium.moduloArriviDiretti = True Or LockPremium.moduloIncentivi = True Or LockPremium.moduloAnalisiIncassi = True Then 'attivato o disattivato il modulo movimenti
                            s.idOp = row.Cells("opid").Value
                        End If
                        s.AddToDb(True)
                    End If

                    ' acctr gains rows only in the branch that also fills singollo. So when it has
                    ' rows, the Acquisto identity read here comes from the singollo insert just
                    ' above, and each collected AcqTr is edited to point at it.
                    If CheckBox1.Checked = False And row.Cells("assInc").Value = True Then
                        'inserisco acquisto tr una registrazione di Acquisto tr per ogni trattamento contenuto nella promo
                        'con assegnazione del tratt a 50% e dell'operatore a 50% come in precedenza.
                        'carico gli acquisti
                        Dim nuovoid As Integer
                        nuovoid = ModuloAccesso.RecuparaIdentity("Acquisti")
                        For Each rowacqtr As DataRow In acctr.Rows
                            Dim newa As New AcqTr
                            newa.CaricaDati(rowacqtr(0))
                            newa.ElementoAcquisto = New Acquisto With {.ID = nuovoid}
                            newa.edit(newa.ID, True)
                        Next
                    End If
                End If

            Next

            'MOVIMENTI CASSA AUTOMATICA
            If ModuloAccesso.LockPremium.moduloCassaAutomatica Then
                ' Automatic cash is not sent for wallet payments. A deposit sends TotAcq, the
                ' deposit, instead of the charged total.
                If cassaAutomaticaCheckBox.Checked Then
                    If PagamentoCombo.Text <> "Borsellino virtuale" Then
                        If AccontoRadio.Checked = False Then
                            InviaCassaAutomatica(totaleIncassato)
                        Else
                            InviaCassaAutomatica(TotAcq)
                        End If
                    End If
                End If
            End If


            'assegnazione punti fedeltà--------------
            If LockPremium.Punti = True Then
                If PuntiAttivo = True Then
                    'funzionamento sconto ogni tot euro di acquisto
                    Dim nuovopunto As New movimentoPunti

                    ' Points are earned on net plus VAT plus importoPrenotazione, or on the
                    ' deposit for deposit sales, divided by GuadagnaPunti. Decimal division keeps
                    ' fractions, so 55 with GuadagnaPunti 10 earns 5.5.
                    Dim euroacq As Decimal = Math.Round(NettoNonScontato + DivIva + importoPrenotazione, 2)

                    If AccontoRadio.Checked = True Then
                        euroacq = Math.Round(CDec(AccontoText.Text.Replace(".", ",")), 2)
                    End If

                    x.CaricaDati(ID_Cliente)
                    'guadagna un punto ogni tot
                    If Periodicità = True Then
                        ' With Periodicità on, points are given only when PerioDal is today or
                        ' earlier and PerioAl is today or later.
                        If DateDiff(DateInterval.Day, Today.Date, PerioDal) <= 0 And DateDiff(DateInterval.Day, Today.Date, PerioAl) >= 0 Then
                            'punti
                            Dim nuovipunti As Decimal
                            nuovipunti = euroacq / GuadagnaPunti
                            If nuovipunti > 0 Then
                                If x.Punti > 0 Then
                                    x.EditPuntiCliente(x.Punti + nuovipunti, ID_Cliente)
                                Else
                                    x.AssegnaPremio(x.Punti + nuovipunti, False, ID_Cliente)
                                End If

                                nuovopunto.AddToDb(ID_Cliente, nuovipunti, DateTimePicker1.Value.Date, idAcq)
                                'invio sms qua se possibile l'invio e'attivato
                                If PuntismsEnabled Then InviaSMSSaldoPunti(x.Punti + nuovipunti)
                            End If
                        End If
                    Else
                        Dim nuovipunti As Decimal
                        nuovipunti = euroacq / GuadagnaPunti
                        If nuovipunti > 0 Then
                            If x.Punti > 0 Then
                                x.EditPuntiCliente(x.Punti + nuovipunti, ID_Cliente)
                            Else
                                x.AssegnaPremio(x.Punti + nuovipunti, False, ID_Cliente)
                            End If
                            If PuntismsEnabled Then InviaSMSSaldoPunti(x.Punti + nuovipunti)
                            nuovopunto.AddToDb(ID_Cliente, nuovipunti, DateTimePicker1.Value.Date, idAcq)
                        End If
                    End If


                End If
            End If

            'inserisco il n° ricevuta negli appuntamenti collegati
            If CheckBox1.Checked = False Then
                ' ValidaAppuntamentiCollegati runs only when CheckBox1 is unticked, the same flag
                ' that suppresses AcqTr records above.
                ValidaAppuntamentiCollegati(idAcq)
            End If
            '---------------------------------------------


            'coupon
            If LockPremium.moduloCoupon = True Then
                If CodiceText.Text <> "" Then
                    ' The coupon table loaded during the checks is reused if present. The row is
                    ' found again and registered with the client, the sale ID and the current
                    ' time.
                    If IsNothing(dt) Then
                        dt = New Coupon().ReturnDT
                    End If
                    Dim c_dtrow() As DataRow = dt.Select("Codice='" & CodiceText.Text.Replace("'", "''") & "' AND DEL='False'")
                    If c_dtrow.Length > 0 Then
                        'registro il coupon
                        Dim reg As New RegistroCoupon(New Cliente With {.ID = ID_Cliente}, New Acq With {.ID = idAcq}, New Coupon With {.ID = c_dtrow(0)("ID")}, Now, 0)
                        reg.AddToDB()
                    End If
                End If
            End If

            Dim cf As String = ""
            'gestione borsellino virtuale clienti
            If LockPremium.moduloBorsellinoX = True Then
                If BorsellinoCheck.Checked = True Then
                    Dim bors As New BorsellinoVirtuale
                    If bors.exist(ID_Cliente) = True Then
                        Dim bdt As DataTable
                        bdt = bors.returnDTClienteValidi(ID_Cliente)
                        'devo capire quanto scalare dal borsellino
                        Dim daScalare As Decimal
                        daScalare = totale
                        If AccontoRadio.Checked = True Then
                            daScalare = TotAcq
                        End If
                        Dim modificato As Boolean = False
                        ' Each pass reloads bors by client ID and lowers daScalare by the balance
                        ' it loaded. A balance smaller than what remains is set to 0. Otherwise it
                        ' is set to the leftover, and modificato is flagged. Example: balance 30
                        ' with 60 to deduct leaves 0 and 30 still due. Each change is logged from
                        ' the old to the new amount.
                        For Each row As DataRow In bdt.Rows
                            'loopo gli id dei borsellini

                            If accontobol = False Then
                                If daScalare <= 0 Then
                                    Exit For
                                End If
                                bors.CaricaDatiIDCliente(ID_Cliente)

                                Dim toteditvalue As Decimal = 0

                                If daScalare - bors.Amount > 0 Then
                                    'il valore di edit sarà 0 e il rimanente da scalare se no finisce prima
                                    toteditvalue = 0
                                Else
                                    toteditvalue = bors.Amount - daScalare
                                    modificato = True
                                End If

                                bors.editAmount(bors.ID, toteditvalue)
                                borselliniDaCuiSièScalato.Add(bors.ID)

                                daScalare -= bors.Amount
                                'aggiunta log
                                Dim newlog As New logBorsellino(logBorsellino.tipoMovimento.decremento, toteditvalue, "Decremento: " & FormatNumber(bors.Amount, 2) & SimboloValuta & " -> " & FormatNumber(toteditvalue, 2) & SimboloValuta, bors.ID)
                                newlog.addToDB()
                            Else


                                bors.CaricaDatiIDCliente(ID_Cliente)

                                Dim toteditvalue As Decimal = 0

                                bors.editAmount(bors.ID, toteditvalue)
                                borselliniDaCuiSièScalato.Add(bors.ID)

                                'aggiunta log
                                Dim newlog As New logBorsellino(logBorsellino.tipoMovimento.decremento, toteditvalue, "Decremento: " & FormatNumber(bors.Amount, 2) & SimboloValuta & " -> " & FormatNumber(toteditvalue, 2) & SimboloValuta, bors.ID)
                                newlog.addToDB()

                            End If

                        Next
                        ' UpdateTotalBors is called for the sale only when some wallet was left
                        ' with money.
                        If modificato = True Then
                            'eseguo update importo borsellino
                            Dim acqBors As New Acq
                            acqBors.UpdateTotalBors(idAcq, True)
                        End If
                        ' The remaining wallet total is appended to the final success message.
                        cf &= vbNewLine & "Nuovo saldo borsellino virtuale: " & FormatNumber(bors.returnTotaleBorselliniRimanente(ID_Cliente), 2) & SimboloValuta
                    End If
                End If
            End If

            'incentivi oparatori (con nuova tabella)
            If LockPremium.moduloIncentivi Then

                ' Incentives apply to each row with a positive opid. The incentive is looked up by
                ' type ('1' treatment, '2' product, '3' promo) and object ID, and the first match
                ' is used. It is stored as that percentage of the row price. When the total
                ' differs from the grid sum, the price is rescaled to total + importoPrenotazione:
                ' row 60, sum 100, charged 90 gives 54.
                Dim TotaleAcquisto As Decimal = totale + importoPrenotazione

                'calcolo il prezzo netto ricalandolo da incasso senza iva come su immissione
                Dim dtincentivo As DataTable = New incentivo().ReturnDt

                Dim sommatot As Decimal = SommaColonnaDGV(DataGridView1, "PrezzoTot")
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If IsNothing(row.Cells("Descrizione").Value) Then Continue For

                    Dim prezzoscalofinale = row.Cells("PrezzoTot").Value
                    'calcolo il prezzo scontato
                    If totale <> Math.Round(sommatot, 2) Then
                        'prendo il valore della riga moltiplicato per il prezzo totale, poi tutto diviso la somma totale delle righe

                        prezzoscalofinale = (row.Cells("PrezzoTot").Value * TotaleAcquisto) / sommatot

                    End If

                    ' A DBNull operator skips the row, so no incentive is recorded for it.
                    If IsDBNull(row.Cells("opid").Value) = True Then
                        Continue For
                    Else
                        Dim idoperatore As Integer = row.Cells("opid").Value
                        If idoperatore > 0 Then
                            If row.Cells("Promo").Value = False Then

                                If row.Cells("Prod").Value = True Then
                                    'mi occupo del prodotto e lo inserisco
                                    'trovo l'incentivo relativo su prodotti
                                    Dim incentivoprodotto As DataRow() = dtincentivo.Select("tipo='2' and idOgg='" & row.Cells("ID").Value & "'")
                                    If incentivoprodotto.Length > 0 Then

                                        Dim ggg As Decimal = CalcolaPercentuale(prezzoscalofinale, incentivoprodotto(0)("incentivo"))
                                        'incentivo su prodotto
                                        Dim movprodincent As New MovimentoIncentivi(TotaleAcquisto, incentivoprodotto(0)("incentivo"), ggg, idAcq, idoperatore, row.Cells("ID").Value, incentivo.OggettoIncentivo.prodotto, False, 0)
                                        movprodincent.AddToDB()

                                    End If


                                Else
                                    'mi occupo del trattamento e lo inserisco
                                    'trovo l'incentivo relativo sui trattamenti collegato all'op
                                    Dim incentivotrattamento As DataRow() = dtincentivo.Select("tipo='1' and idOgg='" & row.Cells("ID").Value & "'")
                                    If incentivotrattamento.Length > 0 Then
                                        'salvo il movimento
                                        Dim incperc As Decimal = CalcolaPercentuale(prezzoscalofinale, incentivotrattamento(0)("incentivo"))
                                        Dim incmov As New MovimentoIncentivi(TotaleAcquisto, incentivotrattamento(0)("incentivo"), incperc, idAcq, idoperatore, row.Cells("ID").Value, incentivo.OggettoIncentivo.trattamento, False, 0)
                                        incmov.AddToDB()
                                    End If
                                End If
                            Else
                                'promo
                                'trovo l'incentivo relativo sui trattamenti collegato all'op
                                Dim incentivopromo As DataRow() = dtincentivo.Select("tipo='3' and idOgg='" & row.Cells("ID").Value & "'")
                                If incentivopromo.Length > 0 Then
                                    'salvo il movimento
                                    'perc promo
                                    Dim incperc As Decimal = CalcolaPercentuale(prezzoscalofinale, incentivopromo(0)("incentivo"))
                                    Dim incmov As New MovimentoIncentivi(TotaleAcquisto, incentivopromo(0)("incentivo"), incperc, idAcq, idoperatore, row.Cells("ID").Value, incentivo.OggettoIncentivo.promo, False, 0)
                                    incmov.AddToDB()

                                End If
                            End If

                        End If
                    End If

                Next
            End If

            'notifica di regalo
            If LockPremium.moduloRegali = True And RegalatoCombo.SelectedIndex > 0 Then
                'carico nella tabella regali
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If IsNothing(row.Cells("ID").Value) Then Continue For
                    ' One gift record is written per row that has an ID, from the paying client to
                    ' the chosen recipient, tied to idAcq.
                    Dim reg As New regalo(ID_Cliente, RegalatoCombo.SelectedValue, row.Cells("ID").Value, DateTimePicker1.Value.Date, False, idAcq, 0)
                    reg.addToDb()
                Next

                If NotificaRegaloCheck.Checked = True Then
                    'invio regalo secondo il metodo
                    Dim metodoinv As Integer = InvioRegDefault
                    Dim regclient As New Cliente
                    regclient.CaricaDati(RegalatoCombo.SelectedValue)
                    ' The recipient's own InvioDefault overrides InvioRegDefault unless it is 3.
                    ' Method 1 sends an SMS, 2 an email, and any other value nothing; both sends
                    ' receive ID_Cliente.
                    If regclient.InvioDefault <> 3 Then 'se è in default è il client (metodo 3)
                        metodoinv = regclient.InvioDefault
                    End If
                    If metodoinv = 1 Then
                        'invio sms
                        InviaSMS(ID_Cliente)
                    ElseIf metodoinv = 2 Then
                        'invio email
                        InviaEmail(ID_Cliente)
                    End If

                End If

            End If
            'controllo impostazioni stampante
            If LockPremium.StampaScontrinoFiscale AndAlso StampaFiscaleCheck.Checked Then


                StampaScontrinoSuStampanteFiscale()

            End If

            'fattura
            If LockPremium.moduloFattureAttive Then
                If creaFattCheckBox.Checked = True Then
                    ' perciva carries the single VAT rate agreed by the invoice check above.
                    GeneraFatturaExcel(New Cliente With {.ID = ID_Cliente}, idAcq, perciva)
                End If

            End If
            '-----------------------------

            If LockPremium.moduloScontrNonFisc AndAlso NonFiscaleCheckBox.Checked Then
                generaScontrinoNonFiscale()
            End If

            MsgBox(_ok & cf, MsgBoxStyle.Information)

            ' The shared sale caches are cleared so the next reader does not get their pre-save
            ' contents.
            _DtAcqPublic = Nothing
            _DtAcquistiPublic = Nothing
            _dtAcqTrPublic = Nothing


            'importazione automatica dei dati
            If VerificaFormAperto("Movimenti") Then
                MsgBox("L'aquisto verrà importato immediatamente nei movimenti, premere ok e attendere", 64)
                Me.Cursor = Cursors.WaitCursor
                Movimenti.ProgressBar1.Visible = True
                Movimenti.ImportazioneLabel.Visible = True
                ' A worker already busy is left to finish its own import.
                If Not Movimenti.BackgroundWorker1.IsBusy Then Movimenti.BackgroundWorker1.RunWorkerAsync()
                Me.Cursor = Cursors.Default
            End If

            If VerificaFormAperto("SituazioneVendite") Then
                ' Open forms are refreshed so they show the new sale: the sales situation
                ' recomputes its clients to notify, and the incasso search is rerun.
                SituazioneVendite._dtDaNot = SituazioneVendite.ControllaClientiDaNotificare(False)
                If SituazioneVendite.ImmediataCheck.Checked Then
                    SituazioneVendite.startProcessVenditeRadio()
                    SituazioneVendite.DataGridView2.ClearSelection()
                Else
                    SituazioneVendite.DataGridView2_CellClick()
                End If
            End If

            If VerificaFormAperto("GestioneIncassi") Then
                GestioneIncassi.ricerca()
            End If

            If VerificaFormAperto("gestBorsellinoVirtuale") Then
                GestBorsellinoVirtuale.reloadGrid()
            End If


            'apro l'acquisto in modifica autom se precedentemente era stato selezionato il borsell x 
            If borsellinolimitato = True Then
                ' When the wallet covered only part of a full payment and the user chose to pay
                ' the rest another way, the new sale opens in ModificaAcquisto to be completed.
                ApriForm(ModificaAcquisto, Home)
                ModificaAcquisto._Acquisto.LoadFromID(idAcq)
                ModificaAcquisto.Versato = ModificaAcquisto._Acquisto.Versato
                ModificaAcquisto.loadinform(False)
            End If

            If insolutiBool Then
                ApriForm(SituazioneVendite, Home)
                SituazioneVendite.DataGridView2_CellClick(ClienteCombo.SelectedValue)
            End If

            Me.Cursor = Cursors.Default
            'close
            Me.Close()

        Catch ex As Exception
            ' Any exception goes to Stack.CatchError. Records written before it stay, and Me.Close
            ' is skipped, so the form remains open.
            Stack.CatchError(ex, Nothing, "")
        End Try


    End Sub

End Class
