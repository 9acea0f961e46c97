' Stands in for the vendor's web server: hosts this folder as an ASP.NET site (Service.asmx) on
' 127.0.0.1:8095 and answers there the connectivity probe, the Skebby SMS API and the downloads
' (files under the data folder's update\); the LAN phone SMS gateway on 127.0.0.1:43186; the SMTP
' server on 127.0.0.1:2525. Start: CalvoDorService.exe [data folder [port]]; the data folder is by
' default dati\ beside bin\, the port 8095.
Imports System.Net
Imports System.Web
Imports System.Web.Hosting

''' <summary>One HTTP request handed to ASP.NET, its answer kept in memory.</summary>
Public Class Richiesta
    Inherits SimpleWorkerRequest
    Private ReadOnly _verbo As String, _intestazioni As Specialized.NameValueCollection, _corpo As Byte()
    Public Stato As Integer = 200, Tipo As String, Uscita As New IO.MemoryStream, Fine As New Threading.ManualResetEvent(False)

    Public Sub New(percorso As String, query As String, verbo As String, intestazioni As Specialized.NameValueCollection, corpo As Byte())
        MyBase.New(percorso.TrimStart("/"c), query, New IO.StringWriter())
        _verbo = verbo : _intestazioni = intestazioni : _corpo = corpo
    End Sub
    Public Overrides Function GetHttpVerbName() As String
        Return _verbo
    End Function
    Public Overrides Function GetKnownRequestHeader(index As Integer) As String
        Return _intestazioni(GetKnownRequestHeaderName(index))
    End Function
    Public Overrides Function GetUnknownRequestHeader(name As String) As String
        Return _intestazioni(name)
    End Function
    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return _corpo
    End Function
    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function
    Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
        Stato = statusCode
    End Sub
    Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
        ' Only Content-Type is kept and the status text is dropped too, so any other header
        ' ASP.NET puts on the response, cookies among them, never reaches the client, unlike a
        ' site hosted by IIS, which sends them all.
        If index = HeaderContentType Then Tipo = value
    End Sub
    Public Overrides Sub SendResponseFromMemory(data As Byte(), length As Integer)
        Uscita.Write(data, 0, length)
    End Sub
    Public Overrides Sub EndOfRequest()
        Fine.Set()
    End Sub
End Class

''' <summary>Lives in the site's AppDomain and runs the requests there.</summary>
Public Class Ospite
    Inherits MarshalByRefObject
    Public Function Elabora(percorso As String, query As String, verbo As String, intestazioni As Specialized.NameValueCollection, corpo As Byte(), ByRef stato As Integer, ByRef tipo As String) As Byte()
        Dim r As New Richiesta(percorso, query, verbo, intestazioni, corpo)
        HttpRuntime.ProcessRequest(r)
        r.Fine.WaitOne(60000)
        stato = r.Stato : tipo = r.Tipo
        Return r.Uscita.ToArray()
    End Function
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function
End Class

Module Programma
    Sub Main(args As String())
        Dim sito = IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(GetType(Programma).Assembly.Location))
        Dim dati = IO.Path.GetFullPath(If(args.Length > 0, args(0), IO.Path.Combine(sito, "dati")))
        IO.Directory.CreateDirectory(IO.Path.Combine(dati, "posta"))
        Environment.SetEnvironmentVariable("CALVODOR_DATI", dati)
        Dim porta = If(args.Length > 1, args(1), "8095")
        Archivio.Prepara(porta)
        PostaSmtp.Avvia(2525, IO.Path.Combine(dati, "posta"))
        Dim ospite = CType(ApplicationHost.CreateApplicationHost(GetType(Ospite), "/", sito), Ospite)
        Dim l As New HttpListener()
        l.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        l.Prefixes.Add("http://127.0.0.1:43186/")
        l.Start()
        Console.WriteLine("pronto")
        Do
            Dim ctx = l.GetContext()
            Try
                Dim corpo As New IO.MemoryStream
                ctx.Request.InputStream.CopyTo(corpo)
                Dim percorso = ctx.Request.Url.AbsolutePath, stato = 200, tipo = "text/plain", b As Byte()
                If ctx.Request.Url.Port = 43186 Then
                    b = Text.Encoding.UTF8.GetBytes(Sms.Gateway(ctx.Request.QueryString))
                ElseIf percorso = "/generate_204" Then
                    stato = 204 : b = {}
                ElseIf percorso = Sms.PercorsoSkebby Then
                    b = Text.Encoding.UTF8.GetBytes(Sms.Skebby(Text.Encoding.UTF8.GetString(corpo.ToArray())))
                ElseIf percorso.StartsWith("/update/") Then
                    Dim file = IO.Path.Combine(dati, Uri.UnescapeDataString(percorso.Substring(1)))
                    If IO.File.Exists(file) Then b = IO.File.ReadAllBytes(file) : tipo = "application/octet-stream" Else stato = 404 : b = {}
                Else
                    b = ospite.Elabora(percorso, ctx.Request.Url.Query.TrimStart("?"c), ctx.Request.HttpMethod, ctx.Request.Headers, corpo.ToArray(), stato, tipo)
                End If
                ctx.Response.StatusCode = stato
                If tipo IsNot Nothing Then ctx.Response.ContentType = tipo
                ctx.Response.ContentLength64 = b.Length
                ctx.Response.OutputStream.Write(b, 0, b.Length)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub
End Module
