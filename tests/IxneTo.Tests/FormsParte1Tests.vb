Imports System.Windows.Forms

''' <summary>
''' Product list, stock-in, payment of a sale, prepaid wallet and male body measurements, each
''' through its form on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class FormsParte1Tests

    Public Sub New()
        TestDb.Apri()
        ' The cached clients, sales and products are emptied so that the forms read them from the
        ' fresh database.
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtProdPublic = Nothing
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String) As Integer
        Dim c As New Cliente(nome, cognome, New Date(1900, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente)
        c.addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    ''' <summary>
    ''' Stored as NuovoProdotto stores a new article.
    ''' </summary>
    Private Shared Function NuovoProdotto(descrizione As String) As Integer
        ' The code is "P" plus the length of the description, so "Balsamo" gets P7 and "Shampoo
        ' all'ortica" gets P18.
        Dim p As New Prodotto("P" & descrizione.Length, descrizione, 0, 5D, "0", "pz", 10D, 0D, True, ModuloAccesso.CentroUtente, 0)
        p.AggiungiArticolo(False)
        Return ModuloAccesso.RecuparaIdentity("Prodotto")
    End Function

    <Fact>
    Public Sub RicercaProdottoTrovaIlProdottoAppenaCreato()
        Using f As New RicercaProdotto
            f.Show()
            ' Both products are created after the form has opened, so its table does not hold them
            ' until the refresh below.
            NuovoProdotto("Balsamo")
            Dim id = NuovoProdotto("Shampoo all'ortica")
            ' The refresh NuovoProdotto runs after saving.
            f._dtProd = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetPerFilter.Tables(0)
            ' The search text contains an apostrophe and must match only the shampoo.
            f.NomeText.Text = "all'ortica"
            f.Ricerca()
            Assert.Equal(1, f.DataGridView1.Rows.Count)
            Assert.Equal(id, CInt(f.DataGridView1.Rows(0).Cells("ID").Value))
        End Using
    End Sub

    <Fact>
    Public Sub CaricoAlzaLaGiacenzaERegistraIlMovimento()
        Dim id = NuovoProdotto("Crema mani")
        Using f As New Carico
            f.Show()
            f.ComboBox1.SelectedValue = id
            ' The product is loaded and the fields are filled by direct calls rather than left to
            ' the combo's selection event.
            f.pr.CaricaDati(id)
            f.RiempiCampi()
            f.QuantitaNumeric.Value = 12
            f.DDTText.Text = "DDT 45"
            ' CaricaMagazzino returns True when the load succeeds, and the new product's stock
            ' then reads 12.
            Assert.True(f.CaricaMagazzino())
        End Using
        Dim p As New Prodotto
        p.CaricaDati(id)
        Assert.Equal(12D, CDec(p.Quantità))
        ' The movement is found by the product's description, and there must be exactly one.
        Dim mov = New MovimentoMagazzino().returnDt.Select("Prodotto='Crema mani'")
        Assert.Single(mov)
        Assert.Equal("Carico", mov(0)("Operazione"))
        Assert.Equal("DDT 45", mov(0)("DDT"))
        Assert.Equal(12, CInt(mov(0)("Q")))
    End Sub

    <Fact>
    Public Sub PagamentiDaModificaAcquistoAbbassanoIlDovutoFinoASaldarlo()
        Dim cl = NuovoCliente("Anna", "Rossi")
        ' 100 net at 22% is 122 gross, of which 20 paid at the sale.
        Dim a As New Acq(Today, 100D, 0, 20D, False, New Cliente With {.ID = cl}, "Contanti", "", 22D, "")
        a.AddToDb(True)
        Dim idAcq = ModuloAccesso.RecuparaIdentity("Acq")
        ' The client owes 122 − 20 = 102.
        Assert.Equal(102D, New Acq().ReturnSaldoCliente(cl))
        Using f As New ModificaAcquisto
            f.Show()
            f._Acquisto.LoadFromID(idAcq)
            ' Versato is set to the 20 already paid before the form loads the sale.
            f.Versato = 20D
            f.loadinform(False)
            Assert.True(f.RegistraPagamento(30D))
            ' Paying 30 lowers the debt from 102 to 72.
            Assert.Equal(72D, New Acq().ReturnSaldoCliente(cl))
            f.loadinform(True)
            ' After a reload from the database, the amount paid is 20 + 30 = 50.
            Assert.Equal(50D, f.Versato)
            ' The remaining 72 settles the sale, so the debt drops to 0 and the sale reads as
            ' paid.
            Assert.True(f.RegistraPagamento(72D))
        End Using
        Assert.Equal(0D, New Acq().ReturnSaldoCliente(cl))
        Dim vendita As New Acq
        vendita.LoadFromID(idAcq)
        Assert.True(vendita.Pagato)
    End Sub

    <Fact>
    Public Sub BorsellinoCreatoCompareNellaGestioneBorsellini()
        Dim cl = NuovoCliente("Marta", "Bianchi")
        Using f As New AddBorsellino
            f.Show()
            f.ComboBox1.SelectedValue = cl
            f.ImportoText.Text = "100"
            f.pagatoTextBox.Text = "100"
            Assert.True(f.Salva())
        End Using
        Using g As New GestBorsellinoVirtuale
            g.Show()
            ' Only this client's rows are kept, and there must be exactly one wallet.
            Dim righe = g.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) CInt(r.Cells("idCliente").Value) = cl).ToList()
            Assert.Single(righe)
            Assert.Equal(100D, CDec(righe(0).Cells("amount").Value))
            ' The amount paid is recorded as the wallet's sale.
            Dim vendite = New Acq().ReturnDTTot("").Select("idBors='" & righe(0).Cells("ID").Value & "'")
            Assert.Single(vendite)
            Assert.Equal(100D, CDec(vendite(0)("Versato")))
        End Using
    End Sub

    <Fact>
    Public Sub MisureMaschiliCompaionoInGestioneDimagrimento()
        Dim cl = NuovoCliente("Luca", "Verdi")
        Using f As New InserimentoDatiFisiciM With {.idCliente = cl}
            f.Show()
            f.PesoText.Text = "82"
            f.GiroPettoText.Text = "104"
            f.SalvaDati()
        End Using
        Using g As New GestioneDimagrimento With {.idCliente = cl, .sesso = "M"}
            g.Show()
            g.ScriviGrigliaDimagrimento()
            Assert.Equal(1, g.DataGridView1.Rows.Count)
            ' With sesso "M" the column keeps the name giroSeno but shows the caption "Giro
            ' petto".
            Assert.Equal("Giro petto", g.DataGridView1.Columns("giroSeno").HeaderText)
            ' StartsWith allows for the grid formatting the value with decimals.
            Assert.StartsWith("104", CStr(g.DataGridView1("giroSeno", 0).Value))
            Assert.StartsWith("82", CStr(g.DataGridView1("peso", 0).Value))
        End Using
        ' A new measurement starts from the last weight recorded.
        Using f As New InserimentoDatiFisiciM With {.idCliente = cl}
            f.Show()
            Assert.Equal(82D, CDec(f.PesoText.Text))
        End Using
    End Sub
End Class
