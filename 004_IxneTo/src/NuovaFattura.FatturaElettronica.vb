' Builds and outputs the form's sale documents: a non-fiscal receipt printed as plain text, and an
' electronic invoice written as XML. The receipt text is composed in a temporary file, read back
' into stringToPrint, and then used up page by page by the PrintPage handler that Print triggers,
' so stringToPrint must be filled before printing. The XML invoice is built from the same grid
' rows and customer choice, grouped by VAT rate into summary rows, and saved under _fattElePath.
' When a purchase id is given, the file is also stored in the Acq table. Option Compare Text makes
' the string = and <> tests here case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe

Partial Public Class NuovaFattura
    Inherits Form

    ''' <summary>
    ''' Fits the image inside the target box while keeping its aspect ratio, and returns the result
    ''' as "width%height", which callers must split on the percent sign. Example: a 400x200 image
    ''' with target height 100 and width 150 first gives width 200; that is too wide, so width
    ''' becomes 150 and height 150/400*200 = 75, giving "150%75".
    ''' </summary>
    Public Function ScaleImage(ByVal OldImage As Image, ByVal TargetHeight As Integer, ByVal TargetWidth As Integer) As String
        Dim tmpWidth As Integer
        Dim tmpHeight As Integer
        tmpHeight = TargetHeight
        ' The "/" operator divides as floating point, and the result is rounded when it is stored
        ' in the Integer.
        tmpWidth = tmpHeight / OldImage.Height * OldImage.Width
        If (tmpWidth > TargetWidth) Then
            tmpWidth = TargetWidth
            tmpHeight = tmpWidth / OldImage.Width * OldImage.Height
        End If
        Return tmpWidth & "%" & tmpHeight

    End Function
    ''' <summary>
    ''' Writes the receipt text to a temporary file, loads it into stringToPrint through ReadFile,
    ''' picks the paper size from _formatoStampaNonFiscale, and prints. The Finally block deletes
    ''' the temporary file whether or not printing succeeds.
    ''' </summary>
    Sub generaScontrinoNonFiscale()
        Dim fileTemp As String = Path.GetTempPath() & Guid.NewGuid().ToString() & ".txt"
        Dim sw As New StreamWriter(fileTemp)
        Try
        sw.WriteLine(NomeCliente)
        sw.WriteLine("Via " & CentroUtente.Indirizzo & " " & CentroUtente.Civico)
        sw.WriteLine(CentroUtente.CAP & " " & CentroUtente.Città)
        sw.WriteLine("Tel.:" & CentroUtente.Telefono1)
        sw.WriteLine("Email: " & CentroUtente.Email)
        ' A receipt-specific VAT line, when it is set, takes the place of PIVA.
        If _pivapersScontrino <> "" Then
            sw.WriteLine(_pivapersScontrino)
        Else
            sw.WriteLine(PIVA)
        End If
        sw.WriteLine()
        Dim str As String = ""
        Dim cl As New Cliente
        ' An existing customer is loaded from the combo and addressed by the stored sex; otherwise
        ' the record is loaded by RecuparaIdentity("Cliente"), and a first name ending in "a"
        ' picks the feminine title.
        If RadioButton1.Checked Then
            cl.CaricaDati(CInt(ClienteCombo.SelectedValue))
            If cl.Sesso = "M" Then
                str = "Signor " & ClienteCombo.Text
            Else
                str = "Signora " & ClienteCombo.Text
            End If
        Else
            cl.CaricaDati(RecuparaIdentity("Cliente"))
            str = "Signor "
            If NomeText.Text.EndsWith("a") Then str = "Signora "
            str = str & CognomeText.Text & " " & NomeText.Text
        End If

        sw.WriteLine(str)
        sw.WriteLine()
        Dim totalePrimaIva As Decimal = 0
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Rows whose description is blank are skipped, which also drops the grid's empty
            ' new-entry row.
            If r.Cells("Descrizione").FormattedValue.ToString.Trim = String.Empty Then Continue For
            Dim iva As Decimal = r.Cells("PrezzoTot").Value
            ' The iva variable holds the row total including VAT. The VAT share returned by
            ' CalcolaIvaDaTotale is subtracted from it to print the net price. For example, if it
            ' returns 22 from a total of 122, the line shows 100.00.
            Dim scorporo = CalcoliPercentuali.CalcolaIvaDaTotale(r.Cells("PrezzoTot").Value, r.Cells("percivacol").Value)
            sw.WriteLine(r.Cells("Descrizione").FormattedValue)
            If Not _HideIVAOnFatturaNonFiscale Then
                sw.WriteLine("Prezzo" & If(r.Cells("sconto").Value > 0, " scont. " & r.Cells("sconto").Value & "%", "") & " (IVA Esc.):  " & FormatNumber(iva - scorporo, 2) & SimboloValuta)
                sw.WriteLine("IVA (" & r.Cells("percivacol").Value.ToString & "%): " & FormatNumber(scorporo, 2) & SimboloValuta)
            End If
            sw.WriteLine("Prezzo" & If(r.Cells("sconto").Value > 0, " scont. " & r.Cells("sconto").Value & "%", "") & " (IVA Inc.):  " & r.Cells("PrezzoTot").FormattedValue)
            totalePrimaIva += r.Cells("PrezzoListino").Value
            sw.WriteLine()
        Next
        ' The total is rebuilt from two text boxes, the whole part and the cents, joined with a
        ' comma.
        sw.WriteLine("Totale (IVA Inclusa):   " & TotaleText.Text & "," & EuroText.Text & SimboloValuta)
        sw.WriteLine()
        Dim coupCode As Boolean = False
        ' The coupon is printed only when the coupon module is enabled, a code is typed, and the
        ' lookup finds a record with a positive ID.
        If LockPremium.moduloCoupon Then
            If CodiceText.Text <> String.Empty Then
                Dim c As New Coupon(CodiceText.Text.Trim)
                If c.ID > 0 Then
                    coupCode = True
                    sw.WriteLine("Codice coupon: " & c.Codice)
                    sw.WriteLine("Valore sconto: " & c.sconto & "%")
                    sw.WriteLine()
                End If
            End If
        End If
        If LockPremium.Punti Then
            ' Fix drops the fractional part of the points balance, so 12.9 points print as 12.
            Dim punti As Integer = Convert.ToInt32(Fix(cl.Punti))
            If punti > 0 Then sw.WriteLine("Saldo punti fedeltà: " & punti)
        End If
        sw.WriteLine()
        sw.WriteLine("Ricevuta nr: " & RecuparaIdentity("Acq") & " del " & Today.ToShortDateString)
        If _piedipaginascontrino <> "" Then
            sw.WriteLine()
            sw.WriteLine(_piedipaginascontrino)
        End If
        sw.Close()
        stringToPrint = ReadFile(fileTemp)

        ' PaperSize dimensions are in hundredths of an inch, so A6 is 413x583. The 57mm and 61mm
        ' widths of 224 and 240 follow the same conversion.
        Dim rawPaper As New PaperSize("A6", 413, 583)
        If _formatoStampaNonFiscale = "57mm" Then
            rawPaper = New PaperSize()
            rawPaper.Width = 224

            PrintDocument1.DefaultPageSettings.Margins = New Margins(1, 0, 1, 1)
        End If
        If _formatoStampaNonFiscale = "61mm" Then
            rawPaper = New PaperSize()
            rawPaper.Width = 240

            PrintDocument1.DefaultPageSettings.Margins = New Margins(1, 0, 1, 1)
        End If
        If _formatoStampaNonFiscale = "custom" Then
            rawPaper = New PaperSize()
            rawPaper.PaperName = "custom"
            ' Dividing millimetres by 0.254 converts them to hundredths of an inch. For example,
            ' 80 mm gives 314.96, which Fix truncates to 314.
            rawPaper.Width = CInt(Fix(_larghezzaCustomScontrNonFiscale / 0.254))
            PrintDocument1.DefaultPageSettings.Margins = New Margins(1, 1, 1, 1)
        End If

        ' The paper size is set on both the printer's default page settings and the document's own
        ' page settings before Print raises PrintPage.
        PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = rawPaper
        PrintDocument1.DefaultPageSettings.PaperSize = rawPaper
        PrintDocument1.Print()
        Finally
            sw.Close()
            File.Delete(fileTemp)
        End Try
    End Sub

    Function ReadFile(ByVal filetemp As String) As String
        ' The temporary path becomes the print job's document name. Disposing the StreamReader
        ' also closes the FileStream it wraps.
        PrintDocument1.DocumentName = filetemp
        Dim flstr As New FileStream(filetemp, FileMode.Open)
        Dim line As String = ""
        Using sr As New StreamReader(flstr)
            line = sr.ReadToEnd
        End Using

        Return line
    End Function
    ''' <summary>
    ''' Measures how many characters of stringToPrint fit in the margin bounds, draws the text, and
    ''' removes the part that fit. It asks for another page while text remains, so each page
    ''' continues where the previous one stopped.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim charsFitted As Integer = 0
        Dim linesFilled As Integer = 0

        e.Graphics.MeasureString(
        stringToPrint, Font, e.MarginBounds.Size,
        StringFormat.GenericTypographic,
        charsFitted, linesFilled)
        e.Graphics.DrawString(
        stringToPrint, Font, Brushes.Black, e.MarginBounds,
        StringFormat.GenericTypographic)
        stringToPrint =
        stringToPrint.Substring(charsFitted)
        e.HasMorePages = stringToPrint.Length > 0
    End Sub
    ''' <summary>
    ''' Builds the invoice header from the company settings and the selected customer, and adds one
    ''' detail line per grid row. Each line's taxable total and tax are summed per VAT rate to
    ''' produce the summary rows and the document total. The total is then reconciled with the total
    ''' shown on the form before the XML is written.
    ''' </summary>
    Private Sub ScriviXMLFattura(ByVal _idAcq As Integer)
        Dim fattura As FatturaElettronica.Ordinaria.FatturaOrdinaria = FatturaElettronica.Ordinaria.FatturaOrdinaria.CreateInstance(FatturaElettronica.Defaults.Instance.Privati)
        Dim header As FatturaElettronica.Ordinaria.FatturaElettronicaHeader.FatturaElettronicaHeader = fattura.FatturaElettronicaHeader
        ' CInt throws if the receipt-number box does not hold a number. The same number serves as
        ' the transmission progressive, the document number and part of the file name.
        Dim nRicevuta = CInt(nRicevutaText.Text)

        header.DatiTrasmissione.IdTrasmittente.IdPaese = "IT"
        header.DatiTrasmissione.IdTrasmittente.IdCodice = _fattElePiva
        header.DatiTrasmissione.FormatoTrasmissione = "FPR12"
        header.DatiTrasmissione.CodiceDestinatario = "0000000"
        header.DatiTrasmissione.ProgressivoInvio = nRicevuta

        With header.CedentePrestatore
            .DatiAnagrafici.Anagrafica.Denominazione = NomeCliente
            If _fattEleRegime = 2 Then
                .DatiAnagrafici.RegimeFiscale = "RF19"
            Else
                .DatiAnagrafici.RegimeFiscale = "RF01"
            End If

            .DatiAnagrafici.IdFiscaleIVA.IdCodice = PIVA
            .DatiAnagrafici.CodiceFiscale = _cf
            .DatiAnagrafici.IdFiscaleIVA.IdPaese = "IT"
            .Contatti.Email = CentroUtente.Email
            .Contatti.Telefono = CentroUtente.Telefono1
            .Sede.CAP = CentroUtente.CAP
            .Sede.Indirizzo = CentroUtente.Indirizzo
            .Sede.Nazione = "IT"
            .Sede.Provincia = CentroUtente.Provincia
            .Sede.NumeroCivico = CentroUtente.Civico
            .Sede.Comune = CentroUtente.Città
        End With
        With header.CessionarioCommittente
            Dim cl As New Cliente
            ' Chooses the customer the same way as the receipt: from the combo when RadioButton1
            ' is checked, otherwise by RecuparaIdentity("Cliente").
            If RadioButton1.Checked Then cl.CaricaDati(ClienteCombo.SelectedValue) Else cl.CaricaDati(RecuparaIdentity("Cliente"))
            .DatiAnagrafici.Anagrafica.Nome = cl.Nome
            .DatiAnagrafici.Anagrafica.Cognome = cl.Cognome
            .Sede.Indirizzo = cl.Indirizzo
            .Sede.CAP = cl.CAP
            .Sede.Nazione = "IT"
            .Sede.Provincia = cl.Provincia
            .Sede.Comune = cl.Città
            .Sede.NumeroCivico = cl.Civico
            .DatiAnagrafici.CodiceFiscale = cl.CF
        End With

        Dim body As New FatturaElettronica.Ordinaria.FatturaElettronicaBody.FatturaElettronicaBody
        body.DatiGenerali.DatiGeneraliDocumento.Numero = nRicevuta
        body.DatiGenerali.DatiGeneraliDocumento.Data = DateTimePicker1.Value.Date
        If AccontoRadio.Checked Then
            body.DatiGenerali.DatiGeneraliDocumento.TipoDocumento = "TD02"
        Else
            body.DatiGenerali.DatiGeneraliDocumento.TipoDocumento = "TD01"
        End If

        body.DatiGenerali.DatiGeneraliDocumento.Divisa = "EUR"
        ' The body is added before the loop, so FatturaElettronicaBody(0) below refers to it.
        fattura.FatturaElettronicaBody.Add(body)

        ' Holds one row per VAT rate. The columns are used by position: column 1 sums the line
        ' totals and column 2 sums the tax.
        Dim dtRateazioni As New DataTable
        dtRateazioni.Columns.Add("perciva", GetType(Decimal))
        dtRateazioni.Columns.Add("totale", GetType(Decimal))
        dtRateazioni.Columns.Add("imponibile", GetType(Decimal))
        For Each r As DataGridViewRow In DataGridView1.Rows
            If r.Cells("Descrizione").FormattedValue = "" Then Continue For
            Dim iva = CalcoliPercentuali.CalcolaIvaDaTotale(r.Cells("Prezzo").Value, r.Cells("percivacol").Value)
            Dim imponibile = CDec(r.Cells("Prezzo").Value) - iva
            ' Under regime 2, the full price is taxable with no VAT taken out. Further down, the
            ' rate and tax are forced to 0, so all such lines group under rate 0.
            If _fattEleRegime = 2 Then
                imponibile = CDec(r.Cells("Prezzo").Value)
            End If
            ' When the discount cell is numeric, the line total is the taxable amount minus
            ' CalcolaPercentuale of that amount and the discount.
            Dim totaleRiga As Decimal = If(IsNumeric(r.Cells("Sconto").Value), imponibile - CalcoliPercentuali.CalcolaPercentuale(imponibile, CDec(r.Cells("Sconto").Value)), imponibile)
            ' The tax is recomputed from the discounted total. For example, 100 at 22% gives 22.
            Dim imposta As Decimal = totaleRiga * (r.Cells("percivacol").Value / 100)
            Dim dettaglio As New FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiBeniServizi.DettaglioLinee
            dettaglio.UnitaMisura = ""
            dettaglio.Quantita = 1
            dettaglio.PrezzoUnitario = imponibile
            dettaglio.PrezzoTotale = totaleRiga
            dettaglio.Descrizione = r.Cells("Descrizione").FormattedValue
            dettaglio.AliquotaIVA = r.Cells("percivacol").Value
            ' Line numbers follow the grid's row index, so skipped blank rows still use up a
            ' number.
            dettaglio.NumeroLinea = r.Index + 1
            Dim sms As New List(Of FatturaElettronica.Common.ScontoMaggiorazione)
            If IsNumeric(r.Cells("Sconto").Value) Then
                If r.Cells("Sconto").Value > 0 Then
                    Dim imppercrit As Decimal = Math.Round(r.Cells("Sconto").Value, 2)
                    sms.Add(New FatturaElettronica.Common.ScontoMaggiorazione() With {.Tipo = "SC", .Percentuale = imppercrit})
                    dettaglio.ScontoMaggiorazione = sms
                End If
            End If
            If _fattEleRegime = 2 Then
                dettaglio.AliquotaIVA = 0
                dettaglio.Natura = "N2.2"
                imposta = 0
            End If
            Dim trovatoIva As Boolean = False
            For Each _r As DataRow In dtRateazioni.Rows
                ' Matching happens after the regime override, so lines whose rate was forced to 0
                ' merge into one summary row.
                If _r(0) = dettaglio.AliquotaIVA Then
                    _r(1) += totaleRiga
                    _r(2) += imposta
                    trovatoIva = True
                End If
            Next
            If trovatoIva = False Then
                dtRateazioni.Rows.Add(dettaglio.AliquotaIVA, totaleRiga, imposta)
            End If
            fattura.FatturaElettronicaBody(0).DatiBeniServizi.DettaglioLinee.Add(dettaglio)
        Next
        Dim sumTotale As Decimal = 0
        For Each r As DataRow In dtRateazioni.Rows
            Dim db As New FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiBeniServizi.DatiRiepilogo
            db.AliquotaIVA = r(0)
            db.ImponibileImporto = Math.Round(r(1), 2)
            db.Imposta = Math.Round(r(2), 2)
            If _fattEleRegime = 2 Then db.Natura = "N2.2"
            ' For the flat-rate regime, each summary row also gets the nature code and the legal
            ' reference text.
            If _regimeForfettario Then
                db.Natura = "N2.2"
                db.RiferimentoNormativo = "Regime forfettario Art. 1 L. 190/2014"
            End If
            fattura.FatturaElettronicaBody(0).DatiBeniServizi.DatiRiepilogo.Add(db)
            ' The document total is the taxable sum plus the tax of every rate group, before
            ' rounding.
            sumTotale = sumTotale + (r(2) + r(1))
        Next

        ' The control total takes the whole part plus the cents times 0.01. For example, "120" and
        ' "50" give 120.50.
        Dim totalediControllo As Double = Math.Round(CDec(TotaleText.Text) + CDec(EuroText.Text) * 0.01, 2)
        body.DatiGenerali.DatiGeneraliDocumento.ImportoTotaleDocumento = Math.Round(sumTotale, 2)
        ' The stamp amount of 2 applies only under regime 2 and when the control total is at least
        ' 77.47.
        If _fattEleRegime = 2 AndAlso totalediControllo >= 77.47 Then
            body.DatiGenerali.DatiGeneraliDocumento.DatiBollo.ImportoBollo = 2
        End If
        Dim dettPagam As New FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiPagamento.DettaglioPagamento
        dettPagam.ImportoPagamento = Math.Round(sumTotale, 2)
        dettPagam.ModalitaPagamento = "MP01"

        ' Any payment method other than "Contanti" changes the payment mode code.
        If PagamentoCombo.Text <> "Contanti" Then dettPagam.ModalitaPagamento = "MP08"
        Dim datipagamento As New FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiPagamento.DatiPagamento
        datipagamento.CondizioniPagamento = "TP02"
        datipagamento.DettaglioPagamento.Add(dettPagam)
        fattura.FatturaElettronicaBody(0).DatiPagamento.Add(datipagamento)

        If AccontoRadio.Checked Then

            ' For a down payment, points are replaced with commas before conversion, so "50.5" and
            ' "50,5" convert alike under a culture whose decimal separator is the comma.
            Dim _tot As Decimal = CDec(AccontoText.Text.Replace(".", ","))
            dettPagam.ImportoPagamento = _tot
        Else
            ' When the computed total is above the form's total, the difference becomes a
            ' document-level discount. The document total and the payment amount then take the
            ' form's total. For example, 100.03 against 100.00 adds a discount of 0.03.
            If Math.Round(sumTotale, 2) > totalediControllo Then
                Dim imppercrit As Decimal = Math.Round(sumTotale, 2) - totalediControllo
                Dim scm As New FatturaElettronica.Common.ScontoMaggiorazione
                scm.Tipo = "SC"
                scm.Importo = imppercrit
                body.DatiGenerali.DatiGeneraliDocumento.ScontoMaggiorazione.Add(scm)
                body.DatiGenerali.DatiGeneraliDocumento.ImportoTotaleDocumento = Math.Round(totalediControllo, 2)
                'Da valutare pk altrimenti non aquadra il totale
                dettPagam.ImportoPagamento = Math.Round(totalediControllo, 2)

            End If
        End If
        Dim Settings As New Xml.XmlWriterSettings
        Settings.Indent = True
        Const XmlName As String = "FPR "
        ' Receipt 12 produces a file named "FPR 12." followed by the picker's year and ".xml".
        Dim TargetPath As String = IO.Path.Combine(_fattElePath, XmlName & nRicevuta & "." & DateTimePicker1.Value.Year & ".xml")

        Using writer As Xml.XmlWriter = Xml.XmlWriter.Create(TargetPath, Settings)
            fattura.WriteXml(writer)
        End Using
        ' The written file is stored as bytes in Acq.fattEleFile only for a positive purchase id.
        ' Errors go to CatchError, and the connection is closed in every case.
        If _idAcq > 0 Then
            Dim bfile = Convertitore_Byte_File.ConvertByteFile.SaveFileToByteArray(TargetPath)
            Dim cmd As New SqlCeCommand("update Acq set fattEleFile=@file where id=@id", New SqlCeConnection(Conn.ConnectionString))
            Try
                cmd.Parameters.AddWithValue("@id", _idAcq)
                cmd.Parameters.AddWithValue("@file", bfile)
                If cmd.Connection.State <> ConnectionState.Open Then cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            Finally
                If cmd.Connection.State <> ConnectionState.Closed Then cmd.Connection.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the highest numeric nRicevuta among the year's purchases not marked deleted, or 0
    ''' when there are none. Non-numeric values are ignored.
    ''' </summary>
    Friend Function returnProgressivo(ByVal _year As Integer) As Integer
        Dim rit As Integer = 0
        Dim cmd As New SqlCeCommand("select nRicevuta,id from Acq where DATEPART(YEAR, Data)=@year AND DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@year", _year)
        Dim sq As New SQLQuery
        Dim dt = sq.RestituisciDataTable(cmd)
        For Each r As DataRow In dt.Rows
            If IsNumeric(r.Item(0)) Then
                If r.Item(0) > rit Then rit = r.Item(0)
                Console.WriteLine(rit)
            End If
        Next
        Return rit
    End Function
    ''' <summary>
    ''' Changing the invoice date calls UpdateNRicevuta to refresh the receipt number.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged() Handles DateTimePicker1.ValueChanged
        UpdateNRicevuta()
    End Sub
End Class
