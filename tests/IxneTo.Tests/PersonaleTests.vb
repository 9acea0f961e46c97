Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Staff accounts and their permissions, cabins, machines and centres, each driven through the
''' program's forms from the main window of the admin on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class PersonaleTests
    Implements IDisposable

    ''' <summary>
    ''' Run in Dispose to undo the admin login made in the constructor.
    ''' </summary>
    Private ReadOnly esci As Action
    ''' <summary>
    ''' The trial flag and both thread cultures are saved when each test's instance is built and put
    ''' back in Dispose. A test that changes them thus leaves them as it found them.
    ''' </summary>
    Private ReadOnly trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly culturaUI As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        TestDb.Apri()
        ' The shared operator, treatment, category, machine and cabin tables are cleared so the
        ' forms reload them from the fresh database.
        dtPublic._dtOpPublic = Nothing : dtPublic._DtTrattPublic = Nothing : dtPublic._dtCategoriePublic = Nothing
        dtPublic._dtMacchinariPublic = Nothing : dtPublic._dtCabinePublic = Nothing
        esci = Schermi.AccediAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        GestioneTrial.variabiliTrial.trialActive = trial
        Thread.CurrentThread.CurrentCulture = cultura
        Thread.CurrentThread.CurrentUICulture = culturaUI
    End Sub

    ''' <summary>The personal data that Wizard1 and NuovaOperatrice both ask for.</summary>
    Private Shared Sub Anagrafica(f As Form, nome As String)
        ' Each pair is a control name and its text. Find also searches nested containers, and
        ' Single throws if a form has none or more than one control of that name, so both forms
        ' must name these controls alike.
        For Each c In {("NomeText", nome), ("CognomeText", "Bianchi"), ("CellulareText", "3331112222"), ("IndirizzoText", "Via Roma 1"), ("CittàText", "Roma"), ("ProvinciaText", "RM"), ("CapText", "00100")}
            f.Controls.Find(c.Item1, True).Single().Text = c.Item2
        Next
    End Sub

    ''' <summary>Logs out from the main window and logs in again as another user.</summary>
    Private Shared Sub Rientra(utente As String, password As String)
        Progetto.Forms.Home.Logout()
        Dim l = Progetto.Forms.Login
        l.UsernameTextBox.Text = utente
        l.PasswordTextBox.Text = password
        ' While the block is open, a CompilaAnagrafica form that appears is closed by the given
        ' action, so the login goes on to the main window.
        Using Schermi.AllApertura(Of CompilaAnagrafica)(Sub(c) c.Close())
            l.OK.PerformClick()
        End Using
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OperatoreConAccessoDalWizardVedeSoloIPermessi()
        Progetto.Forms.Home.UtenteToolStripMenuItem.PerformClick()
        Progetto.Forms.RicercaOperatrice.Button6.PerformClick()
        Dim w1 = Progetto.Forms.Wizard1
        Anagrafica(w1, "Giulia")
        ' TipoAccount2 is the account with access, which leads on to Wizard2 for username,
        ' password and permissions. TipoAccount1, in a later test, saves at the first page.
        w1.TipoAccount2.Checked = True
        w1.AvantiButton.PerformClick()
        Dim w2 = Progetto.Forms.Wizard2
        w2.UserText.Text = "giulia"
        w2.PasswordText.Text = "segreta"
        w2.PlannerCheck.Checked = True
        w2.Trattamenti.Checked = True
        w2.Button1.PerformClick()
        ' A valid save disposes Wizard2 and shows WizardFine. Its FineButton returns to the list,
        ' which must then hold the new operator.
        Assert.True(w2.IsDisposed)
        Assert.True(Progetto.Forms.WizardFine.Visible)
        Progetto.Forms.WizardFine.FineButton.PerformClick()
        Assert.Contains(Progetto.Forms.RicercaOperatrice.DataGridView1.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Nome").Value) = "Giulia")

        Rientra("giulia", "segreta")
        Assert.Equal("giulia", ModuloAccesso.UtenteLoggato.Username)
        Dim h = Progetto.Forms.Home
        Assert.True(h.Visible)
        ' The main window's entries follow the granted permissions. With planner and treatments,
        ' the planner, treatments and promo items are available, while clients, suppliers, users,
        ' cabins and settings stay hidden.
        Assert.Equal({True, True, True}, {h.PlannerButton.Available, h.TrattamentiToolStrip.Available, h.PromoToolStrip.Available})
        Assert.Equal({False, False, False, False, False}, {h.ClientiToolStrip.Available, h.FornitoriToolStrip.Available, h.UtenteToolStripMenuItem.Available, h.CabineButton.Available, h.ImpostazioniToolStripMenuItem1.Available})
    End Sub

    ''' <summary>
    ''' The account kinds stand in TipoCombo in the enum's order: without access, with access,
    ''' administrator (the last one only in the cloud edition).
    ''' </summary>
    <Fact>
    Public Sub NuovaOperatriceConAccessoEntraCoiSuoiPermessi()
        Progetto.Forms.Home.UtenteToolStripMenuItem.PerformClick()
        Progetto.Forms.RicercaOperatrice.Button1.PerformClick()
        Dim f = Progetto.Forms.NuovaOperatrice
        Anagrafica(f, "Marta")
        f.UserText.Text = "marta"
        f.PasswordText.Text = "segreta"
        f.TipoCombo.SelectedIndex = Utente.TipoDiAccount.OperatoreConAccesso
        f.PlannerCheck.Checked = True
        f.ClientiCheck.Checked = True
        Using New Messaggi()
            f.Button1.PerformClick()
        End Using
        Assert.True(f.IsDisposed)

        ' Login with the new credentials returns True and fills UtenteLoggato with the stored
        ' account. Its kind and permissions are read next, and only planner and clients were
        ' ticked.
        Assert.True(ModuloAccesso.UtenteLoggato.Login("marta", "segreta", False))
        Dim u = ModuloAccesso.UtenteLoggato
        Assert.Equal(Utente.TipoDiAccount.OperatoreConAccesso, u.CategoriaAccount)
        Assert.Equal({True, True, False, False}, {u.Permessi.Planner, u.Permessi.Clienti, u.Permessi.Trattamenti, u.Permessi.risorse})
    End Sub

    <Fact>
    Public Sub UtenteGiaUsatoSenzaPermessiOSenzaAccessoNonEntra()
        Progetto.Forms.Home.UtenteToolStripMenuItem.PerformClick()
        Dim ricerca = Progetto.Forms.RicercaOperatrice
        ricerca.Button6.PerformClick()
        Dim w1 = Progetto.Forms.Wizard1
        Anagrafica(w1, "Giulia")
        w1.TipoAccount2.Checked = True
        w1.AvantiButton.PerformClick()
        Dim w2 = Progetto.Forms.Wizard2
        ' admin is the account already logged in, so the name is taken. The first click, with no
        ' permission ticked, gets the permission message; the second, with planner ticked, gets
        ' the duplicate-name message.
        w2.UserText.Text = "admin"
        w2.PasswordText.Text = "segreta"
        Using m As New Messaggi()
            w2.Button1.PerformClick()
            Assert.True(m.Contiene("almeno un permesso"))
            w2.PlannerCheck.Checked = True
            w2.Button1.PerformClick()
            Assert.True(m.Contiene("già esistente"))
        End Using
        ' Both refusals leave the wizard open. It is closed by hand so the next Button6 click gets
        ' a new Wizard1 from My.Forms, which makes a new default instance once the old one is
        ' disposed.
        Assert.False(w2.IsDisposed)
        w2.Close()

        ' An operator without access is saved at the first page and has no login.
        ricerca.Button6.PerformClick()
        w1 = Progetto.Forms.Wizard1
        Anagrafica(w1, "Anna")
        w1.TipoAccount1.Checked = True
        w1.AvantiButton.PerformClick()
        Assert.True(Progetto.Forms.WizardFine.Visible)
        ' The operator without access is stored with a username, yet logging in with it and an
        ' empty password fails. The refused operator from the first attempt was never stored.
        Dim anna = New Utente().RestituisciDTall().Select("Nome='Anna'")
        Assert.Single(anna)
        Assert.False(ModuloAccesso.UtenteLoggato.Login(CStr(anna(0)("Username")), "", False))
        Assert.Empty(New Utente().RestituisciDTall().Select("Nome='Giulia'"))
    End Sub

    <Fact>
    Public Sub CabinaAggiuntaRinominataEliminata()
        Progetto.Forms.Home.CabineButton.PerformClick()
        Dim g = Progetto.Forms.GestioneCabine
        ' A function rather than a value, so each call reads the grid as it stands after the last
        ' click.
        Dim nomi = Function() g.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nome").Value)).ToArray()
        Using New Messaggi()
            g.Button2.PerformClick()
            Progetto.Forms.AggiungiCabina.TextBox1.Text = "Cabina 1"
            Progetto.Forms.AggiungiCabina.Button1.PerformClick()
            Assert.Equal({"Cabina 1"}, nomi())
            ' The MOD cell of row 0 opens the same AggiungiCabina form for renaming, and the CAN
            ' cell deletes. The grid and the table must both end empty.
            Schermi.Clic(g.DataGridView1, "MOD", 0)
            Progetto.Forms.AggiungiCabina.TextBox1.Text = "Cabina relax"
            Progetto.Forms.AggiungiCabina.Button1.PerformClick()
            Assert.Equal({"Cabina relax"}, nomi())
            Schermi.Clic(g.DataGridView1, "CAN", 0)
        End Using
        Assert.Empty(nomi())
        Assert.Empty(New Cabina().ReturnDT("").Rows)
    End Sub

    <Fact>
    Public Sub MacchinarioAdUsoMistoNelTrattamento()
        ModuloAccesso.LockPremium.moduloPlusMacchinari = True
        Progetto.Forms.Home.MacchinariButton.PerformClick()
        Dim m = Progetto.Forms.Macchinari
        Using New Messaggi()
            m.Button2.PerformClick()
            Progetto.Forms.AggiungiMacchinario.TextBox1.Text = "Laser"
            Progetto.Forms.AggiungiMacchinario.mistoRadio.Checked = True
            Progetto.Forms.AggiungiMacchinario.Button1.PerformClick()
        End Using
        Dim laser = m.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Nome").Value) = "Laser")
        Assert.Equal("Ad uso misto", CStr(laser.Cells("Utilizzo").Value))
        Dim idLaser = CInt(laser.Cells("ID").Value)

        ' A 20-minute treatment with the machine: the operator works the first and third 5 minutes.
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Dim t = Progetto.Forms.NuovoTrattamento
        t.Show()
        t.CategoriaText.SelectedIndex = 0
        t.NomeText.Text = "Epilazione"
        t.PrezzoText.Text = "40"
        ' With a 20-minute duration and a machine of mixed use, the grid splits the time into
        ' 5-minute intervals: 20 / 5 = 4 rows.
        t.NumericUpDown1.Value = 20
        t.RadioButton1.Checked = True
        t.mistoComboBox.SelectedValue = idLaser
        Assert.Equal(4, t.DataGridView1.Rows.Count)
        ' The first save, with no interval ticked, raises a message about the first interval,
        ' answered No. Rows 0 and 2 are then ticked and the save stores the treatment with the
        ' machine.
        Using msg As New Messaggi(DialogResult.No)
            t.Button1.PerformClick()
            Assert.True(msg.Contiene("primo intervallo"))
            t.DataGridView1.Rows(0).Cells("check").Value = True
            t.DataGridView1.Rows(2).Cells("check").Value = True
            t.Button1.PerformClick()
        End Using
        Dim tr As New Trattamento
        tr.CaricaDati(ModuloAccesso.RecuparaIdentity("Trattamento"))
        Assert.Equal(idLaser, tr.idMacc)
        Dim minuti = New plusMacchinari().returnDTOrderByMin(tr.ID, idLaser).Rows.Cast(Of DataRow)
        ' Row i covers minutes 5i to 5i+5, so rows 0 and 2 are stored as 0-5 and 10-15, in minute
        ' order.
        Assert.Equal({"0-5", "10-15"}, minuti.Select(Function(r) CStr(r("minString"))))
    End Sub

    <Fact>
    Public Sub SecondoCentroAggiuntoIlTerzoRifiutato()
        ' With the multi-centre module on, one centre beyond the starting one is accepted, so the
        ' grid shows 2 rows after the save.
        ModuloAccesso.LockPremium.moduloGestioneMultiCentro = True
        Progetto.Forms.Home.CentriToolStrip.PerformClick()
        Dim c = Progetto.Forms.Centri
        c.InserisciButton.PerformClick()
        Dim n = Progetto.Forms.NuovoCentro
        n.CodiceText.Text = "PI"
        n.IndirizzoText.Text = "Via Santa Maria" : n.CivicoText.Text = "3"
        n.CittàText.Text = "Pisa" : n.ProvinciaText.Text = "PI" : n.CAPText.Text = "56126"
        n.TelefonoText.Text = "050123456" : n.EmailText.Text = "pisa@prova.it"
        Using New Messaggi()
            n.SalvaButton.PerformClick()
        End Using
        Assert.True(n.IsDisposed)
        Assert.Equal(2, c.DataGridView1.Rows.Count)
        Dim pisa = CInt(c.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("CodiceCentro").Value) = "PI").Cells("ID").Value)
        ' The new centre gets its own copy of the settings.
        Assert.Single(New SQLQuery().RestituisciDataTable("SELECT ID FROM Impostazioni WHERE idCentro=" & pisa).Rows)

        ' The third insert is refused at once: no NuovoCentro form opens and the table still holds
        ' two centres.
        Using m As New Messaggi()
            c.InserisciButton.PerformClick()
            Assert.True(m.Contiene("ulteriori centri"))
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of NuovoCentro))
        Assert.Equal(2, New Centro().RestituisciDataSet().Tables(0).Rows.Count)
    End Sub
End Class
