Option Compare Text

''' <summary>
''' Edits a booked appointment: client, treatment, times, operator, cabin and note. It is opened
''' from the planner's appointment cells and, nearly all locked, from NuovaFattura.
''' </summary>
Partial Public Class EditApp
    Inherits System.Windows.Forms.Form

    Friend appDaModificare As Appuntamento
    Friend Property Param As New ParamAppInGrid
    ''' <summary>
    ''' The appointment belongs to a confirmed sale: client and treatment stay as they are, and the
    ''' sale is never touched.
    ''' </summary>
    Friend AssociatoAdAcquisto As Boolean = False

    Private Sub EditApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaClientiCombo(ClienteCombo, True)
        CaricaCabineInComboBox(CabinaCombo, False, True, False)
        CaricaCategorieInComboBox(CategoriaCombo, False, True, False)
        CaricaTrattamentiInComboBox(TrattamentoCombo, False, True, False)
        CaricaOperatriciInComboBox(OperatriceCombo)
    End Sub

    ''' <summary>
    ''' Shows appDaModificare: its day, times, people, cabin, note and promo. Client and treatment
    ''' are locked when a confirmed sale or a promo is tied to it; only a provisional one can be
    ''' saved and cashed at once.
    ''' </summary>
    Friend Sub CaricaInForm()
        Dim app = appDaModificare
        Param.oraSel = app.Ora
        Param.minSel = app.ReturnAppMin
        Param.Day = app.Data.Date
        DataLabel.Text = app.Data.Date
        Ora1UpDown.Value = app.Ora
        Min1UpDown.Value = app.ReturnAppMin
        ClienteCombo.SelectedValue = app.Cliente.ID
        OperatriceCombo.SelectedValue = app.Operatrice.ID
        TrattamentoCombo.SelectedValue = app.Trattamento.ID
        ComboBox2_SelectedIndexChanged()
        Dim fine = Appuntamento.returnStopDateTime(app.ID)
        If fine.HasValue Then
            Ora2UpDown.Value = fine.Value.Hour
            Min2UpDown.Value = fine.Value.Minute
        End If
        CabinaCombo.SelectedValue = app.Cabina.ID
        TextBox1.Text = app.Note
        RegalaCheckBox.Checked = app.hide
        If app.idPromo > 0 Then
            CreateApp.PopolaComboPromo(app.Trattamento.ID, PromoComboBox, Grid1, PanelPromo)
            PanelPromo.Visible = True
            PromoComboBox.SelectedValue = app.idPromo
        End If
        AssociatoAdAcquisto = app.ID_Acq > 0 AndAlso Not app.Provvisorio
        For Each c As Control In {ClienteCombo, AddClienteButton, CategoriaCombo, TrattamentoCombo}
            c.Enabled = Not AssociatoAdAcquisto AndAlso app.idPromo = 0
        Next
        SalvaeIncButton.Enabled = app.Provvisorio
    End Sub

    Private Function TrattamentoScelto() As Trattamento
        Dim tr As New Trattamento
        If TrattamentoCombo.SelectedIndex <= 0 Then Return tr
        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        Dim riga = dtPublic._DtTrattPublic.Select("ID='" & TrattamentoCombo.SelectedValue & "'")
        If riga.Length > 0 Then tr.CaricaDati(riga(0), True)
        Return tr
    End Function

    ''' <summary>
    ''' A new treatment: the operators who may perform it (all of them unless the treatment has
    ''' some associated), its own operator when it is bound to one, and the end after its duration.
    ''' </summary>
    Friend Sub ComboBox2_SelectedIndexChanged() Handles TrattamentoCombo.SelectionChangeCommitted
        Dim tr = TrattamentoScelto()
        Dim op = OperatriceCombo.SelectedValue
        If LockPremium.moduloAssociaTrattamentoAdOperatore AndAlso New Tr_Op().ReturnDT.Select("idTr='" & tr.ID & "'").Length > 0 Then
            CaricaOperatriciAbilitateInComboBox(OperatriceCombo, tr.ID)
        Else
            CaricaOperatriciInComboBox(OperatriceCombo)
        End If
        OperatriceCombo.SelectedValue = If(tr.idUt <> "", CInt(tr.idUt), op)
        OperatriceCombo.Enabled = tr.idUt = ""
        Dim fine = New Date(2000, 1, 1).AddHours(Ora1UpDown.Value).AddMinutes(Min1UpDown.Value + tr.Durata)
        Ora2UpDown.Value = fine.Hour
        Min2UpDown.Value = fine.Minute
    End Sub

    Private Sub CategoriaCombo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CategoriaCombo.SelectionChangeCommitted
        CaricaTrattamentiInComboBoxFiltrati(TrattamentoCombo, CategoriaCombo.SelectedValue, False, True, False)
    End Sub

    Private Sub AddClienteButton_Click(sender As Object, e As EventArgs) Handles AddClienteButton.Click
        ApriRapido(AddClienteRapido)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The trial limit on cabins of the new-appointment form.
        If Not VerificaFormAperto("AddCabinaRapido") AndAlso Not LockPremium.moduloGestioneCabine AndAlso GestioneTrial.variabiliTrial.trialActive AndAlso
            New Appuntamento().AppuntamentiDT(" AND (ID=idApp AND Hide='False' AND Cabina > 0 ) ").Rows.Count > GestioneTrial.variabiliTrial.MaxAppConCabine Then
            msgTrial.ShowDialog()
            Exit Sub
        End If
        ApriRapido(AddCabinaRapido)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ApriRapido(AddOperatoreRapido)
    End Sub

    ''' <summary>
    ''' Opens a quick-add window at the mouse, or closes it when it is already open. TopMost is
    ''' cleared so the window comes in front; it gives it back when it closes.
    ''' </summary>
    Private Sub ApriRapido(f As Form)
        If VerificaFormAperto(f.Name) Then
            f.Close()
            Exit Sub
        End If
        TopMost = False
        f.Location = MousePosition
        f.Show()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Appuntamento.EliminaAppuntamentoEAcquistiCollegti(appDaModificare.ID, Me)
    End Sub

    Private Sub InsButton_Click(sender As Object, e As EventArgs) Handles InsButton.Click
        If Salva() Then Close()
    End Sub

    Private Sub SalvaeIncButton_Click(sender As Object, e As EventArgs) Handles SalvaeIncButton.Click
        If Not Salva() Then Exit Sub
        Close()
        Planner.RegistraIncassoSingolo(appDaModificare)
    End Sub

    ''' <summary>
    ''' Checks the appointment as CreateApp does (treatment, client, operator, times within opening
    ''' hours, no clash with other appointments, breaks or shifts, its own row excepted) and the
    ''' day and hour with ControllaDisponibilitàAppuntamentoModifica, then rewrites it: the head
    ''' row with ModificaAppuntamentoTot and one hidden row for each further hour it reaches. A
    ''' provisional sale follows a new client or treatment, and a synced Google event is moved.
    ''' </summary>
    Private Function Salva() As Boolean
        Dim tr = TrattamentoScelto()
        If tr.ID = 0 Then
            MsgBox(My.Resources.createapp_02, MsgBoxStyle.Exclamation)
            Return False
        End If
        If ClienteCombo.SelectedIndex < 1 AndAlso Not tr.Super Then
            MsgBox(My.Resources.createapp_01, MsgBoxStyle.Exclamation)
            Return False
        End If
        If OperatriceCombo.SelectedIndex < 0 Then
            MsgBox(My.Resources.createapp_03, MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim inizio As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, CInt(Ora1UpDown.Value), CInt(Min1UpDown.Value), 0)
        Dim fine As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, CInt(Ora2UpDown.Value), CInt(Min2UpDown.Value), 0)
        If fine <= inizio Then
            MsgBox(My.Resources.createapp_19, MsgBoxStyle.Exclamation)
            Return False
        End If
        If fine.Hour > OrarioChiusura OrElse (fine.Hour = OrarioChiusura AndAlso fine.Minute > 0) Then
            MsgBox(My.Resources.createapp_20, MsgBoxStyle.Exclamation)
            Return False
        End If
        If inizio.Hour < OrarioApertura Then
            MsgBox(My.Resources.createapp_21, MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim app = appDaModificare.Clone(appDaModificare)
        Dim clientePrima = app.Cliente.ID
        Dim trattamentoPrima = app.Trattamento.ID
        app.Cliente = New Cliente With {.ID = CInt(ClienteCombo.SelectedValue)}
        app.Trattamento = tr
        app.Operatrice = New Utente With {.ID = CInt(OperatriceCombo.SelectedValue)}
        app.Cabina = New Cabina With {.ID = CInt(CabinaCombo.SelectedValue)}
        app.Note = TextBox1.Text
        app.Data = Param.Day
        app.Ora = inizio.Hour
        If Not app.ControllaDisponibilitàAppuntamentoModifica() Then
            MsgBox("Impossibile spostare l'appuntamento di domenica o fuori dall'orario del centro!", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' One flag per 5 minutes: durata counts from the start, minuti from the start hour's first
        ' slot, twelve for each hour the appointment reaches.
        Dim nSlot = CInt(Math.Ceiling(DateDiff(DateInterval.Minute, inizio, fine) / 5))
        Dim primo = CInt(MinInizioToNofBool(inizio.Minute.ToString("00"))) - 1
        Dim durata(288) As Boolean
        Dim minuti(288) As Boolean
        For i = 0 To nSlot - 1
            durata(i) = True
            minuti(primo + i) = True
        Next
        Dim giorno As DataTable = Appuntamento.DataTableDay(inizio.Date, "")
        If Not UtilityPlanner.ControlloIntersezioneConAltriApp(inizio, durata, app.Operatrice.ID, tr.ID, tr.AssMacc, giorno, tr, app.Cabina.ID, app.Cliente.ID, True, app.ID, Nothing, app.idAnimale) Then Return False

        If Not AssociatoAdAcquisto AndAlso app.Provvisorio AndAlso (app.Cliente.ID <> clientePrima OrElse tr.ID <> trattamentoPrima) Then
            Call New Acq().Delete(app.ID_Acq)
            Dim nomeAcq = tr.Nome & " " & My.Resources.createapp_12 & " " & Param.Day.Date & " " & My.Resources.createapp_13 & " " & OraTesto(inizio) & " " & My.Resources.createapp_14
            Dim vendita As New Acq(Today.Date, tr.Prezzo, 0, 0, False, app.Cliente, "Contanti", nomeAcq, PercIVA, 0, False, False, False, "", "", 0, 0) With {.Provvisorio = True}
            vendita.AddToDb(False)
            app.ID_Acq = RecuparaIdentity("Acq")
            Call New Acquisto(tr.ID, Today.Date, New Promo With {.ID = 0}, False, app.ID_Acq, tr.Prezzo, 0).AddToDb(False)
            dtPublic._DtAcqPublic = Nothing
            dtPublic._DtAcquistiPublic = Nothing
        End If

        app = SetMinToApp(minuti, app, 0)
        app.EliminaAppuntamentiCollegati(app.ID)
        app.ModificaAppuntamentoTot(app.ID)
        If LockPremium.moduloGoogleCalendar AndAlso app.googleId <> "" AndAlso GoogleAPI.CredentialsExist Then
            GoogleAPI.EliminaAppuntamento(app.googleId)
            app.googleId = GoogleAPI.InserisciAppuntamento($"{tr.Nome} - {ClienteCombo.Text}", TextBox1.Text.Trim, inizio, fine, app.ID)
        End If
        Dim ora = 1
        While minuti(12 * ora)
            Dim altra = SetMinToApp(minuti, app, 12 * ora)
            altra.Ora = app.Ora + ora
            altra.InserisciAppuntamentoHide(app.ID)
            ora += 1
        End While
        appDaModificare = app

        If LockPremium.moduloGestioneAvvClienti Then FunzioneControlloAvvClienti(app.Data.Date, app.Operatrice.ID)
        If VerificaFormAperto("Planner") Then Planner.MonthCalendar1_DateChanged()
        Return True
    End Function

    Private Shared Function OraTesto(d As Date) As String
        Return d.Hour.ToString("00") & ":" & d.Minute.ToString("00")
    End Function

End Class
