Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Sales, their list, receipts, invoices, quotes and the takings analysis, each driven through the
''' program's forms as the admin on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class VenditeTests
    Implements IDisposable

    Private ReadOnly esci As Action
    Private ReadOnly impostazioni As Action = Avvio.FotoImpostazioni()

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._DtPromoPublic = Nothing : dtPublic._DtProdPublic = Nothing
        esci = Schermi.AccediAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        impostazioni()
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

    ''' <summary>A paid sale of one treatment at 22%, stored as the sale window stores it.</summary>
    Private Shared Function Vendita(idCliente As Integer, idTratt As Integer, nRicevuta As String, Optional data As Date = Nothing) As Integer
        If data = Nothing Then data = Today
        Call New Acq(data, 50D, 0, 61D, True, New Cliente With {.ID = idCliente}, "Contanti", "", 22D, nRicevuta, False, False, False, "Pulizia viso", "", 0, 0).AddToDb(False)
        Dim id = ModuloAccesso.RecuparaIdentity("Acq")
        Call New Acquisto(CStr(idTratt), data, New Promo With {.ID = 0}, False, id, 50D) With {.iva = 22D}.AddToDb(True)
        Return id
    End Function

    ''' <summary>An appointment at 10:00 of the given day, booked as the planner books it.</summary>
    Private Shared Function Appuntato(idCliente As Integer, idTratt As Integer, data As Date, provvisorio As Boolean, idAcq As Integer) As Integer
        Dim a As New Appuntamento(Now, New Cliente With {.ID = idCliente}, New Trattamento With {.ID = idTratt}, data, "", 10, ModuloAccesso.CentroUtente, New Utente, ModuloAccesso.UtenteLoggato, provvisorio, idAcq, New Cabina) With {.Min1 = True}
        a.InserisciAppuntamento()
        Dim id = ModuloAccesso.RecuparaIdentity("Appuntamento")
        a.SetIDApp(id)
        Return id
    End Function

    ''' <summary>An appointment not yet charged, with its provisional sale, as the planner books it.</summary>
    Private Shared Function Provvisorio(idCliente As Integer, idTratt As Integer, data As Date) As Integer
        Call New Acq(data, 50D, 0, 0D, False, New Cliente With {.ID = idCliente}, "Contanti", "", 22D, "0", False, True, False, "", "", 0, 0).AddToDb(False)
        Dim idAcq = ModuloAccesso.RecuparaIdentity("Acq")
        Call New Acquisto(CStr(idTratt), data, New Promo With {.ID = 0}, False, idAcq, 50D).AddToDb(False)
        Return Appuntato(idCliente, idTratt, data, True, idAcq)
    End Function

    ''' <summary>The sale window as the sales list opens it.</summary>
    Private Shared Function ApriVendita() As NuovaFattura
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Progetto.Forms.GestioneIncassi.Button2.PerformClick()
        Application.DoEvents()
        Return Progetto.Forms.NuovaFattura
    End Function

    ''' <summary>Adds a line through the grid's Aggiungi button and the chooser it opens.</summary>
    Private Shared Sub AggiungiRiga(g As DataGridView, prodotto As Boolean, nome As String)
        Dim riga = g.RowCount - 1
        g.CurrentCell = g("SEL", riga)
        Schermi.Clic(g, "SEL", riga)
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
        AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
        AggiungiRiga(f.DataGridView1, True, "Crema")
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

    ''' <summary>The sales list (Home's sales button) finds sales by client, date, number and receipt, and deletes one.</summary>
    <Fact>
    Public Sub ElencoVenditeCercaPerClienteDataNumeroERicevutaEdElimina()
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Dim rossi = Vendita(NuovoCliente("Anna", "Rossi"), tr, "5", Today.AddDays(-10))
        Dim bianchi = Vendita(NuovoCliente("Marta", "Bianchi"), tr, "6")
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Application.DoEvents()
        Dim g = Progetto.Forms.GestioneIncassi
        Dim elenco = Function() g.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cliente").Value)).ToArray()
        Assert.Equal({"Bianchi Marta", "Rossi Anna"}, elenco().OrderBy(Function(c) c))
        g.CognomeText.Text = "ross"
        g.RicercaNomCogn.PerformClick()
        Assert.Equal({"Rossi Anna"}, elenco())
        g.dalDTP.Value = Today.AddDays(-12)
        g.AlDTP.Value = Today.AddDays(-8)
        g.searchDataButton.PerformClick()
        Assert.Equal({"Rossi Anna"}, elenco())
        g.idIncText.Text = CStr(bianchi)
        g.Button5.PerformClick()
        Assert.Equal({"Bianchi Marta"}, elenco())
        g.TextBox1.Text = "6"
        g.Button4.PerformClick()
        Assert.Equal({"Bianchi Marta"}, elenco())

        Using m As New Messaggi(DialogResult.Yes)
            Schermi.Clic(g.DataGridView1, "Elimina", 0)
            Assert.Contains("Incasso eliminato correttamente!", m.Testi)
        End Using
        ' The settings' default deletes a sale by marking it.
        Assert.Equal({rossi}, Leggi("SELECT ID FROM Acq WHERE DEL='False'").Select(Function(r) CInt(r("ID"))))
        Assert.Equal({"Rossi Anna"}, elenco())
    End Sub

    ''' <summary>
    ''' A sale is refused, and nothing saved, without a client, with a product short in stock, or
    ''' with a down payment above the total; a down payment below it is saved as not yet paid.
    ''' </summary>
    <Fact>
    Public Sub VenditaRifiutataOppureInAcconto()
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        NuovoProdotto("Crema", 0D)
        For Each caso In {"Selezionare un cliente!", "La quantità in magazzino non è sufficiente!", "L'acconto non può superare il totale!", "Incasso registrato correttamente!"}
            Dim f = ApriVendita()
            If Not caso.StartsWith("Selezionare") Then f.ClienteCombo.SelectedValue = cl
            AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
            If caso.StartsWith("La quantità") Then AggiungiRiga(f.DataGridView1, True, "Crema")
            If caso.Contains("acconto") OrElse caso.StartsWith("Incasso") Then
                f.AccontoRadio.Checked = True
                f.AccontoText.Text = If(caso.StartsWith("Incasso"), "20", "70")
            End If
            Using m As New Messaggi(DialogResult.Yes)
                f.SalvaButton.PerformClick()
                Assert.Contains(caso, m.Testi)
            End Using
            If Not f.IsDisposed Then f.Close()
        Next
        Dim acq = Leggi("SELECT * FROM Acq").Single()
        Assert.Equal({"20", "False"}, {CDec(acq("Versato")).ToString("0.##"), CStr(acq("Pagato"))})
    End Sub

    ''' <summary>
    ''' A total typed below the lines' sum is a discount on the whole sale: each line keeps its
    ''' share of what was paid, without VAT (61 and 122 paid 150: 50 and 100 become 40,98 and 81,97).
    ''' </summary>
    <Fact>
    Public Sub UnTotaleScontatoSiRipartisceSulleRighe()
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        NuovoTrattamento("Massaggio", 100D)
        Dim f = ApriVendita()
        f.ClienteCombo.SelectedValue = cl
        AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
        AggiungiRiga(f.DataGridView1, False, "Massaggio")
        f.TotaleText.Text = "150"
        f.EuroText.Text = "00"
        Using New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
        End Using
        Dim acq = Leggi("SELECT * FROM Acq").Single()
        Assert.Equal({"150", "122,95"}, {CDec(acq("Versato")).ToString("0.##"), CDec(acq("Totale")).ToString("0.##")})
        Assert.Equal({"40,98", "81,97"}, Leggi("SELECT Prezzo FROM Acquisti ORDER BY ID").Select(Function(r) CDec(r("Prezzo")).ToString("0.00")))
    End Sub

    ''' <summary>
    ''' Deleting a sale from the list leaves its appointment to be charged again (a new provisional
    ''' sale), and puts a product the sale took from stock back when the user says so.
    ''' </summary>
    <Fact>
    Public Sub UnaVenditaEliminataRiapreLAppuntamentoERestituisceIlProdotto()
        Dim cl = NuovoCliente("Anna", "Rossi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Dim venduto = Vendita(cl, tr, "7")
        Dim app = Appuntato(cl, tr, Today, False, venduto)
        Dim pr = NuovoProdotto("Crema", 3D)
        Call New Acq(Today, 16.39D, 0, 20D, True, New Cliente With {.ID = cl}, "Contanti", "", 22D, "8", False, False, True, "Crema", "", 0, 0).AddToDb(False)
        Call New Acquisto(CStr(pr), Today, New Promo With {.ID = 0}, True, ModuloAccesso.RecuparaIdentity("Acq"), 16.39D).AddToDb(True)
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Application.DoEvents()
        Dim g = Progetto.Forms.GestioneIncassi
        Dim riga = Function(n As String) g.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("nRicevuta").Value) = n).Index
        Using m As New Messaggi(DialogResult.Yes)
            Schermi.Clic(g.DataGridView1, "Elimina", riga("7"))
            Assert.True(m.Contiene("dovranno essere oggetto di una successiva procedura di incasso"))
            Schermi.Clic(g.DataGridView1, "Elimina", riga("8"))
            Assert.True(m.Contiene("riportare in magazzino"))
        End Using
        Dim a = Leggi("SELECT * FROM Appuntamento WHERE ID=" & app).Single()
        Assert.True(CBool(a("Provvisorio")))
        Dim nuovo = Leggi("SELECT * FROM Acq WHERE ID=" & CStr(a("ID_Acq"))).Single()
        Assert.Equal({"True", "False"}, {CStr(nuovo("Provvisorio")), CStr(nuovo("DEL"))})
        Assert.NotEqual(venduto, CInt(nuovo("ID")))
        Dim p As New Prodotto
        p.CaricaDati(pr)
        Assert.Equal(4D, CDec(p.Quantità))
    End Sub

    ''' <summary>
    ''' The sales settings close the provisional sales up to a date: those appointments are hidden
    ''' and their provisional sales and lines removed; later ones stay.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraDegliIncassiProvvisoriFinoAUnaData()
        ModuloAccesso.LockPremium.moduloChiusuraAppuntamenti = True
        Dim cl = NuovoCliente("Anna", "Rossi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Dim ieri = Provvisorio(cl, tr, Today.AddDays(-1))
        Dim domani = Provvisorio(cl, tr, Today.AddDays(1))
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Using m As New Messaggi(DialogResult.Yes),
              t = Schermi.AllApertura(Of impostazioniGestInc)(Sub(s)
                                                                 Assert.True(s.puliziaPanel.Visible)
                                                                 s.DateTimePicker1.Value = Today
                                                                 s.Button1.PerformClick()
                                                                 Do While Not m.Contiene("Chiusura incassi terminata")
                                                                     Application.DoEvents()
                                                                 Loop
                                                                 s.chiudiButton.PerformClick()
                                                             End Sub)
            Progetto.Forms.GestioneIncassi.impostazioniButton.PerformClick()
        End Using
        Dim a = Function(id As Integer) Leggi("SELECT * FROM Appuntamento WHERE ID=" & id).Single()
        Assert.True(CBool(a(ieri)("Hide")))
        Assert.True(IsDBNull(a(domani)("Hide")))
        Dim resta = CStr(a(domani)("ID_Acq"))
        Assert.Equal({resta}, Leggi("SELECT ID FROM Acq").Select(Function(r) CStr(r("ID"))))
        Assert.Equal({resta}, Leggi("SELECT ID_Acq FROM Acquisti").Select(Function(r) CStr(r("ID_Acq"))))
    End Sub

    ''' <summary>
    ''' The panel shown at Home's start lists the appointments of past days still to be charged: one
    ''' hidden there leaves the list, which is read again, and "Registra incasso" on the other opens
    ''' the sale window with the booking's line; saving records the payment.
    ''' </summary>
    <Fact>
    Public Sub IlPannelloDaIncassareRegistraLIncassoDellaPrenotazione()
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Dim app = Provvisorio(NuovoCliente("Anna", "Rossi"), tr, Today.AddDays(-2))
        Provvisorio(NuovoCliente("Marta", "Bianchi"), tr, Today.AddDays(-2))
        ' Home's start, with the sales not yet read as a new start finds them.
        dtPublic._DtAcqPublic = Nothing
        Progetto.Forms.Home.IntroIxneTo()
        Application.DoEvents()
        Dim n = Progetto.Forms.Notifica2
        ' Clicks the client's link once the list is loaded (the click makes its cell the current
        ' one), answers the dialog with tasto, and returns the messages shown meanwhile.
        Dim scegli = Function(cliente As String, tasto As Func(Of DialogoNotifica, Button))
                         Do While n.ProgressBar1.Visible
                             Application.DoEvents()
                         Loop
                         Dim riga = n.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("link").Value).Contains(cliente)).Index
                         n.DataGridView1.CurrentCell = n.DataGridView1("link", riga)
                         Using m As New Messaggi(DialogResult.OK), t = Schermi.AllApertura(Of DialogoNotifica)(Sub(d) tasto(d).PerformClick())
                             Schermi.Clic(n.DataGridView1, "link", riga)
                             n.Refresh()
                             Application.DoEvents()
                             Return m.Testi
                         End Using
                     End Function
        Assert.Equal({"Vendita annullata con successo!"}, scegli("Bianchi", Function(d) d.IgnoraButton))
        Assert.Empty(scegli("Rossi", Function(d) d.SiButton))
        Dim f = Progetto.Forms.NuovaFattura
        Assert.Equal({"Pulizia viso", "61,00"}, {CStr(f.DataGridView1("Descrizione", 0).Value), CDec(f.DataGridView1("PrezzoTot", 0).Value).ToString("0.00")})
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Assert.Contains("Incasso registrato correttamente!", m.Testi)
        End Using
        Dim acq = Leggi("SELECT Acq.* FROM Acq INNER JOIN Appuntamento ON Appuntamento.ID_Acq = Acq.ID WHERE Appuntamento.ID=" & app).Single()
        Assert.Equal({"True", "False", "61"}, {CStr(acq("Pagato")), CStr(acq("Provvisorio")), CDec(acq("Versato")).ToString("0.##")})
    End Sub

    ''' <summary>
    ''' The sold items of a client (Home's sold-items button): a session bought and not yet booked,
    ''' one bought and done, and an appointment still to be charged.
    ''' </summary>
    <Fact>
    Public Sub VendutoDelClienteConSeduteDisponibiliEffettuateEDaIncassare()
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoCliente("Marta", "Bianchi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        For Each fatto In {False, True}
            Dim acq = Vendita(cl, tr, "1")
            Dim riga As New Acquisto With {.ID = ModuloAccesso.RecuparaIdentity("Acquisti")}
            Dim app = If(fatto, Appuntato(cl, tr, Today.AddDays(-3), False, acq), 0)
            Call New AcqTr(New Trattamento With {.ID = tr}, New Promo, New Appuntamento With {.ID = app}, riga).AddToDB()
        Next
        Provvisorio(cl, tr, Today.AddDays(2))
        Progetto.Forms.Home.ListaAcquistiButton.PerformClick()
        Dim g = Progetto.Forms.GiacenzaCliente
        g.CognomeText.Text = "ros"
        Schermi.Evento(g.CognomeText, "OnKeyUp", New KeyEventArgs(Keys.S))
        Assert.Equal(1, g.DataGridView2.Rows.Count)
        g.DataGridView2.Rows(0).Selected = True
        Schermi.Evento(g.DataGridView2, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        Dim venduto = g.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Trattamento").Value) & ": " & CStr(r.Cells("EffPren").Value).Split(" "c)(0)).OrderBy(Function(s) s)
        Assert.Equal({"Pulizia viso (da incassare): Prenotato", "Pulizia viso: Disponibile", "Pulizia viso: Effettuato"}, venduto)
    End Sub

    ''' <summary>
    ''' With the non-fiscal receipt module the sale prints a receipt: the text handed to the printer
    ''' carries the centre, the client, each line with and without VAT, the total and the sale's number.
    ''' </summary>
    <Fact>
    Public Sub RicevutaNonFiscaleDellaVendita()
        ModuloAccesso.LockPremium.moduloScontrNonFisc = True
        ModuloImpostazioni.NomeCliente = "Centro Bellezza"
        With ModuloAccesso.CentroUtente
            .Indirizzo = "Roma" : .Civico = "1" : .CAP = "00100" : .Città = "Roma" : .Telefono1 = "061234567" : .Email = "centro@example.it"
        End With
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        Dim f = ApriVendita()
        Assert.True(f.NonFiscaleCheckBox.Checked)
        f.ClienteCombo.SelectedValue = cl
        AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
        Dim testo As String = Nothing
        f.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
        AddHandler f.PrintDocument1.BeginPrint, Sub() testo = IO.File.ReadAllText(f.PrintDocument1.DocumentName)
        Using New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
        End Using
        Assert.Equal({"Centro Bellezza", "Via Roma 1", "00100 Roma", "Tel.:061234567", "Email: centro@example.it", ModuloImpostazioni.PIVA, "",
                      "Signora Rossi Anna", "", "Pulizia viso", "Prezzo (IVA Esc.):  50,00€", "IVA (22%): 11,00€", "Prezzo (IVA Inc.):  61,00€", "",
                      "Totale (IVA Inclusa):   61,00€", "", "", "Ricevuta nr: 1 del " & Today.ToShortDateString, ""}, testo.Split({vbLf, vbCrLf}, StringSplitOptions.None))
    End Sub

    ''' <summary>
    ''' With the cash machine module a sale leaves its amount in the machine's folder (subtotale.txt,
    ''' in cents); while the machine has not taken it, the next amount is refused with a message.
    ''' </summary>
    <Fact>
    Public Sub LaCassaAutomaticaRiceveLImportoDellaVendita()
        ModuloAccesso.LockPremium.moduloCassaAutomatica = True
        ModuloImpostazioni._directoryCassaAutomatica = IO.Path.GetDirectoryName(ModuloAccesso.Conn.ConnectionString.Substring("Data Source=".Length))
        Dim file = IO.Path.Combine(ModuloImpostazioni._directoryCassaAutomatica, "subtotale.txt")
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        For Each seconda In {False, True}
            Dim f = ApriVendita()
            Assert.True(f.cassaAutomaticaCheckBox.Checked)
            f.ClienteCombo.SelectedValue = cl
            AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
            If Not seconda Then AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
            Using m As New Messaggi(DialogResult.Yes)
                f.SalvaButton.PerformClick()
                Assert.Equal(seconda, m.Contiene("subtotale.txt"))
            End Using
            Assert.Equal("000012200", IO.File.ReadAllText(file))
        Next
    End Sub

    ''' <summary>
    ''' The fiscal receipt goes to the printer's serial port before anything is saved: with a port the
    ''' system does not have, the sale stops and nothing is written. (The receipt's commands are
    ''' written only to an open port, so no test sees them without the printer.)
    ''' </summary>
    <Fact>
    Public Sub SenzaLaStampanteFiscaleLaVenditaNonSiRegistra()
        ModuloAccesso.LockPremium.StampaScontrinoFiscale = True
        ModuloImpostazioni.COM = "COM9"
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        Dim f = ApriVendita()
        Assert.True(f.StampaFiscaleCheck.Checked)
        f.ClienteCombo.SelectedValue = cl
        AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
        Using m As New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
            Assert.Equal({"Attenzione: Stampante non rilevata!"}, m.Testi)
        End Using
        Assert.Empty(Leggi("SELECT * FROM Acq"))
        Assert.False(f.IsDisposed)
    End Sub

    ''' <summary>
    ''' With active invoicing a sale ticked "crea fattura" writes the invoice sheet, numbered on from
    ''' the year's invoices (progrFattura), and the sales list shows its number.
    ''' </summary>
    <Fact>
    Public Sub FatturaDellaVenditaConNumerazioneProgressiva()
        ModuloAccesso.LockPremium.moduloFattureAttive = True
        ModuloImpostazioni.pathFatture = IO.Path.GetDirectoryName(ModuloAccesso.Conn.ConnectionString.Substring("Data Source=".Length))
        Dim cl = NuovoCliente("Anna", "Rossi", "RSSNNA90A41L219X")
        NuovoTrattamento("Pulizia viso", 50D)
        For Each n In {"1", "2"}
            Dim f = ApriVendita()
            f.ClienteCombo.SelectedValue = cl
            f.creaFattCheckBox.Checked = True
            AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
            Assert.Equal(n, f.nRicevutaText.Text)
            Using m As New Messaggi(DialogResult.No)
                f.SalvaButton.PerformClick()
                Assert.Equal({"Vuoi aprire la fattura appena generata?", "Incasso registrato correttamente!"}, m.Testi)
            End Using
        Next
        Dim fatture = Leggi("SELECT progrFattura.num, progrFattura.anno, Acq.nRicevuta FROM progrFattura INNER JOIN Acq ON Acq.ID = progrFattura.idAcq ORDER BY progrFattura.num")
        Assert.Equal({"1/" & Today.Year & "/", "2/" & Today.Year & "/"}, fatture.Select(Function(r) r("num") & "/" & r("anno") & "/" & r("nRicevuta")))
        Using x As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(IO.Path.Combine(ModuloImpostazioni.pathFatture, "Fatt. 02." & Today.Year & ".xlsx")))
            Dim c = x.Workbook.Worksheets("Fatt. 02").Cells
            Assert.Equal("Fattura Nr.02/" & Today.Year & " del " & Today.ToShortDateString, c(6, 1).Text)
            Assert.Equal({"Spett.le Rossi Anna", "C.F. RSSNNA90A41L219X", "Pulizia viso", "€50,00"}, {c(5, 5).Text, c(8, 5).Text, c(11, 1).Text, c(11, 5).Text})
            Assert.Equal({"IMPORTO TOTALE:", "€61,00", "IMPONIBILE", "€50,00", "IVA (22%)", "€11,00", "TOT. DA PAGARE", "€61,00"},
                         Enumerable.Range(14, 4).SelectMany(Function(r) {c(r, 4).Text, c(r, 5).Text}))
        End Using
        Progetto.Forms.Home.NuovaVenditaButton.PerformClick()
        Assert.Equal({"01", "02"}, Progetto.Forms.GestioneIncassi.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Fattura").FormattedValue)).OrderBy(Function(s) s))
    End Sub

    ''' <summary>
    ''' An invoice is refused, and the sale not saved, for a client without a valid tax code, for a
    ''' number the year already has, and for lines at different VAT rates.
    ''' </summary>
    <Fact>
    Public Sub FatturaRifiutataSenzaCodiceFiscaleConNumeroUsatoOIvaDiverse()
        ModuloAccesso.LockPremium.moduloFattureAttive = True
        Dim rossi = NuovoCliente("Anna", "Rossi", "RSSNNA90A41L219X")
        Dim bianchi = NuovoCliente("Marta", "Bianchi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Call New Acq().inserisciProgFattura(1, Today.Year, Vendita(rossi, tr, ""))
        Dim p As New Prodotto("C2", "Libro", 0, 5D, 5D, "pz", 10D, 0D, True, ModuloAccesso.CentroUtente, 0) With {.Aliquota = 10}
        p.AggiungiArticolo(False)
        For Each caso In {"fiscale del cliente non è corretto", "N° Fattura già esistente", "diverse percentuali di iva"}
            Dim f = ApriVendita()
            f.ClienteCombo.SelectedValue = If(caso.Contains("fiscale"), bianchi, rossi)
            f.creaFattCheckBox.Checked = True
            AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
            If caso.Contains("iva") Then AggiungiRiga(f.DataGridView1, True, "Libro") Else f.nRicevutaText.Text = "1"
            Using m As New Messaggi(DialogResult.No)
                f.SalvaButton.PerformClick()
                Assert.True(m.Contiene(caso), caso)
            End Using
            f.Close()
        Next
        Assert.Single(Leggi("SELECT * FROM Acq"))
    End Sub

    ''' <summary>
    ''' The invoice register lists a year's client invoices, or one month's, with their VAT total,
    ''' the supplier invoices apart, and deletes the chosen invoice.
    ''' </summary>
    <Fact>
    Public Sub RegistroFatturePerMeseClientiOFornitoriEdEliminazione()
        ModuloAccesso.LockPremium.Fatturazione = True
        Dim cl = NuovoCliente("Anna", "Rossi")
        Call New Fornitore("Cosmetici Srl", "01234567890", "", "Italia", "Roma", "Via Po", "RM", "00100", "", "", "", "", "", ModuloAccesso.CentroUtente, "").AddNewFornitore(False)
        Dim fo = ModuloAccesso.RecuparaIdentity("Fornitore")
        ' The invoices as the register reads them from its table.
        For Each f In {New Object() {1, #3/5/2024#, cl, "Contanti", 122D, 22D, True}, New Object() {2, #4/9/2024#, cl, "Bancomat", 61D, 11D, True}, New Object() {7, #3/20/2024#, fo, "Bonifico", 244D, 44D, False}}
            DatabaseDiProva.Inserisci("Fattura", New Dictionary(Of String, Object) From {{"Numero", f(0)}, {"Data", f(1)}, {"Anno", 2024}, {"ID_Cliente", f(2)}, {"ModalitàPagamento", f(3)},
                {"TotaleFattura", f(4)}, {"ImpostaIVA", f(5)}, {"Cliente", f(6)}, {"Centro", 1}, {"PDF", New Byte() {1}}, {"Scontrino", False}, {"DEL", False}})
        Next
        Dim r = Progetto.Forms.RegistroFatture
        r.Show()
        Dim cerca = Function(mese As Integer) As String()
                        r.ComboBox1.SelectedIndex = mese
                        r.Button1.PerformClick()
                        Return r.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("Numero").Value) & " " & CStr(x.Cells(3).Value)).ToArray()
                    End Function
        r.DateTimePicker1.Value = #6/1/2024#
        Assert.Equal({"1 Anna Rossi"}, cerca(3))
        Assert.Equal("22,00 €", r.ImpostaIVAText.Text)
        Assert.Equal({"1 Anna Rossi", "2 Anna Rossi"}, cerca(0).OrderBy(Function(s) s))
        Assert.Equal("33,00 €", r.ImpostaIVAText.Text)
        r.FornitoriRadio.Checked = True
        Assert.Equal({"7 Cosmetici Srl"}, cerca(0))

        r.ClientiRadio.Checked = True
        cerca(4)
        r.DataGridView1.Rows(0).Selected = True
        Using m As New Messaggi(DialogResult.Yes)
            r.Button2.PerformClick()
            Assert.Contains("Fatture eliminate correttamente!", m.Testi)
        End Using
        Assert.Equal({"1 Anna Rossi"}, cerca(0))
    End Sub

    ''' <summary>
    ''' A quote of two treatments with a 10% discount: its lines and total are saved, listed and
    ''' written to its sheet, the next quote takes the next number, and the list deletes it.
    ''' </summary>
    <Fact>
    Public Sub PreventivoConRigheScontoETotale()
        ModuloAccesso.LockPremium.moduloPreventivi = True
        Dim cl = NuovoCliente("Anna", "Rossi")
        NuovoTrattamento("Pulizia viso", 50D)
        NuovoTrattamento("Massaggio", 100D)
        Progetto.Forms.Home.gestPrevButton.PerformClick()
        Dim g = Progetto.Forms.gestPreventivi
        g.Button2.PerformClick()
        Dim f = Progetto.Forms.nuovoPreventivo
        Assert.Equal("1", f.nRicevutaText.Text)
        f.ClienteCombo.SelectedValue = cl
        AggiungiRiga(f.DataGridView1, False, "Pulizia viso")
        AggiungiRiga(f.DataGridView1, False, "Massaggio")
        f.ScontoNumeric.Value = 10
        ' 183 with VAT, 150 without: less 10% is 135, with VAT 164,70.
        Assert.Equal({"164", "70"}, {f.TotaleText.Text, f.EuroText.Text})
        Using New Messaggi(DialogResult.Yes)
            f.SalvaButton.PerformClick()
        End Using
        Dim p = Leggi("SELECT * FROM preventivi").Single()
        Assert.Equal({"1", CStr(cl), "164,7", "10"}, {CStr(p("nPreventivo")), CStr(p("cliente")), CDec(p("tot")).ToString("0.##"), CStr(p("sconto"))})
        Assert.Equal({"Pulizia viso 61", "Massaggio 122"}, Leggi("SELECT * FROM preventivi_elemento ORDER BY id").Select(Function(r) r("testo") & " " & CDec(r("importo")).ToString("0.##")))
        Dim riga = g.DataGridView1.Rows(0)
        Assert.Equal({"Anna Rossi", "Pulizia viso - €61,00" & vbNewLine & "Massaggio - €122,00" & vbNewLine}, {CStr(riga.Cells("ClienteString").Value), CStr(riga.Cells("Dati").Value)})
        Using x As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(IO.Path.Combine(IO.Path.GetTempPath(), "Preventivo 01.xlsx")))
            Dim c = x.Workbook.Worksheets(1).Cells
            Assert.Equal({"Prev. Nr.01/" & Today.Year & " del " & Today.ToShortDateString, "Spett.le Rossi Anna"}, {c(6, 1).Text, c(5, 5).Text})
            Assert.Equal({"Pulizia viso", "€61,00", "Massaggio", "€122,00", "SCONTO", "10%", "TOTALE:", "€164,70"},
                         {c(11, 1).Text, c(11, 5).Text, c(12, 1).Text, c(12, 5).Text, c(15, 4).Text, c(15, 5).Text, c(16, 4).Text, c(16, 5).Text})
        End Using

        g.Button2.PerformClick()
        Assert.Equal("2", Progetto.Forms.nuovoPreventivo.nRicevutaText.Text)
        Using New Messaggi(DialogResult.Yes)
            Schermi.Clic(g.DataGridView1, "elimina", 0)
        End Using
        Assert.Empty(Leggi("SELECT * FROM preventivi"))
        Assert.Empty(Leggi("SELECT * FROM preventivi_elemento"))
        Assert.Equal(0, g.DataGridView1.Rows.Count)
    End Sub

    ''' <summary>
    ''' The takings analysis of a month exported to Excel: the takings per operator and per
    ''' treatment of the grids, read back from the saved workbook.
    ''' </summary>
    <Fact>
    Public Sub AnalisiIncassiEsportataInExcel()
        ModuloAccesso.LockPremium.moduloAnalisiIncassi = True
        Dim cl = NuovoCliente("Anna", "Rossi")
        Dim tr = NuovoTrattamento("Pulizia viso", 50D)
        Call New Utente("Giulia", "Bruni", #1/1/1990#, "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Dim op = ModuloAccesso.RecuparaIdentity("Utenti")
        For Each giorno In {#3/5/2024#, #3/20/2024#, #2/10/2024#}
            Call New Acq(giorno, 50D, 0, 61D, True, New Cliente With {.ID = cl}, "Contanti", "", 22D, "").AddToDb(True)
            Call New Acquisto(CStr(tr), giorno, New Promo With {.ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), 50D) With {.iva = 22D, .idOp = op}.AddToDb(True)
        Next
        Progetto.Forms.Home.AnalisiIncassiToolStripButton.PerformClick()
        Dim a = Progetto.Forms.analisiIncassi
        a.DateTimePicker1.Value = #3/1/2024#
        a.DateTimePicker2.Value = #3/31/2024#
        a.Button1.PerformClick()
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(ModuloAccesso.Conn.ConnectionString.Substring("Data Source=".Length)), "analisi.xlsx")
        Using m As New Messaggi(DialogResult.No), t = Schermi.SalvaCome(file)
            a.Button2.PerformClick()
            Assert.True(m.Contiene("generato con successo"))
        End Using
        Using x As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim operatori = x.Workbook.Worksheets("Incassi per operatore").Cells
            Assert.Equal({"Bruni Giulia", FormatCurrency(122D)}, {operatori(2, 1).Text, operatori(2, 2).Text})
            Dim trattamenti = x.Workbook.Worksheets("Trattamento").Cells
            Assert.Equal({"Pulizia viso", FormatCurrency(122D)}, {trattamenti(2, 1).Text, trattamenti(2, 2).Text})
        End Using
    End Sub

End Class
