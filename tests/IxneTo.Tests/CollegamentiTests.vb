Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Parts of the program reached from its main window, on a fresh database with admin logged in:
''' the invoice register and the stock movements from the toolbar, an invoice of the register in
''' the day's and the month's takings, and the pending-appointment panel at the main window's start.
''' </summary>
<Collection("Programma")>
Public Class CollegamentiTests
    Implements IDisposable

    ''' <summary>
    ''' Cleanup returned by Schermi.AccediAdmin. Dispose runs it first, before risposte is disposed
    ''' and the GDPR image is cleared.
    ''' </summary>
    Private ReadOnly esci As Action
    ''' <summary>
    ''' Created with DialogResult.Yes as the field is initialised, so it exists before the
    ''' constructor body and the login run. It stays alive through every step of each test until
    ''' Dispose.
    ''' </summary>
    Private ReadOnly risposte As New Messaggi(DialogResult.Yes)

    Public Sub New()
        ' The database is opened before the cached tables are cleared and the admin logs in, so
        ' the login and the settings read both work on the fresh database.
        TestDb.Apri()
        ' Each cached table is set to Nothing so that no table filled by an earlier test in the
        ' same collection is carried into this one.
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing : dtPublic._dtOpPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing
        ' With home:=False, each test that needs the main window opens it itself through ApriHome.
        esci = Schermi.AccediAdmin(home:=False)
        ' The settings that the login loads before it opens the main window.
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        ' Both flags are turned on for every test. FatturazioneButton.Visible and the takings
        ' windows reached from Home are asserted with them on.
        ModuloAccesso.LockPremium.Fatturazione = True
        ModuloAccesso.LockPremium.Incassi = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        risposte.Dispose()
        ' Cleared because the GDPR test stores a loaded image in this shared setting, and it would
        ' otherwise remain for the next test.
        ModuloImpostazioni.gdprImage = Nothing
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String) As Integer
        ' The client gets a fixed birth date and phone number. Its ID is read with
        ' RecuparaIdentity("Cliente") straight after the insert, so no other insert may run in
        ' between.
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Private Shared Function ApriHome() As Home
        ' Uses the project's default Home instance, so later lookups through Progetto.Forms.Home
        ' reach the same window. DoEvents lets queued messages run before the test clicks
        ' anything.
        Dim h = Progetto.Forms.Home
        h.Show()
        Application.DoEvents()
        Return h
    End Function

    <Fact>
    Public Sub IlPulsanteDeiRicorrentiDelPlannerApreGliAppuntamentiRicorrenti()
        ' Enabled before Home and the planner open, and the recurring-appointments button's
        ' visibility is then asserted.
        ModuloAccesso.LockPremium.moduloPrenotazioniMassive = True
        ApriHome().PlannerButton.PerformClick()
        Dim p = Progetto.Forms.Planner
        Assert.True(p.appricoButton.Visible)
        p.appricoButton.PerformClick()
        Assert.True(FunzioniFormMDI.VerificaFormAperto("AppuntamentiRicorrenti"))
    End Sub

    <Fact>
    Public Sub AllAvvioIlPannelloElencaLaPrenotazioneProvvisoriaDiOggi()
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        ' The operator's ID is the text the planner shows in the header cell of a hidden column.
        ' The column search below uses it.
        Dim op = ModuloAccesso.RecuparaIdentity("Utenti")
        Dim cl = NuovoCliente("Anna", "Rossi")
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento("Piega", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Dim tratt = ModuloAccesso.RecuparaIdentity("Trattamento")
        ' Booked today at 10:00 from the planner's "+".
        Dim p = Progetto.Forms.Planner
        p.Show()
        p.DateTimePicker1.Value = Today
        p.Button2.PerformClick()
        ' Single fails unless exactly one hidden column has a header equal to the operator ID. The
        ' time is read two columns to its left (c - 2), and the booking cell is one column to its
        ' left (c - 1).
        Dim c = Enumerable.Range(0, p.Grid1.ColumnsCount).Single(Function(i) Not p.Grid1.Columns(i).Visible AndAlso p.Grid1(0, i).DisplayText = CStr(op))
        ' The search starts at row 1 to skip the header row, and it takes the first row whose time
        ' cell starts with "10:00".
        Dim r = Enumerable.Range(1, p.Grid1.RowsCount - 1).First(Function(i) p.Grid1(i, c - 2).DisplayText.StartsWith("10:00"))
        ' The booking cell is focused before CellButton_Click so that the click acts on that cell.
        p.Grid1.Selection.Focus(New SourceGrid.Position(r, c - 1), True)
        p.CellButton_Click()
        Dim f = Progetto.Forms.CreateApp
        f.ClienteCombo.SelectedValue = cl
        f.TrattamentoCombo.SelectedValue = tratt
        ' The handler is called by hand after both values are set, and before InsButton saves the
        ' appointment.
        f.ComboBox2_SelectedIndexChanged()
        f.InsButton.PerformClick()
        ' The planner is closed before Home opens, so the panel is checked as it appears when the
        ' main window starts.
        p.Close()
        ApriHome()
        Assert.True(FunzioniFormMDI.VerificaFormAperto("Notifica2"))
        Dim n = Progetto.Forms.Notifica2
        ' The loop polls with DoEvents until the progress bar hides or 20 seconds pass. The rows
        ' are checked after that in either case.
        Dim fine = Now.AddSeconds(20)
        Do While n.ProgressBar1.Visible AndAlso Now < fine
            Application.DoEvents()
        Loop
        ' The link text is expected as time, then surname, then first name, as in "10:00 - Rossi
        ' Anna".
        Assert.Contains(n.DataGridView1.Rows.Cast(Of DataGridViewRow), Function(riga) CStr(riga.Cells("link").Value).Contains("10:00 - Rossi Anna"))
    End Sub

    <Fact>
    Public Sub FatturazioneApreIlRegistroFatture()
        Dim h = ApriHome()
        Assert.True(h.FatturazioneButton.Visible)
        h.FatturazioneButton.PerformClick()
        Assert.True(FunzioniFormMDI.VerificaFormAperto("RegistroFatture"))
    End Sub

    <Fact>
    Public Sub MagazzinoApreIMovimentiDiMagazzino()
        ApriHome().MagazzinoToolStrip.PerformClick()
        Assert.True(FunzioniFormMDI.VerificaFormAperto("visMovimentiMagazzino"))
    End Sub

    <Fact>
    Public Sub UnaFatturaDelRegistroEntraNegliIncassiDelGiornoEDelMese()
        Dim cl = NuovoCliente("Anna", "Rossi")
        ' Amounts of 122 and 22 are passed. The takings assertions below expect the 122 figure.
        Dim fatt As New Fattura(1, Today, CStr(cl), "Contanti", "", 122D, 22D, True, New Byte() {1}, ModuloAccesso.CentroUtente)
        fatt.AggiungiFatturaDB()
        Dim h = ApriHome()
        h.FatturazioneButton.PerformClick()
        Dim r = Progetto.Forms.RegistroFatture
        r.Button1.PerformClick()
        ' Exactly one row is expected: the invoice just added.
        Assert.Equal(1, r.DataGridView1.Rows.Count)
        h.SituazioneGiornalieraToolStripMenuItem.PerformClick()
        Dim c = Progetto.Forms.ChiusuraCassa
        ' FormatNumber(122D, 2) gives the amount with two decimals in the current culture,
        ' followed by a space and the currency symbol from the settings.
        Assert.Equal(FormatNumber(122D, 2) & " " & ModuloImpostazioni.SimboloValuta, c.TotaleText.Text)
        ' Only the start of the label is compared: the payment method and the amount.
        Assert.StartsWith("Contanti: " & FormatNumber(122D, 2), c.Label4.Text)
        h.ReportMensileToolStripMenuItem.PerformClick()
        Dim m = Progetto.Forms.ReportChiusuraMensile
        Assert.StartsWith("Totale mese: " & FormatNumber(122D, 2), m.TotaleLabel.Text)
    End Sub

    <Fact>
    Public Sub IlModuloDelConsensoCaricatoInGeneraModulisticaVaNelleImpostazioni()
        ModuloAccesso.LockPremium.gdprConFirma = True
        ModuloImpostazioni.gdprImage = Nothing
        ' A random file name in the temp folder keeps test runs from sharing the image file.
        Dim immagine = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".png")
        Using b As New Drawing.Bitmap(20, 30)
            b.Save(immagine, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim f As New GeneraModulistica
        f.Show()
        ' SalvaCome is scoped to the button click only, with the path of the PNG just written.
        Using Schermi.SalvaCome(immagine)
            f.ModuloButton.PerformClick()
        End Using
        ' A height of 30 matches the bitmap written above, which is 20 wide and 30 high.
        Assert.Equal(30, ModuloImpostazioni.gdprImage.Height)
        ' Read back as the next start reads it.
        ModuloImpostazioni.gdprImage = Nothing
        ' Reloading the settings after clearing the image shows that the template was stored in
        ' the database, not just held in memory.
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Assert.Equal(30, ModuloImpostazioni.gdprImage.Height)
        IO.File.Delete(immagine)
    End Sub

End Class
