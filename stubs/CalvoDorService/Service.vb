' Stands in for the vendor's SOAP web service (Service.asmx): the web methods the program calls,
' each answering in the namespace its client sends, working on the store in Archivio.
Imports System.Net
Imports System.Net.Mail
Imports System.Web.Services
Imports System.Web.Services.Protocols

<WebService(Namespace:=Service.P)>
Public Class Service
    Inherits WebService

    Public Const P As String = "http://prinoro.org/", W As String = "http://webservice.example/", S As String = "http://services.example/"

    ''' <summary>The clients double single quotes in free text, as in an SQL literal: undone here.</summary>
    Private Shared Function Testo(valore As String) As String
        Return valore.Replace("''", "'")
    End Function

#Region "Software"
    <WebMethod(), SoapDocumentMethod(W & "LeggiUltimaVersioneSoftware", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function LeggiUltimaVersioneSoftware(idSoftware As String) As String
        Return DatoSoftware("versione", idSoftware)
    End Function

    ''' <summary>The same method for the backup part's older client, which sends it in the prinoro namespace.</summary>
    <WebMethod(MessageName:="LeggiUltimaVersioneSoftwareP"), SoapDocumentMethod(P & "LeggiUltimaVersioneSoftware", RequestElementName:="LeggiUltimaVersioneSoftware", ResponseElementName:="LeggiUltimaVersioneSoftwareResponse")>
    Public Function LeggiUltimaVersioneSoftwareP(idSoftware As String) As <Xml.Serialization.XmlElement("LeggiUltimaVersioneSoftwareResult")> String
        Return DatoSoftware("versione", idSoftware)
    End Function

    <WebMethod(), SoapDocumentMethod(W & "LeggiUltimoLinkDownloadSoftware", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function LeggiUltimoLinkDownloadSoftware(idSoftware As String) As String
        Return DatoSoftware("link", idSoftware)
    End Function

    Private Shared Function DatoSoftware(colonna As String, idSoftware As String) As String
        Dim v = Valore("SELECT " & colonna & " FROM Software WHERE id=@p0", idSoftware)
        If v Is Nothing Then Throw New ArgumentException("software sconosciuto: " & idSoftware)
        Return v.ToString()
    End Function

    <WebMethod()>
    Public Function isAppEnabled(piva As String) As Boolean
        Return CLng(Valore("SELECT count(*) FROM AppAbilitate WHERE piva=@p0", piva)) > 0
    End Function

    <WebMethod()>
    Public Function restituisciServizioBak(piva As String, t As String) As DataSet
        Return Leggi("SELECT dataAtt FROM ServizioBak WHERE piva=@p0", piva)
    End Function

    <WebMethod()>
    Public Sub scriviLog(message As String)
        Esegui("INSERT INTO Log(data, messaggio) VALUES(@p0, @p1)", Now, message)
    End Sub
#End Region

#Region "Prenotazioni online"
    ''' <summary>What the web booking page hands in.</summary>
    <WebMethod()>
    Public Sub ScriviPrenotazioneOffline(telefono As String, trattamento As Integer, trattamentoText As String, fascia_oraria As String, piva As String, data As Date, t As String)
        Esegui("INSERT INTO Prenotazioni(telefono, trattamento, trattamentoText, fascia_oraria, piva, data) VALUES(@p0, @p1, @p2, @p3, @p4, @p5)", telefono, trattamento, trattamentoText, fascia_oraria, piva, data)
    End Sub

    <WebMethod()>
    Public Function restituisciPrenotazioni(piva As String, t As String) As DataSet
        Return Leggi("SELECT id, telefono, trattamento, trattamentoText, fascia_oraria, piva, gestito, data FROM Prenotazioni WHERE piva=@p0 ORDER BY data", piva)
    End Function

    <WebMethod()>
    Public Sub setAppuntamentoGestito(id As String, value As Boolean, t As String)
        Esegui("UPDATE Prenotazioni SET gestito=@p1 WHERE id=@p0", id, value)
    End Sub
#End Region

#Region "Listino e trattamenti pubblicati"
    <WebMethod()>
    Public Sub deleteTrattamentiPerSync(piva As String, t As String)
        Esegui("DELETE FROM WebPlan_Trattamenti WHERE piva=@p0", piva)
    End Sub

    <WebMethod()>
    Public Sub deleteFasciaOrariaPerSync(piva As String, t As String)
        Esegui("DELETE FROM WebPlan_FasciaOraria WHERE piva=@p0", piva)
    End Sub

    <WebMethod()>
    Public Sub deleteCategoriePerSync(piva As String, t As String)
        Esegui("DELETE FROM WebPlan_CategorieTrattamento WHERE piva=@p0", piva)
    End Sub

    <WebMethod()>
    Public Sub deleteListinoPerSync(piva As String, t As String)
        Esegui("DELETE FROM IxneToListino WHERE piva=@p0", piva)
    End Sub

    ''' <summary>Runs the INSERT batch the program builds.</summary>
    <WebMethod()>
    Public Sub scriviTrattamentoBulk(sql As String, piva As String, t As String)
        If sql.Trim() <> "" Then Esegui(sql)
    End Sub
#End Region

#Region "Valutazioni"
    <WebMethod(), SoapDocumentMethod(S & "ScriviValutazione", RequestNamespace:=S, ResponseNamespace:=S)>
    Public Sub ScriviValutazione(cl As String, tr As String, val As String, piva As String, blog As String, idOp As String, t As String)
        Esegui("INSERT INTO Valutazioni(idcliente, idtratt, val, piva, blog, idOp) VALUES(@p0, @p1, @p2, @p3, @p4, @p5)", cl, tr, val, piva, blog, idOp)
    End Sub

    <WebMethod(), SoapDocumentMethod(S & "restituisciIdentityValutazoini", RequestNamespace:=S, ResponseNamespace:=S)>
    Public Function restituisciIdentityValutazoini(t As String) As DataSet
        Return Leggi("SELECT max(id) FROM Valutazioni")
    End Function

    ''' <summary>What the rating page sends when the customer gives a mark.</summary>
    <WebMethod(), SoapDocumentMethod(S & "scriviValutazioneCliente", RequestNamespace:=S, ResponseNamespace:=S)>
    Public Sub scriviValutazioneCliente(id As String, val As String, t As String)
        Esegui("UPDATE Valutazioni SET val=@p1 WHERE id=@p0", id, val)
    End Sub

    <WebMethod(), SoapDocumentMethod(S & "restituisciValutazoini", RequestNamespace:=S, ResponseNamespace:=S)>
    Public Function restituisciValutazoini(piva As String, t As String) As DataSet
        Return Leggi("SELECT val, idcliente, idtratt, blog, idOp FROM Valutazioni WHERE piva=@p0", piva)
    End Function

    ''' <summary>Drops the marks given, once the program has taken them; requests still unanswered stay.</summary>
    <WebMethod(), SoapDocumentMethod(S & "deleteValutazioni", RequestNamespace:=S, ResponseNamespace:=S)>
    Public Sub deleteValutazioni(piva As String, t As String)
        Esegui("DELETE FROM Valutazioni WHERE piva=@p0 AND val > 0", piva)
    End Sub
#End Region

#Region "Posta"
    ''' <summary>Sends through the customer's SMTP server; a failure reaches the caller as a SOAP fault.</summary>
    <WebMethod(), SoapDocumentMethod(W & "InviaMail", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function InviaMail(MailMittente As String, MailDestinatario As String, oggettoMail As String, TestoMail As String, ServerSMTP As String, SMTPPort As String, SSL As Boolean, _user As String, _pass As String) As Object
        Using m As New MailMessage(MailMittente, MailDestinatario, oggettoMail, TestoMail) With {.IsBodyHtml = True},
              smtp As New SmtpClient(ServerSMTP, CInt(SMTPPort)) With {.EnableSsl = SSL, .Credentials = New NetworkCredential(_user, _pass)}
            smtp.Send(m)
        End Using
        Return True
    End Function

    ''' <summary>True when a test message to the sender itself goes through.</summary>
    <WebMethod(), SoapDocumentMethod(W & "CheckSMTP", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function CheckSMTP(MailMittente As String, ServerSMTP As String, SMTPPort As String, SSL As Boolean, _user As String, _pass As String) As Object
        Try
            Return InviaMail(MailMittente, MailMittente, "Verifica SMTP", "Verifica della configurazione SMTP.", ServerSMTP, SMTPPort, SSL, _user, _pass)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>Sends from the vendor's mailbox (system.net/mailSettings in Web.config).</summary>
    <WebMethod()>
    Public Function InviaMailPRINORO(MailDestinatario As String, oggettoMail As String, TestoMail As String) As Object
        Using smtp As New SmtpClient(), m As New MailMessage() With {.Subject = oggettoMail, .Body = TestoMail, .IsBodyHtml = True}
            m.To.Add(MailDestinatario)
            smtp.Send(m)
        End Using
        Return True
    End Function
#End Region

#Region "SMS, notizie, registrazioni"
    <WebMethod(), SoapDocumentMethod(W & "LeggiAccountSkebby", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function LeggiAccountSkebby(piva As String) As DataSet
        Return Leggi("SELECT username, password FROM AccountSkebby WHERE piva=@p0", piva)
    End Function

    Private Shared Function Notifiche(lingua As String, idSoftware As String) As DataSet
        Return Leggi("SELECT Data, Notifica, ID, Url FROM Notifiche WHERE lingua=@p0 AND idSoftware=@p1 ORDER BY Data DESC", lingua, idSoftware)
    End Function

    <WebMethod()>
    Public Function NotificheAdmin(idSoftware As String) As DataSet
        Return Notifiche("it", idSoftware)
    End Function

    <WebMethod()>
    Public Function NotificheAdminInglese(idSoftware As String) As DataSet
        Return Notifiche("en", idSoftware)
    End Function

    <WebMethod()>
    Public Function NotificheAdminSpagnolo(idSoftware As String) As DataSet
        Return Notifiche("es", idSoftware)
    End Function

    <WebMethod()>
    Public Function NotificheAdminFrancese(idSoftware As String) As DataSet
        Return Notifiche("fr", idSoftware)
    End Function

    <WebMethod()>
    Public Function NotificheAdminTedesco(idSoftware As String) As DataSet
        Return Notifiche("de", idSoftware)
    End Function

    <WebMethod()>
    Public Sub ScriviAnagrafica(nome As String, email As String, moduli As String, t As String)
        Esegui("INSERT INTO Anagrafiche(nome, email, moduli, data) VALUES(@p0, @p1, @p2, @p3)", nome, email, moduli, Now)
    End Sub

    <WebMethod(), SoapDocumentMethod(W & "LeggiRegistrazioniRapp", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function LeggiRegistrazioniRapp() As DataSet
        Return Leggi("SELECT ID, piva FROM RegistrazioniRapp")
    End Function

    <WebMethod(), SoapDocumentMethod(W & "ScriviRegRapp", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Sub ScriviRegRapp(codrapp As String, ragsoc As String, piva As String, indirizzo As String, città As String, tel As String, email As String)
        Esegui("INSERT INTO RegistrazioniRapp(codrapp, ragsoc, piva, indirizzo, citta, tel, email) VALUES(@p0, @p1, @p2, @p3, @p4, @p5, @p6)", Testo(codrapp), Testo(ragsoc), Testo(piva), Testo(indirizzo), Testo(città), Testo(tel), Testo(email))
    End Sub

    <WebMethod(), SoapDocumentMethod(W & "AggiornaRegRapp", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Sub AggiornaRegRapp(codrapp As String, ragsoc As String, piva As String, indirizzo As String, città As String, tel As String, email As String, id As String)
        Esegui("UPDATE RegistrazioniRapp SET codrapp=@p0, ragsoc=@p1, piva=@p2, indirizzo=@p3, citta=@p4, tel=@p5, email=@p6 WHERE ID=@p7", Testo(codrapp), Testo(ragsoc), Testo(piva), Testo(indirizzo), Testo(città), Testo(tel), Testo(email), id)
    End Sub
#End Region

#Region "Community"
    ''' <summary>Topics of one language and software, newest first; category "0" means all.</summary>
    <WebMethod()>
    Public Function SocialLeggiPrimoLivello(idLingua As String, idcategoria As String, idSoftware As String) As DataSet
        Return Leggi("SELECT id, oggetto, messaggio, soggettoPostante, idCategoria FROM SocialPrimoLivello WHERE idLingua=@p0 AND (@p1='0' OR idCategoria=@p1) AND idSoftware=@p2 ORDER BY id DESC", idLingua, idcategoria, idSoftware)
    End Function

    ''' <summary>The vendor's gallery, newest first.</summary>
    <WebMethod(), SoapDocumentMethod(W & "SocialLeggiGallery", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function SocialLeggiGallery() As DataSet
        Return Leggi("SELECT titolo, link FROM SocialGallery ORDER BY id DESC")
    End Function

    <WebMethod(), SoapDocumentMethod(W & "SocialLeggiSecondoLivello", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Function SocialLeggiSecondoLivello(idPrimoLivello As String) As DataSet
        Return Leggi("SELECT p.idCategoria, r.soggettoPostante, r.messaggio FROM SocialSecondoLivello r JOIN SocialPrimoLivello p ON p.id=r.idPrimoLivello WHERE r.idPrimoLivello=@p0 ORDER BY r.id", idPrimoLivello)
    End Function

    <WebMethod(), SoapDocumentMethod(W & "SocialScriviArgomentoPrimoLivello", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Sub SocialScriviArgomentoPrimoLivello(messaggio As String, oggetto As String, idCategoria As String, soggettoPostante As String, idLingua As String, idSoftware As String)
        Esegui("INSERT INTO SocialPrimoLivello(oggetto, messaggio, soggettoPostante, idCategoria, idLingua, idSoftware) VALUES(@p0, @p1, @p2, @p3, @p4, @p5)", Testo(oggetto), Testo(messaggio), soggettoPostante, idCategoria, idLingua, idSoftware)
    End Sub

    <WebMethod(), SoapDocumentMethod(W & "SocialScriviArgomentoSecondoLivello", RequestNamespace:=W, ResponseNamespace:=W)>
    Public Sub SocialScriviArgomentoSecondoLivello(messaggio As String, soggettoPostante As String, idPrimoLivello As String)
        If CLng(Valore("SELECT count(*) FROM SocialPrimoLivello WHERE id=@p0", idPrimoLivello)) = 0 Then Throw New ArgumentException("discussione inesistente: " & idPrimoLivello)
        Esegui("INSERT INTO SocialSecondoLivello(idPrimoLivello, messaggio, soggettoPostante) VALUES(@p0, @p1, @p2)", idPrimoLivello, Testo(messaggio), soggettoPostante)
    End Sub
#End Region

End Class
