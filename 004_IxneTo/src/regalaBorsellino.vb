' Lets the user move part of one customer's virtual-wallet credit to another customer as a gift,
' and includes a routine that writes an Excel invoice for such a gift. The caller must set the
' Friend fields before showing the form. On save, the code debits the parent wallet, or with
' confirmation drains the giver's other valid wallets in turn, and logs each debit. It then
' creates a wallet for the recipient whose parent reference lists the debited ids, and refreshes
' the wallet management grid. The invoice routine builds the sheet with EPPlus, saves it in the
' configured folder and records the invoice number. Option Compare Text makes the string
' comparisons in this file case-insensitive.
Option Compare Text
Imports OfficeOpenXml

Public Class regalaBorsellino
    ''' <summary>
    ''' Upper bound for the gifted amount. It is shown in the label at load and enforced on save;
    ''' left at 0, it makes every positive amount fail the maximum check.
    ''' </summary>
    Friend importoSpendibile As Decimal = 0
    ''' <summary>
    ''' Customer giving the credit. The recipient picked in the combo must differ from it, and it is
    ''' stored as the giver on the new wallet.
    ''' </summary>
    Friend idClienteCheRegala As Integer = 0
    ''' <summary>
    ''' Wallet debited first. If its balance is too low, its client decides which other wallets are
    ''' drained.
    ''' </summary>
    Friend idBorsPadre As Integer = 0
    ''' <summary>
    ''' Optional form to refresh after saving; if left Nothing, the default GestBorsellinoVirtuale
    ''' instance is refreshed. It is declared without a type, so it is Object and is cast where
    ''' used.
    ''' </summary>
    Friend formChiamante = Nothing

    Private Sub regalaBorsellino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Logo
        CaricaInComboBox.CaricaClientiCombo(Me.ComboBox1, True)
        ' FormatNumber with 2 decimals follows the current culture, so 1234.5 shows as "( Max:
        ' 1.234,50€ )" under Italian settings.
        Me.maxLabel.Text = "( Max: " & FormatNumber(importoSpendibile, 2) & "€ )"
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Digits, dot and comma pass (either may be typed as the decimal separator), and backspace
        ' passes so the user can delete. Every other key is swallowed. Pasted text bypasses this
        ' filter, which is why the save handler checks IsNumeric again.
        If Not IsNumeric(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso e.KeyChar <> "," Then
            If e.KeyChar = vbBack Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles undoButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles salvaButton.Click
        ' Refuses both -1 (nothing chosen) and index 0, so the first entry of the combo can never
        ' be chosen as the recipient.
        If Not Me.ComboBox1.SelectedIndex > 0 Then
            MsgBox("Selezionare il cliente beneficiario", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A customer cannot gift credit to themselves.
        If Me.ComboBox1.SelectedValue = Me.idClienteCheRegala Then
            MsgBox("Selezionare un cliente diverso", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Must run before the CDec calls below, which would throw on non-numeric text.
        If Not IsNumeric(Me.TextBox1.Text) Then
            MsgBox("Il campo importo accetta solo numeri", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Amounts above the limit passed in by the caller are rejected before any wallet is
        ' touched.
        If CDec(Me.TextBox1.Text) > Me.importoSpendibile Then
            MsgBox("Il campo importo non può essere superiore al massimo valore detraibile dal borsellino", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Zero and negative amounts are refused, so every debit below moves a positive amount.
        If CDec(Me.TextBox1.Text) <= 0 Then
            MsgBox("Il campo importo deve essere un numero maggiore di 0", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim saldoDouble As Decimal = CDec(Me.TextBox1.Text)
        ' Collects each debited wallet id followed by ';' and becomes the new wallet's parent
        ' reference, e.g. "12;15;".
        Dim logBuffer As String = String.Empty
        Dim BorsPadreOrig As New BorsellinoVirtuale
        BorsPadreOrig.CaricaDati(idBorsPadre)
        ' Example: parent holds 80 and the gift is 50, so 30 remains and the direct branch runs.
        ' If it holds 30, the result is -20 and the spreading branch runs.
        Dim nuovoValore As Decimal = BorsPadreOrig.Amount - saldoDouble
        Dim _colIDModified As New Collection

        If Not nuovoValore < 0 Then
            logBuffer = idBorsPadre & ";"
            ' Writes the reduced balance, records the id in the buffer and logs the change from
            ' the old to the new amount.
            BorsPadreOrig.editAmount(idBorsPadre, nuovoValore)
            _colIDModified.Add(BorsPadreOrig.ID)

            Dim log As New logBorsellino(logBorsellino.tipoMovimento.decremento, nuovoValore, "Decremento: " & FormatNumber(BorsPadreOrig.Amount, 2) & ModuloImpostazioni.SimboloValuta & " -> " & FormatNumber(nuovoValore, 2) & ModuloImpostazioni.SimboloValuta, idBorsPadre)
            log.addToDB()
        Else
            ' Any answer but Yes cancels, and nothing has been written to the database at this
            ' point.
            Dim resp = MsgBox("Il borsellino virtuale del cliente selezionato non ha la capienza richiesta. Prendere il residuo dagli altri borsellini presenti dallo stesso cliente?", vbYesNo + vbQuestion)
            If resp <> vbYes Then
                Exit Sub
            Else
                ' Valid wallets of the parent wallet's client are drained in the order the table
                ' returns them.
                Dim _dtB = New BorsellinoVirtuale().returnDTClienteValidi(BorsPadreOrig.Cliente.ID)
                Dim saldoTemp = saldoDouble
                For Each _row As DataRow In _dtB.Rows
                    ' Stops taking from further wallets once the gift is covered.
                    If saldoTemp <= 0 Then Exit For

                    Dim BorsellinoBuff As New BorsellinoVirtuale
                    With BorsellinoBuff
                        logBuffer &= _row("ID") & ";"
                        .CaricaDati(_row("ID"))
                        Dim ValoreDaAggiornare As Decimal = 0

                        ' Trace: a gift of 50 over wallets holding 30 and 40. The first has 50 ≥
                        ' 30, so it is emptied to 0 and 20 remains. The second has 20 < 40, so it
                        ' keeps 20 and the remainder becomes 20 − 40 = −20, which ends the loop at
                        ' the next row.
                        If Not saldoTemp < .Amount Then
                            ValoreDaAggiornare = 0
                            saldoTemp -= .Amount

                        Else
                            ValoreDaAggiornare = (.Amount - saldoTemp)
                            ' Here the remainder goes negative rather than to zero; only its sign
                            ' matters, since the loop tests <= 0.
                            saldoTemp -= .Amount

                        End If
                        ' Saves the computed balance, 0 for a wallet that was fully consumed.
                        .editAmount(.ID, ValoreDaAggiornare)

                        _colIDModified.Add(.ID)

                        ' The log entry records the wallet's new balance and a text showing the
                        ' old and new amounts.
                        Dim log As New logBorsellino(logBorsellino.tipoMovimento.decremento, ValoreDaAggiornare, "Decremento: " & FormatNumber(.Amount, 2) & ModuloImpostazioni.SimboloValuta & " -> " & FormatNumber(ValoreDaAggiornare, 2) & ModuloImpostazioni.SimboloValuta, .ID)
                        log.addToDB()
                    End With
                Next
            End If

        End If

        ' The recipient's wallet is built from the client id in the combo's SelectedValue.
        Dim BorsCurrent As New BorsellinoVirtuale(New Cliente With {.ID = ComboBox1.SelectedValue}, "")

        With BorsCurrent
            ' Amount and realValue both equal the gift, and pagatoValue is 0.
            .Amount = saldoDouble
            .realValue = .Amount
            .pagatoValue = 0
            .Data = Me.DateTimePicker1.Value.Date
            .cliente_cheregala = New Cliente With {.ID = Me.idClienteCheRegala}
            .pagamento = "Borsellino virtuale"
            ' Stores the semicolon-separated list of debited wallet ids, linking the gift to the
            ' wallets it was taken from.
            .idBorsPadre = logBuffer
            .addToDB()
        End With

        MsgBox("Operazione effettuta con successo!", vbInformation)

        ' The grid is refreshed by reloading its data source and re-running Search, on the
        ' caller's form when one was given, otherwise on the default instance.
        If IsNothing(Me.formChiamante) Then
            GestBorsellinoVirtuale._dtSource = New BorsellinoVirtuale().returnDTFormat
            GestBorsellinoVirtuale.Search()
        Else
            CType(Me.formChiamante, GestBorsellinoVirtuale)._dtSource = New BorsellinoVirtuale().returnDTFormat
            CType(Me.formChiamante, GestBorsellinoVirtuale).Search()

        End If

        ' Reached only on success. Every validation failure exits earlier and leaves the form open
        ' for correction.
        Me.Close()

    End Sub

    '' UTILE PER IMPLEMENTAZIONE DI FATTURAZIONE DIRETTAMENTE CON BORSELLINI:
    '' GENERA UNA SOLA FATTURA DA MOLTEPLICI BORSELLINI.

    Friend Sub GeneraFatturaExcel(ByVal cl As Cliente, ByVal idIncasso As Integer, ByVal _prezzo As Decimal, ByVal nFatt As Integer, ByVal _modpagamento As String, ByVal _idBollo As String, ByVal _borsCollection As Collection, Optional ByVal ivalocale As Integer = 22)
        ' Any exception in the routine goes to Stack.CatchError, so the caller gets neither an
        ' exception nor a result telling it the invoice failed.
        Try

            ' Errors while creating the folder are swallowed; the second existence check is what
            ' stops the routine.
            If Not IO.Directory.Exists(ModuloImpostazioni.pathFatture) Then
                Try
                    IO.Directory.CreateDirectory(ModuloImpostazioni.pathFatture)
                Catch ex As Exception
                End Try
            End If

            If Not IO.Directory.Exists(ModuloImpostazioni.pathFatture) Then
                MsgBox("Attenzione: cartella fatture specificata non esistente!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim ac As New Acq
            Dim newFatt As Integer = nFatt
            ' With nFatt 7 the name is "Fatt. 07.<year>.xlsx", where the year comes from the date
            ' picker.
            Dim _fileName As String = "Fatt. " & newFatt.ToString("00") & "." & Me.DateTimePicker1.Value.Year & ".xlsx"
            If ModuloImpostazioni._facsimilefatture Then
                ' Slashes, backslashes and colons in the date and time are replaced with dots so
                ' the facsimile name is a valid file name.
                _fileName = "Fattura FAC-SIMILE " & Now.Date.ToShortDateString.Replace("/", ".").Replace("\", ".") & " " & Now.ToShortTimeString.Replace(":", ".") & ".xlsx"
            End If
            Dim pathF = IO.Path.Combine(ModuloImpostazioni.pathFatture, _fileName)


            Dim tableFattura As IO.FileInfo

            tableFattura = New IO.FileInfo(pathF)

            ' Deleting an existing file makes ExcelPackage start from an empty workbook instead of
            ' opening the old invoice.
            If IO.File.Exists(tableFattura.FullName) Then
                IO.File.Delete(tableFattura.FullName)
            End If

            Dim tableExcel As ExcelWorksheet
            Using excelPack As New ExcelPackage(tableFattura)
                Dim sheetName As String = "Fatt. " & newFatt.ToString("00")
                If ModuloImpostazioni._facsimilefatture Then
                    sheetName = "FAC-SIMILE"
                End If
                tableExcel = excelPack.Workbook.Worksheets.Add(sheetName)

                With tableExcel

                    Dim paddingCelle As Integer = 1
                    If ModuloAccesso.LockPremium.Logo Then paddingCelle = 2 'facendo in modo che il logo non disturbi l'intestazione iniziale

                    ' Issuer details fill rows 1–4 in column paddingCelle.
                    .Cells(1, paddingCelle).Value = NomeCliente
                    .Cells(1, paddingCelle).Style.Font.Bold = True
                    .Cells(2, paddingCelle).Value = ModuloAccesso.CentroUtente.Indirizzo & "," & ModuloAccesso.CentroUtente.Civico
                    .Cells(3, paddingCelle).Value = ModuloAccesso.CentroUtente.CAP & " " & ModuloAccesso.CentroUtente.Città & " " & ModuloAccesso.CentroUtente.Provincia
                    .Cells(4, paddingCelle).Value = "P.I." & PIVA

                    If _cf <> "" Then
                        .Cells(4, paddingCelle).Value &= " - C.F. " & _cf
                    End If

                    ' Title cell spans columns 1–4 and wraps, because the facsimile title contains
                    ' a line break.
                    .Cells(6, 1, 6, 4).Merge = True
                    .Cells(6, 1).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Top
                    .Cells(6, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    If _facsimilefatture Then
                        .Cells(6, 1).Value = "FAC-SIMILE " & vbNewLine & DateTimePicker1.Value.ToShortDateString
                    Else
                        .Cells(6, 1).Value = "Fattura Nr." & newFatt.ToString("00") & "/" & DateTimePicker1.Value.Year & " del " & DateTimePicker1.Value.ToShortDateString
                    End If

                    .Cells(6, 1).Style.WrapText = True

                    .Cells(7, 1).Value = "Pagamento: " & _modpagamento
                    ' The stamp id row is written only when the id is not blank.
                    If Trim(_idBollo) <> "" Then
                        .Cells(8, 1).Value = "ID Bollo: " & _idBollo
                    End If


                    ' Reloads the customer by id so the recipient block below has complete
                    ' details.
                    cl.CaricaDati(cl.ID)

                    .Cells(5, 5).Value = "Spett.le " & cl.Cognome & " " & cl.Nome
                    .Cells(6, 5).Value = cl.Indirizzo
                    .Cells(7, 5).Value = cl.CAP & " " & cl.Città
                    If cl.Provincia <> "" Then
                        .Cells(7, 5).Value &= (" (" & cl.Provincia & ")")
                    End If
                    .Cells(8, 5).Value = "C.F. " & cl.CF
                    If cl.PIVA <> "" Then
                        .Cells(8, 5).Value &= (" - P.IVA " & cl.PIVA)
                    End If


                    ' Two header layouts. Without per-line discount, columns 1–4 hold the
                    ' description and column 5 the amount. With it, the columns are service (1–2),
                    ' unit price, discount % and total.
                    If Not _scontoInRiga Then
                        With tableExcel.Cells(10, 1, 10, 4)
                            .Merge = True
                            .Value = "DESCRIZIONE DEL SERVIZIO"
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        End With

                        With tableExcel.Cells(10, 5)
                            .Merge = True
                            .Value = "IMPORTO"
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)

                        End With
                    Else
                        With tableExcel.Cells(10, 1, 10, 2)
                            .Merge = True
                            .Value = "SERVIZIO"
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        End With

                        With tableExcel.Cells(10, 3)
                            .Merge = True
                            .Value = "IMP."
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)

                        End With

                        With tableExcel.Cells(10, 4)
                            .Merge = True
                            .Value = "SC.(%)"
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)

                        End With

                        With tableExcel.Cells(10, 5)
                            .Merge = True
                            .Value = "TOTALE"
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                            .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)

                        End With
                    End If


                    ' The item row starts at 11, just under the header row.
                    Dim nriga As Integer = 11
                    Dim descrizioneServ As String = "Regalo borsellino virtuale"

                    If Not _scontoInRiga Then
                        .Cells(nriga, 1, nriga, 4).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 1, nriga, 4).Merge = True
                        .Cells(nriga, 1, nriga, 4).Value = descrizioneServ
                        .Cells(nriga, 1, nriga, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                        .Cells(nriga, 1, nriga, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                        If _regimeForfettario Then
                            .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                        Else
                            ' Outside the flat-rate regime, the amount shown is net: the price
                            ' minus the VAT that CalcolaIvaDaTotale extracts from it.
                            .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(_prezzo - CalcolaIvaDaTotale(_prezzo, ivalocale), 2)
                        End If

                        .Cells(nriga, 5).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(nriga, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    Else
                        .Cells(nriga, 1, nriga, 2).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 1, nriga, 2).Merge = True
                        .Cells(nriga, 1, nriga, 2).Value = descrizioneServ
                        .Cells(nriga, 1, nriga, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                        .Cells(nriga, 1, nriga, 2).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                        ' In the discount layout, the unit price column shows the gross price and
                        ' the discount is fixed at 0%.
                        .Cells(nriga, 3).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                        .Cells(nriga, 3).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(nriga, 3).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                        .Cells(nriga, 4).Value = "0%"
                        .Cells(nriga, 4).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(nriga, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                        If _regimeForfettario Then
                            .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(_prezzo, 2)
                        Else
                            .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(_prezzo - CalcolaIvaDaTotale(_prezzo, ivalocale), 2)
                        End If

                        .Cells(nriga, 5).Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                        .Cells(nriga, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        .Cells(nriga, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    End If

                    nriga += 1

                    Dim faccolldt = New BorsellinoVirtuale().returnDT
                    Dim dtprogrFatt = New SQLQuery().RestituisciDataTable("select * from progrFattura")
                    ' Each wallet id in the collection is matched to an acquisition by its idBors.
                    ' When one exists, a line is added citing the invoice being offset.
                    For Each idComp As Integer In _borsCollection
                        Dim dtAcqList As DataRow()

                        ' The acquisition table is loaded once into the shared cache and reused by
                        ' later calls.
                        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                        dtAcqList = dtPublic._DtAcqPublic.Select("idBors='" & idComp & "'")

                        If dtAcqList.Count > 0 Then
                            ' Prefers the progressive invoice number from progrFattura for that
                            ' acquisition and falls back to its receipt number.
                            Dim InfoRagg = dtprogrFatt.Select("idAcq='" & dtAcqList(0)("ID") & "'")

                            If InfoRagg.Count > 0 Then
                                .Cells(nriga, 1).Value = "A dedurre acconto su Fattura N. " & InfoRagg(0)("num") & " del " & CDate(dtAcqList(0)("Data")).ToShortDateString
                            Else
                                .Cells(nriga, 1).Value = "A dedurre acconto su Fattura N. " & dtAcqList(0)("nRicevuta").ToString & " del " & CDate(dtAcqList(0)("Data")).ToShortDateString
                            End If

                            .Cells(nriga, 1, nriga, 5).Merge = True

                            nriga += 1
                        End If
                    Next

                    Dim ImportoTotale As Decimal = _prezzo

                    Dim ImportoIVA As Decimal = CalcolaIvaDaTotale(ImportoTotale, ivalocale)
                    Dim ImportoSenzaIva As Decimal = ImportoTotale - ImportoIVA

                    ' Leaves a blank row. ndriga2 marks the top of the bordered totals box.
                    nriga += 2
                    Dim ndriga2 As Integer = nriga - 1

                    Dim stringa As String = "IMPORTO TOTALE:"


                    .Cells(nriga, 4).Value = stringa
                    .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(ImportoTotale, 2)
                    .Cells(nriga, 4).Style.Font.Bold = True
                    nriga += 1

                    Dim _bollo As Decimal = 2

                    ' Example: a total of 100 is at least 77.47, so a stamp row of 2 and a general
                    ' total of 102 are added, unless the stamp is flagged as borne elsewhere.
                    If ImportoTotale >= 77.47 AndAlso Not _marcaDaBolloaCarico Then
                        .Cells(nriga, 4).Value = "BOLLO"
                        .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(_bollo, 2)
                        .Cells(nriga, 4).Style.Font.Bold = True
                        nriga += 1

                        .Cells(nriga, 4).Value = "TOT. GENERALE"
                        .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(ImportoTotale + _bollo, 2)
                        .Cells(nriga, 4).Style.Font.Bold = True
                        nriga += 1
                    End If

                    ' Net amount plus VAT equals the total by construction, since the net was
                    ' computed as total minus VAT.
                    If Not _regimeForfettario Then
                        .Cells(nriga, 4).Value = "IMPONIBILE"
                        .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(ImportoSenzaIva, 2)
                        .Cells(nriga, 4).Style.Font.Bold = True
                        nriga += 1

                        .Cells(nriga, 4).Value = "IVA (" & ivalocale & "%)"
                        .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(ImportoIVA, 2)
                        .Cells(nriga, 4).Style.Font.Bold = True
                        nriga += 1
                    Else

                    End If

                    .Cells(nriga, 4).Value = "TOT. DA PAGARE"
                    .Cells(nriga, 4).Style.Font.Bold = True
                    ' The amount due is always written as 0.
                    .Cells(nriga, 5).Value = SimboloValuta & FormatNumber(0, 2)

                    nriga += 1
                    Dim ndriga As Integer = nriga
                    ' Border runs from the row above the first total down to one row past the last
                    ' written line.
                    With tableExcel.Cells(ndriga2, 4, ndriga, 5)
                        .Style.Border.BorderAround(Style.ExcelBorderStyle.Medium)
                    End With

                    ' Applies the configured font size to the whole used range, as reported by
                    ' Dimension.
                    With tableExcel.Cells(1, 1, tableExcel.Dimension.End.Row, tableExcel.Dimension.End.Column)
                        .Style.Font.Size = _fontSizeFattura
                    End With

                    nriga += 1
                    If _regimeForfettario Then
                        ' Inserting two rows at the top shifts everything already written down by
                        ' two, making room for the flat-rate notice.
                        tableExcel.InsertRow(1, 2)
                        tableExcel.Cells(1, 1).Value = "Operazione effettuata ai sensi dell'art. 1, commi da 54 a 89, della Legge n.190/2014, e articolo 1, commi da 111 a 113, della Legge n.208/2015, e s.m. - Regime forfettario"
                        ' Example: size 10 gives 5 for the notice; size 4 would give −1, so it
                        ' falls back to 4.
                        Dim _font As Integer = _fontSizeFattura - 5
                        If Not _font > 0 Then _font = _fontSizeFattura
                        tableExcel.Cells(1, 1).Style.Font.Size = _font

                        tableExcel.Cells(1, 1, 2, 5).Merge = True
                        tableExcel.Cells(1, 1, 2, 5).Style.WrapText = True
                        tableExcel.Cells(1, 1, 2, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        tableExcel.Cells(1, 1, 2, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                    End If


                    ' A wrapped, centred area of four merged rows across columns 1–5 is prepared
                    ' under the totals.
                    tableExcel.Cells(nriga + 1, 1, nriga + 4, 5).Merge = True
                    tableExcel.Cells(nriga + 1, 1, nriga + 4, 5).Style.WrapText = True
                    tableExcel.Cells(nriga + 1, 1, nriga + 4, 5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    tableExcel.Cells(nriga + 1, 1, nriga + 4, 5).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                    ' Columns are auto-fitted only after all content is written, so widths reflect
                    ' the final text.
                    tableExcel.Cells.AutoFitColumns()

                    If LockPremium.Logo Then
                        ' Logo is scaled to 100×100 and anchored at the top-left cell. This is why
                        ' the header moves to column 2 when a logo is used.
                        Dim img = ResizeImage(ModuloImpostazioni.Logo, New Size(100, 100), True)
                        Dim pic = tableExcel.Drawings.AddPicture("logo", img)
                        pic.SetPosition(0, 0, 0, 0)
                    End If
                    tableExcel.PrinterSettings.Orientation = OfficeOpenXml.eOrientation.Portrait
                    ' Scales the printout to fit on one page, both wide and high.
                    tableExcel.PrinterSettings.FitToPage = True
                    tableExcel.PrinterSettings.FitToHeight = 1
                    tableExcel.PrinterSettings.FitToWidth = 1

                    tableExcel.PrinterSettings.PaperSize = _formatoFatt
                    tableExcel = Nothing

                    ' Saving happens before the number is recorded, so a save that throws jumps to
                    ' the handler without storing the invoice number.
                    excelPack.SaveAs(tableFattura)
                    ' Facsimiles never record a progressive number.
                    If Not ModuloImpostazioni._facsimilefatture Then ac.inserisciProgFattura(newFatt, DateTimePicker1.Value.Year, idIncasso)


                End With
            End Using


            Dim resp = MsgBox("Vuoi aprire la fattura appena generata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If resp = vbYes Then
                ' Process.Start opens the file with whatever application the system associates
                ' with .xlsx.
                Process.Start(tableFattura.FullName)
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

End Class
