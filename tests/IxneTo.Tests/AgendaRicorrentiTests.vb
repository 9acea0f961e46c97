Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Recurring bookings, made from the planner's "Appuntamenti ricorrenti" as the admin on a fresh
''' database: the days of the week chosen in a range of dates become appointments of one client,
''' operator and treatment at one time, and a day already taken is refused.
''' </summary>
<Collection("Programma")>
Public Class AgendaRicorrentiTests
    Implements IDisposable

    Private ReadOnly orari As Integer() = {ModuloImpostazioni.OrarioApertura, ModuloImpostazioni.OrarioChiusura}
    Private ReadOnly esci As Action
    ''' <summary>A Monday of the coming week.</summary>
    Private ReadOnly giorno As Date = Today.AddDays(8 - Today.DayOfWeek)
    Private ReadOnly op, cliente, piega As Integer

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._dtCabinePublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._DtPromoPublic = Nothing : dtPublic._dtCategoriePublic = Nothing
        esci = Schermi.AccediAdmin()
        ModuloImpostazioni.OrarioApertura = 8
        ModuloImpostazioni.OrarioChiusura = 20
        LockPremium.moduloPrenotazioniMassive = True
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        op = ModuloAccesso.RecuparaIdentity("Utenti")
        Call New Cliente("Anna", "Rossi", New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        cliente = ModuloAccesso.RecuparaIdentity("Cliente")
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento("Piega", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        piega = ModuloAccesso.RecuparaIdentity("Trattamento")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        ModuloImpostazioni.OrarioApertura = orari(0)
        ModuloImpostazioni.OrarioChiusura = orari(1)
    End Sub

    ''' <summary>
    ''' Fills the recurring bookings, opened from the planner, for the client, operator and Piega at
    ''' 10:00 on the days of the week given, from the test's Monday for the days given, and
    ''' generates the list.
    ''' </summary>
    Private Function Genera(giorni As Integer, ParamArray settimana As DayOfWeek()) As AppuntamentiRicorrenti
        Progetto.Forms.Home.PlannerButton.PerformClick()
        Progetto.Forms.Planner.appricoButton.PerformClick()
        Dim f = Progetto.Forms.AppuntamentiRicorrenti
        f.clienteComboBox.SelectedValue = cliente
        f.trattamentoComboBox.SelectedValue = piega
        f.opretaoreComboBox.SelectedValue = op
        f.DateTimePicker1.Value = giorno
        f.DateTimePicker2.Value = giorno.AddDays(giorni)
        f.Ora1UpDown.Value = 10
        f.Min1UpDown.Value = 0
        ' g1check is Monday ... g7check Sunday.
        For Each g In settimana
            CType(f.Controls.Find("g" & If(g = DayOfWeek.Sunday, 7, CInt(g)) & "check", True).Single(), CheckBox).Checked = True
        Next
        f.Button1.PerformClick()
        Return f
    End Function

    Private Shared Function Problemi(f As AppuntamentiRicorrenti) As String()
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Problema").Value)).ToArray()
    End Function

    Private Shared Function Appuntamenti() As String()
        Return New SQLQuery().RestituisciDataTable("SELECT Data, Ora, Operatrice, Cliente, Trattamento FROM Appuntamento ORDER BY Data").Rows.Cast(Of DataRow).
            Select(Function(r) CDate(r("Data")).ToString("yyyy-MM-dd") & String.Join(" ", "", r("Ora"), r("Operatrice"), r("Cliente"), r("Trattamento"))).ToArray()
    End Function

    <Fact>
    Public Sub OgniLunediEMercolediPerDueSettimaneDiventanoQuattroAppuntamenti()
        Dim f = Genera(9, DayOfWeek.Monday, DayOfWeek.Wednesday)
        Assert.Equal({"Nessun problema", "Nessun problema", "Nessun problema", "Nessun problema"}, Problemi(f))
        Using m As New Messaggi(DialogResult.OK)
            f.inserisciButton.PerformClick()
            Assert.Equal({"Operazione effettuata con successo!"}, m.Testi)
        End Using
        Dim atteso = Function(d As Integer) giorno.AddDays(d).ToString("yyyy-MM-dd") & String.Join(" ", "", 10, op, cliente, piega)
        Assert.Equal({atteso(0), atteso(2), atteso(7), atteso(9)}, Appuntamenti())
    End Sub

    ''' <summary>
    ''' A day whose time the operator already has is marked, and nothing is booked until that day
    ''' is taken out of the list.
    ''' </summary>
    <Fact>
    Public Sub UnGiornoGiaOccupatoVaTolto()
        Using m As New Messaggi(DialogResult.OK)
            Genera(1, DayOfWeek.Monday).inserisciButton.PerformClick()
            Dim f = Genera(2, DayOfWeek.Monday, DayOfWeek.Wednesday)
            Assert.Equal({IxneTo.My.Resources.createapp_54, "Nessun problema"}, Problemi(f))
            f.inserisciButton.PerformClick()
            Assert.Equal(1, Appuntamenti().Length)
            Schermi.Clic(f.DataGridView1, "elimina", 0)
            f.inserisciButton.PerformClick()
            Assert.Equal({"Operazione effettuata con successo!", "Attenzione: sono stati rilevati problemi negli appuntamenti, controlla la griglia!", "Operazione effettuata con successo!"}, m.Testi)
        End Using
        Assert.Equal({giorno.ToString("yyyy-MM-dd"), giorno.AddDays(2).ToString("yyyy-MM-dd")}, Appuntamenti().Select(Function(a) a.Substring(0, 10)))
    End Sub

    ''' <summary>
    ''' A day moved to another time in the list is booked at that time, not at the form's.
    ''' </summary>
    <Fact>
    Public Sub UnGiornoSpostatoDiOraVienePresoAllOraNuova()
        Dim f = Genera(1, DayOfWeek.Monday)
        Dim riga = f.DataGridView1.Rows(0)
        riga.Cells("ora1").Value = 11
        riga.Cells("ora2").Value = 11
        Using m As New Messaggi(DialogResult.OK)
            f.inserisciButton.PerformClick()
        End Using
        Assert.Equal({giorno.ToString("yyyy-MM-dd") & String.Join(" ", "", 11, op, cliente, piega)}, Appuntamenti())
    End Sub
End Class
