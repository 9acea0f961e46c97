' Sends appointment reminders to clients by SMS or email, either automatically for the next
' available day or manually for client and appointment tables supplied by the caller. Both entry
' points copy appointment rows into a working table with a computed start time and a send flag,
' pick the appointments per client, and route each client through InviaSMS or InviaEmail by the
' client's own channel choice or the global default. The module field dtskebby holds the SMS
' account row loaded by ControlloCredito and by the manual path, and the SMS precondition checks
' read it, so it must be loaded before them. Option Compare Text makes the string comparisons
' here, such as the status check against "success", case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe

Module InvioSMSReminder
    ''' <summary>
    ''' Account table loaded from the web service by ControlloCredito and
    ''' InviaSMSReminderManualMode; the SMS checks read its first row's username and password
    ''' without reloading it.
    ''' </summary>
    Private dtskebby As DataTable

    ''' <summary>
    ''' Automatic run: exits early when reminders are off, today is not a sending day, or no target
    ''' day is available, then sends at most one reminder per client, naming that client's earliest
    ''' collected appointment. Any exception aborts the whole run through CatchError.
    ''' </summary>
    Public Sub InviaSMSReminder()
        Try
            If ModuloImpostazioni.RemAppAct = False Then Exit Sub
            If IxneTo.PromemoriaAppuntamenti.GiornoDellaSettimana.canSendMemoToday(Nothing) = False Then Exit Sub

            ' The shared client and appointment tables are loaded lazily and reused across calls;
            ' the appointment table is only needed here for its column layout.
            If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

            If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")

            Dim _giorno As DateTime? = IxneTo.PromemoriaAppuntamenti.GiornoDellaSettimana.getFirstDayAvailable()
            If IsNothing(_giorno) Then Exit Sub

            'Appuntamenti Domani
            Dim dt As DataTable = Appuntamento.DataTableDay(_giorno.Value, "")

            'solo ai clienti con appuntamenti nel weekend (venerdi)
            If _venerdì2Check Then
                If Today.DayOfWeek = DayOfWeek.Friday Then
                    ' On Friday the day's list is replaced by DataTableDay2Date called with today
                    ' plus three days and today plus one day; Saturday and Sunday produce no sends
                    ' at all.
                    dt = New Appuntamento().DataTableDay2Date(DateAdd(DateInterval.Day, 3, Today.Date), DateAdd(DateInterval.Day, 1, Today.Date), "")
                End If
                If Today.DayOfWeek = DayOfWeek.Saturday OrElse Today.DayOfWeek = DayOfWeek.Sunday Then Exit Sub
            End If

            ' Clone copies the columns only, so dtapp starts empty and the counter i always points
            ' at the row just imported.
            Dim dtapp As DataTable = dtPublic._dtAppPublic.Clone

            'creo la colonna DataReal
            dtapp.Columns.Add("DataReal", GetType(DateTime))
            dtapp.Columns.Add("invia", GetType(Boolean))
            Dim i As Integer = 0
            For Each r In dt.Rows

                dtapp.ImportRow(r)
                Dim d As DateTime = r("Data")
                ' The start time combines the date part of Data with the hour in Ora and the
                ' minute from Planner.BoolToMinInizio; for example Ora 9 and minute 30 give that
                ' day at 09:30:00.
                dtapp.Rows(i)("DataReal") = New DateTime(d.Year, d.Month, d.Day, r("Ora"), Planner.BoolToMinInizio(r), 0)

                ' Every appointment is marked eligible here, unlike the manual path, which clears
                ' the flag for appointments already started.
                dtapp.Rows(i)("invia") = True
                i += 1
            Next

            'clienti
            Dim dtclientiAperto As DataTable = dtPublic._dtClientiPublic.Clone()

            For Each r As DataRow In dtapp.Rows
                If r("invia") = False Then
                    Continue For
                End If

                ' Looking the client up in the list already built keeps each client once even when
                ' several appointments belong to them.
                Dim dtex = dtclientiAperto.Select("ID='" & r("Cliente") & "'")

                If dtex.Length = 0 Then
                    ' A positive count from the send log for the reminder module and this client
                    ' skips them; InviaSMS and InviaEmail write entries under that same module and
                    ' client after sending.
                    Dim ns As Integer = New LogInvii().ReturnNDetails(LogInvii.ModuloLogInvii.ReminderApp, r("Cliente"))
                    If (ns > 0) Then
                        Continue For
                    End If
                    ' Clients missing from the shared table are left out without notice.
                    Dim drd = dtPublic._dtClientiPublic.Select("ID=" & r("Cliente"))
                    If drd.Length > 0 Then
                        dtclientiAperto.ImportRow(drd(0))
                    End If
                End If
            Next
            ' The gateway check receives the number of clients that will go by SMS, counted by
            ' returnNsms, and a refusal stops the run before anything is sent.
            If IxneTo.GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(returnNsms(dtclientiAperto)) = False Then Exit Sub

            For Each r As DataRow In dtclientiAperto.Rows

                Dim listaApp As String = ""
                Dim listaOrario As String = ""
                Dim listaOrdinata As New DataTable
                listaOrdinata.Columns.Add("id", GetType(Integer))
                listaOrdinata.Columns.Add("data", GetType(DateTime))

                For Each ra As DataRow In dtapp.Rows
                    If ra("Cliente") = r("ID") Then
                        ' Only rows whose idApp equals their own ID are collected, so further rows
                        ' sharing an idApp with a different ID do not add a separate entry.
                        If ra("idApp") = ra("ID") Then 'se ho individuato un nuovo appuntamento per questo cliente
                            'metto l'ora seguita da zero
                            Dim hora As String = CInt(ra("Ora")).ToString("00")
                            Dim minuto As String = Planner.BoolToMinInizio(ra)
                            Dim dataapp As Date = CDate(ra("Data"))
                            Dim fullora = New Date(dataapp.Year, dataapp.Month, dataapp.Day, hora, minuto, 0)
                            listaOrdinata.Rows.Add(ra("ID"), fullora)
                        End If
                    End If
                Next
                'ordino per ora
                If listaOrdinata.Rows.Count > 0 Then
                    Dim dv As DataView = listaOrdinata.DefaultView
                    ' Sorting ascending and taking row 0 keeps only the earliest appointment; with
                    ' 10:30 and 09:15 on the same day the message shows 09:15. Both placeholder
                    ' lists get the same text: the short date, alle ore, and the zero-padded time.
                    dv.Sort = "data asc"
                    listaOrdinata = dv.ToTable
                    Dim listaap = listaOrdinata.Rows(0)
                    Dim hora As String = CDate(listaap("Data")).Hour.ToString("00")
                    Dim minuto As String = CDate(listaap("Data")).Minute.ToString("00")
                    listaApp &= CDate(listaap("Data")).ToShortDateString & " alle ore " & hora & ":" & minuto & vbNewLine
                    listaOrario &= CDate(listaap("Data")).ToShortDateString & " alle ore " & hora & ":" & minuto & vbNewLine
                Else
                    ' Clients with no collected appointment get no message.
                    Continue For
                End If

                Dim c As New Cliente
                c.CaricaDati(r)

                'Se l'utente di ubica gia' per l'invio (InvioDefault=1, quindi SMS oppure InvioDefault=2, quindi EMAIL), invio SMS oppure EMAIL
                'Se l'utente di ubica per l'invio in base alle impostazioni generali (InvioDefault=3), invio per SMS o EMAIL rispettando la param "Tipo invio messaggio di default" dalla finestra di Impostazioni
                If c.InvioDefault = 1 Then  'Se utente preferisce SMS
                    ' A failed SMS ends the whole run, so later clients in the list get nothing;
                    ' email failures are handled inside InviaEmail and never stop the loop.
                    If InviaSMS(r, listaApp, listaOrario) = False Then
                        Exit Sub
                    End If
                ElseIf c.InvioDefault = 2 Then  'Se utente preferisce EMAIL
                    InviaEmail(r, listaApp, listaOrario)
                ElseIf c.InvioDefault = 3 Then
                    If ModuloImpostazioni.InvioDefault = 1 Then  'impostazione generale: SMS
                        If r("Telefono") <> "" Then
                            If InviaSMS(r, listaApp, listaOrario) = False Then
                                Exit Sub
                            End If
                        End If
                    ElseIf ModuloImpostazioni.InvioDefault = 2 Then  'impostazione generale: EMAIL
                        If r("Email") <> "" Then
                            InviaEmail(r, listaApp, listaOrario)
                        End If
                    End If
                End If
            Next


        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fills the reminder template and sends it through the universal gateway, returning True only
    ''' when the gateway reports success. The attempt is written to the text log beforehand and to
    ''' LogInvii only on success, with info stored on the entry.
    ''' </summary>
    Private Function InviaSMS(r As DataRow, listaApp As String, listaOrario As String, Optional anchefuturi As Boolean = False, Optional info As String = "")
        Try

            'testo messaggio
            Dim TestoMsg As String = ModuloImpostazioni.RemAppText.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[ListaApp]", listaApp).Replace("[ListaOrario]", listaOrario).Replace("&", "e").Replace("\", "-").Replace("/", "-").Replace("%", "").Replace("'", "").Replace("""", "")

            IxneTo.GatewaySMS.LogInviiTxt.Write("Invio sms:" & r("Telefono") & vbNewLine & TestoMsg)

            Dim esito As Boolean = IxneTo.GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(TestoMsg, r("Telefono"))

            If esito = True Then
                Dim l As New LogInvii(Today.Date, r("ID"), "SMS", LogInvii.ModuloLogInvii.ReminderApp, r("Telefono")) : l.info = info : l.Add()
            End If

            Return esito
        Catch ex As Exception
            IxneTo.GatewaySMS.LogInviiTxt.Write("Invio sms fallito: " & ex.Message)
            CatchError(ex, Nothing, "")
            ' Returning False makes both callers stop their client loop.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the filled template by email through the web service, using MailComp as both sender
    ''' and SMTP user. Unlike InviaSMS the text keeps all its characters. Exceptions are logged and
    ''' swallowed, so callers continue with the next client.
    ''' </summary>
    Private Sub InviaEmail(r As DataRow, listaApp As String, listaOrario As String, Optional anchefuturi As Boolean = False, Optional info As String = "")
        Try


            If anchefuturi = False Then
                _WebS.InviaMail(ModuloImpostazioni.MailComp, r("Email"), ModuloImpostazioni.NomeCliente & " ti ricorda i seguenti appuntamenti", ModuloImpostazioni.RemAppText.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[ListaApp]", listaApp).Replace("[ListaOrario]", listaOrario), ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp, ModuloImpostazioni.SSLComp, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp)
            Else
                _WebS.InviaMail(ModuloImpostazioni.MailComp, r("Email"), ModuloImpostazioni.NomeCliente & " ti ricorda i seguenti appuntamenti", ModuloImpostazioni.RemAppText.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[ListaApp]", listaApp).Replace("[ListaOrario]", listaOrario), ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp, ModuloImpostazioni.SSLComp, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp)
            End If


            ' The text log records the SMTP settings with the password masked.
            IxneTo.GatewaySMS.LogInviiTxt.Write("Invio mail: Mittente -> " & ModuloImpostazioni.MailComp & " Destinatario -> " & r("Email") & vbNewLine & " Setting mail -> " & ModuloImpostazioni.SMTPServerComp & "/" & ModuloImpostazioni.SMTPPortComp & "/" & ModuloImpostazioni.SSLComp & "/" & ModuloImpostazioni.MailComp & "/" & "********" & vbNewLine & " Messaggio: " & ModuloImpostazioni.NomeCliente & " ti ricorda i seguenti appuntamenti" & ModuloImpostazioni.RemAppText.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[ListaApp]", listaApp).Replace("[ListaOrario]", listaOrario))
            ' The send log entry is written once InviaMail returns without throwing; no return
            ' value is checked.
            Dim l As New LogInvii(Today.Date, r("ID"), "Email", LogInvii.ModuloLogInvii.ReminderApp, r("Email")) : l.info = info : l.Add()
        Catch ex As Exception
            IxneTo.GatewaySMS.LogInviiTxt.Write("Invio mail fallito: " & ex.Message)
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Classifies each client as SMS or email recipient: a null or 3 InvioDefault follows the
    ''' global setting, 1 and 2 are taken as they are. Returns False only when at least one email
    ''' recipient exists and any of the mail address, password, SMTP port or server setting is
    ''' empty; the SMS count does not affect the result.
    ''' </summary>
    Private Function ControlloSePossibileInvio(dt As DataTable) As Boolean

        Dim bl As Boolean = True

        Dim i As Integer = 0
        Dim j As Integer = 0
        For Each r As DataRow In dt.Rows
            If IsDBNull(r("InvioDefault")) Then
                If ModuloImpostazioni.InvioDefault = 1 Then i += 1
                If ModuloImpostazioni.InvioDefault = 2 Then j += 1

            ElseIf r("InvioDefault") = 3 And ModuloImpostazioni.InvioDefault = 1 Then
                i += 1

            ElseIf r("InvioDefault") = 3 And ModuloImpostazioni.InvioDefault = 2 Then
                j += 1

            ElseIf r("InvioDefault") = 1 Then
                i += 1

            ElseIf r("InvioDefault") = 2 Then
                j += 1
            End If
        Next
        If j > 0 Then
            If ModuloImpostazioni.MailComp = "" Or ModuloImpostazioni.PassComp = "" Or ModuloImpostazioni.SMTPPortComp = "" Or ModuloImpostazioni.SMTPServerComp = "" Then
                Return False
            Else
                Return bl
            End If
        Else
            Return bl
        End If


    End Function

    ''' <summary>
    ''' Returns False when SMS recipients exist and the credit query fails or their count exceeds
    ''' the remaining credit of the configured type; for example 12 SMS clients against a basic
    ''' credit of 10 give False. Reads row 0 of dtskebby, so ControlloSeOccorreePresenteUtenzaSkebby
    ''' must have passed first.
    ''' </summary>
    Private Function ControlloSePossibileInvioSMS(dt As DataTable) As Boolean

        Dim bl As Boolean = True

        Dim i As Integer = 0
        For Each r As DataRow In dt.Rows

            If IsDBNull(r("InvioDefault")) Then
                If ModuloImpostazioni.InvioDefault = 1 Then i += 1

            ElseIf r("InvioDefault") = 3 And ModuloImpostazioni.InvioDefault = 1 Then
                i += 1

            ElseIf r("InvioDefault") = 1 Then
                i += 1
            End If

        Next
        If i > 0 Then

            Dim cre = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0)("username"), dtskebby.Rows(0)("password"), "")

            Dim tipo = "classic"
            ' TipoSMS 2 selects the basic credit field, every other value the classic one, so the
            ' key read is classic_sms or basic_sms.
            If ModuloImpostazioni.TipoSMS = 2 Then tipo = "basic"

            If cre("status") = "success" Then
                If i > cre(tipo & "_sms") Then
                    bl = False
                End If
            Else
                bl = False
            End If

        End If
        Return bl

    End Function

    ''' <summary>
    ''' Counts clients that will be sent an SMS with the same rule as the checks: 1 always counts,
    ''' null or 3 only when the global default is 1, and 2 never.
    ''' </summary>
    Private Function returnNsms(dt As DataTable) As Integer

        Dim i As Integer = 0

        For Each r As DataRow In dt.Rows

            If IsDBNull(r("InvioDefault")) Then
                If ModuloImpostazioni.InvioDefault = 1 Then i += 1

            ElseIf r("InvioDefault") = 3 And ModuloImpostazioni.InvioDefault = 1 Then
                i += 1

            ElseIf r("InvioDefault") = 1 Then
                i += 1
            End If

        Next
        Return i

    End Function

    ''' <summary>
    ''' Returns False when at least one SMS recipient exists but the account table has no row or a
    ''' null username or password; with no SMS recipients it returns True without touching dtskebby.
    ''' </summary>
    Private Function ControlloSeOccorreePresenteUtenzaSkebby(dt As DataTable) As Boolean

        Dim bl As Boolean = True

        Dim i As Integer = 0
        For Each r As DataRow In dt.Rows

            If IsDBNull(r("InvioDefault")) Then
                If ModuloImpostazioni.InvioDefault = 1 Then i += 1

            ElseIf r("InvioDefault") = 3 And ModuloImpostazioni.InvioDefault = 1 Then
                i += 1

            ElseIf r("InvioDefault") = 1 Then
                i += 1
            End If

        Next
        If i > 0 Then
            If dtskebby.Rows.Count = 0 Then
                bl = False
            Else
                If IsDBNull(dtskebby.Rows(0)("username")) Or IsDBNull(dtskebby.Rows(0)("password")) Then bl = False
            End If
        End If
        Return bl

    End Function

    ''' <summary>
    ''' Stores today as DataInvioComp for the logged user's center through dbInterface, then reloads
    ''' the settings on a fresh connection with the same connection string. The passed connection is
    ''' closed at the end if it was open.
    ''' </summary>
    Private Sub AggiornaDataInvioComp(Conn As SqlCeConnection)

        Dim cmdUpdate As SqlCeCommand
        cmdUpdate = New SqlCeCommand("UPDATE Impostazioni SET DataInvioComp=@DataInvioComp where idCentro=@idCentro", Conn)
        With cmdUpdate.Parameters
            .AddWithValue("@DataInvioComp", Today.Date)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try

            Dim dbi As New IxneTo.dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmdUpdate)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))

        Catch ex As Exception
            CatchError(ex, cmdUpdate, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the SMS account for ModuloImpostazioni.PIVA into dtskebby and warns the user when the
    ''' credit is zero or at most 50. Each warning has its own flag the user can switch off, and
    ''' flag changes are saved through AggiornaImpostazioniMySettings.
    ''' </summary>
    Public Sub ControlloCredito()
        Try

            If IsConnectionAvailable() Then

                dtskebby = _WebS.LeggiAccountSkebby(ModuloImpostazioni.PIVA).Tables(0)

                If dtskebby.Rows.Count > 0 Then

                    If Not IsDBNull(dtskebby.Rows(0)("username")) And Not IsDBNull(dtskebby.Rows(0)("password")) Then

                        Dim cre = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0)("username"), dtskebby.Rows(0)("password"), "")

                        Dim tipo = "classic"
                        If ModuloImpostazioni.TipoSMS = 2 Then tipo = "basic"
                        If cre("status") = "success" Then

                            ' Zero credit shows only the first warning because of the ElseIf; a
                            ' credit of 30 shows only the second.
                            If cre(tipo & "_sms") = 0 Then
                                If ModuloImpostazioni.showMex1 Then
                                    Dim result = MsgBox("Attenzione: il credito SMS è esaurito, si consiglia di acquistare il modulo aggiuntivo n°23 sul sito nostro sito web." & vbNewLine & "Vuoi che questo messaggio non venga più mostrato?", vbYesNo + vbQuestion)
                                    If result = vbYes Then
                                        ModuloImpostazioni.showMex1 = False
                                        AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
                                    End If
                                End If
                            ElseIf cre(tipo & "_sms") <= 50 Then
                                If ModuloImpostazioni.showMex2 Then
                                    Dim result = MsgBox("Attenzione: il tuo borsellino virtuale ha meno di 50 SMS. Quindi servizi di invio come 'SMS compleanni' o 'SMS marketing' smetteranno di funzionare se si raggiunge la quota zero. Si consiglia di acquistare il modulo aggiuntivo n° 23." & vbNewLine & "Vuoi che questo messaggio non venga più mostrato?", vbYesNo + vbQuestion)
                                    If result = vbYes Then
                                        ModuloImpostazioni.showMex2 = False
                                        AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
                                    End If
                                End If
                            Else
                                ' Credit above 50 turns both warnings back on and saves them, so a
                                ' later drop shows them again even if the user had dismissed them.
                                ModuloImpostazioni.showMex1 = True
                                ModuloImpostazioni.showMex2 = True
                                AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
                            End If


                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Manual run for the clients in dsCl and appointments in dsapp: flags appointments not yet
    ''' started, checks the SMS account, credit and mail settings, then sends per client and reports
    ''' success. With anchefuturi False only the first eligible appointment found for a client is
    ''' listed, otherwise all of them. Nothing is sent and no message appears when
    ''' IsConnectionAvailable is False.
    ''' </summary>
    Public Sub InviaSMSReminderManualMode(dsCl As DataTable, anchefuturi As Boolean, dsapp As DataTable)
        Try

            If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

            If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")

            'Tempo attuale aggiunto ore REM
            Dim TempoFuturo As DateTime = DateAdd(DateInterval.Hour, RemAppOre, Now)
            ' Clone gives an empty table with the shared schema, so index i follows each imported
            ' row.
            Dim dtapp As DataTable = dtPublic._dtAppPublic.Clone
            'creo la colonna DataReal
            dtapp.Columns.Add("DataReal", GetType(DateTime))
            dtapp.Columns.Add("invia", GetType(Boolean))
            Dim i As Integer = 0
            For Each r In dsapp.Rows
                dtapp.ImportRow(r)
                Dim d As DateTime = r("Data")
                dtapp.Rows(i)("DataReal") = New DateTime(d.Year, d.Month, d.Day, r("Ora"), Planner.BoolToMinInizio(r), 0)

                ' Appointments that have already started are excluded, and a client with none left
                ' is skipped.
                If dtapp.Rows(i)("DataReal") >= Now Then
                    dtapp.Rows(i)("invia") = True
                Else
                    dtapp.Rows(i)("invia") = False
                End If
                i += 1

            Next


            Dim dt As DataTable = dsCl


            If IsConnectionAvailable() Then

                ' dtskebby is reloaded here before the SMS checks read it.
                dtskebby = _WebS.LeggiAccountSkebby(ModuloImpostazioni.PIVA).Tables(0)

                ' The account and credit checks apply only when smsGatewayActive is False; the
                ' mail settings check always runs.
                If ModuloImpostazioni.smsGatewayActive = False Then
                    If ControlloSeOccorreePresenteUtenzaSkebby(dt) = False Then
                        MsgBox("Attenzione, per procedere con l'invio SMS occorre effettuare una ricarica, acquista il modulo aggiuntivo n°23 sul nostro sito", vbOKOnly + vbExclamation)
                        Exit Sub
                    End If

                    If ControlloSePossibileInvioSMS(dt) = False Then
                        MsgBox("Attenzione, per procedere con l'invio SMS occorre effettuare una ricarica, acquista il modulo aggiuntivo n°23 sul nostro sito", vbOKOnly + vbExclamation)
                        Exit Sub
                    End If
                End If

                If ControlloSePossibileInvio(dt) = False Then
                    MsgBox("Attenzione, per procedere con l'invio dei reminder occorre modificare le impostazioni di SMS o Email", vbOKOnly + vbExclamation)
                    Exit Sub
                End If

                For Each r As DataRow In dt.Rows


                    Dim listaApp As String = ""
                    Dim listaOrario As String = ""

                    For Each ra As DataRow In dtapp.Rows
                        If ra("Invia") = False Then Continue For
                        If ra("Cliente") = r("ID") Then
                            Dim d As DateTime = CDate(ra("Data"))
                            Dim hora As String = CInt(ra("Ora")).ToString("00")
                            Dim minuto As String = Planner.BoolToMinInizio(ra)

                            Dim Tratt As String = ""
                            ' The treatment table is loaded once and reused to put the treatment
                            ' name on each line; an unmatched treatment leaves the name empty.
                            If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {
                                .Centro = CentroUtente
                                }.ReturnDTAll("main")
                            Dim dr() = dtPublic._DtTrattPublic.Select("ID=" & ra("Trattamento"))
                            If dr.Length > 0 Then
                                Tratt = dr(0)("Nome")
                            End If
                            If anchefuturi = False Then
                                listaApp &= d & " " & hora & ":" & minuto & " - " & Tratt & vbNewLine
                                listaOrario &= d & " " & hora & ":" & minuto & vbNewLine
                                ' Exit For keeps the first eligible appointment in dsapp row
                                ' order, which is not necessarily the earliest. listaApp carries
                                ' the treatment name, listaOrario only date and time.
                                Exit For
                            Else
                                listaApp &= d & " " & hora & ":" & minuto & " - " & Tratt & vbNewLine
                                listaOrario &= d & " " & hora & ":" & minuto & vbNewLine
                            End If

                        End If
                    Next
                    ' Clients whose appointments have all started get no message.
                    If listaApp = "" Then Continue For
                    Dim c As New Cliente
                    c.CaricaDati(r)

                    If c.InvioDefault = 1 Then
                        ' Entries are logged with info set to manual mode; a failed SMS ends the
                        ' run without the success message.
                        If InviaSMS(r, listaApp, listaOrario, False, "manual mode") = False Then
                            Exit Sub
                        End If
                    ElseIf c.InvioDefault = 2 Then
                        InviaEmail(r, listaApp, listaOrario, False, "manual mode")
                    ElseIf c.InvioDefault = 3 Then
                        If ModuloImpostazioni.InvioDefault = 1 Then
                            If r("Telefono") <> "" Then
                                If InviaSMS(r, listaApp, listaOrario, False, "manual mode") = False Then
                                    Exit Sub
                                End If
                            End If
                        ElseIf ModuloImpostazioni.InvioDefault = 2 Then
                            If r("Email") <> "" Then
                                InviaEmail(r, listaApp, listaOrario, False, "manual mode")
                            End If
                        End If
                    End If

                Next
                ' Shown after the loop even if some emails failed, since InviaEmail handles its
                ' own errors.
                MsgBox("Operazione effettuata con successo!", vbInformation + vbOKOnly)
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally

        End Try

    End Sub

End Module
