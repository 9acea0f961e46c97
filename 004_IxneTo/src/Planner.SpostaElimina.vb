' Moves and deletes planner appointments chosen in the Grid5 day view. SpostaAppuntamentoContext
' loads the selected appointment into the form field AppuntamentoDaSpostare. It may gather
' contiguous or machine-linked appointment IDs into collIDByp, puts the length to look for in
' minCustom, and opens the free-slot search. SpostaAppImmediato takes a target day, time range and
' operator, checks them, deletes the old appointment and writes a new one plus hidden rows for
' each further hour it spans. EliminaAppuntamentoContext deletes the selected appointment after
' detaching or deleting its linked purchase records.
Option Compare Text
Option Explicit On

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

#Region "--------------------------------------------------------- CONTEXT -------------------------------------------"

#End Region

#Region "---------------------------------------------------------------------- UTILITY PLANNER ----------------------"
    ''' <summary>
    ''' Sostituisce il vecchio spostamento ed è utilizzata per l'appuntamento contiguo e per lo spostamento immediato.
    ''' </summary>
    Private Sub SpostaAppImmediato(ByVal _AppDaSpostare As Appuntamento, ByVal anno As Integer, ByVal mese As Integer, ByVal giorno As Integer, ByVal ora1 As Integer, ByVal min1 As Integer, ByVal ora2 As Integer, ByVal min2 As Integer, ByVal dateApp As Date, ByVal newidOp As Integer, Optional ByVal idAppMaccPassato As Integer = 0)

        ' Both ends are built on the same calendar day, so a range that would cross midnight ends
        ' up with DateStop before DateStart and is rejected by the next check.
        Dim DateStart, DateStop As Date

        DateStart = New Date(anno, mese, giorno, ora1, min1, 0)
        DateStop = New Date(anno, mese, giorno, ora2, min2, 0)

        If DateStop <= DateStart Then
            MsgBox(My.Resources.Resources.planner_52, 48)
            Exit Sub
        End If

        ' The end may not pass the closing hour: with OrarioChiusura 20, an end of 21:00 fails
        ' here, 20:15 fails in the check below, and exactly 20:00 is accepted.
        If DateStop.Hour > ModuloImpostazioni.OrarioChiusura Then
            MsgBox(My.Resources.Resources.planner_53, 48)
            Exit Sub
        End If

        If DateStop.Hour = ModuloImpostazioni.OrarioChiusura Then
            If DateStop.Minute > 0 Then
                MsgBox(My.Resources.Resources.planner_53, 48)
                Exit Sub
            End If
        End If

        Dim duration As Integer = DateDiff(DateInterval.Minute, DateStart, DateStop)
        ' The array has 289 five-minute slots (indices 0 to 288), and the flags count from the
        ' appointment's own start, not from the hour.
        Dim BooleanApp(288) As Boolean

        Dim f As Integer = 0

        ' One flag is set per started 5-minute block, so a partial block rounds up: 50 minutes
        ' gives f = 10 and 52 minutes gives f = 11.
        While duration > 0
            BooleanApp(f) = True
            duration = duration - 5
            f = f + 1
        End While

        Dim trattamentoApp As New Trattamento


        ' The treatment table for the user's centre is loaded once and then reused from the form
        ' field _DtTrattPublic.
        If IsNothing(_DtTrattPublic) Then
            Dim tratt As New Trattamento With {.Centro = ModuloAccesso.CentroUtente}
            _DtTrattPublic = tratt.ReturnDTAll("main")
        End If

        ' If no row matches, trattamentoApp stays an empty new Trattamento and is still used
        ' below.
        Dim rowsTrattamento() As DataRow = _DtTrattPublic.Select("ID='" & _AppDaSpostare.Trattamento.ID & "'")
        If rowsTrattamento.Length > 0 Then trattamentoApp.CaricaDati(rowsTrattamento(0), True)


        Dim dtAppointment As DataTable = Appuntamento.DataTableDay(DateStart.Date, "")

        ' VB And binds tighter than Or, so this reads moduloSpostaAppContigui Or
        ' (moduloPlusMacchinari And idAppMacc > 0); only then are the IDs in collIDByp handed to
        ' the overlap check, otherwise Nothing is passed.
        If LockPremium.moduloSpostaAppContigui Or LockPremium.moduloPlusMacchinari And _AppDaSpostare.idAppMacc > 0 Then
            If Not UtilityPlanner.ControlloIntersezioneConAltriApp(DateStart, BooleanApp, newidOp, trattamentoApp.ID, trattamentoApp.AssMacc, dtAppointment, trattamentoApp, CabinaCombo.SelectedValue, _AppDaSpostare.Cliente.ID, True, _AppDaSpostare.ID, collIDByp, _AppDaSpostare.idAnimale) Then Exit Sub
        Else
            If Not UtilityPlanner.ControlloIntersezioneConAltriApp(DateStart, BooleanApp, newidOp, trattamentoApp.ID, trattamentoApp.AssMacc, dtAppointment, trattamentoApp, CabinaCombo.SelectedValue, _AppDaSpostare.Cliente.ID, True, _AppDaSpostare.ID, Nothing, _AppDaSpostare.idAnimale) Then Exit Sub
        End If

        ' Number of started hours the flagged slots cover, rounded up: f = 14 gives 14 / 12 =
        ' 1.17, raised to 2.
        Dim prima As Decimal = f / 12
        If Fix(prima) < prima Then prima = Fix(prima) + 1

        Dim clienteApp As New Cliente
        clienteApp.ID = _AppDaSpostare.Cliente.ID
        Dim operatrice As New Utente
        operatrice.ID = newidOp

        ' The appointment exists only in memory until InserisciAppuntamento; its hour is ora1 and
        ' its cabin comes from CabinaCombo.
        Dim nuovoApp As New Appuntamento(Now, clienteApp, trattamentoApp, dateApp.Date, _AppDaSpostare.Note, ora1, CentroUtente, operatrice, UtenteLoggato, Nothing, Nothing, New Cabina With {.ID = CabinaCombo.SelectedValue}, Nothing, Nothing)
        nuovoApp.idPromo = _AppDaSpostare.idPromo

        If Global.IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
            nuovoApp.idAnimale = _AppDaSpostare.idAnimale
        End If

        If LockPremium.moduloRegali Then
            nuovoApp.idRegalato = _AppDaSpostare.idRegalato
        End If

        If LockPremium.moduloPlusMacchinari Then
            If idAppMaccPassato > 0 Then
                nuovoApp.idAppMacc = idAppMaccPassato
            End If

        End If

        ' When the availability check fails the method ends without any message.
        If nuovoApp.ControllaDisponibilitàAppuntamento() Then

            ' x maps the slots of the day starting at hour ora1. The loop writes at a - 1, so the
            ' MinInizioToNofBool result is used as a 1-based slot number, and the BooleanApp run
            ' is copied shifted by the start minute.
            Dim x As Boolean() = New Boolean(288) {}
            Dim c As Integer = 0
            Dim a As Integer = MinInizioToNofBool(min1.ToString("00"))

            While BooleanApp(c)
                x(a - 1) = True
                a = a + 1
                c = c + 1
            End While

            ' Offset 0 applies the first hour of x to the new appointment; the continuation loop
            ' below passes 12, 24 and so on for the following hours.
            nuovoApp = SetMinToApp(x, nuovoApp, 0)

            ' If none of the twelve minute flags of the first hour is set, nothing is deleted or
            ' written and planner_54 is shown.
            If Not (nuovoApp.Min1 = False And nuovoApp.Min2 = False And nuovoApp.Min3 = False And nuovoApp.Min4 = False And nuovoApp.Min5 = False And nuovoApp.Min6 = False And nuovoApp.Min7 = False And nuovoApp.Min8 = False And nuovoApp.Min9 = False And nuovoApp.Min10 = False And nuovoApp.Min11 = False And nuovoApp.Min12 = False) Then

                ' Runs after the overlap, availability and minute checks and before anything new
                ' is written. It removes the old appointment together with its linked rows.
                If Not IsNothing(_AppDaSpostare) Then
                    _AppDaSpostare.EliminaAppuntamentoECollegati(_AppDaSpostare.ID)
                    ' Only the form field is cleared; the local _AppDaSpostare is still read below
                    ' for its ID, notes, gifts and purchase links.
                    AppuntamentoDaSpostare = Nothing
                End If

                nuovoApp.InserisciAppuntamento(True)
                ' The identity is read right after the insert and becomes the ID every later link
                ' in this method points to.
                Dim id As Integer = RecuparaIdentity("Appuntamento")

                nuovoApp.SetIDApp(id, True)
                ' A moved machine-group member has its in-memory idAppMacc set to the new ID.
                If LockPremium.moduloPlusMacchinari Then
                    If _AppDaSpostare.idAppMacc > 0 Then
                        _AppDaSpostare.idAppMacc = id
                    End If
                End If

                ' During a contiguous move the new ID joins collIDByp, so later overlap checks
                ' given that collection also cover the appointment just written.
                If LockPremium.moduloSpostaAppContigui Then
                    If Not IsNothing(dtAppuntamentiContiguiOrdinati) Then
                        collIDByp.Add(id)
                    End If
                End If

                If LockPremium.moduloRegali Then
                    If _AppDaSpostare.hide = True Then
                        nuovoApp.HideApp(_AppDaSpostare.hide, id)
                    End If

                    ' Every gift row tied to the old appointment ID is repointed to the new ID.
                    Dim regali As DataTable = New regalo().returnDtidApp(_AppDaSpostare.ID)
                    For Each row As DataRow In regali.Rows
                        Dim _regali As New regalo
                        _regali.updateIdAppRegali(id, row.Item("ID"))
                    Next
                End If

                ' A Super treatment is just hidden. Otherwise the provisional flag and purchase ID
                ' are copied from the old appointment and saved, and the first AcqTr row linked to
                ' the old appointment is relinked to the new ID.
                If trattamentoApp.Super = True Then
                    nuovoApp.ID = id
                    nuovoApp.HideApp(True, nuovoApp.ID)
                Else
                    If Not IsNothing(_AppDaSpostare) Then
                        nuovoApp.Provvisorio = _AppDaSpostare.Provvisorio

                        nuovoApp.ID_Acq = _AppDaSpostare.ID_Acq
                        nuovoApp.ID = id
                        nuovoApp.ModificaAppuntamento(nuovoApp.ID, True)

                        Dim acqTrApp As New AcqTr
                        Dim dt As DataTable = acqTrApp.ReturnDtDatoApp(_AppDaSpostare.ID)
                        If dt.Rows.Count > 0 Then
                            Dim AttributionAcqTr As New AcqTr
                            With dt.Rows(0)
                                AttributionAcqTr.CaricaDati(.Item(0), False)
                            End With

                            AttributionAcqTr.AppuntamentoCollegato = New Appuntamento With {.ID = id}
                            AttributionAcqTr.edit(AttributionAcqTr.ID, True)
                        End If

                    End If

                End If


                ' Each further hour whose first slot (index 12, 24, …) is set gets a hidden row at
                ' ora1 + c1 linked to id. Example: flags at indices 6 to 15 make one extra row for
                ' hour ora1 + 1 with slots 12 to 15; x(24) is False, so the loop stops.
                Dim c1 As Integer = 1
                While x(12 * c1)
                    Dim Appuntament0 As New Appuntamento(Now, clienteApp, trattamentoApp, dateApp, _AppDaSpostare.Note, ora1 + c1, CentroUtente, operatrice, UtenteLoggato, Nothing, Nothing, New Cabina With {.ID = CabinaCombo.SelectedValue}, Nothing, Nothing)
                    Appuntament0 = SetMinToApp(x, Appuntament0, 12 * c1)
                    If LockPremium.moduloPlusMacchinari Then
                        Appuntament0.idAppMacc = nuovoApp.idAppMacc
                    End If
                    Appuntament0.InserisciAppuntamentoHide(id, True)
                    Appuntament0.Provvisorio = True
                    Appuntament0.ID_Acq = nuovoApp.ID_Acq
                    ' The row just inserted hidden is updated as provisional and given the main
                    ' appointment's purchase ID, read back through its new identity.
                    Appuntament0.ModificaAppuntamento(RecuparaIdentity("Appuntamento"), True)

                    c1 = c1 + 1
                    a = a + 12
                End While

                ' CreateAppClose is True only while the calendar refreshes, and the refresh runs
                ' only when the Planner form is open.
                CreateAppClose = True
                If VerificaFormAperto("Planner") Then MonthCalendar1_DateChanged()
                CreateAppClose = False
                AskForMemory = True

                ' The search state is reset, and clearing _dtAppPublic makes the next read of the
                ' day's appointments reload them.
                MemoryForSearch = False
                Grid1Panel.Visible = False

                TrattamentoCombo.SelectedIndex = 0

                If LockPremium.moduloGestioneAvvClienti Then
                    FunzioneControlloAvvClienti(nuovoApp.Data.Date, nuovoApp.Operatrice.ID)
                End If
                _dtAppPublic = Nothing

            Else
                MsgBox(My.Resources.Resources.planner_54, 16)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens Impostazioni_avanzate under Home with Button1 and Panel1 shown and the web browser
    ''' hidden.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Impostazioni_avanzate.Button1.Visible = True
        Impostazioni_avanzate.Panel1.Visible = True
        Impostazioni_avanzate.WebBrowser1.Visible = False
        ApriForm(Impostazioni_avanzate, Home)

    End Sub

    ''' <summary>
    ''' Opens the same settings form retitled with planner_55 and with Panel2 shown.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Impostazioni_avanzate.Text = My.Resources.Resources.planner_55
        Impostazioni_avanzate.Panel2.Visible = True
        ApriForm(Impostazioni_avanzate, Home)
    End Sub

    ''' <summary>
    ''' Verifica se un intervallo di tempo è compreso nel'app
    ''' </summary>
    Friend Function intervallo_compreso(ByVal AppDateStart As Date, ByVal AppDateStop As Date, ByVal conf1 As Date, ByVal conf2 As Date) As Boolean

        'conf1 = intervallo impostato nelle impostazioni
        'conf2 = nuovo intervallo da verificare
        Dim _conf1, _conf2 As Date
        _conf1 = conf1
        _conf2 = conf2

        ' True when the two ranges overlap; ranges that only touch do not count: app 10:00–11:00
        ' against 11:00–12:00 fails all four tests and returns False.
        If (AppDateStart >= _conf1 And AppDateStart < _conf2) Or (AppDateStop > _conf1 And AppDateStop <= _conf2) Or (_conf1 >= AppDateStart And _conf1 < AppDateStop) Or (_conf2 > AppDateStart And _conf2 < AppDateStop) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub EliminaAppuntamentoContext()
        Try

            Dim a1 As New Appuntamento
            ' The appointment ID is read from the cell two columns right of the active selection;
            ' the same cell is read again below.
            a1.CaricaDati(Grid5(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value)

            ' The warning about linked receipts appears only for non-provisional appointments with
            ' a purchase ID and does not stop the deletion.
            If (a1.ID_Acq > 0) And (a1.Provvisorio = False) Then
                Dim i As New Acq
                i.LoadFromID(a1.ID_Acq)
                MsgBox("Attenzione: L'appuntamento di cui si procede alla cancellazione è collegato con i seguenti incassi: " & vbNewLine & "- ID: " & i.ID & " del " & i.Data.ToShortDateString & vbNewLine & "Procedendo con l'operazione essi dovranno essere oggetto di una successiva procedura di appuntamento.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If

            ' Style 36 is Yes/No with a question icon; any answer other than Yes cancels.
            Dim a As Object = MsgBox(My.Resources.Resources.planner_30, 36)

            If a <> MsgBoxResult.Yes Then Exit Sub

            Dim idApp As Integer = Grid5(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value
            Dim ApptoDelete As New Appuntamento
            ApptoDelete.CaricaDati(idApp)

            ' The Google Calendar event is removed first, and only when credentials exist and the
            ' appointment has a googleId.
            If LockPremium.moduloGoogleCalendar Then
                If GoogleAPI.CredentialsExist AndAlso ApptoDelete.googleId <> String.Empty Then
                    GoogleAPI.EliminaAppuntamento(ApptoDelete.googleId)
                End If
            End If

            ' For a machine-group member that is not the head (idAppMacc differs from its ID), the
            ' head is loaded instead. The group's linked appointments are then removed, and the
            ' rest of the deletion works on the head.
            If LockPremium.moduloPlusMacchinari Then
                If ApptoDelete.idAppMacc > 0 Then
                    If ApptoDelete.idAppMacc <> ApptoDelete.ID Then
                        idApp = ApptoDelete.idAppMacc
                        ApptoDelete.CaricaDati(idApp)
                    End If

                    ApptoDelete.EliminaAppuntamentiCollegatiMacchinario(ApptoDelete.idAppMacc)
                End If
            End If

            ' A provisional appointment takes its purchase record with it.
            If ApptoDelete.Provvisorio Then
                Dim acqDaEliminare As New Acq
                acqDaEliminare.Delete(ApptoDelete.ID_Acq)
            End If

            If Not ApptoDelete.Provvisorio Then

                ' For a confirmed appointment, only the first AcqTr row of its purchase pointing
                ' to this appointment is detached by setting the linked ID to 0.
                Dim dt As DataTable = New AcqTr().ReturnDtDatoAcq(ApptoDelete.ID_Acq, "")

                For Each row As DataRow In dt.Rows
                    If row("idApp").ToString = ApptoDelete.ID.ToString Then
                        Dim AttributionAcqTr As New AcqTr
                        With row
                            AttributionAcqTr.CaricaDati(.Item("ID"))

                        End With

                        AttributionAcqTr.AppuntamentoCollegato = New Appuntamento With {.ID = 0}
                        AttributionAcqTr.edit(AttributionAcqTr.ID, True)
                        Exit For
                    End If
                Next
            End If

            ' Linked rows are removed before the appointment itself; the refresh and the check
            ' afterwards use data loaded before deletion.
            ApptoDelete.EliminaAppuntamentiCollegati(ApptoDelete.ID, True)


            ApptoDelete.EliminaAppuntamento(ApptoDelete.ID)

            MonthCalendar1_DateChanged()

            If LockPremium.moduloGestioneAvvClienti Then
                FunzioneControlloAvvClienti(ApptoDelete.Data.Date, ApptoDelete.Operatrice.ID)
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    Friend Sub SpostaAppuntamentoContext()

        Try
            AppuntamentoDaSpostare = New Appuntamento
            ' This fills the form field AppuntamentoDaSpostare, which SpostaAppImmediato clears
            ' once a move is written.
            AppuntamentoDaSpostare.CaricaDati(Grid5(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value)

            Dim a As Object = MsgBox(My.Resources.Resources.planner_56 & " " & AppuntamentoDaSpostare.Cliente.Cognome & " " & AppuntamentoDaSpostare.Cliente.Nome & My.Resources.Resources.planner_57, 36)
            ' Declining resets all three shared fields so no stale move state remains.
            If a <> MsgBoxResult.Yes Then
                AppuntamentoDaSpostare = Nothing
                dtAppuntamentiContiguiOrdinati = Nothing
                collIDByp = Nothing
                Exit Sub
            End If

            MemoryForSearch = True

            ' Appointments on the DateTimePicker day, used below for end times and machine-group
            ' members.
            Dim dt As DataTable = Appuntamento.DataTableDay(Me.DateTimePicker1.Value.Date, "")

            Dim minContig As Integer = 0

            ' A contiguous chain is gathered only when the module is on, the treatment is not
            ' Super, FareDomandaAppContigui returns True and the user confirms; every other path
            ' sets both fields to Nothing.
            If LockPremium.moduloSpostaAppContigui Then
                If Not AppuntamentoDaSpostare.Trattamento.Super Then
                    If FareDomandaAppContigui(Me.Grid5.Selection.ActivePosition, Me.Grid5, Me.Grid5.Selection.ActivePosition.Column + 2, AppuntamentoDaSpostare.Cliente.ID, Grid5.Selection.ActivePosition.Column, AppuntamentoDaSpostare.Operatrice.ID) Then
                        Dim ris = MsgBox(My.Resources.Resources.planner_58, 36)

                        If ris = MsgBoxResult.Yes Then
                            collIDByp = New Collection

                            dtAppuntamentiContiguiOrdinati = AppContiguiDataTable(Me.Grid5.Selection.ActivePosition, Me.Grid5)

                            ' Each contiguous appointment adds its ID to collIDByp and its length
                            ' to minContig: lengths of 30, 45 and 15 minutes give 90.
                            ' ReturnFineApp here yields "HH:mm", split on the colon.
                            For Each r As DataRow In dtAppuntamentiContiguiOrdinati.Rows
                                collIDByp.Add(r.Item("idApp"))
                                Dim app As New Appuntamento
                                app.CaricaDati(r)

                                Dim ore As String = app.Ora
                                Dim minuti As String = app.ReturnAppMin
                                Dim fine As String = ReturnFineApp(r, dt, True)
                                Dim oreFine As String = fine.Split(":")(0)
                                Dim minutiFine As String = fine.Split(":")(1)

                                Dim DateStart As New DateTime(app.Data.Year, app.Data.Month, app.Data.Day, ore, minuti, 0)
                                Dim DateStop As New DateTime(app.Data.Year, app.Data.Month, app.Data.Day, oreFine, minutiFine, 0)

                                minContig += +DateDiff(DateInterval.Minute, DateStart, DateStop)

                            Next
                        Else
                            dtAppuntamentiContiguiOrdinati = Nothing
                            collIDByp = Nothing
                        End If
                    Else
                        dtAppuntamentiContiguiOrdinati = Nothing
                        collIDByp = Nothing
                    End If

                Else
                    dtAppuntamentiContiguiOrdinati = Nothing
                    collIDByp = Nothing
                End If
            Else
                dtAppuntamentiContiguiOrdinati = Nothing
                collIDByp = Nothing
            End If

            ' For a machine group, collIDByp is replaced by the IDs of every row that day sharing
            ' idAppMacc, dropping any contiguous collection, and the group head is loaded in place
            ' of the selection.
            If LockPremium.moduloPlusMacchinari And AppuntamentoDaSpostare.idAppMacc > 0 Then
                Dim idApp As Integer = AppuntamentoDaSpostare.idAppMacc

                Dim r() As DataRow = dt.Select("idAppMacc='" & AppuntamentoDaSpostare.idAppMacc & "'")
                If r.Length > 0 Then
                    collIDByp = New Collection
                Else
                    collIDByp = Nothing
                End If

                For Each rowMacc As DataRow In r
                    collIDByp.Add(rowMacc.Item("idApp"))
                Next

                AppuntamentoDaSpostare.CaricaDati(idApp)
            End If

            ' Switches to the search view, fills Grid1 for the day and resets the category filter
            ' to 0, running its commit handler.
            Grid1Panel.Visible = True
            Grid1Panel.BringToFront()

            CreaNuovaVista(Grid1, False)

            PopolaVistaGiornata(Me.DateTimePicker1.Value.Date, Nothing)

            If CategoriaTrattCombo.SelectedValue <> 0 Then
                CategoriaTrattCombo.SelectedValue = 0
                CategoriaTrattCombo_SelectionChangeCommitted()
            End If

            Dim data As Date = Me.DateTimePicker1.Value.Date

            Dim fine1 As Date = Nothing

            ' minCustom is the length of the appointment being moved: from Ora plus the start
            ' minute from BoolToMinInizio to the end from ReturnFineApp, taking the part before
            ' "-". Start 9:15 and end 10:05 give 50; if the row isn't found, 0.
            Dim r1() As DataRow = dt.Select("ID='" & AppuntamentoDaSpostare.ID & "'")
            If r1.Length > 0 Then
                Dim fineRow As String = ReturnFineApp(r1(0), dt, True)

                fine1 = New Date(data.Year, data.Month, data.Day, fineRow.Split("-")(0).Split(":")(0), fineRow.Split("-")(0).Split(":")(1), 0)

                Dim minutiStart As Integer = BoolToMinInizio(r1(0))

                Dim inizio As Date = New Date(data.Year, data.Month, data.Day, AppuntamentoDaSpostare.Ora, minutiStart, 0)

                minCustom = DateDiff(DateInterval.Minute, inizio, fine1)
            Else
                minCustom = 0
            End If

            ' A positive contiguous total replaces the single-appointment length.
            If LockPremium.moduloSpostaAppContigui Then
                If minContig > 0 Then
                    minCustom = minContig
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The treatment combo is aligned with the appointment's treatment before the free-slot
            ' search runs.
            If TrattamentoCombo.SelectedValue <> AppuntamentoDaSpostare.Trattamento.ID Then
                TrattamentoCombo.SelectedValue = AppuntamentoDaSpostare.Trattamento.ID
            End If

            SearchFreeSpaceForApp()

            Me.Cursor = Cursors.Default
            haicercatolabel.Text = Me.TrattamentoCombo.Text

        Catch ex As Exception
            ' After logging the error, a simulated click on backPlannerButton is raised.
            CatchError(ex, Nothing, "")
            backPlannerButton.PerformClick()
        End Try


    End Sub
#End Region

End Class
