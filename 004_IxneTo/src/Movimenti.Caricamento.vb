' Loads, filters and shows the form's movement list, and the balance totals under it.
' Movimenti_Load turns the filter combo, amount boxes and account check boxes into an SQL
' condition string and passes it, with optional dates, to _m.ReturnDT. It then patches payment and
' receipt fields, filters receipt numbers in memory, binds and formats the grid, and calls
' scriviSaldi. CaricaGriglia maps the two date pickers onto the load's optional parameters, but
' acts only once _loadf has been set at the end of a completed load. Option Compare Text makes the
' string comparisons below, such as the "C"/"B" tests, case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.Math

Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Either date may be Nothing. Every clause added to WhereStm opens with " AND ". The sub exits
    ''' without touching the grid when an amount or receipt field holds non-numeric text.
    ''' </summary>
    Friend Sub Movimenti_Load(Optional _data1 As Date? = Nothing, Optional _data2 As Date? = Nothing)

        Dim WhereStm As String = ""

        ' These flags later decide whether the cash, bank and bookings balance columns are shown.
        ' A filter narrowed to one account hides the balances of the others.
        Dim CassaValid As Boolean = True
        Dim BancaValid As Boolean = True
        Dim PrenotazioniValid As Boolean = True

        ' WhereStm is still empty here, so += and = give the same result in these branches. CoB
        ' '1' goes with the cash flag and CoB '2' with the bank flag, as in the index 5 and 6
        ' branches.
        If Me.ComboBox1.SelectedIndex = 1 Then
            WhereStm += " AND Movimento.Movimento='1' AND Movimento.CoB = '2' AND Uscita = 0 "
            CassaValid = False
            PrenotazioniValid = False
        ElseIf Me.ComboBox1.SelectedIndex = 2 Then
            WhereStm += " AND Movimento.Movimento='1' AND Movimento.CoB = '1' AND (Movimento.Entrata > 0) AND Uscita = 0 "
            BancaValid = False
            PrenotazioniValid = False
        ElseIf Me.ComboBox1.SelectedIndex = 3 Then
            WhereStm = " AND Movimento.Movimento='1' AND Movimento.idIncasso <> 0 AND (Movimento.Entrata > 0) AND Uscita = 0 "
        ElseIf Me.ComboBox1.SelectedIndex = 4 Then
            ' The text boxes are matched as prefixes: quotes are doubled, then '%' is appended
            ' inside SQL. For example, typing Aff' produces LIKE 'Aff''' + '%'.
            WhereStm = " AND (Uscita > 0 OR Prenotazioni < 0) AND movFin='False' AND PianoDeiConti.Testo LIKE '" & pianocontiText.Text.Replace("'", "''") & "' + '%' AND Movimento.Operazione LIKE '" & descrizioneText.Text.Replace("'", "''") & "' + '%'"
            ' A Boolean Select Case. Only cash checked adds CoB '1', only bank checked adds CoB
            ' '2', and both or neither add no account clause.
            Select Case cassacheck.Checked And Not bancaCheckBox.Checked
                Case True
                    WhereStm = WhereStm & " AND Movimento.CoB= '1' "
                Case Else
                    If Not cassacheck.Checked And bancaCheckBox.Checked Then WhereStm = WhereStm & " AND Movimento.CoB= '2' "
            End Select

        ElseIf Me.ComboBox1.SelectedIndex = 5 Then
            WhereStm = " AND Movimento.CoB = '1'"
            BancaValid = False
            PrenotazioniValid = False
        ElseIf Me.ComboBox1.SelectedIndex = 6 Then
            WhereStm = " AND Movimento.CoB = '2'"
            CassaValid = False
            PrenotazioniValid = False
        ElseIf Me.ComboBox1.SelectedIndex = 7 Then
            WhereStm = " AND Movimento.MovFin = 'True'"
        ElseIf Me.ComboBox1.SelectedIndex = 8 Then
            WhereStm = " AND (Entrata > 0 OR Prenotazioni > 0) AND movFin='False' AND PianoDeiConti.Testo LIKE '" & pianocontiText.Text.Replace("'", "''") & "' + '%' AND Movimento.Operazione LIKE '" & descrizioneText.Text.Replace("'", "''") & "' + '%'"
            Select Case cassacheck.Checked And Not bancaCheckBox.Checked
                Case True
                    WhereStm = WhereStm & " AND Movimento.CoB= '1' "
                Case Else
                    If Not cassacheck.Checked And bancaCheckBox.Checked Then WhereStm = WhereStm & " AND Movimento.CoB= '2' "
            End Select
        ElseIf Me.ComboBox1.SelectedIndex = 9 Then
            WhereStm = " AND (Acq.Pagamento='Bonifico' or Borsellino.pagamento ='Bonifico') "
        ElseIf Me.ComboBox1.Items.Count = 11 Then
            If Me.ComboBox1.SelectedIndex = 10 Then WhereStm = " AND Movimento.Prenotazioni > 0 AND Uscita = 0 "
        End If

        ' With the module on but bookings display off, a row with non-zero Prenotazioni stays only
        ' if it also has an income or an outflow. Rows that are pure bookings drop out.
        If LockPremium.moduloFrienPay And Not ModuloImpostazioni.pnPren Then
            WhereStm += " AND (Movimento.Prenotazioni = 0 OR (Movimento.Prenotazioni <> 0 AND (Entrata > 0 OR Uscita > 0))) "
        End If

        ' The amount range applies to Entrata only. The min box is validated first, so its message
        ' wins if both boxes are invalid. Example: min 10 alone adds Entrata >= '10', and both 10
        ' and 50 add an inclusive range.
        If Trim(minTextBox.Text) <> String.Empty OrElse Trim(maxTextBox.Text) <> String.Empty Then
            If Trim(minTextBox.Text) <> String.Empty AndAlso Not IsNumeric(Trim(minTextBox.Text)) Then
                MsgBox("Attenzione: il campo ""Min"" deve essere un numero.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf Trim(maxTextBox.Text) <> String.Empty AndAlso Not IsNumeric(Trim(maxTextBox.Text)) Then
                MsgBox("Attenzione: il campo ""Max"" deve essere un numero.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If Trim(minTextBox.Text) <> String.Empty AndAlso Trim(maxTextBox.Text) = String.Empty Then
                    WhereStm = WhereStm & " AND (Movimento.Entrata >= '" & minTextBox.Text.Replace("'", "''") & "') "
                End If
                If Trim(minTextBox.Text) = String.Empty AndAlso Trim(maxTextBox.Text) <> String.Empty Then
                    WhereStm = WhereStm & " AND (Movimento.Entrata <='" & maxTextBox.Text.Replace("'", "''") & "') "
                End If
                If Trim(minTextBox.Text) <> String.Empty AndAlso Trim(maxTextBox.Text) <> String.Empty Then
                    WhereStm = WhereStm & " AND (Movimento.Entrata >= '" & minTextBox.Text.Replace("'", "''") & "' AND Movimento.Entrata <='" & maxTextBox.Text.Replace("'", "''") & "') "
                End If
            End If
        End If


        ' The returned rows are patched in place before any receipt filtering.
        Dim rawDt = CType(_m.ReturnDT(_data1, _data2, WhereStm), DataTable)
        For Each row As DataRow In rawDt.Rows
            ' OrElse keeps a DBNull Pagamento from being compared with "". The value falls back to
            ' pagBors only when that is not null.
            If IsDBNull(row("Pagamento")) OrElse row("Pagamento") = "" Then

                If Not IsDBNull(row("pagBors")) Then
                    row("Pagamento") = row("pagBors")
                End If

            End If
            ' DBNull.ToString gives an empty string, so a missing receipt number takes the invoice
            ' number. Both the receipt filter and the n° Ric. column then see it.
            If row("nRicevuta").ToString = String.Empty Then
                row("nRicevuta") = row("nFatt")
            End If
        Next

        ' The receipt range is applied in memory after the query. Whenever either bound is set, a
        ' row whose nRicevuta is not numeric is dropped.
        If Trim(nRicMaxTextBox.Text) <> String.Empty OrElse Trim(nRicMinTextBox.Text) <> String.Empty Then
            If nRicMinTextBox.Text <> String.Empty AndAlso Not IsNumeric(nRicMinTextBox.Text) Then
                MsgBox("Attenzione: il campo ""n° ricevuta"" deve essere un numero.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf nRicMaxTextBox.Text <> String.Empty AndAlso Not IsNumeric(nRicMaxTextBox.Text) Then
                MsgBox("Attenzione: il campo ""n° ricevuta"" deve essere un numero.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else

                ' Clone copies only the schema. ImportRow copies each kept row with its values,
                ' and the filtered table then replaces rawDt. Example: min 5 and max 8 keep
                ' receipts 5 through 8, both bounds inclusive.
                Dim FilteredDt = rawDt.Clone
                For Each row1 As DataRow In rawDt.Rows
                    Dim nRicevuta1 As String = row1("nRicevuta").ToString
                    If IsNumeric(nRicevuta1) Then
                        If nRicMaxTextBox.Text <> String.Empty AndAlso nRicMinTextBox.Text = String.Empty Then
                            If Not CInt(nRicevuta1) > CDbl(nRicMaxTextBox.Text) Then
                                FilteredDt.ImportRow(row1)
                            End If
                        ElseIf nRicMaxTextBox.Text = String.Empty AndAlso nRicMinTextBox.Text <> String.Empty Then
                            If Not CInt(nRicevuta1) < CDbl(nRicMinTextBox.Text) Then
                                FilteredDt.ImportRow(row1)
                            End If
                        Else
                            If CInt(nRicevuta1) >= CDbl(nRicMinTextBox.Text) AndAlso
                            Not CInt(nRicevuta1) > CDbl(nRicMaxTextBox.Text) Then
                                FilteredDt.ImportRow(row1)
                            End If
                        End If
                    End If
                Next
                rawDt = FilteredDt
            End If
        End If

        ' ContaSaldi receives the table after both filters, before it is bound.
        ContaSaldi(rawDt)
        ' Clearing the columns before rebinding means the two button columns are appended after
        ' the data columns on each load.
        Me.DataGrid1.Columns.Clear()
        Me.DataGrid1.DataSource = rawDt
        DataGrid1.Columns.Add(_modButn)
        DataGrid1.Columns.Add(_delButn)
        ' Every column named here must exist in the table from ReturnDT. Otherwise the string
        ' indexer returns Nothing and the property set throws.
        DataGrid1.Columns("Tipo").Visible = False
        DataGrid1.Columns("ID").Visible = False
        DataGrid1.Columns("idIncasso").Visible = False
        DataGrid1.Columns("CoB").Visible = False
        DataGrid1.Columns("Movimento").Visible = False
        DataGrid1.Columns("Saldo").Visible = False
        DataGrid1.Columns("CoB2").Visible = False
        DataGrid1.Columns("movFin").Visible = False
        DataGrid1.Columns("cf").Visible = False
        DataGrid1.Columns("tipopiano").Visible = False
        DataGrid1.Columns("sTotale").Visible = False
        DataGrid1.Columns("pagBors").Visible = False
        DataGrid1.Columns("NFatt").Visible = False

        DataGrid1.Columns("sCassa").Visible = CassaValid
        DataGrid1.Columns("sBanca").Visible = BancaValid
        ' The booking columns follow pnPren. The bookings balance is also hidden when the combo
        ' limits the list to one account.
        If LockPremium.moduloFrienPay Then
            DataGrid1.Columns("Prenotazioni").Visible = ModuloImpostazioni.pnPren
            DataGrid1.Columns("sPrenotazioni").Visible = ModuloImpostazioni.pnPren
            If ModuloImpostazioni.pnPren Then DataGrid1.Columns("sPrenotazioni").Visible = PrenotazioniValid
        Else
            DataGrid1.Columns("Prenotazioni").Visible = False
            DataGrid1.Columns("sPrenotazioni").Visible = False
        End If

        ' FillWeight sets relative widths, so Data at 65 gets about four times the width of CB at
        ' 15.
        DataGrid1.Columns("Prenotazioni").FillWeight = 50
        DataGrid1.Columns("Entrata").FillWeight = 50
        DataGrid1.Columns("Uscita").FillWeight = 50
        DataGrid1.Columns("sCassa").FillWeight = 50
        DataGrid1.Columns("sBanca").FillWeight = 50
        DataGrid1.Columns("sPrenotazioni").FillWeight = 50
        DataGrid1.Columns("sTotale").FillWeight = 50
        DataGrid1.Columns("Saldo").FillWeight = 50
        DataGrid1.Columns("Data").FillWeight = 65
        DataGrid1.Columns("Movimento2").FillWeight = 60
        DataGrid1.Columns("nRicevuta").FillWeight = 50
        DataGrid1.Columns("CB").FillWeight = 15
        ' A hidden column keeps no share of the fill width.
        For Each c As DataGridViewColumn In DataGrid1.Columns
            If Not c.Visible Then c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        DataGrid1.Columns("Movimento2").HeaderText = "Movimento"

        DataGrid1.Columns("sCassa").HeaderText = "Saldo cassa"
        DataGrid1.Columns("sBanca").HeaderText = "Saldo banca"
        DataGrid1.Columns("sPrenotazioni").HeaderText = "Saldo prenotazioni"
        DataGrid1.Columns("sTotale").HeaderText = "Saldo totale"
        DataGrid1.Columns("nRicevuta").HeaderText = "n° Ric."
        DataGrid1.Columns("CB").HeaderText = ""
        DataGrid1.Columns("DescOp").HeaderText = "Tipologia"

        ' Amounts show two decimals followed by a space and the currency symbol. For example, 12.5
        ' displays as 12.50 and then the symbol.
        DataGrid1.Columns("Prenotazioni").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("Entrata").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("Uscita").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("Saldo").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("sCassa").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("sBanca").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("sTotale").DefaultCellStyle.Format = "0.00 " & SimboloValuta
        DataGrid1.Columns("sPrenotazioni").DefaultCellStyle.Format = "0.00 " & SimboloValuta

        ' The receipt column is placed by counting back from the total column count. The offset is
        ' one larger when the booking columns are shown.
        If LockPremium.moduloFrienPay AndAlso ModuloImpostazioni.pnPren Then
            DataGrid1.Columns("nRicevuta").DisplayIndex = DataGrid1.Columns.Count - 19
        Else
            DataGrid1.Columns("nRicevuta").DisplayIndex = DataGrid1.Columns.Count - 18
        End If
        DataGrid1.Columns("CB").DisplayIndex = 2

        ' This call must follow the binding, because scriviSaldi reads the grid rows.
        scriviSaldi()

        ' The flag is set last, so an early Exit Sub on invalid input leaves it as it was.
        _loadf = True
    End Sub
    ''' <summary>
    ''' Unchecking both pickers and selecting index 0 matches what the reload below queries: no
    ''' dates and no combo filter.
    ''' </summary>
    Private Sub resetFilterButton_Click(sender As Object, e As EventArgs) Handles resetFilterButton.Click
        DateTimePicker1.Checked = False
        DateTimePicker2.Checked = False
        nRicMaxTextBox.Text = String.Empty
        nRicMinTextBox.Text = String.Empty
        minTextBox.Text = String.Empty
        maxTextBox.Text = String.Empty
        ComboBox1.SelectedIndex = 0
        Movimenti_Load()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The form is preset for revenue income before it opens. Button2 opens the same form
        ' without setting Tipo or InOut here.
        InsCostoRicavo.Tipo = Movimento.PianoConti.Ricavo
        InsCostoRicavo.InOut = Movimento.TipoMovimento.Entrata
        ApriForm(InsCostoRicavo, Home)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(InsCostoRicavo, Home)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ApriForm(InsMovFinanziario, Home)
    End Sub

    ''' <summary>
    ''' The parameterless handler is accepted through VB's relaxed delegate binding. Each of the
    ''' four checked combinations of the pickers maps to the matching optional arguments, and only
    ''' the Date part of each value is passed.
    ''' </summary>
    Friend Sub CaricaGriglia() Handles FiltriButton.Click
        If _loadf Then

            If DateTimePicker1.Checked = True AndAlso DateTimePicker2.Checked = False Then
                Movimenti_Load(DateTimePicker1.Value.Date)
            ElseIf DateTimePicker1.Checked = False AndAlso DateTimePicker2.Checked = True Then
                Movimenti_Load(Nothing, DateTimePicker2.Value.Date)
            ElseIf DateTimePicker1.Checked = True AndAlso DateTimePicker2.Checked = True Then
                Movimenti_Load(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
            Else
                Movimenti_Load()
            End If

        End If
    End Sub
    ''' <summary>
    ''' The method has two modes. When a date or a combo filter is active, it sums the grid rows.
    ''' Otherwise it asks Movimento for the account totals.
    ''' </summary>
    Private Sub scriviSaldi()

        Me.nRigheLabel.Text = "n° righe selezionate: " & DataGrid1.RowCount

        ' Not (both unchecked) means at least one picker is checked.
        If Not (DateTimePicker1.Checked = False AndAlso DateTimePicker2.Checked = False) OrElse ComboBox1.SelectedIndex > 0 Then

            Dim sCassa As Decimal = 0.0
            Dim sBanca As Decimal = 0.0
            Dim sPnotazioni As Decimal = 0.0
            ' Per row, Entrata minus Uscita goes to cash when CB is "C" and to bank when CB is
            ' "B", while Prenotazioni is summed over every row. Example: C 100/0, C 0/30 and B
            ' 50/0 give cash 70 and bank 50.
            For Each row As DataGridViewRow In DataGrid1.Rows
                If row.Cells("CB").Value = "C" Then
                    sCassa += (row.Cells("Entrata").Value - row.Cells("Uscita").Value)
                ElseIf row.Cells("CB").Value = "B" Then
                    sBanca += (row.Cells("Entrata").Value - row.Cells("Uscita").Value)
                End If
                sPnotazioni += row.Cells("Prenotazioni").Value
            Next

            Me.SaldiLabel.Text = "Saldo cassa: " & FormatNumber(sCassa, 2) & SimboloValuta &
            vbNewLine & "Saldo banca: " & FormatNumber(sBanca, 2) & SimboloValuta
            If LockPremium.moduloFrienPay And ModuloImpostazioni.pnPren Then
                SaldiLabel.Text &= vbNewLine & "Saldo prenotati: " & FormatNumber(sPnotazioni, 2) & SimboloValuta
            End If
        Else
            ' With no filter, the balances come from the cash and bank account ids in dtPublic
            ' rather than from the rows shown.
            Me.SaldiLabel.Text = "Saldo cassa: " & FormatNumber((New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idCassaPublic), 2) & SimboloValuta &
           vbNewLine & "Saldo banca: " & FormatNumber((New Movimento).ReturnSaldoDatoPianoDeiContiFinanziari(dtPublic._idBancaPublic), 2) & SimboloValuta
            ' The bookings line is added only when the module is on and pnPren is set, the same
            ' condition as the filtered branch.
            If LockPremium.moduloFrienPay And ModuloImpostazioni.pnPren Then Me.SaldiLabel.Text &= vbNewLine & "Saldo prenotati: " & FormatNumber((New Movimento).ReturnSaldoPrenotati(), 2) & SimboloValuta
        End If
    End Sub

    Private Sub AggiungiIncassoButton_Click(sender As Object, e As EventArgs) Handles AggiungiIncassoButton.Click
        ApriForm(NuovaFattura, Home)

    End Sub

    ''' <summary>
    ''' Printing runs only if the dialog returns OK. The DocumentName set just before Print is the
    ''' name the print queue shows.
    ''' </summary>
    Private Sub StampaButton_Click(sender As Object, e As EventArgs) Handles StampaButton.Click
        Dim PrintDialog1 As New System.Windows.Forms.PrintDialog
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.UseEXDialog = True
        If DialogResult.OK = PrintDialog1.ShowDialog() Then
            PrintDocument1.DocumentName = "Test Page Print"
            PrintDocument1.Print()
        End If
    End Sub
End Class
