Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The growth section (marketing, loyalty and messages) on a fresh database, each job behind its
''' licence flag, with the vendor-service stand-in for the SMS gateway and the mail server: the
''' centre's mail (127.0.0.1:2525, the stand-in's SMTP sink) and VAT number are set as in Settings
''' before the admin logs in.
''' </summary>
<Collection("Programma")>
Public Class CrescitaTests
    Implements IDisposable
    Implements IClassFixture(Of ServizioCalvoDor)

    ''' <summary>
    ''' The same VAT number goes into the centre's settings and into the SMS account row, which ties
    ''' the two together.
    ''' </summary>
    Private Const PartitaIva As String = "01234567890"
    Private ReadOnly servizio As ServizioCalvoDor
    ''' <summary>
    ''' The licence flags are captured at construction, because tests switch LockPremium flags on.
    ''' Dispose puts them back.
    ''' </summary>
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()
    ''' <summary>
    ''' The SMS credentials are saved here, blanked in the constructor and restored in Dispose.
    ''' </summary>
    Private ReadOnly skebby As String()
    Private ReadOnly logTxt As String = GatewaySMS.LogInviiTxt._path
    ''' <summary>
    ''' The module settings are captured in a fixed order. Dispose restores them by the same
    ''' indexes, 0 to 12.
    ''' </summary>
    Private ReadOnly impostazioni As Object()
    Private ReadOnly anna, bea As Integer
    Private ReadOnly pulizia As Integer
    ''' <summary>
    ''' The session is set by Accedi or by a test. Dispose uses ?. because a test may never log in.
    ''' </summary>
    Private sessione As Sessione

    ''' <summary>
    ''' The fixture is shared by the whole class, but xUnit builds this class anew for each test, so
    ''' each test reopens the database and resets the service's data.
    ''' </summary>
    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        TestDb.Apri()
        ' The send log is written to the fixture's data folder, and Dispose restores the previous
        ' path.
        GatewaySMS.LogInviiTxt._path = Path.Combine(s.Dati, "logInviiTxt.txt")
        skebby = {GatewaySMS.UniversalSend.Skebby.usrSkebby, GatewaySMS.UniversalSend.Skebby.pswSkebby}
        GatewaySMS.UniversalSend.Skebby.usrSkebby = "" : GatewaySMS.UniversalSend.Skebby.pswSkebby = ""
        impostazioni = {PIVA, NomeCliente, MailComp, PassComp, SMTPServerComp, SMTPPortComp, TipoSMS, showMex1, showMex2, _notifyService, PuntiAttivo, GuadagnaPunti, GuadagnaPremio}
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._DtTrattPublic = Nothing : dtPublic._dtAppPublic = Nothing
        ' The arguments come in name/value pairs, and Imposta writes them into the centre's
        ' settings row.
        Imposta("Nome", "Centro Aurora", "PIVA", PartitaIva, "EmailComp", "centro@prova.example", "PasswordComp", "segreta",
                "SMTPServerComp", "127.0.0.1", "SMTPPortComp", "2525", "SSLComp", False, "TipoSMS", 2, "credenzialiInviate", True)
        ' The stand-in lives for the whole class: what the previous test sent is cleared.
        For Each f In Directory.GetFiles(Path.Combine(s.Dati, "posta"))
            ' Each file in the posta folder is one mail received, and Posta reads them back.
            File.Delete(f)
        Next
        ' Sent SMS and accounts are cleared, then one account is inserted with this VAT number and
        ' a credit of 100.
        servizio.Archivio("DELETE FROM SmsInviati")
        servizio.Archivio("DELETE FROM AccountSkebby")
        servizio.Archivio("INSERT INTO AccountSkebby(piva, username, password, basic_sms) VALUES(@p0, 'aurora', 'segreta', 100)", PartitaIva)
        ' Anna has a phone and an email, Bea only a phone. So a mail campaign reaches 1 client and
        ' an SMS campaign reaches 2.
        anna = NuovoCliente("Anna", "Rossi", "3331112222", "anna@prova.example")
        bea = NuovoCliente("Bea", "Verdi", "3334445555", "")
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento("Pulizia viso", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 60, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        pulizia = ModuloAccesso.RecuparaIdentity("Trattamento")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The session is disposed first, then the flags, the credentials, the log path and the
        ' settings are put back.
        sessione?.Dispose()
        licenze()
        GatewaySMS.UniversalSend.Skebby.usrSkebby = skebby(0) : GatewaySMS.UniversalSend.Skebby.pswSkebby = skebby(1)
        GatewaySMS.LogInviiTxt._path = logTxt
        PIVA = impostazioni(0) : NomeCliente = impostazioni(1) : MailComp = impostazioni(2) : PassComp = impostazioni(3)
        SMTPServerComp = impostazioni(4) : SMTPPortComp = impostazioni(5) : TipoSMS = impostazioni(6) : showMex1 = impostazioni(7)
        showMex2 = impostazioni(8) : _notifyService = impostazioni(9) : PuntiAttivo = impostazioni(10) : GuadagnaPunti = impostazioni(11)
        GuadagnaPremio = impostazioni(12)
    End Sub

    ''' <summary>Values of the centre's settings row, as the Settings form saves them.</summary>
    Private Shared Sub Imposta(ParamArray coppie As Object())
        ' Each pair becomes "name=@pi". For example, ("PuntiAttivo", True, "GuadagnaPunti", 10)
        ' gives "PuntiAttivo=@p0, GuadagnaPunti=@p1". An odd last item is left out by the integer
        ' division.
        Dim campi = Enumerable.Range(0, coppie.Length \ 2).Select(Function(i) coppie(2 * i) & "=@p" & i)
        ' Only the settings row of idCentro 1 is updated.
        Using c As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), cmd As New SqlCeCommand("UPDATE Impostazioni SET " & String.Join(", ", campi) & " WHERE idCentro=1", c)
            For i = 0 To coppie.Length \ 2 - 1
                cmd.Parameters.AddWithValue("@p" & i, coppie(2 * i + 1))
            Next
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String, email As String, Optional campagna As Integer = 0) As Integer
        ' idCampagna links the client to a campaign. The default 0 links none.
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", telefono, "", email, "", "", "", "", "", "", "", ModuloAccesso.CentroUtente) With {.idCampagna = campagna}.addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    ''' <summary>The admin logged in (after the test has set its modules' flags).</summary>
    Private Function Accedi() As Home
        sessione = New Sessione()
        Return sessione.Home
    End Function

    ''' <summary>A sale of 61 (50 + VAT) paid in cash, as the sales list stores it.</summary>
    Private Function Vendita(idCliente As Integer) As Integer
        ' 50 net at 22% VAT: 50 × 1.22 = 61 gross.
        Call New Acq(Today, 50D, 0, 61D, True, New Cliente With {.ID = idCliente}, "Contanti", "", 22D, "").AddToDb(True)
        Dim id = ModuloAccesso.RecuparaIdentity("Acq")
        ' Then one line of the pulizia treatment, at 61, is attached to that sale's id.
        Call New Acquisto(CStr(pulizia), Today, New Promo With {.ID = 0}, False, id, 61D) With {.iva = 22D}.AddToDb(True)
        Return id
    End Function

    ''' <summary>The mails the SMTP sink received, a base64 body decoded.</summary>
    Private Function Posta() As List(Of String)
        Return Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(Function(f)
                                                                                   ' The split at the first blank line separates the
                                                                                   ' headers from the body, into at most two parts.
                                                                                   Dim parti = File.ReadAllText(f).Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
                                                                                   ' If "base64" appears anywhere in the headers, the
                                                                                   ' body is decoded as UTF-8. Otherwise it is kept as
                                                                                   ' it is.
                                                                                   If Not parti(0).Contains("base64") Then Return parti(0) & vbCrLf & parti(1)
                                                                                   Return parti(0) & vbCrLf & Text.Encoding.UTF8.GetString(Convert.FromBase64String(parti(1)))
                                                                               End Function).ToList()
    End Function

    Private Function Sms() As List(Of String)
        ' "||" joins the columns into "number: text". Ordering by recipient gives the assertions a
        ' fixed order.
        Return servizio.Archivio("SELECT destinatario || ': ' || testo FROM SmsInviati ORDER BY destinatario").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
    End Function

    <Fact>
    Public Sub AvvisoDiCreditoSmsQuasiEsaurito()
        ' A credit of 30 is under 50, so a warning is expected.
        servizio.Archivio("UPDATE AccountSkebby SET basic_sms=30")
        PIVA = PartitaIva : TipoSMS = 2 : showMex2 = True
        Using m As New Messaggi(DialogResult.Yes)
            InvioSMSCompleanni.ControlloCredito()
            ' The texts are joined with "|", so Contains searches all of them at once.
            Assert.Contains("meno di 50 SMS", String.Join("|", m.Testi))
        End Using
        ' "Don't show it again" is kept.
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Assert.False(showMex2)
    End Sub

    <Fact>
    Public Sub CreditoEsauritoAvvisaERicaricatoRiaccendeGliAvvisi()
        PIVA = PartitaIva : TipoSMS = 2 : showMex1 = True : showMex2 = False
        servizio.Archivio("UPDATE AccountSkebby SET basic_sms=0")
        Using m As New Messaggi(DialogResult.No)
            ' With a credit of 0, exactly one message comes. showMex1 stays True because the
            ' answer is No.
            InvioSMSCompleanni.ControlloCredito()
            Assert.Equal(1, m.Testi.Count)
            Assert.Contains("il credito SMS è esaurito", m.Testi(0))
            Assert.True(showMex1)
            ' At 51, above 50, no new message comes (the count is still 1), and showMex2 is
            ' switched back on.
            servizio.Archivio("UPDATE AccountSkebby SET basic_sms=51")
            InvioSMSCompleanni.ControlloCredito()
            Assert.Equal(1, m.Testi.Count)
        End Using
        Assert.True(showMex2)
    End Sub

    <Fact>
    Public Sub LaCampagnaMarketingArrivaPerMailEPerSms()
        ModuloAccesso.LockPremium.Marketing_cliente = True
        Dim home = Accedi()
        home.MarketingButton.PerformClick()
        Dim f = Progetto.Forms.Marketing
        ' AllApertura fills the settings dialog as soon as it shows. [Nome] and [Nome centro] are
        ' the placeholders the texts below resolve.
        Using testo As New AllApertura(Of MarketingSetting)(Sub(d)
                                                                d.TextBox1.Text = "Ciao [Nome], sconti da [Nome centro]!"
                                                                d.TextBox2.Text = "Offerte per [Nome]"
                                                                d.Button1.PerformClick()
                                                            End Sub), m As New Messaggi(DialogResult.OK)
            f.ImpostazioniButton.PerformClick()
            f.TuttiCheckBox.Checked = True
            f.mailRadio.Checked = True
            f.InviaButton.PerformClick()
            ' By mail only Anna has an address, so 1 client. By SMS both have phones, so 2.
            Assert.Contains("Messaggio inviato a 1 clienti.", m.Testi)
            f.smsRadio.Checked = True
            f.InviaButton.PerformClick()
            Assert.Contains("Messaggio inviato a 2 clienti.", m.Testi)
        End Using
        Dim mail = Posta().Single()
        Assert.Contains("To: anna@prova.example", mail)
        Assert.Contains("Subject: Offerte per Anna", mail)
        ' Each number gets the "39" prefix: 3331112222 is sent as 393331112222. The placeholders
        ' are replaced per client.
        Assert.Equal({"393331112222: Ciao Anna, sconti da Centro Aurora!", "393334445555: Ciao Bea, sconti da Centro Aurora!"}, Sms())
        ' 1 mail + 2 SMS = 3 rows logged under Marketing.
        Assert.Equal(3, New LogInvii().dtInvii(LogInvii.ModuloLogInvii.Marketing).Rows.Count)
    End Sub

    <Fact>
    Public Sub SenzaPostaConfigurataOSenzaDestinatariNonParteNulla()
        Imposta("EmailComp", "")
        ModuloAccesso.LockPremium.Marketing_cliente = True
        Accedi().MarketingButton.PerformClick()
        Dim f = Progetto.Forms.Marketing
        Using m As New Messaggi(DialogResult.OK)
            f.InviaButton.PerformClick()
            ' With no client selected, the first message asks for one, and nothing is sent.
            Assert.Equal({"Selezionare almeno un cliente con telefono!"}, m.Testi)
            f.TuttiCheckBox.Checked = True
            f.mailRadio.Checked = True
            f.InviaButton.PerformClick()
            ' With every client selected, the mail path is refused because the centre's address is
            ' empty. That is the second and last message.
            Assert.Contains("necessario configurarne una", m.Testi(1))
            Assert.Equal(2, m.Testi.Count)
        End Using
        Assert.Empty(Posta())
    End Sub

    <Fact>
    Public Sub IlMarketingTrovaIClientiCheNonPrenotanoDaMesi()
        Dim carla = NuovoCliente("Carla", "Neri", "3337778888", "")
        ' Each pair is (client, month offset): Anna's appointment was 1 month ago, Bea's 8 months
        ' ago.
        For Each app In {(anna, -1), (bea, -8)}
            DatabaseDiProva.Inserisci("Appuntamento", New Dictionary(Of String, Object) From {
                {"DataPrenotazione", Today}, {"Cliente", app.Item1}, {"Trattamento", pulizia}, {"Ora", 10}, {"Data", Today.AddMonths(app.Item2)},
                {"Operatrice", 1}, {"Annullato", False}, {"PresoDa", 1}, {"Provvisorio", False}, {"ID_Acq", 0}, {"Centro", 1}})
        Next
        ModuloAccesso.LockPremium.Marketing_cliente = True
        ModuloAccesso.LockPremium.moduloFiltriAggiuntivi = True
        Accedi().MarketingButton.PerformClick()
        Dim f = Progetto.Forms.Marketing
        f.mesiRadio.Checked = True
        f.MesiUpDown.Value = 6
        f.CercaButton.PerformClick()
        ' With 6 months, Carla (no appointments) and Bea (8 months ago) are found. Anna (1 month
        ' ago) is not.
        Assert.Equal({"Neri", "Verdi"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cognome").Value)).OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub LaCampagnaContaIClientiEGliIncassiCheHaPortato()
        ModuloAccesso.LockPremium.moduloanalisiCampagna = True
        Dim home = Accedi()
        home.campagnaButton.PerformClick()
        ' Button2 is followed by filling in the nuovaCampagna form, the window used to enter a
        ' campaign.
        Progetto.Forms.analisiCampagna.Button2.PerformClick()
        Using m As New Messaggi(DialogResult.OK)
            Progetto.Forms.nuovaCampagna.TextBox1.Text = "Volantini"
            Progetto.Forms.nuovaCampagna.Button1.PerformClick()
        End Using
        ' The new campaign's id is read from the first row of the campaign grid.
        Dim campagna = CInt(Progetto.Forms.analisiCampagna.DataGridView1("id", 0).Value)
        ' Carla, with a sale of 61, and Dora, with no sale, both come from the campaign: 2 clients
        ' and €61 of income.
        Vendita(NuovoCliente("Carla", "Neri", "3337778888", "", campagna))
        NuovoCliente("Dora", "Bassi", "3339990000", "", campagna)
        ' The window is closed and reopened, so its list reads the new clients.
        Progetto.Forms.analisiCampagna.Close()
        home.campagnaButton.PerformClick()
        Dim f = Progetto.Forms.analisiCampagna
        Scegli(f.ComboBox1, campagna)
        Using m As New Messaggi(DialogResult.No), file As New FileDaSalvare
            f.stampaButton.PerformClick()
            ' Row 2 is not checked. Only the header, the clients row and the income row are.
            Dim righe = Mani.Righe(file.Percorso)
            Assert.Equal({"Analisi", "Valore"}, righe(0))
            Assert.Equal({"Clienti registrati", "2"}, righe(1))
            Assert.Equal({"Incassi generati", "€61,00"}, righe(3))
        End Using
    End Sub

    <Fact>
    Public Sub UnaCampagnaSenzaNomeERifiutataQuellaEliminataSparisce()
        ModuloAccesso.LockPremium.moduloanalisiCampagna = True
        Accedi().campagnaButton.PerformClick()
        Dim f = Progetto.Forms.analisiCampagna
        Using m As New Messaggi(DialogResult.Yes)
            f.Button2.PerformClick()
            ' A name of spaces only is refused, like an empty one.
            Progetto.Forms.nuovaCampagna.TextBox1.Text = "  "
            Progetto.Forms.nuovaCampagna.Button1.PerformClick()
            Assert.Equal({"Inserire il nome della campagna"}, m.Testi)
            Progetto.Forms.nuovaCampagna.TextBox1.Text = "Radio"
            Progetto.Forms.nuovaCampagna.Button1.PerformClick()
            Assert.Equal(1, f.DataGridView1.Rows.Count)
            ' The Yes answer confirms the question the delete click raises.
            Clicca(f.DataGridView1, "EL", 0)
            Assert.Contains("Sei sicuro di voler eliminare la campagna?", m.Testi)
        End Using
        Assert.Empty(f.DataGridView1.Rows)
    End Sub

    <Fact>
    Public Sub IlPresentatoreRiceveIlPremioPerLAmicaPortata()
        ModuloAccesso.LockPremium.PortaAmico = True
        Dim home = Accedi()
        ' As NuovoCliente saves a client whose "presented by" is chosen.
        Call New Cliente().AddPortaUnAmico(anna, bea)
        ' Bea's sale of 61 is the value the list shows as Valore_Incassato.
        Vendita(bea)
        home.PresentaAmicoButton.PerformClick()
        Dim f = Progetto.Forms.PortaUnAmico
        ' DoEvents lets the list load before its rows are read.
        Application.DoEvents()
        Dim riga = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({"Anna Rossi", "Bea Verdi"}, {riga.Cells("Presentatore").Value, riga.Cells("Presentato").Value})
        Assert.Equal(61D, CDec(riga.Cells("Valore_Incassato").Value))
        Clicca(f.DataGridView1, "AssignCheck", 0)
        ' The list of those still without a prize is now empty; all of them show the prize given.
        Assert.Empty(f.DataGridView1.Rows)
        ' RadioButton2 shows all the rows, so the one just given its prize can be seen again.
        f.RadioButton2.Checked = True
        Assert.True(CBool(f.DataGridView1("Premio", 0).Value))
    End Sub

    ''' <summary>A sale of the treatment entered in NuovaFattura (opened from Home) and saved.</summary>
    Private Sub Vendi(home As Home, idCliente As Integer, Optional regalatoA As Integer = 0)
        home.nuovoIncToolStripButton.PerformClick()
        Dim f = Progetto.Forms.NuovaFattura
        f.ClienteCombo.SelectedValue = idCliente
        If regalatoA > 0 Then f.RegalatoCombo.SelectedValue = regalatoA
        ' The Trattamento cell is ticked before SEL, so that row is filled from ScegliTrattamento.
        f.DataGridView1("Trattamento", 0).Value = True
        Clicca(f.DataGridView1, "SEL", 0)
        Dim s = Progetto.Forms.ScegliTrattamento
        ' The row is found by ID = pulizia, so the index does not depend on the list's order.
        Dim riga = s.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = pulizia).Index
        ' OnCellDoubleClick is protected, so reflection raises the grid's double-click on that
        ' row, as a user would.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Nascosto).Invoke(s.DataGridView1, {New DataGridViewCellEventArgs(0, riga)})
        f.SalvaButton.PerformClick()
    End Sub

    <Fact>
    Public Sub IPuntiDellaVenditaPortanoAlPremio()
        ModuloAccesso.LockPremium.Punti = True
        Dim home = Accedi()
        home.PuntiButton.PerformClick()
        Dim f = Progetto.Forms.Punti
        f.Button4.PerformClick()
        Dim imp = Progetto.Forms.ImpostazioniPunti
        Using m As New Messaggi(DialogResult.Yes)
            ' A point every 10 euros, a prize at 5 points.
            imp.AccesoRadio.Checked = True
            imp.ImportoText.Text = "10"
            imp.PuntiText.Text = "5"
            imp.Button1.PerformClick()
            ' The sale is made while the Yes answers are still in effect, so its prompts are
            ' answered too.
            Vendi(home, anna)
            Assert.Contains("Impostazioni aggiornate con successo!", m.Testi)
            Dim cliente As New Cliente
            cliente.CaricaDati(anna)
            ' 61 euros at one point every 10 euros gives 6.1 points. The grid shows 6.
            Assert.Equal(6.1D, CDec(cliente.Punti))
            f.Close()
            home.PuntiButton.PerformClick()
            f = Progetto.Forms.Punti
            Assert.Equal({"Anna Rossi", "6"}, {CStr(f.DataGridView1("Cliente", 0).Value), CStr(f.DataGridView1("Punti", 0).Value)})
            Clicca(f.DataGridView1, "Assegna", 0)
            Assert.Contains("Vuoi davvero assegnare il premio al cliente Anna Rossi?", m.Testi)
        End Using
        ' The prize costs 5 points: 6.1 − 5 leaves about 1, shown as "1", and Premio is True.
        Assert.Equal({"1", "True"}, {CStr(f.DataGridView1("Punti", 0).Value), CStr(f.DataGridView1("Premio", 0).Value)})
    End Sub

    <Fact>
    Public Sub SottoSogliaNientePremioFinchéIPuntiNonSonoCorretti()
        ModuloAccesso.LockPremium.Punti = True
        ' The settings are written straight to the row: one point every 10 euros, a prize at 5
        ' points.
        Imposta("PuntiAttivo", True, "GuadagnaPunti", 10, "GuadagnaPremio", 5)
        ' Anna starts with 3 points, which is under the threshold of 5.
        Call New Cliente().AssegnaPremio(3D, False, anna)
        Accedi().PuntiButton.PerformClick()
        Dim f = Progetto.Forms.Punti
        ' The extra "7" goes with the replies. After EDIT, 7 − 5 for the prize leaves the 2 points
        ' asserted below.
        Using m As New Messaggi(DialogResult.Yes, "7")
            Clicca(f.DataGridView1, "Assegna", 0)
            ' 3 points is under 5, so the prize is refused.
            Assert.Contains("Impossibile assegnare un premio", String.Join("|", m.Testi))
            Clicca(f.DataGridView1, "EDIT", 0)
            Clicca(f.DataGridView1, "Assegna", 0)
        End Using
        Assert.Equal({"2", "True"}, {CStr(f.DataGridView1("Punti", 0).Value), CStr(f.DataGridView1("Premio", 0).Value)})
    End Sub

    <Fact>
    Public Sub IlTrattamentoRegalatoCompareInGestioneRegali()
        ModuloAccesso.LockPremium.moduloRegali = True
        Dim home = Accedi()
        Using m As New Messaggi(DialogResult.OK)
            ' Anna pays for a treatment given to Bea.
            Vendi(home, anna, bea)
        End Using
        home.GestRegaliButton.PerformClick()
        Dim riga = Progetto.Forms.GestioneRegali.DataGridView1.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({"Pulizia viso", "Disponibile"}, {riga.Cells("Trattamento").Value, riga.Cells("Stato").Value})
        Assert.Contains("Verdi", CStr(riga.Cells("Cliente").Value))
        Assert.Contains("Rossi", CStr(riga.Cells("RegalatoDa").Value))
    End Sub

    <Fact>
    Public Sub UnRegaloASeStessiERifiutato()
        ModuloAccesso.LockPremium.moduloRegali = True
        Dim home = Accedi()
        Using m As New Messaggi(DialogResult.OK)
            ' The gift is made from Anna to herself.
            Vendi(home, anna, anna)
            Assert.Contains("il regalo può essere effettuato solo verso terzi", String.Join("|", m.Testi))
        End Using
        Assert.Empty(New regalo().returnDtCompleto.Rows)
        ' Neither the gift nor the sale may be saved.
        Assert.Empty(New Acq().ReturnDTTot("").Rows)
    End Sub

    <Fact>
    Public Sub GliImpegniScadutiSiRicordanoAlLogin()
        ModuloAccesso.LockPremium.moduloAllertaImpegni = True
        Dim home = Accedi()
        ' A fresh database has no commitments, so the first login shows no warning.
        Assert.Empty(sessione.Avvisi)
        home.impegniButton.PerformClick()
        Dim f = Progetto.Forms.impegni
        ' Each pair is (day offset, text): yesterday, today, and three days ahead.
        For Each impegno In {(-1, "Ordinare la cera"), (0, "Chiamare il fornitore"), (3, "Inventario")}
            f.DateTimePicker1.Value = Today.AddDays(impegno.Item1)
            f.TextBox1.Text = impegno.Item2
            f.AggiungiButton.PerformClick()
        Next
        Assert.Equal(3, f.DataGridView1.Rows.Count)
        ' The session is disposed before a new one logs in.
        sessione.Dispose()

        ' The next login lists the overdue and today's; "yes" hides today's from then on.
        sessione = New Sessione(risposta:=DialogResult.Yes)
        ' A single warning lists both the overdue commitment and today's.
        Dim avviso = sessione.Avvisi.Single()
        Assert.Contains("Ordinare la cera", avviso)
        Assert.Contains("Chiamare il fornitore", avviso)
        Assert.DoesNotContain("Inventario", avviso)
        ' After the Yes answer, today's commitment is gone from the stored list. The future one
        ' and the overdue one remain.
        Assert.Equal({"Inventario", "Ordinare la cera"}, New impegno().returnImpegni().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("impegno"))))
    End Sub

    <Fact>
    Public Sub UnImpegnoEseguitoOEliminatoEsceDallaLista()
        ModuloAccesso.LockPremium.moduloAllertaImpegni = True
        Accedi().impegniButton.PerformClick()
        Dim f = Progetto.Forms.impegni
        Using m As New Messaggi(DialogResult.Yes)
            ' An empty description is refused.
            f.AggiungiButton.PerformClick()
            Assert.Equal({"Attenzione: descrivere l'impegno"}, m.Testi)
            For Each testo In {"Ordinare la cera", "Inventario"}
                f.TextBox1.Text = testo
                f.AggiungiButton.PerformClick()
            Next
            ' ESE takes row 0 out of the list, so the DEL that follows acts on what was the second
            ' row.
            Clicca(f.DataGridView1, "ESE", 0)
            Clicca(f.DataGridView1, "DEL", 0)
            Assert.Contains("Sei sicuro di voler eliminare l'elemento selezionato?", m.Testi)
        End Using
        Assert.Empty(f.DataGridView1.Rows)
        Assert.Empty(New impegno().returnImpegni().Rows)
    End Sub

    <Fact>
    Public Sub IlRegistroInviiSiEsportaESiLeggePerCliente()
        ModuloAccesso.LockPremium.Marketing_cliente = True
        Dim home = Accedi()
        ' One SMS to Anna under Marketing and one email to Bea under coupon are logged.
        Call New LogInvii(Today, anna, "SMS", LogInvii.ModuloLogInvii.Marketing, "3331112222").Add()
        Call New LogInvii(Today, bea, "Email", LogInvii.ModuloLogInvii.coupon, "bea@prova.example").Add()
        ' The expected export is on the desktop, with today's short date in the name and "/"
        ' replaced by "-".
        Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "log_invii" & Now.ToShortDateString.Replace("/", "-") & ".xlsx")
        Using m As New Messaggi(DialogResult.OK)
            home.StampaStoricoSmsGiornataToolStripMenuItem.PerformClick()
        End Using
        Dim righe = Mani.Righe(file)
        ' The file is deleted right after reading, before any assert can fail and leave it behind.
        IO.File.Delete(file)
        ' Column 0 is skipped. Columns 1 and 2 hold the client and the type.
        Assert.Equal({"Cliente", "Tipo"}, righe(0).Skip(1).Take(2))
        ' The rows are compared sorted, so the export order does not matter.
        Assert.Equal({"Rossi Anna|SMS", "Verdi Bea|Email"}, righe.Skip(1).Select(Function(r) r(1) & "|" & r(2)).OrderBy(Function(t) t))

        ' The client's own history, from her card.
        Dim storico As String() = Nothing
        ' The history dialog is read and closed inside the timer callback, which lets
        ' StoricoButton's call return.
        Using st As New AllApertura(Of StoricoInviiCliente)(Sub(d)
                                                                 storico = d.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("dest").Value)).ToArray()
                                                                 d.Close()
                                                             End Sub), c As New ModCliente With {.id = bea}
            c.Show()
            c.StoricoButton.PerformClick()
        End Using
        ' Only Bea's own email is listed.
        Assert.Equal({"bea@prova.example"}, storico)
    End Sub

    <Fact>
    Public Sub SeUnOperatoreEliminaUnaVenditaIlTitolareRiceveLaMail()
        Imposta("NotifyService", True)
        ModuloAccesso.LockPremium.moduloNotificaMail = True
        ' An operator with login access is added, who will delete the sale.
        Call New Utente("Giulia", "Bianchi", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "g1", "", Utente.TipoDiAccount.OperatoreConAccesso, "1").AggiungiUtenteDB(False)
        Dim id = Vendita(anna)
        ' The session logs in as that operator and not as the admin.
        sessione = New Sessione("giulia", "g1")
        Using m As New Messaggi(DialogResult.Yes)
            sessione.Home.NuovaVenditaButton.PerformClick()
            Dim f = Progetto.Forms.GestioneIncassi
            ' The row is located by the sale's id, so the clicked index does not depend on the
            ' grid's order.
            Clicca(f.DataGridView1, "Elimina", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id).Index)
        End Using
        Dim mail = Posta().Single()
        Assert.Contains("To: centro@prova.example", mail)
        Assert.Contains("Subject: Notifica", mail)
        ' The mail names the sale's number and the operator, surname first.
        Assert.Contains("incasso n° " & id & " dall'operatore Bianchi Giulia", mail)
    End Sub

    <Fact>
    Public Sub SeLaVenditaLaEliminaIlTitolareNessunaMail()
        Imposta("NotifyService", True)
        ModuloAccesso.LockPremium.moduloNotificaMail = True
        ' Here the admin deletes the sale, so no mail is expected.
        Dim id = Vendita(anna)
        Using m As New Messaggi(DialogResult.Yes)
            Accedi().NuovaVenditaButton.PerformClick()
            Dim f = Progetto.Forms.GestioneIncassi
            Clicca(f.DataGridView1, "Elimina", 0)
            ' The deleted sale leaves the grid empty.
            Assert.Empty(f.DataGridView1.Rows)
        End Using
        Assert.Empty(Posta())
    End Sub

End Class

''' <summary>Acts on a modal dialog of type T as soon as it is open (once).</summary>
Friend Class AllApertura(Of T As Form)
    Implements IDisposable

    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, so it keeps running inside the modal dialog's
    ''' message loop.
    ''' </summary>
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New(azione As Action(Of T))
        AddHandler _timer.Tick, Sub()
                                    ' Only a visible instance of T counts, and if several are open
                                    ' the first one is used.
                                    Dim d = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                    If d Is Nothing Then Return
                                    ' The timer is stopped before the action, so the action runs
                                    ' only once, even if it opens more dialogs.
                                    _timer.Stop()
                                    azione(d)
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing also stops the timer when the dialog never appeared.
        _timer.Dispose()
    End Sub
End Class
