Option Compare Text
''' <summary>
''' Creates a prepaid wallet (borsellino) for a client, or edits one when edit is True. The amount
''' paid is recorded as a sale linked to the wallet (Acq.idBorsellino) and, with the prima nota, as
''' an income movement. In edit mode the caller sets idDaMod, exValue (the amount left before the
''' edit) and ImportoText (the wallet's value) before the form opens.
''' </summary>
Public Class AddBorsellino
    Friend FormChiamante As Form
    Friend edit As Boolean = False
    Friend idDaMod As Integer = 0
    Friend exValue As Decimal = 0
    Friend nRicevutaLoad As Integer = 0
    Friend _bExist As New BorsellinoVirtuale
    Private valoreIniziale As Decimal = 0

    Private Sub AddBorsellino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaClientiCombo(ComboBox1, True)
        CaricaInComboBox.CaricaClientiCombo(ComboBox2, True)
        PAgComboBox.Items.Clear()
        PAgComboBox.Items.Add(My.Resources.modificaacquisto_03)
        PAgComboBox.Items.Add(My.Resources.modificaacquisto_04)
        PAgComboBox.Items.Add(My.Resources.modificaacquisto_05)
        PAgComboBox.Items.Add("Bonifico")
        PAgComboBox.SelectedIndex = 0
        creaFattCheckBox.Visible = LockPremium.moduloFattureAttive
        idBolloTextBox.Visible = LockPremium.moduloFattureAttive AndAlso _regimeForfettario
        bolloLabel.Visible = idBolloTextBox.Visible
        If edit AndAlso IsNumeric(ImportoText.Text) Then valoreIniziale = CDec(ImportoText.Text)
    End Sub

    Private Sub regaloCheck_CheckedChanged(sender As Object, e As EventArgs) Handles regaloCheck.CheckedChanged
        regaloGbox.Enabled = regaloCheck.Checked
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        _bExist = New BorsellinoVirtuale
        If ComboBox1.SelectedIndex > 0 Then _bExist.CaricaDatiIDCliente(ComboBox1.SelectedValue)
        MostraEsistente()
    End Sub

    Private Sub MostraEsistente() Handles Me.Shown
        If _bExist.ID > 0 Then
            EsistenteLabel.Text = "Il cliente ha già un borsellino con residuo di " & FormatNumber(_bExist.Amount, 2) & " " & SimboloValuta
        Else
            EsistenteLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields, then stores the wallet. Returns False, with a message, when a field is
    ''' missing or wrong.
    ''' </summary>
    Friend Function Salva() As Boolean
        If Not ComboBox1.SelectedIndex > 0 Then
            MsgBox("Selezionare il cliente beneficiario", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Not IsNumeric(ImportoText.Text) OrElse CDec(ImportoText.Text) <= 0 Then
            MsgBox("Il campo importo deve essere un numero maggiore di 0", MsgBoxStyle.Exclamation)
            Return False
        End If
        If pagatoTextBox.Text.Trim = "" Then pagatoTextBox.Text = "0"
        If Not IsNumeric(pagatoTextBox.Text) OrElse CDec(pagatoTextBox.Text) < 0 Then
            MsgBox("Il campo importo pagato accetta solo numeri", MsgBoxStyle.Exclamation)
            Return False
        End If
        If regaloCheck.Checked AndAlso Not edit AndAlso (Not ComboBox2.SelectedIndex > 0 OrElse ComboBox2.SelectedValue = ComboBox1.SelectedValue) Then
            MsgBox("Selezionare il cliente che regala il borsellino, diverso dal beneficiario", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' A changed invoice number must be free in that year.
        If edit AndAlso GroupBox6.Text = "N° Fattura:" AndAlso NumeroFatturaCambiato() AndAlso CBool(Acq.progrFattExist(CInt(TextBox2.Text), DateTimePicker1.Value.Year)) Then
            MsgBox("Attenzione: N° Fattura già esistente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim importo As Decimal = Math.Round(CDec(ImportoText.Text), 2)
        Dim pagato As Decimal = Math.Round(CDec(pagatoTextBox.Text), 2)
        ' The client who pays is the giver for a gift, otherwise the beneficiary.
        Dim idPagante As Integer = ComboBox1.SelectedValue
        If regaloCheck.Checked AndAlso ComboBox2.SelectedIndex > 0 Then idPagante = ComboBox2.SelectedValue

        Dim bors As New BorsellinoVirtuale(New Cliente With {.ID = ComboBox1.SelectedValue}, TextBox1.Text)
        If Not edit Then
            With bors
                .Amount = importo
                .realValue = importo
                .pagatoValue = pagato
                .Data = DateTimePicker1.Value.Date
                .pagamento = PAgComboBox.Text
                If regaloCheck.Checked Then .cliente_cheregala = New Cliente With {.ID = idPagante}
                .addToDB()
            End With
            Dim idBors As Integer = RecuparaIdentity("Borsellino")
            Dim log As New logBorsellino(logBorsellino.tipoMovimento.incremento, importo, "Creazione: " & FormatNumber(importo, 2) & SimboloValuta, idBors)
            log.addToDB()
            If pagato > 0 Then RegistraAcquisto(idBors, idPagante, pagato, 0)
        Else
            bors.CaricaDati(idDaMod)
            ' What was already spent stays spent: the amount left moves by the change of value.
            Dim residuo As Decimal = exValue + importo - valoreIniziale
            If residuo < 0 Then
                MsgBox("Il nuovo importo è inferiore a quanto già utilizzato dal borsellino", MsgBoxStyle.Exclamation)
                Return False
            End If
            With bors
                .Amount = residuo
                .realValue = importo
                .pagatoValue = pagato
                .Note = TextBox1.Text
                .Data = DateTimePicker1.Value.Date
                .pagamento = PAgComboBox.Text
                .edit(idDaMod)
            End With
            Dim log As New logBorsellino(logBorsellino.tipoMovimento.modifica, residuo, "Modifica: " & FormatNumber(exValue, 2) & SimboloValuta & " -> " & FormatNumber(residuo, 2) & SimboloValuta, idDaMod)
            log.addToDB()
            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
            Dim rw() As DataRow = dtPublic._DtAcqPublic.Select("idBors='" & idDaMod & "' and DEL='False'")
            If rw.Length > 0 Then
                RegistraAcquisto(idDaMod, bors.Cliente.ID, pagato, rw(0)("ID"))
            ElseIf pagato > 0 Then
                RegistraAcquisto(idDaMod, idPagante, pagato, 0)
            End If
        End If
        dtPublic._DtAcqPublic = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Writes the sale of the wallet: a new one when idAcq is 0, otherwise the existing one is
    ''' updated. Amounts are gross; the sale stores them net of VAT like every other sale.
    ''' </summary>
    Private Sub RegistraAcquisto(idBors As Integer, idPagante As Integer, pagato As Decimal, idAcq As Integer)
        Dim netto As Decimal = Math.Round(pagato - CalcolaIvaDaTotale(pagato, PercIVA), 3)
        Dim fattura As Boolean = LockPremium.moduloFattureAttive AndAlso creaFattCheckBox.Checked
        Dim vendita As New Acq
        If idAcq > 0 Then
            vendita.LoadFromID(idAcq)
            If GroupBox6.Text = "N° Fattura:" Then
                ' The invoice number lives in progrFattura.
                If NumeroFatturaCambiato() Then vendita.editProgFatturaIDAcq(CInt(TextBox2.Text), idAcq)
            Else
                vendita.nRicevuta = TextBox2.Text
            End If
            vendita.Data = DateTimePicker1.Value.Date
            vendita.Totale = netto
            vendita.Versato = pagato
            vendita.Pagamento = PAgComboBox.Text
            vendita.Note = TextBox1.Text
            vendita.idBollo = idBolloTextBox.Text
            vendita.Update(idAcq)
        Else
            vendita = New Acq(DateTimePicker1.Value.Date, netto, 0, pagato, True, New Cliente With {.ID = idPagante}, PAgComboBox.Text, TextBox1.Text, PercIVA, TextBox2.Text,
                          False, False, False, "Acquisto borsellino virtuale")
            vendita.idBorsellino = idBors
            vendita.idBollo = idBolloTextBox.Text
            ' With an invoice the progressive invoice number takes the place of the receipt number.
            If fattura Then vendita.nRicevuta = ""
            vendita.AddToDb(True)
            idAcq = RecuparaIdentity("Acq")
            If fattura Then
                Using nf As New NuovaFattura
                    nf.DateTimePicker1.Value = DateTimePicker1.Value
                    nf.AccontoRadio.Checked = True
                    nf.GeneraFatturaExcelBorsellino(New Cliente With {.ID = idPagante}, idAcq, pagato, New Acq().returnProg(DateTimePicker1.Value.Year), PAgComboBox.Text, idBolloTextBox.Text, PercIVA)
                End Using
            End If
        End If

        ' A wallet sale has no item lines, so the prima nota import skips it: the income is written
        ' here, tied to the wallet so that deleting it removes the movement.
        If LockPremium.PrimaNota Then
            Dim m As New Movimento
            m.DeletePerEliminazioneBorsellino(idBors)
            Dim cob As Integer = If(PAgComboBox.Text = "Contanti", 1, 2)
            Dim conto As Integer = Movimenti.TipoElementoAcquisto.Trattamento
            Dim mov As New Movimento(Movimento.TipoMovimento.Entrata, DateTimePicker1.Value.Date, conto, "Acquisto borsellino virtuale", pagato, 0, 0, m.ReturnSaldo(conto) + pagato,
                                     New Acquisto With {.ID = idAcq}, cob, 0, 0, If(cob = 1, dtPublic._idCassaPublic, dtPublic._idBancaPublic))
            mov.idBors = idBors
            mov.AddToDB()
            mov.AggiornaSaldo(m.ReturnSaldo(conto) + pagato, conto)
        End If
    End Sub

    Private Function NumeroFatturaCambiato() As Boolean
        Return TextBox2.Enabled AndAlso IsNumeric(TextBox2.Text) AndAlso CInt(TextBox2.Text) <> nRicevutaLoad
    End Function

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        Try
            If Not Salva() Then Exit Sub
            MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
            If TypeOf FormChiamante Is GestBorsellinoVirtuale Then
                CType(FormChiamante, GestBorsellinoVirtuale).reloadGrid()
            ElseIf FunzioniFormMDI.VerificaFormAperto("GestBorsellinoVirtuale") Then
                GestBorsellinoVirtuale.reloadGrid()
            End If
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
