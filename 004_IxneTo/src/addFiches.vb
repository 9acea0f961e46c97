' Lets the user create or edit a fiche, a saved list of treatments for one client, each with a
' quantity and an assigned operator. On Load the grid is filled with every treatment of the user's
' centre (idpromo 0) plus one row per treatment inside each non-deleted promo, sorted by name.
' Unbound check, quantity and operator columns are then added. On Shown, new fiches get the
' default elements pre-checked, while loadInForm fills the grid from a stored fiche. Button1_Click
' validates, writes the fiche and its rows, and optionally notifies by mail and prints. Option
' Compare Text makes the string comparisons here case-insensitive, so "check" and "Check" match.
Option Compare Text
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Web
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports SourceGrid
Imports SourceGrid.Cells.Views


Public Class addFiches
    ''' <summary>
    ''' When True, saving edits fiche _idDaMod instead of inserting, replaces its items and may send
    ''' a notification; it also disables default preselection, and it is read during Load and Shown.
    ''' </summary>
    Friend _edit As Boolean = False
    ''' <summary>
    ''' Id of the fiche being edited; Nothing assigned to an Integer gives 0.
    ''' </summary>
    Friend _idDaMod As Integer = Nothing
    ''' <summary>
    ''' Set only by salveStampaButton_Click so that Button1_Click prints after saving; the Finally
    ''' block in Button1_Click resets it.
    ''' </summary>
    Private _varStampa As Boolean = False


    Private Sub addFiches_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (_edit) Then
            Me.Text = "Modifica fiches"
        End If

        CaricaInComboBox.CaricaClientiCombo(ComboBox1, True)

        ' Plain treatments of the current user's centre, used as the rows without a promo.
        Dim _dtTratt As DataTable = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataTableTrattamenti

        Dim _dtElementiPromo As DataTable = dtElementiPromo()
        ' Clone copies only the schema (ID, Trattamento, idpromo, Prezzo), so plain treatments and
        ' promo rows share one column layout.
        Dim _dt As DataTable = _dtElementiPromo.Clone

        For Each rowTratt As DataRow In _dtTratt.Rows
            ' Plain treatments get idpromo 0 and no Prezzo; on save that 0 selects
            ' tipo_trattamento instead of tipo_promo.
            _dt.Rows.Add(rowTratt.Item("ID"), rowTratt.Item("Nome"), 0)
        Next

        Dim Dt2 As DataTable = _dt.Copy


        For Each dr As DataRow In _dtElementiPromo.Rows
            Dt2.ImportRow(dr)
        Next

        Dim Dt3 As DataTable = Dt2.Clone
        ' An empty filter with a sort returns every row ordered by name, and importing them into
        ' an empty clone yields a sorted table, e.g. "Massaggio" before "Massaggio (Promo X)".
        For Each row As DataRow In Dt2.Select("", "Trattamento ASC")
            Dt3.ImportRow(row)
        Next


        DataGridView1.DataSource = Dt3

        ' Must run after DataSource is set, because it refers to the bound columns ID, idpromo,
        ' Prezzo and Trattamento.
        formattadgv()
    End Sub

    Sub ImpostaTuttiUno() Handles Me.Shown

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' An empty formatted value means the quantity was never set; it defaults to 1.
            If row.Cells("qta").FormattedValue = "" Then row.Cells("qta").Value = 1
        Next


        'carica la datagrid con gli elementi predefiniti

        Dim _dt As DataTable = elementi_pred_fiches.loadDefault()

        For Each _row As DataRow In _dt.Rows
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' The defaults are matched on both treatment id and promo id, so a default with
                ' idpr 0 checks only the plain row and not the promo variant. Exit For stops at
                ' the first matching grid row, and when editing nothing is checked here.
                If Not _edit AndAlso _row.Item("idtr") = row.Cells("ID").Value AndAlso
                        _row.Item("idpr") = row.Cells("idpromo").Value Then
                    row.Cells("Check").Value = True
                    Exit For
                End If
            Next
        Next

        ' Commits the programmatic check values and redraws, leaving no row highlighted.
        DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        DataGridView1.Refresh()
        DataGridView1.RefreshEdit()
        DataGridView1.ClearSelection()


    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the three editable unbound columns and hides the bound key, promo and price columns.
    ''' </summary>
    Sub formattadgv()
        Dim _headerQta = My.Resources.addpromo_05
        Dim _headertratt = My.Resources.addpromo_06
        Dim _headerPrice = My.Resources.addpromo_07

        With DataGridView1
            Dim CheckColumn As New DataGridViewCheckBoxColumn
            Dim QtaText As New DataGridViewTextBoxColumn
            Dim OpCombo As New DataGridViewComboBoxColumn

            CheckColumn.Name = "Check"
            CheckColumn.FillWeight = 25
            CheckColumn.DisplayIndex = 0
            CheckColumn.HeaderText = ""

            QtaText.Name = "qta"
            QtaText.FillWeight = 35
            QtaText.DisplayIndex = 1
            QtaText.HeaderText = _headerQta
            QtaText.ReadOnly = False

            OpCombo.Name = "op"
            OpCombo.FillWeight = 50
            OpCombo.HeaderText = "Operatore"
            OpCombo.ReadOnly = False
            ' The list starts with a "Seleziona..." entry with ID 0, which selezionatoOperatore
            ' treats as no operator chosen.
            OpCombo.DataSource = CaricaOperatriciInComboBox_DGV()
            OpCombo.DisplayMember = "NAME"
            OpCombo.ValueMember = "ID"
            ' A combo cell's value must match one of the ValueMember items; rows start at 0L, the
            ' placeholder entry.
            OpCombo.ValueType = GetType(Long)

            .Columns("Trattamento").HeaderText = _headertratt

            .Columns("ID").Visible = False
            .Columns("idpromo").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns.Add(CheckColumn)
            .Columns.Add(QtaText)
            .Columns.Add(OpCombo)
            ' The quantity column stays hidden, so quantities remain 1 unless loaded from a saved
            ' fiche.
            .Columns("qta").Visible = False
        End With


        For Each col As DataGridViewColumn In DataGridView1.Columns
            ' Every bound column becomes read-only; only the check box, quantity and operator can
            ' be edited.
            If col.Name <> "Check" And col.Name <> "qta" And col.Name <> "op" Then col.ReadOnly = True
        Next


        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("qta").Value = 1
            Dim cboCell As DataGridViewComboBoxCell = DirectCast(row.Cells("op"), DataGridViewComboBoxCell)
            ' FormatAtShown applies these same defaults again when the form is shown.
            cboCell.Value = 0L
        Next
    End Sub


    ''' <summary>
    ''' Runs on Shown and reapplies the read-only rule. It writes 1 into every row's qta, whatever
    ''' it held before, but resets op to the placeholder only where it is empty, so an operator
    ''' already set is kept.
    ''' </summary>
    Private Sub FormatAtShown() Handles Me.Shown
        For Each col As DataGridViewColumn In DataGridView1.Columns
            If col.Name <> "Check" And col.Name <> "qta" And col.Name <> "op" Then col.ReadOnly = True
        Next

        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("qta").Value = 1
            If IsNothing(row.Cells("op").Value) Then
                Dim cboCell As DataGridViewComboBoxCell = DirectCast(row.Cells("op"), DataGridViewComboBoxCell)
                cboCell.Value = 0L
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns False as soon as any checked row has op 0 or less; unchecked rows are skipped by the
    ''' empty Then branch. Example: one checked row still on "Seleziona..." (0) gives False.
    ''' </summary>
    Friend Function selezionatoOperatore() As Boolean

        'controlla se è stato selezionato almeno un operatore...
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A check cell never clicked holds Nothing, which VB compares as equal to False, so
            ' such rows count as unchecked.
            If row.Cells("check").Value = False Then
            ElseIf row.Cells("op").Value <= 0 Then
                Return False
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' Checks run in order: a client must be chosen (index 0 counts as none), then at least one row
    ''' must be checked, then each checked row needs an operator. Any failure shows a message and
    ''' returns before anything is written.
    ''' </summary>
    Private Sub Button1_Click() Handles Button1.Click
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare il cliente!", MsgBoxStyle.Exclamation)
            Return
        End If
        If almenoUnElementoCheckato() = False Then
            MsgBox("Selezionare almeno un elemento!", MsgBoxStyle.Exclamation)
            Return
        End If
        If selezionatoOperatore() = False Then
            MsgBox("Selezionare l'operatore per ogni elemento selezionato", MsgBoxStyle.Exclamation)
            Return
        End If


        Try
            ' The fiche header is built from the selected client's id.
            Dim _fiches As New fiches(ComboBox1.SelectedValue)
            If _edit = False Then
                _fiches.addtodb()
            Else
                _fiches.edit(_idDaMod)
            End If

            ' Reads the identity generated by the insert just above, so it must directly follow
            ' addtodb; in edit mode the value is replaced by _idDaMod below.
            Dim _idfich As Integer = ModuloAccesso.RecuparaIdentity("fiches")

            If _edit Then
                Dim _e As New fiches_ogg
                ' Editing replaces the item list completely: all old items are deleted and the
                ' currently checked rows are inserted again.
                _e.deleteAll(_idDaMod)
                _idfich = _idDaMod
            End If

            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells("Check").Value = False Then Continue For

                Dim _ogg_fich As New fiches_ogg
                _ogg_fich.idFiches = _idfich
                _ogg_fich.idOgg = row.Cells("ID").Value
                _ogg_fich.qta = row.Cells("qta").Value
                _ogg_fich.idPromo = row.Cells("idpromo").Value
                _ogg_fich.idOp = row.Cells("op").Value
                ' A positive promo id marks the item as part of a promo; 0 marks a plain
                ' treatment.
                If _ogg_fich.idPromo > 0 Then _ogg_fich.tipo = fiches_ogg.tipoOggFiches.tipo_promo Else _ogg_fich.tipo = fiches_ogg.tipoOggFiches.tipo_trattamento
                ' Stores the displayed name, e.g. "Massaggio (Promo X)"; printFunction later
                ' prints this saved text.
                _ogg_fich.blog = row.Cells("Trattamento").FormattedValue
                ' A quantity of zero or below is saved as 1.
                If _ogg_fich.qta <= 0 Then _ogg_fich.qta = 1
                _ogg_fich.addtodb()
            Next

            If _edit Then
                ' The notification goes out only when editing, when the mail module is enabled,
                ' when the user is not an administrator and when _notifyService is set.
                If LockPremium.moduloNotificaMail AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso _notifyService Then
                    ' All four company mail settings must be non-empty before sending is
                    ' attempted.
                    If MailComp <> "" And PassComp <> "" And SMTPPortComp <> "" And SMTPServerComp <> "" Then

                        If IsConnectionAvailable() Then
                            ' The company address is both sender and recipient; the body names the
                            ' fiche number and the operator who changed it.
                            _WebS.InviaMail(MailComp, Trim(MailComp), "Notifica", "E' stata modificata la fiche n° " & _idDaMod & " dall'operatore " & ModuloAccesso.UtenteLoggato.Cognome & " " & ModuloAccesso.UtenteLoggato.Nome, SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)

                            Dim log As New LogInvii(Today.Date, 0, "Email", LogInvii.ModuloLogInvii.notifica, MailComp)
                            log.Add()
                        Else
                            ' Without a connection, nothing is sent and the failure is written to
                            ' the text log instead.
                            GatewaySMS.LogInviiTxt.Write("Invio MAIL modifica fiche NON riuscito: assenza connessione")
                        End If
                    End If
                End If
            End If


            MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
            ' Prints from the database rows just written; in edit mode _idfich equals _idDaMod.
            If _varStampa Then printFunction(_idfich, _fiches_stampaOp)


            ' Refreshes the fiche list if that form is open, so it shows the change.
            If FunzioniFormMDI.VerificaFormAperto("gestFiches") = True Then
                gestFiches.ComboBox1_SelectedIndexChanged()
            End If

            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Resets the print flag even after an error, so a later plain save does not print.
            _varStampa = False

        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first checked row and False for an empty grid or none checked.
    ''' </summary>
    Function almenoUnElementoCheckato() As Boolean
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("Check").Value = True Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fills the form from stored fiche _idDaMod: it selects the client, then for each saved item
    ''' checks the grid row with the same promo id and item id and restores its quantity and
    ''' operator.
    ''' </summary>
    Friend Sub loadInForm()
        Dim dt1 As DataTable = New fiches().returndt(True, Nothing)
        ' The id filter is built as a quoted string; an id with no match leaves the form
        ' untouched.
        Dim wres As DataRow() = dt1.Select("id='" & _idDaMod & "'")

        If wres.Length > 0 Then
            ComboBox1.SelectedValue = wres(0).Item("idCliente")
            Dim dtogg As DataTable = New fiches_ogg().returndt(_idDaMod)

            For Each rowogg As DataRow In dtogg.Rows
                For Each row As DataGridViewRow In DataGridView1.Rows

                    ' Both keys must match, because one treatment can appear once as a plain row
                    ' and once per promo.
                    If rowogg.Item("idpromo") = row.Cells("idPromo").Value AndAlso
                       rowogg.Item("idogg") = row.Cells("ID").Value Then

                        row.Cells("Check").Value = True
                        row.Cells("qta").Value = rowogg.Item("qta")
                        Dim cboCell As DataGridViewComboBoxCell = DirectCast(row.Cells("op"), DataGridViewComboBoxCell)
                        ' CLng makes the value match the operator column's Long value type and its
                        ' list items.
                        cboCell.Value = CLng(rowogg.Item("idOp"))
                        Exit For
                    ElseIf row.Cells("qta").FormattedValue = "" Then
                        row.Cells("qta").Value = 1

                    End If
                Next
            Next

        End If

    End Sub
    Private Sub salveStampaButton_Click(sender As Object, e As EventArgs) Handles salveStampaButton.Click
        Try

            ' Calling Button1_Click directly reuses the whole validate-and-save path, with the
            ' flag adding the print step.
            _varStampa = True

            Cursor = Cursors.WaitCursor
            Button1_Click()
            Cursor = Cursors.Default

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the printout from the saved items rather than from the grid: quantity, saved name and
    ''' operator name, laid out in a SourceGrid with a header row and printed on a small custom
    ''' page.
    ''' </summary>
    Friend Sub printFunction(_idfich As Integer, Optional _colonnaOperatore As Boolean = False)

        Dim _dtFicheOgg As DataTable = New fiches_ogg().returndt(_idfich)
        Dim MyCliente = New Cliente
        MyCliente.CaricaDati(ComboBox1.SelectedValue)

        Dim dtStampa As New DataTable
        dtStampa.Columns.Add("Qta", GetType(Integer))
        dtStampa.Columns.Add("Trattamento", GetType(String))
        dtStampa.Columns.Add("Operatore", GetType(String))

        Dim nomeOperatore As String = ""

        For Each rowOgg As DataRow In _dtFicheOgg.Rows
            nomeOperatore = ""
            If rowOgg.Item("idOp") > 0 Then
                ' Operators, deleted ones included, are loaded once into the shared table, so a
                ' name still resolves after the operator is removed.
                If IsNothing(_dtOpPublic) Then _dtOpPublic = New Utente With {.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate

                Dim RowUt As DataRow() = _dtOpPublic.Select("ID='" & rowOgg.Item("idOp") & "'")
                ' If the id is not found, the operator name stays empty.
                If RowUt.Length > 0 Then nomeOperatore = RowUt(0).Item("Cognome") & " " & RowUt(0).Item("Nome")
            End If

            dtStampa.Rows.Add(rowOgg.Item("qta"), rowOgg.Item("blog"), nomeOperatore)
        Next

        Dim sGrid As New SourceGrid.Grid()
        ' One extra row holds the headers, so data row n goes to grid row n.
        sGrid.Redim(dtStampa.Rows.Count + 1, dtStampa.Columns.Count)

        sGrid(0, 0) = New SourceGrid.Cells.ColumnHeader()
        sGrid(0, 1) = New SourceGrid.Cells.ColumnHeader()
        sGrid(0, 2) = New SourceGrid.Cells.ColumnHeader()

        sGrid(0, 0).Value = "Q."
        sGrid(0, 1).Value = "Trattamento"
        sGrid(0, 2).Value = "Operatore"

        Dim _l = 1
        For Each r As DataRow In dtStampa.Rows
            sGrid(_l, 0) = New SourceGrid.Cells.Cell()
            sGrid(_l, 1) = New SourceGrid.Cells.Cell()
            sGrid(_l, 2) = New SourceGrid.Cells.Cell()

            sGrid(_l, 0).Value = r.Item(0)
            sGrid(_l, 1).Value = r.Item(1)
            sGrid(_l, 2).Value = r.Item(2)

            ' Treatment names wrap instead of being cut off.
            sGrid(_l, 1).View.WordWrap = True

            _l = _l + 1
        Next

        For Each columnInfo As SourceGrid.GridColumn In sGrid.Columns
            ' Columns stretch and auto-size; the treatment and operator columns get minimum widths
            ' of 250 and 130.
            columnInfo.AutoSizeMode = SourceGrid.AutoSizeMode.EnableStretch Or SourceGrid.AutoSizeMode.EnableAutoSize

            If columnInfo.Index = 1 Then
                columnInfo.MinimalWidth = 250
            End If
            If columnInfo.Index = 2 Then
                columnInfo.MinimalWidth = 130
            End If


        Next

        For Each columnInfo As SourceGrid.GridColumn In sGrid.Columns
            sGrid.Columns.AutoSizeColumn(columnInfo.Index)
        Next

        sGrid.Rows.AutoSize(True)


        If sGrid.Rows.Count <= 0 Then
            MsgBox("Non risulta nulla da stampare in griglia", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        'TOLGO L'OPERATORE
        If _colonnaOperatore = False Then
            ' Removes the last column, Operatore, when operator names are not wanted.
            sGrid.Columns.Remove(sGrid.Columns.Count - 1)
        End If

        sGrid.Refresh()
        sGrid.Update()

        Dim printDialog As New PrintDialog
        Dim printDoc1 = New SourceGrid.Exporter.GridPrintDocument(sGrid)
        printDoc1.DefaultPageSettings.Landscape = False

        printDoc1.CellPrintView.WordWrap = True
        printDoc1.CellPrintView.TrimmingMode = TrimmingMode.None
        printDoc1.HeaderCellPrintView.TrimmingMode = TrimmingMode.None
        printDoc1.HeaderCellPrintView.WordWrap = True

        ' PaperSize dimensions are in hundredths of an inch, so this page is 3.13 by 5.83 inches,
        ' with 0.05-inch margins below.
        Dim CustomSize1 As Printing.PaperSize = New Printing.PaperSize("A6", 313, 583)

        ' The size and margins are set both on the printer defaults and on the document defaults.
        printDoc1.PrinterSettings.DefaultPageSettings.PaperSize = CustomSize1
        printDoc1.PrinterSettings.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 5, 5, 5)

        printDoc1.DefaultPageSettings.PaperSize = CustomSize1
        printDoc1.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 5, 5, 5)

        ' The print range covers every row and the columns left after the optional removal.
        printDoc1.RangeToPrint = New SourceGrid.Range(0, 0, sGrid.Rows.Count - 1, sGrid.Columns.Count - 1)

        printDoc1.PageTitleText = MyCliente.Cognome & " " & MyCliente.Nome & " - FICHE N°: " & _idfich

        printDialog.Document = printDoc1
        ' Printing happens only when the dialog returns OK; print errors go to the shared error
        ' handler.
        If DialogResult.OK = printDialog.ShowDialog Then
            Try
                printDoc1.Print()
            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes the checked grid rows to an xlsx sheet. Row 1 holds the title, row 3 the
    ''' "Trattamenti" label, row 4 the headers and row 5 onward the items, followed by a blank row
    ''' and a second header row. Example: two checked rows fill rows 5 and 6, i becomes 7, then 8,
    ''' and the second header lands on row 8.
    ''' </summary>
    Private Sub GeneraXls()
        ' The fiche number shown is the last identity generated for the fiches table.
        Dim idfich As Integer = ModuloAccesso.RecuparaIdentity("fiches")

        Dim xlsPack As New ExcelPackage
        Dim xlsworkbook = xlsPack.Workbook
        Dim xlsWorkSheet As ExcelWorksheet = xlsworkbook.Worksheets.Add(ComboBox1.Text & " - fiche: " & idfich)

        With xlsWorkSheet
            .Cells(1, 1).Value = ComboBox1.Text & " - FICHE N°: " & idfich
            .Cells(1, 1, 1, 2).Merge = True
            .Cells(1, 1, 1, 2).Style.Font.Bold = True
            .Cells(1, 1, 1, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            .Cells(3, 1).Value = "Trattamenti"
            .Cells(3, 1, 3, 2).Merge = True
            .Cells(3, 1, 3, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            .Cells(3, 1, 3, 2).Style.Font.Bold = True

            .Cells(4, 1).Value = "Qta"
            .Cells(4, 2).Value = "Nome"

            .Cells(4, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            .Cells(4, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            Dim i = 5
            For Each dgvrow As DataGridViewRow In DataGridView1.Rows
                If CBool(dgvrow.Cells("Check").Value) = True Then
                    .Cells(i, 1).Value = dgvrow.Cells("qta").Value
                    .Cells(i, 2).Value = dgvrow.Cells("Trattamento").Value

                    .Cells(i, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Cells(i, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    i = i + 1
                End If


            Next
            i = i + 1

            .Cells(i, 1).Value = "Qta"
            .Cells(i, 2).Value = "Nome"

            .Cells(i, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            .Cells(i, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            ' Only the first header row, row 4, gets the coloured style; the range is disposed
            ' after styling.
            Using rng As ExcelRange = .Cells(4, 1, 4, 2)
                rng.Style.Font.Bold = True
                rng.Style.Fill.PatternType = ExcelFillStyle.Solid
                rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                rng.Style.Font.Color.SetColor(Color.White)
                rng.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                rng.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            End Using

            ' Column widths are fitted after all content is written.
            .Cells.AutoFitColumns()


        End With

        Dim wresult As New SaveFileDialog
        wresult.Filter = "Excel File (*.xlsx)|*.xlsx"
        wresult.FilterIndex = 1
        ' Cancelling or leaving the name empty exits without saving the package.
        If wresult.ShowDialog() <> DialogResult.OK OrElse wresult.FileName = "" Then Exit Sub

        Dim xlsFile As New FileInfo(wresult.FileName)
        xlsPack.SaveAs(xlsFile)

        Dim wMsgA = funzioni_pubbliche.MsgBox("Vuoi aprire il file appena creato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        ' Opens the saved file with the application associated with xlsx.
        If wMsgA = MsgBoxResult.Yes Then Process.Start(xlsFile.FullName)

    End Sub

    ''' <summary>
    ''' For each non-deleted promo, each of its treatment items is looked up and added as "Name
    ''' (Promo)" with the promo's id and its price including VAT. Example: Prezzo 50 and PercIVA 22
    ''' give 50 × 1.22 = 61.00. A promo with two treatments yields two rows with the same idpromo.
    ''' </summary>
    Friend Function dtElementiPromo() As DataTable

        ''crea la datatable con i dati formattati dell'elemento e la ritorna
        Dim DataTable As New DataTable
        DataTable.Columns.Add("ID", GetType(Integer))
        DataTable.Columns.Add("Trattamento", GetType(String))
        DataTable.Columns.Add("idpromo", GetType(Integer))
        DataTable.Columns.Add("Prezzo", GetType(Decimal))

        ' Promos and treatments are loaded once into shared tables and reused on later calls.
        If IsNothing(_DtPromoPublic) Then _DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
        Dim dtPromOgg As DataTable = New Promo().DTPromoOgg
        For Each element As DataRow In _DtPromoPublic.Select("DEL='False'")
            For Each SottoElemento As DataRow In dtPromOgg.Select("ID_Promo='" & element.Item("ID") & "'")
                ' Product items fall into the empty branch and are skipped here; dtProdPromo
                ' handles them.
                If SottoElemento.Item("Prodotto") = True Then
                Else
                    If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                    Dim DrTrattamenti = _DtTrattPublic.Select("ID='" & SottoElemento.Item("ID_Oggetto") & "'")

                    ' A promo item whose treatment id is not found adds no row.
                    If DrTrattamenti.Length > 0 Then
                        DataTable.Rows.Add(DrTrattamenti(0).Item("ID"), DrTrattamenti(0).Item("Nome") & " (" & element.Item("Nome") & ")", element.Item("ID"), Math.Round(element.Item("Prezzo") * (1 + (PercIVA / 100)), 2))
                    End If
                End If
            Next
        Next
        Return DataTable
    End Function

    ''' <summary>
    ''' The product counterpart of dtElementiPromo: only items flagged Prodotto are added, named by
    ''' Descrizione plus the promo name, priced with VAT.
    ''' </summary>
    Friend Function dtProdPromo() As DataTable

        ''crea la datatable con i dati formattati dell'elemento e la ritorna
        Dim DataTable As New DataTable
        DataTable.Columns.Add("ID", GetType(Integer))
        DataTable.Columns.Add("Prodotto", GetType(String))
        DataTable.Columns.Add("idpromo", GetType(Integer))
        DataTable.Columns.Add("Prezzo", GetType(Decimal))

        If IsNothing(_DtPromoPublic) Then _DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
        Dim dtPromOgg As DataTable = New Promo().DTPromoOgg
        For Each element As DataRow In _DtPromoPublic.Select("DEL='False'")
            For Each SottoElemento As DataRow In dtPromOgg.Select("ID_Promo='" & element.Item("ID") & "'")
                If SottoElemento.Item("Prodotto") = False Then
                Else
                    If IsNothing(_DtProdPublic) Then _DtProdPublic = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetAll.Tables(0)

                    Dim DrProdotti = _DtProdPublic.Select("ID='" & SottoElemento.Item("ID_Oggetto") & "'")

                    If DrProdotti.Length > 0 Then
                        DataTable.Rows.Add(DrProdotti(0).Item("ID"), DrProdotti(0).Item("Descrizione") & " (" & element.Item("Nome") & ")", element.Item("ID"), Math.Round(element.Item("Prezzo") * (1 + (PercIVA / 100)), 2))

                    End If
                End If
            Next
        Next
        Return DataTable
    End Function

    ''' <summary>
    ''' Lists the centre's operators for the grid combo. The LEFT JOIN with Macchinario.idUt IS NULL
    ''' drops users that have a Macchinario row, and users with account category 2 or marked deleted
    ''' are excluded. A placeholder row with ID 0 is inserted at the top.
    ''' </summary>
    Function CaricaOperatriciInComboBox_DGV() As DataTable

        Dim _CmdText As String =
            "SELECT Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME " &
               "FROM Utenti LEFT OUTER JOIN  " &
                        "Macchinario ON Macchinario.idUt = Utenti.ID " &
            "WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Macchinario.idUt IS NULL) ORDER BY NAME"

        Dim cmd As New SqlServerCe.SqlCeCommand(_CmdText, New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        ' The centre id is passed as a parameter rather than concatenated into the SQL.
        cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim DataAdapter As New SqlServerCe.SqlCeDataAdapter

        Dim DataSet As New DataSet
        Try
            DataSet = (New dbInterface.dbInterface).ConvertSqlCeToInterfaceDataSet(cmd)
            Dim newRow2 As DataRow = DataSet.Tables(0).NewRow()
            newRow2(0) = 0
            newRow2(1) = "Seleziona..."
            DataSet.Tables(0).Rows.InsertAt(newRow2, 0)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            ' The connection is closed whether or not the query succeeded.
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return DataSet.Tables(0)
    End Function


End Class
