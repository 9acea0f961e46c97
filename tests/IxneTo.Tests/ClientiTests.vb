Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The clients: search and delete, new clients from the full form and the quick one, consent and
''' privacy forms, attachments, the per-client report, Excel export and import, the client score,
''' fixed discount and the breeds, each driven from the admin's main window on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class ClientiTests
    Implements IDisposable

    ''' <summary>
    ''' Returned by Schermi.AccediAdmin; Dispose calls it first, so the licence flags go back before
    ''' every window is closed, then the user and centre saved at login are restored.
    ''' </summary>
    Private ReadOnly esci As Action
    ''' <summary>
    ''' Captured when the test class is built and written back in Dispose, like the three fields
    ''' below, so values a test changes in the settings module do not reach the next test of the
    ''' collection.
    ''' </summary>
    Private ReadOnly modelloPrima As Drawing.Image = ModuloImpostazioni.gdprImage
    ''' <summary>
    ''' The client-score table; the score test sets it to Nothing and waits for the main window to
    ''' fill it again, so the value seen here is put back afterwards.
    ''' </summary>
    Private ReadOnly punteggiPrima As DataTable = modSchedaCl._dtModuloSchedaClientiPublic
    ''' <summary>
    ''' The settings test ticks the "new client" option in the list's settings, which changes this
    ''' flag; Dispose restores it.
    ''' </summary>
    Private ReadOnly nuovoClientePrima As Boolean = ModuloImpostazioni._showNuovoClienteInMenu
    ''' <summary>
    ''' Built as a new Software from the current ID, name, version and destination instead of
    ''' holding SW itself, so Dispose can put those four values back even if the edition in use
    ''' changes during a test.
    ''' </summary>
    Private ReadOnly edizionePrima As New Software(IxneTo.Update.SW.ID, IxneTo.Update.SW.NomeSoft, IxneTo.Update.SW.Version, IxneTo.Update.SW.Destination)

    ''' <summary>
    ''' Each test gets a fresh database, empty caches and an admin session.
    ''' </summary>
    Public Sub New()
        ' The database is opened before the login below, because AccediAdmin logs in and ApriHome
        ' reads the settings through ModuloAccesso.Conn.
        TestDb.Apri()
        ' These shared tables are set to Nothing so that nothing read from an earlier test's
        ' database is carried into this one.
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtCategoriePublic = Nothing : dtPublic._dtOpPublic = Nothing : dtPublic._dtAppPublic = Nothing
        ' With home left True the main window is shown, which the toolbar clicks in the tests
        ' need.
        esci = Schermi.AccediAdmin()
    End Sub

    ''' <summary>
    ''' Order matters: esci restores the licence flags before closing the windows, and only then are
    ''' the saved module values written back.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        ModuloImpostazioni.gdprImage = modelloPrima
        modSchedaCl._dtModuloSchedaClientiPublic = punteggiPrima
        IxneTo.Update.SW = edizionePrima
        ModuloImpostazioni._showNuovoClienteInMenu = nuovoClientePrima
    End Sub

    ''' <summary>
    ''' Adds a client with only name, surname and phone, born 1 January 1900, the same date the
    ''' quick form stores; returns the new ID from RecuparaIdentity.
    ''' </summary>
    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String) As Integer
        Call New Cliente(nome, cognome, New Date(1900, 1, 1), "", "F", "", "", "", telefono, "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        ' Clears the client cache so the next list the program opens includes the client just
        ' added.
        dtPublic._dtClientiPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    ''' <summary>
    ''' The column's values as strings in the grid's row order, so an Assert.Equal against an array
    ''' checks both the rows present and how they are sorted.
    ''' </summary>
    Private Shared Function Righe(grid As DataGridView, colonna As String) As IEnumerable(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(colonna).Value))
    End Function

    ''' <summary>
    ''' Opens the client search from the main window's toolbar and returns the form's default
    ''' instance, which is the window the toolbar click showed.
    ''' </summary>
    Private Shared Function Ricerca() As RicercaCliente
        Progetto.Forms.Home.ClientiToolStrip.PerformClick()
        Return Progetto.Forms.RicercaCliente
    End Function

    ''' <summary>
    ''' Search by part of the surname, then delete from a filtered list.
    ''' </summary>
    <Fact>
    Public Sub ClienteTrovatoPerCognomeEdEliminato()
        NuovoCliente("Anna", "Rossi", "3331112222")
        NuovoCliente("Marta", "Rossetti", "3331113333")
        NuovoCliente("Bruno", "Bianchi", "3331114444")
        Dim f = Ricerca()
        ' The label counts all three clients before any filter is typed.
        Assert.Equal("Clienti in archivio: 3", f.nClientiLabel.Text)
        f.CognomeText.Text = "ross"
        ' The lowercase "ross" matches two surnames regardless of case, and they come back sorted
        ' alphabetically.
        Assert.Equal({"Rossetti", "Rossi"}, Righe(f.DataGridView1, "Cognome"))
        Using m As New Messaggi(DialogResult.Yes)
            ' Row 1 of the filtered list is the second match; the Yes answer confirms the deletion
            ' the message names.
            Schermi.Clic(f.DataGridView1, "CAN", 1)
            Assert.True(m.Contiene("Stai per eliminare il cliente Anna Rossi"))
        End Using
        Assert.Equal({"Rossetti"}, Righe(f.DataGridView1, "Cognome"))
        ' Emptying the filter shows every client left, again in surname order.
        f.CognomeText.Text = ""
        Assert.Equal({"Bianchi", "Rossetti"}, Righe(f.DataGridView1, "Cognome"))
    End Sub

    ''' <summary>The list's own settings put the "new client" shortcut in the main window's toolbar.</summary>
    <Fact>
    Public Sub ImpostazioniDeiClientiMostranoNuovoClienteNellaBarra()
        ' The toolbar shortcut starts out hidden, which is what makes the later Available check
        ' meaningful.
        Dim f = Ricerca()
        Assert.False(Progetto.Forms.Home.AddClToolStripButton.Available)
        ' The settings window is opened modally by the button, so it is filled from NelDialogo's
        ' timer and closed there.
        NelDialogo(Of ClientiSettings)(AddressOf f.impostazioniButton.PerformClick,
                                       Sub(s)
                                           s.nuovoClienteCheckBox.Checked = True
                                           ' Button1 confirms the setting; the toolbar check runs
                                           ' once the dialog is gone.
                                           s.Button1.PerformClick()
                                       End Sub)
        Assert.True(Progetto.Forms.Home.AddClToolStripButton.Available)
    End Sub

    <Fact>
    Public Sub NuovoClienteSalvatoCompareNellaRicerca()
        Dim f = Ricerca()
        ' The default answer is taken for any message box, and the messages shown are kept for the
        ' check after the dialog closes.
        Using m As New Messaggi()
            NelDialogo(Of NuovoCliente)(AddressOf f.Button1.PerformClick,
                                        Sub(n)
                                            n.NomeText.Text = "Anna"
                                            n.CognomeText.Text = "Rossi"
                                            n.TelefonoText.Text = "3331112222"
                                            n.EmailText.Text = "anna@prova.example"
                                            n.FRadio.Checked = True
                                            ' Day, month and year are typed into three separate
                                            ' boxes; 3, 4 and 1985 are read back as 3 April 1985.
                                            n.GiornoText.Text = "3" : n.MeseText.Text = "4" : n.AnnoText.Text = "1985"
                                            n.Button1.PerformClick()
                                        End Sub)
            Assert.True(m.Contiene("Cliente inserito correttamente"))
        End Using
        Assert.Equal({"Rossi"}, Righe(f.DataGridView1, "Cognome"))
        Dim c As New Cliente
        ' The new client is reloaded by the ID shown in the grid, so the check covers what was
        ' stored rather than what the form displayed.
        c.CaricaDati(CInt(f.DataGridView1.Rows(0).Cells("ID").Value))
        Assert.Equal({"Anna", "3331112222", "anna@prova.example", "F"}, {c.Nome, c.Telefono, c.Email, c.Sesso})
        Assert.Equal(New Date(1985, 4, 3), c.DataNascita)
    End Sub

    ''' <summary>
    ''' Each refusal leaves the form open with what was typed; a phone number another client has is
    ''' only saved if the user says so.
    ''' </summary>
    <Fact>
    Public Sub NuovoClienteRifiutaDatiErratiEChiedeSeIlTelefonoEGiaUsato()
        ' An existing client with the same phone number, so the last save in the dialog runs into
        ' the duplicate-phone question.
        NuovoCliente("Marta", "Bianchi", "3331112222")
        Dim f = Ricerca()
        ' Every question is answered No, so the duplicate phone is refused and nothing is added.
        Using m As New Messaggi(DialogResult.No)
            NelDialogo(Of NuovoCliente)(AddressOf f.Button1.PerformClick,
                                        Sub(n)
                                            n.NomeText.Text = "Anna"
                                            n.CognomeText.Text = "Rossi"
                                            n.TelefonoText.Text = "3331112222"
                                            ' 31 February does not exist, so the date is refused
                                            ' before any other check.
                                            n.GiornoText.Text = "31" : n.MeseText.Text = "2" : n.AnnoText.Text = "1985"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("data di nascita non è valida"))
                                            ' A real date in 1900 is refused too; the year must be
                                            ' after 1900.
                                            n.GiornoText.Text = "3" : n.AnnoText.Text = "1900"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("successivo al 1900"))
                                            n.AnnoText.Text = "1985"
                                            ' Choosing a company makes VAT number and company name
                                            ' required.
                                            n.aziendaRadioButton.Checked = True
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("p.iva e ragione sociale"))
                                            ' A four-digit VAT number fails the eleven-digit rule.
                                            n.ragSocTextBox.Text = "Rossi Srl" : n.pivaTextBox.Text = "0123"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("11 cifre"))
                                            n.pivaTextBox.Text = "01234567890"
                                            n.Button1.PerformClick()
                                            ' The question about the shared phone names the
                                            ' existing client, surname first.
                                            Assert.True(m.Contiene("Bianchi Marta"))
                                        End Sub)
        End Using
        ' Only the client that existed before is in the list, so the form saved nothing.
        Assert.Equal({"Bianchi"}, Righe(f.DataGridView1, "Cognome"))
    End Sub

    ''' <summary>From the walk-in screen: the client saved is the one chosen there.</summary>
    <Fact>
    Public Sub ClienteRapidoDagliArriviDirettiVieneScelto()
        ' The walk-ins button needs this licence flag.
        ModuloAccesso.LockPremium.moduloArriviDiretti = True
        NuovoCliente("Anna", "Rossi", "3331112222")
        Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
        Dim arrivi = Progetto.Forms.add_arr_dir
        arrivi.clienteRapidoButton.PerformClick()
        Dim f = Progetto.Forms.AddClienteRapido
        f.NomeText.Text = "Marta"
        f.CognomeText.Text = "Bianchi"
        f.TelefonoText.Text = "3334445555"
        f.Button1.PerformClick()
        Assert.True(f.IsDisposed)
        Dim id = ModuloAccesso.RecuparaIdentity("Cliente")
        ' The quick client is the one selected in the walk-in combo, matched by the ID just
        ' stored.
        Assert.Equal(id, CInt(arrivi.ComboBox1.SelectedValue))
        Dim c As New Cliente
        c.CaricaDati(id)
        Assert.Equal({"Marta", "Bianchi", "3334445555"}, {c.Nome, c.Cognome, c.Telefono})
        ' The quick form has no birth date fields, so 1 January 1900 is stored.
        Assert.Equal(New Date(1900, 1, 1), c.DataNascita)
    End Sub

    <Fact>
    Public Sub ClienteRapidoSenzaTelefonoNonSalvato()
        ' Opened on its own, without the walk-in screen.
        Dim f = Progetto.Forms.AddClienteRapido
        f.Show()
        f.NomeText.Text = "Marta" : f.CognomeText.Text = "Bianchi"
        Using m As New Messaggi()
            ' Without a phone the message is shown and the form still closes, as the IsDisposed
            ' check shows.
            f.Button1.PerformClick()
            Assert.True(m.Contiene("nome, cognome e telefono"))
        End Using
        Assert.True(f.IsDisposed)
        ' RestituisciDTconEliminati also returns deleted rows, so an empty result means nothing
        ' was written at all.
        Assert.Empty(New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main").Rows)
    End Sub

    ''' <summary>The client's forms window, opened on the first client of the search.</summary>
    Private Shared Function Modulistica() As GeneraModulistica
        ' The forms window acts on the selected row, so row 0 is selected before Button5 is
        ' pressed.
        Dim f = Ricerca()
        f.DataGridView1.Rows(0).Selected = True
        f.Button5.PerformClick()
        Return Progetto.Forms.GeneraModulistica
    End Function

    ''' <summary>
    ''' The consent form drawn on the settings' template is signed on the pad: the signed image is
    ''' kept beside the program under the client's name and is what the form shows next time.
    ''' </summary>
    <Fact>
    Public Sub ConsensoFirmatoSalvatoEMostratoAllaRiapertura()
        ' Turns on the licence flag for consent signed on the pad.
        ModuloAccesso.LockPremium.gdprConFirma = True
        ' A blank 600 by 400 PNG becomes the settings' consent template; its size is what the
        ' signed image is checked against.
        Using modello As New Drawing.Bitmap(600, 400), png As New MemoryStream()
            modello.Save(png, Drawing.Imaging.ImageFormat.Png)
            ModuloImpostazioni.AggiornaFileGDPR_Impostazioni(New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString), png.ToArray())
        End Using
        Dim id = NuovoCliente("Anna", "Rossi", "3331112222")
        Dim g = Modulistica()
        g.ConsensoButton.PerformClick()
        Dim consenso = Application.OpenForms.OfType(Of ConsensoInformato).Single()
        ' With no signed file yet, the form shows the template.
        Assert.True(consenso.caricatoDefault)
        NelDialogo(Of firma)(AddressOf consenso.firmaButton.PerformClick,
                             Sub(p)
                                 ' One stroke on the pad: button down at (10,10), a move to
                                 ' (90,40) and release there, raised through the protected mouse
                                 ' handlers.
                                 Schermi.Evento(p.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                                 Schermi.Evento(p.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 90, 40, 0))
                                 Schermi.Evento(p.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 90, 40, 0))
                                 p.confermaButton.PerformClick()
                             End Sub)
        Dim c As New Cliente
        c.CaricaDati(id)
        Assert.StartsWith("Anna_Rossi_", c.gdprFirmatoFileName)
        ' The signed image is stored in gdpr_export under the program's startup folder, with the
        ' file name kept on the client.
        Dim firmato = Path.Combine(Application.StartupPath, "gdpr_export", c.gdprFirmatoFileName)
        Try
            ' Same size as the template, so the signature is drawn onto the template's image.
            Assert.Equal(New Drawing.Size(600, 400), Drawing.Image.FromFile(firmato).Size)
            consenso.Close()
            Progetto.Forms.RicercaCliente.Button5.PerformClick()
            g.ConsensoButton.PerformClick()
            ' Opened again, the form shows the signed file instead of the template.
            Assert.False(Application.OpenForms.OfType(Of ConsensoInformato).Single().caricatoDefault)
        Finally
            ' Windows are closed before the file is deleted; the folder sits beside the program
            ' and is removed only if nothing else is left in it.
            Schermi.ChiudiTutto()
            File.Delete(firmato)
            If Not Directory.EnumerateFileSystemEntries(Path.GetDirectoryName(firmato)).Any() Then Directory.Delete(Path.GetDirectoryName(firmato))
        End Try
    End Sub

    ''' <summary>
    ''' The privacy text is kept for every client; printing fills in the client's name and leaves the
    ''' document on the desktop for the program that opens it.
    ''' </summary>
    <Fact>
    Public Sub InformativaPrivacySalvataECompilataColCliente()
        NuovoCliente("Anna", "Rossi", "3331112222")
        Dim g = Modulistica()
        g.PrivacyButton.PerformClick()
        Dim p = Application.OpenForms.OfType(Of gdpr_form).Single()
        ' The text has [Nome] and [Cognome] placeholders, which printing replaces with the
        ' client's name.
        p.RicherTextBox1.Controls.OfType(Of RichTextBox).Single().Text = "Io sottoscritta [Nome] [Cognome] acconsento."
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Files already on the desktop are listed first, so the printed one is found as the only
        ' new match.
        Dim prima = Directory.GetFiles(desktop, "gdpr-*.rtf")
        Using m As New Messaggi()
            p.Button1.PerformClick()
            Assert.True(m.Contiene("Salvataggio effettuato"))
            ' Button1 saves the text and Button2 prints it.
            p.Button2.PerformClick()
        End Using
        Dim stampato = Directory.GetFiles(desktop, "gdpr-*.rtf").Except(prima).Single()
        Try
            Assert.Contains("Io sottoscritta Anna Rossi acconsento.", File.ReadAllText(stampato))
        Finally
            File.Delete(stampato)
        End Try
        p.Close()
        g.PrivacyButton.PerformClick()
        Dim testo = Application.OpenForms.OfType(Of gdpr_form).Single().RicherTextBox1.Controls.OfType(Of RichTextBox).Single().Text
        ' Opened again, the saved text still has its placeholders: only the printed copy is filled
        ' in. Trailing whitespace is ignored in the comparison.
        Assert.Equal("Io sottoscritta [Nome] [Cognome] acconsento.", testo.TrimEnd())
    End Sub

    <Fact>
    Public Sub AllegatoAggiuntoAlClienteEdEliminato()
        Dim id = NuovoCliente("Anna", "Rossi", "3331112222")
        ' The GEN button of the client's row opens the attachments window.
        Schermi.Clic(Ricerca().DataGridView1, "GEN", 0)
        Dim a = Application.OpenForms.OfType(Of modEAllegati).Single()
        Dim sorgente = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".txt")
        File.WriteAllText(sorgente, "Esami del sangue")
        Using m As New Messaggi()
            NelDialogo(Of addAllegato)(AddressOf a.addAll.PerformClick,
                                       Sub(d)
                                           ' Pressing OK before choosing a file only shows a
                                           ' message and keeps the dialog open.
                                           d.OK_Button.PerformClick()
                                           Assert.True(m.Contiene("Selezionare prima un file"))
                                           ' The browse button opens the program's file dialog
                                           ' modally; SalvaCome types the path there and confirms
                                           ' it.
                                           Using Schermi.SalvaCome(sorgente)
                                               d.SfogliaButton.PerformClick()
                                           End Using
                                           ' The name typed here gets the source file's extension,
                                           ' giving Analisi.txt.
                                           d.NomeText.Text = "Analisi"
                                           d.OK_Button.PerformClick()
                                       End Sub)
        End Using
        Assert.Equal({"Analisi.txt"}, Righe(a.DataGridView1, "nomefile"))
        Dim allegato = CInt(a.DataGridView1.Rows(0).Cells("id").Value)
        ' The stored bytes read back as the source file's text, so the file's contents were kept,
        ' not just its name.
        Assert.Equal("Esami del sangue", Text.Encoding.UTF8.GetString(FileCliente.returnByte(allegato)))
        Using m As New Messaggi(DialogResult.Yes)
            ' The delete column responds to a cell click rather than a content click, so
            ' OnCellClick is raised; Yes confirms.
            Schermi.Evento(a.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(a.DataGridView1.Columns("del").Index, 0))
        End Using
        Assert.Equal(0, a.DataGridView1.Rows.Count)
        ' No attachment rows remain for the client in the database either.
        Assert.Empty(FileCliente.ReturnDTCliente(id).Rows)
    End Sub

    ''' <summary>
    ''' Adds a new category and a treatment in it (30 minutes, 50 without VAT) and returns the
    ''' treatment's ID; each call creates its own category.
    ''' </summary>
    Private Shared Function Trattamento(nome As String) As Integer
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Call New IxneTo.Trattamento(nome, CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    ''' <summary>A sale of one treatment, 50 without VAT (61 with it), of which versato is paid.</summary>
    Private Shared Sub Vendita(cliente As Integer, trattamento As Integer, versato As Decimal)
        ' The flag passed after versato is True only when 61 is paid, which is 50 plus 22% VAT (50
        ' × 1.22 = 61).
        Call New Acq(Today, 50D, 0, versato, versato = 61D, New Cliente With {.ID = cliente}, "Contanti", "", 22D, "").AddToDb(True)
        ' The treatment line is tied to the sale just stored through its identity, with promo 0
        ' and 22% VAT.
        Call New Acquisto(CStr(trattamento), Today, New Promo With {.ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), 50D) With {.iva = 22D}.AddToDb(True)
        ' Both sales caches are cleared so the windows read the new sale.
        dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
    End Sub

    ''' <summary>
    ''' The report of what a client bought and still owes is written to the desktop as an Excel file
    ''' for the program that opens it.
    ''' </summary>
    <Fact>
    Public Sub ReportDelClienteConIlDaSaldare()
        ' The report column is shown only with this licence flag, which the Visible check below
        ' confirms.
        ModuloAccesso.LockPremium.moduloStampaGestPag = True
        Dim cl = NuovoCliente("Anna", "Rossi", "3331112222")
        ' 30 paid on a 61 sale leaves 31 to settle.
        Vendita(cl, Trattamento("Pulizia viso"), 30D)
        Dim f = Ricerca()
        Assert.True(f.DataGridView1.Columns("report").Visible)
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Earlier reports on the desktop are listed so the new file can be found by difference.
        Dim prima = Directory.GetFiles(desktop, "Report - Rossi Anna - *.xlsx")
        Using New Messaggi()
            Schermi.Clic(f.DataGridView1, "report", 0)
        End Using
        Dim report = Directory.GetFiles(desktop, "Report - Rossi Anna - *.xlsx").Except(prima).Single()
        Try
            Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(report))
                Dim ws = p.Workbook.Worksheets(1)
                Assert.Equal("Rossi Anna", ws.Cells(2, 1).Text)
                ' Row 4 holds the sale: treatment, price with VAT 61, paid 30 and left 61 − 30 =
                ' 31.
                Assert.Equal({"Pulizia viso", "€61,00", "€30,00", "€31,00"}, {ws.Cells(4, 2).Text, ws.Cells(4, 3).Text, ws.Cells(4, 4).Text, ws.Cells(4, 6).Text})
                ' The total left to pay is at the foot of the table.
                Assert.Equal({"Da saldare:", "€31,00"}, {ws.Cells(8, 5).Text, ws.Cells(8, 6).Text})
            End Using
        Finally
            File.Delete(report)
        End Try
    End Sub

    <Fact>
    Public Sub ClientiEsportatiInExcel()
        ModuloAccesso.LockPremium.moduloEsportaClienti = True
        NuovoCliente("Anna", "Rossi", "3331112222")
        NuovoCliente("Bruno", "Bianchi", "3334445555")
        Dim f = Ricerca()
        Dim xlsx = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        ' SalvaCome answers the save dialog with the temporary path; any later question is
        ' answered No.
        Using m As New Messaggi(DialogResult.No), t = Schermi.SalvaCome(xlsx)
            f.esportaButton.PerformClick()
            Assert.True(m.Contiene("generato con successo"))
        End Using
        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(xlsx))
            Dim ws = p.Workbook.Worksheets(1)
            Assert.Equal({"Cognome", "Nome", "Data di nascita"}, {ws.Cells(1, 1).Text, ws.Cells(1, 2).Text, ws.Cells(1, 3).Text})
            ' Rows are in surname order, and the third data row is empty because only two clients
            ' exist.
            Assert.Equal({"Bianchi", "Rossi", ""}, {ws.Cells(2, 1).Text, ws.Cells(3, 1).Text, ws.Cells(4, 1).Text})
            ' Column 6 holds the mobile, here for the client in the second data row.
            Assert.Equal("3331112222", ws.Cells(3, 6).Text)
        End Using
        File.Delete(xlsx)
    End Sub

    ''' <summary>
    ''' Clients are read from the columns surname, name, mobile; one already in the archive is not
    ''' added again, and a file read before is reported as such.
    ''' </summary>
    <Fact>
    Public Sub ClientiImportatiDaExcelUnaVolta()
        ModuloAccesso.LockPremium.moduloImportaClienti = True
        NuovoCliente("Anna", "Rossi", "3331112222")
        Dim xlsx = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(xlsx))
            Dim ws = p.Workbook.Worksheets.Add("Clienti")
            ' Row 1 holds the headers surname, name, mobile; of the two clients below, only the
            ' first is new.
            ws.Cells("A1").LoadFromArrays({New Object() {"Cognome", "Nome", "Cellulare"}, New Object() {"Verdi", "Laura", "3335556666"}, New Object() {"Rossi", "Anna", "3331112222"}})
            p.Save()
        End Using
        Dim f = Ricerca()
        Using m As New Messaggi()
            Using Schermi.SalvaCome(xlsx)
                ' The import uses the same file dialog, so SalvaCome supplies the path here too.
                f.importaButton.PerformClick()
            End Using
            Assert.True(m.Contiene("Importazione completata"))
            Using Schermi.SalvaCome(xlsx)
                f.importaButton.PerformClick()
            End Using
            ' The same file read again is recognised and reported as already imported.
            Assert.True(m.Contiene("già importato"))
        End Using
        File.Delete(xlsx)
        Dim clienti = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main").Rows.Cast(Of DataRow)
        ' The client already in the archive is not duplicated: one row per surname, sorted for the
        ' comparison.
        Assert.Equal({"Rossi", "Verdi"}, clienti.Select(Function(r) CStr(r("Cognome"))).OrderBy(Function(s) s))
        Dim laura As New Cliente
        laura.CaricaDati(clienti.Single(Function(r) CStr(r("Cognome")) = "Verdi")("ID"))
        ' The imported client is stored with sex F, as the sheet gives no sex.
        Assert.Equal({"Laura", "3335556666", "F"}, {laura.Nome, laura.Telefono, laura.Sesso})
    End Sub

    ''' <summary>
    ''' With the score module, the client lists show each client's spending against the average
    ''' sale, from 1 to 7: twice the average sale makes 4.
    ''' </summary>
    <Fact>
    Public Sub PunteggioDelClienteNeiMenuDeiClienti()
        Dim anna = NuovoCliente("Anna", "Rossi", "3331112222")
        NuovoCliente("Marta", "Bianchi", "3334445555")
        Dim tr = Trattamento("Pulizia viso")
        ' Two full sales of 61 each: the average sale is 61 and the first client spent 122, twice
        ' the average, hence 4/7; the second client spent nothing, hence 1/7.
        Vendita(anna, tr, 61D)
        Vendita(anna, tr, 61D)
        ' The windows are closed and reopened after the flags are set and the score table is
        ' cleared, so the main window loads the table again with the modules on.
        Schermi.ChiudiTutto()
        ModuloAccesso.LockPremium.moduloSchedaCliente = True
        ModuloAccesso.LockPremium.moduloArriviDiretti = True
        modSchedaCl._dtModuloSchedaClientiPublic = Nothing
        Schermi.ApriHome()
        Dim attesa = Stopwatch.StartNew()
        ' Events are pumped for at most 10 seconds until the score table is filled, before any
        ' client list is read.
        Do While modSchedaCl._dtModuloSchedaClientiPublic Is Nothing AndAlso attesa.ElapsedMilliseconds < 10000
            Application.DoEvents()
        Loop
        Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
        ' The walk-in combo's source rows carry the score after each client's name.
        Dim voci = CType(Progetto.Forms.add_arr_dir.ComboBox1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Cliente")))
        Assert.Contains("Rossi Anna (4/7)", voci)
        Assert.Contains("Bianchi Marta (1/7)", voci)
    End Sub

    ''' <summary>A fixed percentage for the client, set from the client's card.</summary>
    <Fact>
    Public Sub ScontoFissoDelClienteDallaScheda()
        ModuloAccesso.LockPremium.moduloScontoFissoCliente = True
        Dim id = NuovoCliente("Anna", "Rossi", "3331112222")
        Dim f = Ricerca()
        ' The card opens modally from the grid, and the discount window opens modally from the
        ' card, so the two dialogs are nested NelDialogo calls.
        NelDialogo(Of ModCliente)(Sub() Schermi.Clic(f.DataGridView1, "MOD", 0),
                                  Sub(scheda)
                                      NelDialogo(Of gestioneSconti)(AddressOf scheda.scontiButton.PerformClick,
                                                                    Sub(g)
                                                                        g.NumericUpDown1.Value = 15
                                                                        g.Button2.PerformClick()
                                                                    End Sub)
                                      ' Once the discount window closes, the card shows the 15
                                      ' chosen there.
                                      Assert.Equal(15D, scheda.NumericUpDown1.Value)
                                  End Sub)
        Dim c As New Cliente
        c.CaricaDati(id)
        ' Read back after both dialogs are closed: 15 percent with type 0.
        Assert.Equal({15, 0}, {c.scontoFisso, c.scontoType})
    End Sub

    ''' <summary>In the grooming edition, breeds are kept from the treatments list.</summary>
    <Fact>
    Public Sub RazzaAggiuntaRinominataEdEliminata()
        ' The edition is written straight into the settings table; ApriHome then reloads the
        ' settings from the database, which brings the breeds button into the treatments list.
        Using cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE Impostazioni SET Ver=@ver", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@ver", CInt(Software.DestinatarioSoftware.Toilettatura))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
        Schermi.ApriHome()
        Progetto.Forms.Home.TrattamentiToolStrip.PerformClick()
        Progetto.Forms.ListaTrattamenti.gestRazzeButton.PerformClick()
        Dim g = Progetto.Forms.gestionerazze
        Using m As New Messaggi()
            g.Button2.PerformClick()
            ' Saving with an empty name only shows a message.
            Progetto.Forms.aggiungi_razza.Button1.PerformClick()
            Assert.True(m.Contiene("Compilare il campo razza"))
            Progetto.Forms.aggiungi_razza.TextBox1.Text = "Barboncino"
            Progetto.Forms.aggiungi_razza.Button1.PerformClick()
            Assert.Equal({"Barboncino"}, Righe(g.DataGridView1, "nome"))
            ' The mod button reopens the same breed window on the chosen breed.
            Schermi.Clic(g.DataGridView1, "mod", 0)
            Dim modifica = Application.OpenForms.OfType(Of aggiungi_razza).Single()
            Assert.Equal("Barboncino", modifica.TextBox1.Text)
            modifica.TextBox1.Text = "Barboncino toy"
            modifica.Button1.PerformClick()
            Assert.Equal({"Barboncino toy"}, Righe(g.DataGridView1, "nome"))
            ' The delete asks for confirmation, so the answer is switched to Yes just before it.
            m.Risposta = DialogResult.Yes
            Schermi.Clic(g.DataGridView1, "elimina", 0)
        End Using
        Assert.Equal(0, g.DataGridView1.Rows.Count)
        ' No breed is left whose DEL is False, so the deletion is recorded in the database too.
        Assert.Empty(New razza().dt("DEL = 'False'").Rows)
    End Sub
End Class
