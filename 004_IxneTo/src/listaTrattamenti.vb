Option Compare Text
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml

''' <summary>
''' Form che contiene l'elenco dei trattamenti registrati per il centro.
''' </summary>
Public Class ListaTrattamenti

    ''' <summary>
    ''' Sent as the password argument on every web-service call in the synchronization methods
    ''' below, together with ModuloImpostazioni.PIVA, which selects the centre's data on the
    ''' service.
    ''' </summary>
    Friend Const passOnline = "YOUR_SERVICE_PASSWORD"

    ''' <summary>
    ''' Runs on Load. cerca also handles Load, but formLoaded is still False during Load, so the
    ''' category combo filled here is not yet applied as a filter.
    ''' </summary>
    Private Sub SetStringLang() Handles Me.Load

        If ModuloImpostazioni._maximizeFormEnabled Then Me.WindowState = FormWindowState.Maximized

        ' cerca treats index 0 of this combo as "no category filter" because it only adds a
        ' condition when SelectedIndex > 0.
        CaricaInComboBox.CaricaCategorieInComboBox(catTrattComboBox, False, False, True)

        ' The button is shown when either premium module is on. If both are on, syncButton_Click
        ' takes the offline-booking path.
        If ModuloAccesso.LockPremium.moduloPrenotazioneOffline Or ModuloAccesso.LockPremium.moduloListinoOnline Then
            syncButton.Visible = True
            tt.SetToolTip(syncButton, stringT)
        Else
            syncButton.Visible = False
        End If

        ' GroupBox4 is only made visible here, never hidden, so for other destinations it keeps
        ' its designer setting.
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then GroupBox4.Visible = True

    End Sub

    Private Sub ShownSub() Handles Me.Shown

        ' Set only on Shown, so category-combo changes raised while the form is being built cannot
        ' add an id_cat condition in cerca.
        formLoaded = True

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the in-memory dtTr on each keystroke, on Load, on category change and
    ''' on RadioButton2 toggling. CheckedChanged fires both when the button is checked and when it
    ''' is unchecked, so switching away re-runs the search without that filter.
    ''' </summary>
    Friend Sub cerca() Handles TextBox1.KeyUp, Me.Load, catTrattComboBox.SelectedIndexChanged, RadioButton2.CheckedChanged

        ' Removes the Modifica and Aggiungi columns added on the previous run. These same
        ' instances are added again below, and a column that still belongs to the grid cannot be
        ' added a second time.
        DataGridView1.Columns.Clear()

        Try
            Dim filtro As String = ""

            ' Each condition in filtro starts with " AND" so it can be appended directly to the
            ' base expression. This one keeps only rows with a non-empty idUt or a positive
            ' idMacc.
            If RadioButton2.Checked Then filtro = " AND (idUt <> '' OR idMacc > 0)   "

            If formLoaded Then
                If catTrattComboBox.SelectedIndex > 0 Then
                    filtro &= " AND id_cat='" & catTrattComboBox.SelectedValue & "'   "
                End If
            End If

            ' Builds a DataTable.Select expression in which the typed text is a prefix of Nome.
            ' For example, "Ma" gives Nome LIKE 'Ma%' AND LANG=<language> AND
            ' Version=<destination>, followed by filtro. Rows in other languages or software
            ' versions are always excluded.
            Dim rows As DataRow() = dtTr.Select("Nome LIKE '" & EscapeLike(TextBox1.Text) & "%' AND LANG=" & MultiLangModule.LinguaSelezionata & " AND Version=" & IxneTo.Update.SW.Destination & filtro)

            ' Clone copies only the schema and ImportRow copies each matching row, so the grid is
            ' bound to a separate table and dtTr itself is left untouched.
            Dim dtFiltro = dtTr.Clone

            For Each dr In rows
                dtFiltro.ImportRow(dr)
            Next

            DataGridView1.DataSource = dtFiltro

            ' The currency symbol is appended as a literal after two decimals. With the symbol
            ' "€", a price of 12.5 shows as 12.50€, using the current culture's decimal separator.
            DataGridView1.Columns("Prezzo").DefaultCellStyle.Format = "0.00" & ModuloImpostazioni.SimboloValuta

            ' FillWeight is relative to the default of 100, so Durata gets about half the share of
            ' a default column and Prezzo 40%.
            DataGridView1.Columns("Durata").FillWeight = 50
            DataGridView1.Columns("Prezzo").FillWeight = 40

            ' Hidden columns stay in the data source. CellContentClick still reads ID and Super
            ' from them, while print and export skip them because they are not visible.
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("ORDINE").Visible = False
            DataGridView1.Columns("Super").Visible = False
            DataGridView1.Columns("idUt").Visible = False
            DataGridView1.Columns("LANG").Visible = False
            DataGridView1.Columns("Version").Visible = False
            DataGridView1.Columns("idMacc").Visible = False
            DataGridView1.Columns("id_cat").Visible = False

            Dim st1 As String = My.Resources.listatratt_06
            Dim st2 As String = My.Resources.listatratt_07

            ' The names MOD and CAN are how CellContentClick tells the two button columns apart
            ' and how the export excludes them. In CellContentClick, the CAN column triggers
            ' deletion.
            Modifica.Name = "MOD"
            Modifica.FillWeight = 35
            Modifica.Text = st1
            ' An empty header keeps the button columns out of the printout, since the print
            ' routine skips columns whose HeaderText is "".
            Modifica.HeaderText = ""
            ' Makes every cell in the column show the column's Text instead of a per-row value.
            Modifica.UseColumnTextForButtonValue = True
            Modifica.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Aggiungi.Name = "CAN"
            Aggiungi.FillWeight = 35
            Aggiungi.Text = st2
            Aggiungi.HeaderText = ""
            Aggiungi.UseColumnTextForButtonValue = True
            Aggiungi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(Aggiungi)

            TranslateDGV()

            DataGridView1.ClearSelection()

        Catch ex As Exception
            ex.CatchError(Nothing, "")
        End Try

    End Sub

    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        ' The form is closed first, then Intro is brought forward only if it is open.
        Me.Close()

        If FunzioniFormMDI.VerificaFormAperto("Intro") Then Intro.BringToFront()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' Resolves the column by name on each click because cerca recreates the columns, which can
        ' change their indexes.
        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then

            ' Rows whose Super flag is True cannot be edited (noMOd) or deleted (noPren).
            If DataGridView1.Rows(e.RowIndex).Cells("Super").Value = True Then
                MsgBox(noMOd, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The order matters: the edit form is opened, its TrattamentoLoad gets the ID, data
            ' for that ID is loaded, and only then is LoadInForm called. The toilettatura
            ' destination uses its own edit form.
            If IxneTo.Update.SW.Destination <> Software.DestinatarioSoftware.Toilettatura Then
                FunzioniFormMDI.ApriForm(ModificaTrattamento, Home)
                ModificaTrattamento.TrattamentoLoad.ID = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
                ModificaTrattamento.TrattamentoLoad.CaricaDati(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)
                ModificaTrattamento.LoadInForm()
            Else
                FunzioniFormMDI.ApriForm(ModificaTrattamentoToilettatura, Home)
                ModificaTrattamentoToilettatura.TrattamentoLoad.ID = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
                ModificaTrattamentoToilettatura.TrattamentoLoad.CaricaDati(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)
                ModificaTrattamentoToilettatura.LoadInForm()
            End If

        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then

            If DataGridView1.Rows(e.RowIndex).Cells("Super").Value = True Then
                MsgBox(noPren, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim selected As Object

            ' The confirmation text is dialog1, then the treatment name, then dialog2.
            selected = MsgBox(dialog1 & DataGridView1.Rows(e.RowIndex).Cells("Nome").Value & dialog2, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            If selected = vbYes Then
                Dim tr1 As New Trattamento

                tr1.CaricaDati(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)

                ' If canDelete is False the deletion is abandoned without any message from this
                ' form.
                If tr1.canDelete = False Then Exit Sub

                tr1.DeleteLogicoTrattamento(DataGridView1.Rows(e.RowIndex).Cells("ID").Value, True)

                ' dtTr is reloaded from storage because cerca only filters the in-memory table;
                ' without this the deleted treatment would still be listed.
                dtTr = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataTableGestione(" minuti")

                ' Clearing the shared tables makes the code that uses them, such as the sync
                ' methods below, rebuild them on next use when they are Nothing.
                dtPublic._DtTrattPublic = Nothing
                dtPublic._dtOpPublic = Nothing

                cerca()
            End If

        End If

    End Sub

    'tasto nuovo trattamento 
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' New treatments open a different form for the toilettatura destination, matching the edit
        ' branch above.
        If IxneTo.Update.SW.Destination <> Software.DestinatarioSoftware.Toilettatura Then
            FunzioniFormMDI.ApriForm(NuovoTrattamento, Home)
        Else
            FunzioniFormMDI.ApriForm(NuovoTrattamentoToilettatura, Home)
        End If

    End Sub

#Region "dataGridView"

    Private Sub TranslateDGV()

        Dim st1 As String = My.Resources.listatratt_08
        Dim st2 As String = My.Resources.listatratt_09
        Dim st3 As String = My.Resources.listatratt_10
        Dim st4 As String = My.Resources.listatratt_11

        With DataGridView1
            .Columns("Nome").HeaderText = st1
            .Columns("Categoria").HeaderText = st2
            .Columns("Durata").HeaderText = st3
            .Columns("Prezzo").HeaderText = st4
        End With

    End Sub

#End Region

#Region "Excell"

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "Excel File (*.xlsx)|*.xlsx"
        saveFileDialog.FilterIndex = 1


        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                Dim tempFile As New FileInfo(saveFileDialog.FileName)

                ' An existing file is deleted so that ExcelPackage starts a new workbook instead
                ' of opening the old one, where adding "Sheet1" again would fail.
                If tempFile.Exists Then
                    tempFile.Delete()
                End If

                Using package As New ExcelPackage(tempFile)
                    Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")

                    ' FORMAT: Setta l'orientamento di stampa della pagina e la modalità di stampa ADATTA
                    worksheet.PrinterSettings.Orientation = eOrientation.Landscape
                    worksheet.PrinterSettings.FitToPage = True

                    Dim dt As New DataTable
                    ' Despite its name, nColHidden counts the exported columns: visible ones other
                    ' than DEL, MOD and CAN.
                    Dim nColHidden As Integer = 0

                    For Each col As DataGridViewColumn In DataGridView1.Columns
                        If col.Visible And col.Name <> "DEL" And col.Name <> "MOD" And col.Name <> "CAN" Then
                            dt.Columns.Add(col.HeaderText)
                            nColHidden += 1
                        End If

                    Next

                    ' row

                    For Each row As DataGridViewRow In DataGridView1.Rows
                        Dim j As Integer = 0
                        ' The array has one slot per exported column. It is filled in the same
                        ' column order and with the same filter used to build dt's columns, so the
                        ' values line up with the headers.
                        Dim Sor(nColHidden - 1) As String


                        'add value in cell
                        For Each cell As DataGridViewCell In row.Cells
                            If DataGridView1.Columns(cell.ColumnIndex).Visible And DataGridView1.Columns(cell.ColumnIndex).Name <> "DEL" And DataGridView1.Columns(cell.ColumnIndex).Name <> "MOD" And DataGridView1.Columns(cell.ColumnIndex).Name <> "CAN" Then
                                ' FormattedValue is used, so prices are written as text that
                                ' already carries the currency format rather than as numbers.
                                Sor(j) = cell.FormattedValue
                                j += 1
                            End If
                        Next

                        dt.Rows.Add(Sor)
                    Next

                    ' With the header flag True, the DataTable column names go in row 1 and the
                    ' data starts at row 2.
                    worksheet.Cells("A1").LoadFromDataTable(dt, True) 'inserisce i dati nella pagina excel

                    ' AutoFit
                    worksheet.Cells.AutoFitColumns()

                    ' Formattazione dell'intestazione
                    Using headerRange As ExcelRange = worksheet.Cells(1, 1, 1, nColHidden)
                        headerRange.Style.Font.Bold = True
                        headerRange.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        headerRange.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                        headerRange.Style.Font.Color.SetColor(Color.White)
                    End Using

                    package.Save()
                End Using

                Dim result = MsgBox($"File Excel ""{tempFile.Name}"" generato con successo. Vuoi aprirlo ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)

                If result = MsgBoxResult.Yes Then
                    ' Process.Start on a file path opens it with the application associated with
                    ' .xlsx files.
                    Process.Start(tempFile.FullName)
                End If

            Catch ex As Exception
                ' Any failure in the steps above, such as a file that cannot be deleted or
                ' written, ends up here.
                MsgBox("Failed to export to Excel. Original error: " & ex.Message, MsgBoxStyle.OkOnly)
            End Try
        End If
    End Sub

#End Region

#Region "function print"

    ''' <summary>
    ''' The fields from here to strFormat hold print state across PrintPage calls. BeginPrint resets
    ''' them for each job, and PrintPage reads and advances them page by page.
    ''' </summary>
    Private arrColumnLefts As New ArrayList()

    Private arrColumnWidths As New ArrayList()

    Private iCellHeight As Integer = 0

    Private iTotalWidth As Integer = 0

    ''' <summary>
    ''' Index of the next grid row to print. It persists between pages so each page resumes where
    ''' the previous one stopped.
    ''' </summary>
    Private iRow As Integer = 0

    Private bFirstPage As Boolean = False

    Private bNewPage As Boolean = False

    Private iHeaderHeight As Integer = 0

    Private strFormat As StringFormat

    ''' <summary>
    ''' Draws as many rows as fit on one page. The column layout is computed only on the first page,
    ''' and a header is drawn at the top of every page.
    ''' </summary>
    Private Sub printDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles print.PrintPage

        Try

            Dim iLeftMargin As Integer = e.MarginBounds.Left

            Dim iTopMargin As Integer = e.MarginBounds.Top

            Dim bMorePagesToPrint As Boolean = False

            Dim iTmpWidth As Integer = 0

            If bFirstPage Then

                For Each gridCol As DataGridViewColumn In DataGridView1.Columns

                    ' A column is printed only if it is visible, not named DEL, and has a
                    ' non-empty header, which leaves out the MOD and CAN buttons. The same test is
                    ' used for headers and cells so iCount indexes stay aligned.
                    If gridCol.Visible And gridCol.Name <> "DEL" And gridCol.HeaderText <> "" Then
                        ' This reduces to Width × MarginBounds.Width / iTotalWidth, scaling the
                        ' printable columns to fill the page width. For example, a 200-pixel
                        ' column out of a 800-pixel total on a 600-unit margin gets 150.
                        iTmpWidth = CType(Math.Floor(gridCol.Width / iTotalWidth * iTotalWidth * (e.MarginBounds.Width / iTotalWidth)), Integer)

                        ' Overwritten for each column, so the header height ends up as the
                        ' measured height of the last printable column plus 11.
                        iHeaderHeight = CInt(e.Graphics.MeasureString(gridCol.HeaderText, gridCol.InheritedStyle.Font, iTmpWidth).Height) + 11

                        arrColumnLefts.Add(iLeftMargin)

                        arrColumnWidths.Add(iTmpWidth)

                        iLeftMargin += iTmpWidth

                    End If

                Next

            End If

            While iRow <= DataGridView1.Rows.Count - 1

                Dim gridRow As DataGridViewRow = DataGridView1.Rows(iRow)

                iCellHeight = gridRow.Height + 5

                Dim iCount As Integer = 0

                ' If the row would pass the bottom margin, the loop stops before iRow is
                ' incremented, so that row is printed first on the next page. bNewPage makes the
                ' header redraw, and clearing bFirstPage keeps the column layout from being added
                ' again.
                If iTopMargin + iCellHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                    bNewPage = True

                    bFirstPage = False

                    bMorePagesToPrint = True

                    Exit While

                Else

                    If bNewPage Then
                        Dim strTop = "Listino"
                        ' The title and the date sit above the top margin, offset upward by the
                        ' text height plus 13. The date is right-aligned by subtracting its
                        ' measured width from the margin's right edge.
                        e.Graphics.DrawString(strTop, New Font(DataGridView1.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(strTop, New Font(DataGridView1.Font, FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                        Dim strDate As [String] = DateTime.Now.ToLongDateString() & " " + DateTime.Now.ToShortTimeString()
                        e.Graphics.DrawString(strDate, New Font(DataGridView1.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(strDate, New Font(DataGridView1.Font, FontStyle.Bold), e.MarginBounds.Width).Width), e.MarginBounds.Top - e.Graphics.MeasureString(strTop, New Font(New Font(DataGridView1.Font, FontStyle.Bold), FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                        iTopMargin = e.MarginBounds.Top

                        For Each GridCol As DataGridViewColumn In DataGridView1.Columns

                            If GridCol.Visible And GridCol.Name <> "DEL" And GridCol.HeaderText <> "" Then

                                ' Each header cell gets a light gray fill, a black border, and its
                                ' text clipped with an ellipsis by strFormat.
                                e.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.LightGray), New Rectangle(arrColumnLefts(iCount), iTopMargin, arrColumnWidths(iCount), iHeaderHeight))

                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(arrColumnLefts(iCount), iTopMargin, arrColumnWidths(iCount), iHeaderHeight))

                                e.Graphics.DrawString(GridCol.HeaderText, GridCol.InheritedStyle.Font, New SolidBrush(GridCol.InheritedStyle.ForeColor), New RectangleF(arrColumnLefts(iCount), iTopMargin, arrColumnWidths(iCount), iHeaderHeight), strFormat)

                                iCount += 1
                            End If

                        Next

                        bNewPage = False

                        iTopMargin += iHeaderHeight

                    End If
                    iCount = 0
                    For Each gridCell As DataGridViewCell In gridRow.Cells
                        ' Cells whose Value is Nothing are not drawn.
                        If Not gridCell.Value Is Nothing Then
                            If gridCell.Visible And DataGridView1.Columns(gridCell.ColumnIndex).Name <> "DEL" And DataGridView1.Columns(gridCell.ColumnIndex).HeaderText <> "" Then
                                e.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.White), New Rectangle(arrColumnLefts(iCount), CType(iTopMargin, Integer), arrColumnWidths(iCount), CType(iCellHeight, Integer)))

                                e.Graphics.DrawString(gridCell.FormattedValue.ToString(), gridCell.InheritedStyle.Font, New SolidBrush(gridCell.InheritedStyle.ForeColor), New RectangleF(arrColumnLefts(iCount), CType(iTopMargin, Integer), arrColumnWidths(iCount), CType(iCellHeight, Integer)), strFormat)

                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(arrColumnLefts(iCount), iTopMargin, arrColumnWidths(iCount), iCellHeight))

                                iCount += 1
                            End If
                        End If
                    Next

                End If
                iRow += 1
                ' Advances by the row height plus the 5 added above, so the next row is drawn
                ' directly below this one.
                iTopMargin += iCellHeight
            End While
            ' HasMorePages True makes the PrintDocument raise PrintPage again, continuing from the
            ' saved iRow.
            If bMorePagesToPrint Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs once per print job before the first page. It resets the shared fields so that a second
    ''' print from the same form starts at row 0 with a fresh column layout.
    ''' </summary>
    Private Sub printDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles print.BeginPrint

        Try
            strFormat = New StringFormat()
            strFormat.Alignment = StringAlignment.Near
            strFormat.LineAlignment = StringAlignment.Center
            strFormat.Trimming = StringTrimming.EllipsisCharacter

            arrColumnLefts.Clear()
            arrColumnWidths.Clear()
            iCellHeight = 0
            iRow = 0
            bFirstPage = True
            bNewPage = True

            ' Calculare la dimensione totale della larghezza delle colonne

            iTotalWidth = 0

            ' iTotalWidth is the sum of the printable columns' widths, the divisor used to scale
            ' them in PrintPage.
            For Each gridCol As DataGridViewColumn In DataGridView1.Columns
                If gridCol.Visible And gridCol.Name <> "DEL" And gridCol.HeaderText <> "" Then
                    iTotalWidth += gridCol.Width
                End If
            Next
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim printD As New PrintDialog()
        printD.Document = print
        printD.UseEXDialog = True
        If System.Windows.Forms.DialogResult.OK = printD.ShowDialog() Then
            print.DocumentName = "Test Page Print"
            ' Print raises BeginPrint and then PrintPage for each page.
            print.Print()
        End If

    End Sub

#End Region

#Region "backup listino per gestionale vetrina"

    Private Sub syncButton_Click(sender As Object, e As EventArgs) Handles syncButton.Click

        If IsConnectionAvailable() Then
            ' The VAT number identifies the centre on the web service, so synchronization is
            ' refused while it is blank.
            If Trim(ModuloImpostazioni.PIVA) = "" Then
                MsgBox("Compilare l'anagrafica!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' If both modules are enabled, only the offline-booking data is sent.
            If ModuloAccesso.LockPremium.moduloPrenotazioneOffline Then
                sincronizzaPerPrenotazioniOffline()
            ElseIf ModuloAccesso.LockPremium.moduloListinoOnline Then
                sincronizzaPerListino()
            End If
            MsgBox("Sincronizzazione avvenuta con successo!", MsgBoxStyle.Information)

        Else

            MsgBox("Connessione non disponibile!", MsgBoxStyle.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Sends three data sets in turn: treatments, hourly slots and categories. For each one, the
    ''' centre's existing server rows are deleted first, then one batch of INSERT statements is sent
    ''' through scriviTrattamentoBulk.
    ''' </summary>
    Sub sincronizzaPerPrenotazioniOffline()
        WebService._WebS.deleteTrattamentiPerSync(ModuloImpostazioni.PIVA, passOnline)

        Dim querytr = ""

        ' The shared treatment table is loaded only if it is not already cached.
        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")

        ' Flags are compared as the strings 'False'. Only treatments that are not deleted, not
        ' hidden and not Super are sent, and only for the current software version and language.
        Dim ListRowTr = dtPublic._DtTrattPublic.Select("DEL='False' AND hide='False' AND Super='False' AND Version='" & IxneTo.Update.SW.Destination & "' AND LANG='" & MultiLangModule.LinguaSelezionata & "'")
        For Each tr As DataRow In ListRowTr
            ' Prices are sent including VAT: Prezzo 50 with PercIVA 22 gives 50 × 1.22 = 61.00
            ' after rounding to two decimals. In names, single quotes are doubled and double
            ' quotes become two single quotes.
            querytr &= "insert into WebPlan_Trattamenti(nome,prezzo,piva,durata,idLocal, idCat) values ('" & CStr(tr("Nome")).Replace("'", "''").Replace("""", "''") & "', '" & Math.Round(tr("Prezzo") * (1 + (ModuloImpostazioni.PercIVA / 100)), 2) & "', '" & ModuloImpostazioni.PIVA & "', '" & tr("Durata") & "', '" & tr("ID") & "', '" & tr("Categoria").ToString.Replace("'", "''") & "' );" & vbCrLf
        Next

        WebService._WebS.scriviTrattamentoBulk(querytr, ModuloImpostazioni.PIVA, passOnline)

        WebService._WebS.deleteFasciaOrariaPerSync(ModuloImpostazioni.PIVA, passOnline)

        Dim queryfo = ""
        Dim startOrario = ModuloImpostazioni.OrarioApertura
        Dim endOrario = ModuloImpostazioni.OrarioChiusura

        ' One slot per whole hour from opening to closing. With opening 9 and closing 13 the slots
        ' are 09:00-10:00 through 12:00-13:00, four in all. If closing is not after opening, no
        ' slot is produced.
        For i As Integer = startOrario To endOrario - 1
            Dim fasciaOraria = i.ToString("00") & ":00-" & (i + 1).ToString("00") & ":00"
            queryfo &= "insert into WebPlan_FasciaOraria(fascia,piva) values ('" + fasciaOraria + "','" + ModuloImpostazioni.PIVA + "');" & vbCrLf
        Next
        WebService._WebS.scriviTrattamentoBulk(queryfo, ModuloImpostazioni.PIVA, passOnline)

        'CATEGORIE impostate da admin
        WebService._WebS.deleteCategoriePerSync(ModuloImpostazioni.PIVA, passOnline)

        Dim querycat = ""

        ' The shared category table is cached in the same way as the treatments, and only rows
        ' with DEL 'False' are sent.
        If IsNothing(dtPublic._dtCategoriePublic) Then dtPublic._dtCategoriePublic = New CategoriaTrattamento().DT("")

        Dim ListRow = dtPublic._dtCategoriePublic.Select("DEL='False'")

        For Each cat As DataRow In ListRow
            querycat &= "insert into WebPlan_CategorieTrattamento(nome,idLocal, piva) " & vbCrLf & "values ('" & CStr(cat("Nome")).Replace("'", "''").Replace("""", "''") & "', '" & cat("ID") & "', '" & ModuloImpostazioni.PIVA & "' );" & vbCrLf
        Next

        WebService._WebS.scriviTrattamentoBulk(querycat, ModuloImpostazioni.PIVA, passOnline)

    End Sub

    ''' <summary>
    ''' Replaces the centre's online price list with one batch. It holds the active treatments with
    ''' promo 'False', followed by the current promotions with promo 'True'.
    ''' </summary>
    Sub sincronizzaPerListino()

        WebService._WebS.deleteListinoPerSync(ModuloImpostazioni.PIVA, passOnline)

        Dim query = ""

        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")

        Dim ListRowTr = dtPublic._DtTrattPublic.Select("DEL='False' AND hide='False' AND Super='False' AND Version='" & IxneTo.Update.SW.Destination & "' AND LANG='" & MultiLangModule.LinguaSelezionata & "'")

        For Each tr As DataRow In ListRowTr
            ' The comma is replaced with a dot, so the price literal has a period decimal whatever
            ' the culture. For example, 61,5 becomes 61.5.
            query &= "insert into IxneToListino(nome,prezzo,piva,promo) values ('" & CStr(tr("Nome")).Replace("'", "''").Replace("""", "''") & "', '" & CStr(Math.Round(tr("Prezzo") * (1 + (ModuloImpostazioni.PercIVA / 100)), 2)).Replace(",", ".") & "' , '" & ModuloImpostazioni.PIVA & "', 'False' );" & vbCrLf
        Next

        '----------PROMO------------
        'query caricata all'interno di form Promo

        Dim cmdPromo As New SqlCeCommand("SELECT Promo.ID, Promo.Nome, Promo.Descrizione, Promo.Validità1, Promo.Validità2,(Promo.Prezzo + (Promo.Prezzo*Impostazioni.IVA/100)) AS Prezzo, Promo.Centro,Promo.DEL, Promo.SempreValida,CASE SempreValida WHEN 'True' THEN 'SI' ELSE 'NO' END AS Sempre, CASE SempreValida WHEN 'False' THEN 'Dal ' + CONVERT(NVARCHAR, Validità1, 105) + ' al ' + CONVERT(NVARCHAR,Validità2,105) ELSE '' END AS Inter FROM Promo CROSS JOIN Impostazioni WHERE (Centro = @Centro) AND (DEL = 'False') AND (SempreValida = 'True') AND (Promo.Nome LIKE '%' + @Testo + '%') OR (Centro = @Centro) AND (DEL = 'False') AND (SempreValida = 'True') AND (Descrizione LIKE '%' + @Testo + '%') OR (Centro = @Centro) AND (DEL = 'False') AND (Validità1 <= GETDATE() AND GETDATE() < DATEADD(day, 1, Validità2)) AND (Promo.Nome LIKE '%' + @Testo + '%') OR (Centro = @Centro) AND (DEL = 'False') AND (Validità1 <= GETDATE() AND GETDATE() < DATEADD(day, 1, Validità2)) AND (Descrizione LIKE '%' + @Testo + '%')", Conn)
        cmdPromo.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        ' The list's search text also filters the promotions. An empty box gives '%%', which
        ' matches every non-null name or description.
        cmdPromo.Parameters.AddWithValue("@Testo", TextBox1.Text)

        Dim timePromo As New Promo

        Dim dt = timePromo.VisualizzaPromoInDS(cmdPromo).Tables(0)

        For Each promi As DataRow In dt.Rows
            ' Promo prices already include VAT from the query, so they are only rounded here.
            query &= "insert into IxneToListino(nome,prezzo,piva,promo) values ('" & CStr(promi("Nome")).Replace("'", "''").Replace("""", "''") & "', '" & CStr(Math.Round(promi("Prezzo"), 2)).Replace(",", ".") & "' , '" & ModuloImpostazioni.PIVA & "', 'True' );" & vbCrLf
        Next

        '--------------------------------------
        WebService._WebS.scriviTrattamentoBulk(query, ModuloImpostazioni.PIVA, passOnline)

    End Sub

#End Region

    ''' <summary>
    ''' Stays False until the Shown event, so cerca ignores the category combo until then.
    ''' </summary>
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' The resource strings below are read once, when the form instance is constructed.
    ''' </summary>
    Private dialog1 As String = My.Resources.listatratt_01

    Private dialog2 As String = My.Resources.listatratt_02

    Private noMOd As String = My.Resources.listatratt_03

    Private noPren As String = My.Resources.listatratt_04

    Private stringT As String = My.Resources.listatratt_05

    Private tt As New ToolTip

    ''' <summary>
    ''' This instance and Aggiungi are reused on every cerca call, which removes them with
    ''' Columns.Clear and adds them again.
    ''' </summary>
    Private Modifica As New DataGridViewButtonColumn

    Private Aggiungi As New DataGridViewButtonColumn

    ''' <summary>
    ''' Initialized when the form object is constructed, before Load, so cerca can filter it on the
    ''' first Load. After a deletion it is replaced.
    ''' </summary>
    Friend dtTr As DataTable = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataTableGestione(" minuti")

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        FunzioniFormMDI.ApriForm(RicercaCategoria, Home)
    End Sub

    Private Sub gestRazzeButton_Click(sender As Object, e As EventArgs) Handles gestRazzeButton.Click
        FunzioniFormMDI.ApriForm(gestionerazze, Home)
    End Sub

End Class
