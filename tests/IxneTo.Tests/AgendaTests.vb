Imports System.Drawing
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports SourceGrid
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The planner's jobs on a fresh database, opened from the main window as the admin: an
''' appointment booked through the day view's "+" and CreateApp, then handled through the menu the
''' planner gives its cell (delete, payment, payments, no-show, WhatsApp reminder), the planner
''' saved as a picture, the weekly view and its HTML export, the day's appointments mailed to an
''' operator, a client's summary by mail and SMS, the online bookings and the treatments published
''' for them (the vendor's service, its SMTP server and the SMS gateway are the stand-in's), fiches,
''' follow-up alerts and the appointment trend.
''' </summary>
<Collection("Programma")>
Public Class AgendaTests
    Implements IDisposable, IClassFixture(Of ServizioCalvoDor)

    ''' <summary>
    ''' Field initializers run before the constructor body, so these are the opening and closing
    ''' hours in force before the test sets 8 and 20. Dispose writes them back so that later tests
    ''' in the Programma collection see the earlier values.
    ''' </summary>
    Private ReadOnly orari As Integer() = {ModuloImpostazioni.OrarioApertura, ModuloImpostazioni.OrarioChiusura}
    Private ReadOnly esci As Action
    ''' <summary>
    ''' The WhatsApp test overwrites the reminder template, so it is captured here and restored in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly promemoria As String = ModuloImpostazioni.RemAppText
    ''' <summary>
    ''' Dispose restores these by position (0 to 7), so a new setting must be appended at the end,
    ''' or every index there has to move with it.
    ''' </summary>
    Private ReadOnly impostazioni As Object() = {ModuloImpostazioni.PIVA, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp, ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp, ModuloImpostazioni.smsGatewayActive, ModuloImpostazioni.GatewaySmsIP, GatewaySMS.LogInviiTxt._path}
    ''' <summary>
    ''' The class fixture is shared by all tests of this class. Its Dati folder receives the mail
    ''' and the SMS send log, and Archivio queries its own store, which holds the SMS, the online
    ''' bookings and the published treatments.
    ''' </summary>
    Private ReadOnly servizio As ServizioCalvoDor
    ''' <summary>A Monday of the coming week: a working day, not in the past.</summary>
    Private ReadOnly giorno As Date = Today.AddDays(8 - Today.DayOfWeek)
    ''' <summary>
    ''' Each id is read with RecuparaIdentity straight after its insert in the constructor, so the
    ''' order of the inserts there matters.
    ''' </summary>
    Private ReadOnly opA, cliente, piega, colore As Integer
    ''' <summary>
    ''' Stays Nothing until the first Prenota or ApriPlanner. Tests that use p directly (reload,
    ''' alerts, trend) book first so that the planner is already open.
    ''' </summary>
    Private p As Planner

    ''' <summary>
    ''' A new instance, and with it a new database from TestDb.Apri, is made for each test. Every
    ''' dtPublic table is set to Nothing before logging in, so none keeps rows read from an earlier
    ''' test's data.
    ''' </summary>
    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._dtHighlightedCellsPublic = Nothing : dtPublic._DtPromoPublic = Nothing
        dtPublic._dtCategoriePublic = Nothing
        ' The Action returned at login is what Dispose calls first to leave the session.
        esci = Schermi.AccediAdmin()
        ' Hours 8 to 20 fix the free ranges checked later: in the weekly view "08:00 - 10:00"
        ' before the 10:00 booking and "11:45 - 20:00" after Colore, and in the published online
        ' slots "08:00-09:00" up to "19:00-20:00".
        ModuloImpostazioni.OrarioApertura = 8
        ModuloImpostazioni.OrarioChiusura = 20
        ' This PIVA is the one the online bookings and the published WebPlan rows are filtered on.
        ' A booking written with another PIVA is not listed.
        ModuloImpostazioni.PIVA = "01234567890"
        ' The SMS send log is sent into the fixture's folder for the test's duration; Dispose
        ' restores the previous path from impostazioni(7).
        GatewaySMS.LogInviiTxt._path = Path.Combine(s.Dati, "logInviiTxt.txt")
        opA = NuovoOperatore("Giulia")
        cliente = NuovoCliente("Anna", "Rossi", "333 111-2222")
        ' The category is added before the two treatments. Piega lasts 30 minutes and Colore 45,
        ' which gives the slots 10:00-10:30 and 11:00-11:45 that the assertions expect.
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        piega = PlannerTests.NuovoTrattamento("Piega", 30)
        colore = PlannerTests.NuovoTrattamento("Colore", 45)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        ModuloImpostazioni.OrarioApertura = orari(0)
        ModuloImpostazioni.OrarioChiusura = orari(1)
        ModuloImpostazioni.RemAppText = promemoria
        ModuloImpostazioni.PIVA = impostazioni(0) : ModuloImpostazioni.MailComp = impostazioni(1) : ModuloImpostazioni.PassComp = impostazioni(2)
        ModuloImpostazioni.SMTPServerComp = impostazioni(3) : ModuloImpostazioni.SMTPPortComp = impostazioni(4)
        ModuloImpostazioni.smsGatewayActive = impostazioni(5) : ModuloImpostazioni.GatewaySmsIP = impostazioni(6) : GatewaySMS.LogInviiTxt._path = impostazioni(7)
    End Sub

    ''' <summary>
    ''' The phone is stored exactly as given, with its space and dash. The WhatsApp link and the SMS
    ''' assert the digits only, so the program strips them. The returned id is the identity read for
    ''' Cliente right after the insert.
    ''' </summary>
    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String) As Integer
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", telefono, "", nome.ToLower() & "@prova.example", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    ''' <summary>An operator without login, with a mail address of her own.</summary>
    Private Shared Function NuovoOperatore(nome As String) As Integer
        ' The operator's mail address is built from the lower-cased name. One test then blanks it
        ' in the database to check that mail to her is refused.
        Call New Utente(nome, "Prova", New Date(1990, 1, 1), "F", "", "", nome.ToLower() & "@prova.example", "", "", "", "", nome, "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Return ModuloAccesso.RecuparaIdentity("Utenti")
    End Function

    ''' <summary>
    ''' The query text is built by concatenating integer ids. Callers assert counts on the returned
    ''' array with Single, Empty or Length.
    ''' </summary>
    Private Shared Function Righe(sql As String) As DataRow()
        Return New SQLQuery().RestituisciDataTable(sql).Rows.Cast(Of DataRow).ToArray()
    End Function

    ''' <summary>Opens the planner from the main window on the test's day.</summary>
    Private Sub ApriPlanner()
        Progetto.Forms.Home.PlannerButton.PerformClick()
        p = Progetto.Forms.Planner
        ' DoEvents lets the planner finish the work queued by opening it before the date is moved
        ' to the test's Monday.
        Application.DoEvents()
        p.DateTimePicker1.Value = giorno
    End Sub

    ''' <summary>The day view's cell of the appointment at ora, made the active one.</summary>
    Private Function Cella(ora As String) As Cells.Cell
        ' The time is searched in the column right of the operator's (c + 1), starting at row 1 to
        ' skip the header. The appointment cell is two columns left of the operator's (c - 2). For
        ' "10:00", r is the row whose time cell reads 10:00, and the cell returned is (r, c - 2).
        Dim c = PlannerTests.Colonna(p.Grid5, opA)
        ' Single fails if the time is missing from the grid or appears twice.
        Dim r = Enumerable.Range(1, p.Grid5.RowsCount - 1).Single(Function(i) p.Grid5(i, c + 1).DisplayText = ora)
        ' Focusing the cell makes it the active one, which the menu items act on.
        p.Grid5.Selection.Focus(New Position(r, c - 2), True)
        Return p.Grid5(r, c - 2)
    End Function

    ''' <summary>Books with the "+" of operator A's slot at ora, as in the day view.</summary>
    Private Function Prenota(tratt As Integer, ora As String) As Integer
        ' The planner is opened once and reused, so all bookings of a test land on the same day
        ' view.
        If p Is Nothing Then ApriPlanner()
        PlannerTests.Prenota(p, opA, cliente, tratt, ora)
        Return ModuloAccesso.RecuparaIdentity("Appuntamento")
    End Function

    ''' <summary>Clicks the item of the menu a right click opens on the appointment at ora.</summary>
    Private Sub Menu(ora As String, voce As String)
        ' DoEvents lets the forms and messages started by the menu item finish before the caller
        ' checks them.
        Me.Voce(ora, voce).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The item of the menu the planner gives the appointment's cell at ora.</summary>
    Private Function Voce(ora As String, testo As String) As MenuItem
        Dim controller = Cella(ora).Controller
        ' The menu is reached by reflection: the controller's private field Elenco, its single
        ' PopupMenu, then that menu's private ContextMenu field. If either field is renamed,
        ' GetField returns Nothing and the GetValue call fails.
        Dim elenco = CType(controller.GetType().GetField("Elenco", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(controller), IEnumerable)
        Dim popup = elenco.OfType(Of PopupMenu).Single()
        Dim menu = CType(GetType(PopupMenu).GetField("menu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(popup), ContextMenu)
        ' Matching on a prefix lets callers omit the tail of an item's text, such as the "(Cod.
        ' 29)" of the WhatsApp reminder. Single still fails if no item, or more than one item,
        ' starts with it.
        Return menu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text.StartsWith(testo))
    End Function

    ''' <summary>Books at ora, then takes the payment through the planner's "Registra incasso" and NuovaFattura.</summary>
    Private Function Incassa(tratt As Integer, ora As String) As Integer
        Dim id = Prenota(tratt, ora)
        Menu(ora, "Registra incasso")
        Dim f = Progetto.Forms.NuovaFattura
        Assert.True(f.Visible)
        ' The first invoice line must read Piega, so only the Piega treatment can be passed to
        ' this helper.
        Assert.Equal("Piega", CStr(f.DataGridView1.Rows(0).Cells("Descrizione").Value))
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Application.DoEvents()
        End Using
        Return id
    End Function

    <Fact>
    Public Sub UnAppuntamentoIncassatoNonSiReincassaEEliminatoLasciaLaVendita()
        Dim id = Incassa(piega, "10:00")
        ' The booking itself links a sale through ID_Acq; after paying, it is that sale, not a new
        ' one, that the checks follow.
        Dim acq = CInt(Righe("SELECT ID_Acq FROM Appuntamento WHERE ID=" & id).Single()(0))
        Using m As New Messaggi(DialogResult.Yes)
            ' A second "Registra incasso" on a paid appointment only gives the refusal message.
            ' The confirmation of Elimina is therefore the second message, which lists the linked
            ' sale by id.
            Menu("10:00", "Registra incasso")
            Assert.Equal({"L'appuntamento è già stato incassato!"}, m.Testi)
            Menu("10:00", "Elimina")
            Assert.StartsWith("Attenzione: L'appuntamento di cui si procede alla cancellazione è collegato con i seguenti incassi: " & vbNewLine & "- ID: " & acq, m.Testi(1))
        End Using
        ' After the delete the appointment is gone, but the sale stays, and its AcqTr line keeps
        ' idApp set to "0".
        Assert.Empty(Righe("SELECT ID FROM Appuntamento"))
        Assert.Single(Righe("SELECT ID FROM Acq WHERE ID=" & acq))
        Assert.Equal("0", CStr(Righe("SELECT idApp FROM AcqTr").Single()(0)))
    End Sub

    <Fact>
    Public Sub RegistraIncassoApreLaVenditaDellAppuntamentoELaSalda()
        Dim id = Incassa(piega, "10:00")
        Dim acq = Righe("SELECT Acq.Provvisorio, Acq.Versato FROM Acq INNER JOIN Appuntamento ON Appuntamento.ID_Acq = Acq.ID WHERE Appuntamento.ID=" & id).Single()
        ' Paying turns the booking's provisional sale into a final one, with the amount recorded
        ' in Versato.
        Assert.False(CBool(acq("Provvisorio")))
        Assert.Equal(61D, CDec(acq("Versato")))
    End Sub

    <Fact>
    Public Sub VisualizzaPagamentiMostraLeVenditeDelCliente()
        Prenota(piega, "10:00")
        Menu("10:00", "Visualizza pagamenti")
        Dim f = Progetto.Forms.SituazioneVendite
        Assert.True(f.Visible)
        Assert.Equal("Rossi", f._ClienteCaricato.Cognome)
        ' The single row is the sale that the booking created, as
        ' EliminaToglieLAppuntamentoELaSuaVenditaProvvisoria shows.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
    End Sub

    ''' <summary>
    ''' The payments list reloads (as after a payment taken from it) with a row's button pressed
    ''' before, and is drawn while it loads.
    ''' </summary>
    <Fact>
    Public Sub IPagamentiSiRicaricanoDopoIlClicSulBottoneDiUnaRiga()
        Prenota(piega, "10:00")
        Menu("10:00", "Visualizza pagamenti")
        Dim f = Progetto.Forms.SituazioneVendite
        ' Both progress bars hidden means that loading has finished. The wait is repeated after
        ' the reload.
        Mani.Attendi(Function() Not f.ProgressBar1.Visible AndAlso Not f.ProgressBar2.Visible)
        ' Making a row's button cell the current one reproduces the state after that button was
        ' pressed, before the list reloads.
        f.DataGridView1.CurrentCell = f.DataGridView1("stornaBtn", 0)
        f.startProcessVenditeRadio()
        ' Drawing the grid into a bitmap forces painting while the reload is running, which is the
        ' case under test.
        Using b As New Drawing.Bitmap(f.DataGridView1.Width, f.DataGridView1.Height)
            f.DataGridView1.DrawToBitmap(b, f.DataGridView1.ClientRectangle)
        End Using
        Mani.Attendi(Function() Not f.ProgressBar1.Visible AndAlso Not f.ProgressBar2.Visible)
        Assert.True(f.DataGridView1.Columns.Contains("MOD"))
    End Sub

    <Fact>
    Public Sub NonPresentatoSiSegnaUnaVoltaSola()
        LockPremium.moduloClienteNonPresentato = True
        Dim id = Prenota(piega, "10:00")
        Using m As New Messaggi(DialogResult.Yes)
            ' The first mark is accepted. The second mark on the same appointment is refused with
            ' "stata già effettuata", and only one nonPresentato row exists.
            Menu("10:00", "Cliente non presentato")
            Assert.True(m.Contiene("Operazione effettuata con successo!"))
            Menu("10:00", "Cliente non presentato")
            Assert.True(m.Contiene("stata già effettuata"))
        End Using
        Dim r = Righe("SELECT * FROM nonPresentato").Single()
        Assert.Equal({CStr(id), CStr(cliente), "Rossi Anna", "Piega"}, {CStr(r("idApp")), CStr(r("idCliente")), CStr(r("cliente")), CStr(r("trattamento"))})
        ' The stored date is the test's Monday plus the 10 hours of the appointment's start.
        Assert.Equal(giorno.AddHours(10), CDate(r("data")))
    End Sub

    <Fact>
    Public Sub IlPromemoriaWhatsAppApreIlLinkColNumeroEIlTesto()
        Prenota(piega, "10:00")
        ' Without its module the reminder stays in the menu, disabled.
        Assert.False(Voce("10:00", "Invia promemoria WhatsApp al cliente (Cod. 29)").Enabled)

        LockPremium.PromemoriaAppuntamenti = True
        ModuloImpostazioni.RemAppText = "Ciao [Nome], ti aspettiamo [ListaApp]"
        ' The date-changed handler is called directly to reload the planner, so the cell's menu is
        ' rebuilt with the reminder module now on.
        p.MonthCalendar1_DateChanged()
        ' The expected link adds the 39 prefix to the client's digits. It replaces [Nome] with the
        ' first name and [ListaApp] with the long date, the start time and the treatment, and
        ' escapes the text with Uri.EscapeDataString.
        Using browser As New Browser("https://api.whatsapp.com/send?phone=393331112222&text=" & Uri.EscapeDataString("Ciao Anna, ti aspettiamo " & giorno.ToLongDateString() & " alle ore 10:00 - Piega."))
            Voce("10:00", "Invia promemoria WhatsApp al cliente").PerformClick()
            Assert.True(browser.Aperto())
        End Using
    End Sub

    <Fact>
    Public Sub IlPlannerSalvatoComeImmagineMostraLAppuntamento()
        LockPremium.moduloStampaPlanner = True
        Prenota(piega, "10:00")
        ' The cell is taken before the save so that its row, column and background colour can be
        ' compared with the image.
        Dim cellaApp = Cella("10:00")
        Dim percorso = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".png")
        Using Schermi.SalvaCome(percorso)
            p.stampaPButton.PerformClick()
        End Using
        Dim g = p.Grid5
        ' The cell's left edge is the sum of the widths of the visible columns before it. For
        ' example, three visible 60-pixel columns put it at x = 180; hidden columns add nothing.
        ' The check assumes the image starts at the grid's origin.
        Dim x = Enumerable.Range(0, cellaApp.Column.Index).Where(Function(c) g.Columns(c).Visible).Sum(Function(c) g.Columns(c).Width)
        Dim y = Enumerable.Range(0, cellaApp.Row.Index).Where(Function(r) g.Rows(r).Visible).Sum(Function(r) g.Rows(r).Height)
        Using img As New Bitmap(percorso)
            ' A point 3 pixels inside the cell must have the cell's background colour, which shows
            ' that the appointment was drawn.
            Assert.Equal(cellaApp.View.BackColor.ToArgb(), img.GetPixel(x + 3, y + 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub LaVistaSettimanaleMostraAppuntamentiEOrariLiberiEDiventaHtml()
        Prenota(piega, "10:00")
        Prenota(colore, "11:00")
        LockPremium.modulovistaSett = True
        Progetto.Forms.Home.VistaSettButton.PerformClick()
        Dim f = Progetto.Forms.ViewPlannerSett
        f.DateTimePicker1.Value = giorno
        f.DateTimePicker2.Value = giorno.AddDays(6)
        ' The range Monday to Monday + 6 gives seven day columns.
        Assert.Equal(7, f.Grid1.ColumnsCount)
        Assert.Equal(giorno.ToLongDateString(), f.Grid1(0, 0).DisplayText)
        ' Rows 1 to 5 of the first day alternate free ranges and bookings: free 08:00-10:00, Piega
        ' 10:00-10:30, free 10:30-11:00, Colore 11:00-11:45 (45 minutes) and free up to closing at
        ' 20:00.
        Dim giornata = Enumerable.Range(1, 5).Select(Function(r) f.Grid1(r, 0).DisplayText.Trim()).ToList()
        Assert.Equal("08:00 - 10:00", giornata(0))
        Assert.StartsWith("Rossi Anna" & vbCrLf & "Operatore: Giulia Prova" & vbCrLf & "Piega" & vbCrLf, giornata(1))
        Assert.Contains("10:00 - 10:30", giornata(1))
        Assert.Equal("10:30 - 11:00", giornata(2))
        Assert.Contains("Colore", giornata(3))
        Assert.Equal("11:45 - 20:00", giornata(4))

        Dim percorso = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".htm")
        Using s = Schermi.SalvaCome(percorso), m As New Messaggi()
            f.Button2.PerformClick()
        End Using
        ' The export is decoded before matching; the line breaks of the grid text appear there as
        ' <br>.
        Dim html = Net.WebUtility.HtmlDecode(File.ReadAllText(percorso))
        Assert.Contains(giorno.ToLongDateString(), html)
        Assert.Contains("Rossi Anna<br>Operatore: Giulia Prova<br>Piega", html)
    End Sub

    ''' <summary>The row of a grid of treatments whose Trattamento is nome.</summary>
    Private Shared Function RigaDi(g As DataGridView, nome As String) As DataGridViewRow
        ' Single fails if the treatment is missing from the grid or listed twice.
        Return g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Trattamento").Value) = nome)
    End Function

    <Fact>
    Public Sub LaFicheNuovaParteDagliElementiPredefinitiESiElimina()
        LockPremium.moduloFiches = True
        Progetto.Forms.Home.fichesButton.PerformClick()
        Dim g = Progetto.Forms.gestFiches
        ' The handler runs on the elementi_pred_fiches dialog that ElementiButton opens. It ticks
        ' Piega and confirms, which makes Piega a default element for new fiches.
        Using Schermi.AllApertura(Of elementi_pred_fiches)(Sub(d)
                                                               RigaDi(d.DataGridView1, "Piega").Cells("Check").Value = True
                                                               d.Button1.PerformClick()
                                                           End Sub)
            g.ElementiButton.PerformClick()
        End Using
        g.NuovaButton.PerformClick()
        Dim f = Application.OpenForms.OfType(Of addFiches).Single()
        ' The new fiche starts with the default element ticked and the other treatment unticked.
        Assert.True(CBool(RigaDi(f.DataGridView1, "Piega").Cells("Check").Value))
        Assert.False(CBool(RigaDi(f.DataGridView1, "Colore").Cells("Check").Value))
        SalvaFiche(f, "Piega")
        ' The saved fiche has one element line: the treatment's name in blog with quantity 1.
        Dim voce = Righe("SELECT fiches.idCliente, fiches_ogg.blog, fiches_ogg.qta FROM fiches INNER JOIN fiches_ogg ON fiches_ogg.idfiches = fiches.id").Single()
        Assert.Equal({CStr(cliente), "Piega", "1"}, {CStr(voce("idCliente")), CStr(voce("blog")), CStr(voce("qta"))})
        Assert.Equal("Rossi Anna", CStr(g.DataGridView1("Cliente", 0).Value))

        Using m As New Messaggi(DialogResult.Yes)
            ' Deleting from the list, answered Yes, removes both the row and the fiche's element
            ' lines.
            Schermi.Clic(g.DataGridView1, "DEL", 0)
        End Using
        Assert.Equal(0, g.DataGridView1.Rows.Count)
        Assert.Empty(Righe("SELECT id FROM fiches_ogg"))
    End Sub

    ''' <summary>Saves the fiche open in f for the client, with an operator on the line of the treatment.</summary>
    Private Sub SalvaFiche(f As addFiches, trattamento As String)
        ' The operator is set as a Long on the treatment's line before saving.
        RigaDi(f.DataGridView1, trattamento).Cells("op").Value = CLng(opA)
        f.ComboBox1.SelectedValue = cliente
        Using m As New Messaggi()
            f.Button1.PerformClick()
            Assert.True(m.Contiene("Operazione effettuata con successo!"))
        End Using
    End Sub

    <Fact>
    Public Sub LaFicheModificataTieneSoloLeVociSpuntate()
        LockPremium.moduloFiches = True
        Progetto.Forms.Home.fichesButton.PerformClick()
        Dim g = Progetto.Forms.gestFiches
        g.NuovaButton.PerformClick()
        Dim f = Application.OpenForms.OfType(Of addFiches).Single()
        RigaDi(f.DataGridView1, "Piega").Cells("Check").Value = True
        SalvaFiche(f, "Piega")

        ' MOD opens the same addFiches form in edit mode; DoEvents lets it load the saved fiche
        ' before it is checked.
        Schermi.Clic(g.DataGridView1, "MOD", 0)
        f = Application.OpenForms.OfType(Of addFiches).Single()
        Application.DoEvents()
        Assert.Equal("Modifica fiches", f.Text)
        Assert.True(CBool(RigaDi(f.DataGridView1, "Piega").Cells("Check").Value))
        RigaDi(f.DataGridView1, "Piega").Cells("Check").Value = False
        RigaDi(f.DataGridView1, "Colore").Cells("Check").Value = True
        SalvaFiche(f, "Colore")
        ' Saving an edit replaces the element lines with the ticked ones only and keeps a single
        ' fiches row instead of adding one.
        Assert.Equal({"Colore"}, Righe("SELECT blog FROM fiches_ogg").Select(Function(r) CStr(r(0))))
        Assert.Single(Righe("SELECT id FROM fiches"))
    End Sub

    <Fact>
    Public Sub LaFicheVuoleClienteEdElementi()
        Dim f As New addFiches
        f.Show()
        Using m As New Messaggi()
            ' The client is checked before the elements, so an empty form gives only the client
            ' message. With the client set, the elements message follows, and nothing is saved.
            f.Button1.PerformClick()
            f.ComboBox1.SelectedValue = cliente
            f.Button1.PerformClick()
            Assert.Equal({"Selezionare il cliente!", "Selezionare almeno un elemento!"}, m.Testi)
        End Using
        Assert.Empty(Righe("SELECT id FROM fiches"))
    End Sub

    <Fact>
    Public Sub LAvvisoDelClienteScattaQuandoSiLiberaLOrario()
        LockPremium.moduloGestioneAvvClienti = True
        Prenota(piega, "10:00")
        ' The two bookings fill 10:00 to 11:15, so the alert's 10:00-11:00 window has no free time
        ' until the 10:00 booking goes.
        Prenota(colore, "10:30")
        p.NotificaCancButton.PerformClick()
        Dim g = Progetto.Forms.GestioneAvvisiClienti
        Using a = Schermi.AllApertura(Of AddAvvisoCliente)(Sub(d)
                                                           d.ClienteCombo.SelectedValue = cliente
                                                           ' The item is located by its id rather than its
                                                           ' position, so the order of the treatments in the
                                                           ' list does not matter.
                                                           d.CheckedListBox1.SetItemChecked(d.CheckedListBox1.Items.Cast(Of cElement).ToList().FindIndex(Function(t) t.id = piega), True)
                                                           d.dtp1.Value = giorno
                                                           d.Ora1UpDown.Value = 10
                                                           d.Ora2UpDown.Value = 11
                                                           d.InsButton.PerformClick()
                                                       End Sub), m As New Messaggi()
            g.AggiungiButton.PerformClick()
        End Using
        ' A new alert is listed as "Non gestito" until it is handled.
        Assert.Equal({"Anna Rossi", "Non gestito"}, {CStr(g.DataGridView1("Cliente", 0).Value), CStr(g.DataGridView1("Stato", 0).Value)})

        ' The 10:00 booking deleted, half an hour is free for the treatment the client asked for.
        Using m As New Messaggi(DialogResult.Yes)
            ' Deleting the 10:00 booking frees 30 minutes inside the window, which is exactly
            ' Piega's duration, so the alert names that treatment.
            Menu("10:00", "Elimina")
            Assert.True(m.Contiene("ora è possibile prenotare i seguenti trattamenti per il cliente Anna Rossi:" & vbCrLf & "Piega"))
        End Using

        ' Once marked handled, the alert leaves the list, and its stored stato becomes "Gestito".
        Schermi.Clic(g.DataGridView1, "GES", 0)
        Assert.Equal(0, g.DataGridView1.Rows.Count)
        Assert.Equal("Gestito", CStr(Righe("SELECT stato FROM AvvisoCliente").Single()(0)))
    End Sub

    <Fact>
    Public Sub LAvvisoVuoleUnOrarioValido()
        Using d As New AddAvvisoCliente, m As New Messaggi()
            d.Show()
            d.ClienteCombo.SelectedValue = cliente
            d.CheckedListBox1.SetItemChecked(0, True)
            ' A start hour later than the end hour (11 to 10) is refused as an invalid duration,
            ' and no alert is stored.
            d.Ora1UpDown.Value = 11
            d.Ora2UpDown.Value = 10
            d.InsButton.PerformClick()
            Assert.Equal({"Attenzione: durata dell'appuntamento non valida"}, m.Testi)
        End Using
        Assert.Empty(Righe("SELECT ID FROM AvvisoCliente"))
    End Sub

    <Fact>
    Public Sub LAndamentoContaGliAppuntamentiDelTrattamentoEVaInExcel()
        LockPremium.moduloAndamentoAppuntamenti = True
        Prenota(piega, "10:00")
        Prenota(colore, "11:00")
        p.analisiappbutton.PerformClick()
        Dim f = Progetto.Forms.analisiAndamentoApp
        f.DateTimePicker1.Value = giorno
        f.DateTimePicker2.Value = giorno
        f.cercaButton.PerformClick()
        ' With no treatment chosen, both bookings of the day are counted. Choosing Colore leaves
        ' one, shown as its 45-minute slot 11:00-11:45.
        Assert.Equal("n° app.: 2", f.Label4.Text)
        f.ComboBox1.SelectedValue = colore
        f.cercaButton.PerformClick()
        Assert.Equal("n° app.: 1", f.Label4.Text)
        Assert.Equal("Dalle 11:00 alle 11:45", CStr(f.DataGridView1("Data", 0).Value))

        Dim percorso = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        ' The save is answered No, so the file is only written, not opened, and is then read back
        ' to check its header cells and the treatment in row 2.
        Using s = Schermi.SalvaCome(percorso), m As New Messaggi(DialogResult.No)
            f.Button2.PerformClick()
            ' Not opened when the user answers No.
            Assert.Equal({String.Format("Il file {0} è stato salvato. Vuoi aprirlo?", Path.GetFileName(percorso))}, m.Testi)
        End Using
        Using x As New OfficeOpenXml.ExcelPackage(New FileInfo(percorso))
            Dim foglio = x.Workbook.Worksheets(1)
            Assert.Equal({"Data", "Orario", "Colore"}, {foglio.Cells(1, 1).Text, foglio.Cells(1, 2).Text, foglio.Cells(2, 4).Text})
        End Using
    End Sub

    ''' <summary>The mail with this subject that the stand-in's SMTP server received: its headers and its decoded body.</summary>
    Private Function Posta(oggetto As String) As String
        ' Reads every mail file the fixture's SMTP server stored and keeps the one whose Subject
        ' header line matches exactly. Single fails on none or several, and the folder is shared
        ' by the class's tests, so each subject must be sent once.
        Dim mail = Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(Function(f) File.ReadAllText(f)).Single(Function(m) m.Contains("Subject: " & oggetto & vbCrLf))
        ' Headers and body are split at the first blank line. A body whose headers mention base64
        ' is decoded as UTF-8 so the assertions can match plain text.
        Dim parti = mail.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        Return parti(0) & vbCrLf & If(parti(0).Contains("base64"), System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(parti(1))), parti(1))
    End Function

    <Fact>
    Public Sub GliAppuntamentiDelGiornoVannoPerMailAllOperatore()
        LockPremium.StampaAppuntamenti = True
        Prenota(piega, "10:00")
        Progetto.Forms.Home.StampaAppButton.PerformClick()
        Dim f = Progetto.Forms.StampaAppuntamenti
        f.DateTimePicker2.Value = giorno
        f.DateTimePicker1.Value = giorno
        f.ComboBox1.SelectedValue = opA
        ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the handler is
        ' triggered through Schermi.Evento.
        Schermi.Evento(f.ComboBox1, "OnSelectionChangeCommitted", EventArgs.Empty)
        Using m As New Messaggi(DialogResult.Yes)
            f.inviaMailButton.PerformClick()
            Assert.True(m.Contiene("Email inviata con successo!"))
        End Using
        Dim mail = Posta("Appuntamenti del " & giorno.ToShortDateString())
        Assert.Contains("To: giulia@prova.example", mail)
        Assert.Contains("Appuntamenti in data " & giorno.ToLongDateString() & " per l'operatore Giulia Prova", mail)
        Assert.Contains("<td>Dalle 10:00 alle 10:30</td><td>Anna Rossi</td><td>Piega</td>", mail)
    End Sub

    <Fact>
    Public Sub IlRiepilogoDelClienteVaPerMailEPerSms()
        LockPremium.RiepilogoAppCl = True
        LockPremium.moduloSmsGateway = True
        ModuloImpostazioni.smsGatewayActive = True : ModuloImpostazioni.GatewaySmsIP = "127.0.0.1"
        ModuloImpostazioni.MailComp = "centro@prova.example" : ModuloImpostazioni.PassComp = "segreta"
        ModuloImpostazioni.SMTPServerComp = "127.0.0.1" : ModuloImpostazioni.SMTPPortComp = "2525"
        Prenota(piega, "10:00")
        Menu("10:00", "Apri promemoria app. clienti")
        Dim f = Progetto.Forms.RiepilogoAppuntamenti
        Using m As New Messaggi()
            f.SendMailButton.PerformClick()
            f.Button3.PerformClick()
            Assert.Equal({"Invio effettuato con successo!", "SMS inviato con successo!"}, m.Testi)
        End Using
        Dim mail = Posta("Riepilogo appuntamenti cliente")
        Assert.Contains("To: anna@prova.example", mail)
        Assert.Contains("Gentile Anna Rossi", mail)
        Assert.Contains("Piega - " & giorno.ToShortDateString() & " - 10:00 / 10:30", mail)
        ' The SMS goes to the client's phone with its space and dash removed and lists the
        ' appointment the same way the mail does.
        Dim sms = servizio.Archivio("SELECT destinatario, testo FROM SmsInviati WHERE canale='gateway'").Rows.Cast(Of DataRow).Single()
        Assert.Equal("3331112222", sms("destinatario"))
        Assert.Equal("Gentilissimo Anna Rossi, il centro estetico , le ricorda gli appuntamenti presso la nostra struttura." & vbCrLf & "Piega - " & giorno.ToShortDateString() & " - 10:00 / 10:30", sms("testo"))
        ' Each send is logged, mail first and SMS second, in the order of the two clicks.
        Assert.Equal({"Email", "SMS"}, Righe("SELECT tipo FROM LogInvii ORDER BY ID").Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub LePrenotazioniOnlineSiElencanoESiSegnanoGestite()
        LockPremium.moduloPrenotazioneOffline = True
        ' The first booking uses the client's phone exactly as stored, so it is shown under her
        ' name. The second phone matches no client. The third carries another PIVA and is not
        ' listed at all.
        WebService._WebS.ScriviPrenotazioneOffline("333 111-2222", piega, "Piega", "10:00-11:00", "01234567890", giorno, "t")
        WebService._WebS.ScriviPrenotazioneOffline("3330000000", colore, "Colore", "11:00-12:00", "01234567890", giorno, "t")
        WebService._WebS.ScriviPrenotazioneOffline("3330000001", colore, "Colore", "11:00-12:00", "09876543210", giorno, "t")
        Progetto.Forms.Home.PrenotazioniWebButton.PerformClick()
        Dim f = Progetto.Forms.PrenotazioniOffline
        Dim elenco = Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Cliente").Value & " " & r.Cells("trattamentoText").Value).ToList()
        Assert.Equal({"Rossi Anna Piega", "Cliente non in anagrafica Colore"}, elenco())
        Using m As New Messaggi(DialogResult.Yes)
            ' Marking the first booking handled removes it from the default list. RadioButton2
            ' lists it again, and the fixture's store now has gestito = 1 for it.
            Schermi.Clic(f.DataGridView1, "gestitobtn", 0)
        End Using
        Assert.Equal({"Cliente non in anagrafica Colore"}, elenco())
        f.RadioButton2.Checked = True
        Assert.Equal({"Rossi Anna Piega"}, elenco())
        Assert.Single(servizio.Archivio("SELECT id FROM Prenotazioni WHERE gestito=1 AND telefono='333 111-2222'").Rows)
    End Sub

    <Fact>
    Public Sub ITrattamentiEGliOrariSiPubblicanoPerLePrenotazioniOnline()
        LockPremium.moduloPrenotazioneOffline = True
        Dim f = Progetto.Forms.ListaTrattamenti
        f.Show()
        Using m As New Messaggi()
            f.syncButton.PerformClick()
            Assert.Equal({"Sincronizzazione avvenuta con successo!"}, m.Testi)
        End Using
        ' Each treatment is published with its name, duration and local id, ordered by name so
        ' that Colore comes first.
        Dim pubblicati = servizio.Archivio("SELECT nome, durata, idLocal FROM WebPlan_Trattamenti WHERE piva='01234567890' ORDER BY nome").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToList()
        Assert.Equal({"Colore 45 " & colore, "Piega 30 " & piega}, pubblicati)
        Dim fasce = servizio.Archivio("SELECT fascia FROM WebPlan_FasciaOraria WHERE piva='01234567890'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
        ' The time bands run hourly from opening to closing, so 8 to 20 gives twelve, from
        ' 08:00-09:00 to 19:00-20:00.
        Assert.Equal("08:00-09:00", fasce.First())
        Assert.Equal("19:00-20:00", fasce.Last())
        Assert.Equal("Capelli", servizio.Archivio("SELECT nome FROM WebPlan_CategorieTrattamento WHERE piva='01234567890'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub SenzaIndirizzoOImpostazioniLeMailNonPartono()
        LockPremium.StampaAppuntamenti = True
        LockPremium.RiepilogoAppCl = True
        Dim senzaMail = NuovoOperatore("Marta")
        ' The operator's address is blanked directly in the database, through a new connection on
        ' the program's connection string.
        Call New SQLQuery().EseguiNonQuery(New Data.SqlServerCe.SqlCeCommand("UPDATE Utenti SET Email='' WHERE ID=" & senzaMail, New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)))
        Prenota(piega, "10:00")
        Progetto.Forms.Home.StampaAppButton.PerformClick()
        Dim f = Progetto.Forms.StampaAppuntamenti
        f.DateTimePicker2.Value = giorno
        f.DateTimePicker1.Value = giorno
        f.ComboBox1.SelectedValue = senzaMail
        Using m As New Messaggi(DialogResult.Yes)
            f.inviaMailButton.PerformClick()
            Assert.Contains("Specificare prima un email valida per questo operatore in gestione operatori", m.Testi)
            ' The summary needs the centre's mail settings.
            ModuloImpostazioni.MailComp = ""
            Menu("10:00", "Apri promemoria app. clienti")
            Progetto.Forms.RiepilogoAppuntamenti.SendMailButton.PerformClick()
            Assert.Contains("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", m.Testi)
        End Using
        ' No stored mail may mention the test's day, which shows that neither refused send reached
        ' the server.
        Assert.Empty(Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Where(Function(x) File.ReadAllText(x).Contains(giorno.ToShortDateString())))
    End Sub

    <Fact>
    Public Sub LeVisteDelPeriodoNonSuperanoUnMese()
        LockPremium.modulovistaSett = True
        LockPremium.StampaAppuntamenti = True
        Progetto.Forms.Home.VistaSettButton.PerformClick()
        Progetto.Forms.Home.StampaAppButton.PerformClick()
        Using m As New Messaggi()
            ' An end date 40 days out empties the weekly view to zero columns instead of drawing
            ' the period.
            Progetto.Forms.ViewPlannerSett.DateTimePicker2.Value = Today.AddDays(40)
            Assert.Equal(0, Progetto.Forms.ViewPlannerSett.Grid1.ColumnsCount)
            Dim f = Progetto.Forms.StampaAppuntamenti
            ' StampaAppuntamenti does not empty its view; it pulls the end date back to 31 days
            ' after the start. Both warnings are shown, weekly view first.
            f.DateTimePicker2.Value = f.DateTimePicker1.Value.AddDays(40)
            Assert.Equal(f.DateTimePicker1.Value.Date.AddDays(31), f.DateTimePicker2.Value.Date)
            Assert.Equal({"Selezionare un intervallo di al massimo 31 giorni!", "L'intervallo di tempo può essere massimo di un mese!"}, m.Testi)
        End Using
    End Sub

    <Fact>
    Public Sub EliminaToglieLAppuntamentoELaSuaVenditaProvvisoria()
        Dim id = Prenota(piega, "10:00")
        Dim acq = Righe("SELECT ID_Acq FROM Appuntamento WHERE ID=" & id).Single()(0)
        ' Answering No to the confirmation leaves the appointment in place; the second Elimina,
        ' answered Yes, removes it.
        Using m As New Messaggi(DialogResult.No)
            Menu("10:00", "Elimina")
            Assert.True(m.Contiene("Vuoi eliminare l'appuntamento selezionato?"))
        End Using
        Assert.Single(Righe("SELECT ID FROM Appuntamento"))

        Using m As New Messaggi(DialogResult.Yes)
            Menu("10:00", "Elimina")
        End Using
        Assert.Empty(Righe("SELECT ID FROM Appuntamento"))
        ' Deleting an unpaid appointment also removes the provisional sale the booking made, and
        ' the planner cell is left empty.
        Assert.Empty(Righe("SELECT ID FROM Acq WHERE ID=" & acq))
        Assert.Equal("", Cella("10:00").DisplayText)
    End Sub

End Class
