Imports System.Reflection
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The client search on a fresh database, as a user works from it: the info card, the slimming
''' measurements, the fixed-discount filter and the printable forms of the chosen client.
''' </summary>
<Collection("Programma")>
Public Class CorrezioniClientiTests
    Implements IDisposable

    Private ReadOnly stato As Action = Correzioni.Stato()
    Private ReadOnly dimagrimento As Boolean = ModuloAccesso.LockPremium.moduloDimagrimento
    Private ReadOnly scontoFisso As Boolean = ModuloAccesso.LockPremium.moduloScontoFissoCliente
    Private ReadOnly gdpr As Boolean = ModuloAccesso.LockPremium.gdprConFirma
    Private ReadOnly modello As Drawing.Image = ModuloImpostazioni.gdprImage
    Private ricerca As RicercaCliente

    Public Sub Dispose() Implements IDisposable.Dispose
        stato()
        ModuloAccesso.LockPremium.moduloDimagrimento = dimagrimento
        ModuloAccesso.LockPremium.moduloScontoFissoCliente = scontoFisso
        ModuloAccesso.LockPremium.gdprConFirma = gdpr
        ModuloImpostazioni.gdprImage = modello
    End Sub

    ''' <summary>Opens the client search, which reads the clients as it is created.</summary>
    Private Sub ApriRicerca()
        ricerca = New RicercaCliente
        FunzioniFormMDI.ApriForm(ricerca, Progetto.Forms.Home)
    End Sub

    ''' <summary>Opens the client search and selects the client's row.</summary>
    Private Function Scegli(id As Integer) As DataGridViewRow
        ApriRicerca()
        Dim riga = ricerca.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id)
        riga.Selected = True
        Return riga
    End Function

    <Fact>
    Public Sub LaSchedaInfoMostraIlClienteScelto()
        Correzioni.NuovoCliente("Anna", "Rossi")
        Dim id = Correzioni.NuovoCliente("Bea", "Verdi")
        Scegli(id)
        ricerca.Button4.PerformClick()
        Dim scheda = Application.OpenForms.OfType(Of InfoCliente).Single()
        Assert.Equal(id, scheda.x.ID)
        Assert.Equal("Verdi", scheda.CognomeText.Text)
    End Sub

    <Fact>
    Public Sub UnaMisuraModificataTieneLaSuaData()
        ModuloAccesso.LockPremium.moduloDimagrimento = True
        Dim id = Correzioni.NuovoCliente("Anna", "Rossi")
        Call New datiDimagrimento(#2024-03-05#, New Cliente With {.ID = id}, 70D, 0, 0, 0, 0, 0, 0, 0, 0).Add()
        Dim riga = Scegli(id)
        Dim clic = GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        clic.Invoke(ricerca.DataGridView1, {New DataGridViewCellEventArgs(ricerca.DataGridView1.Columns("DIM").Index, riga.Index)})
        Dim misure = Progetto.Forms.GestioneDimagrimento.DataGridView1
        clic.Invoke(misure, {New DataGridViewCellEventArgs(misure.Columns("MOD").Index, 0)})
        Dim modifica = Progetto.Forms.InserimentoDatiFisiciF
        modifica.PesoText.Text = "68"
        Using m As New Messaggi
            modifica.Button1.PerformClick()
        End Using
        Dim salvata = New datiDimagrimento().returnDTCl(id).Rows.Cast(Of DataRow).Single()
        Assert.Equal(#2024-03-05#, CDate(salvata("data")))
        Assert.StartsWith("68", CStr(salvata("peso")))
    End Sub

    <Fact>
    Public Sub IlFiltroScontoFissoTieneIClientiNuovi()
        ModuloAccesso.LockPremium.moduloScontoFissoCliente = True
        Correzioni.NuovoCliente("Anna", "Rossi")
        Dim id = Correzioni.NuovoCliente("Bea", "Verdi")
        Call New Cliente().setScontoCl(10, 0, id)
        Using m As New Messaggi
            ApriRicerca()
            ricerca.scontoFissoCheckBox.Checked = True
            Assert.Empty(m.Testi)
        End Using
        Assert.Equal({"Verdi"}, ricerca.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cognome").Value)))
    End Sub

    <Fact>
    Public Sub LaModulisticaEDelClienteSceltoEAvvisaSenzaModello()
        ModuloAccesso.LockPremium.gdprConFirma = True
        ModuloImpostazioni.gdprImage = Nothing
        Scegli(Correzioni.NuovoCliente("Bea", "Verdi"))
        ricerca.Button5.PerformClick()
        Application.DoEvents()
        Dim moduli = Progetto.Forms.GeneraModulistica
        Assert.Equal("Cliente: Verdi Bea", moduli.ClienteLabel.Text)
        Using m As New Messaggi
            moduli.ConsensoButton.PerformClick()
            Assert.True(m.Contiene("Non è stato caricato alcun modulo GDPR"))
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of ConsensoInformato))
    End Sub
End Class
