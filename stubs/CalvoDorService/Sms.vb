' Stands in for the two SMS gateways the program uses: the Skebby HTTP API (form POST,
' "key=value&..." answer; accounts and their credit in the AccountSkebby table) and the LAN phone
' gateway (GET /send.html?smsto=...&smsbody=...). Every message sent is kept in SmsInviati.
Imports System.Collections.Specialized
Imports System.Web

Public Module Sms

    Public Const PercorsoSkebby As String = "/api/send/smseasy/advanced/http.php"

    Private Function Errore(messaggio As String) As String
        Return "status=failed&message=" & HttpUtility.UrlEncode(messaggio)
    End Function

    ''' <summary>Answers one call of the Skebby API: get_credit, send_sms_classic[_report], send_sms_basic and their test_ variants.</summary>
    Public Function Skebby(corpo As String) As String
        Dim f = HttpUtility.ParseQueryString(corpo)
        Dim conto = Leggi("SELECT classic_sms, basic_sms FROM AccountSkebby WHERE username=@p0 AND password=@p1", f("username"), f("password")).Tables(0)
        If conto.Rows.Count = 0 Then Return Errore("Credenziali non valide")
        Dim metodo = f("method")
        If metodo = "get_credit" Then Return "status=success&classic_sms=" & conto.Rows(0)("classic_sms") & "&basic_sms=" & conto.Rows(0)("basic_sms")
        Dim tipo As String
        Select Case metodo.Replace("test_", "")
            Case "send_sms_classic", "send_sms_classic_report" : tipo = "classic_sms"
            Case "send_sms_basic" : tipo = "basic_sms"
            Case Else : Return Errore("Metodo sconosciuto: " & metodo)
        End Select
        ' Blank recipients are skipped.
        Dim destinatari = If(f.GetValues("recipients[]"), {}).Where(Function(d) d <> "").ToArray()
        If destinatari.Length = 0 OrElse String.IsNullOrEmpty(f("text")) Then Return Errore("Destinatari o testo mancanti")
        Dim residuo = CInt(conto.Rows(0)(tipo)) - destinatari.Length
        If residuo < 0 Then Return Errore("Credito insufficiente")
        ' The test_ methods check the call and send nothing.
        If metodo.StartsWith("test_") Then Return "status=success&remaining_sms=" & conto.Rows(0)(tipo)
        Esegui("UPDATE AccountSkebby SET " & tipo & "=@p2 WHERE username=@p0 AND password=@p1", f("username"), f("password"), residuo)
        For Each d In destinatari
            Esegui("INSERT INTO SmsInviati(canale, username, destinatario, testo, mittente, data) VALUES('skebby', @p0, @p1, @p2, @p3, @p4)", f("username"), d, f("text"), If(f("sender_number"), f("sender_string")), Now)
        Next
        Return "status=success&remaining_sms=" & residuo
    End Function

    ''' <summary>The phone gateway: any request answers OK (the program's alive check); send.html keeps the message.</summary>
    Public Function Gateway(query As NameValueCollection) As String
        If query("smsto") IsNot Nothing Then
            Esegui("INSERT INTO SmsInviati(canale, destinatario, testo, data) VALUES('gateway', @p0, @p1, @p2)", query("smsto"), query("smsbody"), Now)
        End If
        Return "OK"
    End Function

End Module
