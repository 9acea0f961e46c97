' Manages revenue, cost and financial accounts and exports VAT settlement reports to Excel. On
' load and after each insert, rename or delete, the three grids are rebuilt from Movimento with a
' balance per account and mirrored into three charts. generaLiquidazioneIvaDT reads sales from Acq
' for a date range, and correggiDtLiquidazione fixes each row's VAT rate from purchase lines held
' in shared cached tables. One export keeps the sale rows and inserts daily totals; the other
' writes only daily total blocks, then monthly blocks with carry-over and quarterly figures.
' Option Compare Text makes = and <> on strings ignore case in this class.
Option Compare Text
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing.Chart
Imports OfficeOpenXml.Style

Public Class PianoDeiConti
    Dim dtRicavi As New DataTable
    Dim dtCosti As New DataTable
    Dim dtCostiFinanziari As New DataTable
    ''' <summary>
    ''' Shared Movimento instance used for loading the lists and balances and for inserts and
    ''' renames; the delete handlers create their own instance instead.
    ''' </summary>
    Dim x As New Movimento
    ''' <summary>
    ''' The button columns are created once and reused across reloads. The revenue grid receives
    ''' these instances while the other two grids receive clones, because a DataGridViewColumn can
    ''' belong to only one grid at a time. Their Name values, Elimina and Modifica, are what the
    ''' click handlers and HideColumns look for.
    ''' </summary>
    Dim del As New DataGridViewButtonColumn With {.HeaderText = "", .Text = "Elimina", .FillWeight = 30, .Name = "Elimina", .UseColumnTextForButtonValue = True}
    Dim modifica As New DataGridViewButtonColumn With {.HeaderText = "", .Text = "Modifica", .FillWeight = 30, .Name = "Modifica", .UseColumnTextForButtonValue = True}
    ''' <summary>
    ''' Value passed as the cob argument when a financial account is created or renamed through
    ''' DialogoContoFin. Button3 resets it to 0 before showing the dialog, and it is read only after
    ''' the dialog returns OK; being Friend, it can be set from elsewhere in the assembly.
    ''' </summary>
    Friend cobDial As Integer = 0
    ''' <summary>
    ''' Runs on Load and is called again after each insert, rename and delete, so it must stay safe
    ''' to repeat: every Fill method clears its grid's columns first. The grids must be filled
    ''' before HideColumns, which addresses the Saldo column by name, and before scriviGrafici,
    ''' which reads the bound rows. A repeat run also puts the account-type combo back on its first
    ''' entry and reapplies the saved option values.
    ''' </summary>
    Friend Sub meLoad() Handles Me.Load
        FillRicavi()
        FillCosti()
        FillCostiFinanziari()
        HideColumns(CostiFinanziariGridView)
        HideColumns(CostiDataGrid)
        HideColumns(RicaviDataGrid)
        scriviGrafici(RicaviDataGrid, Chart1)
        scriviGrafici(CostiDataGrid, Chart2)
        scriviGrafici(CostiFinanziariGridView, Chart3)
        CheckBox1.Checked = pianoconticheck1
        CheckBox2.Checked = pianoconticheck2
        ' Only the value 2 selects RadioButton2; any other value leaves the radio buttons as they
        ' already are. salvaButton writes back 2 or 1 to match.
        If conteggioSaldi = 2 Then RadioButton2.Checked = True
        TipoDiContoCombo.SelectedIndex = 0
        visPrenCheck.Checked = pnPren
        ' The bookings checkbox is shown only when LockPremium.moduloFrienPay is set, the same
        ' condition under which FillCostiFinanziari adds the Prenotazioni row.
        visPrenCheck.Visible = LockPremium.moduloFrienPay
    End Sub
    ''' <summary>
    ''' Rebuilds a chart from a grid's rows: each row with a non-zero Saldo becomes its own series,
    ''' named after Testo and holding a single point. n counts the series actually added, because
    ''' zero rows are skipped: balances 100, 0, 50 give series 0 and 1, so indexing by row position
    ''' would address the wrong series.
    ''' </summary>
    Private Sub scriviGrafici(dgv As DataGridView, c As DataVisualization.Charting.Chart)
        c.Series.Clear()
        Dim n As Integer = 0
        For Each riga As DataGridViewRow In dgv.Rows
            If riga.Cells("Saldo").Value = 0 Then
            Else
                c.Series.Add(riga.Cells("Testo").Value)
                c.Series(n).Points.AddXY(riga.Cells("Testo").Value, riga.Cells("Saldo").Value)
                ' Both labels are cleared so the point carries no text of its own.
                c.Series(n).Points(0).AxisLabel = ""
                c.Series(n).Points(0).Label = ""
                n += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the revenue accounts and overwrites each row's Saldo with the balance from
    ''' ReturnSaldoDatoPianoDeiConti, called with 0 as second argument. The returned table must
    ''' already have writable ID and Saldo columns. Button columns are added after binding, so they
    ''' appear to the right of the data columns.
    ''' </summary>
    Private Sub FillRicavi()
        ' Clearing first removes the button columns added by the previous load; without it a
        ' reload would add the same column instance to this grid a second time.
        RicaviDataGrid.Columns.Clear()
        Dim dt As DataTable = x.ReturnDTPianoConti(Movimento.PianoConti.Ricavo)
        For Each riga As DataRow In dt.Rows
            riga("Saldo") = x.ReturnSaldoDatoPianoDeiConti(riga("ID"), 0)
        Next
        RicaviDataGrid.DataSource = dt
        RicaviDataGrid.Columns.Add(modifica)
        RicaviDataGrid.Columns.Add(del)
    End Sub
    Private Sub FillCosti()
        CostiDataGrid.Columns.Clear()
        Dim dt As DataTable = x.ReturnDTPianoConti(Movimento.PianoConti.Costo)
        For Each riga As DataRow In dt.Rows
            ' The returned balance is negated, so a returned -120 shows and charts as 120.
            riga("Saldo") = x.ReturnSaldoDatoPianoDeiConti(riga("ID"), 0) * -1
        Next
        CostiDataGrid.DataSource = dt
        ' Clones, because the original instances already belong to RicaviDataGrid.
        CostiDataGrid.Columns.Add(modifica.Clone)
        CostiDataGrid.Columns.Add(del.Clone)
    End Sub
    Private Sub FillCostiFinanziari()
        CostiFinanziariGridView.Columns.Clear()
        Dim dt As DataTable = x.ReturnDTPianoConti(Movimento.PianoConti.Conto_Finanziario)
        For Each riga As DataRow In dt.Rows
            ' Financial accounts take their balance from a separate method that receives only the
            ' account ID.
            riga("Saldo") = x.ReturnSaldoDatoPianoDeiContiFinanziari(riga("ID"))
        Next
        ' With LockPremium.moduloFrienPay set, an in-memory Prenotazioni row is appended with ID
        ' -1 and its balance from ReturnSaldoPrenotati. The values are positional, so they must
        ' follow the column order of the table ReturnDTPianoConti returns. The row exists only in
        ' this grid and its chart, not among the stored accounts.
        If LockPremium.moduloFrienPay Then
            dt.Rows.Add(-1, "Prenotazioni", 2, False, 0, New Movimento().ReturnSaldoPrenotati, False, 3, 0)
        End If
        CostiFinanziariGridView.DataSource = dt
        CostiFinanziariGridView.Columns.Add(modifica.Clone)
        CostiFinanziariGridView.Columns.Add(del.Clone)
    End Sub
    ''' <summary>
    ''' Shared insert path for the three add buttons. A value that is empty after trimming only
    ''' shows a warning; otherwise the account is inserted with the given type, attpass and cob and
    ''' the whole form is reloaded, so the new row and its chart series appear at once. attpass and
    ''' cob default to 0 for revenue and cost accounts.
    ''' </summary>
    Private Sub Inserisci(value As String, tipo As Movimento.PianoConti, Optional attpass As Integer = 0, Optional cob As Integer = 0)
        If Trim(value) = "" Then
            MsgBox("Occorre inserire prima il campo!", MsgBoxStyle.Exclamation)
        Else
            x.InsertPianoConti(value, tipo, attpass, cob)
            meLoad()
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Inserisci(TextBox1.Text, Movimento.PianoConti.Ricavo)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Inserisci(TextBox2.Text, Movimento.PianoConti.Costo)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim tipoPass As Integer = TipoDiContoCombo.SelectedIndex + 1 'indice combo e tipo di conto differiscono di 1
        ' Indices above 1, that is types 3 and up, need the DialogoContoFin confirmation: cobDial
        ' is zeroed first so a value left from an earlier dialog is not reused, and cancelling the
        ' dialog inserts nothing. The first two entries insert straight away with cob 0.
        If TipoDiContoCombo.SelectedIndex > 1 Then
            cobDial = 0
            Dim ris = DialogoContoFin.ShowDialog
            If ris = Windows.Forms.DialogResult.OK Then 'premuto Conferma
                Inserisci(TextBox3.Text, Movimento.PianoConti.Conto_Finanziario, tipoPass, cobDial)
            End If
        Else
            Inserisci(TextBox3.Text, Movimento.PianoConti.Conto_Finanziario, tipoPass)
        End If
    End Sub
    ''' <summary>
    ''' Keeps visible only Testo, Saldo and the two button columns, whatever else the bound table
    ''' contains. The grid must have a Saldo column when this runs, since it is addressed by name
    ''' without a check. Saldo gets fill weight 40 against the buttons' 30, and the format puts
    ''' SimboloValuta before two decimals, so with a symbol of € a balance of 12.5 shows as € 12.50.
    ''' </summary>
    Private Sub HideColumns(dgv As DataGridView)
        For Each colonna As DataGridViewColumn In dgv.Columns
            ' Each test reads as (Name = "X") = False, so a column is hidden only when its name
            ' matches none of the four; under Option Compare Text the match ignores case.
            If colonna.Name = "Testo" = False And colonna.Name = "Elimina" = False And colonna.Name = "Modifica" = False And colonna.Name = "Saldo" = False Then
                colonna.Visible = False
            End If
        Next
        dgv.Columns("Saldo").FillWeight = 40
        dgv.Columns("Saldo").DefaultCellStyle.Format = SimboloValuta & " 0.00"
        ' Leaves no row highlighted after the rebuild.
        dgv.ClearSelection()
    End Sub

    ''' <summary>
    ''' Reacts only to clicks in the Modifica or Elimina columns. Rows whose Modificabile cell is
    ''' False are refused before either action, so built-in accounts can be neither renamed nor
    ''' deleted here. A rename writes the new text with 0 as third argument and reloads; a delete
    ''' asks for Yes/No confirmation, deletes by ID through a fresh Movimento and reloads.
    ''' </summary>
    Private Sub RicaviDataGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles RicaviDataGrid.CellContentClick
        If RicaviDataGrid.Columns("Modifica").Index = e.ColumnIndex Or RicaviDataGrid.Columns("Elimina").Index = e.ColumnIndex Then
            If RicaviDataGrid.Item("Modificabile", e.RowIndex).Value = False Then
                MsgBox("Attenzione, non puoi eliminare i conti predefiniti", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If e.ColumnIndex = RicaviDataGrid.Columns("Modifica").Index Then
                Dim testo As String = InputBox("Inserisci il nuovo nome del conto:")
                ' InputBox returns an empty string when cancelled, so a cancel and a blank name
                ' both skip the update.
                If Not Trim(testo) = "" Then
                    x.UpdatePianoConti(RicaviDataGrid.Rows(e.RowIndex).Cells("ID").Value, testo, 0)
                    meLoad()
                End If
            ElseIf e.ColumnIndex = RicaviDataGrid.Columns("Elimina").Index Then
                Dim result = MsgBox("Vuoi davvero eliminare " & RicaviDataGrid.Rows(e.RowIndex).Cells("Testo").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If result = MsgBoxResult.Yes Then
                    Dim y As New Movimento
                    y.DeletePianoConti(RicaviDataGrid.Rows(e.RowIndex).Cells("ID").Value)
                    meLoad()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the revenue grid, applied to cost accounts.
    ''' </summary>
    Private Sub CostiDataGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles CostiDataGrid.CellContentClick
        If CostiDataGrid.Columns("Modifica").Index = e.ColumnIndex Or CostiDataGrid.Columns("Elimina").Index = e.ColumnIndex Then
            If CostiDataGrid.Item("Modificabile", e.RowIndex).Value = False Then
                MsgBox("Attenzione, non puoi eliminare i conti predefiniti", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If e.ColumnIndex = CostiDataGrid.Columns("Modifica").Index Then
                Dim testo As String = InputBox("Inserisci il nuovo nome del conto:")
                If Not Trim(testo) = "" Then
                    x.UpdatePianoConti(CostiDataGrid.Rows(e.RowIndex).Cells("ID").Value, testo, 0)
                    meLoad()
                End If
            ElseIf e.ColumnIndex = CostiDataGrid.Columns("Elimina").Index Then
                Dim result = MsgBox("Vuoi davvero eliminare " & CostiDataGrid.Rows(e.RowIndex).Cells("Testo").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If result = MsgBoxResult.Yes Then
                    Dim y As New Movimento
                    y.DeletePianoConti(CostiDataGrid.Rows(e.RowIndex).Cells("ID").Value)
                    meLoad()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as the other grids; the difference is in renaming. An account whose AttPass cell
    ''' is 3 is renamed only after DialogoContoFin returns OK, passing the current cobDial as third
    ''' argument; other accounts pass 0. meLoad runs after either path, including when the dialog is
    ''' cancelled and nothing was saved.
    ''' </summary>
    Private Sub CostiFinanziariGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles CostiFinanziariGridView.CellContentClick
        If CostiFinanziariGridView.Columns("Modifica").Index = e.ColumnIndex Or CostiFinanziariGridView.Columns("Elimina").Index = e.ColumnIndex Then
            If CostiFinanziariGridView.Item("Modificabile", e.RowIndex).Value = False Then
                MsgBox("Attenzione, non puoi eliminare i conti predefiniti", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If e.ColumnIndex = CostiFinanziariGridView.Columns("Modifica").Index Then
                Dim testo As String = InputBox("Inserisci il nuovo nome del conto:")
                If Not Trim(testo) = "" Then
                    If CostiFinanziariGridView.Rows(e.RowIndex).Cells("AttPass").Value = 3 Then

                        Dim ris = DialogoContoFin.ShowDialog
                        If ris = Windows.Forms.DialogResult.OK Then 'premuto Conferma
                            x.UpdatePianoConti(CostiFinanziariGridView.Rows(e.RowIndex).Cells("ID").Value, testo, cobDial)
                        End If
                    Else
                        x.UpdatePianoConti(CostiFinanziariGridView.Rows(e.RowIndex).Cells("ID").Value, testo, 0)
                    End If

                    meLoad()
                End If
            ElseIf e.ColumnIndex = CostiFinanziariGridView.Columns("Elimina").Index Then
                Dim result = MsgBox("Vuoi davvero eliminare " & CostiFinanziariGridView.Rows(e.RowIndex).Cells("Testo").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If result = MsgBoxResult.Yes Then
                    Dim y As New Movimento
                    y.DeletePianoConti(CostiFinanziariGridView.Rows(e.RowIndex).Cells("ID").Value)
                    meLoad()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only asks for confirmation; nothing is changed in this handler, and IniPrimaNota1 is opened
    ''' inside Home only after a Yes.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim r = MsgBox("Attenzione: procedendo verranno cancellati i dati della prima nota e reimportati dal software. Continuare?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If r = MsgBoxResult.Yes Then
            ApriForm(IniPrimaNota1, Home)
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checking CheckBox1 unchecks and locks CheckBox2; unchecking it unlocks CheckBox2 but leaves
    ''' it unchecked. The handler also runs when meLoad assigns a different value to
    ''' CheckBox1.Checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
        Else
            CheckBox2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the form's options: RadioButton2 maps to a balance mode of 2, anything else to 1, and
    ''' both checkbox states go to updatecheckpianoconti. The bookings setting is written only when
    ''' LockPremium.moduloFrienPay is set. Any exception goes to CatchError, so the success message
    ''' appears only when every write has returned.
    ''' </summary>
    Private Sub salvaButton_Click(sender As Object, e As EventArgs) Handles salvaButton.Click
        Try
            Dim conteggioSaldiTemp As Integer = 1
            If RadioButton2.Checked Then conteggioSaldiTemp = 2
            ' Each call gets its own new SqlCeConnection built from the shared connection string.
            updatecheckpianoconti(New SqlCeConnection(Conn.ConnectionString), CheckBox1.Checked, CheckBox2.Checked, conteggioSaldiTemp)
            If LockPremium.moduloFrienPay Then
                AggiornaImpostazioniPrenotatiPrimaNota(New SqlCeConnection(Conn.ConnectionString), visPrenCheck.Checked)
            End If
            MsgBox("Modifiche effettuate con successo!", vbInformation)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the VAT settlement table for d1 to d2 inclusive from Acq, left-joined to Cliente so
    ''' sales without a customer still appear. Deleted, provisional and Prenotazioni-paid rows are
    ''' excluded. Rows are sorted by date in the direction given by asc, newest first by default,
    ''' then by receipt number and ID descending. The raw result passes through
    ''' correggiDtLiquidazione before being returned.
    ''' </summary>
    Public Function generaLiquidazioneIvaDT(d1 As Date, d2 As Date, Optional asc As Boolean = False) As DataTable
        Dim dt As New DataTable
        Dim orientamento As String = "DESC"
        If asc = True Then orientamento = "ASC"
        Dim num_prodotti As String = " "
        ' Cassa and Banca come back as a -1 marker (cash, or debit and credit card) or 0;
        ' correggiDtLiquidazione swaps a -1 for the row's Lordo. With an empty idAcq, Versato is
        ' gross: Versato 122 at IVA 22 gives Netto 100, IVA 22, Lordo 122. Otherwise Totale is
        ' net: Totale 100 at IVA 22 gives Lordo 122 and IVA 22. CASE ... WHEN '' matches only an
        ' empty string, so a NULL idAcq takes the ELSE branch.
        Dim strsql As String = "SELECT Acq.Data, Acq.ID, CASE Acq.Pagamento WHEN 'Contanti' THEN CONVERT(MONEY,-1) ELSE CONVERT(MONEY,0) END AS Cassa, CASE Acq.Pagamento WHEN 'Bancomat' THEN CONVERT(MONEY,-1) WHEN 'Carta di credito' THEN CONVERT(MONEY,-1) ELSE CONVERT(MONEY,0) END AS Banca, Acq.nRicevuta, Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, CONVERT(NVARCHAR, Acq.BLOGtxt) AS Servizi, CASE Acq.idAcq WHEN '' THEN Acq.Versato / (1 + CONVERT(MONEY, Acq.IVA) / 100) ELSE Acq.Totale END AS Netto, CONVERT(NVARCHAR,Acq.IVA) AS Perc_IVA, CASE Acq.idAcq WHEN '' THEN Acq.Versato - Acq.Versato / (1 + CONVERT(MONEY, Acq.IVA) / 100) ELSE Acq.Totale * (1 + CONVERT(MONEY, Acq.IVA) / 100) - Acq.Totale END AS IVA,  CASE Acq.idAcq WHEN '' THEN Acq.Versato ELSE Acq.Totale * (1 + CONVERT(MONEY, Acq.IVA) / 100) END AS Lordo " &
        "FROM Acq LEFT OUTER JOIN Cliente ON Acq.ID_Cliente = Cliente.ID WHERE (Acq.DEL = 'False') AND (Acq.Data BETWEEN @d1 AND @d2) AND (Acq.Pagamento <> 'Prenotazioni') AND (Acq.Provvisorio='False')" & num_prodotti & " ORDER BY Data " & orientamento & ", nRicevuta DESC, ID DESC"
        Dim cmd As New SqlCeCommand(strsql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@d1", d1.Date) 'conversione necessaria perchè un datetime accetta anche gli orari
        ' The upper bound becomes 23:59:59 on d2's day, so sales timed during that whole day fall
        ' inside BETWEEN.
        cmd.Parameters.AddWithValue("@d2", New Date(d2.Year, d2.Month, d2.Day, 23, 59, 59))
        Try
            ' Conversion and rate correction share the Try: on failure CatchError receives the
            ' command and the method returns dt as it stands, possibly the empty table created at
            ' the top.
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
            correggiDtLiquidazione(dt)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Rewrites each sales row in place. The Acq cache is searched by the row's ID, and if that
    ''' sale carries a non-empty idAcq, the rate lookup uses that ID instead. When the derived rate
    ''' differs from the query's Perc_IVA, Netto and IVA are recalculated from Lordo; at the end the
    ''' rate becomes display text and the Cassa and Banca markers become amounts. The Perc_IVA text
    ''' set here is the key both exports group their totals by.
    ''' </summary>
    Private Sub correggiDtLiquidazione(ByRef dt As DataTable)
        For Each riga As DataRow In dt.Rows
            Dim idAcq As Integer = riga("ID")
            ' _DtAcqPublic is a shared cache, loaded on first need and reused afterwards;
            ' returnIvaAcq reads the same cache.
            If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
            Dim righeAcq As DataRow() = _DtAcqPublic.Select("ID='" & idAcq & "'")
            If righeAcq.Length > 0 Then
                If Not righeAcq(0)("idAcq") = "" Then
                    idAcq = righeAcq(0)("idAcq")
                End If
            End If
            ' returnIvaAcq applies the same idAcq lookup again to the ID it receives, so a
            ' redirected ID is itself looked up once more.
            Dim totIvaAcq = returnIvaAcq(idAcq)
            If Not riga("Perc_IVA").ToString = totIvaAcq Then
                riga("Perc_IVA") = totIvaAcq
                ' Mixed rates within one sale leave IVA and Netto empty; the export loops skip
                ' such values with IsDBNull.
                If totIvaAcq = "Non scomputabile" Then
                    riga("IVA") = DBNull.Value
                    riga("Netto") = DBNull.Value
                Else
                    ' Recomputed from gross: Lordo 110 at rate 10 gives Netto 100 and IVA 10.
                    riga("Netto") = riga("Lordo") / (1 + CDbl(totIvaAcq) / 100)
                    riga("IVA") = riga("Lordo") - riga("Netto")
                End If
            End If
            ' Numeric rates become text with a leading % and two decimals in the current culture,
            ' so 22 becomes %22.00 or %22,00; Non scomputabile stays as it is. The exports group
            ' and filter on this exact text.
            If IsNumeric(riga("Perc_IVA")) Then riga("Perc_IVA") = "%" & FormatNumber(riga("Perc_IVA"), 2)
            ' A -1 marker means the whole gross amount went through that channel: a cash sale of
            ' 122 ends with Cassa 122 and Banca 0.
            If riga("Cassa") = -1 Then riga("Cassa") = riga("Lordo")
            If riga("Banca") = -1 Then riga("Banca") = riga("Lordo")
        Next
    End Sub
    ''' <summary>
    ''' Returns a sale's VAT rate as text. After the same idAcq redirect as the caller, it reads the
    ''' purchase lines whose ID_Acq matches from the shared _DtAcquistiPublic cache. With lines, the
    ''' first line's PercIva is the result unless some line differs, in which case it is Non
    ''' scomputabile: rates 22, 22 give 22, while 22, 10 give Non scomputabile. With no lines it
    ''' falls back to the Acq row's IVA, and to 0 when the sale is not in the cache either.
    ''' </summary>
    Private Function returnIvaAcq(idAcq As Integer) As String
        ' The 0 is stored as the string "0", which is what the caller receives when neither lookup
        ' finds anything.
        Dim res As String = 0
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
        Dim righeAcq As DataRow() = _DtAcqPublic.Select("ID='" & idAcq & "'")
        If righeAcq.Length > 0 Then
            If Not righeAcq(0)("idAcq") = "" Then
                idAcq = righeAcq(0)("idAcq")
            End If
        End If
        ' Loaded once with the main argument and reused by later calls; like _DtAcqPublic, it is
        ' not refreshed in this method.
        If IsNothing(_DtAcquistiPublic) Then _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
        Dim righeAcquisti As DataRow() = _DtAcquistiPublic.Select("ID_Acq='" & idAcq & "'")
        If righeAcquisti.Length > 0 Then
            For Each riga As DataRow In righeAcquisti
                ' The first row seeds res, so every later row is compared with the first line's
                ' rate.
                If riga Is righeAcquisti(0) Then res = riga("PercIva")
                If Not riga("PercIva") = res Then
                    res = "Non scomputabile"
                    Exit For
                End If
            Next
        Else
            If Not righeAcq.Length = 0 Then
                res = righeAcq(0)("IVA")
            End If
        End If
        Return res
    End Function
    ''' <summary>
    ''' Exports the daily register: sale rows for the chosen range, newest first, with a total block
    ''' inserted after each day's rows. The captions set next replace the column names in the header
    ''' row that LoadFromDataTable writes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim dt = generaLiquidazioneIvaDT(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        dt.Columns("ID").Caption = "ID incasso"
        dt.Columns("nRicevuta").Caption = "N° ricevuta"
        dt.Columns("Perc_IVA").Caption = "Perc. IVA"
        Dim save As New SaveFileDialog()
        save.Filter = "Excel File (*.xlsx)|*.xlsx"
        save.FilterIndex = 1
        If (save.ShowDialog() = DialogResult.OK) Then
            Try
                ' Creates the new file. Note that if the file already exists, its data is deleted and we start over!
                Dim fi As New System.IO.FileInfo(save.FileName)
                If fi.Exists Then
                    fi.Delete()
                End If
                ' Create the workbook
                Using package As New ExcelPackage(fi)
                    ' Create the default worksheet 
                    Dim ws As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")
                    ws.PrinterSettings.Orientation = eOrientation.Landscape
                    ws.PrinterSettings.FitToWidth = 1
                    'conto il numero di colonne del datatable
                    Dim ColumnCount As Integer = dt.Columns.Count
                    ' The header goes to row 1 and sale rows start at row 2; the total blocks are
                    ' later pushed in between with InsertRow, which shifts the rows below them
                    ' down.
                    ws.Cells("A1").LoadFromDataTable(dt, True)  'caricamento dei dati nel foglio excel
                    ws.Cells.AutoFitColumns()  'autofit delle colonne nel foglio excel
                    Using headerRange As ExcelRange = ws.Cells(1, 1, 1, ColumnCount)
                        headerRange.Style.Font.Bold = True
                        headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                        headerRange.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.FromArgb(79, 129, 189))
                        headerRange.Style.Font.Color.SetColor(System.Drawing.Color.White)
                    End Using
                    Using dataRange As ExcelRange = ws.Cells(2, 1, dt.Rows.Count + 2, ColumnCount)
                        dataRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                        dataRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using
                    ' headers holds each distinct Perc_IVA text once, and dtPerIva gets one
                    ' accumulator row per rate in first-seen order; those rows are reused for
                    ' every day and zeroed after each block.
                    Dim headers As New Collection
                    Dim dtPerIva As New DataTable
                    dtPerIva.Columns.Add("iva", GetType(String))
                    dtPerIva.Columns.Add("totale", GetType(Decimal))
                    dtPerIva.Columns.Add("totiva", GetType(Decimal))
                    dtPerIva.Columns.Add("totnetto", GetType(Decimal))
                    dtPerIva.Columns.Add("totcassa", GetType(Decimal))
                    dtPerIva.Columns.Add("totbanca", GetType(Decimal))
                    For Each riga As DataRow In dt.Rows
                        If StampaAppuntamenti.IsInCollection(headers, riga("Perc_IVA")) = False Then
                            headers.Add(riga("Perc_IVA"))
                            dtPerIva.Rows.Add(riga("Perc_IVA"), 0, 0, 0, 0, 0)
                        End If
                    Next
                    ' ultimariga is kept one row below the last sale row processed, so a block
                    ' written there lands right after that day's rows. It starts at 2, the first
                    ' data row.
                    Dim vecchiaData As Object = Nothing
                    Dim ultimariga As Integer = 2
                    For Each riga As DataRow In dt.Rows
                        If vecchiaData Is Nothing Then vecchiaData = riga("Data")
                        ' A date change means the previous day, vecchiaData, is complete: its
                        ' totals are summed per rate from all of dt, written at ultimariga, and
                        ' vecchiaData moves to the new day. This grouping relies on the query
                        ' ordering by date, which keeps each day's rows together.
                        If CDate(riga("Data")).Date <> CDate(vecchiaData).Date Then
                            'raccolta dati
                            For Each r As DataRow In dtPerIva.Rows
                                ' Sums every row of this rate dated vecchiaData; empty IVA and
                                ' Netto from mixed-rate sales are left out of those two totals.
                                Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                For Each riga2 As DataRow In righe
                                    If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                    Else
                                        r("totale") += riga2("Lordo")
                                        If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                        If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                        If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                        If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")

                                    End If
                                Next
                            Next
                            ' The block takes one row per rate plus a Tot. lordo row.
                            scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, "", True)
                            vecchiaData = CDate(riga("Data")).Date

                            ' With k rates the cursor moves k here and 2 more below: k+1 for the
                            ' inserted block and 1 for the current sale row, now pushed under it.
                            ' Example with one rate and rows dated A, A, B: the cursor is 4 when B
                            ' arrives, the block fills rows 4 and 5, B's row moves to 6 and the
                            ' cursor becomes 7.
                            For Each r As DataRow In dtPerIva.Rows
                                r("totale") = 0
                                r("totiva") = 0
                                r("totnetto") = 0
                                r("totcassa") = 0
                                r("totbanca") = 0
                                ultimariga += 1
                            Next
                            ultimariga += 1
                            ultimariga += 1
                            ' When the day change happens on the last row, no later row will close
                            ' this final day, so its block is written here at once.
                            If dt.Rows.IndexOf(riga) = dt.Rows.Count - 1 Then
                                'raccolta dati 2
                                For Each r As DataRow In dtPerIva.Rows
                                    Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                    For Each riga2 As DataRow In righe
                                        If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                        Else
                                            r("totale") += riga2("Lordo")
                                            If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                            If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                            If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                            If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")
                                        End If
                                    Next
                                Next
                                scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, "", True)
                                vecchiaData = CDate(riga("Data")).Date

                                For Each r As DataRow In dtPerIva.Rows
                                    r("totale") = 0
                                    r("totiva") = 0
                                    r("totnetto") = 0
                                    r("totcassa") = 0
                                    r("totbanca") = 0
                                    ultimariga += 1
                                Next
                                ultimariga += 1
                                ultimariga += 1
                            End If
                        Else
                            ' Same day: the cursor just steps past this sale row.
                            ultimariga += 1
                            ' The last row closes the final day, since no later date change will
                            ' do it.
                            If dt.Rows.IndexOf(riga) = dt.Rows.Count - 1 Then
                                'raccolta dati 2
                                For Each r As DataRow In dtPerIva.Rows
                                    Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                    For Each riga2 As DataRow In righe
                                        If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                        Else
                                            r("totale") += riga2("Lordo")
                                            If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                            If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                            If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                            If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")
                                        End If
                                    Next
                                Next
                                scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, "", True)
                                vecchiaData = CDate(riga("Data")).Date

                                For Each r As DataRow In dtPerIva.Rows
                                    r("totale") = 0
                                    r("totiva") = 0
                                    r("totnetto") = 0
                                    r("totcassa") = 0
                                    r("totbanca") = 0
                                    ultimariga += 1
                                Next
                                ultimariga += 1
                                ultimariga += 1
                            End If
                        End If
                    Next
                    'format colonna specifico
                    ws.Column(1).Style.Numberformat.Format = "dd-mm-yyyy"
                    ' Columns 3, 4, 8, 10 and 11 get a fixed € currency format, independent of
                    ' SimboloValuta; with the eleven columns the query selects these are Cassa,
                    ' Banca, Netto, IVA and Lordo.
                    ws.Column(3).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(4).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(8).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(10).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(11).Style.Numberformat.Format = "€#,##0.00"
                    ' Fitted again after the totals and formats are in place, so widths follow the
                    ' final content.
                    ws.Cells.AutoFitColumns()
                    ws.Column(5).Style.WrapText = True
                    ' FitToHeight 0 leaves the page count free while FitToWidth 1 keeps all
                    ' columns within one page width.
                    ws.PrinterSettings.FitToPage = True
                    ws.PrinterSettings.FitToHeight = 0
                    ws.PrinterSettings.FitToWidth = 1
                    ' Save the new workbook.
                    package.Save()
                End Using
                'mostra se aprire il file creato
                Dim risposta = MsgBox($"File Excel ""{fi.Name}"" generato con successo. Vuoi aprirlo ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
                If risposta = MsgBoxResult.Yes Then
                    ' Opens the file with the program associated with .xlsx.
                    System.Diagnostics.Process.Start(fi.FullName)
                End If
            Catch ex As Exception
                MsgBox("Failed to export to Excel. Original error: " + ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Scrive il totale per ogni aliquota iva PER IL GIORNO SELEZIONATO.
    ''' </summary>
    ''' <param name="PercIvaTable">Datatable contenente i dati</param>
    ''' <param name="_countcol">Numero delle colonne del datasource vuoto preso come riferimento di larghezza tabella</param>
    ''' <param name="indexRif">Cursore sulla prossima riga libera</param>
    ''' <param name="ws">Sheet di riferimento</param>
    Private Sub scriviTotaliGiornalieri(ByRef PercIvaTable As DataTable, _countcol As Integer, indexRif As Integer, ByRef ws As ExcelWorksheet, Optional dataDaInserire As String = "", Optional totalelordoaggiuntivo As Boolean = False)
        Dim c As Integer = 0
        For Each p As DataRow In PercIvaTable.Rows
            ws.InsertRow(indexRif, 1)
            If c = 0 Then
                If Not dataDaInserire = "" Then ws.Cells(indexRif, 1).Value = dataDaInserire
                ws.Cells(indexRif, 2).Value = "Totale:"
                ws.Cells(indexRif, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                ws.Cells(indexRif, 2).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 2).Style.Font.Bold = True
                'scrittura su cella box cassa banca
                Dim totC As Decimal = 0, totB As Decimal = 0
                For Each dr As DataRow In PercIvaTable.Rows
                    totC += dr("totcassa")
                    totB += dr("totbanca")
                Next
                ws.Cells(indexRif, 3).Value = totC
                ws.Cells(indexRif, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 4).Value = totB
                ws.Cells(indexRif, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 5).Value = "C. + B. :"
                ws.Cells(indexRif, 5).Style.Font.Bold = True
                ws.Cells(indexRif, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 5).Style.Fill.PatternType = ExcelFillStyle.Solid
                ws.Cells(indexRif, 5).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
                ' Written as text, not a number, so the cell shows SimboloValuta and the culture's
                ' decimal separator: cash 122 and bank 110 give the symbol followed by 232.00 or
                ' 232,00.
                ws.Cells(indexRif, 6).Value = SimboloValuta & FormatNumber(totB + totC, 2)
                ws.Cells(indexRif, 6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 6).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                ws.Cells(indexRif, 6).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
                c += 1
            End If

            ws.Cells(indexRif, _countcol - 4).Value = "Totale (" & p("iva") & "):"
            ws.Cells(indexRif, _countcol).Value = p("totale")
            ws.Cells(indexRif, _countcol - 1).Value = p("totiva")
            ws.Cells(indexRif, _countcol - 3).Value = p("totnetto")
            ws.Cells(indexRif, _countcol - 4).Style.Font.Bold = True
            ws.Cells(indexRif, _countcol - 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol - 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol - 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 1).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol).Style.VerticalAlignment = ExcelVerticalAlignment.Center

            indexRif += 1
        Next
        ' Tot. lordo sums totale across rates: 122 and 110 give 232.
        Dim totalelordo As Decimal = 0
        For Each p As DataRow In PercIvaTable.Rows
            totalelordo += p("totale")
        Next
        ws.InsertRow(indexRif, 1)
        ws.Cells(indexRif, _countcol).Value = totalelordo
        ws.Cells(indexRif, _countcol - 1).Value = "Tot. lordo:"
        ws.Cells(indexRif, _countcol - 1).Style.Font.Bold = True
        ws.Cells(indexRif, _countcol - 1).Style.Fill.PatternType = ExcelFillStyle.Solid
        ws.Cells(indexRif, _countcol - 1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
        ws.Cells(indexRif, _countcol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, _countcol).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        ws.Cells(indexRif, _countcol).Style.Fill.PatternType = ExcelFillStyle.Solid
        ws.Cells(indexRif, _countcol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)

    End Sub
    ''' <summary>
    ''' Returns the first row, scanning down from 1, whose columns 2 and 7 read as empty and whose
    ''' column 10 is Nothing or empty text; in these VB comparisons Nothing equals "". If a
    ''' comparison throws, CatchError reports it and the result is 0.
    ''' </summary>
    Private Function GetLastRow(ws As ExcelWorksheet) As Integer
        Dim lastRow As Integer
        Dim row As Integer = 1
        Try
            While ws.Cells(row, 7).Value <> "" Or ws.Cells(row, 2).Value <> "" Or Not IsNothing(ws.Cells(row, 10).Value) AndAlso ws.Cells(row, 10).Value.ToString <> ""
                row += 1
            End While
            lastRow = row
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return lastRow
    End Function
    ''' <summary>
    ''' Scrive il totale per ogni aliquota iva PER IL MESE SELEZIONATO.
    ''' </summary>
    ''' <param name="PercIvaTable">Datatable contenente i dati</param>
    ''' <param name="_countcol">Numero delle colonne del datasource vuoto preso come riferimento di larghezza tabella</param>
    ''' <param name="indexRif">Cursore sulla prossima riga libera</param>
    ''' <param name="ws">Sheet di riferimento</param>
    Private Sub scriviTotaliMensili(ByRef PercIvaTable As DataTable, _countcol As Integer, indexRif As Integer, ByRef ws As ExcelWorksheet, dtCumulativo As DataTable, ByRef counterMesi As Integer, Optional dataDaInserire As String = "", Optional ultimoMese As Boolean = False)
        Dim c As Integer = 0
        For Each p As DataRow In PercIvaTable.Rows
            ' GetLastRow bounds the scan, and the loop runs one row past it so a blank row after
            ' the content can be reached.
            Dim lastRow As Integer = GetLastRow(ws)
            'controllo se la end cell == to il mese che sto scrivendo se si aumento la row index, altrimenti vado a capo
            Dim numrowlast As Integer = lastRow + 1
            Dim found As Boolean = False
            For i As Integer = 1 To numrowlast
                If IsDate(ws.Cells(i, 1).Value) Then
                    Dim curDate As Date = ws.Cells(i, 1).Value
                    ' IsDate also accepts the short-date strings scriviTotaliGiornalieri wrote in
                    ' column 1, so the daily blocks take part in this month match.
                    If curDate.Month.ToString = dataDaInserire.Split(".")(0) Then
                        found = True
                    ElseIf Not curDate.Month.ToString = dataDaInserire.Split(".")(0) And found = True Then
                        indexRif = i
                        Exit For
                    End If
                Else
                    ' A row counts as blank when columns 1, 2 and 7 equal "" (Nothing included)
                    ' and column 10 is Nothing or empty text.
                    If ws.Cells(i, 1).Value = "" And ws.Cells(i, 7).Value = "" And ws.Cells(i, 2).Value = "" Then
                        If Not IsNothing(ws.Cells(i, 10).Value) Then
                            If ws.Cells(i, 10).Value.ToString = "" Then
                                indexRif = i
                                Exit For
                            End If
                        Else
                            indexRif = i
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Because the scan runs again before each insert, every rate row's position accounts
            ' for the rows already inserted.
            ws.InsertRow(indexRif, 1)
            If c = 0 Then
                If Not dataDaInserire = "" Then
                    ws.Cells(indexRif, 1).Value = dataDaInserire
                    ws.Cells(indexRif, 1).Style.Font.Bold = True
                    ws.Cells(indexRif, 1).Style.Font.Color.SetColor(System.Drawing.Color.White)
                    ws.Cells(indexRif, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    ws.Cells(indexRif, 1).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                End If
                ' MonthName turns the month part into the month's name in the current culture; the
                ' Split requires a dot in dataDaInserire.
                ws.Cells(indexRif, 2).Value = "Totale " & MonthName(dataDaInserire.Split(".")(0), False) & ":"
                ws.Cells(indexRif, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                ws.Cells(indexRif, 2).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 2).Style.Font.Bold = True
                'scrittura su cella box cassa banca
                Dim totC As Decimal = 0, totB As Decimal = 0
                For Each dr As DataRow In PercIvaTable.Rows
                    totC += dr("totcassa")
                    totB += dr("totbanca")
                Next
                ws.Cells(indexRif, 3).Value = totC
                ws.Cells(indexRif, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 4).Value = totB
                ws.Cells(indexRif, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 5).Value = "C. + B. :"
                ws.Cells(indexRif, 5).Style.Font.Bold = True
                ws.Cells(indexRif, 5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 5).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 5).Style.Fill.PatternType = ExcelFillStyle.Solid
                ws.Cells(indexRif, 5).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
                ws.Cells(indexRif, 6).Value = SimboloValuta & FormatNumber(totB + totC, 2)
                ws.Cells(indexRif, 6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Cells(indexRif, 6).Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ws.Cells(indexRif, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                ws.Cells(indexRif, 6).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
                c += 1
            End If
            ws.Cells(indexRif, _countcol - 4).Value = "Totale (" & p("iva") & "):"
            ws.Cells(indexRif, _countcol).Value = p("totale")
            ws.Cells(indexRif, _countcol - 1).Value = p("totiva")
            ws.Cells(indexRif, _countcol - 3).Value = p("totnetto")
            ws.Cells(indexRif, _countcol - 4).Style.Font.Bold = True
            ws.Cells(indexRif, _countcol - 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol - 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol - 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol - 1).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            ws.Cells(indexRif, _countcol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, _countcol).Style.VerticalAlignment = ExcelVerticalAlignment.Center

            indexRif += 1
        Next
        ' The rate rows are followed, in order, by Tot. lordo, the carry-over of cash and bank
        ' from earlier months, the running general total, a quarterly row every third month, and
        ' after the last month the rate totals for the whole period.
        Dim totalelordo As Decimal = 0
        For Each p As DataRow In PercIvaTable.Rows
            totalelordo += p("totale")
        Next
        ws.InsertRow(indexRif, 1)
        ws.Cells(indexRif, _countcol).Value = totalelordo
        ws.Cells(indexRif, _countcol - 1).Value = "Tot. lordo:"
        ws.Cells(indexRif, _countcol - 1).Style.Font.Bold = True
        ws.Cells(indexRif, _countcol - 1).Style.Fill.PatternType = ExcelFillStyle.Solid
        ws.Cells(indexRif, _countcol - 1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
        ws.Cells(indexRif, _countcol).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, _countcol).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        ws.Cells(indexRif, _countcol).Style.Fill.PatternType = ExcelFillStyle.Solid
        ws.Cells(indexRif, _countcol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Yellow)
        indexRif += 1
        ws.InsertRow(indexRif, 1)
        'TOTALE MESE PRECEDENTE---------------------------------------------------------------
        ws.Cells(indexRif, 2).Value = "Riporto mese precedente:"
        ' Month number of the current block, parsed from the text before the dot.
        Dim mese As Integer = CInt(dataDaInserire.Split(".")(0))
        Dim totmeseSelezionato As DataRow() = dtCumulativo.Select("mese='" & (mese - 1) & "." & dataDaInserire.Split(".")(1) & "'")
        Dim _totalc As Decimal = 0, _totalb As Decimal = 0
        ' The carry-over sums cash and bank over every dtCumulativo row from an earlier month
        ' number. Comparing months alone is enough because stampaLibroButton refuses ranges that
        ' span two years. Example: January cash 100 and February cash 50 give, on the March block,
        ' a carry-over of 150.
        For Each righeMese As DataRow In dtCumulativo.Rows
            If CInt(CStr(righeMese("mese")).Split(".")(0)) < CInt(dataDaInserire.Split(".")(0)) Then
                _totalc += righeMese("totcassa")
                _totalb += righeMese("totbanca")
            End If
        Next
        ws.Cells(indexRif, 3).Value = _totalc
        ws.Cells(indexRif, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        ws.Cells(indexRif, 4).Value = _totalb
        ws.Cells(indexRif, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        indexRif += 1
        'PARZIALE---------------------------------------------------------------------------
        ws.InsertRow(indexRif, 1)
        ' The general total adds this month's rows, already copied into dtCumulativo by the
        ' caller, to the carry-over: with January 100 and February 50, February's block shows
        ' carry-over 100 and general total 150.
        ws.Cells(indexRif, 2).Value = "Totale generale:"
        Dim totmeseSelezionato2 As DataRow() = dtCumulativo.Select("mese='" & (mese) & "." & dataDaInserire.Split(".")(1) & "'") 'stampo solo mese selezionato e incluso
        Dim _totalc2 As Decimal = 0, _totalb2 As Decimal = 0
        For Each righeMese In totmeseSelezionato2
            _totalc2 += righeMese("totcassa")
            _totalb2 += righeMese("totbanca")
        Next
        ws.Cells(indexRif, 3).Value = _totalc + _totalc2
        ws.Cells(indexRif, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        ws.Cells(indexRif, 4).Value = _totalb + _totalb2
        ws.Cells(indexRif, 4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
        ws.Cells(indexRif, 4).Style.VerticalAlignment = ExcelVerticalAlignment.Center
        ' counterMesi is incremented by the caller before each call and reset here through ByRef,
        ' so this row follows every third month counted from the first month exported, not
        ' calendar quarters. Its value is the running cash plus bank total, the same figures as
        ' the general total row added together.
        If counterMesi = 3 Then
            indexRif += 1
            ws.InsertRow(indexRif, 1)
            ws.Cells(indexRif, 2).Value = "Totale (Trimestre):"
            ws.Cells(indexRif, 3).Value = _totalb + _totalb2 + _totalc + _totalc2
            ws.Cells(indexRif, 3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Cells(indexRif, 3).Style.VerticalAlignment = ExcelVerticalAlignment.Center
            counterMesi = 0
        End If
        'stampa totale IVA cumulativo periodo selezionato
        If ultimoMese Then
            ' After the last month, one heading row is inserted; then, for each rate, the period
            ' totals of gross, VAT and net summed over dtCumulativo by generaTotaleIva are written
            ' on the rows that follow, in the same columns as the rate rows.
            indexRif += 1
            ws.InsertRow(indexRif, 1)
            ws.Cells(indexRif, 7).Value = "IVA GENERALE PERIODO SELEZIONATO"
            ws.Cells(indexRif, 7).Style.Font.Bold = True
            For Each IvaDistinta As DataRow In PercIvaTable.Rows
                indexRif += 1
                ws.Cells(indexRif, 7).Value = "Totale (" & IvaDistinta("iva") & "):"
                ws.Cells(indexRif, 7).Style.Font.Bold = True
                ws.Cells(indexRif, _countcol).Value = generaTotaleIva(dtCumulativo, IvaDistinta("iva"), "totale")
                ws.Cells(indexRif, _countcol - 1).Value = generaTotaleIva(dtCumulativo, IvaDistinta("iva"), "totiva")
                ws.Cells(indexRif, _countcol - 3).Value = generaTotaleIva(dtCumulativo, IvaDistinta("iva"), "totnetto")
            Next
        End If

    End Sub
    ''' <summary>
    ''' Exports the VAT book for one calendar year: only the header row and total blocks are
    ''' written, one block per day in ascending date order, followed by the monthly blocks. Each
    ''' day's per-rate totals are also copied, tagged with their month, into dtPerMese, which feeds
    ''' the monthly part.
    ''' </summary>
    Private Sub stampaLibroButton_Click(sender As Object, e As EventArgs) Handles stampaLibroButton.Click
        ' The monthly grouping and the carry-over compare month numbers only, so a range spanning
        ' two years would mix months from different years; such ranges are refused here.
        If Not DateTimePicker3.Value.Year = DateTimePicker4.Value.Year Then
            MsgBox("Attenzione: l'anno non può essere differente nell'intervallo di date scelto", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim dt = generaLiquidazioneIvaDT(DateTimePicker3.Value.Date, DateTimePicker4.Value.Date, True) 'asc=true così le date sono ordinate dalla più vecchia
        dt.Columns("ID").Caption = "ID incasso"
        dt.Columns("nRicevuta").Caption = "N° ricevuta"
        dt.Columns("Perc_IVA").Caption = "Perc. IVA"
        Dim save As New SaveFileDialog()
        save.Filter = "Excel File (*.xlsx)|*.xlsx"
        save.FilterIndex = 1
        If (save.ShowDialog() = DialogResult.OK) Then
            Try
                ' Creates the new file. Note that if the file already exists, its data is deleted and we start over!
                Dim fi As New System.IO.FileInfo(save.FileName)
                If fi.Exists Then
                    fi.Delete()
                End If
                ' Create the workbook
                Using package As New ExcelPackage(fi)
                    ' Create the default worksheet 
                    Dim ws As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")
                    ws.PrinterSettings.Orientation = eOrientation.Landscape
                    ws.PrinterSettings.FitToWidth = 1
                    'conto il numero di colonne del datatable
                    Dim ColumnCount As Integer = dt.Columns.Count
                    ' The clone has the columns and captions but no rows, so the sheet gets only
                    ' the header; sale rows never appear in this export.
                    Dim ExcelReadyDataSource As DataTable = dt.Clone() 'clono la struttura del datatable originale
                    ws.Cells("A1").LoadFromDataTable(ExcelReadyDataSource, True)  'caricamento delle intestazioni nel foglio excel
                    ws.Cells.AutoFitColumns()  'autofit delle colonne nel foglio excel
                    Using headerRange As ExcelRange = ws.Cells(1, 1, 1, ColumnCount)
                        headerRange.Style.Font.Bold = True
                        headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                        headerRange.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.FromArgb(79, 129, 189))
                        headerRange.Style.Font.Color.SetColor(System.Drawing.Color.White)
                    End Using
                    Using dataRange As ExcelRange = ws.Cells(2, 1, dt.Rows.Count + 2, ColumnCount)
                        dataRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                        dataRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    End Using
                    Dim headers As New Collection
                    Dim dtPerIva As New DataTable
                    dtPerIva.Columns.Add("iva", GetType(String))
                    dtPerIva.Columns.Add("totale", GetType(Decimal))
                    dtPerIva.Columns.Add("totiva", GetType(Decimal))
                    dtPerIva.Columns.Add("totnetto", GetType(Decimal))
                    dtPerIva.Columns.Add("totcassa", GetType(Decimal))
                    dtPerIva.Columns.Add("totbanca", GetType(Decimal))
                    dtPerIva.Columns.Add("mese", GetType(String)) 'utilizzo la colonna per tenermi il numero del mese usato successivamente
                    ' dtPerMese shares dtPerIva's seven columns and collects one row per rate per
                    ' day.
                    Dim dtPerMese As DataTable = dtPerIva.Clone
                    For Each riga As DataRow In dt.Rows
                        If StampaAppuntamenti.IsInCollection(headers, riga("Perc_IVA")) = False Then
                            headers.Add(riga("Perc_IVA"))
                            ' Six values for seven columns: mese stays empty here and is set just
                            ' before each copy.
                            dtPerIva.Rows.Add(riga("Perc_IVA"), 0, 0, 0, 0, 0)
                        End If
                    Next
                    Dim vecchiaData As Object = Nothing
                    ' Starts at 2, right under the header; since no sale rows are written, each
                    ' block follows the previous one directly.
                    Dim ultimariga As Integer = 2
                    For Each riga As DataRow In dt.Rows
                        If vecchiaData Is Nothing Then vecchiaData = riga("Data")
                        If CDate(riga("Data")).Date <> CDate(vecchiaData).Date Then
                            'raccolta dati
                            For Each r As DataRow In dtPerIva.Rows
                                Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                For Each riga2 As DataRow In righe
                                    If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                    Else
                                        r("totale") += riga2("Lordo")
                                        If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                        If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                        If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                        If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")

                                    End If
                                Next
                                ' Tags the totals with the month number and year joined by a dot,
                                ' read late-bound from the boxed date; a day in March gives a
                                ' value starting with 3 and a dot.
                                r("mese") = vecchiaData.month & "." & vecchiaData.year
                                ' ImportRow copies the values, so zeroing dtPerIva afterwards
                                ' leaves the copy untouched.
                                dtPerMese.ImportRow(r)
                            Next
                            ' The day's short-date string goes into column 1 of the block's first
                            ' row.
                            scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, CDate(vecchiaData).ToShortDateString)
                            vecchiaData = CDate(riga("Data")).Date

                            For Each r As DataRow In dtPerIva.Rows
                                r("totale") = 0
                                r("totiva") = 0
                                r("totnetto") = 0
                                r("totcassa") = 0
                                r("totbanca") = 0
                                ultimariga += 1
                            Next
                            ' k rate rows plus Tot. lordo: the cursor moves k+1, with no extra
                            ' step because there is no sale row to skip.
                            ultimariga += 1
                            If dt.Rows.IndexOf(riga) = dt.Rows.Count - 1 Then
                                'raccolta dati 2
                                For Each r As DataRow In dtPerIva.Rows
                                    Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                    For Each riga2 As DataRow In righe
                                        If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                        Else
                                            r("totale") += riga2("Lordo")
                                            If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                            If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                            If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                            If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")
                                        End If
                                    Next
                                    r("mese") = vecchiaData.month & "." & vecchiaData.year
                                    dtPerMese.ImportRow(r)
                                Next
                                scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, CDate(vecchiaData).ToShortDateString)
                                vecchiaData = CDate(riga("Data")).Date

                                For Each r As DataRow In dtPerIva.Rows
                                    r("totale") = 0
                                    r("totiva") = 0
                                    r("totnetto") = 0
                                    r("totcassa") = 0
                                    r("totbanca") = 0
                                    ultimariga += 1
                                Next
                                ultimariga += 1
                            End If
                        Else
                            ' Same-day rows do not move the cursor here, as none of them is on the
                            ' sheet.
                            If dt.Rows.IndexOf(riga) = dt.Rows.Count - 1 Then
                                'raccolta dati 2
                                For Each r As DataRow In dtPerIva.Rows
                                    Dim righe = dt.Select("Perc_IVA='" & r("iva") & "'")
                                    For Each riga2 As DataRow In righe
                                        If CDate(riga2("Data")).Date <> CDate(vecchiaData).Date Then
                                        Else
                                            r("totale") += riga2("Lordo")
                                            If Not IsDBNull(riga2("IVA")) Then r("totiva") += riga2("IVA")
                                            If Not IsDBNull(riga2("Netto")) Then r("totnetto") += riga2("Netto")
                                            If Not IsDBNull(riga2("Cassa")) Then r("totcassa") += riga2("Cassa")
                                            If Not IsDBNull(riga2("Banca")) Then r("totbanca") += riga2("Banca")
                                        End If
                                    Next
                                    r("mese") = vecchiaData.month & "." & vecchiaData.year
                                    dtPerMese.ImportRow(r)
                                Next
                                scriviTotaliGiornalieri(dtPerIva, ColumnCount, ultimariga, ws, CDate(vecchiaData).ToShortDateString)
                                vecchiaData = CDate(riga("Data")).Date

                                For Each r As DataRow In dtPerIva.Rows
                                    r("totale") = 0
                                    r("totiva") = 0
                                    r("totnetto") = 0
                                    r("totcassa") = 0
                                    r("totbanca") = 0
                                    ultimariga += 1
                                Next
                                ultimariga += 1
                            End If
                        End If
                    Next
                    '-----------------------------------------------------------------------------------------------------------------
                    'STAMPA DELLA SECONDA TABELLA CON I TOTALI MENSILI
                    'utilizzare la stessa pagina_______________________________________________________
                    Dim dtPerMeseAcq As DataTable = dtPerMese.Clone
                    ' dtPerMeseAcq holds the current month's per-rate totals and is cleared after
                    ' each month; dtPerMeseAcq2 keeps every month's rows and serves as the
                    ' cumulative source for carry-overs and period totals.
                    Dim dtPerMeseAcq2 As DataTable = dtPerMeseAcq.Clone 'contiene anche i totali mensili parziali
                    Dim counterMesi As Integer = 0
                    Dim mese As String = ""
                    For Each riga As DataRow In dtPerMese.Rows
                        ' dtPerMese is in date order, so each month's rows are contiguous; the
                        ' first row of each month starts a block and the rest are skipped.
                        If Not mese = riga("mese") Then
                            mese = riga("mese")
                        Else
                            Continue For 'va al record seguente
                        End If
                        'genero i totali per iva mensili
                        For Each iva As String In headers
                            ' One row per rate for this month, filled by summing that month's
                            ' daily rows of the same rate; a rate with no sales in the month stays
                            ' at zero. The finished row is copied into the cumulative table.
                            dtPerMeseAcq.Rows.Add(iva, 0, 0, 0, 0, 0, mese)
                            Dim righe = dtPerMese.Select("mese='" & mese & "' and iva='" & iva & "'")
                            For Each rigatrovata In righe
                                dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1)("totale") += rigatrovata("totale")
                                dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1)("totiva") += rigatrovata("totiva")
                                dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1)("totnetto") += rigatrovata("totnetto")
                                dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1)("totcassa") += rigatrovata("totcassa")
                                dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1)("totbanca") += rigatrovata("totbanca")
                            Next
                            dtPerMeseAcq2.ImportRow(dtPerMeseAcq.Rows(dtPerMeseAcq.Rows.Count - 1))

                        Next
                        'scrivi intestazioni per iva
                        Dim isUltimoMese As Boolean = False
                        ' The month is the last one when it matches the month of dtPerMese's final
                        ' row.
                        If riga("mese") = dtPerMese.Rows(dtPerMese.Rows.Count - 1)("mese") Then isUltimoMese = True
                        counterMesi += 1
                        scriviTotaliMensili(dtPerMeseAcq, ColumnCount, ultimariga, ws, dtPerMeseAcq2, counterMesi, mese, isUltimoMese) 'counterMesi = per sapere quando riportare il valore cumulativo totale
                        ' Emptied so the next month starts from fresh rows.
                        dtPerMeseAcq.Rows.Clear()

                    Next
                    'format colonna specifico
                    ws.Column(1).Style.Numberformat.Format = "dd-mm-yyyy"
                    ws.Column(3).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(4).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(8).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(10).Style.Numberformat.Format = "€#,##0.00"
                    ws.Column(11).Style.Numberformat.Format = "€#,##0.00"
                    ws.Cells.AutoFitColumns()
                    ws.Column(5).Style.WrapText = True
                    ws.PrinterSettings.FitToPage = True
                    ws.PrinterSettings.FitToHeight = 0
                    ws.PrinterSettings.FitToWidth = 1
                    ' Save the new workbook.
                    package.Save()
                End Using
                'mostra se aprire il file creato
                Dim risposta = MsgBox($"File Excel ""{fi.Name}"" generato con successo. Vuoi aprirlo ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
                If risposta = MsgBoxResult.Yes Then
                    System.Diagnostics.Process.Start(fi.FullName)
                End If
            Catch ex As Exception
                MsgBox("Failed to export to Excel. Original error: " + ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sums the named column over the rows whose iva text matches: two months of totiva 22 and 11
    ''' at the same rate give 33. With no matching rows the result is 0.
    ''' </summary>
    Private Function generaTotaleIva(dt As DataTable, iva As String, nomecampo As String) As Decimal
        Dim res As Decimal
        res = 0
        Dim righefiltrate = dt.Select("iva='" & iva & "'")
        For Each riga In righefiltrate
            res += riga(nomecampo)
        Next
        Return res
    End Function
End Class
