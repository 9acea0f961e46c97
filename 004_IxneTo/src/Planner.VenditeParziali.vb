Option Compare Text

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timer1 runs while the planner is open: its title shows the current time.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim testo = title & " - " & _sonole & " " & Now.ToShortTimeString
        If Text <> testo Then Text = testo
    End Sub

    ''' <summary>
    ''' New booking: shows the classic view of the day, where a "+" opens CreateApp. A treatment
    ''' remembered from the previous booking (CreateApp asks to book another) is searched at once.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _totalReset = True
        minCustom = 0
        Grid1Panel.Visible = True
        Grid1Panel.BringToFront()
        PopolaVistaGiornata(DateTimePicker1.Value.Date, Nothing)
        If idTrattamentoMemory > 0 Then TrattamentoCombo.SelectedValue = idTrattamentoMemory
        SearchFreeSpaceForApp()
    End Sub

    ''' <summary>
    ''' Back to the planner from the classic view, dropping a pending move.
    ''' </summary>
    Private Sub backPlannerButton_Click(sender As Object, e As EventArgs) Handles backPlannerButton.Click
        AppuntamentoDaSpostare = Nothing
        dtAppuntamentiContiguiOrdinati = Nothing
        collIDByp = Nothing
        minCustom = 0
        AskForMemory = True
        MemoryForSearch = False
        Grid1Panel.Visible = False
        If TrattamentoCombo.Items.Count > 0 Then TrattamentoCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Columns of the "who must pay" grids: only client, purchase, total, paid and balance show.
    ''' </summary>
    Private Sub formatta(dgv As DataGridView)
        For Each nome In {"ID", "ID_Cliente", "Pagato", "Sconto", "Pagamento", "Note", "IVA", "Provvisorio", "idAcq", "Data", "idPromo", "hide", "dad", "idApp", "Trattamento", "DataApp"}
            dgv.Columns(nome).Visible = False
        Next
        For Each nome In {"Totale", "Versato", "Saldo"}
            dgv.Columns(nome).DefaultCellStyle.Format = "0.00" & SimboloValuta
            dgv.Columns(nome).FillWeight = 50
        Next
        dgv.Columns("Acquisto").DisplayIndex = 2
        dgv.Columns("Acquisto").FillWeight = 80
        dgv.Columns("Acquisto").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.Columns("Acquisto").HeaderText = My.Resources.situazionevendite_08
        dgv.Columns("Totale").HeaderText = My.Resources.situazionevendite_09
        dgv.Columns("Versato").HeaderText = My.Resources.situazionevendite_10
        dgv.Columns("Saldo").HeaderText = My.Resources.situazionevendite_11
        dgv.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills dtChiDevePagareParz with the confirmed sales, filtered by strWhere (the day's clients),
    ''' that still have a balance, leaving out those tied to an appointment after today. With
    ''' FriendPay, users who are neither administrators nor visFriendPay see totals and payments
    ''' without the 'Prenotazioni' part, as in SituazioneVendite.
    ''' </summary>
    Friend Sub VisualizzaVenditeParziali2(strWhere As String)
        Dim dAcq As DataTable = New Acq().ReturnDTClienteAcquistiAll(True, False, False, strWhere)
        Dim limitato = LockPremium.moduloFrienPay AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso Not UtenteLoggato.visFriendPay
        If limitato Then
            For Each rig As DataRow In dAcq.Rows
                Dim tot = New Acq().returnSaldoFake(If(rig("idAcq").ToString <> "", rig("idAcq"), rig("ID")))
                rig("Totale") = tot
                rig("Saldo") = tot - rig("Versato")
            Next
        End If
        Dim dv = dAcq.Clone
        dv.Columns.Add("hide", GetType(Boolean))
        dv.Columns.Add("idPromo", GetType(String))
        dv.Columns.Add("dad", GetType(Boolean))
        dv.Columns.Add("idApp")
        dv.Columns.Add("Trattamento")
        dv.Columns.Add("DataApp", GetType(DateTime))
        dv.Columns.Add("Cliente", GetType(String))
        For Each riga As DataRow In dAcq.Select("(idAcq IS NULL OR idAcq='') AND Provvisorio=False")
            dv.ImportRow(riga)
        Next
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        For Each rig As DataRow In dv.Rows
            rig("hide") = limitato AndAlso rig("Totale") = 0
            rig("dad") = False
            rig("idPromo") = ""
            If limitato Then
                rig("Versato") = 0
                rig("Saldo") = rig("Totale")
            End If
            ' Payments on the sale itself (already in Versato unless limited) and on the rows
            ' pointing to it; limited users do not count 'Prenotazioni'.
            For Each pag As DataRow In dAcq.Rows
                If (limitato AndAlso pag("Pagamento") = "Prenotazioni") OrElse Not (pag("idAcq").ToString = rig("ID").ToString OrElse (limitato AndAlso pag("ID") = rig("ID"))) Then Continue For
                rig("Versato") += pag("Versato")
                rig("Saldo") -= pag("Versato")
            Next
            If Math.Round(rig("Saldo"), 2) = 0 Then rig("hide") = True
            If rig("hide") Then Continue For
            Dim cl = dtPublic._dtClientiPublic.Select("ID=" & rig("ID_Cliente"))
            If cl.Length > 0 Then rig("Cliente") = cl(0)("Cognome") & " " & cl(0)("Nome")
            Dim app = New Appuntamento().AppuntamentiDT(" AND idApp=ID AND ID_Acq='" & rig("ID") & "'").Select()
            If app.Length > 0 Then
                rig("idApp") = app(0)("idApp")
                rig("Trattamento") = app(0)("Trattamento")
                rig("DataApp") = app(0)("Data")
                If CDate(app(0)("Data")).Date > Today.Date Then rig("hide") = True
            End If
        Next
        Dim visibili = dv.Clone
        For Each rig As DataRow In dv.Select("hide=False")
            visibili.ImportRow(rig)
        Next
        dtChiDevePagareParz = InserisciAcquistiNelDT(visibili)
    End Sub

End Class
