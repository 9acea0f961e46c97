' Builds a grid of daily cash, bank and booking totals for every day from DateTimePicker1 through
' DateTimePicker2. When the form is shown, it sets _fload and calls eq, which rebuilds the table
' through ScriviDT and then styles it in formatta. Button1 repeats that rebuild. ScriviDT reads
' either purchase rows or Movimento rows, depending on LockPremium.PrimaNota and CheckBox1. Option
' Compare Text makes the string tests on payment names and codes ignore case.
Option Compare Text
Public Class QuadraturaCassaBanca
    Dim _Acq As New Acq
    ''' <summary>
    ''' Stays False until Shown fires, so eq and the checkbox handler do nothing while Load runs;
    ''' setting CheckBox1.Checked there therefore neither saves the setting nor builds the grid
    ''' early.
    ''' </summary>
    Dim _fload As Boolean = False
    Private Sub formshown() Handles Me.Shown
        _fload = True
        eq()
    End Sub

    Private Sub QuadraturaCassaBanca_Load() Handles Me.Load

        CheckBox1.Visible = LockPremium.PrimaNota
        ' The initial state comes from the stored ContaIncQuad setting, which
        ' CheckBox1_CheckedChanged writes back.
        CheckBox1.Checked = ContaIncQuad

        If LockPremium.PrimaNota = False Then
            Label4.Text = "Nella seguente schermata si trovano i movimenti di di incasso per vendita trattamenti-prodotti sia per cassa che per banca suddivisi per saldi giornalieri"
        End If

        ' Because the day loop is inclusive, a 20-day gap yields 21 rows by default.
        DateTimePicker2.Value = DateAdd(DateInterval.Day, 20, DateTimePicker1.Value)

    End Sub

    Private Sub eq()
        If _fload = False Then Exit Sub
        ' Old columns are cleared so the grid takes its columns from the new table, which formatta
        ' then finds by name.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = ScriviDT()
        formatta()
    End Sub


    Private Function ScriviDT() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("Data")
        dt.Columns.Add("Cassa")
        dt.Columns.Add("Banca")
        dt.Columns.Add("Prenotazioni")
        dt.Columns.Add("Totale")
        ' Counts whole days between the two dates. For example, the 1st to the 21st gives 20, and
        ' t runs 0 to 20 for 21 rows. If the end date is before the start, Diff is negative, the
        ' loop never runs and the table has no rows.
        Dim Diff As Integer = DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        Dim dataAttuale As Date = DateTimePicker1.Value.Date
        For t = 0 To Diff
            Dim dtAcq As DataTable
            ' Without PrimaNota, purchases are always used; with it, the checkbox picks purchases,
            ' or else the day's Movimento entries.
            If LockPremium.PrimaNota = False Then
                dtAcq = _Acq.ReturnDTAcquistiGiorno(dataAttuale)
            Else
                If CheckBox1.Checked = True Then
                    dtAcq = _Acq.ReturnDTAcquistiGiorno(dataAttuale)
                Else
                    dtAcq = New Movimento().ReturnDTIntervallo(dataAttuale, dataAttuale, "")
                End If
            End If
            Dim CassaT As Decimal = 0
            Dim BancaT As Decimal = 0
            Dim PrenotazioniT As Decimal = 0
            For Each dw As DataRow In dtAcq.Rows
                ' Rows paid with "Borsellino virtuale" add nothing to any column in any mode.
                If dw.Item("Pagamento").ToString = "Borsellino virtuale" Then
                    Continue For
                ElseIf LockPremium.PrimaNota = False Then
                    ' Cash payments go to Cassa, "Prenotazioni" payments only to Prenotazioni, and
                    ' every other method to Banca; valueAmicizia adds to Prenotazioni on cash and
                    ' bank rows.
                    If dw.Item("Pagamento") = "Contanti" Then
                        CassaT += dw.Item("Versato")
                        PrenotazioniT += dw.Item("valueAmicizia")
                    ElseIf dw.Item("Pagamento") = "Prenotazioni" Then
                        PrenotazioniT += dw.Item("Versato")
                    Else
                        BancaT += dw.Item("Versato")
                        PrenotazioniT += dw.Item("valueAmicizia")
                    End If
                Else


                    If CheckBox1.Checked = True Then
                        If dw.Item("Pagamento") = "Contanti" Then
                            CassaT += dw.Item("Versato")
                            PrenotazioniT += dw.Item("valueAmicizia")
                        ElseIf dw.Item("Pagamento") = "Prenotazioni" Then
                            PrenotazioniT += dw.Item("Versato")
                        Else
                            BancaT += dw.Item("Versato")
                            PrenotazioniT += dw.Item("valueAmicizia")
                        End If
                    Else
                        ' CoB 1 means cash and 2 means bank, while 0 defers to CoB2. Tipo 0 adds
                        ' Entrata and any other Tipo subtracts Uscita. Rows with unmatched codes
                        ' change neither total but still add their Prenotazioni on the line after
                        ' this block.
                        If dw.Item("CoB") = "1" Then
                            If dw.Item("Tipo") = 0 Then
                                CassaT += dw.Item("Entrata")
                            Else
                                CassaT -= dw.Item("Uscita")
                            End If
                        ElseIf dw.Item("CoB") = "2" Then
                            If dw.Item("Tipo") = 0 Then
                                BancaT += dw.Item("Entrata")
                            Else
                                BancaT -= dw.Item("Uscita")
                            End If
                        ElseIf dw.Item("CoB") = "0" Then
                            'NUOVO METODO
                            If dw.Item("CoB2") = "1" Then
                                If dw.Item("Tipo") = 0 Then
                                    CassaT += dw.Item("Entrata")
                                Else
                                    CassaT -= dw.Item("Uscita")
                                End If
                            ElseIf dw.Item("CoB2") = "2" Then
                                If dw.Item("Tipo") = 0 Then
                                    BancaT += dw.Item("Entrata")
                                Else
                                    BancaT -= dw.Item("Uscita")
                                End If
                            End If
                        End If
                        PrenotazioniT += dw.Item("Prenotazioni")
                    End If
                End If
            Next


            ' Non-administrators get zero here, so their Totale is just Cassa plus Banca.
            If UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
                PrenotazioniT = 0
            End If

            ' Each cell is text with two decimals followed by SimboloValuta. For example, Cassa
            ' 100 and Banca 50 with Prenotazioni 0 give a Totale of 150 to two decimals.
            dt.Rows.Add(dataAttuale.ToShortDateString, FormatNumber(CassaT, 2) & " " & SimboloValuta, FormatNumber(BancaT, 2) & " " & SimboloValuta, FormatNumber(PrenotazioniT, 2) & " " & SimboloValuta, FormatNumber(CassaT + BancaT + PrenotazioniT, 2) & " " & SimboloValuta)
            dataAttuale = DateAdd(DateInterval.Day, 1, dataAttuale)
        Next

        Return dt
    End Function

    Sub formatta()

        DataGridView1.Columns.Item("Cassa").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("Banca").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("Totale").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("Prenotazioni").DefaultCellStyle.Format = "C2"
        ' The Prenotazioni column shows only when moduloFrienPay is set and the user is an
        ' administrator.
        DataGridView1.Columns.Item("Prenotazioni").Visible = LockPremium.moduloFrienPay

        If UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
            DataGridView1.Columns.Item("Prenotazioni").Visible = False
        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If _fload = False Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' This only saves the choice; the grid keeps its old figures until Button1 rebuilds it.
        AggiornaImpostazioniContaIncQuad(New SqlServerCe.SqlCeConnection(Conn.ConnectionString), CheckBox1.Checked)
        Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Rebuilds the grid from the dates currently in the pickers.
        eq()
    End Sub
End Class
