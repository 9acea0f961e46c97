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

    ''' <summary>
    ''' The action returned by Correzioni.Stato runs first in Dispose. The fields below capture
    ''' premium flags and the GDPR template before any test changes them, and Dispose writes them
    ''' back.
    ''' </summary>
    Private ReadOnly stato As Action = Correzioni.Stato()
    Private ReadOnly dimagrimento As Boolean = ModuloAccesso.LockPremium.moduloDimagrimento
    Private ReadOnly scontoFisso As Boolean = ModuloAccesso.LockPremium.moduloScontoFissoCliente
    Private ReadOnly gdpr As Boolean = ModuloAccesso.LockPremium.gdprConFirma
    Private ReadOnly modello As Drawing.Image = ModuloImpostazioni.gdprImage
    ''' <summary>
    ''' Set by ApriRicerca. Every test reaches the search window through this field.
    ''' </summary>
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
        ' Opened with Home as parent. The grid is filled on creation, so clients must already
        ' exist when this is called.
        FunzioniFormMDI.ApriForm(ricerca, Progetto.Forms.Home)
    End Sub

    ''' <summary>Opens the client search and selects the client's row.</summary>
    Private Function Scegli(id As Integer) As DataGridViewRow
        ApriRicerca()
        ' Single throws if the ID is missing from the grid or appears more than once.
        Dim riga = ricerca.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id)
        ' The row is selected so that the window's buttons act on this client.
        riga.Selected = True
        Return riga
    End Function

    <Fact>
    Public Sub LaSchedaInfoMostraIlClienteScelto()
        ' A second client is present, so the card must show the chosen one rather than the first.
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
        ' One measurement is saved with a fixed past date and a weight of 70; all other values are
        ' zero.
        Call New datiDimagrimento(#2024-03-05#, New Cliente With {.ID = id}, 70D, 0, 0, 0, 0, 0, 0, 0, 0).Add()
        Dim riga = Scegli(id)
        ' OnCellContentClick is protected on DataGridView, so it is invoked through reflection to
        ' raise CellContentClick on the DIM cell, as a user's click would.
        Dim clic = GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        clic.Invoke(ricerca.DataGridView1, {New DataGridViewCellEventArgs(ricerca.DataGridView1.Columns("DIM").Index, riga.Index)})
        Dim misure = Progetto.Forms.GestioneDimagrimento.DataGridView1
        ' Row 0 is the only measurement saved above.
        clic.Invoke(misure, {New DataGridViewCellEventArgs(misure.Columns("MOD").Index, 0)})
        Dim modifica = Progetto.Forms.InserimentoDatiFisiciF
        ' The weight changes from 70 to 68, while the saved row must keep its original date.
        modifica.PesoText.Text = "68"
        Using m As New Messaggi
            modifica.Button1.PerformClick()
        End Using
        ' Single shows that the edit updated the existing row rather than adding a second one.
        Dim salvata = New datiDimagrimento().returnDTCl(id).Rows.Cast(Of DataRow).Single()
        Assert.Equal(#2024-03-05#, CDate(salvata("data")))
        ' StartsWith accepts the stored weight whatever decimal formatting it comes back with.
        Assert.StartsWith("68", CStr(salvata("peso")))
    End Sub

    <Fact>
    Public Sub IlFiltroScontoFissoTieneIClientiNuovi()
        ModuloAccesso.LockPremium.moduloScontoFissoCliente = True
        Correzioni.NuovoCliente("Anna", "Rossi")
        Dim id = Correzioni.NuovoCliente("Bea", "Verdi")
        ' Only Verdi receives a fixed discount; Rossi stays without one.
        Call New Cliente().setScontoCl(10, 0, id)
        Using m As New Messaggi
            ApriRicerca()
            ricerca.scontoFissoCheckBox.Checked = True
            ' Switching the filter on must show no message.
            Assert.Empty(m.Testi)
        End Using
        Assert.Equal({"Verdi"}, ricerca.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cognome").Value)))
    End Sub

    <Fact>
    Public Sub LaModulisticaEDelClienteSceltoEAvvisaSenzaModello()
        ModuloAccesso.LockPremium.gdprConFirma = True
        ModuloImpostazioni.gdprImage = Nothing
        ' The template was cleared above, so ConsensoButton finds none and must warn.
        Scegli(Correzioni.NuovoCliente("Bea", "Verdi"))
        ricerca.Button5.PerformClick()
        ' DoEvents lets GeneraModulistica finish opening before its label is read.
        Application.DoEvents()
        Dim moduli = Progetto.Forms.GeneraModulistica
        Assert.Equal("Cliente: Verdi Bea", moduli.ClienteLabel.Text)
        Using m As New Messaggi
            moduli.ConsensoButton.PerformClick()
            Assert.True(m.Contiene("Non è stato caricato alcun modulo GDPR"))
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of ConsensoInformato))
    End Sub

    ''' <summary>
    ''' The sold items of a client (Home's sold-items button) saved for signing: the file on the
    ''' desktop is written from the template beside the program and lists the session still available.
    ''' </summary>
    <Fact>
    Public Sub IlVendutoDelClienteSiSalvaDalModello()
        Dim id = Correzioni.NuovoCliente("Bea", "Verdi")
        Dim tr = Correzioni.NuovoTrattamento("Pulizia viso")
        ' The chain must run in this order: Acquisto reads the Acq identity, and AcqTr reads the
        ' Acquisti identity, each from the row inserted just before it.
        Call New Acq(Today, 50D, 0, 61D, True, New Cliente With {.ID = id}, "Contanti", "", 22D, "1", False, False, False, "Pulizia viso", "", 0, 0).AddToDb(False)
        Call New Acquisto(CStr(tr), Today, New Promo With {.ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), 50D).AddToDb(True)
        Call New AcqTr(New Trattamento With {.ID = tr}, New Promo, New Appuntamento, New Acquisto With {.ID = ModuloAccesso.RecuparaIdentity("Acquisti")}).AddToDB()
        Progetto.Forms.Home.ListaAcquistiButton.PerformClick()
        Dim g = Progetto.Forms.GiacenzaCliente
        g.DataGridView2.Rows(0).Selected = True
        ' The first row is selected, and OnCellClick is raised through Schermi.Evento as a click
        ' on it.
        Schermi.Evento(g.DataGridView2, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        ' The program reads its templates beside the running executable, here the test host; the
        ' tests' output holds them.
        Dim modelli = Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Modelli")).FullName
        ' The copy overwrites any existing template, so repeated runs don't fail.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modelli", "FirmaTratt.xlsx"), Path.Combine(modelli, "FirmaTratt.xlsx"), True)
        Dim xlsx = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Consenso informato - Verdi Bea.xlsx")
        ' The desktop file is removed first, so the workbook read below is the one this run wrote.
        File.Delete(xlsx)
        Using New Messaggi(DialogResult.No)
            g.Button2.PerformClick()
        End Using
        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(xlsx))
            Dim foglio = p.Workbook.Worksheets(1)
            ' Row 3 holds the client's full name in column 1 and the treatment still available in
            ' column 2.
            Assert.Equal({"Verdi Bea", "Pulizia viso"}, {foglio.Cells(3, 1).Text, foglio.Cells(3, 2).Text})
        End Using
    End Sub
End Class
