' Builds a printable, e-mailable list of the appointments that are not cancelled in a date range
' of at most 31 days, optionally for one operator. A single refresh handler queries the
' appointments, passes them to LavoraDt to produce display rows (date header rows plus one row per
' appointment, optionally with payment details), sorts them and copies them into Grid1, then
' Formatta styles the header rows and hides the helper columns. The print and e-mail actions reuse
' that output. The mail body is rebuilt through getDataTable, which runs the same LavoraDt and
' sort path for a given operator. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Public Class StampaAppuntamenti

    ''' <summary>
    ''' Loaded once when the form is created and used only for lookups by treatment ID through
    ''' Select: the lunch-break check and the treatment names listed for provisional receipts.
    ''' </summary>
    Private dtTrattamenti As DataTable = New Trattamento().ReturnDTAll("main")

    Private Sub StampaAppuntamenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The indices set here are 0. The grid is first filled by the refresh handler through the
        ' Shown event, not here.
        CaricaOperatriciInComboBox_PLANNER(ComboBox1, True)
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shared refresh for every filter control and for the form's first display.
    ''' ComboBox2_SelectionChangeCommitted also calls it directly. It takes no parameters, so it can
    ''' handle events with different signatures.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged() Handles DateTimePicker2.ValueChanged, DateTimePicker1.ValueChanged, ComboBox1.SelectionChangeCommitted, CheckBox1.CheckedChanged, ComboBox3.SelectionChangeCommitted, Me.Shown

        ' The range must be 0 to 31 days. For example, 1 to 20 of a month (19 days) passes, while
        ' a start after the end or a 40-day span is rejected.
        If (DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) > 31) Or (DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) < 0) Then
            MsgBox("L'intervallo di tempo può essere massimo di un mese!", MsgBoxStyle.Exclamation)

            ' Setting the value fires ValueChanged again, so the handler runs once more with a
            ' 31-day span, passes the check and fills the grid.
            DateTimePicker2.Value = DateAdd(DateInterval.Day, 31, DateTimePicker1.Value.Date)

            Exit Sub
        End If

        Dim dt As DataTable
        Me.Cursor = Cursors.WaitCursor

        ' Index 0 of the operator combo is treated as "no operator filter", so the query without
        ' an operator ID is used.
        If ComboBox1.Items.Count > 1 And ComboBox1.SelectedIndex > 0 Then
            dt = New Appuntamento().AppuntamentiNonAnnullatiInvervallo(DateTimePicker1.Value, DateTimePicker2.Value, UtenteLoggato.CodiceCentro, ComboBox1.SelectedValue)
        Else
            dt = New Appuntamento().AppuntamentiNonAnnullatiInvervallo(DateTimePicker1.Value, DateTimePicker2.Value, UtenteLoggato.CodiceCentro)
        End If


        ' The same operator choice is passed to LavoraDt, where 0 means all operators and a
        ' positive ID adds the operator's name to the date headers.
        Dim dtf As DataTable = LavoraDt(dt, If(ComboBox1.Items.Count > 1 And ComboBox1.SelectedIndex > 0, CInt(ComboBox1.SelectedValue), 0))
        ' When ComboBox3 has an index above 0, no sort is set and the rows keep the order LavoraDt
        ' produced. Colora holds "True" on header rows, so DESC places a header ahead of an
        ' appointment row with the same Data1.
        If ComboBox3.SelectedIndex <= 0 Then
            dtf.DefaultView.Sort = "Data1 ASC, Colora DESC, Operatore ASC, Data ASC"
        End If

        Grid1.SuspendLayout()
        Grid1.Rows.Clear()
        Grid1.Columns.Clear()

        ' One extra grid row holds the column headers at row 0, so data rows start at 1.
        Grid1.Redim(dtf.Rows.Count + 1, dtf.Columns.Count)

        Dim i = 0
        For Each col As DataColumn In dtf.Columns
            Grid1(0, i) = New SourceGrid.Cells.ColumnHeader(col.ColumnName)

            i += 1
        Next

        Dim row As Integer = 1

        ' ToTable materialises the sorted view. Without it the loop below would read the rows in
        ' unsorted order.
        dtf = dtf.DefaultView.ToTable

        For index = 0 To dtf.Rows.Count - 1
            For col2 = 0 To dtf.Columns.Count - 1
                If Not IsDBNull(dtf.Rows(index).Item(col2)) Then
                    Grid1(row, col2) = New SourceGrid.Cells.Cell(dtf.Rows(index).Item(col2))
                Else
                    ' Null fields become empty cells. Formatta relies on this by skipping Nothing
                    ' cells, and header rows leave Cliente through Operatore empty so the first
                    ' cell can span over them.
                    Grid1(row, col2) = Nothing
                End If
            Next
            row = row + 1
        Next

        Formatta()

        Grid1.ResumeLayout()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns raw appointment rows into the seven display columns. The last two columns are helpers:
    ''' Colora flags date header rows and Data1 carries the appointment date for sorting. All
    ''' columns are untyped, so values are stored as strings. Rows are emitted in input order, and a
    ''' date header is inserted whenever the date changes.
    ''' </summary>
    Private Function LavoraDt(_dtDaL As DataTable, Optional _idOp As Integer = 0) As DataTable
        Dim dt1 As New DataTable
        dt1.Columns.Add("Data")
        dt1.Columns.Add("Cliente")
        dt1.Columns.Add("Trattamento")
        dt1.Columns.Add("Cabina")
        dt1.Columns.Add("Operatore")
        dt1.Columns.Add("Colora")
        dt1.Columns.Add("Data1")


        ' coll records the clients that already received the full payment text.
        ' collIncassiProcessed records the purchase IDs already described in full.
        Dim coll As New Collection
        Dim collIncassiProcessed As New Collection

        ' Starts at the default Date, so the first non-Super row always emits a header.
        Dim DataVL As Date = Nothing

        ' The grid passes the operator selected in the combo, or 0 for all operators. Nome starts
        ' as ComboBox1.Text, and data is loaded only when an ID is passed.
        Dim operator1 As New Utente With {
            .ID = _idOp,
            .Nome = ComboBox1.Text
        }

        If operator1.ID > 0 Then
            operator1.CaricaDati(_idOp)
        End If

        For Each rowDaL As DataRow In _dtDaL.Rows
            ' data2 exists only to read back the start minute. Its date part is today and is never
            ' used. Ora must be 0–23 and the minute 0–59, or the Date constructor throws.
            Dim minInizio As Integer = Planner.BoolToMinInizio(rowDaL)

            Dim data2 = New Date(Today.Year, Today.Month, Today.Day, rowDaL.Item("Ora"), minInizio, 0)

            ' Rows flagged Super produce a row only when they are the first row of their group and
            ' the treatment is named "Pausa pranzo" (case-insensitive). All other Super rows are
            ' dropped, and Super rows never trigger a date header.
            If rowDaL.Item("Super") = True Then
                If rowDaL.Item("idApp") = rowDaL.Item("ID") Then
                    Dim dr = dtTrattamenti.Select("ID=" & rowDaL.Item("Trattamento"))
                    If dr.Length > 0 Then
                        If dr(0).Item("Nome") = "Pausa pranzo" Then
                            Dim s As String = Planner.ReturnFineApp(rowDaL, _dtDaL, True)
                            dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente"), rowDaL.Item("NomeTratt"), rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                        End If
                    End If
                End If
            Else
                ' Emits one header per run of consecutive rows with the same calendar date, so the
                ' input is expected to be grouped by date. The header's Data1 is this row's Data.
                If Not DataVL = CDate(rowDaL.Item("Data")).Date Then
                    DataVL = CDate(rowDaL.Item("Data")).Date
                    If _idOp > 0 Then
                        dt1.Rows.Add("Appuntamenti in data " + DataVL.ToLongDateString() + " per l'operatore " + operator1.ToString(), Nothing, Nothing, Nothing, Nothing, True, rowDaL.Item("Data"))
                    Else
                        dt1.Rows.Add("Appuntamenti in data " + DataVL.ToLongDateString(), Nothing, Nothing, Nothing, Nothing, True, rowDaL.Item("Data"))
                    End If
                End If


                Dim Note As String = ""
                ' A non-empty note is appended in parentheses to the treatment name on the
                ' appointment row.
                If rowDaL.Item("Note") <> "" Then
                    Note = " (" & rowDaL.Item("Note") & ")"
                End If

                Dim dettPagamento As String = ""

                Dim precedenteImportoDaPagare As String = ""

                ' Payment text is built only when CheckBox1 is checked. ComboBox2 index 1 shows
                ' one overall amount per client, and index 0 shows per-purchase detail plus
                ' earlier unpaid receipts.
                If CheckBox1.Checked Then
                    If ComboBox2.SelectedIndex = 1 Then
                        ' The cut-off is the day after the end date, so the balance includes
                        ' everything up to and including the last day shown.
                        dettPagamento = vbCrLf & "(Importo da richiedere: " + FormatNumber(New Acq().ReturnSaldoClienteFinoAGiorno(rowDaL.Item("Cliente"), DateAdd(DateInterval.Day, 1, DateTimePicker2.Value.Date), False), 2) + SimboloValuta + ")"
                    ElseIf ComboBox2.SelectedIndex = 0 Then
                        Dim dtA As DataTable = New Acquisto().ReturnDTAcquistiDatoAcq(rowDaL.Item("ID_Acq"))
                        If dtA.Rows.Count > 0 Then
                            Dim AcqRelativo As New Acq
                            AcqRelativo.LoadFromID(rowDaL!ID_Acq)

                            ' Gross amount equals net total plus VAT percent. For example, Totale
                            ' 100 with IVA 22 gives 122.
                            Dim ImportoAppuntamento = AcqRelativo.Totale * (1 + (AcqRelativo.IVA / 100))

                            Dim Saldo1 = New Acq().ReturnSaldoClienteDatoAcq(rowDaL.Item("Cliente"), rowDaL.Item("ID_Acq"))
                            ' The comparison uses strings rounded to two decimals. If the
                            ' outstanding balance equals the whole gross amount (122,00 vs
                            ' 122,00), the full amount is still to be requested. Otherwise the
                            ' total is shown with either the remaining part or "integralmente
                            ' pagato".
                            If FormatNumber(ImportoAppuntamento, 2) = FormatNumber(Saldo1, 2) Then
                                dettPagamento = vbCrLf & "Importo da richiedere: " + FormatNumber(ImportoAppuntamento, 2) + SimboloValuta
                            Else
                                dettPagamento = vbCrLf & "Importo totale: " + FormatNumber(ImportoAppuntamento, 2) + SimboloValuta
                                If Saldo1 > 0 Then
                                    dettPagamento = dettPagamento + " di cui da versare " + FormatNumber(Saldo1, 2) + SimboloValuta + " relativi all'incasso n° " + CStr(AcqRelativo.ID)
                                Else
                                    dettPagamento = dettPagamento + " incasso n° " + CStr(AcqRelativo.ID) + " integralmente pagato"
                                End If
                            End If


                            ' Only the first appointment tied to a purchase keeps the detailed
                            ' text. Later appointments on the same purchase get a text saying the
                            ' receipt is fully paid.
                            If IsInCollection(collIncassiProcessed, AcqRelativo.ID) = False Then
                                collIncassiProcessed.Add(AcqRelativo.ID)
                            Else
                                dettPagamento = " incasso n° " + CStr(AcqRelativo.ID) + " integralmente pagato"
                            End If

                            ' The balance is taken up to the appointment date, so only purchases
                            ' from before this appointment count as previous debts.
                            Dim saldoPrecedente = New Acq().ReturnSaldoClienteFinoAGiorno(rowDaL.Item("Cliente"), CDate(rowDaL.Item("Data")).Date, False)
                            If saldoPrecedente > 0 Then
                                precedenteImportoDaPagare = vbCrLf & "Precedenti acquisti ancora da saldare: " + FormatNumber(saldoPrecedente, 2) + SimboloValuta
                                Dim dtI = New Acq().ReturnIDIncSaldoClienteFinoAGiorno(rowDaL.Item("Cliente"), CDate(rowDaL.Item("Data")).Date, False)

                                If dtI.Rows.Count > 0 Then
                                    precedenteImportoDaPagare = precedenteImportoDaPagare & " (Motivazioni incasso: "
                                End If


                                ' printed is True while no receipt number has been written yet. It
                                ' decides whether to write the "n° incasso " prefix or a
                                ' separating comma.
                                Dim printed As Boolean = True

                                Dim collTratamentiPrec As New Collection

                                Dim sms = ""

                                For Each rowI As DataRow In dtI.Rows
                                    ' Non-provisional receipts are listed by ID once each.
                                    ' Provisional ones are described by the treatment and date of
                                    ' the appointment linked to them, joined with " + ".
                                    If rowI.Item("Provvisorio") = False Then
                                        If IsInCollection(collTratamentiPrec, rowI.Item("ID")) Then
                                            Continue For
                                        End If

                                        If Not printed Then
                                            precedenteImportoDaPagare = precedenteImportoDaPagare + ","
                                        End If
                                        If printed Then
                                            precedenteImportoDaPagare = precedenteImportoDaPagare + "n° incasso "
                                            printed = False
                                        End If
                                        precedenteImportoDaPagare = precedenteImportoDaPagare & rowI.Item("ID")


                                        collTratamentiPrec.Add(rowI.Item("ID"))
                                    Else
                                        Dim dtA1 = New Appuntamento().AppuntamentoClienteDatoAcq(rowI.Item("ID"))

                                        If dtA1.Rows.Count > 0 Then
                                            Dim drt1 = dtTrattamenti.Select("ID = " & dtA1.Rows(0)("Trattamento"))
                                            If drt1.Length > 0 Then
                                                If sms <> "" Then
                                                    sms = sms & " + "
                                                End If
                                                sms &= drt1(0)("Nome") & " il " & CDate(dtA1.Rows(0)("Data")).ToShortDateString
                                            End If
                                        End If
                                    End If
                                Next
                                ' When both parts exist they are joined with " + ". For example,
                                ' receipts 12 and 15 plus one provisional treatment give "n°
                                ' incasso 12,15 + <treatment> il <date>". The closing parenthesis
                                ' is added only if the opening one was.
                                If (printed = False) And (sms <> "") Then
                                    precedenteImportoDaPagare = precedenteImportoDaPagare + " + " + sms
                                Else
                                    precedenteImportoDaPagare = precedenteImportoDaPagare + sms
                                End If

                                If dtI.Rows.Count > 0 Then
                                    precedenteImportoDaPagare = precedenteImportoDaPagare & ")"
                                End If
                            End If
                        End If

                    End If
                End If

                ' A null idApp marks a stand-alone appointment. Rows whose idApp equals ID are the
                ' first treatment of a grouped appointment. Other grouped rows fall through both
                ' branches and produce no row, so each appointment appears once.
                If IsDBNull(rowDaL.Item("idApp")) Then
                    Dim s As String = Planner.ReturnFineApp(rowDaL, _dtDaL, True)
                    If CheckBox1.Checked = False Then
                        dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente"), rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                    Else
                        ' In total-balance mode, only a client's first row carries the amount.
                        ' Later rows for the same client show the bare name.
                        If ComboBox2.SelectedIndex = 1 Then
                            If IsInCollection(coll, rowDaL.Item("Cliente")) = False Then
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                                coll.Add(rowDaL.Item("Cliente"))
                            Else
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente"), rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                            End If
                        Else
                            ' In per-purchase mode, the earlier-debt text is attached only to a
                            ' client's first row. Later rows still get their own purchase detail.
                            If IsInCollection(coll, rowDaL.Item("Cliente")) = False Then
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento & precedenteImportoDaPagare, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                                coll.Add(rowDaL.Item("Cliente"))
                            Else
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))

                            End If
                        End If

                    End If
                ElseIf rowDaL.Item("idApp") = rowDaL.Item("ID") Then
                    'primo trattamento primo appuntamento
                    Dim s As String = Planner.ReturnFineApp(rowDaL, _dtDaL, True)
                    ' Same output rules as the stand-alone branch above, applied to the first
                    ' treatment of a grouped appointment.
                    If CheckBox1.Checked = False Then
                        dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente"), rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                    Else
                        If ComboBox2.SelectedIndex = 1 Then
                            If IsInCollection(coll, rowDaL.Item("Cliente")) = False Then
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                                coll.Add(rowDaL.Item("Cliente"))
                            Else
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente"), rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                            End If
                        Else
                            If IsInCollection(coll, rowDaL.Item("Cliente")) = False Then
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento & precedenteImportoDaPagare, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                                coll.Add(rowDaL.Item("Cliente"))
                            Else
                                dt1.Rows.Add("Dalle " + CInt(rowDaL.Item("Ora")).ToString("D2") + ":" + data2.Minute.ToString("D2") + " alle " + s, rowDaL.Item("NomeCliente") & dettPagamento, rowDaL.Item("NomeTratt") & Note, rowDaL.Item("NomeCabina"), rowDaL.Item("NomeOperatrice"), False, rowDaL.Item("Data"))
                            End If
                        End If
                    End If
                End If
            End If

        Next

        Return dt1
    End Function

    ''' <summary>
    ''' Linear scan of the 1-based Collection. Under Option Compare Text the match is
    ''' case-insensitive, and numbers are compared through their string form. With no As clause the
    ''' result is returned as Object.
    ''' </summary>
    Friend Function IsInCollection(ByVal coll As Collection, ByVal value As String)
        Dim count As Integer = coll.Count()
        Dim i As Integer = 1
        While i <= count
            If coll(i) = value Then
                Return True
            End If
            i = i + 1
        End While
        IsInCollection = False
    End Function

    ''' <summary>
    ''' Column Count-2 is Colora and Count-3 is Operatore. Rows whose Colora cell reads True get the
    ''' blue header style, and all other non-empty rows get the white word-wrapping style.
    ''' </summary>
    Private Sub Formatta()
        Grid1.SuspendLayout()

        Dim cContent = New SourceGrid.Cells.Views.Cell()
        cContent.BackColor = Color.Blue
        cContent.ForeColor = Color.White
        cContent.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

        Dim cContent1 = New SourceGrid.Cells.Views.Cell()
        cContent1.BackColor = Color.White
        cContent1.ForeColor = Color.Black
        cContent1.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleLeft
        cContent1.WordWrap = True

        For row As Integer = 1 To Grid1.Rows.Count - 1
            If Not IsNothing(Grid1(row, Grid1.Columns.Count - 2)) Then
                If Grid1(row, Grid1.Columns.Count - 2).Value = True Then
                    'cella linterval
                    For col As Integer = 0 To Grid1.Columns.Count - 1
                        If Not IsNothing(Grid1(row, col)) Then
                            Grid1(row, col).View = cContent
                        End If
                    Next

                    ' When all operators are shown, the Operatore column stays visible, so the
                    ' header cell spans five columns instead of four.
                    If ComboBox1.Items.Count > 1 And ComboBox1.SelectedValue = 0 Then
                        Grid1(row, 0).ColumnSpan = 5
                    Else
                        Grid1(row, 0).ColumnSpan = 4
                    End If
                Else
                    'cella data
                    For col As Integer = 0 To Grid1.Columns.Count - 1
                        If Not IsNothing(Grid1(row, col)) Then
                            Grid1(row, col).View = cContent1

                        End If
                    Next

                End If
            End If

        Next

        ' Hides Data1, Colora and Operatore. Operatore is shown again only for the all-operators
        ' view, where it is needed to tell rows apart.
        Grid1.Columns(Grid1.ColumnsCount - 1).Visible = False

        Grid1.Columns(Grid1.ColumnsCount - 2).Visible = False

        Grid1.Columns(Grid1.ColumnsCount - 3).Visible = False

        If ComboBox1.Items.Count > 1 And ComboBox1.SelectedValue = 0 Then
            Grid1.Columns(Grid1.ColumnsCount - 3).Visible = True
        End If

        Grid1.Columns(0).Width = 130
        Grid1.Columns(1).Width = 300
        Grid1.Columns(2).Width = 150
        Grid1.Columns(3).Width = 100
        Grid1.Columns(4).Width = 100


        ' Auto-sizing rows after the widths are set lets wrapped payment text grow the row height.
        Grid1.Rows.AutoSize(True)

        Grid1.ResumeLayout()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Row 0 holds the column headers, so this count includes that row.
        If Not (Grid1.Rows.Count > 0) Then
            MsgBox("Non risulta nulla da stampare in griglia", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dlg As New PrintDialog()
        Dim print As New SourceGrid.Exporter.GridPrintDocument(Grid1)
        print.DefaultPageSettings.Landscape = True
        print.RangeToPrint = New SourceGrid.Range(0, 0, Grid1.Rows.Count - 1, Grid1.Columns.Count - 1)
        print.PageHeaderText = "Stampato il " + Now.ToShortDateString + " alle " + Now.ToShortTimeString
        print.PageFooterText = ControlChars.Tab + "Pagina [PageNo] di [PageCount]"
        ' Selects A4 if the chosen printer lists it. Otherwise the printer's default paper is
        ' kept.
        For Each ps As System.Drawing.Printing.PaperSize In print.PrinterSettings.PaperSizes
            If ps.Kind = System.Drawing.Printing.PaperKind.A4 Then print.DefaultPageSettings.PaperSize = ps
        Next
        print.DefaultPageSettings.Landscape = True
        dlg.UseEXDialog = True
        dlg.Document = print
        If (System.Windows.Forms.DialogResult.OK = dlg.ShowDialog()) Then
            Try
                print.Print()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        ' Payment mode affects the output only when payment details are enabled, so the grid is
        ' refreshed only in that case.
        If CheckBox1.Checked Then DateTimePicker2_ValueChanged()
    End Sub

    Private Sub inviaMailButton_Click(sender As Object, e As EventArgs) Handles inviaMailButton.Click
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("Selezionare prima un operatore!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Fewer than two rows means only the header row is present.
        If Grid1.RowsCount < 2 Then
            MsgBox("Attenzione: Non ci sono appuntamenti da segnalare", vbExclamation)
            Exit Sub
        End If

        ' Index 0 (no operator filter) sends the full list to the administrator. Any other index
        ' sends that operator's appointments to that operator.
        If ComboBox1.SelectedIndex = 0 Then
            Dim p = MsgBox("Stai per inviare una mail all'amministratore, vuoi continuare?", vbYesNo + vbQuestion)
            If p <> MsgBoxResult.Yes Then Exit Sub
            Try
                If InviaMailAdOperatore(0, True) Then
                    MsgBox("Email inviata con successo!", vbInformation)
                End If
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            End Try
        Else
            Dim f = MsgBox("Stai per inviare una mail all'operatore selezionato, vuoi continuare?", vbYesNo + vbQuestion)
            If f <> MsgBoxResult.Yes Then Exit Sub

            Try
                If InviaMailAdOperatore(ComboBox1.SelectedValue, True) Then
                    MsgBox("Email inviata con successo!", vbInformation)
                End If
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            End Try


        End If
    End Sub

    ''' <summary>
    ''' An ID of 0 selects the administrator as recipient but still builds the list for all
    ''' operators. A blank e-mail or an empty list returns False without sending. Any exception is
    ''' shown in a message box and turned into False, so callers only see the result.
    ''' </summary>
    Function InviaMailAdOperatore(_id As Integer, Optional showMex As Boolean = False) As Boolean
        Try

            Dim destinatario As New Utente()

            If _id = 0 Then
                destinatario.CaricaDati(Utente.restituisciIDOpAdmin)
            Else
                destinatario.CaricaDati(_id)
            End If

            If Trim(destinatario.Email) = "" Then
                If showMex Then
                    MsgBox("Specificare prima un email valida per questo operatore in gestione operatori", vbExclamation)
                End If

                Return False
            End If
            ' The body is rebuilt from the data rather than read from the grid, so it reflects the
            ' current date range, payment options and sort for this recipient.
            Dim dtDaInviare = getDataTable(_id)

            If dtDaInviare.Rows.Count <= 0 Then
                Return False
            End If


            Dim mtB = "<html>
<head>
<style>
table, th, td {
  border: 1px solid;
  border-collapse: collapse;
  padding: 15px;
  text-align: left;
}

.subInt, th{
background-color: blue;
color:white;
}

</style>
</head>
<body>
<table> "
            For Each row As DataRow In dtDaInviare.Rows
                mtB = mtB + "<tr>"
                ' A header row becomes one blue cell spanning five columns, followed by a row of
                ' column titles. Appointment rows get one cell per visible field, and Colora and
                ' Data1 are left out.
                If row.Item("colora") Then
                    mtB = mtB & "<td class=""subInt"" colspan=""5"">" & row.Item("Data") & "</td>"
                    mtB = mtB + "<tr>
<th>Data</th>
<th>Cliente</th>
<th>Trattamento</th>
<th>Cabina</th>
<th>Operatore</th>
</tr>"
                Else
                    mtB = mtB & "<td>" & row.Item("Data") & "</td>"
                    mtB = mtB & "<td>" & row.Item("Cliente") & "</td>"
                    mtB = mtB & "<td>" & row.Item("Trattamento") & "</td>"
                    mtB = mtB & "<td>" & row.Item("Cabina") & "</td>"
                    mtB = mtB & "<td>" & row.Item("Operatore") & "</td>"
                End If
                mtB = mtB + "</tr>"

            Next

            mtB = mtB + "</table></body>
</html>"


            Dim strDa As String = "Appuntamenti dal " + DateTimePicker1.Value.ToShortDateString + " al " + DateTimePicker2.Value.ToShortDateString
            ' The subject names a single day when both pickers share the same date, and a range
            ' otherwise.
            If DateTimePicker1.Value.Date = DateTimePicker2.Value.Date Then
                strDa = "Appuntamenti del " + DateTimePicker2.Value.ToShortDateString
            End If
            Call _WebS.InviaMailPRINORO(destinatario.Email, strDa, mtB)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same LavoraDt and sort path as the grid refresh, but always passes the operator ID,
    ''' with 0 for all operators. It returns the sorted copy, not the view.
    ''' </summary>
    Public Function getDataTable(Optional _idOp As Integer = 0) As DataTable
        Dim dt As DataTable = New Appuntamento().AppuntamentiNonAnnullatiInvervallo(DateTimePicker1.Value, DateTimePicker2.Value, UtenteLoggato.CodiceCentro, _idOp)

        Dim dtDaInviare = LavoraDt(dt, _idOp)

        If ComboBox3.SelectedIndex <= 0 Then
            dtDaInviare.DefaultView.Sort = "Data1 ASC, Colora DESC, Operatore ASC, Data ASC"
        End If

        Return dtDaInviare.DefaultView.ToTable
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Grid1.RowsCount < 2 Then
            MsgBox("Attenzione: Non ci sono appuntamenti da segnalare", vbExclamation)
            Exit Sub
        End If
        Dim f = MsgBox("Stai per inviare una mail a tutti gli operatori, vuoi continuare?", vbYesNo + vbQuestion)
        If f <> MsgBoxResult.Yes Then Exit Sub
        Try

            ' Each combo item is a data row whose first field is the operator ID. Entries at or
            ' below 0 are skipped. Calls run with messages off, so operators without an e-mail
            ' address are passed over silently.
            For Each row As DataRowView In ComboBox1.Items
                If row.Item(0) <= 0 Then
                    Continue For
                End If
                InviaMailAdOperatore(row.Item(0))
            Next

            Try
                ' After the per-operator mails, the administrator receives the full list for all
                ' operators.
                InviaMailAdOperatore(0)
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            End Try

            MsgBox("Email inviata con successo!", vbInformation)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
