Imports System.Data.SqlServerCe
Imports System.Windows.Forms

''' <summary>
''' Jobs that stopped on Mono: settings of a centre with a VAT number, a pet without a photo, the
''' treatment edit and the forum's combo boxes.
''' </summary>
<Collection("Programma")>
Public Class MonoTests
    Implements IDisposable

    ''' <summary>
    ''' Built with each test instance and disposed in Dispose. It is created with OK as its answer,
    ''' and the tests read the texts it gathers through Contiene. Testi is joined into the failure
    ''' message, so a failed check shows every message seen.
    ''' </summary>
    Private ReadOnly m As New Messaggi(DialogResult.OK)

    ''' <summary>
    ''' Each test gets a freshly opened database. The client cache is cleared so nothing read by an
    ''' earlier test leaks in, and the settings are loaded from a new connection on that same
    ''' database.
    ''' </summary>
    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m.Dispose()
        ' ToList copies the open forms first. Closing a form removes it from
        ' Application.OpenForms, and changing that collection while enumerating it would throw.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' The first test puts a VAT number in the shared settings module, so it is cleared here
        ' for the tests that run after.
        ModuloImpostazioni.PIVA = ""
    End Sub

    Private Shared Sub Esegui(sql As String)
        ' Runs one statement per call on its own connection. The Using block disposes both command
        ' and connection even if ExecuteNonQuery throws.
        Using c As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), cmd As New SqlCeCommand(sql, c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub ConPartitaIvaLeImpostazioniSiApronoEUnCodiceModuloÈRifiutato()
        Esegui("UPDATE Impostazioni SET PIVA = '01234567890'")
        ' The settings module keeps its own copy of the row, so it is reloaded after the UPDATE.
        ' Without this the form would still show the old VAT value.
        CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Using f As New Impostazioni
            ' The start reads the licence of a centre with a VAT number.
            LockPremium.LoadPremiumSub()
            f.Show()
            Assert.Equal("01234567890", f.PivaText.Text)
            Assert.Equal(0, f.DataGridView1.Rows.Count)
            ' A code of today's date that no module has, on the modules' page.
            f.TabControl1.SelectedTab = f.TabPage5
            ' Built from today's day, month and year, each shifted by a fixed amount, around a
            ' fixed middle part, so the text changes from day to day.
            f.CodiceModuloText.Text = (Today.Day + 3).ToString("00") & (Today.Month + 5).ToString("00") & "abcdefg" & (Today.Year - 1987).ToString("00")
            f.AttivaModuloButton.PerformClick()
            Application.DoEvents()
            Assert.True(m.Contiene("non valido"), String.Join(" / ", m.Testi))
            Assert.False(m.Contiene("errore"))
        End Using
        ' A refused code must leave no trace: no registry key under the current user, and the USB
        ' backup flag still off.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium"))
        Assert.False(LockPremium.Backup_USB)
    End Sub

    <Fact>
    Public Sub ConPartitaIvaESenzaFileDiLicenzaIlBackupAvvisaCheNessunModuloÈAttivo()
        ' TestDb.Crea returns a connection string. Cutting the Data Source= prefix leaves the
        ' database path, and GetDirectoryName keeps its folder; a path ending in \run\IxneTo.sdf
        ' gives the folder \run.
        Dim cartella = Path.GetDirectoryName(TestDb.Crea().Substring("Data Source=".Length))
        File.WriteAllText(Path.Combine(cartella, "StringText.txt"), "")
        ' Writes to the database file in that folder directly, the one EseguiBackup is pointed at,
        ' rather than through ModuloAccesso.Conn.
        Using c As New SqlCeConnection("Data Source=" & Path.Combine(cartella, "IxneTo.sdf")), cmd As New SqlCeCommand("UPDATE Impostazioni SET PIVA = '01234567890', BackupEnabled = 1", c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' Every module locked, as on a fresh install.
        bkp.publicVar.LockPremium.Backup_USB = False
        ' Both backup flags are cleared on bkp.publicVar.LockPremium, the object the bkp code
        ' reads, before EseguiBackup runs.
        bkp.publicVar.LockPremium.Backup_Cloud = False
        bkp.Avvio.EseguiBackup(cartella)
        Application.DoEvents()
        Assert.True(m.Contiene("Nessun modulo di backup attivo"), String.Join(" / ", m.Testi))
        Assert.False(m.Contiene("errore"))
    End Sub

    <Fact>
    Public Sub LaModificaDellOperatoreMostraIlSuoCentro()
        ' Call lets the New expression stand as a statement. The last argument is the centre 1
        ' that CentroCombo must show, and RecuparaIdentity then gives the ID of the row just
        ' added.
        Call New Utente("Giulia", "Bianchi", New Date(1990, 1, 1), "F", "3330001111", "", "", "", "", "", "", "giulia", "giulia1", "", Utente.TipoDiAccount.OperatoreConAccesso, "1").AggiungiUtenteDB(False)
        Dim id = ModuloAccesso.RecuparaIdentity("Utenti")
        Using f As New ModificaOperatrice With {.id = id}
            ' As the operators' list opens it.
            f.Show()
            f.x.CaricaDati(id)
            f.riempicampi(f.x)
            Assert.Equal(1, f.CentroCombo.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub UnAnimaleSenzaFotoSiSalvaSiElencaESiModifica()
        Call New Cliente("Anna", "Rossi", New Date(1900, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Call New razza("Barboncino").addtodb()
        Using f As New aggiungianimale
            f.Show()
            f.NomeText.Text = "Fido"
            ' Index 1 rather than 0 picks the single client and the single breed just added, so
            ' each combo holds one entry ahead of them.
            f.ComboBox1.SelectedIndex = 1
            f.razzaComboBox.SelectedIndex = 1
            f.Button1.PerformClick()
            Assert.True(m.Contiene("successo"), String.Join(" / ", m.Testi))
        End Using
        ' The DEL filter keeps only rows not flagged deleted. Single fails if the save made no row
        ' or more than one.
        Dim animale = New animale().returndtMoreInfo("animali.DEL='False'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("Fido", animale("nome"))
        Assert.Equal("Anna Rossi", animale("Padrone"))
        Using f As New aggiungianimale With {.edit = True, .idDaMod = animale("id")}
            f.Show()
            f.NomeText.Text = "Fido Secondo"
            ' In edit mode the owner and breed are chosen by key through SelectedValue, taken from
            ' the row read above.
            f.ComboBox1.SelectedValue = animale("id_cliente")
            f.razzaComboBox.SelectedValue = animale("razza")
            f.Button1.PerformClick()
        End Using
        Assert.Equal("Fido Secondo", New animale().returndtMoreInfo("animali.DEL='False'").Rows(0)("nome"))
        Assert.False(m.Contiene("errore"))
    End Sub

    <Fact>
    Public Sub LaModificaDelTrattamentoMostraLaSuaCategoriaELaConserva()
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Call New CategoriaTrattamento("Corpo", ModuloAccesso.CentroUtente).Add()
        ' Corpo is added last, so the identity read here is its ID. The treatment is tied to it,
        ' and the edit must show Corpo, not Viso.
        Dim corpo = ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")
        Call New Trattamento("Massaggio", corpo, 30, 10D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario With {.ID = 0}).AddNewTrattamento(False)
        Dim id = ModuloAccesso.RecuparaIdentity("Trattamento")
        Using f As New ModificaTrattamento
            ' As the treatment list opens it.
            f.Show()
            f.TrattamentoLoad.ID = id
            f.TrattamentoLoad.CaricaDati(id)
            f.LoadInForm()
            ' The combo holds the category ID as SelectedValue and the name as Text, so both are
            ' checked.
            Assert.Equal(corpo, f.CategoriaText.SelectedValue)
            Assert.Equal("Corpo", f.CategoriaText.Text)
            f.NomeText.Text = "Massaggio rilassante"
            f.Button1.PerformClick()
            Application.DoEvents()
            Assert.True(m.Contiene("modificato"), String.Join(" / ", m.Testi))
        End Using
        Dim t As New Trattamento
        t.CaricaDati(id)
        Assert.Equal("Massaggio rilassante", t.Nome)
        ' The loaded treatment keeps its category as a string, hence the CStr on the ID.
        Assert.Equal(CStr(corpo), t.Categoria)
    End Sub
End Class

''' <summary>The forum against the stand-in of the vendor's server.</summary>
<Collection("Programma")>
Public Class MonoForumTests
    Implements IClassFixture(Of ServizioCalvoDor)

    Private ReadOnly servizio As ServizioCalvoDor

    ''' <summary>
    ''' xUnit builds one fixture for the whole class and passes it to each test's constructor.
    ''' </summary>
    Public Sub New(s As ServizioCalvoDor)
        servizio = s
    End Sub

    <Fact>
    Public Sub IlForumSiApreNellaLinguaDellUtenteEUnaNuovaDiscussioneHaLaSuaCategoria()
        ' A topic with category 3 is written to the service first, so the forum grid has a row
        ' when it opens.
        WebService._WebS.SocialScriviArgomentoPrimoLivello("Quale olio?", "Oli", "3", "Centro Aurora (Roma)", "1", CStr(IxneTo.Update.SW.ID))
        Using c As New Community
            c.Show()
            Assert.Equal("Italiano", c.ComboBox2.Text)
            Assert.Equal(IxneTo.My.Resources.commmodule_01, c.ComboBox1.Text)
            Assert.Equal("Oli", c.DataGridView1.Rows(0).Cells("oggetto").Value)
            Using f As New AggiungiDiscussione
                f.Show()
                ' The new-topic combo lists seven categories; index 1 is stored as category 2, as
                ' the query below checks.
                Assert.Equal(7, f.ComboBox1.Items.Count)
                f.ComboBox1.SelectedIndex = 1
                f.OggTextBox.Text = "Shampoo"
                f.MexTextBox.Text = "Quale consigliate?"
                f.Button1.PerformClick()
            End Using
            Assert.Equal("2", servizio.Archivio("SELECT idCategoria FROM SocialPrimoLivello WHERE oggetto='Shampoo'").Rows(0)(0))
        End Using
    End Sub
End Class
