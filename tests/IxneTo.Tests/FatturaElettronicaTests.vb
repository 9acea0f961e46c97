Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Windows.Forms
Imports IxneTo

''' <summary>
''' xUnit runs the tests of one collection one at a time, which these tests need because each one
''' reopens the test database and overwrites program-wide values such as CentroUtente and the
''' e-invoice settings.
''' </summary>
<Collection("Database")>
Public Class FatturaElettronicaTests

    <Fact>
    Public Sub LaFatturaDellaVenditaPortaPartitaIvaRigheETotali()
        ' 122 at 22% is 100 + 22; 61 at 22% less 10% is 45 + 9.90.
        Dim x = FatturaDellaVendita("176", "90", {"Massaggio", 122D, Nothing}, {"Pedicure", 61D, 10D})

        Assert.Equal("FPR12", x.Root.Attribute("versione").Value)
        Dim cedente = x.Descendants("CedentePrestatore").Single()
        Assert.Equal("01234567890", cedente.Element("DatiAnagrafici").Element("IdFiscaleIVA").Element("IdCodice").Value)
        Dim linee = x.Descendants("DettaglioLinee").ToList()
        Assert.Equal({"Massaggio", "Pedicure"}, linee.Select(Function(l) l.Element("Descrizione").Value))
        Assert.Equal({"100.00", "45.00"}, linee.Select(Function(l) l.Element("PrezzoTotale").Value))
        Assert.Equal("10.00", linee(1).Element("ScontoMaggiorazione").Element("Percentuale").Value)
        Dim riepilogo = x.Descendants("DatiRiepilogo").Single()
        ' The summary adds up the lines' net amounts and taxes: 100 + 45 = 145 taxable and 22 +
        ' 9.90 = 31.90 tax.
        Assert.Equal("145.00", riepilogo.Element("ImponibileImporto").Value)
        Assert.Equal("31.90", riepilogo.Element("Imposta").Value)
        ' The document total and its single payment both equal 145 + 31.90 = 176.90, which matches
        ' the shown total of 176 euro and 90 cents.
        Assert.Equal("176.90", x.Descendants("ImportoTotaleDocumento").Single().Value)
        Assert.Equal("176.90", x.Descendants("ImportoPagamento").Single().Value)
    End Sub

    <Fact>
    Public Sub UnTotaleMostratoMinoreDiventaScontoSulDocumento()
        ' The line comes to 100 net plus 22 VAT, which is 122, while the form shows 120.50.
        Dim x = FatturaDellaVendita("120", "50", {"Massaggio", 122D, Nothing})

        Dim documento = x.Descendants("DatiGeneraliDocumento").Single()
        Assert.Equal("SC", documento.Element("ScontoMaggiorazione").Element("Tipo").Value)
        ' The gap of 122 − 120.50 = 1.50 goes on the document as a discount of type SC, and both
        ' the total and the payment carry the shown 120.50.
        Assert.Equal("1.50", documento.Element("ScontoMaggiorazione").Element("Importo").Value)
        Assert.Equal("120.50", documento.Element("ImportoTotaleDocumento").Value)
        Assert.Equal("120.50", x.Descendants("ImportoPagamento").Single().Value)
    End Sub

    ''' <summary>
    ''' Fills the sale form with a client and rows (description, gross price, discount %) at 22% VAT
    ''' and the shown total, and reads the invoice that the form writes for the sale.
    ''' </summary>
    Private Shared Function FatturaDellaVendita(euro As String, centesimi As String, ParamArray righe As Object()()) As XDocument
        ' TestDb.Apri returns a connection string that this line takes to begin with "Data
        ' Source=" followed by the database file path, and the invoice XML is written to that
        ' file's folder.
        Dim cartella = Path.GetDirectoryName(TestDb.Apri().Substring("Data Source=".Length))
        ' The client is written straight into the table, and its ID is kept so that the form can
        ' select it below.
        Dim idCliente = DatabaseDiProva.Inserisci("Cliente", New Dictionary(Of String, Object) From {
            {"Nome", "Anna"}, {"Cognome", "Rossi"}, {"Sesso", "F"}, {"CF", "RSSNNA80A41L219X"}, {"Telefono", ""}, {"Telefono2", ""},
            {"Indirizzo", "Via Po"}, {"civico", "3"}, {"Città", "Torino"}, {"Provincia", "TO"}, {"CAP", "10100"}, {"Email", ""},
            {"Professione", ""}, {"Allergie", ""}, {"LuogoNascita", ""}, {"RagioneSociale", ""}, {"Centro", 1}, {"PIVA", ""}, {"DEL", False}})
        NomeCliente = "Centro Bellezza"
        PIVA = "01234567890"
        _fattElePiva = "09876543210"
        ' The invoice is read back from this same folder, so the two must stay the same.
        _fattElePath = cartella
        _fattEleRegime = 1
        CentroUtente = New Centro With {.Indirizzo = "Via Roma", .Civico = "1", .CAP = "00100", .Città = "Roma", .Provincia = "RM", .Email = "centro@example.it", .Telefono1 = "061234567"}

        Using f As New NuovaFattura
            ' A new date renumbers the invoice for its year, so the number is typed after it.
            f.DateTimePicker1.Value = #2024-03-05#
            f.nRicevutaText.Text = "7"
            Dim clienti As New DataTable
            clienti.Columns.Add("ID", GetType(Integer))
            clienti.Rows.Add(idCliente)
            ' The combo gets its own BindingContext before its data source, so that it binds even
            ' though the form is never shown; its single row makes the client's ID the selected
            ' value.
            f.ClienteCombo.BindingContext = New BindingContext
            f.ClienteCombo.ValueMember = "ID"
            f.ClienteCombo.DataSource = clienti
            For Each riga In righe
                ' Rows.Add() returns the index of the new row, which is then used to fill that
                ' row.
                Dim r = f.DataGridView1.Rows(f.DataGridView1.Rows.Add())
                r.Cells("Descrizione").Value = riga(0)
                r.Cells("Prezzo").Value = riga(1)
                ' A discount of Nothing leaves the line without one, as for the first row of the
                ' first test.
                r.Cells("Sconto").Value = riga(2)
                r.Cells("percivacol").Value = 22D
            Next
            ' The total is entered as whole euros and cents in two boxes, so "120" and "50" stand
            ' for 120.50.
            f.TotaleText.Text = euro
            f.EuroText.Text = centesimi
            ' Items.Add returns the index of the added item, so this line both adds "Contanti" and
            ' selects it.
            f.PagamentoCombo.SelectedIndex = f.PagamentoCombo.Items.Add("Contanti")
            ' ScriviXMLFattura is not public and is reached by reflection, so renaming it or
            ' changing its parameters breaks this call only at run time.
            GetType(NuovaFattura).GetMethod("ScriviXMLFattura", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {0})
        End Using
        ' The file name is built from invoice number 7 and the year of the date set above, 2024.
        Return XDocument.Load(Path.Combine(cartella, "FPR 7.2024.xml"))
    End Function
End Class

''' <summary>Rows written straight into the test database.</summary>
Friend Module DatabaseDiProva

    ''' <summary>Adds a row with the given column values and returns its ID.</summary>
    Friend Function Inserisci(tabella As String, valori As Dictionary(Of String, Object)) As Integer
        ' Each key gets a parameter name in key order: @p0, @p1 and so on.
        Dim nomi = valori.Keys.Select(Function(k, i) "@p" & i).ToList()
        ' Table and column names go into the SQL text as given, and only the values are passed as
        ' parameters.
        Using c As New SqlCeConnection(Conn.ConnectionString), cmd As New SqlCeCommand($"INSERT INTO {tabella} ({String.Join(", ", valori.Keys)}) VALUES ({String.Join(", ", nomi)})", c)
            For i = 0 To nomi.Count - 1
                ' A dictionary's Keys and Values enumerate in the same order, so parameter i
                ' receives the value of key i.
                cmd.Parameters.AddWithValue(nomi(i), valori.Values(i))
            Next
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' The new ID is read by RecuparaIdentity for the table after this connection has already
        ' closed.
        Return RecuparaIdentity(tabella)
    End Function
End Module
