Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Start and session on a fresh database: the first start's edition and contract, logout, the
''' quick user switch, the change of working centre, the intro and quick-start panel, the fixes
''' the main window makes as it loads, and the server mode refused when its server cannot be
''' reached.
''' </summary>
<Collection("Programma")>
Public Class AvvioTests
    Implements IDisposable

    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()
    Private ReadOnly impostazioni As Action = Avvio.FotoImpostazioni()
    Private ReadOnly trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly culturaUI As CultureInfo = Thread.CurrentThread.CurrentUICulture
    Private ReadOnly edizionePrima As New Software(IxneTo.Update.SW.ID, IxneTo.Update.SW.NomeSoft, IxneTo.Update.SW.Version, IxneTo.Update.SW.Destination)
    Private ReadOnly switchPrima As String() = {SwitchUtente.u_admin, SwitchUtente.p_admin, SwitchUtente.u_switch, SwitchUtente.p_switch}
    Private ReadOnly adminPrima As Integer = SwitchUtente.idAdmin

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtTrattPublic = Nothing : dtPublic._dtOpPublic = Nothing
        dtPublic._dtAppPublic = Nothing : dtPublic._dtCategoriePublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ' The centre's data already sent: no form for them at each login.
        ModuloImpostazioni.UpdateCredenzialiInviateCheck(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Schermi.ChiudiTutto()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        licenze()
        impostazioni()
        GestioneTrial.variabiliTrial.trialActive = trial
        Thread.CurrentThread.CurrentCulture = cultura
        Thread.CurrentThread.CurrentUICulture = culturaUI
        IxneTo.Update.SW = edizionePrima
        SwitchUtente.u_admin = switchPrima(0) : SwitchUtente.p_admin = switchPrima(1)
        SwitchUtente.u_switch = switchPrima(2) : SwitchUtente.p_switch = switchPrima(3)
        SwitchUtente.idAdmin = adminPrima
    End Sub

    ''' <summary>The login window as the start shows it, filled and confirmed.</summary>
    Private Shared Sub Accedi(nome As String, password As String, Optional ricorda As Boolean = False)
        Dim l = Progetto.Forms.Login
        l.Show()
        l.UsernameTextBox.Text = nome
        l.PasswordTextBox.Text = password
        l.RicordaCheckBox.Checked = ricorda
        l.OK.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Impostazione(colonna As String) As Object
        Return New SQLQuery().RestituisciDataTable("SELECT " & colonna & " FROM Impostazioni WHERE idCentro=1").Rows(0)(0)
    End Function

    ' ---- first start -------------------------------------------------------------------------

    ''' <summary>The edition window as the start shows it before the login, on this user's first start.</summary>
    Private Shared Sub PrimoAvvio(edizione As Action(Of SelezionaSw), contratto As Action(Of Contratto))
        Using e = Schermi.AllApertura(edizione), c = Schermi.AllApertura(contratto)
            Progetto.Forms.SelezionaSw.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Refusing the contract or closing the choice of edition leaves no accepted contract, and the
    ''' start stops; once accepted, the start goes on with the edition chosen.
    ''' </summary>
    <Fact>
    Public Sub PrimoAvvioConEdizioneEContratto()
        Using r As New Avvio.RegistroUtente(), m As New Messaggi()
            PrimoAvvio(Sub(f) f.Avanti_Button.PerformClick(), Sub(c) c.RifiutoButton.PerformClick())
            Assert.True(m.Contiene("Senza accettare il contratto di licenza il programma non può essere avviato"))
            Assert.False(New ChiaveReg().ChiaveExist())
            PrimoAvvio(Sub(f) f.Chiudi_Button.PerformClick(), Sub(c) c.AccettoButton.PerformClick())
            Assert.False(New ChiaveReg().ChiaveExist())

            PrimoAvvio(Sub(f)
                           f.ParrucchieriRadio.Checked = True
                           f.Avanti_Button.PerformClick()
                       End Sub, Sub(c) c.AccettoButton.PerformClick())
            Assert.True(New ChiaveReg().ChiaveExist())
        End Using
        Assert.Equal(CInt(Software.DestinatarioSoftware.Parrucchieri), CInt(Impostazione("Ver")))
        Assert.Equal("IxneTo(Parrucchieri)", IxneTo.Update.SW.NomeSoft)
        Assert.Equal(10, IxneTo.Update.SW.ID)
    End Sub

    ' ---- session -----------------------------------------------------------------------------

    <Fact>
    Public Sub LogoutFaChiedereLaPasswordAlProssimoAvvio()
        Accedi("admin", "admin", ricorda:=True)
        Assert.Equal("admin", Impostazione("remUser"))
        Dim home = Progetto.Forms.Home
        home.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.PerformClick()
        Assert.True(home.IsDisposed)
        Assert.Equal(0, ModuloAccesso.UtenteLoggato.ID)
        Assert.Equal("", Impostazione("remUser"))
        Assert.Equal("", Impostazione("remPass"))
        ' The next start's login asks again instead of logging in by itself.
        Progetto.Forms.Login.Close()
        Dim l As New Login
        l.Show()
        Application.DoEvents()
        Assert.False(l.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of Home))
    End Sub

    <Fact>
    Public Sub SenzaAltriUtentiIlLogoutERifiutato()
        Accedi("admin", "admin")
        Dim home = Progetto.Forms.Home
        Using m As New Messaggi()
            home.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.PerformClick()
            Assert.True(m.Contiene(IxneTo.My.Resources.home_3))
        End Using
        Assert.False(home.IsDisposed)
        Assert.Equal(1, ModuloAccesso.UtenteLoggato.ID)
    End Sub

    <Fact>
    Public Sub CambioUtenteRapidoTraAmministratoreEOperatore()
        ModuloAccesso.LockPremium.moduloFrienPay = True
        Call New Utente("Giulia", "Verdi", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "segreta", "", Utente.TipoDiAccount.OperatoreConAccesso, "1").AggiungiUtenteDB(False)
        Accedi("admin", "admin")
        Using New Messaggi()
            ManutenzioneTests.NelleImpostazioni(Sub(f)
                                                    ManutenzioneTests.Indirizzo(f)
                                                    f.opSwitchComboBox.SelectedIndex = f.opSwitchComboBox.FindStringExact("Giulia Verdi")
                                                    f.Button1.PerformClick()
                                                End Sub)
            ' The operator chosen is offered from the administrator's next login.
            Progetto.Forms.Home.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.PerformClick()
            Accedi("admin", "admin")
            Dim home = Progetto.Forms.Home
            Assert.True(home.SwitchToolStripMenuItem.Available)
            home.SwitchToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.True(home.IsDisposed)
            Assert.Equal("giulia", ModuloAccesso.UtenteLoggato.Username)
            Assert.Equal(Utente.TipoDiAccount.OperatoreConAccesso, ModuloAccesso.UtenteLoggato.CategoriaAccount)
            ' And back to the administrator.
            home = Progetto.Forms.Home
            Assert.True(home.SwitchToolStripMenuItem.Available)
            home.SwitchToolStripMenuItem.PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal("admin", ModuloAccesso.UtenteLoggato.Username)
        Assert.Single(Application.OpenForms.OfType(Of Home))
    End Sub

    <Fact>
    Public Sub CambioDelCentroDiLavoroDallAvvioRapido()
        ModuloAccesso.LockPremium.moduloGestioneMultiCentro = True
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Schermi.ApriHome()
        Dim home = Progetto.Forms.Home
        home.CentriToolStrip.PerformClick()
        Progetto.Forms.Centri.InserisciButton.PerformClick()
        Dim nuovo = Progetto.Forms.NuovoCentro
        nuovo.CodiceText.Text = "Sede2" : nuovo.IndirizzoText.Text = "Via Po" : nuovo.CittàText.Text = "Torino"
        nuovo.ProvinciaText.Text = "TO" : nuovo.CAPText.Text = "10100" : nuovo.TelefonoText.Text = "011123456" : nuovo.EmailText.Text = "sede2@example.it"
        Using New Messaggi()
            nuovo.SalvaButton.PerformClick()
        End Using
        home.ClientiToolStrip.PerformClick()
        Dim clienti = Progetto.Forms.RicercaCliente

        ' The panel opened with the main window lists the new centre once opened again.
        Progetto.Forms.AvvioRapido.Close()
        home.ApriAvvioRapidoToolStripMenuItem.PerformClick()
        Dim rapido = Progetto.Forms.AvvioRapido
        Assert.True(rapido.GroupBox2.Visible)
        rapido.CentriComboBox.SelectedIndex = rapido.CentriComboBox.FindStringExact("Sede2 - Via Po(TO)")
        Schermi.Evento(rapido.CentriComboBox, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.Equal(2, CInt(ModuloAccesso.UtenteLoggato.CodiceCentro))
        Assert.Equal(2, ModuloAccesso.CentroUtente.ID)
        Assert.Equal("Torino", ModuloAccesso.CentroUtente.Città)
        ' The windows of the other centre are closed; the panel stays.
        Assert.True(clienti.IsDisposed)
        Assert.False(rapido.IsDisposed)
    End Sub

    <Fact>
    Public Sub IntroEAvvioRapidoAllaPrimaAperturaLIntroNonTorna()
        Call New SQLQuery().EseguiNonQuery("UPDATE Impostazioni SET AvvioRapido='True', SkipIntro='False'")
        Accedi("admin", "admin")
        Dim intro = Application.OpenForms.OfType(Of Intro).Single()
        Assert.True(Progetto.Forms.AvvioRapido.Visible)
        intro.CheckBox1.Checked = True
        Schermi.Evento(intro.LinkIxneTo, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(intro.LinkIxneTo.Links(0)))
        Assert.True(intro.IsDisposed)
        Assert.True(CBool(Impostazione("SkipIntro")))
        ' The next opening of the main window goes without it.
        Schermi.ChiudiTutto()
        Accedi("admin", "admin")
        Assert.Empty(Application.OpenForms.OfType(Of Intro))
        Assert.True(Progetto.Forms.AvvioRapido.Visible)
    End Sub

    ''' <summary>
    ''' Opening the main window deletes the appointments of the special "Ferie" treatment, gives a
    ''' type to treatments without one, and brings back the special treatments deleted.
    ''' </summary>
    <Fact>
    Public Sub LAperturaDiHomeCorreggeIDati()
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Call New CategoriaTrattamento("Speciali", ModuloAccesso.CentroUtente, 0).Add()
        Dim categoria = ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")
        Dim speciale = Function(nome As String)
                           Dim t As New Trattamento(nome, categoria, 15, 0, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario With {.ID = 0}, "", "", 0) With {.Super = True}
                           t.AddNewTrattamento(False)
                           Return ModuloAccesso.RecuparaIdentity("Trattamento")
                       End Function
        Dim ferie = speciale("Ferie")
        Dim pausa = speciale("Pausa pranzo")
        Dim piega = Correzioni.NuovoTrattamento("Piega")
        Dim q As New SQLQuery
        q.EseguiNonQuery("UPDATE Trattamento SET DEL='True' WHERE ID=" & pausa)
        q.EseguiNonQuery("UPDATE Trattamento SET type=NULL, Version=3 WHERE ID=" & piega)
        Dim cliente = Correzioni.NuovoCliente("Anna", "Rossi")
        For Each t In {ferie, piega}
            Call New Appuntamento(Now, New Cliente With {.ID = cliente}, New Trattamento With {.ID = t}, Today, "", 10, ModuloAccesso.CentroUtente, New Utente, ModuloAccesso.UtenteLoggato, False, 0, New Cabina) With {.Min1 = True}.InserisciAppuntamento()
        Next

        Schermi.ApriHome()
        CType(GetType(Home).GetField("fixThd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Progetto.Forms.Home), Thread).Join(10000)
        Assert.Equal({CLng(piega)}, q.RestituisciDataTable("SELECT Trattamento FROM Appuntamento").Rows.Cast(Of DataRow).Select(Function(r) CLng(r(0))))
        Assert.False(CBool(q.RestituisciDataTable("SELECT DEL FROM Trattamento WHERE ID=" & pausa).Rows(0)(0)))
        Assert.Equal(3, CInt(q.RestituisciDataTable("SELECT type FROM Trattamento WHERE ID=" & piega).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ModalitaServerRifiutataSeIlServerNonRisponde()
        ModuloAccesso.LockPremium.moduloServer = True
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Schermi.ApriHome()
        Using m As New Messaggi()
            ManutenzioneTests.NelleImpostazioni(Sub(f)
                                                    f.TabControl1.SelectedTab = f.DatiPage
                                                    f.RadioButton2.Checked = True
                                                    f.IpText.Text = "127.0.0.1" : f.IstanceText.Text = "SQLEXPRESS" : f.DatabaseText.Text = "IxneTo"
                                                    f.UsernameText.Text = "sa" : f.PasswordText.Text = "segreta"
                                                    f.NomeText.Text = "Centro Aurora"
                                                    f.TestServerButton.PerformClick()
                                                    Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_41))
                                                    f.Button1.PerformClick()
                                                    Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_23))
                                                End Sub)
        End Using
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "server.txt")))
        Assert.Equal("", Impostazione("Nome"))
    End Sub
End Class

''' <summary>An error the program catches is reported to the vendor's service with what it was doing.</summary>
<Collection("Programma")>
Public Class AvvioErroriTests
    Implements IClassFixture(Of ServizioCalvoDor)

    Private ReadOnly servizio As ServizioCalvoDor

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        TestDb.Apri()
    End Sub

    <Fact>
    Public Sub UnErroreVaNelRegistroDelFornitoreEAllUtente()
        Using m As New Messaggi()
            Call New SQLQuery().EseguiNonQuery("DELETE FROM Inesistente")
            Assert.True(m.Contiene("Si è verificato un errore in " & IxneTo.Update.SW.NomeSoft))
        End Using
        Dim log = CStr(Assert.Single(servizio.Archivio("SELECT messaggio FROM Log WHERE messaggio LIKE '%Inesistente%'").Rows.Cast(Of DataRow))(0))
        Assert.StartsWith(IxneTo.Update.SW.NomeSoft & " - " & IxneTo.Update.SW.Version, log)
        Assert.Contains("Inesistente", log.Substring(log.IndexOf("EX: ")))
    End Sub

    ''' <summary>
    ''' The log names the command and what the program was doing; a service that does not answer
    ''' changes nothing for the user.
    ''' </summary>
    <Fact>
    Public Sub IlRegistroPortaComandoENotaESenzaServizioLErroreEComunqueMostrato()
        Dim cmd As New SqlCeCommand("SELECT Nome FROM Impostazioni WHERE idCentro=@id")
        Using m As New Messaggi()
            Stack.CatchError(New InvalidOperationException("prova"), cmd, "salvataggio impostazioni")
            Dim log = CStr(Assert.Single(servizio.Archivio("SELECT messaggio FROM Log WHERE messaggio LIKE '%INFO: salvataggio%'").Rows.Cast(Of DataRow))(0))
            Assert.Contains("SQL: SELECT Nome FROM Impostazioni WHERE idCentro=@id", log)
            Assert.Contains("INFO: salvataggio impostazioni", log)

            Dim url = WebService._WebS.Url
            WebService._WebS.Url = "http://127.0.0.1:1/Service.asmx"
            Try
                Stack.CatchError(New InvalidOperationException("prova"), Nothing, "")
            Finally
                WebService._WebS.Url = url
            End Try
            Assert.Equal(2, m.Testi.Count)
        End Using
    End Sub
End Class

''' <summary>What the start and maintenance tests share.</summary>
Friend Module Avvio

    ''' <summary>The settings the program keeps in memory as they are now, put back by the returned action.</summary>
    Function FotoImpostazioni() As Action
        Dim campi = GetType(Home).Assembly.GetType("IxneTo.ModuloImpostazioni").GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Where(Function(c) Not c.IsLiteral AndAlso Not c.IsInitOnly).ToList()
        Dim valori = campi.Select(Function(c) c.GetValue(Nothing)).ToList()
        Return Sub()
                   For i = 0 To campi.Count - 1
                       campi(i).SetValue(Nothing, valori(i))
                   Next
               End Sub
    End Function

    ''' <summary>
    ''' This user's first start: the key of the accepted contract removed while it lives, then put
    ''' back as it was.
    ''' </summary>
    Class RegistroUtente
        Implements IDisposable

        Private Const Chiave As String = "Software\IxneTo"
        Private ReadOnly valori As Dictionary(Of String, Object)

        Sub New()
            Using k = Registry.CurrentUser.OpenSubKey(Chiave)
                If k IsNot Nothing Then valori = k.GetValueNames().ToDictionary(Function(n) n, Function(n) k.GetValue(n))
            End Using
            Cancella()
        End Sub

        ''' <summary>
        ''' Mono writes a key's values a while after they are set: written first, they do not bring
        ''' it back. (It also remembers a key opened under another spelling of its name, as the
        ''' start's check opens it, until the process ends: a test makes one first start only.)
        ''' </summary>
        Private Shared Sub Cancella()
            Registry.CurrentUser.OpenSubKey(Chiave)?.Flush()
            Registry.CurrentUser.DeleteSubKeyTree(Chiave, False)
        End Sub

        Sub Dispose() Implements IDisposable.Dispose
            Cancella()
            If valori Is Nothing Then Return
            Using k = Registry.CurrentUser.CreateSubKey(Chiave)
                For Each v In valori
                    k.SetValue(v.Key, v.Value)
                Next
                k.Flush()
            End Using
        End Sub
    End Class
End Module
