' Builds a quote ("preventivo") from a customer, a grid of priced rows and a percentage discount,
' saves it to the database and exports it as an Excel sheet. AggiornaTotali puts the total into
' two boxes, whole euros in TotaleText and cents in EuroText, and both saving and the Excel export
' read the total back from them. Saving checks or inserts the customer, writes the quote header,
' reads back its identity and writes one row per filled grid line. It then builds the workbook in
' the temp folder and opens or prints it. The quote number is recalculated from the database
' whenever the date changes. Option Compare Text makes string comparisons such as the "Aggiungi"
' check case-insensitive.
Option Compare Text

Imports OfficeOpenXml

Public Class nuovoPreventivo
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the customer combo, proposes the next quote number for the picker's year and adds one
    ''' row so the grid starts with a line to edit.
    ''' </summary>
    Private Sub nuovoPreventivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Carica lista clienti iniziale
        Call CaricaClientiCombo(ClienteCombo, True)
        'Ricava progressivo
        nRicevutaText.Text = returnProgressivo(DateTimePicker1.Value.Year)
        DataGridView1.Rows.Add()
    End Sub

    ''' <summary>
    ''' RadioButton1 means an existing customer. It enables only the matching group box, so the
    ''' combo and the new-customer text fields are never editable at the same time.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        PresenteGroupBox.Enabled = RadioButton1.Checked
        InserisciGroupBox.Enabled = Not RadioButton1.Checked

        ' Leaving existing-customer mode clears the selection. Entering it preselects the first
        ' entry, but only when the combo has items, because index 0 on an empty list would throw.
        If RadioButton1.Checked = False Then
            ClienteCombo.SelectedIndex = -1
        Else
            If Not ClienteCombo.Items.Count <= 0 Then
                ClienteCombo.SelectedIndex = 0
            End If
        End If

        'svuota dati
        NomeText.Text = ""
        CognomeText.Text = ""
        TelefonoText.Text = ""

    End Sub


    ''' <summary>
    ''' The SEL column opens a chooser chosen by the row's checkboxes, tested in the order Promo,
    ''' Prod, Trattamento. It falls back to SelezionaElemento when none is ticked. Each chooser is
    ''' given the row index so it knows which grid line it belongs to, and Scontrino is set to False
    ''' on each.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns.Item("SEL").Index Then
            If DataGridView1.Item(DataGridView1.Columns.Item("Promo").Index, e.RowIndex).Value = True Then
                'Apri promo
                ApriForm(ScegliPromo, Home)
                ScegliPromo.row = e.RowIndex
                ScegliPromo.Scontrino = False
            ElseIf DataGridView1.Item(DataGridView1.Columns.Item("Prod").Index, e.RowIndex).Value = True Then
                'Apri prodotto
                ApriForm(ScegliProdotto, Home)
                ScegliProdotto.Row = e.RowIndex
                ScegliProdotto.Scontrino = False
            ElseIf DataGridView1.Item(DataGridView1.Columns.Item("Trattamento").Index, e.RowIndex).Value = True Then
                'Apri trattamento
                ApriForm(ScegliTrattamento, Home)
                ScegliTrattamento.row = e.RowIndex
                ScegliTrattamento.Scontrino = False
            Else
                'selezioni un elemento
                ApriForm(SelezionaElemento, Home)
                SelezionaElemento.row = e.RowIndex
                SelezionaElemento.column = e.ColumnIndex
                SelezionaElemento.Scontrino = False
            End If


        ElseIf DataGridView1.Columns.Contains("DEL") AndAlso e.ColumnIndex = DataGridView1.Columns.Item("DEL").Index Then
            'elimina riga
            If DataGridView1.Item("SEL", e.RowIndex).FormattedValue = "Aggiungi" Then Exit Sub
            If DataGridView1.RowCount > 1 Then
                DataGridView1.Rows.RemoveAt(e.RowIndex)
            End If
            AggiornaTotali()
        End If

    End Sub

    ''' <summary>
    ''' Sums PrezzoTot and strips the VAT share to get a net amount. CalcolaSconto applies the
    ''' discount percentage to that amount, and PercIVA percent of the result is added back. For
    ''' example, a result of 100 with PercIVA 22 gives 22 more and a total of 122.00, shown as "122"
    ''' and "00". With validaTotaleScritto True, a total already typed in both boxes overrides the
    ''' computed one.
    ''' </summary>
    Friend Sub AggiornaTotali(Optional ByVal validaTotaleScritto As Boolean = False)
        'calcolo totali
        '---------------
        'totali
        Dim _totale As Decimal = Math.Round(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2)
        'calcolo IVA
        'Iva totale incluso sconto (prezzo se non c'è sconto)
        Dim ivaTot As Decimal = Math.Round(CalcolaIvaDaTotale(_totale, PercIVA), 3)
        'calcolo totale meno IVA
        Dim _totMenoIva As Decimal = Math.Round(_totale - ivaTot, 3)
        'SCONTO
        Dim _scontoValore As Decimal = Math.Round(CalcolaSconto(_totMenoIva, ScontoNumeric.Value), 3)
        'imposto sempre sconto in %
        Dim _scontoPerc As Decimal = Math.Round(_scontoValore * (PercIVA / 100), 3)

        'formatto valori
        Dim imponibile As Decimal = Math.Round(_scontoValore + _scontoPerc, 3)
        ' FormatNumber rounds to two decimals and returns text, which is converted back to Decimal
        ' here.
        Dim totaleText_ As Decimal = FormatNumber(imponibile, 2)

        'Setto campo totale
        If validaTotaleScritto And TotaleText.Text <> "" And EuroText.Text <> "" Then
            ' The typed total joins the two boxes: "12" and "50" give 12 + 50 × 0.01 = 12.50.
            Dim _totScritto = CDec(Math.Round(CDbl(TotaleText.Text) + (CDbl(EuroText.Text) * 0.01), 2))
            If totaleText_ <> _totScritto Then totaleText_ = _totScritto
        End If
        ' A negative total is shown as zero.
        If totaleText_ < 0 Then totaleText_ = 0
        ' Splits the total into euros and two-digit cents: 12.5 gives "12" and (0.5 / 0.01)
        ' formatted "00", which is "50"; 12.05 gives "12" and "05".
        TotaleText.Text = Int(totaleText_)
        EuroText.Text = ((totaleText_ - Int(totaleText_)) / 0.01).ToString("00")

    End Sub

    ''' <summary>
    ''' Any change to the discount percentage recalculates the displayed total immediately.
    ''' </summary>
    Private Sub ScontoNumeric_ValueChanged(sender As Object, e As EventArgs) Handles ScontoNumeric.ValueChanged
        AggiornaTotali()
    End Sub

#Region "codice per la scrittura del file excel"

#Region "Variabili"
    ''' <summary>
    ''' Message texts are read from the resources when the form instance is created. The save
    ''' routine shows war1, war3 and two further resource strings in its message boxes.
    ''' </summary>
    Private war1 As String = My.Resources.nuovafattura_01
    Private war2 As String = My.Resources.nuovafattura_02
    Private war3 As String = My.Resources.nuovafattura_03
    Private war4 As String = My.Resources.nuovafattura_04
    Private war5 As String = My.Resources.nuovafattura_05
    Private war6 As String = My.Resources.nuovafattura_06
    Private war7 As String = My.Resources.nuovafattura_07
    Private war8 As String = My.Resources.nuovafattura_08
    Private war9 As String = My.Resources.nuovafattura_09
    Private war10 As String = My.Resources.nuovafattura_10
    Private war11 As String = My.Resources.nuovafattura_11
    Private war12 As String = My.Resources.nuovafattura_12

    Private _ok As String = My.Resources.nuovafattura_13
    Private _fatt As String = My.Resources.nuovafattura_14
    Private _agg As String = My.Resources.nuovafattura_15
    Private _diCui As String = My.Resources.nuovafattura_16

    Private itemCombo1 As String = My.Resources.nuovafattura_17
    Private itemCombo2 As String = My.Resources.nuovafattura_18
    Private itemCombo3 As String = My.Resources.nuovafattura_19

    Private _acquisto As String = My.Resources.nuovafattura_20

    Private _ass As String = My.Resources.nuovafattura_21
    Private _nonAss As String = My.Resources.nuovafattura_22
#End Region


#End Region

    ''' <summary>
    ''' Saves and opens the generated workbook without printing.
    ''' </summary>
    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        funzionaPulsanteSalva(False) 'senza stampa
    End Sub

    ''' <summary>
    ''' The order matters: customer checks, customer insert, quote header insert, then its identity,
    ''' then its rows, then the Excel file. Any failed check exits before anything is written. A
    ''' later failure can leave the customer or header stored without the rest.
    ''' </summary>
    Private Sub funzionaPulsanteSalva(stampa As Boolean)

        Dim idCliente As Integer = 0
        If ClienteCombo.SelectedIndex <= 0 And RadioButton1.Checked = True Then
            MsgBox(war1, vbExclamation) 'non hai selezionato il cliente
            Exit Sub
        End If
        'registro o aggirono cliente 
        If RadioButton1.Checked = False Then

            Dim _cliente As New Cliente
            With _cliente
                .Nome = Trim(NomeText.Text)
                .Cognome = Trim(CognomeText.Text)
                .Telefono = Trim(TelefonoText.Text)
                .Centro = CentroUtente
            End With
            ' controllocampi decides whether the typed new-customer data is acceptable; a False
            ' result stops the save.
            If Not _cliente.controllocampi(True) Then Exit Sub

            'cntrollo che nn esista già---------
            If _cliente.clienteexist(False) Then
                MsgBox(war3, vbExclamation) '"esiste già"
                Exit Sub 'esci
            End If

            ' NumClienteExist looks up customers sharing the typed phone number. A non-blank
            ' result is shown to the user, and answering No cancels the save.
            Dim nClienti As String = _cliente.NumClienteExist(TelefonoText.Text, 0)
            If Trim(nClienti) <> "" Then
                Dim dialog = MsgBox(My.Resources.nuovafattura_23 + vbNewLine + nClienti + My.Resources.nuovafattura_24, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)
                If dialog = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            '------

        ElseIf RadioButton1.Checked Then
            'utente giù presente
            idCliente = ClienteCombo.SelectedValue
        End If


        ' The new customer is stored only after all checks above have passed. Its ID is taken from
        ' the table's last identity, so this call must come straight after the insert.
        If RadioButton2.Checked Then
            'se nn è presente nel db lo salvo
            Dim _cliente As New Cliente
            With _cliente
                .Nome = Trim(NomeText.Text)
                .Cognome = Trim(CognomeText.Text)
                .Telefono = Trim(TelefonoText.Text)
                .Centro = CentroUtente
            End With
            _cliente.addnewcliente(False)

            'ricavoID del cliente
            idCliente = RecuparaIdentity("Cliente")

        End If

        ' The stored total is rebuilt from the two display boxes, not recomputed from the grid, so
        ' a hand-typed total is what gets saved.
        Dim _total As Decimal = CDec(Math.Round(CDbl(TotaleText.Text) + (CDbl(EuroText.Text) * 0.01), 2))


        'creo oggetto Preventivo
        Dim _preventivo As New Preventivi.preventivo
        ' The header must be inserted before the rows, because each row refers back to this object
        ' and its id.
        With _preventivo
            .data = DateTimePicker1.Value
            .cliente = New Cliente With {.ID = idCliente}
            .nPreventivo = Trim(nRicevutaText.Text)
            .note = Trim(NoteText.Text)
            .totale = _total
            .sconto = ScontoNumeric.Value

            .addToDB()

            'ricavo ID Preventivo
            _preventivo.id = RecuparaIdentity("preventivi")

        End With

        'giro il datagrid
        For Each Row As DataGridViewRow In DataGridView1.Rows
            ' Rows whose description cell holds no value are not saved; any other row is stored
            ' with its description and PrezzoTot.
            If IsNothing(Row.Cells("Descrizione").Value) Then
                'salto
            Else
                'salvo riga per riga
                Dim _row As New Preventivi.elemento_preventivo
                With _row
                    .testo = CStr(Row.Cells("Descrizione").Value)
                    .importo = CDec(Row.Cells("PrezzoTot").Value)
                    .preventivo = _preventivo
                    .addToDB()
                End With

            End If
        Next

        MsgBox("Operazione effettuata con successo", vbInformation)

        ' The customer is reloaded from the database by ID, so the export uses stored data for new
        ' and existing customers alike.
        Dim _current = New Cliente
        _current.CaricaDati(idCliente)
        GeneraFatturaExcel(_current, stampa, 22)
        ' If the quote list form is open, its grid is reloaded so the new quote appears there.
        If VerificaFormAperto("gestPreventivi") Then gestPreventivi.loadGrid()

        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns one more than the largest numeric nPreventivo stored for that year. Non-numeric
    ''' values are ignored, and a year with no quotes gives 1. For example, stored values 3, 7 and
    ''' "A" give 8.
    ''' </summary>
    Public Function returnProgressivo(_year As Integer) As Integer
        'ricevo progressivo corretto a partire dall'anno in corso

        Dim nextProg As Integer = 0

        'ricavoprogressivo
        Dim sqlQuery As String = "select nPreventivo from preventivi where DATEPART(YEAR, Data)=@anno"
        ' The year is passed as a parameter and compared with DATEPART on the Data column, so
        ' numbering restarts for each calendar year.
        Dim queryCmd As New SqlServerCe.SqlCeCommand(sqlQuery, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        queryCmd.Parameters.AddWithValue("@anno", _year)
        Dim sqlDQueryResult As New SQLQuery
        Dim _result As DataTable = sqlDQueryResult.RestituisciDataTable(queryCmd)


        For Each rowData As DataRow In _result.Rows
            If IsNumeric(rowData(0)) Then
                If rowData(0) > nextProg Then
                    nextProg = rowData(0)
                End If
            End If
        Next
        nextProg += 1
        'imposta progressivo
        Return nextProg
    End Function

    ''' <summary>
    ''' Changing the date, and therefore possibly the year, proposes a new number that may overwrite
    ''' one typed by hand.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        nRicevutaText.Text = returnProgressivo(DateTimePicker1.Value.Year)
    End Sub

    ''' <summary>
    ''' Writes the quote to "Preventivo NN.xlsx" in the temp folder. The sheet has the issuer header
    ''' at the top, the quote number and date in A6:D6, and the customer block in E5:E8. Service
    ''' rows start at row 10, followed by the totals box and print settings. The file is then opened
    ''' or sent to the printer.
    ''' </summary>
    Private Sub GeneraFatturaExcel(ByVal cl As Cliente, stampa As Boolean, Optional IvaLocale As Integer = 22)
        Try

            'creo oggetto acquisto (che contiene i costi impostati)
            Dim _ac As New Acq
            'ottengo percoso cartella temporanea
            Dim basePath As String = IO.Path.GetTempPath()
            'numero del preventivo
            Dim nPrev As Integer = CInt(nRicevutaText.Text)
            'creo nome file da salvare
            'data e numero prog.
            Dim filename As String = "Preventivo " & nPrev.ToString("00") & ".xlsx"
            'combino path con nome esatto con cui salvare il file
            Dim oSavePath As String = IO.Path.Combine(basePath, filename)
            'verifico se esiste 
            Dim fi As New IO.FileInfo(oSavePath)

            ' An older file with the same name is deleted so ExcelPackage starts a new workbook
            ' instead of loading the existing one.
            If IO.File.Exists(fi.FullName) Then
                'cancella file'
                IO.File.Delete(fi.FullName)
            End If
            'crea pacchetto excel
            Dim Pck As New ExcelPackage(fi)

            Dim worksheetName As String = "Fatt. " & nPrev.ToString("00")

            'aggiungo worksheet
            With Pck.Workbook.Worksheets.Add(worksheetName)

                'verifica che licenza includa logo
                Dim ColumnCorrection As Integer
                ' With the Logo option the issuer header moves to column B, leaving column A free.
                If LockPremium.Logo Then ColumnCorrection = 2 Else ColumnCorrection = 1
                'scrivo intestazione
                .Cells(1, ColumnCorrection).Value = NomeCliente
                .Cells(1, ColumnCorrection).Style.Font.Bold = True
                .Cells(2, ColumnCorrection).Value = CentroUtente.Indirizzo & "," & CentroUtente.Civico
                .Cells(3, ColumnCorrection).Value = CentroUtente.CAP & " " & CentroUtente.Città & " " & CentroUtente.Provincia
                .Cells(4, ColumnCorrection).Value = "P.I." & PIVA

                'scrivo num. fatt e data
                .Cells(6, 1, 6, 4).Merge = True
                .Cells(6, 1).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                .Cells(6, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                .Cells(6, 1).Style.WrapText = True
                ' Quote 7 dated in 2024 reads "Prev. Nr.07/2024 del " followed by the short date;
                ' row 6 is made taller so the wrapped text fits.
                .Cells(6, 1).Value = "Prev. Nr." & nPrev.ToString("00") & "/" & DateTimePicker1.Value.Year & " del " & DateTimePicker1.Value.ToShortDateString
                .Row(6).Height = 75


                '-----------------------------------
                'scrivo dati cliente 
                With cl
                    'necessario xk mi assicuro di avere il numero di partita iva
                    'oltre alla ragione sociale
                    .CaricaDati(cl.ID)
                End With
                ' Column E of rows 5 to 8 holds the customer address block; the province and VAT
                ' number are appended only when not empty.
                .Cells(5, 5).Value = "Spett.le " & cl.Cognome & " " & cl.Nome
                .Cells(6, 5).Value = cl.Indirizzo
                .Cells(7, 5).Value = cl.CAP & " " & cl.Città
                If cl.Provincia <> "" Then .Cells(7, 5).Value &= " (" & cl.Provincia & ")"
                .Cells(8, 5).Value = "C.F. " & cl.CF
                If cl.PIVA <> "" Then .Cells(8, 5).Value &= " - P.IVA " & cl.PIVA

                'scrivo  intestzione tabella
                Using TitoloServizio = .Cells(10, 1, 10, 4)
                    With TitoloServizio
                        .Merge = True
                        .Value = "SERVIZIO"
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        .Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                    End With
                End Using

                ' Only one cell is marked as merged here, so the header box spans just column E.
                Using importoServizio = .Cells(10, 5)
                    With importoServizio
                        .Merge = True
                        .Value = "IMPORTO"
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        .Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                    End With
                End Using

                'posizione iniziale dove comincio a inserire le righe di servizio
                Dim pos As Integer = 11

                'scrivo righe di servizio
                For Each Row As Windows.Forms.DataGridViewRow In DataGridView1.Rows
                    'se descrizione è vuoto salto
                    If Row.Cells("Descrizione").FormattedValue = "" Then

                    Else
                        ' Each line with a non-empty formatted description gets A:D merged for its
                        ' text, the amount in column E and a fixed height of 80. pos advances only
                        ' for written lines, so skipped rows leave no gaps.
                        .Cells(pos, 1, pos, 4).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                        .Cells(pos, 1, pos, 4).Merge = True
                        .Cells(pos, 1, pos, 4).Style.WrapText = True
                        .Cells(pos, 1, pos, 4).Value = Row.Cells("Descrizione").FormattedValue
                        .Cells(pos, 1, pos, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                        .Cells(pos, 1, pos, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        .Cells(pos, 5).Value = "€" & FormatNumber(CDec(Row.Cells("PrezzoTot").Value), 2)
                        .Cells(pos, 5).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                        .Cells(pos, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(pos, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        .Row(pos).CustomHeight = True
                        .Row(pos).Height = 80

                        'incremento posizione 
                        pos += 1
                    End If


                Next

                'dopo le righe di servizio scrivo i totali

                Dim vTotale As Decimal = CDec(Math.Round(CDbl(TotaleText.Text) + (CDbl(EuroText.Text) * 0.01), 2))

                'lascio una riga
                pos += 2

                ' Two blank rows follow the last item, and the box starts at the second of them.
                ' With items in rows 11 and 12, pos becomes 15 and the box starts at 14. With a
                ' discount, the discount goes in row 15, the total in 16, and the border covers
                ' D14:E17.
                Dim _initialPos As Integer = pos - 1

                'scrivo sconto se maggiore di zero
                If ScontoNumeric.Value > 0 Then
                    'scrivo sconto 
                    .Cells(pos, 4).Value = "SCONTO"
                    .Cells(pos, 5).Value = ScontoNumeric.Value & "%"
                    .Cells(pos, 4).Style.Font.Bold = True
                    pos += 1
                End If
                'scrivo totale
                Dim intestazioneTot As String
                intestazioneTot = "TOTALE:"

                .Cells(pos, 4).Value = intestazioneTot
                .Cells(pos, 5).Value = "€" & FormatNumber(vTotale, 2)
                .Cells(pos, 4).Style.Font.Bold = True
                pos += 1

                ' pos has already moved one row past TOTALE, so the bordered area ends one row
                ' below the total.
                Dim FinePosizioneTotali As Integer = pos
                'Aggiungo bordo collegando la cella aperta con TOTALE e quella dove devo mettere 
                'il totale
                Using TotaliCell = .Cells(_initialPos, 4, FinePosizioneTotali, 5)
                    TotaliCell.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
                End Using

                'FORMATTAZIONI: imposto la dimensione del carattere di tutto il foglio
                Dim TuttoFoglio = .Cells(1, 1, .Dimension.End.Row, .Dimension.End.Column)
                TuttoFoglio.Style.Font.Size = 22


                pos += 1

                ' After the extra increment, rows pos+1 to pos+4 across A:E are merged and centred
                ' as one area, with no value written into it.
                .Cells(pos + 1, 1, pos + 4, 5).Merge = True
                .Cells(pos + 1, 1, pos + 4, 5).Style.WrapText = True
                .Cells(pos + 1, 1, pos + 4, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                .Cells(pos + 1, 1, pos + 4, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                '#################################################
                'RIDIMENSIONO LA LARGHEZZA COLONNE AL TESTO CONTENUTO
                '#################################################
                .Cells.AutoFitColumns()

                ' Printing is set to A4 portrait, scaled to fit one page wide and one page tall.
                .PrinterSettings.Orientation = eOrientation.Portrait
                .PrinterSettings.FitToPage = True
                .PrinterSettings.FitToHeight = 1
                .PrinterSettings.FitToWidth = 1
                .PrinterSettings.PaperSize = ePaperSize.A4

            End With

            ' The file is written to disk and the package released before any external program
            ' opens it.
            Pck.SaveAs(fi)
            Pck.Dispose()

            ' Printing uses the shell "print" verb of the program registered for .xlsx files. A
            ' failure there is shown as a message, while other errors in this method go to
            ' CatchError.
            If stampa Then
                'stampa il file excel
                Dim info As New ProcessStartInfo()
                With info
                    .FileName =
                      fi.FullName 'il nome del file
                    .WindowStyle =
                      ProcessWindowStyle.Hidden
                    .Verb = "print"
                    .CreateNoWindow = True
                    .UseShellExecute = True
                End With
                Try
                    Process.Start(info)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                'apri il file excel
                Process.Start(fi.FullName)
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try


    End Sub

    ''' <summary>
    ''' Same save path as SalvaButton, but the workbook is sent to the printer instead of opened.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        funzionaPulsanteSalva(True) 'con stampa
    End Sub
End Class
