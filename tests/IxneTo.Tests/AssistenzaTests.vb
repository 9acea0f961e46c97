Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Help and vendor: the community forum, the support request, the suggestions, About, the vendor's
''' news, and in the settings the tests of the mail server and of the phone SMS gateway and the SMS
''' account's credit, driven from the admin's main window against the vendor-service stand-in, for a
''' centre whose name and VAT number are filled in.
''' </summary>
<Collection("Programma")>
Public Class AssistenzaTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    Private ReadOnly servizio As ServizioCalvoDor
    Private ReadOnly esci As Action
    ''' <summary>
    ''' The settings, the SMS log path and the gateway values are saved here, since the constructor
    ''' and the tests change them and Dispose puts them back.
    ''' </summary>
    Private ReadOnly nomePrima As String = ModuloImpostazioni.NomeCliente
    Private ReadOnly pivaPrima As String = ModuloImpostazioni.PIVA
    Private ReadOnly logSmsPrima As String = GatewaySMS.LogInviiTxt._path
    ''' <summary>
    ''' The gateway flag and its IP are kept as objects in one array: element 0 is the flag, element
    ''' 1 is the IP.
    ''' </summary>
    Private ReadOnly gatewayPrima As Object() = {ModuloImpostazioni.smsGatewayActive, ModuloImpostazioni.GatewaySmsIP}

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        ' For each test, the SMS log points into the service's data folder.
        GatewaySMS.LogInviiTxt._path = Path.Combine(s.Dati, "logInviiTxt.txt")
        TestDb.Apri()
        ' `TestDb.Apri` must come first, because `Anagrafica` writes through `ModuloAccesso.Conn`.
        ' The name and VAT number are written before `AccediAdmin`, so the login reads them
        ' already filled in.
        Anagrafica("Centro Aurora")
        ' The main window isn't opened here; every test calls `Schermi.ApriHome` itself, and one
        ' of them first puts news in the archive.
        esci = Schermi.AccediAdmin(home:=False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        ModuloImpostazioni.NomeCliente = nomePrima
        ModuloImpostazioni.PIVA = pivaPrima
        GatewaySMS.LogInviiTxt._path = logSmsPrima
        ModuloImpostazioni.smsGatewayActive = gatewayPrima(0) : ModuloImpostazioni.GatewaySmsIP = gatewayPrima(1)
    End Sub

    ''' <summary>The centre's name and VAT number, as the first login's form and the settings save them.</summary>
    Private Shared Sub Anagrafica(nome As String)
        ' The `UPDATE` has no `WHERE`, so every row of `Impostazioni` gets the name and the fixed
        ' VAT number. The command uses its own connection built from the program's connection
        ' string, opened and closed around the write.
        Using cmd As New SqlCeCommand("UPDATE Impostazioni SET Nome=@nome, PIVA=@piva", New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@nome", nome)
            cmd.Parameters.AddWithValue("@piva", "01234567890")
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
    End Sub

    ''' <summary>The mail the stand-in's SMTP server received with the given subject.</summary>
    Private Function Mail(oggetto As String) As String
        ' Every file in the `posta` folder is read, and the one containing `"Subject: "` plus the
        ' subject is kept. `SingleOrDefault` gives Nothing when none matches and throws when two
        ' do, so a duplicate mail fails the test.
        Return Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(AddressOf File.ReadAllText).SingleOrDefault(Function(m) m.Contains("Subject: " & oggetto))
    End Function

    ''' <summary>A choice in a combo as the user makes it: the item, then the committed event.</summary>
    Private Shared Sub Scegli(combo As ComboBox, indice As Integer)
        ' Setting `SelectedIndex` from code doesn't raise `SelectionChangeCommitted`, which
        ' WinForms raises only for user choices. The handler is therefore reached by calling
        ' `OnSelectionChangeCommitted` through `Schermi.Evento`.
        combo.SelectedIndex = indice
        Schermi.Evento(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub DiscussioneDellaCommunityPubblicataLettaERisposta()
        Schermi.ApriHome()
        Progetto.Forms.Home.socialCommunityTool.PerformClick()
        Dim c = Progetto.Forms.Community
        Scegli(c.ComboBox2, 0)
        Scegli(c.ComboBox1, 7)
        c.Button1.PerformClick()
        Dim nuova = Progetto.Forms.AggiungiDiscussione
        nuova.ComboBox1.SelectedIndex = 1
        nuova.OggTextBox.Text = "Oli"
        nuova.MexTextBox.Text = "Quale olio per i massaggi?"
        nuova.Button1.PerformClick()
        ' Publishing the discussion closes its form.
        Assert.True(nuova.IsDisposed)
        Dim righe = c.DataGridView1.Rows.Cast(Of DataGridViewRow)
        Assert.Equal({"Oli"}, righe.Select(Function(r) CStr(r.Cells("oggetto").Value)))
        ' The poster shown is the centre name written by `Anagrafica`, followed by empty
        ' parentheses.
        Assert.Equal("Centro Aurora ()", CStr(righe(0).Cells("soggettoPostante").Value))
        ' Another category shows none of it.
        Scegli(c.ComboBox1, 0)
        Assert.Equal(0, c.DataGridView1.Rows.Count)
        Scegli(c.ComboBox1, 1)

        ' This clicks the `Dettaglio` cell of the first row, the discussion just published.
        Schermi.Clic(c.DataGridView1, "Dettaglio", 0)
        Dim discussione = Progetto.Forms.RispondiDiscussione
        Assert.Equal("Quale olio per i massaggi?", discussione.MexLabel.Text)
        discussione.Button1.PerformClick()
        Dim risposta = Progetto.Forms.Risposta
        risposta.TextBox1.Text = "Mandorle dolci, l'ideale"
        Using New Messaggi()
            risposta.Button1.PerformClick()
        End Using
        Assert.Equal({"Mandorle dolci, l'ideale"}, discussione.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("messaggio").Value)))
    End Sub

    <Fact>
    Public Sub SenzaIlNomeDelCentroNonSiScriveNellaCommunity()
        ' xUnit builds a new instance per test, so this empty name overrides the constructor's
        ' name for this test only.
        Anagrafica("")
        Schermi.ApriHome()
        Progetto.Forms.Home.socialCommunityTool.PerformClick()
        ' The message about the centre's data is answered No, after which no form for a new
        ' discussion may be open.
        Using m As New Messaggi(DialogResult.No)
            Progetto.Forms.Community.Button1.PerformClick()
            Assert.True(m.Contiene("anagrafica"))
        End Using
        Assert.False(Application.OpenForms.OfType(Of AggiungiDiscussione).Any())
    End Sub

    <Fact>
    Public Sub RichiestaDiAssistenzaConLaFunzioneScelta()
        Schermi.ApriHome()
        Progetto.Forms.Home.AssistenzaToolStripMenuItem.PerformClick()
        ' Pending window messages are processed, so the forms opened by the menu click are shown
        ' before their state is read.
        Application.DoEvents()
        Dim f = Progetto.Forms.Assistenza
        Dim funzioni = Progetto.Forms.FunzioniAttivabili
        Assert.True(funzioni.Visible)
        ' Clicking row 16 of the list of functions fills the request's reason with that row's
        ' text.
        Schermi.Evento(funzioni.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, 16))
        Assert.Equal("Altra funzione diversa dalle precedenti", f.MotivoText.Text)
        Assert.Equal("Centro Aurora", f.NomeText.Text)
        Using m As New Messaggi()
            ' With the reason set but no description, the send is refused and the form stays open.
            f.InviaButton.PerformClick()
            Assert.True(m.Contiene("indicare il motivo e la descrizione"))
            Assert.False(f.IsDisposed)
            f.DescrizioneText.Text = "Vorrei gestire le sale"
            f.TelefonoText.Text = "061234567"
            f.InviaButton.PerformClick()
            Assert.True(m.Contiene("Richiesta inviata"))
        End Using
        ' A successful send closes both the request and the list of functions.
        Assert.True(f.IsDisposed)
        Assert.False(funzioni.Visible)
        Dim posta = Mail("Richiesta di assistenza: Altra funzione diversa dalle precedenti")
        Assert.Contains("To: info@centroassistenza.example", posta)
        Assert.Contains("061234567", posta)
    End Sub

    <Fact>
    Public Sub SuggerimentoInviatoAlFornitore()
        Schermi.ApriHome()
        Progetto.Forms.Home.AiutaciAMigliorareToolStripMenuItem1.PerformClick()
        Dim f = Progetto.Forms.AiutaciAMigliorare
        Using m As New Messaggi()
            f.InviaButton.PerformClick()
            Assert.True(m.Contiene("scrivere il suggerimento"))
            f.TextBox1.Text = "Un calendario mensile"
            f.InviaButton.PerformClick()
            Assert.True(m.Contiene("inviato"))
        End Using
        Assert.True(f.IsDisposed)
        Dim posta = Mail("Suggerimento per migliorare IxneTo")
        Assert.Contains("To: info@centroassistenza.example", posta)
        Assert.Contains("Un calendario mensile", posta)
    End Sub

    <Fact>
    Public Sub InformazioniSulProgrammaESulLicenziatario()
        Schermi.ApriHome()
        Progetto.Forms.Home.AboutToolStripMenuItem.PerformClick()
        Dim f = Progetto.Forms.About
        Assert.Equal("Versione " & GetType(Home).Assembly.GetName().Version.ToString(), f.VersioneLabel.Text)
        Assert.Equal("Licenziatario: Centro Aurora - P.IVA 01234567890", f.LicenzaLabel.Text)
    End Sub

    <Fact>
    Public Sub LeNotizieDelFornitoreSiApronoConLaFinestraPrincipale()
        ' The two news items share the date bound to `@p0` and differ in `lingua`, and only the
        ' row with `lingua` 'it' is expected in the list.
        servizio.Archivio("INSERT INTO Notifiche(Data, Notifica, Url, lingua, idSoftware) VALUES(@p0, 'Nuovo modulo prenotazioni', 'https://example.org/n', 'it', '8')", New Date(2025, 3, 1))
        servizio.Archivio("INSERT INTO Notifiche(Data, Notifica, Url, lingua, idSoftware) VALUES(@p0, 'New booking module', '', 'en', '8')", New Date(2025, 3, 1))
        Schermi.ApriHome()
        Dim f = Progetto.Forms.NotifyArea
        Assert.True(f.Visible)
        Assert.False(f.Panel1.Visible)
        Assert.Equal({"Nuovo modulo prenotazioni"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    ''' <summary>Opens the settings from the main window and works in them while they are open.</summary>
    Private Shared Sub NelleImpostazioni(azione As Action(Of Impostazioni))
        ' An assertion failing inside the settings is captured, not thrown. `f.Close` runs after
        ' the catch, so the window closes even on failure. Once the click and the `Using` have
        ' finished, `errore?.Throw` rethrows with the original stack trace.
        Dim errore As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using Schermi.AllApertura(Of Impostazioni)(Sub(f)
                                                      Try
                                                          ' The controls these tests use are on the SMS and
                                                          ' mail tab, which is selected first.
                                                          f.TabControl1.SelectedTab = f.SmsMailTabPage
                                                          azione(f)
                                                      Catch ex As Exception
                                                          errore = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                                      End Try
                                                      f.Close()
                                                  End Sub)
            Progetto.Forms.Home.ImpostazioniToolStripMenuItem1.PerformClick()
        End Using
        errore?.Throw()
    End Sub

    ''' <summary>
    ''' The test mail goes through the vendor's service to the centre's own server, which sends it to
    ''' the centre's address; a port where no server answers is reported.
    ''' </summary>
    <Fact>
    Public Sub ProvaDelServerDiPostaDalleImpostazioni()
        ModuloAccesso.LockPremium.SMS_Mail = True
        Schermi.ApriHome()
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  f.MailText.Text = "centro@prova.example"
                                  f.SMTPText.Text = "127.0.0.1"
                                  f.SMTPPortText.Text = "2525"
                                  f.MailPassText.Text = "segreta"
                                  f.TestButton.PerformClick()
                                  Assert.True(m.Contiene("Test riuscito"))
                                  f.SMTPPortText.Text = "2526"
                                  f.TestButton.PerformClick()
                                  Assert.True(m.Contiene("Test non riuscito"))
                              End Sub)
        End Using
        ' `Mail` would throw if two mails had this subject, so only the send on port 2525 may have
        ' produced one.
        Assert.Contains("To: centro@prova.example", Mail("Verifica SMTP"))
    End Sub

    <Fact>
    Public Sub ProvaDelGatewaySmsDalleImpostazioni()
        ModuloAccesso.LockPremium.SMS_Mail = True
        ModuloAccesso.LockPremium.moduloSmsGateway = True
        Schermi.ApriHome()
        ' The number given here is expected as the recipient of the row read below.
        Using m As New Messaggi(testo:="3331234567")
            NelleImpostazioni(Sub(f)
                                  f.CellulareAziendaleRadio.Checked = True
                                  f.ipRadioButton.Checked = True
                                  ' With no gateway address entered yet, the test send is refused
                                  ' with a message asking for it.
                                  f.testSMSButton.PerformClick()
                                  Assert.True(m.Contiene("indirizzo del gateway"))
                                  f.IpGatewayText.Text = "127.0.0.1"
                                  f.testSMSButton.PerformClick()
                                  Assert.True(m.Contiene("inviato correttamente"))
                              End Sub)
        End Using
        ' `Single` requires exactly one row sent through the gateway channel.
        Dim inviato = servizio.Archivio("SELECT destinatario, testo FROM SmsInviati WHERE canale='gateway'").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"3331234567", "SMS di prova inviato dal gestionale."}, {CStr(inviato("destinatario")), CStr(inviato("testo"))})
    End Sub

    ''' <summary>
    ''' Sends one after the other, each after the check of the phone as the reminders, birthdays and
    ''' marketing make it, all reach the phone.
    ''' </summary>
    <Fact>
    Public Sub TreSmsDiFilaArrivanoTuttiAlGateway()
        Schermi.ApriHome()
        ModuloAccesso.LockPremium.moduloSmsGateway = True
        ModuloImpostazioni.smsGatewayActive = True : ModuloImpostazioni.GatewaySmsIP = "127.0.0.1"
        Using New Messaggi()
            For i = 1 To 3
                ' Each send comes after `universalCheck(1)`, the same order the reminders,
                ' birthdays and marketing follow.
                Assert.True(GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(1))
                ' The number goes out as "333 7654321" but is looked up below as '3337654321', so
                ' the space must be gone by the time it reaches the gateway.
                Assert.True(GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms("Promemoria " & i, "333 7654321"))
            Next
        End Using
        ' Ordering by `id` checks that all three arrived and in the order they were sent.
        Assert.Equal({"Promemoria 1", "Promemoria 2", "Promemoria 3"}, servizio.Archivio("SELECT testo FROM SmsInviati WHERE destinatario='3337654321' ORDER BY id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    ''' <summary>The SMS account the vendor keeps for the centre's VAT number, with its credit.</summary>
    <Fact>
    Public Sub LeImpostazioniMostranoIlCreditoSmsDelConto()
        ' The account row uses the VAT number that `Anagrafica` writes, and its counts 120 and 80
        ' are the ones the label must show.
        servizio.Archivio("INSERT INTO AccountSkebby(piva, username, password, classic_sms, basic_sms) VALUES('01234567890', 'aurora', 'segreta', 120, 80)")
        ModuloAccesso.LockPremium.SMS_Mail = True
        Schermi.ApriHome()
        ' The settings report an error while the processor id cannot be read on Mono.
        Using New Messaggi()
            ' The status label holds three lines separated by `vbCrLf`, compared line by line.
            NelleImpostazioni(Sub(f) Assert.Equal({"Servizio attivo", "120 SMS classic disponibili", "80 SMS basic disponibili"}, f.StatoSMSLabel.Text.Split({vbCrLf}, StringSplitOptions.None)))
        End Using
    End Sub
End Class
