' Manages SMS credit checks and sending through a remote account whose username and password come
' from the first row of _WebS.LeggiAccountSkebby(PIVA). CheckGeneralSkebby and
' LoadCredentialsSkebby cache those two values in module fields, and CheckCreditoRuntime reloads
' them when either field is empty. Both credit checks ask SkebbySend.skebbyGatewayGetCredit for
' the balance and read "classic_sms" or "basic_sms" according to TipoSMS. Option Compare Text
' makes the "success" and "" comparisons case-insensitive.
Option Compare Text

Namespace GatewaySMS.UniversalSend.Skebby
<HideModuleName()>
Module Skebby

    ''' <summary>
    ''' Shared cache filled by CheckGeneralSkebby or LoadCredentialsSkebby; an empty string counts
    ''' as not loaded.
    ''' </summary>
    Friend usrSkebby As String = ""
    Friend pswSkebby As String = ""

    ' Public Function to check Skebby balance
#Region "CheckGeneralSkebby"
    ''' <summary>
    ''' With no As clause the result is a boxed Boolean. Network failure or an empty table gives
    ''' False. If either column is DBNull, no credit check runs and True is returned. nSms = 0
    ''' checks for at least one SMS using the table's own credentials, and any other value checks
    ''' for nSms using the cached ones.
    ''' </summary>
    Public Function CheckGeneralSkebby(Optional ByVal nSms As Int32 = 0)

        Dim retTable As DataTable

        Try
            ' Leggo account Skebby
            retTable = _WebS.LeggiAccountSkebby(PIVA).Tables(0)
        Catch ex As Exception
            MsgBox("Problemi con la connessione internet, riprovare più tardi!" & vbNewLine & "CODE: CheckGeneralSkebby" & vbNewLine & ex.Message, vbExclamation)
            Return False
        End Try

        ' check if exist rows
        If retTable.Rows.Count = 0 Then
            ' restituisco false
            ' utente non abilitato
            MsgBox("Account non abilitato per invio sms! Contattare l'assistenza per l'abilitazione", vbExclamation)
            Return False
        End If

        ' check if login and password are filled
        If IsDBNull(retTable.Rows(0)("username")) = False And
            IsDBNull(retTable.Rows(0)("password")) = False Then
            ' Save usr and psw
            usrSkebby = retTable.Rows(0)("username")
            pswSkebby = retTable.Rows(0)("password")

            ' check customer credit
            If nSms = 0 Then
                ' Failing here only means the balance is below one message or the status was not
                ' "success"; the same message box is shown as for the runtime check.
                If ControlloSePossibileInvioSMS(retTable) = False Then
                    MsgBox("Attenzione, per procedere con l'invio SMS occorre effettuare una ricarica, acquista il modulo aggiuntivo n°23 sul nostro sito", vbExclamation)
                    Return False
                End If
            Else
                If CheckCreditoRuntime(nSms) = False Then
                    MsgBox("Attenzione, per procedere con l'invio SMS occorre effettuare una ricarica, acquista il modulo aggiuntivo n°23 sul nostro sito", vbExclamation)
                    Return False
                End If
            End If
        End If

        Return True

    End Function
#End Region


    ' METODI PER INVII SKEBBY

#Region "Metodi integrati Skebby IxneTo"

#Region "ControlloSePossibileInvioSMS"
    ' Metodo che controlla se l'utente può effettuare l'invio
    Friend Function ControlloSePossibileInvioSMS(dtSkebby As DataTable) As Boolean

        ' imposto risultato ritorno
        Dim retValue As Boolean = True

        ' Imposto numero minimo messaggi
        ' cosi in futuro basta cambiare il valore minimo invio
        Dim nSms As Integer = 1

        ' Leggo disponibilità crediti account skebby
        Dim retCredissms As Object = SkebbySend.skebbyGatewayGetCredit(dtSkebby.Rows(0)("username"), dtSkebby.Rows(0)("password"))

        ' Selects which balance key is read: TipoSMS 2 gives "basic_sms", and anything else gives
        ' "classic_sms".
        Dim classeticoBasic As String = "classic"

        If TipoSMS = 2 Then
            classeticoBasic = "basic"
        End If

        ' Controllo risultato ritorno
        If retCredissms("status") = "success" Then
            ' Controllo disponibilità credito
            If nSms > retCredissms(classeticoBasic & "_sms") Then
                ' The status is tested first because a "failed" reply carries no *_sms keys. The
                ' balance is a string, and the late-bound comparison converts it to a number: nSms
                ' 1 against "0" gives 1 > 0, so False.
                retValue = False
            End If
        Else
            retValue = False
        End If


        ' Ritorno risultato
        Return retValue

    End Function
#End Region

#Region "CheckCreditoRuntime"
    ''' <summary>
    ''' The function name is set to True as a default, but every path returns explicitly. Any
    ''' exception, such as a missing balance key, ends in the Catch and returns False.
    ''' </summary>
    Friend Function CheckCreditoRuntime(Optional ByVal nSms As Int32 = 1) As Boolean

        'set di default true
        Try
            CheckCreditoRuntime = True

            ' PROCEDURA DI CONTROLLO RAPIDO
            ' imposto risultato ritorno
            Dim retValue As Boolean = True

            ' Imposto numero minimo messaggi
            Dim minSms As Integer = nSms

            ' controllo se esiste usr e psw
            If usrSkebby = "" Or pswSkebby = "" Then
                ' LoadCredentialsSkebby shows its own message boxes, so this path returns False
                ' silently.
                If LoadCredentialsSkebby() = False Then
                    Return False
                End If
            End If

            ' Leggo disponibilità crediti account skebby
            Dim retCredissms As Object = SkebbySend.skebbyGatewayGetCredit(usrSkebby, pswSkebby)
            Dim classeticoBasic As String = "classic"

            If TipoSMS = 2 Then
                classeticoBasic = "basic"
            End If

            ' Controllo risultato ritorno
            If retCredissms("status") = "success" Then
                ' Controllo disponibilità credito
                If minSms > retCredissms(classeticoBasic & "_sms") Then
                    ' For nSms 5 and a "basic_sms" value of "3", 5 > 3 makes the result False.
                    retValue = False
                End If
            Else
                retValue = False
            End If

            ' Ritorno risultato
            Return retValue
            'FINE PROCEDURA CONTROLLO RAPIDO


        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region

#Region "sendSkebbySMS"
    ''' <summary>
    ''' A blank number returns False before any request is made. Backslash, slash, dot and dash are
    ''' stripped, "39" is prefixed, and ClearTelForSend then drops any other non-digit. For example,
    ''' "333-123.4567" becomes "393331234567".
    ''' </summary>
    Friend Function sendSkebbySMS(value As String, number As String, username As String, password As String) As Boolean

        ' Check if number is "" or Nothing
        If (Trim(number) = String.Empty) Then
            Return False
        End If

        Dim numberArray(0) As String
        numberArray(0) = "39" & Trim(Replace(number, "\", "").Replace("/", "").Replace(".", "").Replace("-", ""))

        ' send sms
        Dim classeticoBasic As String = "classic"

        If TipoSMS = 2 Then
            classeticoBasic = "basic"
        End If

        Dim retVal

        Try
            ' Basic messages go without a sender. Classic ones pass a numeric _mittenteSMS as
            ' sender_number with a "39" prefix, and anything else as sender_string. An empty
            ' _mittenteSMS is not numeric, so it is passed as an empty sender_string, which
            ' skebbyGatewaySendSMS does not add.
            If classeticoBasic = "basic" Then
                retVal = SkebbySend.skebbyGatewaySendSMS(username, password, SkebbySend.ClearTelForSend(numberArray), value, classeticoBasic)
            Else
                If IsNumeric(_mittenteSMS) Then
                    retVal = SkebbySend.skebbyGatewaySendSMS(username, password, SkebbySend.ClearTelForSend(numberArray), value, classeticoBasic, "39" & _mittenteSMS)
                Else
                    retVal = SkebbySend.skebbyGatewaySendSMS(username, password, SkebbySend.ClearTelForSend(numberArray), value, classeticoBasic, "", _mittenteSMS)

                End If
            End If

            ' The password is logged as "***". Reading retVal("status") here throws on an empty
            ' reply dictionary, and the Catch then returns False.
            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & " - " &
                              "Parametri: " & vbNewLine &
                              "/" & value & "/" & number & "/" & username & "/" & "***" & "/" & classeticoBasic & "/" & numberArray(0).ToString & vbNewLine &
                              "Risultato invio: " & vbNewLine &
                              retVal("status"))

            ' Evaluate sending result
            If retVal("status") = "success" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Every exception is handed to Stack.CatchError, and the send is reported as failed.
            Stack.CatchError(ex, Nothing, "")
            Return False
        End Try

    End Function
#End Region


    ''' <summary>
    ''' Runs the same account lookup as CheckGeneralSkebby without any credit check, logging each
    ''' outcome. It returns False when either column is DBNull, whereas CheckGeneralSkebby returns
    ''' True in that case.
    ''' </summary>
    Public Function LoadCredentialsSkebby() As Boolean

        Dim retTable As New DataTable

        Try
            LogInviiTxt.Write("Tentativo di lettura credenziali Skebby")
            ' Leggo account Skebby
            retTable = _WebS.LeggiAccountSkebby(PIVA).Tables(0)
        Catch ex As Exception
            LogInviiTxt.Write("Problemi con la connessione internet, riprovare più tardi! CODE: LoadCredentialsSkebby")
            MsgBox("Problemi con la connessione internet, riprovare più tardi! " & vbNewLine & "CODE: LoadCredentialsSkebby" & vbNewLine & ex.Message, vbExclamation)
            Return False
        End Try

        ' check if exist rows
        If retTable.Rows.Count = 0 Then
            ' restituisco false
            ' utente non abilitato
            MsgBox("Account non abilitato per invio sms! Contattare l'assistenza per l'abilitazione", vbExclamation)
            LogInviiTxt.Write("Account non abilitato per invio sms! CODE: LoadCredentialsSkebby")
            Return False
        End If

        ' check if login and password are filled
        If IsDBNull(retTable.Rows(0)("username")) = False And
            IsDBNull(retTable.Rows(0)("password")) = False Then
            ' Save usr and psw
            usrSkebby = retTable.Rows(0)("username")
            pswSkebby = retTable.Rows(0)("password")
            ' Only the username is written to the log, with the password replaced by "***".
            LogInviiTxt.Write("Credenziali Skebby caricate: " & usrSkebby & " / " & "***")
            Return True
        Else
            LogInviiTxt.Write("Credenziali Skebby NON caricate")
            Return False
        End If

    End Function

#End Region

End Module
End Namespace
