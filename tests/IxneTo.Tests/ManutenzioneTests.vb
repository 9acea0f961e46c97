Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Settings and maintenance, from the admin's main window on a fresh database of a centre that
''' has no VAT number yet: the general settings, the hours checked against the shifts, the
''' reseller's panel, the purge of a year and the backup settings.
''' </summary>
<Collection("Programma")>
Public Class ManutenzioneTests
    Implements IDisposable

    ''' <summary>
    ''' AccediAdmin returns the action that logs out. The FotoImpostazioni snapshot is taken when
    ''' the instance is created, and the action it returns runs in Dispose after the logout.
    ''' </summary>
    Private ReadOnly esci As Action
    Private ReadOnly impostazioni As Action = Avvio.FotoImpostazioni()

    ''' <summary>
    ''' The shared tables are set to Nothing so that the new database's data are loaded in place of
    ''' tables kept from another test. The admin is logged in without opening Home, and each test
    ''' opens it itself.
    ''' </summary>
    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtTrattPublic = Nothing : dtPublic._dtOpPublic = Nothing
        dtPublic._DtAcqPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._dtCategoriePublic = Nothing
        esci = Schermi.AccediAdmin(home:=False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        impostazioni()
    End Sub

    ''' <summary>Opens the settings from the main window and works in them while they are open.</summary>
    Friend Shared Sub NelleImpostazioni(azione As Action(Of Impostazioni))
        ' The settings open through Home's menu item, so Home must already be open
        ' (Schermi.ApriHome) before this is called.
        Schermi.NelDialogo(Sub() Progetto.Forms.Home.ImpostazioniToolStripMenuItem1.PerformClick(), azione)
    End Sub

    ''' <summary>The centre's address, which every save asks for.</summary>
    Friend Shared Sub Indirizzo(f As Impostazioni)
        f.IndirizzoText.Text = "Via Roma" : f.CittàText.Text = "Roma" : f.ProvinciaText.Text = "RM" : f.CAPText.Text = "00100"
        f.TelefonoText.Text = "061234567" : f.EmailText.Text = "centro@example.it"
    End Sub

    ''' <summary>
    ''' The column name is joined straight into the SQL, so callers pass only fixed column names.
    ''' Rows(0) needs the settings row of centre 1 to exist.
    ''' </summary>
    Private Shared Function Impostazione(colonna As String) As Object
        Return New SQLQuery().RestituisciDataTable("SELECT " & colonna & " FROM Impostazioni WHERE idCentro=1").Rows(0)(0)
    End Function

    <Fact>
    Public Sub ImpostazioniGeneraliSalvateERilette()
        Schermi.ApriHome()
        ' Messaggi records the messages shown while it is alive, so Contiene can check that the
        ' save was confirmed.
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  f.NomeText.Text = "Centro Aurora"
                                  Indirizzo(f)
                                  ' NumericUpDown1 holds the VAT rate, which is read back below
                                  ' from the IVA column as 10.
                                  f.NumericUpDown1.Value = 10
                                  f.CustomOrarioRadio.Checked = True
                                  f.Orario1Spin.Value = 7 : f.Orario2Spin.Value = 19
                                  f.AvvioRapidoCheck.Checked = True
                                  f.IxneToBreveCheck.Checked = False
                                  f.NewsCheck.Checked = False
                                  f.Button1.PerformClick()
                              End Sub)
            Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_03))
        End Using
        ' Name, VAT, opening and closing hours are read back from the database, not from the form.
        ' Both the save and the values are checked.
        Assert.Equal({"Centro Aurora", "10", "7", "19"}, {CStr(Impostazione("Nome")), CStr(Impostazione("IVA")), CStr(Impostazione("Apertura")), CStr(Impostazione("Chiusura"))})
        Assert.True(CBool(Impostazione("SkipIntro")))
        ' The saved name also shows in Home's title, in brackets. The address is stored on the
        ' centre's own row.
        Assert.Contains("[Centro Aurora]", Progetto.Forms.Home.Text)
        Assert.Equal("Via Roma", New Centro().RestituisciDataSet().Tables(0).Rows(0)("Indirizzo"))

        ' Opening the settings a second time checks that the form loads from the database every
        ' value that was just saved.
        NelleImpostazioni(Sub(f)
                              Assert.Equal("Centro Aurora", f.NomeText.Text)
                              Assert.Equal("Via Roma", f.IndirizzoText.Text)
                              Assert.Equal(10D, f.NumericUpDown1.Value)
                              Assert.True(f.CustomOrarioRadio.Checked)
                              Assert.Equal({7D, 19D}, {f.Orario1Spin.Value, f.Orario2Spin.Value})
                              Assert.True(f.AvvioRapidoCheck.Checked)
                              Assert.False(f.IxneToBreveCheck.Checked)
                              Assert.False(f.NewsCheck.Checked)
                          End Sub)
    End Sub

    ''' <summary>With the shifts module, opening hours that leave out a shift, or end before they begin, are not saved.</summary>
    <Fact>
    Public Sub OrariFuoriDaiTurniONonValidiRifiutati()
        ModuloAccesso.LockPremium.ModuloTurni = True
        Call New Utente("Giulia", "Verdi", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        ' Monday mornings from 8 to 13, as the shifts window saves a part-time day.
        Call New Turni With {.dal = Today.AddHours(8), .al = Today.AddHours(13), .tipo = Turni.TipoTurno.PartTime, .ut = New Utente With {.ID = ModuloAccesso.RecuparaIdentity("Utenti")}, .day = 1}.addtodb()
        Schermi.ApriHome()
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  Indirizzo(f)
                                  f.RadioButton920.Checked = True
                                  f.Button1.PerformClick()
                                  Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_25))
                                  f.CustomOrarioRadio.Checked = True
                                  ' Opening at 12 and closing at 10 ends before it begins, so this
                                  ' save is refused with its own message.
                                  f.Orario1Spin.Value = 12 : f.Orario2Spin.Value = 10
                                  f.Button1.PerformClick()
                                  Assert.True(m.Contiene("Intervallo orario apertura centro non valido"))
                                  ' Neither save went through, so the database still holds the 8
                                  ' and 20 of the fresh database.
                                  Assert.Equal({8, 20}, {CInt(Impostazione("Apertura")), CInt(Impostazione("Chiusura"))})

                                  ' The preset chosen by RadioButton821 covers the 8 to 13 shift,
                                  ' so this save is accepted, and 8 and 21 are read back after the
                                  ' dialog closes.
                                  f.RadioButton821.Checked = True
                                  f.Button1.PerformClick()
                              End Sub)
        End Using
        Assert.Equal({8, 21}, {CInt(Impostazione("Apertura")), CInt(Impostazione("Chiusura"))})
    End Sub

    ''' <summary>The reseller's data are saved with a password that then guards their page.</summary>
    <Fact>
    Public Sub PannelloRivenditoreProtettoDallaSuaPassword()
        ModuloAccesso.LockPremium.moduloRivenditore = True
        Schermi.ApriHome()
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  Indirizzo(f)
                                  f.rivNameSwTextBox.Text = "Bellezza Pro"
                                  ' With only the name filled in, the save is refused until every
                                  ' required reseller field has a value.
                                  f.Button1.PerformClick()
                                  Assert.True(m.Contiene("Compilare tutti i campi obbligatori della sezione rivenditore"))
                                  f.rivNumTextBox.Text = "021234567" : f.rivEmailTextBox.Text = "info@bellezzapro.example"
                                  f.rivIndirizzoTextBox.Text = "Via Torino 5, Milano" : f.rivSitoWebTextBox.Text = "www.bellezzapro.example"
                                  f.rivPswTextBox.Text = "chiave"
                                  f.Button1.PerformClick()
                              End Sub)
            Assert.Equal("http://www.bellezzapro.example", Impostazione("rivSitoWeb"))

            NelleImpostazioni(Sub(f)
                                  f.TabControl1.SelectedTab = f.rivenditoreTabPage
                                  ' On reopening, the password panel hides the reseller page. It
                                  ' stays until the saved password is entered, and a wrong one
                                  ' leaves it in place.
                                  Assert.True(f.rivPassPanel.Visible)
                                  f.rivPswLoginText.Text = "sbagliata"
                                  f.rivLoginButton.PerformClick()
                                  Assert.True(m.Contiene("Password errata!"))
                                  Assert.True(f.rivPassPanel.Visible)
                                  f.rivPswLoginText.Text = "chiave"
                                  f.rivLoginButton.PerformClick()
                                  Assert.False(f.rivPassPanel.Visible)
                                  Assert.Equal("Bellezza Pro", f.rivNameSwTextBox.Text)
                                  Assert.Equal("www.bellezzapro.example", f.rivSitoWebTextBox.Text)
                              End Sub)
        End Using
    End Sub

    ''' <summary>Sales, appointments and ledger entries of a year and those before it are deleted; later ones stay.</summary>
    <Fact>
    Public Sub PuliziaDeiDatiDiUnAnno()
        ModuloAccesso.LockPremium.moduloPuliziaDati = True
        Dim cliente = Correzioni.NuovoCliente("Anna", "Rossi")
        Dim piega = Correzioni.NuovoTrattamento("Piega")
        ' The same sale, sale line, appointment and ledger entry are written for 2022 and 2024, on
        ' the same day. The purge with a cut-off of 31 December 2022 must remove only the 2022
        ' copies.
        For Each anno In {2022, 2024}
            Dim data As New Date(anno, 3, 10)
            Call New Acq(data, 50D, 0, 61D, True, New Cliente With {.ID = cliente}, "Contanti", "", 22D, "").AddToDb(True)
            ' The sale line is tied to its sale through RecuparaIdentity("Acq"), so it must come
            ' right after that sale's insert.
            Call New Acquisto(CStr(piega), data, New Promo With {.ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), 61D) With {.iva = 22D}.AddToDb(True)
            Call New Appuntamento(Now, New Cliente With {.ID = cliente}, New Trattamento With {.ID = piega}, data, "", 10, ModuloAccesso.CentroUtente, New Utente, ModuloAccesso.UtenteLoggato, False, 0, New Cabina) With {.Min1 = True}.InserisciAppuntamento()
            Call New Movimento(Movimento.TipoMovimento.Uscita, data, "6", "Detersivi", 0, 20D, 0, 0, New Acquisto, 1, 0, 0, 0).AddToDB()
        Next
        Schermi.ApriHome()
        ' Messaggi answers Yes to every question the purge asks, including its confirmation.
        Using m As New Messaggi(DialogResult.Yes)
            NelleImpostazioni(Sub(f)
                                  f.TabControl1.SelectedTab = f.puliziaTabPage
                                  f.DateTimePicker1.Value = New Date(2022, 12, 31)
                                  f.pNotaCleanCheckBox.Checked = True
                                  f.Button3.PerformClick()
                                  ' The purge runs on a background worker, so the test waits for
                                  ' it to finish before the dialog closes and the tables are
                                  ' checked.
                                  Mani.Attendi(Function() Not f.BackgroundWorker1.IsBusy)
                              End Sub)
            Assert.True(m.Contiene("Operazione completata!"))
        End Using
        For Each tabella In {"Acq", "Appuntamento", "Movimento"}
            Assert.Equal({2024}, New SQLQuery().RestituisciDataTable("SELECT Data FROM " & tabella).Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).Year))
        Next
    End Sub

    ''' <summary>Nothing is deleted unless confirmed, and the ledger only when asked.</summary>
    <Fact>
    Public Sub PuliziaSoloConfermataEPrimaNotaSoloSeScelta()
        ModuloAccesso.LockPremium.moduloPuliziaDati = True
        Dim cliente = Correzioni.NuovoCliente("Anna", "Rossi")
        Call New Acq(New Date(2022, 3, 10), 50D, 0, 61D, True, New Cliente With {.ID = cliente}, "Contanti", "", 22D, "").AddToDb(True)
        Call New Movimento(Movimento.TipoMovimento.Uscita, New Date(2022, 3, 10), "6", "Detersivi", 0, 20D, 0, 0, New Acquisto, 1, 0, 0, 0).AddToDB()
        Schermi.ApriHome()
        ' Unlike the previous test, this purge does not tick pNotaCleanCheckBox, so the ledger
        ' must stay in every case. The answer given to the confirmation is the only thing that
        ' changes.
        Dim pulisci = Sub(risposta As DialogResult)
                          Using New Messaggi(risposta)
                              NelleImpostazioni(Sub(f)
                                                    f.TabControl1.SelectedTab = f.puliziaTabPage
                                                    f.DateTimePicker1.Value = New Date(2022, 12, 31)
                                                    f.Button3.PerformClick()
                                                    Mani.Attendi(Function() Not f.BackgroundWorker1.IsBusy)
                                                End Sub)
                          End Using
                      End Sub
        Dim righe = Function(tabella As String) New SQLQuery().RestituisciDataTable("SELECT ID FROM " & tabella).Rows.Count
        ' Answering No deletes nothing: one sale and one ledger entry remain.
        pulisci(DialogResult.No)
        Assert.Equal({1, 1}, {righe("Acq"), righe("Movimento")})
        ' Answering Yes removes the 2022 sale, while the ledger entry is kept because the ledger
        ' was not chosen.
        pulisci(DialogResult.Yes)
        Assert.Equal({0, 1}, {righe("Acq"), righe("Movimento")})
    End Sub

    <Fact>
    Public Sub ImpostazioniDelBackupSalvateERilette()
        ModuloAccesso.LockPremium.Backup_USB = True
        ' Only the path is saved and read back. The folder is not created by this test.
        Dim cartella = Path.Combine(Path.GetTempPath(), "copie")
        Schermi.ApriHome()
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  Indirizzo(f)
                                  f.BackupCheck.Checked = True
                                  f.BackCustomPathRadio.Checked = True
                                  f.BackupDirText.Text = cartella
                                  f.Button1.PerformClick()
                              End Sub)
            Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_03))
        End Using
        ' The flags are read back as text: backup on, the custom path, and the default path off.
        Assert.Equal({"True", cartella, "False"}, {CStr(Impostazione("BackupEnabled")), CStr(Impostazione("BackupPath")), CStr(Impostazione("BackupPathDefault"))})
        NelleImpostazioni(Sub(f)
                              Assert.True(f.BackupCheck.Checked)
                              Assert.True(f.BackCustomPathRadio.Checked)
                              Assert.Equal(cartella, f.BackupDirText.Text)
                          End Sub)
    End Sub

    ''' <summary>A chosen folder left empty is refused; without a backup module the backup cannot be switched on.</summary>
    <Fact>
    Public Sub BackupSenzaCartellaOSenzaModuloRifiutato()
        Schermi.ApriHome()
        Using m As New Messaggi()
            NelleImpostazioni(Sub(f)
                                  ' Schermi.Evento runs the control's OnClick, so the click
                                  ' handler runs as it would for a user's click. Without the
                                  ' Backup_USB module the click is refused with impostazioni_08,
                                  ' and the box stays unchecked.
                                  Schermi.Evento(f.BackupCheck, "OnClick", EventArgs.Empty)
                                  Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_08))
                                  Assert.False(f.BackupCheck.Checked)
                              End Sub)
            ModuloAccesso.LockPremium.Backup_USB = True
            NelleImpostazioni(Sub(f)
                                  Indirizzo(f)
                                  f.BackupCheck.Checked = True
                                  f.BackCustomPathRadio.Checked = True
                                  ' A path of only a space counts as empty, so the save is refused
                                  ' with impostazioni_22.
                                  f.BackupDirText.Text = " "
                                  f.Button1.PerformClick()
                                  Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_22))
                              End Sub)
            ' The save confirmation never appears, and BackupEnabled is still DBNull as in the
            ' fresh database, because nothing was written.
            Assert.False(m.Contiene(IxneTo.My.Resources.impostazioni_03))
        End Using
        Assert.IsType(Of DBNull)(Impostazione("BackupEnabled"))
    End Sub
End Class

''' <summary>
''' The warning, as the main window opens, that the centre's cloud backup has expired: the
''' vendor's service tells when the subscription of the centre's VAT number began.
''' </summary>
<Collection("Programma")>
Public Class ManutenzioneCloudTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    ''' <summary>
    ''' xUnit makes one ServizioCalvoDor for the whole class, so its ServizioBak rows carry over
    ''' from one test to the next. The constructor clears them for each test.
    ''' </summary>
    Private ReadOnly servizio As ServizioCalvoDor
    Private ReadOnly esci As Action
    Private ReadOnly impostazioni As Action = Avvio.FotoImpostazioni()

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        servizio.Archivio("DELETE FROM ServizioBak")
        TestDb.Apri()
        ' The fresh database has no VAT number. Setting one gives Home a number to look up in the
        ' service's ServizioBak rows.
        Call New SQLQuery().EseguiNonQuery("UPDATE Impostazioni SET PIVA='01234567890'")
        esci = Schermi.AccediAdmin(home:=False)
        ModuloAccesso.LockPremium.moduloBackupCloud = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        impostazioni()
    End Sub

    ''' <summary>Opens the main window with the subscription begun that many months ago; the messages it shows.</summary>
    Private Function Avvisi(mesiFa As Integer) As List(Of String)
        ' A subscription row for this VAT number is stored with a start date mesiFa months before
        ' today.
        servizio.Archivio("INSERT INTO ServizioBak(piva, dataAtt) VALUES('01234567890', @p0)", Today.AddMonths(-mesiFa))
        Using m As New Messaggi()
            Schermi.ApriHome()
            ' The check runs on BackgroundWorker6. The test waits for it, then DoEvents handles
            ' the messages still waiting on the UI thread, so any warning is shown before Testi is
            ' read.
            Mani.Attendi(Function() Not Progetto.Forms.Home.BackgroundWorker6.IsBusy)
            Application.DoEvents()
            Return m.Testi
        End Using
    End Function

    <Fact>
    Public Sub AvvisoDelBackupCloudScaduto()
        ' With a subscription begun 14 months ago, the expired-backup warning is the only message
        ' shown.
        Assert.Equal({IxneTo.My.Resources.home_13}, Avvisi(14))
    End Sub

    ''' <summary>Not within the year, nor when the settings say not to warn.</summary>
    <Fact>
    Public Sub NessunAvvisoEntroLAnnoOSeNonRichiesto()
        ' At 11 months no message is shown.
        Assert.Empty(Avvisi(11))
        ' Closed as a logout closes it, which starts no backup.
        Progetto.Forms.Home.noBackup = True
        Schermi.ChiudiTutto()
        ' The old row is removed, so the next call of Avvisi leaves a single subscription row.
        servizio.Archivio("DELETE FROM ServizioBak")
        ' The cloud backup settings are updated with True, True. After that, a subscription begun
        ' 14 months ago no longer gives any warning.
        ModuloImpostazioni.AggiornaImpostazioniBackupCloud(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString), True, True)
        Assert.Empty(Avvisi(14))
    End Sub
End Class
