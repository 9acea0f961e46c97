' Lists virtual purse records for clients, filtered by surname and first-name prefix, and routes
' the grid's buttons to delete, edit, gift and pro-bono actions. The full table is kept in
' _dtSource; Search (and Load on first display) copies the matching rows into a cloned table bound
' to the grid. FormatDGV then hides key columns, formats amounts, appends the four button columns
' and calls secondFormat to reorder them. Child forms receive Me so they can call reloadGrid,
' which re-reads the data and re-applies the current filter. With Option Compare Text, string
' comparisons such as the borsPadre checks ignore case.
Option Compare Text

Public Class GestBorsellinoVirtuale

    ''' <summary>
    ''' Unfiltered source for every search; the grid only ever shows filtered copies of it, and
    ''' reloadGrid replaces it with fresh data.
    ''' </summary>
    Friend _dtSource As DataTable = New BorsellinoVirtuale().returnDTFormat
    ''' <summary>
    ''' The four button columns are created once and re-added after each Columns.Clear; their Names
    ''' are how CellContentClick and secondFormat find them, and UseColumnTextForButtonValue puts
    ''' the same caption on every row.
    ''' </summary>
    Private Modifica As New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .Text = "Modifica", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private elimina As New DataGridViewButtonColumn With {.Name = "DEL2", .HeaderText = "", .Text = "Elimina", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private donaBors As New DataGridViewButtonColumn With {.Name = "dona", .HeaderText = "", .Text = "Regala", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private proBonoBors As New DataGridViewButtonColumn With {.Name = "proBonoCol", .HeaderText = "", .Text = "Pro-bono", .FillWeight = 50, .UseColumnTextForButtonValue = True}

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub GestBorsellinoVirtuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On first load, purses with residual amount 0 or less are excluded whatever the checkbox
        ' state.
        Dim saldoZero As String = " and amount > 0"
        ' Single quotes are doubled so the filter string stays valid, e.g. typed d'a becomes
        ' 'd''a%'; the trailing % makes both conditions prefix matches, so empty boxes give '%'.
        Dim rows As DataRow() = _dtSource.Select("Cognome LIKE '" + CognomeText.Text.Replace("'", "''") + "%'" _
                                                + " AND Nome LIKE '" + NomeText.Text.Replace("'", "''") + "%'" + saldoZero)
        ' Clone copies only the schema; ImportRow then copies each selected row, so the bound
        ' table is separate from _dtSource.
        Dim dt As DataTable = _dtSource.Clone
        For Each r As DataRow In rows
            dt.ImportRow(r)
        Next
        DataGridView1.DataSource = dt
        FormatDGV()
    End Sub

    ''' <summary>
    ''' Runs on Shown and again at the end of every FormatDGV. Each DisplayIndex is read after the
    ''' previous assignment has shifted other columns, so the statement order decides the final
    ''' layout: value goes just before amount, then valPagato before value, and the gift, edit and
    ''' delete buttons follow Note.
    ''' </summary>
    Private Sub secondFormat() Handles MyBase.Shown

        DataGridView1.Columns("data").DisplayIndex = 0
        DataGridView1.Columns("value").DisplayIndex = DataGridView1.Columns("amount").DisplayIndex - 1
        DataGridView1.Columns("valPagato").DisplayIndex = DataGridView1.Columns("amount").DisplayIndex - 2
        DataGridView1.Columns("dona").DisplayIndex = DataGridView1.Columns("Note").DisplayIndex + 2
        DataGridView1.Columns("MOD").DisplayIndex = DataGridView1.Columns("Note").DisplayIndex + 3
        DataGridView1.Columns("DEL2").DisplayIndex = DataGridView1.Columns("Note").DisplayIndex + 4
        ' Leaves no row highlighted after rebinding.
        DataGridView1.ClearSelection()
    End Sub

    Private Sub FormatDGV()
        ' The same flag controls both pro-bono buttons and, further down, the pro-bono grid
        ' column.
        proBonoButton.Visible = _enableProBono
        movProBonoButton.Visible = _enableProBono
        ' These columns stay in the grid but hidden, because CellContentClick reads ID, idCliente,
        ' borsPadre, idProBono, pagamento and clcheregala from the row by name.
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("idCliente").Visible = False
        DataGridView1.Columns("Nome").Visible = False
        DataGridView1.Columns("Cognome").Visible = False
        DataGridView1.Columns("del").Visible = False
        DataGridView1.Columns("pagamento").Visible = False
        DataGridView1.Columns("centro").Visible = False
        DataGridView1.Columns("clcheregala").Visible = False
        DataGridView1.Columns("borsPadre").Visible = False
        DataGridView1.Columns("idProBono").Visible = False

        ' C2 shows two decimals with the current culture's currency symbol.
        DataGridView1.Columns("value").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns("amount").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns("valPagato").DefaultCellStyle.Format = "C2"

        DataGridView1.Columns("amount").FillWeight = 50
        DataGridView1.Columns("value").FillWeight = 50
        DataGridView1.Columns("data").FillWeight = 60
        DataGridView1.Columns("valPagato").FillWeight = 50

        DataGridView1.Columns("amount").HeaderText = "Importo residuo (€)"
        DataGridView1.Columns("data").HeaderText = "Data"
        DataGridView1.Columns("value").HeaderText = "Importo totale (€)"
        DataGridView1.Columns("valPagato").HeaderText = "Importo pagato (€)"
        DataGridView1.Columns("Cliente").HeaderText = "Cliente (beneficiario)"

        ' Adding a column instance already in a grid throws, so this relies on the grid having no
        ' columns yet: a fresh grid at Load, or Columns.Clear in Search.
        DataGridView1.Columns.Add(proBonoBors)
        DataGridView1.Columns.Add(donaBors)
        DataGridView1.Columns.Add(Modifica)
        DataGridView1.Columns.Add(elimina)
        DataGridView1.Columns("proBonoCol").Visible = _enableProBono
        secondFormat()

    End Sub

    ''' <summary>
    ''' Fires on each key release in either name box and on toggling the checkbox, and is also
    ''' called by reloadGrid.
    ''' </summary>
    Friend Sub Search() Handles CognomeText.KeyUp, NomeText.KeyUp, BorsellinoAzzCheck.CheckedChanged
        Try
            DataGridView1.Columns.Clear()
            ' When the checkbox is ticked the condition is dropped, so exhausted purses are listed
            ' too.
            Dim saldoZero As String = " And amount > 0"
            If BorsellinoAzzCheck.Checked Then
                saldoZero = ""
            End If
            Dim rows As DataRow() = _dtSource.Select("Cognome Like '" + EscapeLike(CognomeText.Text) + "%'" _
                                                + " AND Nome LIKE '" + EscapeLike(NomeText.Text) + "%'" + saldoZero)
            Dim dt As DataTable = _dtSource.Clone
            For Each r As DataRow In rows
                dt.ImportRow(r)
            Next
            DataGridView1.DataSource = dt
            FormatDGV()
        Catch ex As Exception
            ' On failure the grid may be left with its columns cleared until the next successful
            ' search.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim frm As New AddBorsellino
        frm.FormChiamante = Me
        ApriForm(frm, Home)

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' CellContentClick fires for every column, so the clicked column index picks the action.
        If DataGridView1.Columns("DEL2").Index = e.ColumnIndex Then
            Try
                ' A residual different from the total means the purse was partly spent. With value
                ' 100 and amount 40, realValue drops by 40, amount becomes 0, a note is appended
                ' and saved with editFast before the record is deleted.
                If DataGridView1.Item("amount", e.RowIndex).Value <> DataGridView1.Item("value", e.RowIndex).Value Then

                    Dim chiediVer = MsgBox("Attenzione: stai per cancellare un borsellino parzialmente associato ad incassi. Dopo l'eliminazione l'importo residuo verrà azzerato. Procedere?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                    If chiediVer <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If

                    Dim tb As New BorsellinoVirtuale
                    tb.CaricaDati(DataGridView1.Item("ID", e.RowIndex).Value)
                    tb.realValue -= tb.Amount
                    tb.Amount = 0
                    tb.Note += vbNewLine + "Borsellino eliminato manualmente"
                    tb.editFast(DataGridView1.Item("ID", e.RowIndex).Value)
                    tb.delete(DataGridView1.Item("ID", e.RowIndex).Value)

                Else
                    'eliminazione standard (con borsellini non parzialmente compensati)
                    Dim chiediVer = MsgBox("Sei sicuro di voler eliminare il borsellino virtuale di " & DataGridView1.Item("Cliente", e.RowIndex).FormattedValue & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                    If chiediVer <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If

                    Dim tb As New BorsellinoVirtuale
                    tb.CaricaDati(DataGridView1.Item("ID", e.RowIndex).Value)

                    ' A non-empty idBorsPadre other than "0" marks a purse received as a gift from
                    ' another purse.
                    If tb.idBorsPadre <> String.Empty AndAlso tb.idBorsPadre <> "0" Then
                        Dim vuoRegal = MsgBox("Vuoi reintegrare l'importo nel borsellino del donatore?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If vuoRegal = MsgBoxResult.Yes Then
                            Dim tbPadre As New BorsellinoVirtuale
                            ' With at most two ';'-separated parts, the first part is taken as the
                            ' donor purse ID and its residual is increased by this purse's amount,
                            ' e.g. "12" or "12;15" both credit purse 12; with three or more parts
                            ' a new purse is created for the giving client instead.
                            If Not tb.idBorsPadre.Split(";").Length > 2 Then

                                tbPadre.CaricaDati(CInt(tb.idBorsPadre.Split(";")(0)))
                                tbPadre.editAmount(tbPadre.ID, tbPadre.Amount + tb.Amount)
                            Else

                                ' The replacement purse copies amount, realValue and date from the
                                ' deleted one and names its ID in the note.
                                Dim borDaAdd As New BorsellinoVirtuale(New Cliente With {.ID = tb.cliente_cheregala.ID}, "Borsellino virtuale generato automaticamente per l'eliminazione del borsellino " & tb.ID)
                                With borDaAdd
                                    .Amount = tb.Amount
                                    .realValue = tb.realValue
                                    .Data = tb.Data
                                    .addToDB()
                                End With
                            End If
                        End If
                    End If
                    tb.delete(DataGridView1.Item("ID", e.RowIndex).Value)

                End If


                ' For purses funded by pro-bono, the amount shown in the grid row before deletion
                ' is booked back to the fund as an incoming movement dated today; this runs after
                ' either delete branch.
                If Not IsDBNull(DataGridView1.Item("idProBono", e.RowIndex).Value) AndAlso DataGridView1.Item("idProBono", e.RowIndex).Value > 0 Then
                    Dim obj As New proBono
                    With obj
                        .idCliente = DataGridView1.Item("idCliente", e.RowIndex).Value
                        .inOut = proBono.tipoMovimento.Entrata
                        .value = DataGridView1.Item("amount", e.RowIndex).Value
                        .data = Now.Date
                        .note = "Eliminazione borsellino ID " & DataGridView1.Item("ID", e.RowIndex).Value & " - " & DataGridView1.Item("Cliente", e.RowIndex).Value & " - Valore: €" & FormatNumber(.value, 2)
                        .addToDB()
                    End With
                End If

                MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
                ' Re-reads the data so the deleted row disappears and the filter is kept.
                reloadGrid()

            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try
        ElseIf DataGridView1.Columns("MOD").Index = e.ColumnIndex Then
            ' Gifted purses (borsPadre set) and pro-bono purses open only the note editor; every
            ' other purse opens the full edit form.
            If DataGridView1.Item("borsPadre", e.RowIndex).FormattedValue <> String.Empty AndAlso DataGridView1.Item("borsPadre", e.RowIndex).FormattedValue <> "0" Then
                Dim EbAlert As New editNoteBors
                EbAlert.idDaModificare = DataGridView1.Item("ID", e.RowIndex).Value
                EbAlert.formPadre = Me
                EbAlert.TextBox1.Text = DataGridView1.Item("Note", e.RowIndex).Value
                EbAlert.ShowDialog()
            Else
                If Not IsDBNull(DataGridView1.Item("idProBono", e.RowIndex).Value) AndAlso DataGridView1.Item("idProBono", e.RowIndex).Value > 0 Then
                    Dim EbAlert As New editNoteBors
                    EbAlert.idDaModificare = DataGridView1.Item("ID", e.RowIndex).Value
                    EbAlert.TextBox1.Text = DataGridView1.Item("Note", e.RowIndex).Value
                    EbAlert.formPadre = Me
                    EbAlert.ShowDialog()
                Else


                    ' Edit mode: idDaMod identifies the record and exValue carries the current
                    ' residual amount.
                    Dim EnBorsello As New AddBorsellino
                    EnBorsello.FormChiamante = Me
                    EnBorsello.Text = "Modifica borsellino"
                    EnBorsello.edit = True
                    EnBorsello.idDaMod = DataGridView1.Item("ID", e.RowIndex).Value
                    EnBorsello.exValue = DataGridView1.Item("amount", e.RowIndex).Value
                    EnBorsello.ImportoText.Text = DataGridView1.Item("value", e.RowIndex).Value
                    EnBorsello.pagatoTextBox.Text = DataGridView1.Item("valPagato", e.RowIndex).Value
                    EnBorsello._bExist.CaricaDatiIDCliente(DataGridView1.Item("idCliente", e.RowIndex).Value)
                    ' A giving-client ID above 0 marks a gift; the gift controls are then disabled
                    ' so the giver cannot be changed.
                    If DataGridView1.Item("clcheregala", e.RowIndex).Value > 0 Then
                        EnBorsello.regaloCheck.Checked = True
                        EnBorsello.ComboBox2.SelectedValue = DataGridView1.Item("clcheregala", e.RowIndex).Value
                    End If
                    EnBorsello.regaloGbox.Enabled = False
                    EnBorsello.regaloCheck.Enabled = False
                    ' The remaining fields are filled after ApriForm has been called for the form.
                    ApriForm(EnBorsello, Home)
                    EnBorsello.creaFattCheckBox.Visible = False
                    EnBorsello.creaFattCheckBox.Checked = False
                    EnBorsello.TextBox1.Text = DataGridView1.Item("Note", e.RowIndex).Value
                    EnBorsello.ComboBox1.SelectedValue = DataGridView1.Item("idCliente", e.RowIndex).Value
                    EnBorsello.PAgComboBox.SelectedItem = DataGridView1.Item("pagamento", e.RowIndex).Value
                    ' The receipts table is loaded once into a shared variable and reused by later
                    ' edits.
                    If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
                    ' Looks up non-deleted receipts linked to this purse; when several match, each
                    ' iteration overwrites the fields, so the last row wins.
                    Dim rw As DataRow() = _DtAcqPublic.Select("idBors='" & DataGridView1.Item("ID", e.RowIndex).Value & "' and DEL='False'")
                    For Each r As DataRow In rw
                        EnBorsello.idBolloTextBox.Text = r("idBollo")
                        EnBorsello.TextBox2.Text = r("nRicevuta")
                        EnBorsello.PAgComboBox.SelectedItem = r("Pagamento")
                        ' nRicevutaLoad is set only when the receipt number is numeric.
                        If Not IsDBNull(r("nRicevuta")) AndAlso IsNumeric(r("nRicevuta")) Then
                            EnBorsello.nRicevutaLoad = r("nRicevuta")
                        End If
                        ' With the invoice module active, the year's progressive table is searched
                        ' by receipt ID; if an invoice exists its number replaces the receipt
                        ' number, otherwise the number box is disabled.
                        If ModuloAccesso.LockPremium.moduloFattureAttive Then
                            Dim dt = New Acq().returndtProg(CDate(r("Data")).Year)
                            Dim rwF As DataRow() = dt.Select("idAcq='" & r("ID") & "'")
                            If rwF.Length > 0 Then
                                EnBorsello.GroupBox6.Text = "N° Fattura:"
                                EnBorsello.TextBox2.Text = rwF(0).Item("num")
                                EnBorsello.nRicevutaLoad = rwF(0).Item("num")
                            Else
                                EnBorsello.TextBox2.Enabled = False
                            End If
                        End If
                    Next
                    If Not IsDBNull(DataGridView1.Item("data", e.RowIndex).Value) Then EnBorsello.DateTimePicker1.Value = DataGridView1.Item("data", e.RowIndex).Value
                    EnBorsello.ComboBox1.Enabled = False
                End If
            End If

        ElseIf DataGridView1.Columns("dona").Index = e.ColumnIndex Then

            ' Gifting needs a positive residual on the selected purse.
            If DataGridView1.Item("amount", e.RowIndex).Value <= 0 Then
                MsgBox("Non è possibile effettuare l'operazione, l'importo residuo deve essere superiore a 0", MsgBoxStyle.Exclamation)

            Else
                If Not IsDBNull(DataGridView1.Item("idProBono", e.RowIndex).Value) AndAlso DataGridView1.Item("idProBono", e.RowIndex).Value > 0 Then
                    MsgBox("Impossibile regalare un borsellino virtuale generato dal fondo pro-bono", MsgBoxStyle.Exclamation)
                Else
                    Dim frm As New regalaBorsellino
                    With frm
                        .formChiamante = Me
                        .idBorsPadre = DataGridView1.Item("ID", e.RowIndex).Value
                        ' The spendable amount is the client's total remaining across purses,
                        ' computed by returnTotaleBorselliniRimanente, not just this row's
                        ' residual.
                        .importoSpendibile = New BorsellinoVirtuale().returnTotaleBorselliniRimanente(DataGridView1.Item("idCliente", e.RowIndex).Value)
                        .idClienteCheRegala = DataGridView1.Item("idCliente", e.RowIndex).Value
                        .ShowDialog()
                    End With

                End If
            End If

        ElseIf DataGridView1.Columns("proBonoCol").Index = e.ColumnIndex Then
            ' The dialog receives a purse freshly loaded by ID rather than the grid row values.
            Dim frm As New proBonoDialog
            Dim borsellno As New BorsellinoVirtuale
            borsellno.CaricaDati(DataGridView1.Item("ID", e.RowIndex).Value)
            frm.borsellinoStart = borsellno
            frm.FormStart = Me
            frm.ShowDialog()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New impBorsellinoVirtuale
        frm.FormChiamante = Me
        frm.ShowDialog()
    End Sub

    Friend Sub reloadGrid()
        ' Replacing _dtSource before Search makes the grid reflect the stored data while keeping
        ' the typed filters and checkbox state.
        _dtSource = New BorsellinoVirtuale().returnDTFormat
        Search()
    End Sub

    Private Sub proBonoButton_Click(sender As Object, e As EventArgs) Handles proBonoButton.Click
        Dim frm As New addBorsellinoProBono
        frm.formPadre = Me
        frm.ShowDialog()
    End Sub

    Private Sub movProBonoButton_Click(sender As Object, e As EventArgs) Handles movProBonoButton.Click
        ApriForm(movProBono, Home)
    End Sub
End Class
