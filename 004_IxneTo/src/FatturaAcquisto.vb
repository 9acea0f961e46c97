' A supplier-invoice entry form: the user picks a supplier, fills a grid with priced lines, and
' saves. Each grid edit recomputes that line's total, and then the form's taxable, tax and total
' fields. Saving first fills a copy of the Excel template in the temp folder. It then reads that
' file back as bytes and stores it with the invoice. Stock can optionally be raised by each line's
' quantity. Option Compare Text makes string comparisons with = and Like in this file
' case-insensitive.
Option Compare Text
Imports OfficeOpenXml
Imports System.IO
Public Class FatturaAcquisto

    Public Sub CaricamentoForm() Handles Me.Load

        CaricaFornitoriiCombo(ClienteCombo)
        Dim oFatture As New Fattura
        oFatture.Centro = CentroUtente
        ' The proposed number is this year's invoice count for the user's centre plus one, so a
        ' count of 7 shows 8.
        FatturaText.Text = oFatture.ReturnNumeroFattureAnno(Today.Year, False) + 1


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ClienteCombo.SelectionChangeCommitted

        Dim oClienti As New Fornitore
        ' The selected value is the supplier key; the address fields below are read-only copies
        ' shown on screen and printed on the sheet.
        oClienti.CaricaDati(ClienteCombo.SelectedValue)

        With oClienti
            IndirizzoText.Text = .Indirizzo
            CittàText.Text = .Città
            CapText.Text = .CAP
            ProvinciaText.Text = .Provincia
            CFText.Text = .PIVA
        End With

    End Sub


    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Prezzo is normalised to a Decimal, with anything non-numeric becoming 0. A non-numeric
        ' Quantità becomes 1.
        If e.ColumnIndex = DataGridView1.Columns("Prezzo").Index Then
            If IsNumeric(DataGridView1.CurrentCell.Value) Then
                Dim somma As Decimal = CDec(DataGridView1.CurrentCell.Value)
                DataGridView1.CurrentCell.Value = somma
            Else
                DataGridView1.CurrentCell.Value = 0
            End If

        ElseIf e.ColumnIndex = DataGridView1.Columns("Quantità").Index Then
            If Not IsNumeric(DataGridView1.CurrentCell.Value) Then
                DataGridView1.CurrentCell.Value = 1
            End If

        End If

        ' Quantità is read through FormattedValue, so an empty quantity cell yields the column's
        ' NullValue and the line total equals the price; Prezzo 12.5 with Quantità 2 gives 25.
        DataGridView1.Item("PrezzoTot", e.RowIndex).Value = DataGridView1.Item("Prezzo", e.RowIndex).Value * DataGridView1.Item("Quantità", e.RowIndex).FormattedValue

        AggiornaTotali()

    End Sub

    ''' <summary>
    ''' Mono leaves the column style's NullValue ("1" for Quantità) out of an empty cell's
    ''' FormattedValue, which the line total and the exported sheet read.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim nullo = DataGridView1.Columns(e.ColumnIndex).DefaultCellStyle.NullValue
        ' Only empty cells whose column NullValue is a string get it substituted; other cells keep
        ' the grid's normal formatting.
        If e.Value Is Nothing AndAlso TypeOf nullo Is String Then e.Value = nullo : e.FormattingApplied = True
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles FatturaText.TextChanged

        ' Assigning Text re-enters this handler. The second pass sees an integer that Fix leaves
        ' unchanged, so no further change event follows and the recursion ends.
        If Not IsNumeric(FatturaText.Text) Then
            FatturaText.Text = 1
        End If

        ' Fix drops any fractional part typed into the number, keeping it a whole invoice number.
        FatturaText.Text = Fix(FatturaText.Text)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click

        If ClienteCombo.SelectedIndex = -1 Then
            MsgBox("Selezionare prima un cliente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' GeneraFoglioFattura logs and rethrows, so a failed sheet stops the save here before the
        ' temp file is opened.
        Try
            GeneraFoglioFattura()
        Catch
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default

        ' This path must match the name GeneraFoglioFattura saved under: temp folder, supplier
        ' text and today's date with slashes turned to dots.
        Dim fileInput As String = IO.Path.GetTempPath & "Fattura acquisto - " & ClienteCombo.Text & " - " & Replace(Today.Date, "/", ".") & ".xlsx"
        Dim fileInfo As New System.IO.FileInfo(fileInput)
        Dim fileSize As Long = fileInfo.Length

        Dim fs As New System.IO.FileStream(fileInput, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New System.IO.BinaryReader(fs)
        ' The whole file is read into memory; the Integer conversion limits it to under 2 GB.
        Dim fileByteSource() As Byte = br.ReadBytes(CType(fileSize, Integer))
        br.Close()
        fs.Close()

        ' The displayed totals carry a space and the currency symbol, which are stripped before
        ' converting to Decimal.
        Dim totale As Decimal = Convert.ToDecimal(Replace(TotaleText.Text, " " + SimboloValuta, ""))
        Dim imposta As Decimal = Convert.ToDecimal(Replace(ImpostaText.Text, " " + SimboloValuta, ""))

        Dim fattura As New Fattura(CInt(FatturaText.Text), DateTimePicker1.Value.Date, ClienteCombo.SelectedValue, PagamentoCombo.Text, NoteText.Text, totale, imposta, False, fileByteSource, CentroUtente)

        ' When the invoice fails validation or already exists, the handler ends with no message
        ' and nothing is written.
        If fattura.ControllaValidità = True And fattura.FatturaExist = False Then

            If CarScarAutomatico = True Then
                Dim risp = MsgBox("Vuoi aggiornare il magazzino?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                If risp = MsgBoxResult.Yes Then

                    Me.Cursor = Cursors.WaitCursor
                    Dim oCodice As New Prodotto()

                    ' Rows with no product ID, such as the grid's blank entry row, are skipped.
                    ' Each product is reloaded so the new quantity builds on current stock: stock
                    ' 10 plus a line of 3 gives 13.
                    For Each riga As DataGridViewRow In DataGridView1.Rows
                        If Not IsNothing(riga.Cells("ID").Value) Then
                            oCodice.CaricaDati(riga.Cells("ID").Value)

                            Dim quantFinale As Decimal = oCodice.Quantità + CDec(riga.Cells("Quantità").FormattedValue)
                            oCodice.AggiornaQuantità(CInt(riga.Cells("ID").Value), quantFinale, False, True)

                        End If
                    Next

                End If
            End If

            ' The invoice is inserted only after the stock loop finishes, so an exception during
            ' the loop leaves it unsaved.
            fattura.AggiungiFatturaDB()

            MsgBox("Fattura aggiunta correttamente!", MsgBoxStyle.Information)

            ' Restores the cursor set to waiting during the stock update.
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)

        ' Resets the form for a new invoice, proposing the next number the same way as on load.
        Dim oFatture As New Fattura
        oFatture.Centro = CentroUtente
        FatturaText.Text = oFatture.ReturnNumeroFattureAnno(Today.Year, False) + 1

        ClienteCombo.SelectedIndex = -1
        PagamentoCombo.SelectedIndex = -1
        DataGridView1.Rows.Clear()

        IndirizzoText.Text = ""
        CittàText.Text = ""
        CapText.Text = ""
        ProvinciaText.Text = ""
        CFText.Text = ""
        NoteText.Text = ""


        DateTimePicker1.Value = Today
        TotaleText.Text = ""
        ImpostaText.Text = ""

    End Sub

    Private Sub DataGridView1_RowHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseDoubleClick

        ' The chooser is told which grid cell was double-clicked, with both of its flags cleared.
        ApriForm(ScegliProdotto, Home)

        ScegliProdotto.Row = e.RowIndex
        ScegliProdotto.Col = e.ColumnIndex
        ScegliProdotto.Cliente = False
        ScegliProdotto.Scontrino = False

    End Sub

    Friend Sub AggiornaTotali()

        Dim imponibile As Decimal
        Dim imposta As Decimal
        Dim totale As Decimal

        ' The taxable amount is the sum of the line totals. Tax is derived from that sum at rate
        ' 22 and rounded to two decimals, and the total shown is the same sum.
        imponibile = SommaColonnaDGV(DataGridView1, "PrezzoTot")
        imposta = FormatNumber(CalcolaIvaDaTotale(imponibile, 22), 2)
        totale = imponibile

        ImpostaText.Text = imposta & " €"
        TotaleText.Text = FormatNumber(totale, 2) + " €"

    End Sub

    Sub GeneraFoglioFattura()

        Dim foglioDoc As String = "Fattura acquisto - " & ClienteCombo.Text & " - " & Replace(Today.Date, "/", ".") & ".xlsx"

        ' The template is read from the Modelli folder under the program's startup directory, and
        ' SaveAs writes a new file, leaving the template unchanged.
        Dim templateFile As String = Application.StartupPath & "\Modelli\modello fattura.xlsx"

        Dim tmpFile As New FileInfo(templateFile)

        Dim package As New ExcelPackage(tmpFile)

        Dim myWorkbook As ExcelWorkbook = package.Workbook

        Dim myWorksheet As ExcelWorksheet = myWorkbook.Worksheets(1)

        Try

            modificadoc(myWorksheet)

            Dim newFile As New FileInfo(IO.Path.GetTempPath & foglioDoc)

            package.SaveAs(newFile)

            MsgBox("Documento generato con successo!", MsgBoxStyle.Information)

        Catch ex As Exception

            ' If an error is caught here, it is logged and passed on, so the save handler stops
            ' before reading the file.
            Stack.CatchError(ex, Nothing, "")
            Throw

        Finally

            ' Finally disposes the package whether saving succeeded or failed.
            package.Dispose()

        End Try


    End Sub

    Private Sub modificadoc(foglio As ExcelWorksheet)

        ' Rows 1 to 4 of column A hold the user's company header, and the named text boxes take
        ' date, number, supplier block and payment.
        foglio.Cells(1, 1).Value = NomeCliente
        foglio.Cells(2, 1).Value = CentroUtente.Indirizzo & " " & CentroUtente.Città & "(" & CentroUtente.Provincia & ") - " & CentroUtente.CAP
        foglio.Cells(3, 1).Value = CentroUtente.Telefono1 & " / " & CentroUtente.Email
        foglio.Cells(4, 1).Value = PIVA
        CType(foglio.Drawings("CasellaDiTesto 11"), OfficeOpenXml.Drawing.ExcelShape).Text = DateTimePicker1.Value.Date
        CType(foglio.Drawings("CasellaDiTesto 12"), OfficeOpenXml.Drawing.ExcelShape).Text = FatturaText.Text
        CType(foglio.Drawings("CasellaDiTesto 4"), OfficeOpenXml.Drawing.ExcelShape).Text =
            ClienteCombo.Text & vbCrLf &
            IndirizzoText.Text & vbCrLf &
            CapText.Text & " " & CittàText.Text & " (" & ProvinciaText.Text & ")" & vbCrLf &
            "P.IVA/ Cod. fiscale:" & vbCrLf &
            CFText.Text

        CType(foglio.Drawings("CasellaDiTesto 18"), OfficeOpenXml.Drawing.ExcelShape).Text = PagamentoCombo.Text

        ' Grid lines are written from sheet row 24 down as code, description, quantity and price,
        ' one sheet row per grid row.
        Dim j = 24

        For Each riga As DataGridViewRow In DataGridView1.Rows

            foglio.Cells(j, 1).Value = riga.Cells("Cod").FormattedValue
            foglio.Cells(j, 2).Value = riga.Cells("Descrizione").FormattedValue
            ' CDec keeps fractional quantities, so 2.5 stays 2.5.
            foglio.Cells(j, 3).Value = CDec(riga.Cells("Quantità").FormattedValue)
            foglio.Cells(j, 4).Value = riga.Cells("Prezzo").Value
            j = j + 1

        Next

        ' Recalculates the template's formulas so totals in the saved file reflect the written
        ' lines.
        foglio.Calculate()

    End Sub

    Private Sub SelezionaButton_Click(sender As Object, e As EventArgs) Handles SelezionaButton.Click

        ' Exactly one selected row is required, because the chooser is given a single target row
        ' index.
        If DataGridView1.SelectedRows.Count <> 1 Then

            MsgBox("Selezionare una riga dove aggiungere il nuovo elemento", MsgBoxStyle.Exclamation)

        Else

            ApriForm(SelezionaElemento, Home)
            SelezionaElemento.row = DataGridView1.SelectedRows.Item(0).Index
            SelezionaElemento.Scontrino = False

        End If

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
