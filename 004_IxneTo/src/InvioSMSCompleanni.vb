' Sends birthday greetings to the clients returned by Cliente.RestituisciMailCompleanni by SMS or
' email; when the global InvioDefault is 3, it only shows a reminder list. InviaAuguriCompleanni
' drives the flow: it picks each client's channel and calls InviaSMS or InviaEmail, which report
' success through the shared ultimoInvioRiuscito field, then records today's date with
' AggiornaDataInvioComp. ControlloCredito fills the shared dtskebby table with the SMS account and
' warns about low credit, so the checks that read dtskebby need it to have run first. Option
' Compare Text makes string comparisons here case-insensitive, including the credit status test
' against "success".
Option Compare Text
Imports System.Data.SqlServerCe
Module InvioSMSCompleanni

    ''' <summary>
    ''' Account table from LeggiAccountSkebby; it is set only by ControlloCredito, and its first row
    ''' supplies the username and password used for credit queries.
    ''' </summary>
    Dim dtskebby As DataTable
    ''' <summary>
    ''' Written by InviaSMS and InviaEmail and read by the caller right after each dispatch, because
    ''' neither Sub returns a value.
    ''' </summary>
    Dim ultimoInvioRiuscito As Boolean
    Public Sub InviaAuguriCompleanni()
        Try
            If ServizioCompleanni = False Then Exit Sub
            ' Outside reminder mode this runs at most once per day, because AggiornaDataInvioComp
            ' stores today as DataInvioComp; reminder mode passes on every call.
            If DataInvioComp <> Today.Date Or InvioDefault = 3 Then
                Dim cliente As New Cliente
                Dim dt As DataTable = cliente.RestituisciMailCompleanni()
                ' In reminder mode with a positive _giorniprimacomplex, the query date is shifted
                ' ahead, so a value of 3 lists birthdays three days from today.
                If InvioDefault = 3 Then If _giorniprimacomplex > 0 Then dt = cliente.RestituisciMailCompleanni(DateAdd(DateInterval.Day, _giorniprimacomplex, Today.Date))
                Dim lista As String = ""
                If dt.Rows.Count > 0 Then
                    For Each r As DataRow In dt.Rows
                        Dim TelCell As String = ""
                        ' Phone numbers appear only in the reminder text; Telefono2 is added after
                        ' a comma only when it is not empty.
                        If InvioDefault = 3 Then
                            TelCell = " " & r("Telefono")
                            If r("Telefono2") <> "" Then TelCell &= ", " & r("Telefono2")
                        End If
                        lista &= r("Nome") & " " & r("Cognome") & TelCell & vbCrLf
                    Next

                    If InvioDefault = 3 Then
                        ' Style 64 shows an information icon; the date in the title uses the same
                        ' offset as the query.
                        MsgBox("Promemoria Compleanni (" & DateAdd(DateInterval.Day, _giorniprimacomplex, Today.Date).ToShortDateString & "):" & vbCrLf & lista, 64)
                        AggiornaDataInvioComp(New SqlCeConnection(Conn.ConnectionString))
                    Else
                        ' The whole batch is gated on the SMS count; if universalCheck fails,
                        ' nothing is sent and the date is not stamped, so the next call tries
                        ' again.
                        Dim nS As Integer = countSMS(dt)
                        If GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(nS) Then
                            Dim inviati As String = ""
                            For Each r As DataRow In dt.Rows
                                Dim c As New Cliente
                                c.CaricaDati(r!ID)
                                ' Reset before every client so that a success for the previous row
                                ' is not counted for this one, including when the client has no
                                ' matching preference.
                                ultimoInvioRiuscito = False
                                ' The client's own preference wins: 1 is SMS and 2 is email, with
                                ' no contact check. A preference of 3 follows the global setting,
                                ' and sends only when the phone or email field is non-empty.
                                If c.InvioDefault = 1 Then
                                    InviaSMS(r)
                                ElseIf c.InvioDefault = 2 Then
                                    InviaEmail(r)
                                ElseIf c.InvioDefault = 3 Then
                                    If InvioDefault = 1 Then
                                        If r("Telefono") <> "" Then InviaSMS(r)
                                    ElseIf InvioDefault = 2 Then
                                        If r("Email") <> "" Then InviaEmail(r)
                                    End If
                                End If
                                If ultimoInvioRiuscito Then inviati &= r("Nome") & " " & r("Cognome") & vbCrLf
                            Next


                            ' The date is stamped after the loop whatever the individual outcomes,
                            ' so failed recipients are not retried the same day.
                            AggiornaDataInvioComp(New SqlCeConnection(Conn.ConnectionString))

                            If inviati <> "" Then MsgBox("Sono stati inviati gli auguri di compleanno a:" & vbCrLf & inviati, 64)
                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub

    Private Sub InviaSMS(r As DataRow)
        Try
            ' Placeholders [Nome], [Cognome] and [Nome centro] in the template are replaced with
            ' the row's name and the centre name.
            Dim mex As String = MessaggioDefault.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", NomeCliente)
            Dim res As Boolean = GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(mex, r("Telefono"))
            ultimoInvioRiuscito = res

            If res = True Then
                ' Only successful sends are written to LogInvii, with the date, client ID,
                ' channel, module and phone number used.
                Dim l As New LogInvii(Today.Date, r("ID"), "SMS", LogInvii.ModuloLogInvii.Compleanno, r("Telefono"))
                l.Add()
            Else
                GatewaySMS.LogInviiTxt.Write("Invio SMS Compleanno NON riuscito")

            End If
        Catch ex As Exception
            ' On an exception, ultimoInvioRiuscito keeps the False set by the caller; the user
            ' gets a warning box (style 48) and the error also goes to CatchError.
            GatewaySMS.LogInviiTxt.Write("Invio SMS Compleanno NON riuscito: " & ex.Message)
            MsgBox("Non è stato possibile inviare gli auguri di compleanno a:" & vbCrLf & r("Nome") & " " & r("Cognome") & "per il seguente motivo: assenza di connessione internet!", 48)
            CatchError(ex)
        End Try
    End Sub

    Private Sub InviaEmail(r As DataRow)
        Try
            ' Success is assumed whenever InviaMail returns without throwing, using the birthday
            ' SMTP settings.
            _WebS.InviaMail(MailComp, r("Email"), oggettoCompleanni, MessaggioDefault.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", NomeCliente), SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)
            ultimoInvioRiuscito = True
            Dim l As New LogInvii(Today.Date, r("ID"), "Email", LogInvii.ModuloLogInvii.Compleanno, r("Email"))
            l.Add()
        Catch ex As Exception
            GatewaySMS.LogInviiTxt.Write("Invio MAIL Compleanno NON riuscito: " & ex.Message)
            MsgBox("Non è stato possibile inviare gli auguri di compleanno a:" & vbCrLf & r("Nome") & " " & r("Cognome") & "per il seguente motivo: assenza di connessione internet!", 48)
            CatchError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True unless at least one row needs email and any of the mail address, password, port
    ''' or server setting is empty.
    ''' </summary>
    Private Function ControlloSePossibileInvio(dt As DataTable) As Boolean
        ControlloSePossibileInvio = True
        Dim TotEMail As Integer = 0
        Dim TotSMS As Integer = 0
        For Each r As DataRow In dt.Rows
            ' A row with a null preference follows the global InvioDefault, the same as a
            ' preference of 3.
            If IsDBNull(r!InvioDefault) And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf IsDBNull(r!InvioDefault) And InvioDefault = 2 Then
                TotEMail += 1
            ElseIf r!InvioDefault = 3 And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 3 And InvioDefault = 2 Then
                TotEMail += 1
            ElseIf r!InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 2 Then
                TotEMail += 1
            End If
        Next
        If TotEMail > 0 Then
            If MailComp = "" Or PassComp = "" Or SMTPPortComp = "" Or SMTPServerComp = "" Then
                Return False
            End If
        End If


    End Function

    ''' <summary>
    ''' Returns False when SMS are needed and either the credit query does not report success or the
    ''' needed count exceeds the available credit.
    ''' </summary>
    Private Function ControlloSePossibileInvioSMS(dt As DataTable) As Boolean
        ControlloSePossibileInvioSMS = True
        Dim TotSMS As Integer = 0
        For Each r As DataRow In dt.Rows
            If IsDBNull(r!InvioDefault) And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 3 And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 1 Then
                TotSMS += 1
            End If
        Next
        If TotSMS > 0 Then
            ' Reads the first row of dtskebby, so ControlloCredito must have loaded at least one
            ' account row.
            Dim acc As Object = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0).Item("username"), dtskebby.Rows(0).Item("password"), "")
            Dim typeSkebbyS As String = "classic"
            ' The credit field is chosen by TipoSMS: "basic_sms" when it is 2, otherwise
            ' "classic_sms".
            If TipoSMS = 2 Then typeSkebbyS = "basic"
            If acc("status") = "success" Then
                ' For example, 5 SMS needed against a classic_sms of 3 gives False.
                If TotSMS > acc(typeSkebbyS & "_sms") Then
                    Return False
                End If

            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Counts the messages that will go by SMS. With the global InvioDefault at 1, rows with
    ''' preferences null, 1, 2 and 3 give 3; with the global at 2, they give 1.
    ''' </summary>
    Private Function countSMS(dt As DataTable) As Integer
        Dim TotSMS As Integer = 0
        For Each r As DataRow In dt.Rows
            If IsDBNull(r!InvioDefault) Then
                If InvioDefault = 1 Then TotSMS += 1
            ElseIf r!InvioDefault = 3 And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 1 Then
                TotSMS += 1
            End If
        Next
        Return TotSMS
    End Function

    ''' <summary>
    ''' Returns False only when SMS are needed and dtskebby has no row, or its username or password
    ''' is null.
    ''' </summary>
    Private Function ControlloSeOccorreePresenteUtenzaSkebby(dt As DataTable) As Boolean
        ControlloSeOccorreePresenteUtenzaSkebby = True
        Dim TotSMS As Integer = 0
        For Each r As DataRow In dt.Rows
            If IsDBNull(r!InvioDefault) And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 3 And InvioDefault = 1 Then
                TotSMS += 1
            ElseIf r!InvioDefault = 1 Then
                TotSMS += 1
            End If
        Next
        If TotSMS > 0 Then

            If dtskebby.Rows.Count = 0 Then
                Return False
            End If
            If IsDBNull(dtskebby.Rows(0).Item("username")) Or IsDBNull(dtskebby.Rows(0).Item("password")) Then
                Return False
            End If
        End If

    End Function

    Private Sub AggiornaDataInvioComp(ByVal Conn As SqlCeConnection)
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET DataInvioComp=@DataInvioComp where idCentro=@idCentro", Conn)
        With cmd.Parameters
            ' The stored date is what the check at the start of InviaAuguriCompleanni compares
            ' with today.
            .AddWithValue("@DataInvioComp", Today.Date)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(cmd)
            ' After the update, CaricaDatiImpostazioni runs on a fresh connection built from the
            ' same connection string.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            CatchError(ex, cmd)
        Finally
            ' Closes the connection the caller passed in, if it is still open; each caller passes
            ' a new one.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    Sub ControlloCredito()
        Try
            If IsConnectionAvailable() Then
                ' When no connection is available, dtskebby keeps its previous value, which may be
                ' Nothing.
                dtskebby = _WebS.LeggiAccountSkebby(PIVA).Tables(0)
                If dtskebby.Rows.Count > 0 Then
                    If Not IsDBNull(dtskebby.Rows(0).Item("username")) And Not IsDBNull(dtskebby.Rows(0).Item("password")) Then

                        Dim acc As Object = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0).Item("username"), dtskebby.Rows(0).Item("password"), "")
                        Dim typeSkebbyS As String = "classic"
                        If TipoSMS = 2 Then typeSkebbyS = "basic"
                        If acc("status") = "success" Then
                            ' Three credit bands: exactly 0, from 1 to 50, and above 50.
                            If acc(typeSkebbyS & "_sms") = 0 Then
                                If showMex1 = True Then
                                    ' Style 36 is a Yes/No box with a question icon; only Yes
                                    ' turns the warning off and saves that choice, so any other
                                    ' answer asks again on the next call.
                                    Dim rx As Object = MsgBox("Attenzione: il credito SMS è esaurito, si consiglia di acquistare il modulo aggiuntivo n°23 sul sito nostro sito web." & vbCrLf & "Vuoi che questo messaggio non venga più mostrato?", 36)
                                    If rx = vbYes Then
                                        showMex1 = False
                                        AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
                                    End If
                                End If

                            ElseIf acc(typeSkebbyS & "_sms") <= 50 Then
                                If showMex2 = True Then
                                    Dim rx As Object = MsgBox("Attenzione: il tuo borsellino virtuale ha meno di 50 SMS. Quindi servizi di invio come 'SMS compleanni' o 'SMS marketing' smetteranno di funzionare se si raggiunge la quota zero. Si consiglia di acquistare il modulo aggiuntivo n° 23." & vbCrLf & "Vuoi che questo messaggio non venga più mostrato?", 36)
                                    If rx = vbYes Then
                                        showMex2 = False
                                        AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
                                    End If
                                End If

                            Else
                                ' With more than 50 credits, both warnings are enabled again, so
                                ' they appear once more if credit later drops.
                                showMex1 = True
                                showMex2 = True
                                AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))


                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchError(ex)
        Finally
        End Try
    End Sub

End Module
