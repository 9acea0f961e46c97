Option Compare Text

Namespace GatewaySMS.UniversalSend
<HideModuleName()>
Module smsUniversalFunction

    ' Invio universale SMS
    Public Function universalSendSms(message As String, number As String) As Boolean

        ' Send the message either through the local smartphone gateway or through Skebby, in
        ' chunks of 158 characters. An empty message skips the loop and returns True without
        ' sending.
        Dim tempNumber As String = ""

        ' prima del controllo universale mi assicuro che il numero sia mandato al formato giusto
        For i = 0 To number.Length - 1
            ' Only digits survive, e.g. "+39 333-1234567" becomes "393331234567".
            If IsNumeric(number(i)) Then
                tempNumber &= number(i)
            End If
        Next

        number = tempNumber


        ' eseguo modifica per sms internazionali
        message = message.Replace("[", "").Replace("]", "").Replace("ì", "i")

        ' Controllo se il gateway sms è attivo
        If IxneTo.ModuloImpostazioni.smsGatewayActive And ModuloAccesso.LockPremium.moduloSmsGateway Then

            ' Imposto una variabile che è il limite massimo di caratteri in un SMS 158
            ' Break sms messages if char length > 158. 
            For i = 0 To message.Length - 1 Step 158

                ' A 400-character text goes out as 158, 158 and 84 characters in three separate
                ' sends.
                Dim nChar As Integer = 158

                If (message.Length - i) < 158 Then
                    nChar = (message.Length - i)
                End If

                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Tentativo di invio --> " & message.Substring(i, nChar) & " ---> " & number)

                Dim risultato As Boolean = GatewaySMS.SMSGatewayModule.SendSMS(message.Substring(i, nChar), number)

                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & risultato.ToString)

                ' in caso di errore mi fermo
                If risultato = False Then
                    ' The first failed part stops the loop; parts already sent are not recalled.
                    Return False
                End If

            Next

            Return True

        Else ' Altrimenti utilizzo gateway SMS

            ' Verifico che ci siano le credenziali di accesso
            If Skebby.Skebby.usrSkebby = "" Or Skebby.Skebby.PswSkebby = "" Then
                ' Carico le credenziali e se non riesce esce dalla funzione
                If Skebby.Skebby.LoadCredentialsSkebby() = False Then Return False
            End If

            ' Imposto una variabile che è il limite massimo di caratteri in un ms 158
            ' Break sms messages if char length > 158. 
            For i = 0 To message.Length - 1 Step 158

                ' Same chunking as the gateway branch, using credentials loaded once above if the
                ' cache was empty.
                Dim nChar As Integer = 158

                If (message.Length - i) < 158 Then
                    nChar = (message.Length - i)
                End If

                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Tentativo di invio Skebby --> " & message.Substring(i, nChar) & " ---> " & number & " ---> " & Skebby.Skebby.usrSkebby & " ---> " & "***")

                ' Invio sms
                Dim risultato As Boolean = Skebby.Skebby.sendSkebbySMS(message.Substring(i, nChar), number, Skebby.Skebby.usrSkebby, Skebby.Skebby.PswSkebby)

                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & risultato.ToString)

                If risultato = False Then Return False

            Next

            Return True

        End If

    End Function

    ''' <summary>
    ''' Checks run in order: company data, internet, then the active channel. In gateway mode nSms
    ''' is ignored. In Skebby mode nSms = 0 returns True with no credential or credit check.
    ''' </summary>
    Public Function universalCheck(Optional ByVal nSms As Int32 = 0) As Boolean

        ' Check for rapid credit control
        ' Se l'anagrafica non è compilata non posso inviare gli sms
        If ModuloImpostazioni.PIVA = "" Then
            MsgBox("Devi prima compilare l'anagrafica!", vbExclamation)

            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & "Anagrafica non compilata")

            Return False
        End If


        ' check internet connection
        If ModuloAccesso.IsConnectionAvailable() = False Then

            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & "Problemi connessione internet")

            MsgBox("Problemi con la connessione internet, riprovare più tardi!" & vbNewLine & "CODE: universalCheck", vbExclamation)
            Return False

        End If

        ' Controllo se il gateway sms è attivo e se il pacchetto di invio sms locale è attivo
        If ModuloImpostazioni.smsGatewayActive And ModuloAccesso.LockPremium.moduloSmsGateway Then

            ' Only reachability of the smartphone is tested here, not credit.
            Dim resCheckIsActive As Boolean = SMSGatewayModule.CheckGatewayIsActive()

            ' se il gateway non è attivo esco con false
            If resCheckIsActive = False Then
                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & "Smartphone NON raggiungibile")
                MsgBox("Smartphone non raggiungibile!", vbExclamation)
            Else
                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Risultato --> " & "Smartphone raggiungibile")
            End If

            ' altrimenti ritorno il risultato
            Return resCheckIsActive

        Else ' Altrimenti controllo il gateway skebby

            ' check skebby credentials and balance (for selected message num)
            ' if no internet connection function return false

            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": Controllo skebby")

            If nSms > 0 Then
                Return Skebby.Skebby.CheckGeneralSkebby(nSms)
            Else
                LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": True")
                Return True
            End If

        End If

    End Function

End Module
End Namespace
