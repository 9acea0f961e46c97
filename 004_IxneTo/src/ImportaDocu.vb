Option Compare Text
Imports System.Globalization
''' <summary>
''' Reads a supplier's electronic invoice (FatturaPA XML), lets the supplier be confirmed or added
''' through addFornitoreRapido and copies the document into a new FatturaAcquisto.
''' </summary>
Public Class ImportaDocu
    ''' <summary>
    ''' Supplier ID written back by addFornitoreRapido. Shared, so the dialog reaches it whichever
    ''' instance of this form opened it.
    ''' </summary>
    Friend Shared _fLocale As Integer = 0

    ''' <summary>
    ''' Holds the parsed invoice from the last successful load; ImportaButton_Click refuses to run
    ''' while it is Nothing.
    ''' </summary>
    Private doc As XDocument
    ''' <summary>
    ''' Rebuilt from scratch on each load, so lines never carry over from an earlier file.
    ''' </summary>
    Private righe As New DataTable

    ''' <summary>
    ''' Each name is searched among all descendants of the previous match, not only its direct
    ''' children, and the first match in document order wins. For example, Valore(forn, "Sede",
    ''' "CAP") finds the first Sede under forn and then the first CAP inside it. Any missing step
    ''' returns "", so callers never get Nothing. Every caller passes at least one name.
    ''' </summary>
    Private Function Valore(padre As XContainer, ParamArray percorso() As String) As String
        Dim el As XElement = Nothing
        Dim cur As XContainer = padre
        For Each nome As String In percorso
            el = cur.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nome)
            If el Is Nothing Then Return ""
            cur = el
        Next
        Return el.Value.Trim
    End Function

    ''' <summary>
    ''' An absent value counts as 0. Parsing uses the invariant culture, so "12.50" reads as twelve
    ''' and a half whatever the regional settings are. Malformed text throws, and the callers' Try
    ''' blocks catch it.
    ''' </summary>
    Private Function Numero(testo As String) As Decimal
        If testo = "" Then Return 0
        Return Decimal.Parse(testo, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Fills the labels and the line table from the file. Unit prices are net in the XML and are
    ''' stored gross, as FatturaAcquisto expects them.
    ''' </summary>
    Friend Sub CaricaDocumento(file As String)
        ' doc is assigned before the lookups below. If any of them throws, ApriButton_Click sets
        ' doc back to Nothing so a half-read file cannot be imported.
        doc = XDocument.Load(file)
        ' First throws when the file has no CedentePrestatore, which makes the file count as
        ' invalid.
        Dim forn As XElement = doc.Descendants().First(Function(x) x.Name.LocalName = "CedentePrestatore")
        Dim nome As String = Valore(forn, "Anagrafica", "Denominazione")
        ' Suppliers without a company name fall back to first name plus surname.
        If nome = "" Then nome = Valore(forn, "Anagrafica", "Nome") & " " & Valore(forn, "Anagrafica", "Cognome")
        FornitoreLabel.Text = "Fornitore: " & nome & " - P.IVA " & Valore(forn, "IdFiscaleIVA", "IdCodice")
        DocumentoLabel.Text = "Documento n. " & Valore(doc, "DatiGeneraliDocumento", "Numero") & " del " & Date.Parse(Valore(doc, "DatiGeneraliDocumento", "Data"), CultureInfo.InvariantCulture).ToShortDateString

        righe = New DataTable
        righe.Columns.Add("Codice")
        righe.Columns.Add("Descrizione")
        righe.Columns.Add("Quantità", GetType(Decimal))
        righe.Columns.Add("UM")
        righe.Columns.Add("Prezzo", GetType(Decimal))
        For Each linea As XElement In doc.Descendants().Where(Function(x) x.Name.LocalName = "DettaglioLinee")
            Dim qta As Decimal = Numero(Valore(linea, "Quantita"))
            ' A line with no quantity is treated as one unit.
            If qta = 0 Then qta = 1
            Dim prezzo As Decimal = Numero(Valore(linea, "PrezzoUnitario"))
            ' VAT is added and the result is rounded to cents: a net price of 10.00 at rate 22
            ' becomes 10.00 + 2.20 = 12.20.
            prezzo = Math.Round(prezzo + prezzo * Numero(Valore(linea, "AliquotaIVA")) / 100, 2)
            righe.Rows.Add(Valore(linea, "CodiceValore"), Valore(linea, "Descrizione"), qta, Valore(linea, "UnitaMisura"), prezzo)
        Next
        DataGridView1.DataSource = righe
        ' The prices are shown as currency in the current culture.
        DataGridView1.Columns("Prezzo").DefaultCellStyle.Format = "C2"
    End Sub

    Private Sub ApriButton_Click(sender As Object, e As EventArgs) Handles ApriButton.Click
        Dim dlg As New OpenFileDialog With {.Filter = "Fattura elettronica (*.xml)|*.xml"}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            CaricaDocumento(dlg.FileName)
        Catch ex As Exception
            doc = Nothing
            MsgBox("Il file selezionato non è una fattura elettronica valida", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ImportaButton_Click(sender As Object, e As EventArgs) Handles ImportaButton.Click
        If doc Is Nothing Then
            MsgBox("Aprire prima un documento", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Dim forn As XElement = doc.Descendants().First(Function(x) x.Name.LocalName = "CedentePrestatore")
            ' This is reset before the dialog opens, so a supplier from an earlier import cannot
            ' be reused when the dialog is cancelled.
            _fLocale = 0
            Dim frm As New addFornitoreRapido
            frm.NomeText.Text = Valore(forn, "Anagrafica", "Denominazione")
            If frm.NomeText.Text = "" Then frm.NomeText.Text = Trim(Valore(forn, "Anagrafica", "Nome") & " " & Valore(forn, "Anagrafica", "Cognome"))
            frm.PIVAText.Text = Valore(forn, "IdFiscaleIVA", "IdCodice")
            frm.CittàText.Text = Valore(forn, "Sede", "Comune")
            frm.ProvText.Text = Valore(forn, "Sede", "Provincia")
            frm.CAPText.Text = Valore(forn, "Sede", "CAP")
            frm.ShowDialog()
            ' Closing the dialog without confirming leaves no supplier, so nothing is imported.
            If _fLocale = 0 Then Exit Sub

            Dim dataDoc As Date = Date.Parse(Valore(doc, "DatiGeneraliDocumento", "Data"), CultureInfo.InvariantCulture)
            ' The centre's products are read once here and then searched for every line below.
            Dim dtProd As DataTable = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSet.Tables(0)
            ' The invoice form is opened before its fields are filled.
            ApriForm(FatturaAcquisto, Home)
            With FatturaAcquisto
                .ClienteCombo.SelectedValue = _fLocale
                Dim f As New Fornitore
                f.CaricaDati(_fLocale)
                .IndirizzoText.Text = f.Indirizzo
                .CittàText.Text = f.Città
                .CapText.Text = f.CAP
                .ProvinciaText.Text = f.Provincia
                .CFText.Text = f.PIVA
                .DateTimePicker1.Value = dataDoc
                .NoteText.Text = "Documento n. " & Valore(doc, "DatiGeneraliDocumento", "Numero") & " del " & dataDoc.ToShortDateString
                For Each r As DataRow In righe.Rows
                    ' Lines whose code matches a product of the centre carry its ID, so saving the
                    ' invoice can load them into the warehouse.
                    Dim idProd As Object = Nothing
                    ' Skips lines with no code, and tables that lack a Codice column.
                    If r("Codice") <> "" AndAlso dtProd.Columns.Contains("Codice") Then
                        ' Single quotes are doubled so that a code such as O'K does not break the
                        ' Select filter expression.
                        Dim trovati() As DataRow = dtProd.Select("Codice='" & CStr(r("Codice")).Replace("'", "''") & "'")
                        If trovati.Length > 0 Then idProd = trovati(0)("ID")
                    End If
                    ' The line total is the gross unit price times the quantity, for example 12.20
                    ' × 2 = 24.40.
                    .DataGridView1.Rows.Add(r("Codice"), r("Descrizione"), r("Quantità"), r("UM"), r("Prezzo"), r("Prezzo") * r("Quantità"), idProd)
                Next
                ' Totals are recalculated once, after every row has been added.
                .AggiornaTotali()
            End With
            ' The form closes only after a full import. On an error it stays open and the error
            ' goes to Stack.CatchError.
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
