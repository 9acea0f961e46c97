Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Sales, their list, receipts, invoices and quotes, each driven through the program's forms as
''' the admin on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class VenditeTests
    Implements IDisposable

    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._DtPromoPublic = Nothing : dtPublic._DtProdPublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Schermi.ApriHome()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Schermi.ChiudiTutto()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        licenze()
        ModuloImpostazioni.CaricaDatiImpostazioni(New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
    End Sub

    Private Shared Function Leggi(sql As String) As DataRow()
        Return New SQLQuery().RestituisciDataTable(sql).Rows.Cast(Of DataRow).ToArray()
    End Function

    Private Shared Function NuovoCliente(nome As String, cognome As String, Optional cf As String = "") As Integer
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", cf, "", "3331112222", "", "", "Via Po", "Torino", "TO", "10100", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        dtPublic._dtClientiPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Private Shared Function NuovoTrattamento(nome As String, netto As Decimal) As Integer
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento(nome, CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, netto, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        dtPublic._DtTrattPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    Private Shared Function NuovoProdotto(nome As String, scorta As Decimal) As Integer
        Dim p As New Prodotto("C1", nome, 0, 5D, scorta, "pz", 20D, 0D, True, ModuloAccesso.CentroUtente, 0) With {.Aliquota = 22}
        p.AggiungiArticolo(False)
        Return ModuloAccesso.RecuparaIdentity("Prodotto")
    End Function

    ''' <summary>The sale window as the sales list opens it.</summary>
    Private Shared Function ApriVendita() As NuovaFattura
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Progetto.Forms.GestioneIncassi.Button2.PerformClick()
        Application.DoEvents()
        Return Progetto.Forms.NuovaFattura
    End Function

    ''' <summary>Adds a line through the grid's Aggiungi button and the chooser it opens.</summary>
    Private Shared Sub AggiungiRiga(f As NuovaFattura, prodotto As Boolean, nome As String)
        Dim riga = f.DataGridView1.RowCount - 1
        f.DataGridView1.CurrentCell = f.DataGridView1("SEL", riga)
        Schermi.Clic(f.DataGridView1, "SEL", riga)
        Dim scelta = Progetto.Forms.SelezionaElemento
        If prodotto Then
            scelta.Button1.PerformClick()
            Dim p = Progetto.Forms.ScegliProdotto
            Dim i = p.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Descrizione").Value) = nome).Index
            Schermi.Evento(p.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, i))
        Else
            scelta.Button2.PerformClick()
            Dim t = Progetto.Forms.ScegliTrattamento
            Dim i = t.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Nome").Value) = nome).Index
            Schermi.Evento(t.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, i))
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A client buys a treatment and a product in cash: the sale (Acq) takes the next receipt number
    ''' and the total shown, each line its row (Acquisti), the treatment a session still to be booked
    ''' (AcqTr), and the product leaves the stock.
    ''' </summary>
    <Fact>
    Public Sub VenditaDiTrattamentoEProdottoInContanti()
        Dim cl = NuovoCliente("Anna", "Rossi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Dim pr = NuovoProdotto("Crema", 5D)
        Dim f = ApriVendita()
        f.ClienteCombo.SelectedValue = cl
        AggiungiRiga(f, False, "Pulizia viso")
        AggiungiRiga(f, True, "Crema")
        Assert.Equal("Contanti", f.PagamentoCombo.Text)
        Assert.Equal("1", f.nRicevutaText.Text)
        Dim totale = CDec(f.TotaleText.Text) + CDec(f.EuroText.Text) / 100
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Application.DoEvents()
            Assert.Contains("Incasso registrato correttamente!", m.Testi)
        End Using
        Dim acq = Leggi("SELECT * FROM Acq").Single()
        Assert.Equal({"Contanti", "1", "True", CStr(cl)}, {CStr(acq("Pagamento")), CStr(acq("nRicevuta")), CStr(acq("Pagato")), CStr(acq("ID_Cliente"))})
        Assert.Equal(totale, CDec(acq("Versato")))
        Dim righe = Leggi("SELECT * FROM Acquisti WHERE ID_Acq=" & CStr(acq("ID")) & " ORDER BY ID")
        Assert.Equal({tr & "/False", pr & "/True"}, righe.Select(Function(r) CStr(r("BLOG")) & "/" & CStr(r("Prodotto"))))
        Dim seduta = Leggi("SELECT * FROM AcqTr").Single()
        Assert.Equal({CStr(tr), CStr(righe(0)("ID")), "0"}, {CStr(seduta("idTr")), CStr(seduta("idAcquisto")), CStr(seduta("idApp"))})
        Dim p As New Prodotto
        p.CaricaDati(pr)
        Assert.Equal(4D, CDec(p.Quantità))

        ' The next sale takes the following receipt number.
        Assert.Equal("2", ApriVendita().nRicevutaText.Text)
    End Sub

End Class
