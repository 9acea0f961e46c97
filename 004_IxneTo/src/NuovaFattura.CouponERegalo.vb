Option Compare Text

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens or closes the quick add; with the gifts module the new client is preselected in
    ''' RegalatoCombo by AddClienteRapido.
    ''' </summary>
    Private Sub AddClButton_Click(sender As Object, e As EventArgs) Handles AddClButton.Click
        ' The quick-add form opens at the cursor's screen position; a second click while it is
        ' open closes it instead.
        If VerificaFormAperto("AddClienteRapido") = False Then
            AddClienteRapido.Location = MousePosition
            AddClienteRapido.Show()
        Else
            AddClienteRapido.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows the purchases of the selected client, reloaded from scratch.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Both index 0 and no selection (-1) exit here, so the first entry of ClienteCombo is
        ' never used as a client.
        If ClienteCombo.SelectedIndex <= 0 Then Exit Sub
        If VerificaFormAperto("GiacenzaCliente") Then GiacenzaCliente.Close()
        ApriForm(GiacenzaCliente, Home)
        ' Both fields are set before DataGridView2_CellClick runs, and that call gets its own new
        ' Cliente with the same ID.
        GiacenzaCliente.loadFormComplete = True
        GiacenzaCliente._clienteCaricato = New Cliente With {.ID = ClienteCombo.SelectedValue}
        GiacenzaCliente.DataGridView2_CellClick(New Cliente With {.ID = ClienteCombo.SelectedValue})
    End Sub

    ''' <summary>
    ''' A full booking payment replaces a partial one, and the receipt number depends on it.
    ''' </summary>
    Private Sub PagamentoCombo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles PagamentoCombo.SelectionChangeCommitted
        If PagamentoCombo.SelectedItem = "Prenotazioni" Then
            ' Zeroing importoPrenotazione before AggiornaTotali keeps a partial booking amount out
            ' of the recomputed totals.
            importoPrenotazione = 0
            AggiornaTotali()
        End If
        ' This runs on every committed choice, because "Prenotazioni" disables and clears the
        ' number and any other choice has to restore it.
        UpdateNRicevuta()
    End Sub

    Private Sub PrenotazioneButton_Click(sender As Object, e As EventArgs) Handles PrenotazioneButton.Click
        ' This is the reverse of the check in PagamentoCombo_SelectionChangeCommitted: a partial
        ' booking cannot be added while the full booking payment is chosen.
        If PagamentoCombo.SelectedItem = "Prenotazioni" Then
            MsgBox("Non è possibile usare la prenotazione parziale se come tipo di pagamento si è selezionato la prenotazione totale", MsgBoxStyle.Exclamation)
            Return
        End If
        If VerificaFormAperto("PrenotazioneDialog") = False Then
            ' Or evaluates both tests, and either box being non-numeric is enough to show the
            ' message.
            If IsNumeric(TotaleText.Text) = False Or IsNumeric(EuroText.Text) = False Then
                MsgBox("Attenzione: totale acquisto assente o errato!", MsgBoxStyle.Exclamation)
            Else
                If Me.WindowState = FormWindowState.Maximized Then
                    ' When maximized, the dialog is shifted left of the cursor by its own width.
                    ' For example, cursor X 1800 and width 400 give X 1400.
                    PrenotazioneDialog.Location = New Point(MousePosition.X - PrenotazioneDialog.Size.Width, MousePosition.Y)
                Else
                    PrenotazioneDialog.Location = MousePosition
                End If
                ' EuroText holds the cents, so "122" and "50" give 122 + 0.50 = 122.50.
                PrenotazioneDialog._totalePassato = CDec(TotaleText.Text) + CDec(EuroText.Text) / 100
                PrenotazioneDialog.Show()
            End If
        Else
            PrenotazioneDialog.Close()
        End If
    End Sub

    Private Sub applyCouponButton_Click(sender As Object, e As EventArgs) Handles applyCouponButton.Click
        ' The Boolean result of ApplyCouponCode is discarded here.
        ApplyCouponCode(sender, e)
    End Sub

    ''' <summary>
    ''' Applies the coupon in CodiceText as a percentage discount on every line, from the list
    ''' price, so calling it again gives the same result. The minimum spend is checked on the list
    ''' prices. Returns False, with a message, when the coupon is unknown or the spend too low.
    ''' </summary>
    Private Function ApplyCouponCode(sender As Object, e As EventArgs) As Boolean
        ' The coupon is looked up by the trimmed code, and an ID of 0 or below means it was not
        ' found.
        Dim c As New Coupon(CodiceText.Text.Trim)
        If c.ID <= 0 Then
            MsgBox("Attenzione: Codice coupon non valido!", 48)
            Return False
        End If
        Dim righe As New List(Of DataGridViewRow)
        Dim totaleListino As Decimal = 0
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Rows with a blank description are skipped, so they count neither toward the minimum
            ' spend nor in the discount loop.
            If r.Cells("Descrizione").FormattedValue.ToString.Trim = String.Empty Then Continue For
            ' A nonzero list price is used, otherwise the current price. For example, list 50,
            ' price 40 and quantity 2 add 100.
            totaleListino += If(r.Cells("prezzoListino").Value <> 0, r.Cells("prezzoListino").Value, r.Cells("Prezzo").Value) * r.Cells("Quantità").FormattedValue
            righe.Add(r)
        Next
        ' A spesaMinima of 0 or less means the coupon has no minimum.
        If c.spesaMinima > 0 AndAlso totaleListino < c.spesaMinima Then
            MsgBox("Attenzione: il coupon richiede una spesa minima di " & FormatNumber(c.spesaMinima, 2) & " " & SimboloValuta, 48)
            Return False
        End If
        For Each r As DataGridViewRow In righe
            ' Rows with a zero list price keep their current Prezzo as the base for the discount.
            If r.Cells("prezzoListino").Value <> 0 Then r.Cells("Prezzo").Value = r.Cells("prezzoListino").Value
            r.Cells("Sconto").Value = c.sconto
            r.Cells("PrezzoTot").Value = CalcoliPercentuali.CalcolaSconto(r.Cells("Prezzo").Value * r.Cells("Quantità").FormattedValue, c.sconto)
            ' Prezzo is made read-only once the coupon discount has been applied to the row.
            r.Cells("Prezzo").ReadOnly = True
            ' Ivato shows the VAT contained in the discounted row total, at the row's own rate.
            r.Cells("Ivato").Value = "di cui " & FormatNumber(CalcoliPercentuali.CalcolaIvaDaTotale(r.Cells("PrezzoTot").Value, r.Cells("percivacol").Value), 2) & SimboloValuta & " " & My.Resources.sceglipromo_17 & " " & r.Cells("percivacol").Value.ToString & "%"
        Next
        AggiornaTotali(False)
        Return True
    End Function

    ''' <summary>
    ''' The gift goes to the client of RegalatoCombo, who gets the notification the client's own
    ''' setting asks for (3 = the centre's default for gifts).
    ''' </summary>
    Private Function ControllaSePossibileInvioNotifica() As Boolean
        ' With no recipient selected there is no gift notification, so the check passes.
        If RegalatoCombo.SelectedIndex <= 0 Then Return True
        Dim dest As New Cliente
        dest.CaricaDati(RegalatoCombo.SelectedValue)
        ' A recipient setting of 1 or 2 is used as is, and 3 falls back to InvioRegDefault.
        Dim metodo As Integer = If(dest.InvioDefault <> 3, dest.InvioDefault, InvioRegDefault)
        ' Method 1 (SMS) needs a phone number, and the result of the gateway check is returned.
        If metodo = 1 Then
            If Trim(dest.Telefono) = "" Then
                MsgBox("Attenzione: il cliente che riceve il regalo non ha un numero di telefono", 48)
                Return False
            End If
            Return GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(1)
        ElseIf metodo = 2 Then
            If Trim(dest.Email) = "" Then
                MsgBox("Attenzione: il cliente che riceve il regalo non ha un indirizzo email", 48)
                Return False
            End If
            If MailComp = "" Or PassComp = "" Or SMTPPortComp = "" Or SMTPServerComp = "" Then
                MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", 48)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The gift text, filled for the recipient dest and the giver idCliente, listing the lines of
    ''' the sale.
    ''' </summary>
    Private Function TestoRegalo(idCliente As Integer, dest As Cliente) As String
        Dim donatore As New Cliente
        ' The giver is loaded from idCliente, while the recipient comes from the caller.
        donatore.CaricaDati(idCliente)
        Dim trattamenti As New List(Of String)
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Rows whose ID cell is Nothing, such as an empty row, are left out of the treatment
            ' list.
            If Not IsNothing(r.Cells("ID").Value) Then trattamenti.Add(r.Cells("Descrizione").FormattedValue)
        Next
        ' String.Replace is an ordinal, case-sensitive match that Option Compare Text does not
        ' affect, so the placeholders must match exactly.
        Return InvioRegaliTExt.Replace("[Nome]", dest.Nome).Replace("[Cognome]", dest.Cognome).Replace("[Nome centro]", NomeCliente).Replace("[NomeCognomeCliente]", donatore.Nome & " " & donatore.Cognome).Replace("[NomeTrattamento]", String.Join(", ", trattamenti))
    End Function

    Private Sub InviaSMS(idCliente As Integer)
        Dim dest As New Cliente
        ' The recipient is reloaded from RegalatoCombo, so the combo must still hold the gift's
        ' recipient when this runs.
        dest.CaricaDati(RegalatoCombo.SelectedValue)
        Try
            ' A LogInvii entry is added only when the send returns True. A False return or an
            ' exception is written to the text log instead, and exceptions also go to CatchError.
            If GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(TestoRegalo(idCliente, dest), dest.Telefono) Then
                Dim l As New LogInvii(Today.Date, dest.ID, "SMS", LogInvii.ModuloLogInvii.regali, dest.Telefono)
                l.Add()
            Else
                GatewaySMS.LogInviiTxt.Write("Invio SMS regalo NON riuscito")
            End If
        Catch ex As Exception
            GatewaySMS.LogInviiTxt.Write("Invio SMS regalo NON riuscito: " & ex.Message)
            CatchError(ex)
        End Try
    End Sub

    Private Sub InviaEmail(idCliente As Integer)
        Dim dest As New Cliente
        dest.CaricaDati(RegalatoCombo.SelectedValue)
        Try
            ' The LogInvii entry below is added only if InviaMail returns without throwing.
            _WebS.InviaMail(MailComp, dest.Email, NomeCliente & ": hai ricevuto un regalo", TestoRegalo(idCliente, dest), SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)
            Dim l As New LogInvii(Today.Date, dest.ID, "Email", LogInvii.ModuloLogInvii.regali, dest.Email)
            l.Add()
        Catch ex As Exception
            GatewaySMS.LogInviiTxt.Write("Invio MAIL regalo NON riuscito: " & ex.Message)
            CatchError(ex)
        End Try
    End Sub

End Class
