' Handles the invoice line grid of the form, where button columns in DataGridView1 open picker
' forms, change quantities, clone or delete rows, and each change that touches amounts calls
' AggiornaTotali. The same rows feed GeneraFoglioFattura, which fills an Excel template through
' EPPlus (modificadoc) and saves a copy to the temp folder. Stock checks and the warehouse message
' walk the grid the same way, expanding promo rows into their linked products through
' Promo.ProdottiCollegati. Option Compare Text makes VB string comparisons here case-insensitive,
' such as the "Aggiungi" and empty-description tests.
Option Compare Text
Imports System.IO
Imports System.Linq
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing
Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_RowHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseDoubleClick
        ' The picker is opened first and then given the clicked row and column, so it knows which
        ' grid row to fill.
        FunzioniFormMDI.ApriForm(SelezionaElemento, Home)
        SelezionaElemento.row = e.RowIndex
        SelezionaElemento.column = e.ColumnIndex
        SelezionaElemento.Scontrino = False
    End Sub

    Public Sub GeneraFoglioFattura()
        Dim nomeFile As String
        ' Slashes in the date text are replaced with dots because "/" cannot appear in a file
        ' name, giving a name like number - customer - dd.MM.yyyy.xlsx under a culture that writes
        ' dates with slashes.
        nomeFile = _fatt & " - " & ClienteCombo.Text & " - " & Replace(Today.Date, "/", ".") & ".xlsx"
        Dim modello As String = Application.StartupPath & "\Modelli\modello fattura.xlsx"
        Dim fi As New FileInfo(modello)
        ' The template is only read; SaveAs writes to a different path, so the template file keeps
        ' its content for the next invoice.
        Dim xlPackage As New ExcelPackage(fi)
        Dim workbook As ExcelWorkbook = xlPackage.Workbook
        Dim Foglio_Fat As ExcelWorksheet = workbook.Worksheets(1)

        Try
            modificadoc(Foglio_Fat)


            ' The output goes to the user's temp folder under the name built above.
            Dim fic As New FileInfo(Path.GetTempPath() & nomeFile)
            xlPackage.SaveAs(fic)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            ' Disposing in Finally releases the package whether saving succeeded or CatchError
            ' handled an exception.
            xlPackage.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the sheet in place: sender lines in A1 to A3, then named text boxes of the template,
    ''' then one sheet row per grid row starting at row 24.
    ''' </summary>
    Private Sub modificadoc(foglio As ExcelWorksheet)

        'modifica dati mittente
        foglio.Cells(1, 1).Value = NomeCliente
        foglio.Cells(2, 1).Value = CentroUtente.Indirizzo & " " &
            CentroUtente.Città & "(" &
            CentroUtente.Provincia & ") - " &
            CentroUtente.CAP
        foglio.Cells(3, 1).Value = CentroUtente.Telefono1 & " / " &
            CentroUtente.Email

        'modifica data
        Dim data As ExcelShape = foglio.Drawings("CasellaDiTesto 11")
        ' Text boxes are found by their drawing names, so renaming a shape in the template breaks
        ' this lookup.
        data.Text = DateTimePicker1.Value.Date

        ' modifica numero fattura
        Dim numFatt As ExcelShape = foglio.Drawings("CasellaDiTesto 12")
        numFatt.Text = FatturaText.Text

        'modifica nome cliente
        Dim nome As ExcelShape = foglio.Drawings("CasellaDiTesto 4")
        nome.Text = ClienteCombo.Text & vbNewLine & x.Indirizzo & vbNewLine &
            x.CAP & " " & x.Città & " (" & x.Provincia & ")" & vbNewLine &
            "P.IVA" & "/ Cod. fiscale:" & vbNewLine &
            x.CF
        'modifica pagamento
        Dim Pagamento As ExcelShape = foglio.Drawings("CasellaDiTesto 18")
        Pagamento.Text = PagamentoCombo.Text
        'modifica lista elementi

        Dim riga As Integer = 24
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Writing stops at the first row with an empty description; in VB, Nothing = "" is
            ' True, so an unfilled bottom row ends the loop. Three filled rows land in sheet rows
            ' 24, 25 and 26.
            If r.Cells("Descrizione").Value = "" Then Exit For

            foglio.Cells(riga, 1).Value = r.Cells("Cod").FormattedValue
            foglio.Cells(riga, 2).Value = r.Cells("Descrizione").FormattedValue
            ' CInt rounds the displayed quantity to an integer with banker's rounding, so 2.5
            ' becomes 2.
            foglio.Cells(riga, 3).Value = CInt(r.Cells("Quantità").FormattedValue)
            foglio.Cells(riga, 4).Value = r.Cells("Prezzo").Value
            riga += 1
        Next
        ' Recalculating makes the saved file carry computed formula results for the written rows.
        foglio.Calculate()
    End Sub

    ''' <summary>
    ''' Returns False at the first product whose stock minus the requested quantity is negative
    ''' (stock 3, quantity 5 gives -2), after restoring the cursor and showing war9.
    ''' </summary>
    Private Function ControllaDisponibilitàMagazzino() As Boolean
        Dim ok As Boolean = True
        Me.Cursor = Cursors.WaitCursor

        ' One Prodotto instance is reused; CaricaDati reloads it for each product checked.
        Dim p As New Prodotto
        Dim qta As Decimal
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not IsNothing(r.Cells("ID").Value) And r.Cells("Prod").Value = True Then
                p.CaricaDati(r.Cells("ID").Value)
                qta = p.Quantità - r.Cells("Quantità").FormattedValue
                If qta < 0 Then
                    Me.Cursor = Cursors.Default
                    MsgBox(war9, MsgBoxStyle.Exclamation)
                    ok = False : Return ok
                End If
            ElseIf Not IsNothing(r.Cells("ID").Value) And r.Cells("Promo").Value = True Then

                ' For a promo row every linked product is checked against the promo row's own
                ' quantity.
                Dim pr As New Promo
                pr.Centro = CentroUtente
                Dim dt As DataTable = pr.ProdottiCollegati(CInt(r.Cells("ID").Value))
                For Each rr As DataRow In dt.Rows
                    If rr("Prodotto") = True Then
                        p.CaricaDati(rr("ID_Oggetto"))
                        qta = p.Quantità - r.Cells("Quantità").FormattedValue
                        If qta < 0 Then
                            Me.Cursor = Cursors.Default
                            MsgBox(war9, MsgBoxStyle.Exclamation)
                            ok = False : Return ok
                        End If
                    End If
                Next
            End If
        Next
        Return ok
    End Function
    Function ciSonoScontiSpecInGriglia()
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' DBNull cells are skipped so the comparison with True is only made on real values;
            ' returns True on the first flagged row.
            If IsDBNull(r.Cells("scontospec").Value) Then Continue For
            If r.Cells("scontospec").Value = True Then Return True
        Next
        Return False
    End Function

    Private Sub SelezionaButton_Click(sender As Object, e As EventArgs)

        ' Exactly one selected row is required, because its index is passed to the picker.
        If DataGridView1.SelectedRows.Count <> 1 Then
            MsgBox(war10, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        FunzioniFormMDI.ApriForm(SelezionaElemento, Home)
        SelezionaElemento.row = DataGridView1.SelectedRows(0).Index
        SelezionaElemento.Scontrino = False
    End Sub

    Private Sub SaldatoCheck_CheckedChanged(sender As Object, e As EventArgs) Handles SaldatoRadio.CheckedChanged
        AccontoText.Enabled = Not SaldatoRadio.Checked
        EuroLabel.Enabled = Not SaldatoRadio.Checked

        If SaldatoRadio.Checked Then
            ' When fully paid, the deposit field is filled with the sum of PrezzoTot and locked;
            ' unchecking re-enables it without clearing the value.
            AccontoText.Text = SommaColonnaDGV(DataGridView1, "PrezzoTot")
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' The result is an Object holding True or False, True as soon as one row is a product or a
    ''' promo with at least one linked product.
    ''' </summary>
    Friend Function CiSonoProdottiInDGV(dgv As DataGridView)
        Dim prod As Object = False

        For Each r As DataGridViewRow In dgv.Rows
            If r.Cells("Prod").Value = True Then
                prod = True
                Exit For
            End If
            If r.Cells("Promo").Value = True Then
                Dim pr As New Promo

                Dim dt As DataTable = pr.ProdottiCollegati(CInt(r.Cells("ID").Value))
                For Each rr As DataRow In dt.Rows
                    If rr("Prodotto") = True Then
                        prod = True
                        Exit For
                    End If
                Next
                ' The inner Exit For only leaves the loop over linked products, so this second
                ' check stops the outer loop.
                If prod = True Then Exit For
            End If
        Next
        Return prod
    End Function
    ''' <summary>
    ''' Builds the warehouse notice: war11 is written once before the first product row, war12 once
    ''' before the first promo-linked product, and each item adds a "- description" line.
    ''' </summary>
    Public Function MessaggioMagazzino(dgv As DataGridView) As String

        Dim msg As String = ""
        For Each r As DataGridViewRow In dgv.Rows
            'Alert quantità magazzino
            If r.Cells("Prod").Value = True Then
                ' The Contains test keeps each header from repeating when several rows of the same
                ' kind follow.
                If Not msg.Contains(war11) Then
                    msg = msg & war11 & vbCr
                End If
                msg = msg & "- " & r.Cells("Descrizione").Value & vbCr
            ElseIf r.Cells("Promo").Value = True Then
                Dim pr As New Promo
                Dim dt As DataTable = pr.ProdottiCollegati(CInt(r.Cells("ID").Value))
                For Each rr As DataRow In dt.Rows
                    If rr("Prodotto") = True Then
                        If Not msg.Contains(war12) Then
                            msg = msg & war12 & vbCr
                        End If
                        Dim p As New Prodotto With {.ID = CInt(rr("ID_Oggetto"))}
                        p.CaricaDati(p.ID)
                        msg = msg & "- " & p.Descrizione & vbCr
                    End If
                Next
            End If
        Next
        ' The closing resource line is appended even when no row matched, leaving just a blank
        ' line and that text.
        msg = msg & vbCr & My.Resources.nuovafattura_31
        Return msg
    End Function
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns("assInc").Index Then
            ' Committing the edit makes the checkbox value current before
            ' ClienteCombo_SelectedIndexChanged reads it, since content clicks fire before the
            ' cell value is committed.
            DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            DataGridView1.RefreshEdit()
            ClienteCombo_SelectedIndexChanged()
            Exit Sub
        End If

        If e.ColumnIndex = DataGridView1.Columns("SEL").Index Then
            If DataGridView1("Lock", e.RowIndex).Value = True Then
                If DataGridView1("idTr", e.RowIndex).FormattedValue = "" Then
                    ' With no idTr the locked row can only take a promo: the picker's own loading
                    ' is stopped, and the promos compatible with the row's ID are loaded into it
                    ' after it opens.
                    ScegliPromo.StopLoadingPromo = True
                    ScegliPromo.row = e.RowIndex
                    ScegliPromo.Scontrino = False
                    Dim dt As DataTable = New Promo().PromoCompatibiliAdElemento(DataGridView1("ID", e.RowIndex).Value)
                    If dt.Rows.Count = 0 Then
                        MsgBox(My.Resources.nuovafattura_32, MsgBoxStyle.Exclamation)
                    End If
                    FunzioniFormMDI.ApriForm(ScegliPromo, Home)
                    ScegliPromo.GroupBox2.Enabled = False
                    ScegliPromo.DataGridView1.DataSource = dt
                    ScegliPromo.FormatDGV()
                    ScegliPromo.Alert1Label.Visible = True
                    If dt.Rows.Count = 0 Then ScegliPromo.Alert2Label.Visible = True
                Else
                    ' With idTr set, the row becomes a treatment: the type flags are switched, ID
                    ' takes idTr, and name and price come from dtTr.
                    Dim sc As DataGridViewButtonCell = DataGridView1.Rows(e.RowIndex).Cells("SEL")
                    sc.UseColumnTextForButtonValue = False
                    With DataGridView1.Rows(e.RowIndex)
                        .Cells("Prod").Value = False
                        .Cells("Promo").Value = False
                        .Cells("Trattamento").Value = True

                        .Cells("ID").Value = .Cells("idTr").Value

                        Dim rl() As DataRow = dtTr.Select("ID = " & .Cells("idTr").Value)
                        ' idTr is cleared only after the Select has used it, so a later click on
                        ' this row takes the promo branch above.
                        .Cells("idTr").Value = ""
                        If rl.Length > 0 Then
                            .Cells("Descrizione").Value = rl(0)("Nome")
                            ' Price includes VAT rounded to cents, for example 100 at PercIVA 22
                            ' gives 122.00; PrezzoTot gets the same value, as for quantity 1.
                            .Cells("Prezzo").Value = Math.Round(rl(0)("Prezzo") + ((rl(0)("Prezzo") * PercIVA) / 100), 2)
                            .Cells("PrezzoTot").Value = Math.Round(rl(0)("Prezzo") + ((rl(0)("Prezzo") * PercIVA) / 100), 2)
                        End If


                    End With
                    sc.Value = My.Resources.nuovafattura_33
                    ClienteCombo_SelectedIndexChanged()
                End If

            Else
                ' VOCE NON BLOCCATA

                If DataGridView1(DataGridView1.Columns("Promo").Index, e.RowIndex).Value = True Then
                    'apre le promo 
                    FunzioniFormMDI.ApriForm(ScegliPromo, Home)
                    ' For unlocked rows the flags are tested in the order Promo, Prod,
                    ' Trattamento, and the first True opens its picker; a row with none opens
                    ' SelezionaElemento, which also receives the column.
                    ScegliPromo.row = e.RowIndex
                    ScegliPromo.Scontrino = False
                ElseIf DataGridView1(DataGridView1.Columns("Prod").Index, e.RowIndex).Value = True Then
                    'apre prodotti
                    FunzioniFormMDI.ApriForm(ScegliProdotto, Home)

                    ScegliProdotto.Row = e.RowIndex
                    ScegliProdotto.Scontrino = False

                ElseIf DataGridView1(DataGridView1.Columns("Trattamento").Index, e.RowIndex).Value = True Then
                    'apre trattamento 
                    FunzioniFormMDI.ApriForm(ScegliTrattamento, Home)
                    ScegliTrattamento.row = e.RowIndex
                    ScegliTrattamento.Scontrino = False
                Else
                    'apre appuntamento                  
                    FunzioniFormMDI.ApriForm(SelezionaElemento, Home)
                    SelezionaElemento.row = e.RowIndex
                    SelezionaElemento.column = e.ColumnIndex

                    SelezionaElemento.Scontrino = False


                End If
            End If
        ElseIf e.ColumnIndex = DataGridView1.Columns("DEL").Index Then

            ' The bottom row whose button shows "Aggiungi" and locked rows cannot be deleted.
            If DataGridView1("SEL", e.RowIndex).FormattedValue = "Aggiungi" Then
                Exit Sub
            End If
            If DataGridView1("Lock", e.RowIndex).Value = True Then
                MsgBox(My.Resources.nuovafattura_34 & vbNewLine & My.Resources.nuovafattura_35, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' For a row tied to an appointment, the treatment id (idTr if set, otherwise ID) is
            ' removed from TrattamentoCaricatoDaNotifica at its first match; indexes run from 1 to
            ' Count, and the loop exits right after Remove, so shifted indexes are never visited.
            If DataGridView1("idApp", e.RowIndex).Value.ToString <> "" Then
                Dim idTrattamento As String
                idTrattamento = DataGridView1("ID", e.RowIndex).Value
                If DataGridView1("idTr", e.RowIndex).Value.ToString <> "" Then idTrattamento = DataGridView1("idTr", e.RowIndex).Value
                For index = 1 To TrattamentoCaricatoDaNotifica.Count
                    If TrattamentoCaricatoDaNotifica.Item(index).ToString = idTrattamento Then
                        TrattamentoCaricatoDaNotifica.Remove(index)
                        Exit For
                    End If
                Next
            End If
            ' At least one row is always kept in the grid.
            If DataGridView1.RowCount > 1 Then DataGridView1.Rows.RemoveAt(e.RowIndex)

            AggiornaTotali(False)

            ' The special-discount warning is refreshed only when the fixed client discount module
            ' is on.
            If LockPremium.moduloScontoFissoCliente Then scontoWarLabel.Visible = ciSonoScontiSpecInGriglia()

        ElseIf e.ColumnIndex = DataGridView1.Columns("piu").Index Then
            With DataGridView1("Quantità", e.RowIndex)
                .Value = .Value + 1
            End With
            ' Line total is unit price times quantity, for example 12.50 at quantity 3 gives
            ' 37.50.
            DataGridView1("PrezzoTot", e.RowIndex).Value = DataGridView1("Prezzo", e.RowIndex).Value * DataGridView1("Quantità", e.RowIndex).FormattedValue
            AggiornaTotali(False)
        ElseIf e.ColumnIndex = DataGridView1.Columns("meno").Index Then
            Dim qta As Integer = DataGridView1("Quantità", e.RowIndex).Value - 1
            ' Quantity never goes below 1; pressing minus at 1 leaves it at 1.
            If qta < 1 Then qta = 1
            DataGridView1("Quantità", e.RowIndex).Value = qta
            DataGridView1("PrezzoTot", e.RowIndex).Value = DataGridView1("Prezzo", e.RowIndex).Value * DataGridView1("Quantità", e.RowIndex).FormattedValue
            AggiornaTotali(False)
        ElseIf e.ColumnIndex = DataGridView1.Columns("Clona").Index Then
            CopyRow(DataGridView1.Rows(e.RowIndex))
        ElseIf e.ColumnIndex = DataGridView1.Columns("opbtn").Index Then
            ' The last row gets no operations dialog; the modal selOp is disposed once it closes.
            If e.RowIndex >= DataGridView1.Rows.Count - 1 Then Exit Sub
            Dim selOps As New selOp
            selOps.indexRow = e.RowIndex
            selOps.ShowDialog()
            selOps.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Clone copies only the row's structure, so cell values are copied one by one before the copy
    ''' is inserted.
    ''' </summary>
    Private Sub CopyRow(row As DataGridViewRow)
        If IsNothing(row.Cells("Descrizione").Value) Then Exit Sub
        If row.Cells("Descrizione").Value = "" Then Exit Sub
        Dim newrow As DataGridViewRow = row.Clone
        For i As Integer = 0 To row.Cells.Count - 1
            newrow.Cells(i).Value = row.Cells(i).Value
        Next
        ' Inserting at RowCount - 1 places the copy just above the last row of the grid.
        DataGridView1.Rows.Insert(DataGridView1.RowCount - 1, newrow)
        ' The copy is unlocked and cleared of idAcq and idApp, so it is not tied to the purchase
        ' or appointment of the source row.
        newrow.Cells("Lock").Value = False
        newrow.Cells("idAcq").Value = ""
        newrow.Cells("idApp").Value = ""
        Dim cell As DataGridViewButtonCell = DataGridView1.Rows.Item(newrow.Index).Cells("SEL")
        cell.UseColumnTextForButtonValue = False
        ' With UseColumnTextForButtonValue off, the source row's button text is copied explicitly
        ' so the copy shows the same label.
        cell.Value = DirectCast(DataGridView1.Rows.Item(row.Index).Cells("SEL"), DataGridViewButtonCell).Value
        AggiornaTotali(False)
        If CheckBox1.Checked = False Then
            ClienteCombo_SelectedIndexChanged()
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Switches between the existing-client group and the new-client group; choosing existing
        ' clients selects the first one, the other choice clears the selection, and the name
        ' fields are emptied either way.
        PresenteGroupBox.Enabled = RadioButton1.Checked

        InserisciGroupBox.Enabled = Not RadioButton1.Checked
        If RadioButton1.Checked = False Then
            ClienteCombo.SelectedIndex = -1

        Else
            If ClienteCombo.Items.Count > 0 Then ClienteCombo.SelectedIndex = 0
        End If
        NomeText.Text = ""
        CognomeText.Text = ""
        TelefonoText.Text = ""

    End Sub
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        ' Cancels a user delete when only one row is left, matching the DEL button rule.
        If DataGridView1.RowCount = 1 Then
            e.Cancel = True
        End If
    End Sub
    Private Sub DataGridView1_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        ' Totals are recomputed after any row deletion made by the user.
        AggiornaTotali(False)
    End Sub
End Class
