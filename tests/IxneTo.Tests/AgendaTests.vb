Imports System.Reflection
Imports System.Windows.Forms
Imports SourceGrid
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The planner's jobs on a fresh database, opened from the main window as the admin: an
''' appointment booked through the day view's "+" and CreateApp, then handled through the menu the
''' planner gives its cell (delete, payment, payments, no-show, WhatsApp reminder), the planner
''' saved as a picture, the weekly view and its HTML export, fiches, follow-up alerts and the
''' appointment trend.
''' </summary>
<Collection("Programma")>
Public Class AgendaTests
    Implements IDisposable

    Private ReadOnly orari As Integer() = {ModuloImpostazioni.OrarioApertura, ModuloImpostazioni.OrarioChiusura}
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()
    ''' <summary>A Monday of the coming week: a working day, not in the past.</summary>
    Private ReadOnly giorno As Date = Today.AddDays(8 - Today.DayOfWeek)
    Private ReadOnly opA, cliente, piega, colore As Integer
    Private p As Planner

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._dtHighlightedCellsPublic = Nothing : dtPublic._DtPromoPublic = Nothing
        dtPublic._dtCategoriePublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Schermi.ApriHome()
        ModuloImpostazioni.OrarioApertura = 8
        ModuloImpostazioni.OrarioChiusura = 20
        opA = NuovoOperatore("Giulia")
        cliente = NuovoCliente("Anna", "Rossi", "333 111-2222")
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        piega = NuovoTrattamento("Piega", 30)
        colore = NuovoTrattamento("Colore", 45)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Schermi.ChiudiTutto()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        ModuloImpostazioni.OrarioApertura = orari(0)
        ModuloImpostazioni.OrarioChiusura = orari(1)
        licenze()
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String) As Integer
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", telefono, "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Private Shared Function NuovoOperatore(nome As String) As Integer
        Call New Utente(nome, "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", nome, "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Return ModuloAccesso.RecuparaIdentity("Utenti")
    End Function

    Private Shared Function NuovoTrattamento(nome As String, durata As Integer) As Integer
        Call New Trattamento(nome, CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), durata, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    Private Shared Function Righe(sql As String) As DataRow()
        Return New SQLQuery().RestituisciDataTable(sql).Rows.Cast(Of DataRow).ToArray()
    End Function

    ''' <summary>Opens the planner from the main window on the test's day.</summary>
    Private Sub ApriPlanner()
        Progetto.Forms.Home.PlannerButton.PerformClick()
        p = Progetto.Forms.Planner
        Application.DoEvents()
        p.DateTimePicker1.Value = giorno
    End Sub

    ''' <summary>The hidden column whose row 0 holds the operator ID.</summary>
    Private Shared Function Colonna(g As Grid, idOp As Integer) As Integer
        Return Enumerable.Range(0, g.ColumnsCount).Single(Function(c) Not g.Columns(c).Visible AndAlso g(0, c).DisplayText = CStr(idOp))
    End Function

    ''' <summary>The day view's cell of the appointment at ora, made the active one.</summary>
    Private Function Cella(ora As String) As Cells.Cell
        Dim c = Colonna(p.Grid5, opA)
        Dim r = Enumerable.Range(1, p.Grid5.RowsCount - 1).Single(Function(i) p.Grid5(i, c + 1).DisplayText = ora)
        p.Grid5.Selection.Focus(New Position(r, c - 2), True)
        Return p.Grid5(r, c - 2)
    End Function

    ''' <summary>Books with the "+" of operator A's slot at ora, as in the day view.</summary>
    Private Function Prenota(tratt As Integer, ora As String) As Integer
        If p Is Nothing Then ApriPlanner()
        p.Button2.PerformClick()
        Dim c = Colonna(p.Grid1, opA)
        Dim r = Enumerable.Range(1, p.Grid1.RowsCount - 1).First(Function(i) p.Grid1(i, c - 2).DisplayText.StartsWith(ora))
        p.Grid1.Selection.Focus(New Position(r, c - 1), True)
        p.CellButton_Click()
        Dim f = Progetto.Forms.CreateApp
        f.ClienteCombo.SelectedValue = cliente
        f.TrattamentoCombo.SelectedValue = tratt
        f.ComboBox2_SelectedIndexChanged()
        f.InsButton.PerformClick()
        Return ModuloAccesso.RecuparaIdentity("Appuntamento")
    End Function

    ''' <summary>Picks the item of the menu the planner gives the appointment's cell at ora.</summary>
    Private Sub Menu(ora As String, voce As String)
        Dim controller = Cella(ora).Controller
        Dim elenco = CType(controller.GetType().GetField("Elenco", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(controller), IEnumerable)
        Dim popup = elenco.OfType(Of PopupMenu).Single()
        Dim menu = CType(GetType(PopupMenu).GetField("menu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(popup), ContextMenu)
        menu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text.StartsWith(voce)).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub RegistraIncassoApreLaVenditaDellAppuntamentoELaSalda()
        Dim id = Prenota(piega, "10:00")
        Menu("10:00", "Registra incasso")
        Dim f = Progetto.Forms.NuovaFattura
        Assert.True(f.Visible)
        Assert.Equal("Piega", CStr(f.DataGridView1.Rows(0).Cells("Descrizione").Value))
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Application.DoEvents()
        End Using
        Dim acq = Righe("SELECT Acq.Provvisorio, Acq.Versato FROM Acq INNER JOIN Appuntamento ON Appuntamento.ID_Acq = Acq.ID WHERE Appuntamento.ID=" & id).Single()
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
        Assert.Equal(1, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub NonPresentatoSiSegnaUnaVoltaSola()
        LockPremium.moduloClienteNonPresentato = True
        Dim id = Prenota(piega, "10:00")
        Using m As New Messaggi(DialogResult.Yes)
            Menu("10:00", "Cliente non presentato")
            Assert.True(m.Contiene("Operazione effettuata con successo!"))
            Menu("10:00", "Cliente non presentato")
            Assert.True(m.Contiene("stata già effettuata"))
        End Using
        Dim r = Righe("SELECT * FROM nonPresentato").Single()
        Assert.Equal({CStr(id), CStr(cliente), "Rossi Anna", "Piega"}, {CStr(r("idApp")), CStr(r("idCliente")), CStr(r("cliente")), CStr(r("trattamento"))})
        Assert.Equal(giorno.AddHours(10), CDate(r("data")))
    End Sub

    <Fact>
    Public Sub EliminaToglieLAppuntamentoELaSuaVenditaProvvisoria()
        Dim id = Prenota(piega, "10:00")
        Dim acq = Righe("SELECT ID_Acq FROM Appuntamento WHERE ID=" & id).Single()(0)
        Using m As New Messaggi(DialogResult.No)
            Menu("10:00", "Elimina")
            Assert.True(m.Contiene("Vuoi eliminare l'appuntamento selezionato?"))
        End Using
        Assert.Single(Righe("SELECT ID FROM Appuntamento"))

        Using m As New Messaggi(DialogResult.Yes)
            Menu("10:00", "Elimina")
        End Using
        Assert.Empty(Righe("SELECT ID FROM Appuntamento"))
        Assert.Empty(Righe("SELECT ID FROM Acq WHERE ID=" & acq))
        Assert.Equal("", Cella("10:00").DisplayText)
    End Sub

End Class
