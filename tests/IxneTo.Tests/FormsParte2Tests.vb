Imports System.Data.SqlServerCe
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Reminder and birthday settings, coupon sending and promotion deletion, each through its form on
''' a fresh database.
''' </summary>
<Collection("Programma")>
Public Class FormsParte2Tests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test opens its own fresh database here.
    ''' The shared client, promotion and appointment tables are set to Nothing so that no test
    ''' starts with tables filled from an earlier test's database.
    ''' </summary>
    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtPromoPublic = Nothing : dtPublic._dtAppPublic = Nothing
    End Sub

    ''' <summary>
    ''' The client gets the logged user's centre, a fixed phone number and the given e-mail, which
    ''' may be empty. RecuparaIdentity must run right after the insert, before anything else is
    ''' added, so that it returns this client's ID.
    ''' </summary>
    Private Shared Function NuovoCliente(nome As String, cognome As String, nascita As Date, email As String) As Integer
        Dim c As New Cliente(nome, cognome, nascita, "", "F", "", "", "", "3331112222", "", email, "", "", "", "", "", "", "", ModuloAccesso.CentroUtente)
        c.addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    <Fact>
    Public Sub IPromemoriaSalvatiSonoQuelliCheLInvioAutomaticoRilegge()
        ' Show runs the form's load first, so the values set below replace what the form loaded
        ' rather than being overwritten by it.
        Using f As New Promemoria_appuntamento
            f.Show()
            f.AttivoCheckBox.Checked = True
            f.TextBox1.Text = "Ciao [Nome], ti aspettiamo: [ListaApp]"
            f.fasciaRadio.Checked = True
            f.DalleUpDown.Value = 10
            f.AlleUpDown.Value = 18
            ' Items 0 to 4 are checked and items 5 and 6 are not. The asserts below expect Monday
            ' on and Saturday and Sunday off, so the list has to start with Monday.
            For i = 0 To 6
                f.GiorniList.SetItemChecked(i, i < 5)
            Next
            f.Salva()
        End Using
        ' The globals are set to values that differ from the saved ones (off, empty, 0, continuo,
        ' Nothing). The asserts can then pass only if CaricaDatiImpostazioni really reads the
        ' saved row back.
        RemAppAct = False : RemAppText = "" : _promemoriaDalle = 0 : _promemoriaAlle = 0
        _tipoInvioPromemoria = Promemoria_appuntamento.TipoPromemoria.continuo
        _giorniAbilitatiPromemoriaApp = Nothing
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))

        Assert.True(RemAppAct)
        Assert.Equal("Ciao [Nome], ti aspettiamo: [ListaApp]", RemAppText)
        Assert.Equal(Promemoria_appuntamento.TipoPromemoria.fasciaOraria, _tipoInvioPromemoria)
        Assert.Equal({10, 18}, {_promemoriaDalle, _promemoriaAlle})
        Assert.True(PromemoriaAppuntamenti.GiornoDellaSettimana.canSendMemoToday(DayOfWeek.Monday))
        Assert.False(PromemoriaAppuntamenti.GiornoDellaSettimana.canSendMemoToday(DayOfWeek.Saturday))
        Assert.False(PromemoriaAppuntamenti.GiornoDellaSettimana.canSendMemoToday(DayOfWeek.Sunday))
        ' The expected first day is tomorrow, moved past any weekend day. For example, when today
        ' is Friday, Saturday and Sunday are skipped and the answer is Monday.
        Dim primo = Today.AddDays(1)
        Do While primo.DayOfWeek = DayOfWeek.Saturday OrElse primo.DayOfWeek = DayOfWeek.Sunday
            primo = primo.AddDays(1)
        Loop
        Assert.Equal(primo, PromemoriaAppuntamenti.GiornoDellaSettimana.getFirstDayAvailable().Value)
    End Sub

    <Fact>
    Public Sub ICompleanniSalvatiScelgonoIClientiDelGiornoGiusto()
        ' Leap years of birth, so that a 29 February is a valid date.
        Dim fra3 = Today.AddDays(3)
        NuovoCliente("Anna", "Rossi", New Date(1980, Today.Month, Today.Day), "")
        NuovoCliente("Bea", "Verdi", New Date(1984, fra3.Month, fra3.Day), "")
        Using f As New Compleanni
            f.Show()
            ' The lambda reads the grid's DataSource each time it is called. After each Salva it
            ' therefore sees the table the form has just reloaded.
            Dim cognomi = Function() CType(f.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Cognome")))
            ' A reminder three days ahead lists the birthdays of that day.
            f.promemoriaRadio.Checked = True
            f.GiorniUpDown.Value = 3
            f.Salva()
            ' Saving the reminder mode with 3 days ahead sets both the default sending choice and
            ' the days-before setting to 3.
            Assert.Equal({3, 3}, {InvioDefault, _giorniprimacomplex})
            Assert.Equal(fra3, f.DateTimePicker1.Value.Date)
            Assert.Equal({"Verdi"}, cognomi())
            ' Greetings sent by SMS go to today's birthdays, whatever the days ahead.
            f.smsRadio.Checked = True
            f.Salva()
            ' Switching to SMS changes the default choice to 1. The list then goes back to today's
            ' birthday (Rossi) even though GiorniUpDown still holds 3.
            Assert.Equal(1, InvioDefault)
            Assert.Equal({"Rossi"}, cognomi())
        End Using
    End Sub

    <Fact>
    Public Sub IlCouponInviatoERegistratoPerOgniClienteScelto()
        ' The listener thread and the test thread share this list of request bodies, so every Add
        ' is made under SyncLock.
        Dim inviate As New List(Of String)
        Dim listener As New HttpListener()
        ' Random.Next leaves out its upper bound, so the port falls between 20000 and 39999. The
        ' random choice makes a clash with a port already in use less likely.
        Dim porta = New Random().Next(20000, 40000)
        listener.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        listener.Start()
        ' GetContext blocks until a request arrives. The thread stores the body and answers every
        ' call with the same SOAP InviaMailResponse. The loop ends when GetContext throws
        ' HttpListenerException, which happens once listener.Stop runs in Finally. IsBackground
        ' keeps the thread from holding the test process open.
        Dim servizio As New Thread(Sub()
                                       Try
                                           Do
                                               Dim ctx = listener.GetContext()
                                               Using r As New IO.StreamReader(ctx.Request.InputStream)
                                                   SyncLock inviate
                                                       inviate.Add(r.ReadToEnd())
                                                   End SyncLock
                                               End Using
                                               Dim b = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><InviaMailResponse xmlns=""http://webservice.example/"" /></soap:Body></soap:Envelope>")
                                               ctx.Response.ContentType = "text/xml; charset=utf-8"
                                               ctx.Response.OutputStream.Write(b, 0, b.Length)
                                               ctx.Response.Close()
                                           Loop
                                       Catch ex As HttpListenerException
                                       End Try
                                   End Sub) With {.IsBackground = True}
        servizio.Start()
        ' The real service URL is kept here so that Finally can put it back even if an assert
        ' fails.
        Dim urlServizio = WebService._WebS.Url
        Try
            WebService._WebS.Url = "http://127.0.0.1:" & porta & "/Service.asmx"
            MailComp = "centro@example.it" : PassComp = "x" : SMTPServerComp = "127.0.0.1" : SMTPPortComp = "25"
            ' The clients keep their own choice 3, so the centre's default channel (e-mail) applies.
            InvioDefault = 2
            couponText = "Ciao [Nome], uno sconto per te!"
            couponOgg = "Un regalo da [Nome centro]"
            ' All three clients are saved, but only Anna and Carla are ticked below. Bea stays as
            ' the one client who must not receive the coupon.
            Dim anna = NuovoCliente("Anna", "Rossi", New Date(1900, 1, 1), "anna@example.it")
            NuovoCliente("Bea", "Verdi", New Date(1900, 1, 1), "bea@example.it")
            Dim carla = NuovoCliente("Carla", "Neri", New Date(1900, 1, 1), "carla@example.it")
            Dim c As New Coupon With {.Nome = "Estate", .Codice = "EST024", .sconto = 15, .SempreValido = True, .dal = Today, .al = Today, .spesaMinima = 0}
            c.Save()

            Using f As New InvioCoupon
                f.Show()
                ' The coupon saved just above is selected by its identity, read before the form
                ' inserts anything.
                f.CouponCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Coupon")
                For Each row As DataGridViewRow In f.DataGridView1.Rows
                    Dim id = CInt(row.Cells("ID").Value)
                    row.Cells("Check").Value = (id = anna OrElse id = carla)
                Next
                Assert.Equal(2, f.Invia())
            End Using

            Dim log = New LogInvii().dtInvii(LogInvii.ModuloLogInvii.coupon).Rows.Cast(Of DataRow)
            ' The addresses are sorted first, so the order in which the form sends them does not
            ' matter.
            Assert.Equal({"anna@example.it", "carla@example.it"}, log.Select(Function(r) CStr(r("dest"))).OrderBy(Function(s) s))
            ' Each request body must contain the coupon code, and exactly two requests must
            ' arrive, one for each ticked client.
            Assert.All(inviate, Sub(corpo) Assert.Contains("EST024", corpo))
            Assert.Equal(2, inviate.Count)
        Finally
            WebService._WebS.Url = urlServizio
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub LaPromozioneEliminataSparisceDaScegliPromo()
        Call New Promo("Estate", "", Today, Today, 50D, True, ModuloAccesso.CentroUtente).AggiungiPromo()
        ' Each identity is read straight after its own insert, so estate and inverno hold the IDs
        ' of the two promotions.
        Dim estate = ModuloAccesso.RecuparaIdentity("Promo")
        Call New Promo("Inverno", "", Today, Today, 80D, True, ModuloAccesso.CentroUtente).AggiungiPromo()
        Dim inverno = ModuloAccesso.RecuparaIdentity("Promo")
        Using f As New VisualizzaPromo
            f.Show()
            Assert.Equal(2, f.DataGridView1.Rows.Count)
            f.Elimina(estate)
            Assert.Equal(1, f.DataGridView1.Rows.Count)
        End Using
        Using s As New ScegliPromo
            s.Show()
            ' The row for adding a new entry is filtered out. It has no ID, and it would add one
            ' more element to the list.
            Dim ids = s.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells("ID").Value))
            Assert.Equal({inverno}, ids)
        End Using
    End Sub
End Class
