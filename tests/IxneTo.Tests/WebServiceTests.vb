Imports Mono.Data.Sqlite

''' <summary>
''' Starts the stand-in of the vendor's server (stubs/CalvoDorService) on the port of the program's
''' service URL, with a fresh data folder, and stops it at the end.
''' </summary>
Public Class ServizioCalvoDor
    Implements IDisposable

    Public ReadOnly Dati As String = Path.Combine(Path.GetTempPath(), "calvodor-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _host As Process

    Public Sub New()
        Dim cartella = AppDomain.CurrentDomain.BaseDirectory
        Dim exe = ""
        Do Until File.Exists(exe)
            cartella = Path.GetDirectoryName(cartella.TrimEnd(Path.DirectorySeparatorChar))
            exe = Path.Combine(cartella, "stubs", "CalvoDorService", "bin", "CalvoDorService.exe")
        Loop
        Dim porta = New Uri(IxneTo.My.MySettings.Default.IxneTo_CalvoDor_Service).Port
        _host = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Dati & """ " & porta) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        If _host.StandardOutput.ReadLine() <> "pronto" Then Throw New InvalidOperationException("Il servizio non è partito")
    End Sub

    ''' <summary>A query on the stand-in's store, values bound to @p0, @p1, ...</summary>
    Public Function Archivio(sql As String, ParamArray valori As Object()) As DataTable
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Dati, "CalvoDor.db3")), cmd As New SqliteCommand(sql, c)
            For i = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Dim t As New DataTable()
            c.Open()
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _host.Kill()
        _host.WaitForExit()
        Directory.Delete(Dati, True)
    End Sub
End Class

''' <summary>
''' The program's client of the vendor's web service, its SMS senders and the mail relay, against
''' the stand-in.
''' </summary>
Public Class WebServiceTests
    Implements IClassFixture(Of ServizioCalvoDor)

    Private ReadOnly servizio As ServizioCalvoDor

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        GatewaySMS.LogInviiTxt._path = Path.Combine(s.Dati, "logInviiTxt.txt")
    End Sub

    <Fact>
    Public Sub PrenotazioneOnlineRestaInAttesaFinchéNonÈGestita()
        WebService._WebS.ScriviPrenotazioneOffline("3331234567", 5, "Manicure", "10:00-11:00", "01234567890", New Date(2025, 3, 1), "t")

        Dim attesa = WebService._WebS.restituisciPrenotazioni("01234567890", "t").Tables(0).Select("gestito='False'")
        Assert.Single(attesa)
        Assert.Equal("Manicure", attesa(0)("trattamentoText"))
        Assert.Equal(New Date(2025, 3, 1), attesa(0)("data"))

        WebService._WebS.setAppuntamentoGestito(attesa(0)("id"), True, "t")
        Dim dt = WebService._WebS.restituisciPrenotazioni("01234567890", "t").Tables(0)
        Assert.Empty(dt.Select("gestito='False'"))
        Assert.Single(dt.Select("gestito='True'"))
    End Sub

    <Fact>
    Public Sub DiscussioneDellaCommunitySiRileggeConLaRisposta()
        WebService._WebS.SocialScriviArgomentoPrimoLivello("Quale olio per i massaggi?", "Oli", "1", "Centro Aurora (Roma)", "1", "8")
        Dim argomento = WebService._WebS.SocialLeggiPrimoLivello("1", "0", "8").Tables(0).Select("oggetto='Oli'").Single()
        Assert.Equal("Quale olio per i massaggi?", argomento("messaggio"))

        WebService._WebS.SocialScriviArgomentoSecondoLivello("Mandorle dolci", "Centro Iris (Pisa)", argomento("id"))
        Dim risposta = WebService._WebS.SocialLeggiSecondoLivello(argomento("id")).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Mandorle dolci", risposta("messaggio"))
        Assert.Equal("Centro Iris (Pisa)", risposta("soggettoPostante"))
    End Sub

    <Fact>
    Public Sub LaMailArrivaAlServerSmtpIndicato()
        WebService._WebS.InviaMail("centro@prova.example", "cliente@prova.example", "Promemoria appuntamento", "<p>A domani</p>", "127.0.0.1", "2525", False, "centro@prova.example", "segreta")

        Dim mail = Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(AddressOf File.ReadAllText).Single(Function(m) m.Contains("Subject: Promemoria appuntamento"))
        Assert.Contains("cliente@prova.example", mail)
    End Sub

    <Fact>
    Public Sub SmsSkebbyInviatoScalaIlCreditoLettoDalProgramma()
        servizio.Archivio("INSERT INTO AccountSkebby(piva, username, password, basic_sms) VALUES(@p0, @p1, @p2, 5)", "01234567890", "aurora", "segreta")
        ModuloImpostazioni.TipoSMS = 2

        Assert.True(GatewaySMS.UniversalSend.Skebby.sendSkebbySMS("A domani alle 10", "333-123.4567", "aurora", "segreta"))
        Dim inviato = servizio.Archivio("SELECT destinatario, testo FROM SmsInviati WHERE canale='skebby'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("393331234567", inviato("destinatario"))
        Assert.Equal("A domani alle 10", inviato("testo"))

        GatewaySMS.UniversalSend.Skebby.usrSkebby = "aurora" : GatewaySMS.UniversalSend.Skebby.pswSkebby = "segreta"
        Assert.True(GatewaySMS.UniversalSend.Skebby.CheckCreditoRuntime(4))
        Assert.False(GatewaySMS.UniversalSend.Skebby.CheckCreditoRuntime(5))

        ' Refused by the gateway: the sender reports failure and nothing goes out.
        Assert.False(GatewaySMS.UniversalSend.Skebby.sendSkebbySMS("A domani", "3330000000", "aurora", "sbagliata"))
        Assert.Equal(1, servizio.Archivio("SELECT id FROM SmsInviati WHERE canale='skebby'").Rows.Count)
    End Sub

    <Fact>
    Public Sub SmsDalTelefonoSullaReteLocale()
        Assert.True(GatewaySMS.CheckGatewayIsActive("127.0.0.1"))
        Assert.True(GatewaySMS.SendSMS("Buon compleanno Anna", "3331234567", "127.0.0.1"))

        Dim inviato = servizio.Archivio("SELECT destinatario, testo FROM SmsInviati WHERE canale='gateway'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("3331234567", inviato("destinatario"))
        Assert.Equal("Buon compleanno Anna", inviato("testo"))
    End Sub
End Class
