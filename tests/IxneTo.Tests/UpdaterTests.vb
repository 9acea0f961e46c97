Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Web.Services.Protocols
Imports Updater_IxneTo.CalvoDor

''' <summary>
''' The updater's client of the web service, against a SOAP answer served on 127.0.0.1 by the test.
''' </summary>
Public Class UpdaterTests

    ''' <summary>Answers one request with the given status and body; hands back what it received.</summary>
    Private Shared Function Servi(stato As Integer, corpo As String, ByRef url As String) As Func(Of String)
        ' Next excludes its upper bound, so the port lies between 20000 and 39999; each call draws
        ' its own.
        Dim porta = New Random().Next(20000, 40000)
        Dim listener As New HttpListener()
        url = "http://127.0.0.1:" & porta & "/Service.asmx"
        ' The prefix ends in a slash as HttpListener requires and covers every path on the port,
        ' so the client's request to /Service.asmx reaches it.
        listener.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        listener.Start()
        Dim ricevuto As String = Nothing
        ' The thread serves one request only: GetContext blocks until the proxy posts, so the
        ' listener is started first and the service call runs on the test's own thread.
        Dim t As New Thread(Sub()
                                Dim ctx = listener.GetContext()
                                Using r As New IO.StreamReader(ctx.Request.InputStream)
                                    ' What was received is kept as the SOAPAction header, a line
                                    ' feed, then the whole envelope, so one Contains can check
                                    ' either part.
                                    ricevuto = ctx.Request.Headers("SOAPAction") & vbLf & r.ReadToEnd()
                                End Using
                                Dim b = Encoding.UTF8.GetBytes(corpo)
                                ctx.Response.StatusCode = stato
                                ctx.Response.ContentType = "text/xml; charset=utf-8"
                                ctx.Response.ContentLength64 = b.Length
                                ctx.Response.OutputStream.Write(b, 0, b.Length)
                                ctx.Response.Close()
                            End Sub)
        t.Start()
        ' The returned function waits up to five seconds for the thread; if it has not finished,
        ' it returns whatever was captured by then, possibly Nothing.
        Return Function()
                   t.Join(5000)
                   Return ricevuto
               End Function
    End Function

    ''' <summary>
    ''' Each test fills {0} with the Body's content through String.Format.
    ''' </summary>
    Private Const Busta As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>{0}</soap:Body></soap:Envelope>"

    <Fact>
    Public Sub LeggeLUltimaVersioneDalServizio()
        Dim url As String = Nothing
        Dim richiesta = Servi(200, String.Format(Busta, "<LeggiUltimaVersioneSoftwareResponse xmlns=""http://prinoro.org/""><LeggiUltimaVersioneSoftwareResult>2.4.1.0</LeggiUltimaVersioneSoftwareResult></LeggiUltimaVersioneSoftwareResponse>"), url)
        Dim ws As New Service With {.Url = url}

        Assert.Equal("2.4.1.0", ws.LeggiUltimaVersioneSoftware("8"))
        Dim inviato = richiesta()
        Assert.Contains("http://prinoro.org/LeggiUltimaVersioneSoftware", inviato)
        Assert.Contains("<idSoftware>8</idSoftware>", inviato)
    End Sub

    <Fact>
    Public Sub UnErroreDelServizioArrivaComeSoapException()
        Dim url As String = Nothing
        ' The returned reader is dropped: this test checks only the fault, which the server sends
        ' with status 500.
        Servi(500, String.Format(Busta, "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>software sconosciuto</faultstring></soap:Fault>"), url)
        Dim ws As New Service With {.Url = url}

        Dim ex = Assert.ThrowsAny(Of SoapException)(Function() ws.LeggiUltimaVersioneSoftware("99"))
        Assert.Contains("software sconosciuto", ex.Message)
    End Sub
End Class
