' Sends SMS through an HTTP service on port 43186 of a host that is either passed per call or
' taken from ModuloImpostazioni.GatewaySmsIP. restituisciUrlGatewayConPorta builds the base
' address, and "" means no host is known. CheckGatewayIsActive probes that address, while
' restituisciSendUrl appends the send.html query that SendSMS fires. Each step logs a line through
' LogInviiTxt.Write.
Option Compare Text

Imports System.Net

Namespace GatewaySMS
<HideModuleName()>
Public Module SMSGatewayModule

    Public Function CheckGatewayIsActive(Optional ByVal customIP As String = "") As Boolean

        Dim gatewayAddr As String = restituisciUrlGatewayConPorta(customIP)
        If gatewayAddr = "" Then
            Return False
        End If

        ' Create sits outside the Try, so only a WebException raised by GetResponse becomes False;
        ' any other exception reaches the caller.
        Dim httpRequest As HttpWebRequest = DirectCast(HttpWebRequest.Create(gatewayAddr), HttpWebRequest)
        Try

            httpRequest.Timeout = 5000
            Using httpResponse As WebResponse = httpRequest.GetResponse()

                ' GetResponse either returns or throws, so any completed response counts as
                ' reachable and its body is never read.
                If Not IsNothing(httpResponse) Then
                    LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": " & gatewayAddr & " -> True")
                    Return True
                End If
            End Using

        Catch errore As WebException

            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": " & gatewayAddr & " -> False")
            Return False

        End Try
        LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": " & gatewayAddr & " -> Nothing")
        Return False

    End Function

    Public Function restituisciUrlGatewayConPorta(Optional ByVal customIP As String = "") As String

        ' Check if IP is online and get state
        ' Check if ip is send and if it preset in variable
        If ModuloImpostazioni.GatewaySmsIP = "" And Trim(customIP) = "" Then
            Return ""
        End If

        Dim adress As String = String.Empty
        If Trim(customIP) = "" Then
            adress = "http://" & ModuloImpostazioni.GatewaySmsIP & ":43186"
        Else
            adress = "http://" & Trim(customIP) & ":43186"
        End If
        LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & ": " & adress)
        Return adress

    End Function

    ''' <summary>
    ''' Ampersands are removed from the text before percent-escaping, but the number is inserted
    ''' unescaped. With no host the URL starts with "/send.html", so the Create call in SendSMS
    ''' throws and lands in its Catch.
    ''' </summary>
    Public Function restituisciSendUrl(ByVal value As String, ByVal number As String, Optional ByVal customip As String = "")
        ' restituisce la send url che potremo utilizzare per inviare in rest api
        Dim escape As String = Uri.EscapeDataString(value.Replace("&", ""))

        Dim url As String = restituisciUrlGatewayConPorta(customip) & "/send.html?smsto=" & number & "&smsbody=" & escape & "&smstype=sms"

        LogInviiTxt.Write("restituisciSendUrl: " & url)

        Return url
    End Function

    Public Function SendSMS(ByVal message As String, ByVal number As String, Optional ByVal customIp As String = "") As Boolean

        Dim errorCheck As Boolean

        Try

            Dim request As WebRequest = HttpWebRequest.Create(restituisciSendUrl(message, number, customIp))
            ' Success means the request finished within 3000 ms without an exception, and the
            ' response content is ignored. Any failure, including a bad URL, shows the message box
            ' and yields False; Finally logs the parameters and the outcome either way.
            request.Timeout = 3000
            Using response As WebResponse = request.GetResponse()
            End Using
            request.Abort()
            errorCheck = True

        Catch ex As Exception

            MsgBox("Smartphone non raggiungibile! Controllare la corretta connessione al wi-fi e assicurarsi di aver avviato il servizio dall'applicazione", vbExclamation)
            errorCheck = False

        Finally

            LogInviiTxt.Write(System.Reflection.MethodBase.GetCurrentMethod.Name & " - " & "Parametri: " & vbNewLine & message & "," & number & "," & customIp & vbNewLine &
                              "Risultato invio: " & vbNewLine & errorCheck)

        End Try

        Return errorCheck

    End Function

End Module
End Namespace
