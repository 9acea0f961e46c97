' Lets the user edit a saved payment (an Acq record) and the purchase it settles: date, receipt or
' invoice number, payment method, notes, stamp id and gross total, plus the cancellation of single
' purchase lines. LoadInfoinForm and PreparaGrid fill the form from IncDaMod, and both read it, so
' it must be loaded first. CellButton_Click only hides grid rows and ticks their column 6.
' Button1_Click then validates, saves the header, deletes the ticked lines and recomputes the
' totals. It uses valorePerControllo and nFatturaCaricato, which LoadInfoinForm sets. Option
' Compare Text makes the string comparisons below, such as those against payment-method names,
' ignore case.
Option Compare Text
Imports SourceGrid
Imports SourceGrid.Cells
Public Class Modifica_incasso

    ''' <summary>
    ''' Payment being edited; its ID, and idAcq when it is an installment of another purchase, drive
    ''' every lookup in the form.
    ''' </summary>
    Friend IncDaMod As New Acq

    Friend MovColl As New Movimento
    Dim dtMov As DataTable
    ''' <summary>
    ''' Read once when the form is created with an empty filter, so later sums over it reflect the
    ''' database as it was at that moment, not after the updates made in Button1_Click.
    ''' </summary>
    Dim dtAcq As DataTable = New Acq().ReturnDT("")
    Dim SaldoCaricato As Decimal = 0
    ''' <summary>
    ''' Amount already paid toward the purchase, rounded to 2 decimals; Button1_Click refuses a new
    ''' gross total below it.
    ''' </summary>
    Dim valorePerControllo As Decimal = 0
    ''' <summary>
    ''' Invoice number found for this payment when the form was filled; it stays 0 when none exists
    ''' or the invoice module is off.
    ''' </summary>
    Dim nFatturaCaricato As Integer = 0

    Dim assString As String = My.Resources.modificaincasso_09
    Dim itemCombo1 As String = My.Resources.modificaacquisto_03
    Dim itemCombo2 As String = My.Resources.modificaacquisto_04
    Dim itemCombo3 As String = My.Resources.modificaacquisto_05

    ''' <summary>
    ''' Product, treatment, promo and promo-to-treatment tables are loaded up front so grid rows can
    ''' be resolved to names with DataTable.Select instead of one query per line.
    ''' </summary>
    Dim dtProdotti As DataTable = New Prodotto() With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSet.Tables(0)
    Dim dtTrattamenti As DataTable = New Trattamento().ReturnDTAll("main")
    Dim dtPromo As DataTable = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
    Dim dtAcqTr As DataTable = New AcqTr().ReturnDt("main")

    ''' <summary>
    ''' Copies IncDaMod into the controls and works out the paid and remaining amounts shown in the
    ''' deposit labels.
    ''' </summary>
    Friend Sub LoadInfoinForm()
        With IncDaMod

            FattPanel.Visible = ModuloAccesso.LockPremium.moduloFattureAttive

            If ModuloAccesso.LockPremium.moduloFattureAttive Then

                Dim dtProvider As DataTable
                Dim rowsProvider() As DataRow

                ' Looks up the progressive-number row for this payment in the year of its date;
                ' without one the invoice field is disabled, because there is nothing to renumber.
                dtProvider = New Acq().returndtProg(IncDaMod.Data.Year)
                rowsProvider = dtProvider.Select("idAcq='" & IncDaMod.ID & "'")
                If rowsProvider.Length > 0 Then
                    TextBox2.Text = rowsProvider(0)("num")
                    nFatturaCaricato = rowsProvider(0)("num")
                Else
                    TextBox2.Enabled = False
                End If

                idBolloTextBox.Text = .idBollo

            End If

            'Carico i dati già esistenti dell'incasso
            If ModuloAccesso.LockPremium.moduloFrienPay Then PagamentoCombo.Items.Add("Prenotazioni")

            DateTimePicker1.Value = .Data
            ' The virtual wallet method is offered only when it is already the saved method, and
            ' the combo is then locked, so a payment can't be moved into or out of it here.
            If .Pagamento = "Borsellino virtuale" Then PagamentoCombo.Items.Add("Borsellino virtuale")
            PagamentoCombo.SelectedItem = .Pagamento
            If PagamentoCombo.Text = "Borsellino virtuale" Then PagamentoCombo.Enabled = False
            nRicevutaText.Text = .nRicevuta
            NoteText.Text = .Note

            TextBox1.Text = .BLOGtxt

            ' Gross = net plus IVA percent, e.g. Totale 100 at IVA 22 gives 122.00.
            Dim TotaleDaCalc As Decimal = ((.Totale + (((.Totale) * (.IVA)) / 100)))
            TotaleDaCalc = CDec(FormatNumber(TotaleDaCalc, 2))
            ' For an installment the displayed total is the gross of the original purchase, not of
            ' this single payment.
            If .idAcq <> "" Then

                Dim accontoAcq As New Acq
                accontoAcq.LoadFromID(CInt(.idAcq))

                TotaleDaCalc = accontoAcq.Totale + ((accontoAcq.Totale * .IVA) / 100)
                TotaleDaCalc = CDec(FormatNumber(TotaleDaCalc, 2))
            End If

            ' The gross is split across two boxes, whole units and cents: 12.35 gives TotaleText
            ' "12" and EuroText (0.35 / 0.01) formatted "35".
            TotaleText.Text = CDec(Fix(TotaleDaCalc))
            EuroText.Text = (((TotaleDaCalc - Int(TotaleDaCalc))) / 0.01).ToString("00")
        End With

        ' Installments point at their original purchase through idAcq, so totals are always judged
        ' against that record.
        Dim idOriVal As Integer = IncDaMod.ID
        If IncDaMod.idAcq <> "" Then
            idOriVal = CInt(IncDaMod.idAcq)
        End If

        Dim IncTotale As Decimal = CDec(Math.Round(TotaleText.Text + EuroText.Text * 0.01))

        Dim newTotIVA As Decimal
        Dim newTot As Decimal

        newTotIVA = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(IncTotale, ModuloImpostazioni.PercIVA), 3)
        newTot = Math.Round(IncTotale - newTotIVA, 3)

        Dim oriAcq As New Acq
        oriAcq.LoadFromID(idOriVal)

        Dim valorePrecedente As Decimal = 0

        Dim oldTot As Decimal = oriAcq.Totale + ((oriAcq.Totale * oriAcq.IVA) / 100)
        Dim oldTotOri As Decimal = oriAcq.Totale + ((oriAcq.Totale * oriAcq.IVA) / 100)

        ' Picks the original purchase and every payment linked to it; summing Versato gives the
        ' amount paid, and subtracting it from the gross gives the balance, e.g. gross 122 with
        ' payments of 50 and 72 leaves oldTot 0.
        Dim rowsAcq As DataRow() = dtAcq.Select("(ID=" & idOriVal & " OR idAcq='" & idOriVal & "')")

        For Each dr As DataRow In rowsAcq
            valorePrecedente += dr("Versato")
            oldTot -= dr("Versato")
        Next

        'rowsAcq.Length = 1 va dato quando c'è solo un acconto ed è quello dell'acquisto originale
        If rowsAcq.Length = 1 And (Math.Round(oldTot, 2) = 0 Or Math.Round(oldTot, 2) = Math.Round(oldTotOri, 2)) Then
            GroupBox2.Visible = False
            accontoLabel.Text = "€" & FormatNumber(IncDaMod.Totale + ((IncDaMod.Totale * IncDaMod.IVA) / 100), 2)
            accontoTotaleLabel.Text = "€" & FormatNumber(valorePrecedente, 2)
            valorePerControllo = Math.Round(valorePrecedente, 2)
        ElseIf rowsAcq.Length > 0 And (Math.Round(oldTot, 2) = 0) Then
            GroupBox2.Visible = True
            accontoLabel.Text = "€" & FormatNumber(IncDaMod.Totale + ((IncDaMod.Totale * IncDaMod.IVA) / 100), 2)
            accontoTotaleLabel.Text = "€" & FormatNumber(valorePrecedente, 2)
            valorePerControllo = Math.Round(valorePrecedente, 2)
        Else
            GroupBox2.Visible = True
            accontoLabel.Text = "€" & FormatNumber(IncDaMod.Totale + ((IncDaMod.Totale * IncDaMod.IVA) / 100), 2)
            accontoTotaleLabel.Text = "€" & FormatNumber(valorePrecedente, 2)
            valorePerControllo = Math.Round(valorePrecedente, 2)
        End If


        dtMov = New Movimento().ReturnDTDatoAcq(IncDaMod.ID, "")

        ' The amount can't be edited for the virtual wallet, and that also makes Button1_Click
        ' skip its total recalculation, which requires both boxes to be enabled.
        If PagamentoCombo.Text = "Borsellino virtuale" Then
            TotaleText.Enabled = False
            EuroText.Enabled = False
        End If

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves the edit: validates numbers, updates the header, processes cancelled lines, then
    ''' either adjusts the purchase total or not, renumbers the invoice, sends the notification, and
    ''' closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If ModuloAccesso.LockPremium.moduloFattureAttive Then

            Dim nRicNum As Integer
            ' Checks only when the number was changed and parses as an integer. With the invoice
            ' module a duplicate for the selected year blocks saving; without it a duplicate
            ' receipt just asks for confirmation.
            If nRicevutaText.Text <> "" And nRicevutaText.Text <> IncDaMod.nRicevuta AndAlso Integer.TryParse(nRicevutaText.Text, nRicNum) Then
                If CBool(Acq.progrFattExist(nRicNum, DateTimePicker1.Value.Year)) Then
                    Interaction.MsgBox("Attenzione: N° Fattura già esistente.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

        Else
            If nRicevutaText.Text <> "" And nRicevutaText.Text <> IncDaMod.nRicevuta Then
                If New Acq().VerificaEsistenzaRicevuta(nRicevutaText.Text, DateTimePicker1.Value.Year.ToString) Then
                    Dim ris = MsgBox(My.Resources.modificaincasso_01, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If ris <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Try
            ' A payment with a positive AmiciziaValue can't be switched to the Prenotazioni
            ' method.
            If (IncDaMod.AmiciziaValue > 0 And PagamentoCombo.SelectedItem = "Prenotazioni") Then
                MsgBox("Non è possibile selezionare la modalità di pagamento 'Prenotazioni' per incassi già saldati parzialmente con essa." & vbNewLine & "Eliminare l'incasso e ricrearlo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If ModuloAccesso.LockPremium.moduloFattureAttive Then
                ' Once the purchase is tied to an invoice, the invoice field must stay filled and
                ' numeric.
                If nFatturaCaricato > 0 And Trim(TextBox2.Text) = "" Then
                    MsgBox("Attenzione, l'acquisto risulta collegato ad una fattura, campo vuoto non ammesso!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If nFatturaCaricato > 0 And Not IsNumeric(TextBox2.Text) Then
                    MsgBox("Il campo n° fattura deve essere un numero!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If TextBox2.Text <> "" Then
                    ' Only a changed invoice number is checked against the progressive numbers of
                    ' the selected year, and a value equal to the current receipt number is let
                    ' through.
                    If TextBox2.Text <> nFatturaCaricato Then
                        Dim dtProvider As DataTable
                        Dim rowsProvider() As DataRow
                        dtProvider = New Acq().returndtProg(DateTimePicker1.Value.Year)
                        If IsNumeric(TextBox2.Text) Then
                            If TextBox2.Text <> IncDaMod.nRicevuta Then
                                rowsProvider = dtProvider.Select("num='" & CInt(TextBox2.Text) & "'")
                                If rowsProvider.Length <> 0 Then
                                    MsgBox("Attenzione: Numero fattura già esistente", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                End If
            End If

            Dim IncassoAggiornato As New Acq

            ' Reloads the record from the database so that fields not shown in the form keep their
            ' stored values when Update writes it back.
            IncassoAggiornato.LoadFromID(IncDaMod.ID)

            IncassoAggiornato.Data = DateTimePicker1.Value.Date
            IncassoAggiornato.nRicevuta = nRicevutaText.Text
            IncassoAggiornato.Pagamento = PagamentoCombo.SelectedItem
            IncassoAggiornato.Note = NoteText.Text
            IncassoAggiornato.idBollo = idBolloTextBox.Text

            IncassoAggiornato.Update(IncassoAggiornato.ID, True)

            'Somma totale esenti/imponibili se ci sono annullamenti
            Dim scattaMsg As Boolean = False
            ' Column 6 is ticked by CellButton_Click for rows the user removed; column 5 holds the
            ' purchase-line ID written by PreparaGrid.
            For i = 0 To Grid1.Rows.Count - 1
                If Grid1(i, 6).Value = False Then
                    Continue For
                End If
                scattaMsg = True
                Dim idAcq As Integer = CInt(Grid1(i, 5).Value)

                Dim NuovoAcquisto As New Acquisto

                NuovoAcquisto.Delete(idAcq)

                Dim valorePrecedente1 As Decimal = 0
                ' Balance of this payment: its gross minus every Versato linked to its ID in
                ' dtAcq.
                Dim oldTotIva1 As Decimal = IncDaMod.Totale + ((IncDaMod.Totale * IncDaMod.IVA) / 100)
                Dim oldTot1 As Decimal = IncDaMod.Totale + ((IncDaMod.Totale * IncDaMod.IVA) / 100)
                Dim rowsAcq As DataRow() = dtAcq.Select("(ID=" & IncDaMod.ID & " OR idAcq='" & IncDaMod.ID & "')")
                For Each dr As DataRow In rowsAcq
                    valorePrecedente1 += dr("Versato")
                    oldTot1 -= dr("Versato")
                Next

                'rowsAcq.Length = 1 va dato quando c'è solo un acconto ed è quello dell'acquisto originale
                If rowsAcq.Length = 1 And Math.Round(oldTot1, 3) = 0 Or Math.Round(oldTot1, 3) = Math.Round(oldTotIva1, 3) Then
                    ' Rebuilds the total from the purchase lines left after the deletion: lines of
                    ' 40 and 60 at IVA 22 give attesoTot 122. The user then chooses between this
                    ' expected total and the one typed in the boxes.
                    Dim dtAcquisti As DataTable
                    Dim newtotMov As New Movimento
                    newtotMov.DeletePerEliminazioneIncassoReal(IncDaMod.ID)
                    dtAcquisti = New Acquisto().ReturnDTAcquistiDatoAcq(IncDaMod.ID)
                    Dim valorePrecedente As Decimal = 0
                    For Each NewRow As DataRow In dtAcquisti.Rows
                        valorePrecedente += NewRow("Prezzo")
                    Next
                    Dim inputtot As Decimal = CDec(Math.Round(TotaleText.Text + EuroText.Text * 0.01, 2))
                    Dim attesoTot As Decimal = valorePrecedente + ((valorePrecedente * IncDaMod.IVA) / 100)
                    Dim resp = MsgBox(My.Resources.modificaincasso_02 & " " & ModuloImpostazioni.SimboloValuta & FormatNumber(attesoTot, 2) & " " & My.Resources.modificaincasso_03 & " " & ModuloImpostazioni.SimboloValuta & FormatNumber(inputtot, 2) & "." & vbNewLine & My.Resources.modificaincasso_04, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                    Dim ricostTot As Decimal

                    ' Versato is rewritten only when the purchase was fully paid, so that it stays
                    ' equal to the new gross.
                    If resp = MsgBoxResult.Yes Then
                        If Math.Round(oldTot1, 3) = 0 Then
                            IncassoAggiornato.Versato = attesoTot
                        End If

                        IncassoAggiornato.Totale = valorePrecedente
                        ricostTot = attesoTot
                    Else
                        'NOVITA' !!!

                        Dim newTotIVA As Decimal
                        Dim newTot As Decimal

                        ' The typed gross is split with this payment's IVA.
                        newTotIVA = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(inputtot, IncDaMod.IVA), 3)
                        newTot = Math.Round(inputtot - newTotIVA, 3)

                        IncassoAggiornato.Totale = newTot
                        If Math.Round(oldTot1, 3) = 0 Then
                            IncassoAggiornato.Versato = inputtot
                        End If
                        ricostTot = inputtot
                    End If

                    IncassoAggiornato.Update(IncDaMod.ID, True)
                    MsgBox(My.Resources.modificaincasso_05 & vbNewLine & My.Resources.modificaincasso_06 & " " & Math.Round(ricostTot, 2) & ModuloImpostazioni.SimboloValuta, MsgBoxStyle.Information)

                Else
                    ' When the balance test fails, the total is not rebuilt, and the message
                    ' includes assString, which SetLangString may have customised.
                    MsgBox(My.Resources.modificaincasso_07 & vbNewLine & My.Resources.modificaincasso_08 & vbNewLine & assString & vbNewLine & My.Resources.modificaincasso_10, MsgBoxStyle.Information)
                End If

            Next


            Dim idOriVal As Integer = IncDaMod.ID
            If IncDaMod.idAcq <> "" Then
                idOriVal = CInt(IncDaMod.idAcq)
            End If

            ' scattaMsg is true when at least one line was cancelled; in that case the typed-total
            ' check below is skipped, since the loop above already handled the total.
            If scattaMsg Then
                Dim contentS As String = ""
                For Each prodo As DataRow In New Acquisto().ReturnDTAcquistiDatoAcq(IncDaMod.ID).Rows
                    ' Resolves each remaining line the same way PreparaGrid does: promos by
                    ' ID_Promo, treatments and products by BLOG, chosen by the Prodotto flag.
                    If prodo("ID_Promo") > 0 Then
                        Dim rowsP As DataRow() = dtPromo.Select("ID=" & prodo("ID_Promo"))
                        If rowsP.Length > 0 Then
                            contentS &= rowsP(0)("Nome") & vbNewLine
                        End If
                    Else
                        If prodo("Prodotto") = False Then
                            Dim rowsP As DataRow() = dtTrattamenti.Select("ID=" & prodo("BLOG"))
                            If rowsP.Length > 0 Then
                                contentS &= rowsP(0)("Nome") & vbNewLine
                            End If
                        Else
                            Dim rowsP As DataRow() = dtProdotti.Select("ID=" & prodo("BLOG"))
                            If rowsP.Length > 0 Then
                                contentS &= rowsP(0)("Descrizione") & vbNewLine
                            End If
                        End If
                    End If
                Next
            Else

                ' Only for editable amounts, i.e. not for the virtual wallet.
                If TotaleText.Enabled = True And EuroText.Enabled = True Then

                    Dim IncassoAggiornato1 As New Acq
                    ' Loads the original purchase (idOriVal), so editing an installment changes
                    ' the total of the purchase it belongs to.
                    IncassoAggiornato1.LoadFromID(idOriVal)

                    'Controlli per acconto-pagamento rateizzato

                    Dim newTot1 As Decimal = CDec(Math.Round(TotaleText.Text + EuroText.Text * 0.01, 2))

                    'NOVITA' !!!

                    Dim newTotIVA As Decimal
                    Dim newTot As Decimal

                    ' Net is the typed gross minus the IVA that CalcolaIvaDaTotale returns for
                    ' this payment's rate, both kept to 3 decimals.
                    newTotIVA = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(newTot1, IncDaMod.IVA), 3)
                    newTot = Math.Round(newTot1 - newTotIVA, 3)

                    ' When something has been paid, a gross below the paid amount is refused, and
                    ' a net above the stored one needs confirmation.
                    If valorePerControllo > 0 Then
                        If newTot1 < valorePerControllo Then
                            MsgBox(My.Resources.modificaincasso_11, MsgBoxStyle.Exclamation)
                            Exit Sub
                        Else
                            If newTot > IncassoAggiornato1.Totale Then
                                Dim resd As Object = MsgBox(My.Resources.modificaincasso_12, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                                If resd <> MsgBoxResult.Yes Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Writes only when the net actually changed, so an untouched total causes no
                    ' extra update.
                    If newTot <> IncassoAggiornato1.Totale Then

                        IncassoAggiornato1.Totale = newTot

                        IncassoAggiornato1.Update(IncassoAggiornato1.ID, True)

                    End If

                End If

            End If

            If ModuloAccesso.LockPremium.moduloFattureAttive Then

                If IsNumeric(TextBox2.Text) Then
                    ' The progressive row is searched in the year of the original date but
                    ' rewritten with the number and year currently selected.
                    If nFatturaCaricato <> CInt(TextBox2.Text) Then
                        Dim dtProvider As DataTable
                        Dim rowsProvider() As DataRow

                        dtProvider = New Acq().returndtProg(IncDaMod.Data.Year)
                        rowsProvider = dtProvider.Select("idAcq='" & IncDaMod.ID & "'")
                        If rowsProvider.Length > 0 Then
                            Dim numRow As Integer = rowsProvider(0)("id")
                            Dim bobb As New Acq
                            bobb.editProgFattura(CInt(TextBox2.Text), DateTimePicker1.Value.Year, numRow)
                        End If
                    End If
                End If

            End If

            Dim newtot3 As New Movimento
            ' Runs after every save, whether or not lines were cancelled.
            newtot3.DeletePerEliminazioneIncassoReal(IncDaMod.ID)

            ' A notification mail goes out only when the module is on, the user isn't an
            ' administrator, notifications are enabled, all four SMTP settings are non-empty and a
            ' connection is available. A send is logged with LogInvii; a missing connection is
            ' written to the text log instead.
            If ModuloAccesso.LockPremium.moduloNotificaMail AndAlso ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso ModuloImpostazioni._notifyService = True Then
                If ModuloImpostazioni.MailComp <> "" And ModuloImpostazioni.PassComp <> "" And ModuloImpostazioni.SMTPPortComp <> "" And ModuloImpostazioni.SMTPServerComp <> "" Then

                    If ModuloAccesso.IsConnectionAvailable Then

                        WebService._WebS.InviaMail(ModuloImpostazioni.MailComp, Trim(ModuloImpostazioni.MailComp), "Notifica", "E' stato modificato l'incasso n° " & IncDaMod.ID & " dall'operatore " & ModuloAccesso.UtenteLoggato.Cognome & " " & ModuloAccesso.UtenteLoggato.Nome, ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp, ModuloImpostazioni.SSLComp, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp)
                        Dim resInvio As New LogInvii(Today.Date, 0, "Email", LogInvii.ModuloLogInvii.notifica, ModuloImpostazioni.MailComp)
                        resInvio.Add()
                    Else
                        GatewaySMS.LogInviiTxt.Write("Invio MAIL notifica modifica incasso NON riuscito: connessione assente")

                    End If
                End If
            End If

            Close()

            ' Clears the shared cached payment table and refreshes the payments list if it is
            ' open, so other views reread the edited data.
            dtPublic._DtAcqPublic = Nothing
            If FunzioniFormMDI.VerificaFormAperto("GestioneIncassi") Then GestioneIncassi.ricerca()
        Catch ex As Exception
            ' Any exception thrown in the save path is passed to Stack.CatchError, and the form
            ' stays open.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub


    ''' <summary>
    ''' Runs on form load. When the reseller module is on and its email setting is non-empty, it
    ''' replaces a fixed substring of the assString text with that setting, then fills the method
    ''' list.
    ''' </summary>
    Private Sub SetLangString() Handles MyBase.Load

        If ModuloAccesso.LockPremium.moduloRivenditore Then
            If ModuloImpostazioni._rivEmail <> String.Empty Then
                assString = My.Resources.modificaincasso_09.Replace("info@vendor.example", ModuloImpostazioni._rivEmail)
            End If
        End If

        Modifica_incasso_Load()

    End Sub

    Private Sub Modifica_incasso_Load()


        ' Clearing the items means this must run before LoadInfoinForm adds its extra methods and
        ' selects the saved one, or those additions would be lost.
        PagamentoCombo.Items.Clear()

        PagamentoCombo.Items.Add(itemCombo1)
        PagamentoCombo.Items.Add(itemCombo2)
        PagamentoCombo.Items.Add(itemCombo3)
        PagamentoCombo.Items.Add("Bonifico")

        If ModuloAccesso.LockPremium.moduloFattureAttive AndAlso ModuloImpostazioni._regimeForfettario Then
            bolloPanel.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Fills Grid1 with one row per purchase line of the original purchase. Columns: 0 name, 1
    ''' cancel button or label, 2 item id, 3 kind tag, 4 cancellable flag as "True"/"False", 5 line
    ''' ID, 6 removal tick, 7 IVA percent.
    ''' </summary>
    Friend Sub PreparaGrid()
        Dim _Button_Click As New SourceGrid.Cells.Controllers.Button()
        AddHandler _Button_Click.Executed, New EventHandler(AddressOf CellButton_Click)

        Grid1.SuspendLayout()

        Dim dtCarrelloLoad As DataTable
        If IncDaMod.idAcq <> "" Then
            dtCarrelloLoad = New Acquisto().ReturnDTAcquistiDatoAcq(CInt(IncDaMod.idAcq))
        Else
            dtCarrelloLoad = New Acquisto().ReturnDTAcquistiDatoAcq(IncDaMod.ID)
        End If

        Grid1.Redim(dtCarrelloLoad.Rows.Count, 8)
        Dim i As Integer = 0
        For Each Newrow As DataRow In dtCarrelloLoad.Rows

            ' A promo line can be cancelled only if none of its treatment rows for this line is
            ' tied to an appointment (idApp > 0).
            If Newrow("ID_Promo") > 0 Then
                Dim rows As DataRow()
                rows = dtPromo.Select("ID=" & Newrow("ID_Promo"))

                If rows.Length > 0 Then
                    Grid1(i, 0) = New SourceGrid.Cells.Cell(rows(0)("Nome"))
                End If

                Grid1(i, 2) = New SourceGrid.Cells.Cell(Newrow("ID_Promo"))
                Grid1(i, 3) = New SourceGrid.Cells.Cell("promo")
                Grid1(i, 7) = New SourceGrid.Cells.Cell(Newrow("PercIva") & "%")

                Dim canAnnull As Boolean = True

                Dim rowsAcqTr As DataRow() = dtAcqTr.Select("idPr='" & Newrow("ID_Promo") & "' AND idAcquisto='" & Newrow("ID") & "'")

                For Each rowC As DataRow In rowsAcqTr
                    If rowC("idApp") > 0 Then
                        canAnnull = False
                        Exit For
                    End If
                Next
                Grid1(i, 4) = New SourceGrid.Cells.Cell(canAnnull.ToString)

            Else
                If Newrow("Prodotto") = False Then

                    Dim rows As DataRow()
                    rows = dtTrattamenti.Select("ID=" & Newrow("BLOG"))

                    If rows.Length > 0 Then
                        Grid1(i, 0) = New SourceGrid.Cells.Cell(rows(0)("Nome"))
                    End If

                    Grid1(i, 2) = New SourceGrid.Cells.Cell(Newrow("BLOG"))
                    Grid1(i, 3) = New SourceGrid.Cells.Cell("tratt")

                    Grid1(i, 7) = New SourceGrid.Cells.Cell(Newrow("PercIva") & "%")

                    'Impostare identificazione appuntamento..
                    Dim rowsAcqTr As DataRow() = dtAcqTr.Select("idAcquisto='" & Newrow("ID") & "'")
                    If rowsAcqTr.Length > 0 Then
                        If rowsAcqTr(0)("idApp") = 0 Then
                            Grid1(i, 4) = New SourceGrid.Cells.Cell("True")
                        Else
                            Grid1(i, 4) = New SourceGrid.Cells.Cell("False")
                        End If
                    Else
                        Grid1(i, 4) = New SourceGrid.Cells.Cell("True")
                    End If


                Else

                    Dim rows As DataRow()
                    rows = dtProdotti.Select("ID=" & Newrow("BLOG"))

                    If rows.Length > 0 Then
                        Grid1(i, 0) = New SourceGrid.Cells.Cell(rows(0)("Descrizione"))
                    End If

                    Grid1(i, 2) = New SourceGrid.Cells.Cell(Newrow("BLOG"))
                    Grid1(i, 3) = New SourceGrid.Cells.Cell("prod")
                    ' Product lines are always cancellable.
                    Grid1(i, 4) = New SourceGrid.Cells.Cell("True")
                    Grid1(i, 7) = New SourceGrid.Cells.Cell(Newrow("PercIva") & "%")

                End If
            End If

            Dim buttonGrid As SourceGrid.Cells.Views.Button = New SourceGrid.Cells.Views.Button()
            buttonGrid.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

            For e = 0 To Grid1.Rows.Count - 1
                ' Rows flagged cancellable get a button that fires CellButton_Click; the others
                ' get a plain text cell.
                If Grid1(i, 4).Value = True Then                                    ' Aggiunta annullamento prodotti
                    Grid1(i, 1) = New SourceGrid.Cells.Button(My.Resources.modificaincasso_13)
                    DirectCast(Grid1(i, 1), Cells.Button).View = buttonGrid
                Else
                    Grid1(i, 1) = New SourceGrid.Cells.Cell(My.Resources.modificaincasso_14)
                End If
            Next

            Grid1(i, 5) = New SourceGrid.Cells.Cell(Newrow("ID"))
            ' Unticked at load; Button1_Click deletes only the lines whose box is ticked.
            Grid1(i, 6) = New SourceGrid.Cells.CheckBox("", False)


            ' The same button controller is shared by every row; the handler finds the row from
            ' the grid's active position.
            Grid1(i, 1).AddController(_Button_Click)

            i = i + 1

        Next
        ' Only the name and IVA columns stay visible; the other columns carry data for
        ' CellButton_Click and Button1_Click.
        Grid1.Columns(1).Visible = False
        Grid1.Columns(2).Visible = False
        Grid1.Columns(3).Visible = False
        Grid1.Columns(4).Visible = False
        Grid1.Columns(5).Visible = False
        Grid1.Columns(6).Visible = False

        Grid1.Columns.AutoSizeView()

        Grid1.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Marks the active row for removal and hides it. It refuses rows not flagged cancellable, and
    ''' refuses the last visible row, so a purchase always keeps at least one line. Nothing is
    ''' deleted until Button1_Click.
    ''' </summary>
    Private Sub CellButton_Click()

        If Grid1(Grid1.Selection.ActivePosition.Row, 4).Value = False Then
            MsgBox(My.Resources.modificaincasso_15, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim countRow As Integer = 0
        For r = 0 To Grid1.RowsCount - 1
            If Grid1.Rows(r).Visible = True Then
                countRow += 1
            End If
        Next

        If countRow = 1 Then
            MsgBox(My.Resources.modificaincasso_16, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Grid1(Grid1.Selection.ActivePosition.Row, 6).Value = True
        Grid1.Rows(Grid1.Selection.ActivePosition.Row).Visible = False

    End Sub

    ''' <summary>
    ''' On closing, puts the EditApp form back on top if it is open.
    ''' </summary>
    Public Sub topMostEdit() Handles Me.FormClosing
        If FunzioniFormMDI.VerificaFormAperto("EditApp") Then EditApp.TopMost = True
    End Sub

    Private Sub PagamentoCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PagamentoCombo.SelectedIndexChanged

        ' With Prenotazioni the receipt number is cleared and locked; any other method unlocks it
        ' without restoring the old value.
        If PagamentoCombo.SelectedItem = "Prenotazioni" Then
            nRicevutaText.Text = String.Empty
            nRicevutaText.Enabled = False
        Else
            nRicevutaText.Enabled = True
        End If


    End Sub

End Class
