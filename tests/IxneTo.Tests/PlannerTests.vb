Imports System.Windows.Forms
Imports SourceGrid
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The planner on a fresh database with two operators, driven as a user would: a booking made
''' from the day view's "+" and CreateApp appears in its operator's column, moves to another
''' operator and time, refuses an overlapping booking for the same operator, and changes treatment
''' and end in EditApp. The "who must pay" tab lists today's unpaid booking, also when entered
''' again, and its button takes the payment. Every message box is answered Yes.
''' </summary>
<Collection("Programma")>
Public Class PlannerTests
    Implements IDisposable

    Private ReadOnly risposte As New Timer With {.Interval = 100}
    Private ReadOnly orari As Integer() = {ModuloImpostazioni.OrarioApertura, ModuloImpostazioni.OrarioChiusura}
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    ''' <summary>A Monday of the coming week: a working day, not in the past.</summary>
    Private ReadOnly giorno As Date = Today.AddDays(8 - Today.DayOfWeek)
    Private ReadOnly opA, opB, cliente, piega, colore As Integer
    Private ReadOnly p As Planner

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._dtHighlightedCellsPublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        ModuloImpostazioni.OrarioApertura = 8
        ModuloImpostazioni.OrarioChiusura = 20
        AddHandler risposte.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.Modal Then f.DialogResult = DialogResult.Yes : f.Close()
                                      Next
                                  End Sub
        risposte.Start()
        opA = NuovoOperatore("Giulia")
        opB = NuovoOperatore("Marta")
        cliente = NuovoCliente("Anna", "Rossi")
        Dim categoria As New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente)
        categoria.Add()
        piega = NuovoTrattamento("Piega", 30)
        colore = NuovoTrattamento("Colore", 45)
        p = Progetto.Forms.Planner
        p.Show()
        Application.DoEvents()
        p.DateTimePicker1.Value = giorno
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each nome In {"NuovaFattura", "EditApp", "CreateApp", "Planner", "Home"}
            FunzioniFormMDI.VerificaEChiudiFormAperto(nome)
        Next
        risposte.Dispose()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        ModuloImpostazioni.OrarioApertura = orari(0)
        ModuloImpostazioni.OrarioChiusura = orari(1)
    End Sub

    Friend Shared Function NuovoCliente(nome As String, cognome As String) As Integer
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Friend Shared Function NuovoOperatore(nome As String) As Integer
        Call New Utente(nome, "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", nome, "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Return ModuloAccesso.RecuparaIdentity("Utenti")
    End Function

    Friend Shared Function NuovoTrattamento(nome As String, durata As Integer) As Integer
        Call New Trattamento(nome, CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), durata, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    ''' <summary>The hidden column whose row 0 holds the operator ID.</summary>
    Friend Shared Function Colonna(g As Grid, idOp As Integer) As Integer
        Return Enumerable.Range(0, g.ColumnsCount).Single(Function(c) Not g.Columns(c).Visible AndAlso g(0, c).DisplayText = CStr(idOp))
    End Function

    ''' <summary>The main view's row whose (hidden) time is ora.</summary>
    Private Function RigaGiorno(c As Integer, ora As String) As Integer
        Return Enumerable.Range(1, p.Grid5.RowsCount - 1).Single(Function(r) p.Grid5(r, c + 1).DisplayText = ora)
    End Function

    ''' <summary>Clicks the "+" of the operator's slot at ora in the classic view, then books.</summary>
    Friend Shared Sub Prenota(p As Planner, op As Integer, idCliente As Integer, tratt As Integer, ora As String)
        p.Button2.PerformClick()
        Dim c = Colonna(p.Grid1, op)
        Dim r = Enumerable.Range(1, p.Grid1.RowsCount - 1).First(Function(i) p.Grid1(i, c - 2).DisplayText.StartsWith(ora))
        p.Grid1.Selection.Focus(New Position(r, c - 1), True)
        p.CellButton_Click()
        Dim f = Progetto.Forms.CreateApp
        f.ClienteCombo.SelectedValue = idCliente
        f.TrattamentoCombo.SelectedValue = tratt
        f.ComboBox2_SelectedIndexChanged()
        f.InsButton.PerformClick()
    End Sub

    Private Function Appuntamenti() As DataRow()
        Return Appuntamento.DataTableDay(giorno, "").Select("idApp=ID")
    End Function

    <Fact>
    Public Sub LAppuntamentoStaNellaColonnaDellOperatoreDallInizioPerLaDurata()
        p.Button2.PerformClick()
        Assert.True(p.Grid1Panel.Visible)
        Prenota(p, opA, cliente, piega, "10:00")
        Dim g = p.Grid5
        Dim c = Colonna(g, opA)
        Dim r = RigaGiorno(c, "10:00")
        Assert.Equal("Giulia Prova", g(0, c - 2).DisplayText)
        Assert.Equal(CStr(Appuntamenti().Single()("ID")), g(r, c).DisplayText)
        Assert.Contains("Rossi Anna", g(r, c - 2).DisplayText)
        Assert.Equal(6, g(r, c - 2).RowSpan)
        Assert.Null(g(r + 5, c - 2))
        Assert.NotNull(g(r + 6, c - 2))
        Assert.Equal("", g(r, Colonna(g, opB) - 2).DisplayText)
        ' The next and previous day buttons move the view off the day and back.
        p.TomorrowButton.PerformClick()
        Assert.Equal("", p.Grid5(r, c - 2).DisplayText)
        p.YesterdayButton.PerformClick()
        Assert.Equal(6, p.Grid5(r, c - 2).RowSpan)
    End Sub

    <Fact>
    Public Sub SpostarloSalvaIlNuovoOrarioELOperatore()
        Prenota(p, opA, cliente, piega, "10:00")
        Dim c = Colonna(p.Grid5, opA)
        p.Grid5.Selection.Focus(New Position(RigaGiorno(c, "10:00"), c - 2), True)
        p.SpostaAppuntamentoContext()
        Assert.True(p.Grid1Panel.Visible)
        Dim c1 = Colonna(p.Grid1, opB)
        Dim r1 = Enumerable.Range(1, p.Grid1.RowsCount - 1).First(Function(i) p.Grid1(i, c1 - 2).DisplayText.StartsWith("11:00"))
        p.Grid1.Selection.Focus(New Position(r1, c1 - 1), True)
        p.CellButton_Click()
        Dim dt = Appuntamento.DataTableDay(giorno, "")
        Dim app = dt.Select("idApp=ID").Single()
        Assert.Equal(opB, CInt(app("Operatrice")))
        Assert.Equal(11, CInt(app("Ora")))
        Assert.Equal("00", Planner.BoolToMinInizio(app))
        Assert.Equal("11:30", p.ReturnFineApp(app, dt, True))
    End Sub

    <Fact>
    Public Sub UnAppuntamentoSovrappostoPerLaStessaOperatriceERifiutato()
        Prenota(p, opA, cliente, piega, "10:00")
        Dim altro = NuovoCliente("Marta", "Bianchi")
        ' 09:45 is free, but 45 minutes run into the 10:00 appointment.
        Prenota(p, opA, altro, colore, "09:45")
        Assert.True(FunzioniFormMDI.VerificaFormAperto("CreateApp"))
        Progetto.Forms.CreateApp.Close()
        Prenota(p, opB, altro, colore, "09:45")
        Assert.Equal({opA, opB}, Appuntamenti().Select(Function(a) CInt(a("Operatrice"))).OrderBy(Function(o) o))
    End Sub

    <Fact>
    Public Sub EditAppCambiaTrattamentoEFine()
        Prenota(p, opA, cliente, piega, "10:00")
        Dim c = Colonna(p.Grid5, opA)
        p.Grid5.Selection.Focus(New Position(RigaGiorno(c, "10:00"), c - 2), True)
        p.ModificaClick(Nothing, EventArgs.Empty)
        Dim f = Progetto.Forms.EditApp
        Assert.Equal({10D, 30D}, {f.Ora2UpDown.Value, f.Min2UpDown.Value})
        f.Min1UpDown.Value = 30
        f.TrattamentoCombo.SelectedValue = colore
        f.ComboBox2_SelectedIndexChanged()
        f.InsButton.PerformClick()
        Assert.True(f.IsDisposed)
        Dim dt = Appuntamento.DataTableDay(giorno, "")
        Dim app = dt.Select("idApp=ID").Single()
        Assert.Equal(colore, CInt(app("Trattamento")))
        Assert.Equal("30", Planner.BoolToMinInizio(app))
        Assert.Equal("11:15", p.ReturnFineApp(app, dt, True))
        ' The provisional sale follows the new treatment.
        Assert.Equal(CStr(colore), New Acquisto().ReturnDTTot("main").Select("ID_Acq=" & app("ID_Acq")).Single()("BLOG"))
    End Sub

    ''' <summary>
    ''' Enters the "who must pay" tab from the main one and waits for its lists; the first one is
    ''' drawn while it loads, as the screen does.
    ''' </summary>
    Private Sub EntraInChiDevePagare()
        p.TabControl1.SelectedTab = p.PrincipalePAge
        p.TabControl1.SelectedTab = p.TabControl1.TabPages("ChiDevePagareTabPage")
        Using b As New Drawing.Bitmap(p.DataGridView1.Width, p.DataGridView1.Height)
            p.DataGridView1.DrawToBitmap(b, p.DataGridView1.ClientRectangle)
        End Using
        Mani.Attendi(Function() Not p.ProgressBar1.Visible AndAlso Not p.ProgressBar2.Visible)
    End Sub

    ''' <summary>Books today at 10:00 and enters the "who must pay" tab.</summary>
    Private Function ChiDevePagare() As Integer
        p.DateTimePicker1.Value = Today
        Prenota(p, opA, cliente, piega, "10:00")
        EntraInChiDevePagare()
        Return ModuloAccesso.RecuparaIdentity("Appuntamento")
    End Function

    <Fact>
    Public Sub ChiDevePagareRiapertoRestaPieno()
        ChiDevePagare()
        ' Pressing the row's button makes its cell the current one.
        p.DataGridView1.CurrentCell = p.DataGridView1("MOD", 0)
        EntraInChiDevePagare()
        Assert.Equal(1, p.DataGridView1.RowCount)
        Assert.Equal("Incassa", p.DataGridView1("MOD", 0).FormattedValue)
        Assert.Equal(1, p.DataGridView3.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Name = "MOD"))
    End Sub

    <Fact>
    Public Sub IncassaDiChiDevePagareSaldaLaVenditaDellAppuntamento()
        Dim id = ChiDevePagare()
        ' The main window, in which the program opens the sale.
        Schermi.ApriHome()
        Schermi.Clic(p.DataGridView1, "MOD", 0)
        Dim f = Progetto.Forms.NuovaFattura
        Assert.True(f.Visible)
        Assert.Equal(id, f.app.ID)
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Application.DoEvents()
        End Using
        Assert.False(CBool(New SQLQuery().RestituisciDataTable("SELECT Acq.Provvisorio FROM Acq INNER JOIN Appuntamento ON Appuntamento.ID_Acq = Acq.ID WHERE Appuntamento.ID=" & id).Rows(0)(0)))
    End Sub

End Class
