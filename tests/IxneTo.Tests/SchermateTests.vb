Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.Windows.Forms
Imports SourceGrid
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' A new client saved with "Salva e Apri Privacy" opens the consent form filled from the stored
''' client, once the centre has a GDPR template (set as the settings store it).
''' </summary>
<Collection("Programma")>
Public Class SchermateNuovoClienteTests
    Implements IDisposable

    ''' <summary>
    ''' The premium flag and the update destination are read when each test instance is built, so
    ''' Dispose can put back the values the earlier tests left.
    ''' </summary>
    Private ReadOnly firmaPrima As Boolean = ModuloAccesso.LockPremium.gdprConFirma
    Private ReadOnly destinazionePrima As Software.DestinatarioSoftware = IxneTo.Update.SW.Destination

    Public Sub New()
        TestDb.Apri()
        ' The shared clients table is set to Nothing so this test does not start from a table an
        ' earlier test filled.
        dtPublic._dtClientiPublic = Nothing
        ' Signature consent is switched on for this test only; Dispose restores the value read
        ' above.
        ModuloAccesso.LockPremium.gdprConFirma = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each nome In {"ConsensoInformato", "NuovoCliente"}
            ' Both forms this test can leave open are passed by name to the closing helper before
            ' the shared settings are put back.
            FunzioniFormMDI.VerificaEChiudiFormAperto(nome)
        Next
        ModuloAccesso.LockPremium.gdprConFirma = firmaPrima
        ' The template this test stored is dropped from the shared settings, so later tests start
        ' with no GDPR template.
        ModuloImpostazioni.gdprImage = Nothing
        IxneTo.Update.SW.Destination = destinazionePrima
    End Sub

    <Fact>
    Public Sub SalvaEApriPrivacyApreIlConsensoDelClienteSalvato()
        ' A blank 40 by 40 PNG is the centre's template, saved through the settings' own routine
        ' before the form opens; the last assertion checks that the consent form shows an image.
        Using modello As New Bitmap(40, 40), ms As New MemoryStream
            modello.Save(ms, Imaging.ImageFormat.Png)
            ModuloImpostazioni.AggiornaFileGDPR_Impostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), ms.ToArray())
        End Using
        Dim f As New NuovoCliente
        f.Show()
        ' DoEvents lets the form's Load and first paint run before the fields are filled.
        Application.DoEvents()
        f.NomeText.Text = "Lucia" : f.CognomeText.Text = "Verdi" : f.TelefonoText.Text = "3334445555"
        f.GiornoText.Text = "12" : f.MeseText.Text = "5" : f.AnnoText.Text = "1985"
        f.LuogoNascitaText.Text = "Parma" : f.provNascitaTextBox.Text = "PR" : f.CFText.Text = "VRDLCU85E52G337X"
        f.CittàText.Text = "Parma" : f.ProvinciaText.Text = "PR" : f.IndirizzoText.Text = "Via Roma" : f.civicoTextBox.Text = "3" : f.CapText.Text = "43121"
        ' Messaggi is given DialogResult.Yes for the boxes shown during the save, and its Testi
        ' puts their texts into the message of a failed assertion.
        Using m As New Messaggi(DialogResult.Yes)
            f.salvaApriButton.PerformClick()
            Application.DoEvents()
            Assert.True(f.IsDisposed, String.Join(" | ", m.Testi))
        End Using
        ' Single fails if the consent form did not open or opened more than once; its client ID
        ' must be the last identity of Cliente, the row just saved.
        Dim consenso = Application.OpenForms.OfType(Of ConsensoInformato).Single()
        Assert.Equal(ModuloAccesso.RecuparaIdentity("Cliente"), CInt(consenso._cl.ID))
        Assert.Equal("Verdi", consenso._cl.Cognome)
        Assert.NotNull(consenso.PictureBox1.Image)
    End Sub

End Class

''' <summary>
''' A booking made in the planner starts with a provisional sale: its cell says that it is still to
''' be cashed.
''' </summary>
<Collection("Programma")>
Public Class SchermatePlannerTests
    Implements IDisposable

    ''' <summary>
    ''' Opening hours, user and centre are captured here and restored in Dispose, since the
    ''' constructor overwrites all four.
    ''' </summary>
    Private ReadOnly orari As Integer() = {ModuloImpostazioni.OrarioApertura, ModuloImpostazioni.OrarioChiusura}
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._dtHighlightedCellsPublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ' The built-in administrator of the seed data is logged in.
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        ' Hours 8 to 20 give the planner a known range of rows, and the 10:00 booking falls inside
        ' it.
        ModuloImpostazioni.OrarioApertura = 8
        ModuloImpostazioni.OrarioChiusura = 20
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each nome In {"CreateApp", "Planner"}
            FunzioniFormMDI.VerificaEChiudiFormAperto(nome)
        Next
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        ModuloImpostazioni.OrarioApertura = orari(0)
        ModuloImpostazioni.OrarioChiusura = orari(1)
    End Sub

    <Fact>
    Public Sub LaPrenotazioneConVenditaProvvisoriaERiportataDaIncassare()
        Dim op = PlannerTests.NuovoOperatore("Giulia")
        Dim cliente = PlannerTests.NuovoCliente("Anna", "Rossi")
        ' The category is added before the treatment is created.
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        Dim piega = PlannerTests.NuovoTrattamento("Piega", 30)
        Dim p = Progetto.Forms.Planner
        Using New Messaggi(DialogResult.Yes)
            p.Show()
            Application.DoEvents()
            ' 8 minus DayOfWeek always lands on a Monday: a Wednesday (3) adds 5 days, a Monday
            ' adds 7, a Sunday (0) adds 8.
            p.DateTimePicker1.Value = Today.AddDays(8 - Today.DayOfWeek)
            PlannerTests.Prenota(p, op, cliente, piega, "10:00")
        End Using
        Dim g = p.Grid5
        Dim c5 = PlannerTests.Colonna(g, op)
        ' The booking's text is in the cell two columns left of the operator's column, and row 0
        ' is left out of the search.
        Dim cella = Enumerable.Range(1, g.RowsCount - 1).Select(Function(i) g(i, c5 - 2)).First(Function(x) x IsNot Nothing AndAlso x.DisplayText.Contains("Rossi Anna"))
        ' The cell text marks the sale as still to be cashed and the tooltip calls it provisional,
        ' both checked ignoring case.
        Assert.Contains("da incassare", cella.DisplayText, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("provvisori", cella.ToolTipText, StringComparison.OrdinalIgnoreCase)
    End Sub

End Class
