Imports System.Reflection
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Treatments and their categories, the advanced stock settings of a product and the suppliers,
''' each driven through the program's forms as the admin on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class CatalogoTests
    Implements IDisposable

    Private ReadOnly esci As Action

    Public Sub New()
        TestDb.Apri()
        dtPublic._DtTrattPublic = Nothing : dtPublic._dtCategoriePublic = Nothing : dtPublic._dtOpPublic = Nothing
        dtPublic._DtProdPublic = Nothing : dtPublic._dtMacchinariPublic = Nothing : dtPublic._dtAppPublic = Nothing
        esci = Schermi.AccediAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
    End Sub

    Private Shared Function Riga(sql As String) As DataRow
        Return New SQLQuery().RestituisciDataTable(sql).Rows.Cast(Of DataRow).SingleOrDefault()
    End Function

    Private Shared Function NuovaCategoria(nome As String) As Integer
        Call New CategoriaTrattamento(nome, ModuloAccesso.CentroUtente).Add()
        dtPublic._dtCategoriePublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")
    End Function

    Private Shared Function NuovoTrattamento(nome As String, categoria As Integer) As Integer
        Call New Trattamento(nome, CStr(categoria), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    <Fact>
    Public Sub NuovoTrattamentoConNuovaCategoriaCompareNellaLista()
        Dim lista = Progetto.Forms.ListaTrattamenti
        lista.Show()
        lista.Button2.PerformClick()
        Dim f = Progetto.Forms.NuovoTrattamento
        Assert.True(f.Visible)
        f.AddClienteButton.PerformClick()
        Progetto.Forms.AddCategoria.CategoriaText.Text = "Viso"
        Progetto.Forms.AddCategoria.Button1.PerformClick()
        f.NomeText.Text = "Pulizia viso"
        f.NumericUpDown1.Value = 45
        ' The price is typed with VAT (22%) and stored without it.
        f.PrezzoText.Text = "61"
        Using m As New Messaggi(DialogResult.No)
            f.Button1.PerformClick()
            Assert.True(m.Contiene("Vuoi inserire un altro trattamento"))
        End Using
        Assert.True(f.IsDisposed)
        Dim t = Riga("SELECT Trattamento.Prezzo, Trattamento.Durata, CategoriaTrattamento.Nome AS Cat FROM Trattamento INNER JOIN CategoriaTrattamento ON CategoriaTrattamento.ID = Trattamento.Categoria WHERE Trattamento.Nome='Pulizia viso'")
        Assert.Equal({"Viso", "45", "50"}, {CStr(t("Cat")), CStr(t("Durata")), CDec(t("Prezzo")).ToString("0.##")})
        Dim righe = lista.DataGridView1.Rows.Cast(Of DataGridViewRow)
        Assert.Equal({"Pulizia viso"}, righe.Select(Function(r) CStr(r.Cells("Nome").Value)))
        Assert.Equal(61D, Math.Round(CDec(righe(0).Cells("Prezzo").Value), 2))
    End Sub

    ''' <summary>
    ''' The edit window opens on the treatment as stored, its category chosen in the combo, so only
    ''' price and duration are touched.
    ''' </summary>
    <Fact>
    Public Sub TrattamentoModificatoDallaListaSalvaPrezzoEDurata()
        Dim capelli = NuovaCategoria("Capelli")
        Dim piega = NuovoTrattamento("Piega", capelli)
        Dim lista = Progetto.Forms.ListaTrattamenti
        lista.Show()
        Schermi.Clic(lista.DataGridView1, "MOD", 0)
        Dim f = Progetto.Forms.ModificaTrattamento
        Assert.Equal("Piega", f.NomeText.Text)
        Assert.Equal(61D, CDec(f.PrezzoText.Text))
        f.PrezzoText.Text = "73,2"
        f.NumericUpDown1.Value = 40
        Using New Messaggi()
            f.Button1.PerformClick()
        End Using
        Assert.True(f.IsDisposed)
        Dim t As New Trattamento
        t.CaricaDati(piega)
        Assert.Equal({60D, 40D, capelli}, {Math.Round(t.Prezzo, 2), CDec(t.Durata), CDec(t.Categoria)})
        Assert.Equal(73.2D, Math.Round(CDec(lista.DataGridView1.Rows(0).Cells("Prezzo").Value), 2))
    End Sub

    <Fact>
    Public Sub NomeGiaUsatoODurataNonMultiplaDi5Rifiutati()
        Dim capelli = NuovaCategoria("Capelli")
        NuovoTrattamento("Piega", capelli)
        Dim colore = NuovoTrattamento("Colore", capelli)
        Dim f = Progetto.Forms.NuovoTrattamento
        f.Show()
        f.CategoriaText.SelectedIndex = 0
        f.PrezzoText.Text = "30"
        Using m As New Messaggi(DialogResult.No)
            f.NomeText.Text = "Taglio"
            f.NumericUpDown1.Value = 42
            f.Button1.PerformClick()
            Assert.True(m.Contiene("multiplo di 5"))
            f.NomeText.Text = "piega"
            f.NumericUpDown1.Value = 30
            f.Button1.PerformClick()
            Assert.True(m.Contiene("esiste"))
        End Using
        Assert.False(f.IsDisposed)
        f.Close()

        ' Renamed in the edit window to a name another treatment has.
        Dim g = Progetto.Forms.ModificaTrattamento
        g.Show()
        g.TrattamentoLoad.CaricaDati(colore)
        g.LoadInForm()
        g.CategoriaText.SelectedIndex = 0
        g.NomeText.Text = "Piega"
        Using m As New Messaggi()
            g.Button1.PerformClick()
            Assert.True(m.Contiene("esiste"))
        End Using
        Assert.Equal(2, New SQLQuery().RestituisciDataTable("SELECT ID FROM Trattamento WHERE DEL='False'").Rows.Count)
        Assert.Single(New SQLQuery().RestituisciDataTable("SELECT ID FROM Trattamento WHERE Nome='Piega'").Rows)
    End Sub

    <Fact>
    Public Sub CategoriaConTrattamentiNonSiElimina()
        Dim capelli = NuovaCategoria("Capelli")
        Dim piega = NuovoTrattamento("Piega", capelli)
        Dim c = Progetto.Forms.RicercaCategoria
        c.Show()
        Using m As New Messaggi()
            Schermi.Clic(c.DataGridView1, "CAN", 0)
            Assert.True(m.Contiene("ci sono trattamenti collegati"))
            Assert.Equal(1, c.DataGridView1.Rows.Count)

            ' Once its treatment is deleted from the list, the category goes too.
            Dim lista = Progetto.Forms.ListaTrattamenti
            lista.Show()
            Schermi.Clic(lista.DataGridView1, "CAN", 0)
            Assert.Equal(0, lista.DataGridView1.Rows.Count)
            Schermi.Clic(c.DataGridView1, "CAN", 0)
        End Using
        Assert.Equal(0, c.DataGridView1.Rows.Count)
        Assert.Equal("True", CStr(Riga("SELECT DEL FROM CategoriaTrattamento WHERE ID=" & capelli)("DEL")))
    End Sub

    Private Shared Function NuovoFornitore(nome As String, piva As String) As Integer
        Call New Fornitore(nome, piva, "RSSMRA80A01H501U", "Italia", "Roma", "Via Appia 1", "RM", "00100", "Mario", "061234567", "", "", "info@" & nome & ".it", ModuloAccesso.CentroUtente, "").AddNewFornitore(False)
        Return ModuloAccesso.RecuparaIdentity("Fornitore")
    End Function

    <Fact>
    Public Sub RiordinoAlFornitoreSalvatoColProdottoEModificabile()
        ModuloAccesso.LockPremium.moduloMagazzAvanazato = True
        Dim forn = NuovoFornitore("cosmetici", "01234567890")
        Progetto.Forms.Home.ListaProdottiToolStrip.PerformClick()
        Dim ricerca = Progetto.Forms.RicercaProdotto
        ricerca.Button6.PerformClick()
        Dim f = Progetto.Forms.NuovoProdotto
        f.GestMagButton.PerformClick()
        Dim g = Progetto.Forms.GestioneMagAvanzata
        Using m As New Messaggi(DialogResult.No)
            g.QtaText.Text = "0"
            g.Button1.PerformClick()
            Assert.True(m.Contiene("maggiore di zero"))
            Assert.False(g.IsDisposed)
            g.QtaText.Text = "12"
            g.MailText.Text = "Servono 12 flaconi"
            g.Button1.PerformClick()
            Assert.True(g.IsDisposed)
            f.NomeText.Text = "Shampoo"
            f.FornitoreCombo.SelectedValue = forn
            f.NumericUpDown2.Value = 12.2D
            f.Button1.PerformClick()
        End Using
        Dim p = Riga("SELECT ID, qtaMag, messMag FROM Prodotto WHERE Descrizione='Shampoo'")
        Assert.Equal({"12", "Servono 12 flaconi"}, {CStr(p("qtaMag")), CStr(p("messMag"))})

        ' Opened again from the product's edit window, it shows them and takes new ones.
        Schermi.Clic(ricerca.DataGridView1, "MOD", 0)
        Dim modifica = Application.OpenForms.OfType(Of ModificaProdotto).Single()
        modifica.GestMagButton.PerformClick()
        g = Progetto.Forms.GestioneMagAvanzata
        Assert.Equal({"12", "Servono 12 flaconi"}, {g.QtaText.Text, g.MailText.Text})
        g.QtaText.Text = "20"
        g.Button1.PerformClick()
        Using New Messaggi()
            modifica.Button1.PerformClick()
        End Using
        Assert.Equal("20", CStr(Riga("SELECT qtaMag FROM Prodotto WHERE ID=" & CInt(p("ID")))("qtaMag")))
    End Sub

    <Fact>
    Public Sub FornitoreSenzaCodiceFiscaleSalvatoDopoConferma()
        Progetto.Forms.Home.FornitoriToolStrip.PerformClick()
        Dim ricerca = Progetto.Forms.RicercaFornitore
        ricerca.Button6.PerformClick()
        Dim f = Progetto.Forms.NuovoFornitore
        f.NomeText.Text = "Cosmetici Srl"
        f.PivaText.Text = "01234567890"
        f.PaeseText.Text = "Italia" : f.CittàText.Text = "Roma" : f.IndirizzoText.Text = "Via Appia 1"
        f.ProvinciaText.Text = "RM" : f.CapText.Text = "00100"
        f.ReferenteText.Text = "Mario" : f.TelefonoText.Text = "061234567" : f.EmailText.Text = "info@cosmetici.it"
        Using m As New Messaggi(DialogResult.Yes)
            f.Button1.PerformClick()
            Assert.True(m.Contiene("codice fiscale"))
        End Using
        Assert.True(f.IsDisposed)
        Dim id = ModuloAccesso.RecuparaIdentity("Fornitore")
        Assert.Equal({"Cosmetici Srl"}, ricerca.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nome").Value)))
        ' Asked to, the new product window opens on the supplier just saved.
        Assert.Equal(id, CInt(Progetto.Forms.NuovoProdotto.FornitoreCombo.SelectedValue))
    End Sub

    <Fact>
    Public Sub FornitoreModificatoDallaRicerca()
        Dim id = NuovoFornitore("cosmetici", "01234567890")
        Progetto.Forms.Home.FornitoriToolStrip.PerformClick()
        Dim ricerca = Progetto.Forms.RicercaFornitore
        Schermi.Clic(ricerca.DataGridView1, "MOD", 0)
        Dim f = Application.OpenForms.OfType(Of ModificaFornitore).Single()
        Assert.Equal("01234567890", f.PivaText.Text)
        f.TelefonoText.Text = "069999999"
        f.emailRadio.Checked = True
        Using New Messaggi()
            f.Button1.PerformClick()
        End Using
        Assert.True(f.IsDisposed)
        Dim x As New Fornitore
        x.CaricaDati(id)
        Assert.Equal({"069999999", "2"}, {x.Telefono, CStr(x.invioDefault)})
        Assert.Equal("069999999", CStr(ricerca.DataGridView1.Rows(0).Cells("Telefono").Value))
    End Sub

    <Fact>
    Public Sub PartitaIvaGiaUsataRifiutata()
        NuovoFornitore("cosmetici", "01234567890")
        Dim altro = NuovoFornitore("profumi", "09876543210")
        Progetto.Forms.Home.FornitoriToolStrip.PerformClick()
        Progetto.Forms.RicercaFornitore.Button6.PerformClick()
        Dim f = Progetto.Forms.NuovoFornitore
        f.NomeText.Text = "Copia Srl"
        f.PivaText.Text = "01234567890"
        Using m As New Messaggi()
            f.Button1.PerformClick()
            Assert.True(m.Contiene("già esistente"))
        End Using
        Assert.False(f.IsDisposed)

        ' Nor may an edit take another supplier's number.
        Dim g As New ModificaFornitore With {.id = altro}
        g.Show()
        g.x.CaricaDati(altro)
        g.RiempiCampi(g.x)
        g.PivaText.Text = "01234567890"
        Using m As New Messaggi()
            g.Button1.PerformClick()
            Assert.True(m.Contiene("già esistente"))
        End Using
        g.Close()
        Assert.Equal(2, New SQLQuery().RestituisciDataTable("SELECT ID FROM Fornitore").Rows.Count)
        Assert.Single(New SQLQuery().RestituisciDataTable("SELECT ID FROM Fornitore WHERE Piva='01234567890'").Rows)
    End Sub
End Class

''' <summary>
''' The main window as the admin's login leaves it, so that the windows the program opens as its
''' children load; and what a user does on a grid or in a dialog the program opens modally.
''' </summary>
Friend Module Schermi

    Sub ApriHome()
        ModuloImpostazioni.CaricaDatiImpostazioni(New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        ModuloImpostazioni.SkipIntro = True
        Progetto.Forms.Home.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>The licence flags as they are now, put back by the returned action.</summary>
    Function FotoLicenze() As Action
        Dim flag = GetType(Premium).GetProperties().Where(Function(p) p.PropertyType Is GetType(Boolean) AndAlso p.CanWrite).ToList()
        Dim valori = flag.Select(Function(p) p.GetValue(ModuloAccesso.LockPremium)).ToList()
        Return Sub()
                   For i = 0 To flag.Count - 1
                       flag(i).SetValue(ModuloAccesso.LockPremium, valori(i))
                   Next
               End Sub
    End Function

    ''' <summary>
    ''' The admin logged in on the test's database as the login leaves it, with the main window when
    ''' home is True. The returned action puts back the licence flags (first: closing the main window
    ''' with a backup module starts the backup program), closes every window and puts back the user
    ''' and the centre.
    ''' </summary>
    Function AccediAdmin(Optional home As Boolean = True) As Action
        Dim utente = ModuloAccesso.UtenteLoggato, centro = ModuloAccesso.CentroUtente, licenze = FotoLicenze()
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        If home Then ApriHome()
        Return Sub()
                   licenze()
                   ChiudiTutto()
                   ModuloAccesso.UtenteLoggato = utente
                   ModuloAccesso.CentroUtente = centro
               End Sub
    End Function

    ''' <summary>Closes every window and drops the forms' default instances.</summary>
    Sub ChiudiTutto()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        For Each campo In Progetto.Forms.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(c) GetType(Form).IsAssignableFrom(c.FieldType))
            CType(campo.GetValue(Progetto.Forms), Form)?.Dispose()
            campo.SetValue(Progetto.Forms, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Works in the first dialog of type T that apri shows modally, then closes it; a failed check
    ''' inside is raised once the dialog is gone.
    ''' </summary>
    Sub NelDialogo(Of T As Form)(apri As Action, azione As Action(Of T))
        Dim errore As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using AllApertura(Of T)(Sub(f)
                                   Try
                                       azione(f)
                                   Catch ex As Exception
                                       errore = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                   End Try
                                   If Not f.IsDisposed Then f.Close()
                               End Sub)
            apri()
        End Using
        errore?.Throw()
    End Sub

    ''' <summary>A click on the button cell of a grid row.</summary>
    Sub Clic(grid As DataGridView, colonna As String, riga As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(colonna).Index, riga)})
    End Sub

    ''' <summary>Raises a control's event as the user's action does (OnSelectionChangeCommitted...).</summary>
    Sub Evento(controllo As Control, metodo As String, e As EventArgs)
        controllo.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controllo, {e})
    End Sub

    ''' <summary>
    ''' Fills in the first dialog of type T that the program shows modally while the returned timer
    ''' lives, as the user would, then stops.
    ''' </summary>
    Function AllApertura(Of T As Form)(azione As Action(Of T)) As Timer
        Dim tempo As New Timer With {.Interval = 50}
        AddHandler tempo.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   tempo.Stop()
                                   azione(f)
                               End Sub
        tempo.Start()
        Return tempo
    End Function
    ''' <summary>
    ''' Answers the first save dialog the program shows while the returned timer lives: types the
    ''' file's path and presses Save, as the user would in Mono's file dialog.
    ''' </summary>
    Function SalvaCome(percorso As String) As Timer
        Dim tempo As New Timer With {.Interval = 50}
        AddHandler tempo.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name = "DialogForm")
                                   If f Is Nothing Then Return
                                   tempo.Stop()
                                   Dim dialogo = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                   Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)
                                   CType(campo("fileNameComboBox"), ComboBox).Text = percorso
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialogo, {Nothing, EventArgs.Empty})
                               End Sub
        tempo.Start()
        Return tempo
    End Function
End Module
