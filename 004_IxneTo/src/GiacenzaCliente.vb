' Lets the user find a client by name and surname prefixes and view that client's history. Picking
' a row in DataGridView2, or changing a filter, runs DataGridView2_CellClick. That handler stores
' the client in both _clienteCaricato and SituazioneCliente.ClienteCaricato, then fills
' DataGridView1 with appointments, or DataGridView4 with product sales, and DataGridView3 with
' missed appointments. The Excel export, the print job and the delete action all read the rows
' already in DataGridView1. Printing keeps its paging state in fields: BeginPrint resets them and
' PrintPage reads them on each page. Option Compare Text makes string comparisons here, such as
' the column-name checks, case-insensitive.
Option Compare Text
Imports System.Drawing.Printing

Public Class GiacenzaCliente
    ''' <summary>
    ''' Client shown last, or Nothing until one is chosen. When no grid row is selected, filter
    ''' changes reload this client, and the export reads its surname and name.
    ''' </summary>
    Friend _clienteCaricato As Cliente = Nothing
    ''' <summary>
    ''' Set to False by a caller before showing the form to keep the DataGridView2 selection; the
    ''' Shown handler clears the selection only while this is True.
    ''' </summary>
    Friend clear As Boolean = True
    Friend idAcq As Integer = 0
    Dim OpenExcel As String = My.Resources.giacenzacliente_01
    Dim war1 As String = My.Resources.giacenzacliente_02
    Dim war2 As String = My.Resources.giacenzacliente_03
    Dim war3 As String = My.Resources.giacenzacliente_04
    Dim nomefile As String = My.Resources.giacenzacliente_05
    ''' <summary>
    ''' Becomes True in the Shown handler; RadioButton1 changes before then are ignored so that
    ''' designer initialisation does not trigger a refresh.
    ''' </summary>
    Friend loadFormComplete As Boolean = False
    ''' <summary>
    ''' idAcqSingle and pagAmic are passed to SituazioneCliente.AppuntamentiAcquisto to reload
    ''' DataGridView1 after a deletion.
    ''' </summary>
    Friend idAcqSingle As Integer = 0
    Friend pagAmic As Boolean = False
    Friend visEl As Boolean = False
    Public Sub New()

        ' Chiamata necessaria per la finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

#Region "ImpostazioniUtente"
    ''' <summary>
    ''' Opens the settings dialog modally, with this form as its parent.
    ''' </summary>
    Private Sub impostazioniButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles impostazioniButton.Click
        Dim imp As New impGestVenduto
        imp.formPadre = Me
        imp.ShowDialog()
    End Sub
#End Region
    ''' <summary>
    ''' Runs on Load along with GiacenzaCliente_Load. The "all" checkbox appears only if the
    ''' FriendPay module is on, the user is not an administrator, the user lacks visFriendPay and
    ''' the hide setting is off.
    ''' </summary>
    Private Sub SetLangString(sender As Object, e As EventArgs) Handles Me.Load
        If ModuloImpostazioni._maximizeFormEnabled Then Me.WindowState = FormWindowState.Maximized
        If ModuloAccesso.LockPremium.moduloFrienPay Then
            If Not ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                If Not ModuloAccesso.UtenteLoggato.visFriendPay AndAlso Not ModuloImpostazioni._hideCheckFriend Then
                    visAllCheck.Visible = True
                End If
            End If
        End If

        ' These fills can raise SelectedIndexChanged handlers; DataGridView2_CellClick returns at
        ' once while no row is selected and no client is loaded.
        CaricaInComboBox.CaricaCategorieInComboBox(categoriaTrattComboBox, False, False, True)
        CaricaInComboBox.CaricaPromozioniInComboBox(promoComboBox, True)
    End Sub

    ''' <summary>
    ''' Runs a prefix search, so "ma" in NomeText matches "Mario". Each single quote is doubled so a
    ''' name such as O'Neil stays inside the SQL literal. Empty boxes give LIKE '%', which lists
    ''' every non-deleted client of the user's centre.
    ''' </summary>
    Private Sub search()
        ' Clears the columns so that binding the new table rebuilds them from the query's column
        ' list.
        DataGridView2.Columns.Clear()
        Dim cerca As String = "SELECT  Cognome + ' ' + Nome AS Cliente, Telefono, ID FROM Cliente WHERE (Nome LIKE '" & Trim(NomeText.Text.Replace("'", "''")) & "' + '%' AND Cognome LIKE '" & Trim(CognomeText.Text.Replace("'", "''")) & "' + '%' ) AND Centro='" & ModuloAccesso.UtenteLoggato.CodiceCentro & "' AND DEL='False' ORDER BY Cognome, Nome"
        Try
            Dim tabella As New DataTable("Clienti")
            Dim inter As New dbInterface.dbInterface
            tabella = inter.ConvertSqlCeToInterfaceDataTable(New SqlServerCe.SqlCeCommand(cerca))
            DataGridView2.DataSource = tabella
            ' Column 1 is Telefono, the second field of the SELECT.
            DataGridView2.Columns(1).FillWeight = 46
            DataGridView2.Columns(1).DefaultCellStyle.Format = "d"
            ' ID stays in the grid, hidden, because the click handler reads it to load the client.
            DataGridView2.Columns("ID").Visible = False
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        SetDGV2()
        DataGridView2.ClearSelection()
    End Sub

    ''' <summary>
    ''' Kept True while the treatment combo is refilled, so that its SelectedIndexChanged events do
    ''' not refresh the grids with half-loaded values.
    ''' </summary>
    Dim _bloccaRefreshTrattCombo As Boolean = False

    ''' <summary>
    ''' Shared refresh for a client click and for each filter change. A selected row loads that
    ''' client's data again by ID. With no selection, the stored client is reloaded, so filters
    ''' apply to the same client. It exits when refresh is blocked, or when there is neither a
    ''' selection nor a stored client.
    ''' </summary>
    Private Sub DataGridView2_CellClick() Handles DataGridView2.CellClick, trattRadioButton.CheckedChanged, promoComboBox.SelectedIndexChanged, trattComboBox.SelectedIndexChanged
        If _bloccaRefreshTrattCombo Then Exit Sub
        If Not DataGridView2.SelectedRows.Count = 1 And IsNothing(_clienteCaricato) Then Exit Sub
        If DataGridView2.SelectedRows.Count = 1 Then
            SituazioneCliente.ClienteCaricato = New Cliente
            SituazioneCliente.ClienteCaricato.ID = DataGridView2.SelectedRows(0).Cells("ID").Value
            SituazioneCliente.ClienteCaricato.CaricaDati(DataGridView2.SelectedRows(0).Cells("ID").Value)
            _clienteCaricato = SituazioneCliente.ClienteCaricato
        Else
            SituazioneCliente.ClienteCaricato = _clienteCaricato
            SituazioneCliente.ClienteCaricato.CaricaDati(_clienteCaricato.ID)
        End If
        ' visAll uses the same conditions as the checkbox's visibility, except the hide setting.
        Dim visAll As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And Not ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not ModuloAccesso.UtenteLoggato.visFriendPay Then
            visAll = True
        End If
        ' When the product-sales module is on and prodRadioButton is checked, Panel1 shows sold
        ' products instead of appointments, and the missed-appointment grid is not refreshed.
        If ModuloAccesso.LockPremium.moduloGestioneVendutoProd And prodRadioButton.Checked Then
            Panel1.Visible = True
            DataGridView4.DataSource = VendutoProdotti(_clienteCaricato.ID)
            ' VendutoProdotti returns Nothing when it fails, so the column setup is skipped and
            ' the unbound grid is left as is.
            If DataGridView4.DataSource IsNot Nothing Then
                DataGridView4.Columns(1).HeaderText = "ID incasso"
                DataGridView4.Columns(1).FillWeight = 30
                DataGridView4.Columns(0).FillWeight = 50
                DataGridView4.Columns("Operatrice").FillWeight = 60
            End If
        Else
            Panel1.Visible = False
            ' trattComboBox has no source while no category is chosen; a missing or non-numeric
            ' value is passed as 0.
            Dim trInt = trattComboBox.SelectedValue

            If Not IsNumeric(trInt) Then trInt = 0
            ' Only the second argument changes between the two calls: it is False when
            ' RadioButton1 is checked and True otherwise.
            If RadioButton1.Checked Then
                SituazioneCliente.LoadAppuntamentiClienti(DataGridView1, False, visAll, visAllCheck.Checked, categoriaTrattComboBox.SelectedValue, trInt, promoComboBox.SelectedValue)
            Else
                SituazioneCliente.LoadAppuntamentiClienti(DataGridView1, True, visAll, visAllCheck.Checked, categoriaTrattComboBox.SelectedValue, trInt, promoComboBox.SelectedValue)
            End If
            If ModuloAccesso.LockPremium.moduloClienteNonPresentato Then
                VisualizzaClienteNonPresentato(_clienteCaricato.ID)
            End If
            SetLangDGV1()
        End If

        DataGridView1.ClearSelection()
        DataGridView3.ClearSelection()
        DataGridView4.ClearSelection()
    End Sub
    ''' <summary>
    ''' Overload used by the "all" checkbox. It takes an already loaded client and does not call
    ''' CaricaDati. It always fills DataGridView1 with appointments, whatever the product radio
    ''' button shows.
    ''' </summary>
    Friend Sub DataGridView2_CellClick(_cliente As Cliente)
        SituazioneCliente.ClienteCaricato = _cliente
        _clienteCaricato = _cliente
        Dim visAll As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And Not ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not ModuloAccesso.UtenteLoggato.visFriendPay Then
            visAll = True
        End If
        Dim trInt = trattComboBox.SelectedValue

        If Not IsNumeric(trInt) Then trInt = 0
        If RadioButton1.Checked Then
            SituazioneCliente.LoadAppuntamentiClienti(DataGridView1, False, visAll, visAllCheck.Checked, categoriaTrattComboBox.SelectedValue, trInt, promoComboBox.SelectedValue)
        Else
            SituazioneCliente.LoadAppuntamentiClienti(DataGridView1, True, visAll, visAllCheck.Checked, categoriaTrattComboBox.SelectedValue, trInt, promoComboBox.SelectedValue)
        End If
        SetLangDGV1()
        If ModuloAccesso.LockPremium.moduloClienteNonPresentato Then
            VisualizzaClienteNonPresentato(_cliente.ID)
        End If
        DataGridView1.ClearSelection()
        DataGridView3.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs after every sort of DataGridView1, so SituazioneCliente.FormattaDGV is applied to the
    ''' reordered rows.
    ''' </summary>
    Private Sub formatta() Handles DataGridView1.Sorted
        SituazioneCliente.FormattaDGV(DataGridView1)
    End Sub
    ''' <summary>
    ''' Opens Modelli\FirmaTratt.xlsx from the application folder, fills its first sheet through
    ''' modificadoc, and saves the result as NomeDoc.xlsx on the user's desktop. The template file
    ''' is left unchanged. The package is disposed in Finally whether saving succeeds or not.
    ''' </summary>
    Sub SaveConsensoDOC(NomeDoc As String, Optional soloPrenotati As Boolean = True)

        Dim templateDocumentpath As String = Application.StartupPath & "\Modelli\FirmaTratt.xlsx"
        Dim templateDocument As New IO.FileInfo(templateDocumentpath)
        ' open the template workbook
        Dim p As New OfficeOpenXml.ExcelPackage(templateDocument)
        Dim wb As OfficeOpenXml.ExcelWorkbook = p.Workbook
        ' first worksheet of the template
        Dim newSheet As OfficeOpenXml.ExcelWorksheet = wb.Worksheets(1)
        Try
            modificadoc(newSheet, soloPrenotati)

            Dim excelfile As New IO.FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & NomeDoc & ".xlsx")

            p.SaveAs(excelfile)
            Dim risconf As Object = funzioni_pubbliche.MsgBox(OpenExcel, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If risconf = MsgBoxResult.Yes Then
                ' Process.Start on the file path opens the workbook with the program associated
                ' with .xlsx files.
                Process.Start(excelfile.FullName)
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            p.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one sheet row per grid row, starting at sheet row 3. Column 1 gets the client name
    ''' and column 2 the treatment text with "(NON SALDATO)" removed. Columns 3 and 4 get only
    ''' borders. With soloPrenotabili, rows coloured like EffettuatiPanel are skipped, and
    ''' contworksheet advances only on written rows. Grid rows A, done, B therefore go to sheet rows
    ''' 3 and 4, with no gap.
    ''' </summary>
    Sub modificadoc(foglio As OfficeOpenXml.ExcelWorksheet, Optional soloPrenotabili As Boolean = True)
        Dim contworksheet As Integer = 3
        ' index always equals i; it selects the grid row being copied.
        Dim index As Integer = 0
        If Not DataGridView1.RowCount = 0 Then
            For i = 0 To DataGridView1.RowCount - 1
                If soloPrenotabili Then
                    If Not DataGridView1.Rows(index).DefaultCellStyle.BackColor = EffettuatiPanel.BackColor Then
                        foglio.Cells(contworksheet, 1).Value = _clienteCaricato.Cognome & " " & _clienteCaricato.Nome
                        foglio.Cells(contworksheet, 1).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        foglio.Cells(contworksheet, 2).Value = CStr(DataGridView1.Rows(index).Cells("Trattamento").Value).Replace("(NON SALDATO)", "")
                        foglio.Cells(contworksheet, 2).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        foglio.Cells(contworksheet, 3).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        foglio.Cells(contworksheet, 4).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                        contworksheet = contworksheet + 1
                    End If
                Else
                    foglio.Cells(contworksheet, 1).Value = _clienteCaricato.Cognome & " " & _clienteCaricato.Nome
                    foglio.Cells(contworksheet, 1).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    foglio.Cells(contworksheet, 2).Value = CStr(DataGridView1.Rows(index).Cells("Trattamento").Value).Replace("(NON SALDATO)", "")
                    foglio.Cells(contworksheet, 2).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    foglio.Cells(contworksheet, 3).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    foglio.Cells(contworksheet, 4).Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
                    contworksheet = contworksheet + 1
                End If
                index = index + 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Exports only after three checks, each with its own warning: a client is loaded, the grid has
    ''' rows, and at least one row is available or booked. SaveConsensoDOC catches its own errors,
    ''' so the cursor is always reset afterwards.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IsNothing(_clienteCaricato) Then
            funzioni_pubbliche.MsgBox(war1, vbExclamation)
            Exit Sub
        End If
        If DataGridView1.RowCount = 0 Then
            funzioni_pubbliche.MsgBox(war2, vbExclamation)
            Exit Sub
        End If
        If CountGreenOrOrange() = 0 Then
            funzioni_pubbliche.MsgBox(war3, vbExclamation)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        SaveConsensoDOC(nomefile & _clienteCaricato.Cognome & " " & _clienteCaricato.Nome, True)
        Cursor = Cursors.Default
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles StampaAllButton.Click
        Dim pd As New PrintDialog
        pd.Document = PrintDocument1
        pd.UseEXDialog = True

        ' Print raises BeginPrint once and then PrintPage once per page, until a page reports no
        ' more pages.
        If DialogResult.OK = pd.ShowDialog() Then
            PrintDocument1.DocumentName = "Test Page Print"
            PrintDocument1.Print()
        End If
    End Sub
    ''' <summary>
    ''' Counts rows whose back colour matches DisponibiliPanel or PrenotatiPanel; the legend panels
    ''' are the colour source. Rows coloured like EffettuatiPanel are not counted.
    ''' </summary>
    Function CountGreenOrOrange() As Integer
        Dim riturn As Integer = 0
        For Each riga As DataGridViewRow In DataGridView1.Rows
            If riga.DefaultCellStyle.BackColor = DisponibiliPanel.BackColor Or riga.DefaultCellStyle.BackColor = PrenotatiPanel.BackColor Then
                riturn = riturn + 1
            End If
        Next
        Return riturn
    End Function
    ''' <summary>
    ''' Either box reruns the query on every key release, so results follow each keystroke.
    ''' </summary>
    Private Sub NomeText_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles NomeText.KeyUp, CognomeText.KeyUp
        search()
    End Sub

    ''' <summary>
    ''' The boxes are empty at load, so the first list shows every client of the centre.
    ''' </summary>
    Private Sub GiacenzaCliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        search()
    End Sub

    ''' <summary>
    ''' Fills DataGridView3 row by row, instead of binding it, with the missed appointments of
    ''' _clienteCaricato. The client and treatment tables are loaded on first need into shared
    ''' fields and then reused. When an ID is not found, the matching cell keeps the empty values of
    ''' a new object.
    ''' </summary>
    Friend Sub AppNonPresentato()

        DataGridView3.Rows.Clear()
        Dim app As New Appuntamento
        app.Centro = ModuloAccesso.CentroUtente
        Dim dt As DataTable = app.AppuntamentiClienteNonPresentato(_clienteCaricato.ID)
        For Each riga As DataRow In dt.Rows
            Dim cli As New Cliente
            Dim tratt As New Trattamento
            Dim op As New Utente
            If IsNothing(_dtClientiPublic) Then
                Dim CliMain As New Cliente
                CliMain.Centro = ModuloAccesso.CentroUtente
                _dtClientiPublic = CliMain.RestituisciDTconEliminati("main")
            End If
            ' The DataTable filter compares ID to a quoted value, e.g. ID='42', and returns every
            ' match; only the first match is used.
            Dim drCLi() As DataRow = _dtClientiPublic.Select("ID='" & riga("Cliente") & "'")
            If drCLi.Length > 0 Then
                cli.CaricaDati(drCLi(0))
            End If
            If IsNothing(_DtTrattPublic) Then
                Dim TrattMain As New Trattamento
                TrattMain.Centro = ModuloAccesso.CentroUtente
                _DtTrattPublic = TrattMain.ReturnDTAll("main")
            End If
            Dim drTratt() As DataRow = _DtTrattPublic.Select("ID='" & riga("Trattamento") & "'")
            If drTratt.Length > 0 Then
                tratt.CaricaDati(drTratt(0), True)
            End If
            op.CaricaDati(riga("Operatrice"))

            Dim cC As New ColorConverter
            DataGridView3.Rows.Add()
            ' The Planner suffix returned for the row is appended to the time, e.g. "date - 10:00"
            ' plus that suffix.
            Dim tempo As String = Planner.BoolToMinInizio(riga)

            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("ora").Value = CDate(riga("Data")).ToShortDateString & " - " & riga("Ora") & tempo

            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("Cliente").Value = cli.Nome & " " & cli.Cognome
            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("Servizio").Value = tratt.Nome
            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("Operatrice").Value = op.Nome & " " & op.Cognome
            ' The hidden ID cells keep the appointment, treatment and operator IDs for later use
            ' by row.
            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("ID").Value = riga("ID")
            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("ID_Trattamento").Value = riga("Trattamento")
            DataGridView3.Rows(DataGridView3.RowCount - 1).Cells("ID_Operatrice").Value = riga("Operatrice")
        Next
        SetDGV3()

    End Sub

    ''' <summary>
    ''' Shown handler; it clears the initial selection only when clear is True, and then allows
    ''' RadioButton1 to refresh.
    ''' </summary>
    Private Sub clearsel() Handles Me.Shown

        If clear Then DataGridView2.ClearSelection()
        loadFormComplete = True

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Shown and sets 8.25-point fonts on grids 1–3, regular for cells and bold for
    ''' headers; DataGridView4 keeps its own fonts.
    ''' </summary>
    Private Sub RiparaDGV() Handles Me.Shown
        Dim font1 As New System.Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        Dim font2 As New System.Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
        DataGridView1.DefaultCellStyle.Font = font1
        DataGridView2.DefaultCellStyle.Font = font1
        DataGridView3.DefaultCellStyle.Font = font1
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = font2
        DataGridView2.ColumnHeadersDefaultCellStyle.Font = font2
        DataGridView3.ColumnHeadersDefaultCellStyle.Font = font2
    End Sub

    ''' <summary>
    ''' Handles two clickable columns. "Dettagli" opens DettagliVendita, filled from the row's
    ''' hidden ID cells. "ELIMINA" deletes the row's AcqTr entry after a check and a confirmation.
    ''' Clicks in other columns do nothing.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If IsNothing(e) Then Exit Sub
        If e.ColumnIndex = DataGridView1.Columns.Item("Dettagli").Index Then

            Dim det As New DettagliVendita

            With det
                .AcqCaricato.LoadFromID(DataGridView1.Item("ID_Acq", e.RowIndex).Value)
                .idacqtr = DataGridView1.Item("ID_AcqTr", e.RowIndex).Value
                .idTr = DataGridView1.Item("idTr", e.RowIndex).Value
                .idPr = DataGridView1.Item("ID_Promo", e.RowIndex).Value
                ' idApp is set only when the cell holds a value greater than zero; DBNull and 0
                ' leave the form's default.
                If Not IsDBNull(DataGridView1.Item("idApp", e.RowIndex).Value) Then
                    If DataGridView1.Item("idApp", e.RowIndex).Value > 0 Then .idApp = Convert.ToInt64(DataGridView1.Item("idApp", e.RowIndex).Value)
                End If

            End With
            ' loadinform is called after ApriForm, once the details form is open with its fields
            ' already set.
            ApriForm(det, Home)
            det.loadinform()
        Else
            ' Deletion needs AcqLibero to return True for the row; otherwise a warning is shown. A
            ' purchase with no promotion is deleted outright. A purchase with a promotion is
            ' deleted only if it has exactly one cached AcqTr row for that promotion. With three
            ' such rows, only the clicked AcqTr entry is removed.
            If DataGridView1.Columns.Item(e.ColumnIndex).Name = "ELIMINA" Then
                Dim ac As New AcqTr
                If ac.AcqLibero(DataGridView1.Item("ID_AcqTr", e.RowIndex).Value) Then
                    Dim risconf As Object = funzioni_pubbliche.MsgBox(My.Resources.giacenzacliente_06, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If risconf = MsgBoxResult.Yes Then
                        Dim acqs As New Acquisto
                        ' This local idAcq hides the form field of the same name.
                        Dim idAcq As Integer = ac.returnIDAcquisto(DataGridView1.Item("ID_AcqTr", e.RowIndex).Value)
                        If idAcq > 0 Then
                            acqs.LoadFromID(idAcq)

                            If acqs.Promo.ID = 0 Then
                                acqs.Delete(idAcq)
                            Else
                                ' The AcqTr table is loaded once into the shared field and reused
                                ' by later deletions.
                                If IsNothing(_dtAcqTrPublic) Then
                                    Dim nVisitas As New AcqTr
                                    _dtAcqTrPublic = nVisitas.ReturnDt("main")
                                    nVisitas = Nothing
                                End If
                                Dim AcqtrDt() = _dtAcqTrPublic.Select("idAcquisto='" & idAcq & "' AND idPr='" & acqs.Promo.ID & "'")
                                If AcqtrDt.Length = 1 Then acqs.Delete(idAcq)
                            End If
                        End If
                        ' The clicked AcqTr entry is deleted after the purchase checks, whether or
                        ' not a purchase ID was found.
                        ac.delete(DataGridView1.Item("ID_AcqTr", e.RowIndex).Value)

                        ' The grid is reloaded through AppuntamentiAcquisto with idAcqSingle and
                        ' pagAmic, not through the client filters.
                        SituazioneCliente.AppuntamentiAcquisto(DataGridView1, idAcqSingle, pagAmic, True, True)
                        DataGridView1.ClearSelection()
                    End If

                Else
                    funzioni_pubbliche.MsgBox(My.Resources.giacenzacliente_07, vbExclamation)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets the DataGridView1 headers, then applies the user's saved column order and widths.
    ''' </summary>
    Friend Sub SetLangDGV1()
        Dim vA As String = My.Resources.giacenzacliente_08

        Dim vE As String = My.Resources.giacenzacliente_09

        With DataGridView1
            .Columns("Trattamento").HeaderText = vA
            .Columns("EffPren").HeaderText = vE
            .Columns("note").HeaderText = "Note"
        End With
        reorderColumnWithDbData()
    End Sub
    ''' <summary>
    ''' Reads a semicolon-separated setting for "gestvenduto". Each name gets the next DisplayIndex,
    ''' and a numeric entry sets the FillWeight of the name before it; empty entries are skipped.
    ''' "Trattamento;40;note;;EffPren;25" gives Trattamento index 0 with weight 40, note index 1,
    ''' and EffPren index 2 with weight 25. Nothing changes when the grid has no columns or the
    ''' setting is empty.
    ''' </summary>
    Friend Sub reorderColumnWithDbData()
        If DataGridView1.Columns.Count = 0 Then Exit Sub
        Dim cOrder = ImpostazioniJunior.Impostazioni_colonne.returnStringOrder("gestvenduto")
        If cOrder = String.Empty Then Exit Sub
        Dim indexColumn As Integer = 0
        Dim LastColumnNotResized = String.Empty
        Dim allOrder() = cOrder.Split(";")
        For Each corderCol In allOrder
            If Trim(corderCol) = String.Empty Then Continue For
            With DataGridView1
                If IsNumeric(corderCol) Then
                    DataGridView1.Columns(LastColumnNotResized).FillWeight = corderCol
                Else
                    LastColumnNotResized = corderCol
                    .Columns(corderCol).DisplayIndex = indexColumn
                    indexColumn = indexColumn + 1
                End If

            End With
        Next
    End Sub
    ''' <summary>
    ''' Sets the DataGridView2 headers from resources; it must run after binding, because binding
    ''' rebuilds the columns.
    ''' </summary>
    Private Sub SetDGV2()
        Dim vA As String = My.Resources.giacenzacliente_10

        Dim vE As String = My.Resources.giacenzacliente_11

        With DataGridView2
            .Columns("Cliente").HeaderText = vA
            .Columns("Telefono").HeaderText = vE
        End With

    End Sub
    ''' <summary>
    ''' Reuses resource 10 for the client header, as in DataGridView2, and resource 08 for the
    ''' service header, as in the DataGridView1 treatment header.
    ''' </summary>
    Private Sub SetDGV3()
        Dim vO As String = My.Resources.giacenzacliente_12

        Dim vA As String = My.Resources.giacenzacliente_10

        Dim vE As String = My.Resources.giacenzacliente_08

        With DataGridView3
            .Columns("Cliente").HeaderText = vA
            .Columns("Servizio").HeaderText = vE
            .Columns("ora").HeaderText = vO
        End With

    End Sub

    ''' <summary>
    ''' Ignores changes made before the form is shown, when no client is loaded yet.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If Not loadFormComplete Then Exit Sub
        DataGridView2_CellClick()
    End Sub

    ''' <summary>
    ''' Refreshes only when the FriendPay module is on and a client with a non-zero ID is loaded,
    ''' using the overload that skips reloading from the database.
    ''' </summary>
    Private Sub visAllCheck_CheckedChanged(sender As Object, e As EventArgs) Handles visAllCheck.CheckedChanged

        If Not ModuloAccesso.LockPremium.moduloFrienPay Then Exit Sub
        If IsNothing(SituazioneCliente.ClienteCaricato) Then Exit Sub
        If SituazioneCliente.ClienteCaricato.ID = 0 Then Exit Sub
        DataGridView2_CellClick(SituazioneCliente.ClienteCaricato)
    End Sub

    ''' <summary>
    ''' Rebinds DataGridView3 to the missed appointments of the given client. Clearing the columns
    ''' first lets the new table define them. The ID and ownership columns are hidden, leaving date
    ''' and treatment as the visible columns that get labels.
    ''' </summary>
    Friend Sub VisualizzaClienteNonPresentato(ByVal idCliente As Integer)
        DataGridView3.Columns.Clear()
        Dim appClient As DataTable
        appClient = New Appuntamento().leggiNonPresentato(idCliente)
        DataGridView3.DataSource = appClient
        DataGridView3.Columns("ID").Visible = False
        DataGridView3.Columns("idApp").Visible = False
        DataGridView3.Columns("idCliente").Visible = False
        DataGridView3.Columns("cliente").Visible = False
        DataGridView3.Columns("centro").Visible = False
        DataGridView3.Columns("data").FillWeight = 40
        DataGridView3.Columns("data").HeaderText = "Data"
        DataGridView3.Columns("trattamento").HeaderText = "Trattamento"
    End Sub


    ''' <summary>
    ''' Called once per page. On the first page it works out the column positions, which later pages
    ''' reuse. It then draws rows from iRow down the page, with the headers repeated at each page
    ''' top. When a row no longer fits, it stops and asks for another page, and iRow keeps the row
    ''' to resume from. Errors are shown in a message box instead of stopping the job.
    ''' </summary>
    Private Sub printDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            ' Current left and top positions for printing, starting at the margins.
            Dim leftMargin As Int32 = e.MarginBounds.Left
            Dim topMargin As Int32 = e.MarginBounds.Top
            Dim newPage As Boolean = False
            Dim columnWidth As Int32 = 0

            ' On the first page, compute the position and width of each visible column.
            If bFirstPage Then
                For Each GridCol As DataGridViewColumn In DataGridView1.Columns

                    If GridCol.Visible Then
                        ' The expression reduces to column width × page width ÷ total grid width.
                        ' Widths 100 and 300 on an 800-unit page become 200 and 600, placed at
                        ' Left and Left+200.
                        columnWidth = CInt(Math.Floor(CDbl(GridCol.Width) / CDbl(iTotalWidth) * CDbl(iTotalWidth) * (CDbl(e.MarginBounds.Width) / CDbl(iTotalWidth))))
                        ' Overwritten for each visible column, so the header of the last visible
                        ' column decides the header height; 11 adds padding.
                        iHeaderHeight = CInt(Math.Ceiling((e.Graphics.MeasureString(GridCol.HeaderText, GridCol.InheritedStyle.Font, columnWidth)).Height)) + 11
                        ' Save width and height of headers.
                        arrColumnLefts.Add(leftMargin)
                        arrColumnWidths.Add(columnWidth)
                        leftMargin += columnWidth
                    End If

                Next
            End If

            ' Loop through the rows in the datagrid.
            While iRow <= DataGridView1.Rows.Count - 1
                Dim GridRow As DataGridViewRow = DataGridView1.Rows(iRow)

                ' Add a little margin for cell border.
                iCellHeight = GridRow.Height + 5

                ' Index of the printed column.
                Dim iCount As Int32 = 0

                ' If the row does not fit on the current page, continue on the next one.
                If (topMargin + iCellHeight) >= e.MarginBounds.Height + e.MarginBounds.Top Then
                    bNewPage = True
                    bFirstPage = False
                    newPage = True

                    Exit While
                End If

                ' On a new page, start from the top margin and draw the column headers.
                If bNewPage Then

                    ' Every page, including the first, starts its headers at the top margin,
                    ' because BeginPrint sets bNewPage to True.
                    topMargin = e.MarginBounds.Top

                    For Each GridCol As DataGridViewColumn In DataGridView1.Columns

                        If GridCol.Visible Then
                            If GridCol.Name = "Dettagli" Then Continue For

                            e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), New Rectangle(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight))

                            e.Graphics.DrawString(GridCol.HeaderText, GridCol.InheritedStyle.Font, Brushes.Black,
                                New RectangleF(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight), strFormat)
                            iCount += 1
                        End If
                    Next

                    bNewPage = False
                    topMargin += iHeaderHeight
                End If

                ' Reset the column index for the row cells.
                iCount = 0

                ' Draw the visible cells of the row.
                For Each OriginalGridCell As DataGridViewCell In GridRow.Cells

                    If Not OriginalGridCell.Value Is Nothing Then
                        If OriginalGridCell.Visible Then
                            e.Graphics.FillRectangle(New SolidBrush(Color.White), New Rectangle(CInt(arrColumnLefts(iCount)),
                            CInt(topMargin), CInt(arrColumnWidths(iCount)), CInt(iCellHeight)))
                            e.Graphics.DrawString(OriginalGridCell.FormattedValue.ToString(), OriginalGridCell.InheritedStyle.Font,
                                Brushes.Black, New RectangleF(arrColumnLefts(iCount), topMargin, arrColumnWidths(iCount), iCellHeight), strFormat)
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(arrColumnLefts(iCount), topMargin, arrColumnWidths(iCount), iCellHeight))
                            iCount += 1
                        End If

                    End If
                Next
                ' Increment the row counter and the topMargin value before
                ' drawing the next row.
                iRow += 1
                ' The next row starts below this one.
                topMargin += iCellHeight
            End While

            ' If some rows did not fit, tell the print controller to print another page.
            If newPage Then
                ' HasMorePages set to True makes the print controller raise PrintPage again; iRow,
                ' bNewPage and the column arrays carry over to that page.
                e.HasMorePages = True
                Exit Sub
            Else
                e.HasMorePages = False
            End If

        Catch exc As Exception

            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ' Re-initialize variables in the BeginPrint event-handling method.
    Private Sub printDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try


            ' Set up the StringFormat object with the character
            ' trimming option, the alignment, and the line alignment.
            strFormat = New StringFormat
            ' Text is left-aligned, vertically centred and trimmed with an ellipsis when it is
            ' wider than its cell.
            strFormat.Alignment = StringAlignment.Near
            strFormat.LineAlignment = StringAlignment.Center
            strFormat.Trimming = StringTrimming.EllipsisCharacter

            ' Resets all paging state so each print job starts at row 0, rebuilds the column
            ' geometry and draws headers on its first page.
            arrColumnLefts.Clear()
            arrColumnWidths.Clear()
            iCellHeight = 0
            iRow = 0
            bFirstPage = True
            bNewPage = True


            ' Calculate the total width of the grid.
            iTotalWidth = 0
            ' The sum of visible column widths becomes the denominator for scaling columns to the
            ' page in PrintPage.
            For Each GridCol As DataGridViewColumn In DataGridView1.Columns
                If GridCol.Visible Then iTotalWidth += GridCol.Width

            Next
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Printing state shared by BeginPrint and PrintPage; it lasts across the pages of one job,
    ''' with one entry per visible column in each list.
    ''' </summary>
    Dim arrColumnLefts As New ArrayList()
    Dim arrColumnWidths As New ArrayList()
    Dim iCellHeight As Integer = 0
    Dim iTotalWidth As Integer = 0
    Dim iRow As Integer = 0
    Dim bFirstPage As Boolean = False
    Dim bNewPage As Boolean = False
    Dim iHeaderHeight As Integer = 0
    Dim strFormat As StringFormat

    ''' <summary>
    ''' Builds the product-sales table for a client from the purchase rows flagged as products. It
    ''' keeps rows with no promotion, and rows whose promotion is in today's promotion table as a
    ''' product promotion. Each kept row gives its date without time, the purchase ID, product names
    ''' one per line, and the operator's surname and name. On error it returns Nothing.
    ''' </summary>
    Private Function VendutoProdotti(idCliente As Integer) As DataTable
        Try
            Dim PromoOggi As DataTable = New Promo().DTPromoOgg
            Dim incassiDT As DataTable = New Acquisto().ReturnDTClienteProdotti(idCliente, False)

            Dim impDT As DataTable = incassiDT.Clone
            For Each riga As DataRow In incassiDT.Rows
                If riga("Prodotto") = False Then
                    Continue For
                End If
                If riga("ID_Promo") = 0 And riga("Prodotto") = True Then
                    impDT.ImportRow(riga)
                ElseIf riga("ID_Promo") > 0 Then
                    ' Promotions are looked up only in the table returned by DTPromoOgg, so a
                    ' product promotion missing from it drops the row.
                    Dim drPromo() As DataRow = PromoOggi.Select("ID_Promo='" & riga("ID_Promo") & "' AND Prodotto='True'")
                    If drPromo.Length > 0 Then
                        impDT.ImportRow(riga)
                    End If
                End If
            Next
            Dim IncassoDT As DataTable = New DataTable
            IncassoDT.Columns.Add("Data", GetType(DateTime))
            IncassoDT.Columns.Add("ID_Acq", GetType(Integer))
            IncassoDT.Columns.Add("Prodotto", GetType(String))
            IncassoDT.Columns("ID_Acq").Caption = "ID Incasso"
            IncassoDT.Columns.Add("Operatrice", GetType(String))
            For Each Riga As DataRow In impDT.Rows
                ' BLOG holds product IDs joined by "-", so "12-7" gives two names, each followed
                ' by a line break.
                Dim splitprod = CStr(Riga("BLOG")).Split("-")
                Dim prodotto As String = ""
                For Each IDPROD In splitprod
                    prodotto = prodotto & convertIDProdToName(IDPROD) & vbNewLine
                Next
                Dim oprgo As String = ""
                ' The operator table, deleted operators included, is loaded once into a shared
                ' field; sales by removed operators still show a name.
                If IsNothing(_dtOpPublic) Then
                    'carica tutte le eventuali operatrici
                    Dim uuu As New Utente
                    uuu.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro
                    _dtOpPublic = uuu.RestituisciDTOperatriciAncheEliminate
                    uuu = Nothing
                End If

                ' An operator ID that is not found leaves the operator cell empty.
                Dim drOper() As DataRow = _dtOpPublic.Select("ID='" & Riga("idOp") & "'")
                If drOper.Length > 0 Then
                    oprgo = drOper(0)("Cognome") & " " & drOper(0)("Nome")
                End If
                IncassoDT.Rows.Add(CDate(Riga("Data")).Date, Riga("ID_Acq"), prodotto, oprgo)
            Next


            VendutoProdotti = IncassoDT

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Looks up a product description in a shared product table that is loaded on first use. It
    ''' returns an empty string when the ID is not found; after an error it returns Nothing.
    ''' </summary>
    Function convertIDProdToName(idProd As Integer) As String
        Try
            If IsNothing(_DtProdPublic) Then
                _DtProdPublic = (New Prodotto With {.Centro = ModuloAccesso.CentroUtente}).RestituisciDataSetAll.Tables(0)
            End If
            Dim drprod() As DataRow = _DtProdPublic.Select("ID='" & idProd & "'")
            If drprod.Length > 0 Then
                convertIDProdToName = drprod(0)("Descrizione")
                Exit Function
            End If
            convertIDProdToName = ""
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Index 0, or no selection, disables and empties the treatment combo. Any other category
    ''' refills the combo with refresh blocked, so its change events are ignored, and then refreshes
    ''' the grids once.
    ''' </summary>
    Private Sub CaricaTrattamentiDiCategorie() Handles categoriaTrattComboBox.SelectedIndexChanged
        If categoriaTrattComboBox.SelectedIndex <= 0 Then

            trattComboBox.Enabled = False
            trattComboBox.DataSource = Nothing
        Else
            _bloccaRefreshTrattCombo = True
            trattComboBox.Enabled = True
            CaricaInComboBox.CaricaTrattamentiInComboBoxFiltrati(trattComboBox, categoriaTrattComboBox.SelectedValue, False, True, False)
            _bloccaRefreshTrattCombo = False
            DataGridView2_CellClick()
        End If
    End Sub

End Class
