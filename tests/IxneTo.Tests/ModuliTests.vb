''' <summary>
''' The shared product cache, the warehouse article and the coupon on a fresh database, through the
''' program's classes as its forms use them.
''' </summary>
<Collection("Programma")>
Public Class ModuliTests

    Public Sub New()
        TestDb.Apri()
        dtPublic._DtProdPublic = Nothing
    End Sub

    ''' <summary>As NuovoProdotto saves a product: a net sale price, no stock yet.</summary>
    Private Shared Function NuovoArticolo(nome As String, vendita As Boolean) As Prodotto
        Dim p As New Prodotto("C-" & nome, nome, 0, 12.5D, "0", "pz", 20D, 3D, vendita, ModuloAccesso.CentroUtente, 0)
        p.Aliquota = 22
        p.codicebarre = "800123"
        p.AggiungiArticolo(False)
        Return p
    End Function

    Private Shared Function ProdottiInCache() As DataTable
        If IsNothing(dtPublic._DtProdPublic) Then dtPublic._DtProdPublic = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetAll.Tables(0)
        Return dtPublic._DtProdPublic
    End Function

    <Fact>
    Public Sub LaCacheProdottiSiRicaricaDopoUnNuovoArticolo()
        Assert.Empty(ProdottiInCache().Select("Descrizione='Crema'"))
        NuovoArticolo("Crema", True)
        Assert.Null(dtPublic._DtProdPublic)
        Assert.Single(ProdottiInCache().Select("Descrizione='Crema'"))
    End Sub

    <Fact>
    Public Sub ArticoloSalvatoRicaricatoEGiacenzaAggiornata()
        NuovoArticolo("Shampoo", True)
        Dim id As Integer = ModuloAccesso.RecuparaIdentity("Prodotto")
        NuovoArticolo("Guanti", False)
        Dim p As New Prodotto
        p.CaricaDati(id)
        Assert.Equal("Shampoo", p.Descrizione)
        Assert.Equal(12.5D, p.Prezzo)
        Assert.Equal(20D, p.PrezzoVendita)
        Assert.Equal(3D, p.ScortaMinima)
        Assert.Equal(22D, p.Aliquota)
        Assert.Equal("800123", p.codicebarre)
        Assert.Equal(100, p.scontoMax)
        Assert.Equal(0D, p.Quantità)

        ' A load of 5 (Carico), then a sale of 2 (NuovaFattura).
        p.AggiornaQuantità(p.ID, p.Quantità + 5, False, True)
        p.CaricaDati(p.ID)
        p.AggiornaQuantità(p.ID, p.Quantità - 2, False, False)
        p.CaricaDati(p.ID)
        Assert.Equal(3D, p.Quantità)

        ' Only the product for sale is offered at the till.
        Dim inVendita = p.RestituisciDataSetDestinatiAVendita("").Tables(0)
        Assert.Equal({"Shampoo"}, inVendita.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Descrizione"))))
    End Sub

    <Fact>
    Public Sub CouponConSpesaMinimaEUtilizzabileUnaVolta()
        Dim c As New Coupon With {.Nome = "Estate", .Codice = "EST001", .sconto = 10, .SempreValido = True, .utilizzabileUnaVolta = True, .spesaMinima = 50D}
        c.Save()
        Dim libero As New Coupon With {.Nome = "Libero", .Codice = "LIB001", .sconto = 5, .SempreValido = True, .spesaMinima = 0D}
        libero.Save()

        ' The till refuses a spend below the minimum; 0 stored means no minimum.
        Dim letto As New Coupon("EST001")
        Assert.True(letto.ID > 0)
        Assert.Equal(50D, letto.spesaMinima.Value)
        Assert.True(letto.utilizzabileUnaVolta)
        Assert.Null(New Coupon("LIB001").spesaMinima)
        Assert.Equal(0, New Coupon("XXX999").ID)

        ' A single-use coupon: its use on a sale is found for that client only.
        Dim uso As New RegistroCoupon(New Cliente With {.ID = 7}, New Acq With {.ID = 1}, New Coupon With {.ID = letto.ID}, Now)
        uso.AddToDB()
        Dim registro = New RegistroCoupon().ReturnDT
        Assert.Single(registro.Select("cliente='7' and idcoupon=" & letto.ID))
        Assert.Empty(registro.Select("cliente='8' and idcoupon=" & letto.ID))

        ' A deleted coupon's code is no longer valid.
        letto.Delete(letto.ID)
        Assert.Equal(0, New Coupon("EST001").ID)
    End Sub

End Class
