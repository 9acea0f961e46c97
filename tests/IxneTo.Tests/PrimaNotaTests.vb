Imports System.Reflection
Imports System.Windows.Forms
Imports OfficeOpenXml
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' A user's hands on the forms where the tests need more than setting a control: a combo choice
''' committed, a click on a grid cell, a file name typed in the save dialog.
''' </summary>
Friend Module Mani

    ''' <summary>
    ''' Protected and private instance members are both non-public to reflection, so this one flag
    ''' set reaches the controls' protected On… event raisers and the private fields of the file
    ''' dialog.
    ''' </summary>
    Friend Const Nascosto As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Picks the item of value v, as a user's click does (SelectionChangeCommitted).</summary>
    Friend Sub Scegli(c As ComboBox, v As Object)
        ' Setting SelectedValue from code alone does not raise SelectionChangeCommitted, so
        ' handlers that listen only to that event would not run.
        c.SelectedValue = v
        ' Calling the protected raiser directly fires SelectionChangeCommitted on the combo after
        ' the value is set, the way a user's pick does.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Nascosto).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A click on the cell (and on its button or check box).</summary>
    Friend Sub Clicca(g As DataGridView, colonna As String, riga As Integer)
        ' The event arguments take the column's index, not its name, so the column must exist in g
        ' or Columns(colonna) fails before any click is raised.
        Dim e As New DataGridViewCellEventArgs(g.Columns(colonna).Index, riga)
        ' The generic cell click is raised first; for a button or check box column the content
        ' click below is what most handlers act on.
        GetType(DataGridView).GetMethod("OnCellClick", Nascosto).Invoke(g, {e})
        ' Unless the click has reloaded the grid without that row.
        If riga < g.RowCount Then GetType(DataGridView).GetMethod("OnCellContentClick", Nascosto).Invoke(g, {e})
    End Sub

    ''' <summary>Lets the form's message loop run until fatto is true (at most 20 seconds).</summary>
    Friend Sub Attendi(fatto As Func(Of Boolean))
        ' The deadline is fixed once, so a condition that never turns true makes the loop end
        ' after about 20 seconds.
        Dim fine = Now.AddSeconds(20)
        ' The condition is checked before the first pass, so a state that already holds returns
        ' without pumping any messages.
        Do Until fatto() OrElse Now > fine
            ' DoEvents lets queued messages run on the test thread, so timer ticks, progress bar
            ' updates and load work posted to the form can advance while the loop waits.
            Application.DoEvents()
            ' The short sleep keeps the loop from spinning at full speed between passes.
            Threading.Thread.Sleep(20)
        Loop
        ' fatto is evaluated once more here, so a timeout ends as a failed assertion instead of a
        ' silent return.
        Assert.True(fatto())
    End Sub

    ''' <summary>The values of a sheet's rows, as text.</summary>
    Friend Function Righe(file As String) As List(Of String())
        ' The package is opened from the path and disposed when the rows have been read, so the
        ' file is not held open afterwards.
        Using p As New ExcelPackage(New FileInfo(file))
            ' Only the sheet at index 1 is read; the exports checked by the tests write their data
            ' there.
            Dim ws = p.Workbook.Worksheets(1)
            ' Dimension gives the used range, and rows and columns are read from 1 to its end;
            ' empty cells become "", so righe(0)(1) is the text of cell B1.
            Return Enumerable.Range(1, ws.Dimension.End.Row).Select(Function(r) Enumerable.Range(1, ws.Dimension.End.Column).Select(Function(c) If(ws.Cells(r, c).Value, "").ToString()).ToArray()).ToList()
        End Using
    End Function
End Module

''' <summary>
''' Answers the next save dialog as a user would: types the file name and presses Save.
''' </summary>
Friend Class FileDaSalvare
    Implements IDisposable

    ''' <summary>
    ''' A random name in the temp folder keeps each test's export apart from the others and from
    ''' files already on disk.
    ''' </summary>
    Public ReadOnly Percorso As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
    ''' <summary>
    ''' The 50 ms tick polls the open windows until a save dialog shows up.
    ''' </summary>
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New()
        ' The tick runs on the UI thread while the save dialog's own modal loop is pumping
        ' messages, so it can fill in and press Save while the code that opened the dialog is
        ' still waiting.
        AddHandler _timer.Tick, Sub()
                                    ' The open forms are copied to a list first, because pressing
                                    ' Save closes the dialog and changes Application.OpenForms
                                    ' during the loop.
                                    For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Mono's dialog window keeps its FileDialog in "owner".
                                        Dim d = TryCast(f.GetType().GetField("owner", Nascosto)?.GetValue(f), FileDialog)
                                        ' Forms without an "owner" field, or whose field holds
                                        ' something other than a FileDialog, are skipped through
                                        ' the null-conditional lookup.
                                        If d Is Nothing Then Continue For
                                        ' Typing into the dialog's file name box stands in for the
                                        ' user's typing, so the program receives Percorso as the
                                        ' chosen file.
                                        CType(GetType(FileDialog).GetField("fileNameComboBox", Nascosto).GetValue(d), ComboBox).Text = Percorso
                                        ' Pressing the dialog's own Save button lets it close with
                                        ' OK and hand the name back, as it does for a real click.
                                        CType(GetType(FileDialog).GetField("openSaveButton", Nascosto).GetValue(d), Button).PerformClick()
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    ''' <summary>
    ''' Disposing the timer stops it answering later dialogs; the export file is then removed, and
    ''' File.Delete does not throw when the file was never written.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        File.Delete(Percorso)
    End Sub
End Class

''' <summary>
''' The admin logged in through the Login form on the test's database, Home open as after a login;
''' at the end every window is closed and what the login set is put back.
''' </summary>
Friend Class Sessione
    Implements IDisposable

    ''' <summary>
    ''' Login must leave exactly one Home open; the constructor's Single fails otherwise.
    ''' </summary>
    Public ReadOnly Home As Home
    ''' <summary>
    ''' Field initializers run before the constructor body, so these fields hold the user, centre,
    ''' trial flag, cultures and cash and bank IDs from before the login changes them.
    ''' </summary>
    Private ReadOnly _utente As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly _centro As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly _trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly _cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly _culturaUI As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
    ''' <summary>
    ''' The two IDs are kept as a pair and written back separately in Dispose.
    ''' </summary>
    Private ReadOnly _cassaBanca As Integer() = {dtPublic._idCassaPublic, dtPublic._idBancaPublic}

    ''' <summary>The texts of the message boxes the login showed (answered with risposta).</summary>
    Public ReadOnly Avvisi As List(Of String)

    ''' <summary>
    ''' risposta answers every message box of the login; the default OK suits the plain admin login,
    ''' and other values let a test answer Yes or No.
    ''' </summary>
    Public Sub New(Optional utente As String = "admin", Optional password As String = "admin", Optional risposta As DialogResult = DialogResult.OK)
        ' A fresh Utente makes the Login form log in from scratch instead of reusing a user left
        ' by an earlier test.
        ModuloAccesso.UtenteLoggato = New Utente
        ' The other dialogs of the first login (centre data) are closed as a user would.
        Using m As New Messaggi(risposta), t As New Timer With {.Interval = 50}
            ' Only modal windows whose type is in the program's own namespace are closed, so
            ' dialogs from other namespaces are not touched by this timer.
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.GetType().Namespace = "IxneTo").ToList()
                                       f.Close()
                                   Next
                               End Sub
            ' The timer is started before OK is pressed, so dialogs opened during the login are
            ' closed while it runs.
            t.Start()
            Dim l As New Login
            l.Show()
            l.UsernameTextBox.Text = utente
            l.PasswordTextBox.Text = password
            ' PerformClick runs the OK handler synchronously, including any message boxes it
            ' shows, which Messaggi answers.
            l.OK.PerformClick()
            ' DoEvents lets windows opened during the login finish showing before Home is looked
            ' up.
            Application.DoEvents()
            ' The texts are copied inside the Using block, before Messaggi is disposed.
            Avvisi = m.Testi
        End Using
        Home = Application.OpenForms.OfType(Of Home).Single()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed from a copied list, since each Close changes Application.OpenForms;
        ' forms already disposed are skipped.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        ' The values saved at construction are put back after the windows close, so later tests
        ' see the session state from before this login.
        ModuloAccesso.UtenteLoggato = _utente
        ModuloAccesso.CentroUtente = _centro
        GestioneTrial.variabiliTrial.trialActive = _trial
        Threading.Thread.CurrentThread.CurrentCulture = _cultura
        Threading.Thread.CurrentThread.CurrentUICulture = _culturaUI
        dtPublic._idCassaPublic = _cassaBanca(0) : dtPublic._idBancaPublic = _cassaBanca(1)
    End Sub
End Class

''' <summary>
''' The prima nota (ledger) on a fresh database, behind its licence flag, as the admin: the sales
''' imported by Movimenti, a revenue, a cost and a transfer entered from its buttons, the chart of
''' accounts with the re-import, the VAT and ledger-book exports and the cash and bank
''' reconciliation.
''' </summary>
<Collection("Programma")>
Public Class PrimaNotaTests
    Implements IDisposable

    Private ReadOnly primaNota As Boolean
    Private ReadOnly impostazioni As Object()
    Private ReadOnly valuta As String
    Private ReadOnly oggi As Date = Today
    Private ReadOnly cliente, piega As Integer
    Private ReadOnly home As Home
    Private ReadOnly sessione As Sessione

    Public Sub New()
        TestDb.Apri()
        ' The licence flag and the ledger settings are saved before this test changes them;
        ' Dispose writes them all back.
        primaNota = ModuloAccesso.LockPremium.PrimaNota
        impostazioni = {dataImpPN, ordinamentoPrimaNotaDesc, conteggioSaldi, pianoconticheck1, pianoconticheck2}
        valuta = SimboloValuta
        ' These shared tables are set to Nothing before the login on the fresh database.
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._DtTrattPublic = Nothing : dtPublic._DtProdPublic = Nothing : dtPublic._DtPromoPublic = Nothing
        ' The licence flag is switched on before the Sessione logs in and opens Home.
        ModuloAccesso.LockPremium.PrimaNota = True
        sessione = New Sessione()
        home = sessione.Home
        ' One client, one category and one 30-minute treatment are set up; cliente and piega are
        ' the IDs read back right after each insert and are used by Vendita.
        Call New Cliente("Anna", "Rossi", New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        cliente = ModuloAccesso.RecuparaIdentity("Cliente")
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        ' The category's ID is read back just before the treatment is made, so the treatment lands
        ' in the category inserted on the previous line.
        Call New Trattamento("Piega", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        piega = ModuloAccesso.RecuparaIdentity("Trattamento")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The session goes first, closing every window, and only then are the licence flag, the
        ' ledger settings and the currency symbol restored.
        sessione.Dispose()
        ModuloAccesso.LockPremium.PrimaNota = primaNota
        dataImpPN = impostazioni(0) : ordinamentoPrimaNotaDesc = impostazioni(1) : conteggioSaldi = impostazioni(2)
        pianoconticheck1 = impostazioni(3) : pianoconticheck2 = impostazioni(4)
        SimboloValuta = valuta
    End Sub

    ''' <summary>A sale of the "Piega" (50 + 22% VAT), paid in full with the given method.</summary>
    Private Function Vendita(data As Date, pagamento As String) As Integer
        ' Net 50 plus 22% VAT gives the 61 total; the sale is marked as paid with the chosen
        ' method.
        Call New Acq(data, 50D, 0, 61D, True, New Cliente With {.ID = cliente}, pagamento, "", 22D, "").AddToDb(True)
        ' The identity of the sale just inserted ties the treatment line below to it.
        Dim id = ModuloAccesso.RecuparaIdentity("Acq")
        ' The treatment line carries the full 61 and the same 22% rate as the sale.
        Call New Acquisto(CStr(piega), data, New Promo With {.ID = 0}, False, id, 61D) With {.iva = 22D}.AddToDb(True)
        Return id
    End Function

    ''' <summary>Movimenti opened from Home, once its import of the sales has run.</summary>
    Private Function ApriMovimenti() As Movimenti
        ' Movimenti is opened from Home's button, as a user does, and not built directly.
        home.MovimentiButton.PerformClick()
        Dim f = Progetto.Forms.Movimenti
        ' The progress bar is hidden once the import has finished, so the rows read by the tests
        ' are complete.
        Attendi(Function() Not f.ProgressBar1.Visible)
        Return f
    End Function

    Private Shared Function N(cella As String) As Decimal
        ' Cells read from the export are parsed with the current culture and rounded to cents, so
        ' a value such as 61.0000001 compares equal to 61.
        Return Math.Round(CDec(cella), 2)
    End Function

    Private Shared Function Saldi(f As Movimenti) As String
        ' The label's line breaks are made plain LF, so the expected texts can be joined with
        ' vbLf.
        Return f.SaldiLabel.Text.Replace(vbCrLf, vbLf)
    End Function

    ''' <summary>
    ''' Each test works on the fresh database of its own constructor: a cash sale two days ago and a
    ''' bank-card sale yesterday must each become a 61 revenue row.
    ''' </summary>
    <Fact>
    Public Sub MovimentiImportaLeVenditeInCassaEInBanca()
        Vendita(oggi.AddDays(-2), "Contanti")
        Vendita(oggi.AddDays(-1), "Bancomat")
        Dim f = ApriMovimenti()
        Dim righe = f.DataGrid1.Rows.Cast(Of DataGridViewRow).ToList()
        Assert.Equal(2, righe.Count)
        Assert.All(righe, Sub(r) Assert.Equal("RICAVO DA GEST. INCASSI", r.Cells("DescOp").Value))
        Assert.All(righe, Sub(r) Assert.Equal(61D, CDec(r.Cells("Entrata").Value)))
        ' The yesterday's Bancomat sale ("B") comes before the older cash sale ("C") in the grid.
        Assert.Equal({"B", "C"}, righe.Select(Function(r) CStr(r.Cells("CB").Value)))
        Assert.Contains("Piega", CStr(righe(0).Cells("Operazione").Value))
        ' Each account holds one 61 sale, so both balances are 61,00, shown with a comma decimal.
        Assert.Contains("Saldo cassa: 61,00", Saldi(f))
        Assert.Contains("Saldo banca: 61,00", Saldi(f))
        ' Opening Movimenti again must find both sales already imported and add no rows.
        f.Close()
        ' Opened again, it imports nothing twice.
        Assert.Equal(2, ApriMovimenti().DataGrid1.Rows.Count)
    End Sub

    ''' <summary>Enters a revenue (Entrata) or a cost from Movimenti's buttons, on cash (6) or bank (7).</summary>
    Private Shared Sub Registra(f As Movimenti, pulsante As Button, voce As Integer, conto As Integer, importo As String, descrizione As String)
        ' Each button opens the same entry form; the voce and the account are committed with
        ' Scegli so the form's handlers run.
        pulsante.PerformClick()
        Dim c = Progetto.Forms.InsCostoRicavo
        Scegli(c.ComboBox1, voce)
        Scegli(c.ComboBox2, conto)
        c.TextBox1.Text = importo
        c.TextBox2.Text = descrizione
        c.Button1.PerformClick()
    End Sub

    ''' <summary>A transfer (giroconto) between two financial accounts.</summary>
    Private Shared Sub Giroconto(f As Movimenti, da As Integer, a As Integer, importo As String)
        ' Button3 opens the transfer form; ComboBox1 is the source account and ComboBox2 the
        ' destination.
        f.Button3.PerformClick()
        Dim g = Progetto.Forms.InsMovFinanziario
        Scegli(g.ComboBox1, da)
        Scegli(g.ComboBox2, a)
        g.TextBox1.Text = importo
        g.TextBox2.Text = "Versamento"
        g.Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Cash gets 200 in, 50 out and 100 moved to the bank, leaving cash 200 − 50 − 100 = 50 and
    ''' bank 100.
    ''' </summary>
    <Fact>
    Public Sub RicavoCostoEGirocontoMuovonoCassaEBanca()
        Call New Movimento().InsertPianoConti("Affitto", Movimento.PianoConti.Costo)
        Dim affitto = New Movimento().ReturnIDPianoConti("Affitto")
        Dim f = ApriMovimenti()
        Using m As New Messaggi(DialogResult.OK)
            Registra(f, f.Button1, 8, 6, "200", "Fondo cassa")
            Registra(f, f.Button2, affitto, 6, "50", "Affitto marzo")
            Giroconto(f, 6, 7, "100")
            ' All three entries must report success, one message each.
            Assert.Equal(3, m.Testi.Where(Function(t) t = "Operazione avvenuta con successo!").Count)
        End Using
        ' The newest entries are listed first, and the transfer shows as two GIROCONTO rows, one
        ' for each account.
        Assert.Equal({"GIROCONTO", "GIROCONTO", "COSTO", "RICAVO PRIMA NOTA"}, f.DataGrid1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DescOp").Value)))
        Assert.Equal("Saldo cassa: 50,00€" & vbLf & "Saldo banca: 100,00€", Saldi(f))
    End Sub

    ''' <summary>With FriendPay, a revenue booked on "Prenotazioni" leaves the bank's balances as they were.</summary>
    <Fact>
    Public Sub UnaPrenotazioneNonToccaLaBanca()
        ' The flag is reset in Finally, so a failed assertion does not leave FriendPay on for
        ' later tests.
        ModuloAccesso.LockPremium.moduloFrienPay = True
        Try
            Dim f = ApriMovimenti()
            Using m As New Messaggi(DialogResult.OK)
                ' Account −1 books the revenue on "Prenotazioni" instead of cash or bank.
                Registra(f, f.Button1, 8, -1, "30", "Acconto")
                Assert.Contains("Operazione avvenuta con successo!", m.Testi)
            End Using
            Assert.Equal(0D, New Movimento().ReturnSaldo(7))
            ' Exactly one Movimento row exists, and its bank balance column is 0.
            Assert.Equal(0D, CDec(New SQLQuery().RestituisciDataTable("SELECT sBanca FROM Movimento").Rows.Cast(Of DataRow).Single()("sBanca")))
        Finally
            ModuloAccesso.LockPremium.moduloFrienPay = False
        End Try
    End Sub

    ''' <summary>
    ''' Cash holds only the 61 sale, so a 70 cost and a 61,01 transfer both exceed it, and a
    ''' transfer from cash to cash is refused.
    ''' </summary>
    <Fact>
    Public Sub CostiEGirocontiOltreIlSaldoDelContoSonoRifiutati()
        Call New Movimento().InsertPianoConti("Affitto", Movimento.PianoConti.Costo)
        Dim affitto = New Movimento().ReturnIDPianoConti("Affitto")
        Vendita(oggi, "Contanti")
        Dim f = ApriMovimenti()
        Using m As New Messaggi(DialogResult.OK)
            Registra(f, f.Button2, affitto, 6, "70", "Affitto")
            ' The cost form shows the cash balance of 61,00€ as the largest amount allowed.
            Assert.Equal("Importo massimo indicabile: 61,00€", Progetto.Forms.InsCostoRicavo.LabelMax.Text)
            Assert.Contains("minore o uguale al massimo importo consentito", String.Join("|", m.Testi))
            Progetto.Forms.InsCostoRicavo.Close()
            Giroconto(f, 6, 7, "61,01")
            ' Two messages so far: the refused cost and the refused 61,01 transfer.
            Assert.Equal(2, m.Testi.Count)
            Progetto.Forms.InsMovFinanziario.Close()
            Giroconto(f, 6, 6, "10")
            Assert.Contains("lo stesso conto come conto di partenza e destinazione", String.Join("|", m.Testi))
        End Using
        ' Only the imported sale is in the grid, so none of the refused entries was saved.
        Assert.Single(f.DataGrid1.Rows)
    End Sub

    ''' <summary>
    ''' Deleting the bank row of a 40 transfer must also remove its cash row, so cash returns to the
    ''' full 100 and the bank to 0.
    ''' </summary>
    <Fact>
    Public Sub EliminareMetaGirocontoTogliePureLAltraMeta()
        Dim f = ApriMovimenti()
        Using m As New Messaggi(DialogResult.Yes)
            Registra(f, f.Button1, 8, 6, "100", "Fondo cassa")
            Giroconto(f, 6, 7, "40")
            ' The single bank row is the transfer's arrival half.
            Dim banca = f.DataGrid1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("CB").Value) = "B").Index
            ' Clicking the DEL cell asks for confirmation, which Messaggi answers Yes.
            Clicca(f.DataGrid1, "DEL", banca)
            Assert.Contains("Vuoi davvero eliminare il movimento?", m.Testi)
        End Using
        Assert.Equal({"RICAVO PRIMA NOTA"}, f.DataGrid1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DescOp").Value)))
        Assert.Equal("Saldo cassa: 100,00€" & vbLf & "Saldo banca: 0,00€", Saldi(f))
    End Sub

    ''' <summary>
    ''' Each of the four entries breaks one rule: a non-numeric amount, no voce chosen (0), a blank
    ''' description, and an amount of 0.
    ''' </summary>
    <Fact>
    Public Sub ImportoNonNumericoVoceODescrizioneMancantiNonRegistranoNulla()
        Dim f = ApriMovimenti()
        Using m As New Messaggi(DialogResult.OK)
            Registra(f, f.Button1, 8, 6, "dieci", "Fondo cassa")
            Assert.Contains("DEVE essere un numero", String.Join("|", m.Testi))
            Registra(f, f.Button1, 0, 6, "10", "Fondo cassa")
            Assert.Contains("Selezionare un elemento", String.Join("|", m.Testi))
            Registra(f, f.Button1, 8, 6, "10", " ")
            Assert.Contains("Compilare prima il campo descrizione", String.Join("|", m.Testi))
            Registra(f, f.Button1, 8, 6, "0", "Fondo cassa")
            Assert.Contains("deve essere maggiore di 0", String.Join("|", m.Testi))
        End Using
        ' No Movimento row may exist after the four refused entries.
        Assert.Empty(CType(New Movimento().ReturnDT(Nothing, Nothing, ""), DataTable).Rows)
    End Sub

    ''' <summary>
    ''' Sales ten days ago and yesterday plus an 80 revenue on a new "Corsi" account give three
    ''' rows; restarting from five days ago keeps only yesterday's sale.
    ''' </summary>
    <Fact>
    Public Sub PianoDeiContiAggiungeUnContoELaReimportazioneRipartaDallaData()
        Vendita(oggi.AddDays(-10), "Contanti")
        Vendita(oggi.AddDays(-1), "Contanti")
        Dim f = ApriMovimenti()
        f.Button4.PerformClick()
        Dim piano = Progetto.Forms.PianoDeiConti
        piano.TextBox1.Text = "Corsi"
        ' The new revenue account is added through the chart of accounts form, then looked up by
        ' its name.
        piano.Button1.PerformClick()
        Dim corsi = New Movimento().ReturnIDPianoConti("Corsi")
        Using m As New Messaggi(DialogResult.OK)
            Registra(f, f.Button1, corsi, 7, "80", "Corso trucco")
        End Using
        piano.Close()
        f.Button4.PerformClick()
        piano = Progetto.Forms.PianoDeiConti
        Dim riga = piano.RicaviDataGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Testo").Value) = "Corsi")
        ' The new account's balance is the 80 just booked on it.
        Assert.Equal(80D, CDec(riga.Cells("Saldo").Value))
        Assert.Equal(3, f.DataGrid1.Rows.Count)

        ' The prima nota starts again from the sales of the last five days.
        piano.TabControl1.SelectedTab = piano.TabPage2
        Using m As New Messaggi(DialogResult.Yes)
            ' The re-import warns that the ledger data will be erased, and Yes accepts.
            piano.Button4.PerformClick()
            Assert.Contains("verranno cancellati i dati della prima nota", String.Join("|", m.Testi))
        End Using
        Dim ini = Progetto.Forms.IniPrimaNota1
        ini.DateTimePicker1.Value = oggi.AddDays(-5)
        ini.Button1.PerformClick()
        Attendi(Function() Not f.ProgressBar1.Visible)
        ' The sale ten days ago is before the new start, and the 80 revenue is gone with the
        ' erased data.
        Assert.Equal({oggi.AddDays(-1)}, f.DataGrid1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDate(r.Cells("Data").Value)))
        ' The chosen start date is kept in the dataImpPN setting.
        Assert.Equal(oggi.AddDays(-5), CDate(dataImpPN))
    End Sub

    ''' <summary>
    ''' Cassa is a predefined account and must survive its delete click; the account added here must
    ''' go after a Yes, leaving Banca and Cassa.
    ''' </summary>
    <Fact>
    Public Sub IContiPredefinitiNonSiEliminanoINuoviSi()
        Call New Movimento().InsertPianoConti("Carta prepagata", Movimento.PianoConti.Conto_Finanziario, 1)
        ApriMovimenti().Button4.PerformClick()
        Dim piano = Progetto.Forms.PianoDeiConti
        Dim g = piano.CostiFinanziariGridView
        ' The row index is looked up by the account's text at the moment of each click.
        Dim indice = Function(testo As String) g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Testo").Value) = testo).Index
        Using m As New Messaggi(DialogResult.Yes)
            Clicca(g, "Elimina", indice("Cassa"))
            Assert.Contains("non puoi eliminare i conti predefiniti", String.Join("|", m.Testi))
            Clicca(g, "Elimina", indice("Carta prepagata"))
            Assert.Contains("Vuoi davvero eliminare Carta prepagata?", String.Join("|", m.Testi))
        End Using
        Assert.Equal({"Banca", "Cassa"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Testo").Value)).OrderBy(Function(t) t))
    End Sub

    ''' <summary>
    ''' Two 61 sales today, by card and in cash, exported for the range from yesterday to today.
    ''' </summary>
    <Fact>
    Public Sub LaLiquidazioneIvaEsportaLeVenditeConITotaliDelGiorno()
        Dim contanti = Vendita(oggi, "Contanti")
        Dim carta = Vendita(oggi, "Bancomat")
        ApriMovimenti().Button4.PerformClick()
        Dim piano = Progetto.Forms.PianoDeiConti
        piano.TabControl1.SelectedTab = piano.TabPage3
        piano.DateTimePicker1.Value = oggi.AddDays(-1)
        piano.DateTimePicker2.Value = oggi
        ' Every message box is answered No, and FileDaSalvare supplies the file name for the
        ' export.
        Using m As New Messaggi(DialogResult.No), file As New FileDaSalvare
            piano.Button5.PerformClick()
            Assert.Contains("generato con successo", String.Join("|", m.Testi))
            Dim righe = Mani.Righe(file.Percorso)
            Assert.Equal("ID incasso", righe(0)(1))
            ' The card sale is listed on the row above the cash sale.
            Assert.Equal({CStr(carta), CStr(contanti)}, {righe(1)(1), righe(2)(1)})
            ' Column C holds the cash part and column D the bank part of each sale: the card sale
            ' is 0 and 61, the cash sale 61 and 0.
            Assert.Equal({0D, 61D, 61D, 0D}, {N(righe(1)(2)), N(righe(2)(2)), N(righe(1)(3)), N(righe(2)(3))})
            ' Net, VAT and gross of one sale: 50 + 11 = 61.
            Assert.Equal({50D, 11D, 61D}, {N(righe(1)(7)), N(righe(1)(9)), N(righe(1)(10))})
            Assert.Equal({"Totale:", "C. + B. :", "€122,00", "Totale (%22,00):"}, {righe(3)(1), righe(3)(4), righe(3)(5), righe(3)(6)})
            ' Day totals: 61 + 61 = 122 gross, 100 net and 22 VAT at 22%.
            Assert.Equal({61D, 61D, 100D, 22D, 122D}, {N(righe(3)(2)), N(righe(3)(3)), N(righe(3)(7)), N(righe(3)(9)), N(righe(3)(10))})
            ' The gross total is written again on the next row as the text 122.
            Assert.Equal({"Tot. lordo:", "122"}, {righe(4)(9), righe(4)(10)})
        End Using
    End Sub

    ''' <summary>
    ''' A 61 sale split into a 10 line at 0% and a 51 line at 22% has no single rate, so its VAT is
    ''' not worked out.
    ''' </summary>
    <Fact>
    Public Sub LaLiquidazioneIvaNonScomputaUnaVenditaAdAliquoteDiverse()
        Call New Acq(oggi, 50D, 0, 61D, True, New Cliente With {.ID = cliente}, "Contanti", "", 22D, "").AddToDb(True)
        Dim id = ModuloAccesso.RecuparaIdentity("Acq")
        Call New Acquisto(CStr(piega), oggi, New Promo With {.ID = 0}, False, id, 10D) With {.iva = 0D}.AddToDb(True)
        Call New Acquisto(CStr(piega), oggi, New Promo With {.ID = 0}, False, id, 51D) With {.iva = 22D}.AddToDb(True)
        ApriMovimenti().Button4.PerformClick()
        ' The table is built directly for today only, without writing a file.
        Dim riga = Progetto.Forms.PianoDeiConti.generaLiquidazioneIvaDT(oggi, oggi).Rows(0)
        Assert.Equal("Non scomputabile", riga("Perc_IVA"))
        Assert.True(IsDBNull(riga("IVA")))
    End Sub

    ''' <summary>
    ''' Both 61 sales fall in the current month, so the day total, the month total and the general
    ''' total all come to 61 cash and 61 bank.
    ''' </summary>
    <Fact>
    Public Sub IlLibroRiportaITotaliDelGiornoEDelMese()
        Vendita(oggi, "Contanti")
        Vendita(oggi, "Bancomat")
        ApriMovimenti().Button4.PerformClick()
        Dim piano = Progetto.Forms.PianoDeiConti
        piano.TabControl1.SelectedTab = piano.TabPage3
        piano.DateTimePicker3.Value = New Date(oggi.Year, oggi.Month, 1)
        piano.DateTimePicker4.Value = oggi
        Using m As New Messaggi(DialogResult.No), file As New FileDaSalvare
            piano.stampaLibroButton.PerformClick()
            Assert.Contains("generato con successo", String.Join("|", m.Testi))
            Dim righe = Mani.Righe(file.Percorso)
            ' The day row is found by the short date in column A, formatted with the current
            ' culture.
            Dim giorno = righe.Single(Function(r) r(0) = oggi.ToShortDateString)
            Assert.Equal({"Totale:", "€122,00"}, {giorno(1), giorno(5)})
            Assert.Equal({61D, 61D, 122D}, {N(giorno(2)), N(giorno(3)), N(giorno(10))})
            ' The month row's label is built with the month name of the current culture.
            Dim mese = righe.Single(Function(r) r(1) = "Totale " & MonthName(oggi.Month) & ":")
            Assert.Equal({61D, 61D, 122D}, {N(mese(2)), N(mese(3)), N(mese(10))})
            Dim generale = righe.Single(Function(r) r(1) = "Totale generale:")
            Assert.Equal({61D, 61D}, {N(generale(2)), N(generale(3))})
        End Using
    End Sub

    ''' <summary>
    ''' Cash is 61 − 11 = 50 after the cost, the bank holds the 61 card sale, and the day's total is
    ''' 111.
    ''' </summary>
    <Fact>
    Public Sub LaQuadraturaSommaCassaEBancaDelGiorno()
        Call New Movimento().InsertPianoConti("Affitto", Movimento.PianoConti.Costo)
        Vendita(oggi, "Contanti")
        Vendita(oggi, "Bancomat")
        Dim f = ApriMovimenti()
        Using m As New Messaggi(DialogResult.OK)
            Registra(f, f.Button2, New Movimento().ReturnIDPianoConti("Affitto"), 6, "11", "Detersivi")
        End Using
        home.QuadraturaButton.PerformClick()
        Dim q = Progetto.Forms.QuadraturaCassaBanca
        ' DoEvents lets the reconciliation form fill its grid before the rows are read.
        Application.DoEvents()
        Dim riga = q.DataGridView1.Rows.Cast(Of DataGridViewRow).First()
        Assert.Equal(oggi.ToShortDateString, riga.Cells("Data").Value)
        Assert.Equal({"50,00 €", "61,00 €", "111,00 €"}, {riga.Cells("Cassa").Value, riga.Cells("Banca").Value, riga.Cells("Totale").Value})
        ' The grid must hold 21 rows.
        Assert.Equal(21, q.DataGridView1.Rows.Count)
    End Sub

End Class
