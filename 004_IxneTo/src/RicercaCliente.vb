' Searches clients held in memory and lists them in a grid, with a button column per action that
' opens other forms to edit, delete, attach files, track weight, show sold treatments or payments,
' or print an accounting report. The client snapshot dtCliente is filtered again on every
' keystroke by Button1_Click, and RefreshDT must run before that call for database changes to
' show. Excel export and import use EPPlus, and StampaReportCliente builds a per-client workbook
' from lazily loaded shared caches such as _DtAcqPublic. For the grooming destination a second tab
' lists animals, filtered by name and owner. Option Compare Text makes VB string = and <> ignore
' case, so the import header check also accepts "cognome".
Option Compare Text
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class RicercaCliente
    ''' <summary>
    ''' Loaded once when the form is created. Button1_Click only filters this table, so added or
    ''' edited clients stay hidden until RefreshDT reloads it.
    ''' </summary>
    Private dtCliente As DataTable = New Cliente().RestituisciDTGestioneClienti
    ''' <summary>
    ''' Loaded once. It is read only to check whether a client with scontoType 1 has at least one
    ''' row keyed by idCliente.
    ''' </summary>
    Private dtScontoFissoCliente As DataTable = New scontoCliente().returnDTall()
    ''' <summary>
    ''' The button columns are created once and reused. Button1_Click sets their text and names and
    ''' adds them again each time it rebuilds the grid.
    ''' </summary>
    Private DimagrimentoColumn As New DataGridViewButtonColumn
    Private Modifica As New DataGridViewButtonColumn
    Private Aggiungi As New DataGridViewButtonColumn
    Private GenMod As New DataGridViewButtonColumn
    Private TrattVenduti As New DataGridViewButtonColumn
    Private PagCl As New DataGridViewButtonColumn
    ''' <summary>
    ''' Hidden by default. SetLangDGV shows it only when LockPremium.moduloStampaGestPag is set.
    ''' </summary>
    Private stmpReport As New DataGridViewButtonColumn With {.Name = "report",
            .UseColumnTextForButtonValue = True,
            .Text = "Stampa report",
            .HeaderText = "",
            .FillWeight = 50, .Visible = False}


    ''' <summary>
    ''' These resource strings are joined around the client's name in the delete confirmation in
    ''' DataGridView1_CellContentClick.
    ''' </summary>
    Private _staiper As String = My.Resources.ricercacliente_01
    Private _procedere As String = My.Resources.ricercacliente_02
    Private _ElConSuccesso As String = My.Resources.ricercacliente_03
    Private _dgv1 As String = My.Resources.ricercacliente_04
    Private _dgv2 As String = My.Resources.ricercacliente_05
    ''' <summary>
    ''' Declared without a type. At load it is joined with the active client count from
    ''' returnNumeroClienti.
    ''' </summary>
    Private _nClstring = My.Resources.ricercacliente_06

    ''' <summary>
    ''' One of three handlers on Load, along with Button1_Click and RicercaAnimali_Load. It sets the
    ''' count label and shows or hides licensed features.
    ''' </summary>
    Private Sub SetLangString() Handles Me.Load
        nClientiLabel.Text = _nClstring & " " & returnNumeroClienti()

        ' In trial mode without the sold-value module, the whole search GroupBox1 is disabled and
        ' Panel1 is shown in its place.
        If IxneTo.GestioneTrial.variabiliTrial.trialActive = True And LockPremium.moduloValoreDelVenduto = False Then
            GroupBox1.Enabled = False
            Panel1.Visible = True
        End If

        esportaButton.Visible = LockPremium.moduloEsportaClienti
        importaButton.Visible = LockPremium.moduloImportaClienti

        ' When only import is licensed, importaButton moves into export's position so no empty
        ' slot is left.
        If esportaButton.Visible = False And importaButton.Visible = True Then
            importaButton.Location = esportaButton.Location
        End If

        scontoFissoCheckBox.Visible = LockPremium.moduloScontoFissoCliente

        ' Every destination except grooming hides TabPage2, the animal tab. RicercaAnimali_Load
        ' likewise returns early outside grooming.
        If Not IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
            HideTabPage(anagraficheTabControl, TabPage2.Name)
        End If


        If ModuloImpostazioni._maximizeFormEnabled = True Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub


    ''' <summary>
    ''' Used only by the animal grid. The names "mod" and "elimina" are what
    ''' datagridview2_CellContentClick compares column indexes against.
    ''' </summary>
    Private modcolumn As New DataGridViewButtonColumn With {.Name = "mod",
            .HeaderText = "",
        .FillWeight = 30,
            .UseColumnTextForButtonValue = True,
            .Text = "Modifica"}

    Private delcolumn As New DataGridViewButtonColumn With {.Name = "elimina",
            .HeaderText = "",
.FillWeight = 30,
            .UseColumnTextForButtonValue = True,
            .Text = "Elimina"}

    ''' <summary>
    ''' Only reloads the snapshot. Callers must then call Button1_Click to repaint the grid, as the
    ''' delete branch does.
    ''' </summary>
    Sub RefreshDT()
        dtCliente = New Cliente().RestituisciDTGestioneClienti
    End Sub

    ''' <summary>
    ''' Runs on load and on every change to the search fields. Each field is matched as an escaped
    ''' prefix, and the phone text may match either phone column. For example, Nome "Ma" yields
    ''' "Nome LIKE 'Ma%'", which matches "Mario" and "marta" because DataTable comparisons ignore
    ''' case by default.
    ''' </summary>
    Friend Sub Button1_Click() Handles CognomeText.TextChanged, TelefonoText.TextChanged, scontoFissoCheckBox.CheckedChanged, Me.Load, NomeText.KeyUp
        DataGridView1.SuspendLayout()
        ' Clearing also removes the unbound button columns. Otherwise re-adding them after the
        ' rebind would stack duplicates and leave them in the wrong place.
        DataGridView1.Columns.Clear()
        Dim str = "(Nome LIKE '" + EscapeLike(NomeText.Text) + "%') AND (Cognome LIKE '" + EscapeLike(CognomeText.Text) + "%') AND (Telefono LIKE '" + EscapeLike(TelefonoText.Text) + "%' OR Telefono2 LIKE '" + EscapeLike(TelefonoText.Text) + "%')"

        Try
            ' Clone copies only the schema. Matching rows are imported into the copy, so the grid
            ' binds to its own table and dtCliente keeps all rows for the next search.
            Dim dt As DataTable = dtCliente.Clone
            Dim dtr() As DataRow = dtCliente.Select(str)

            For Each dr As DataRow In dtr
                dt.ImportRow(dr)
            Next

            ' The grid binds through DefaultView, so this sort decides the order shown.
            dt.DefaultView.Sort = "Cognome ASC, Nome ASC"

            ' With the fixed-discount filter on, a client with scontoType 1 stays only if
            ' dtScontoFissoCliente has a row for its ID. A client with scontoType 0 stays only if
            ' sconto is above 0, and any other type is dropped. For example, type 0 with sconto 0
            ' is excluded.
            If LockPremium.moduloScontoFissoCliente = True AndAlso scontoFissoCheckBox.Checked = True Then
                Dim dtfiltrato = dt.Clone
                For Each dr As DataRow In dt.Rows
                    If dr("scontoType") = 1 Then
                        Dim drscFisso() = dtScontoFissoCliente.Select("idCliente='" & dr("ID") & "'")
                        If drscFisso.Length > 0 Then
                            dtfiltrato.ImportRow(dr)
                        End If
                    ElseIf dr("scontoType") = 0 Then
                        If dr("sconto") > 0 Then
                            dtfiltrato.ImportRow(dr)
                        End If
                    End If
                Next
                ' The filtered copy is a new table without the earlier sort, so the sort is set
                ' again.
                dt = dtfiltrato
                dt.DefaultView.Sort = "Cognome ASC, Nome ASC"
            End If
            DataGridView1.DataSource = dt
            ' Columns 2, 3 and 4 are chosen by position. Their meaning depends on the column order
            ' returned by RestituisciDTGestioneClienti, so changing that query changes which
            ' columns get widened or hidden.
            DataGridView1.Columns(3).FillWeight = 80
            DataGridView1.Columns(4).FillWeight = 80
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("Centro").Visible = False
            DataGridView1.Columns("Sesso").Visible = False
            DataGridView1.Columns("sconto").Visible = False
            DataGridView1.Columns("scontoType").Visible = False
            DataGridView1.Columns(2).Visible = False

            Dim _mod As String = My.Resources.ricercacliente_07
            Dim _add As String = My.Resources.ricercacliente_08
            Dim _gen As String = My.Resources.ricercacliente_09

            ' These names ("MOD", "CAN", "GEN", "DIM", "TRATT", "PAG", plus "report") are the keys
            ' DataGridView1_CellContentClick dispatches on. A rename must be made in both places.
            Modifica.Name = "MOD"
            Modifica.FillWeight = 50
            Modifica.Text = _mod
            Modifica.HeaderText = ""
            Modifica.UseColumnTextForButtonValue = True
            Modifica.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Aggiungi.Name = "CAN"
            Aggiungi.FillWeight = 50
            Aggiungi.Text = _add
            Aggiungi.HeaderText = ""
            Aggiungi.UseColumnTextForButtonValue = True
            Aggiungi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            GenMod.Name = "GEN"
            GenMod.FillWeight = 70
            GenMod.Text = _gen
            GenMod.HeaderText = ""
            GenMod.UseColumnTextForButtonValue = True
            GenMod.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            DimagrimentoColumn.Name = "DIM"
            DimagrimentoColumn.FillWeight = 70
            DimagrimentoColumn.Text = My.Resources.ricercacliente_10
            DimagrimentoColumn.HeaderText = ""
            DimagrimentoColumn.UseColumnTextForButtonValue = True
            DimagrimentoColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            TrattVenduti.Name = "TRATT"
            TrattVenduti.FillWeight = 70
            TrattVenduti.Text = _dgv1
            TrattVenduti.HeaderText = ""
            TrattVenduti.UseColumnTextForButtonValue = True
            TrattVenduti.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            PagCl.Name = "PAG"
            PagCl.FillWeight = 70
            PagCl.Text = _dgv2
            PagCl.HeaderText = ""
            PagCl.UseColumnTextForButtonValue = True
            PagCl.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' The order of these adds sets the left-to-right order of the buttons after the data
            ' columns: report, sold treatments, payments, weight, attachments, edit, delete.
            DataGridView1.Columns.Add(stmpReport)

            DataGridView1.Columns.Add(TrattVenduti)
            DataGridView1.Columns.Add(PagCl)

            DataGridView1.Columns.Add(DimagrimentoColumn)
            DataGridView1.Columns.Add(GenMod)
            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(Aggiungi)

            ' Administrators always see the payments and sold buttons. Other accounts see each one
            ' only with the matching permission.
            If Not (UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore) Then
                DataGridView1.Columns("PAG").Visible = UtenteLoggato.Permessi.gestPagClienti
                DataGridView1.Columns("TRATT").Visible = UtenteLoggato.Permessi.gestVenduto
            End If

            ' SetLangDGV looks up data columns and the DIM and report columns by name, so it must
            ' run after the adds.
            SetLangDGV()
            DataGridView1.ResumeLayout()

            ' Leaves no row selected. Button4 and Button5 act only when exactly one row is
            ' selected.
            DataGridView1.ClearSelection()
        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try

    End Sub

    ''' <summary>
    ''' Opens client info for the single selected row. If an InfoCliente is already open anywhere,
    ''' that form is only brought forward and keeps the client it already shows.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If DataGridView1.SelectedRows.Count = 1 Then

            For Each frm As Form In Application.OpenForms
                If TypeOf frm Is InfoCliente Then
                    frm.Activate()
                    Return
                End If
            Next
            ' Show runs first, so the new form's Load has fired before the client is loaded into
            ' ik.x and copied into its fields and status text.
            Dim ik = New InfoCliente
            ik.MdiParent = Home
            ik.Show()
            ik.x.CaricaDati(DataGridView1.SelectedRows.Item(0).Cells("ID").Value)
            ik.riempicampi(ik.x)
            ik.StatoText.Text = ik.x.RestituisciStatoCliente
        End If
    End Sub

    'Cliente bottone attività......altro
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Works on the default instance: it opens the form, loads the selected client, then loads
        ' that client's Centro by the ID CaricaDati has just set.
        If DataGridView1.SelectedRows.Count = 1 Then
            ApriForm(GeneraModulistica, Home)
            GeneraModulistica.Cliente.CaricaDati(DataGridView1.SelectedRows.Item(0).Cells("ID").Value)
            GeneraModulistica.Cliente.Centro.CaricaDati(GeneraModulistica.Cliente.Centro.ID)
        End If
    End Sub
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Double-clicking edits only outside the grooming destination. A header row (RowIndex -1) is
    ''' ignored.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If IsNothing(e) Then Exit Sub
        If IsNothing(e.RowIndex) Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub


        If Not IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
            Dim clm = New ModCliente
            clm.id = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
            clm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on which button column was clicked by comparing e.ColumnIndex with each named
    ''' column. Clicks on data columns match no branch.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            ' Outside grooming the editor is a modal ModCliente. In grooming,
            ' Aggiungi_Cliente_Animal gets its ID before ApriForm, and its name, surname and phone
            ' boxes are overwritten from the grid row after it opens.
            If Not IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                Dim clm = New ModCliente
                clm.id = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
                clm.ShowDialog()
            Else
                Dim nac = New Aggiungi_Cliente_Animal
                nac.idDaModificare = DataGridView1.Rows(e.RowIndex).Cells("ID").Value

                ApriForm(nac, Home)

                nac.NomeText.Text = DataGridView1.Rows(e.RowIndex).Cells("Nome").Value
                nac.CognomeText.Text = DataGridView1.Rows(e.RowIndex).Cells("Cognome").Value
                nac.TelefonoText.Text = DataGridView1.Rows(e.RowIndex).Cells("Telefono").Value
            End If
        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then
            ' Style 36 is Yes/No buttons (4) plus the question icon (32), and only Yes continues.
            ' Style 64 is the information icon.
            Dim strmsg = MsgBox(_staiper & DataGridView1.Rows(e.RowIndex).Cells("Nome").Value & " " & DataGridView1.Rows(e.RowIndex).Cells("Cognome").Value & _procedere, 36)
            If strmsg <> MsgBoxResult.Yes Then Exit Sub
            Dim cli As New Cliente
            ' After the deletion call the snapshot is reloaded and the grid rebuilt, so the list
            ' reflects the change without reopening the form.
            cli.deleteclientelogico(DataGridView1("ID", e.RowIndex).Value)
            MsgBox(_ElConSuccesso, 64)
            RefreshDT()
            Button1_Click()
        ElseIf e.ColumnIndex = DataGridView1.Columns("GEN").Index Then
            'modulo generico allegati


            Dim md = New modEAllegati
            ' The client ID is set before ApriForm, so it is already in place when the attachments
            ' form opens.
            md.idClienteCaricato = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
            ApriForm(md, Home)

        ElseIf e.ColumnIndex = DataGridView1.Columns("DIM").Index Then
            ' On the default instance, the form opens first, then its ID, sex and "Cognome Nome"
            ' label are set. ScriviGrigliaDimagrimento draws with those values, so it has to stay
            ' last.
            ApriForm(GestioneDimagrimento, Home)
            GestioneDimagrimento.idCliente = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
            GestioneDimagrimento.sesso = DataGridView1.Rows(e.RowIndex).Cells("Sesso").Value
            GestioneDimagrimento.clienteString = DataGridView1.Rows(e.RowIndex).Cells("Cognome").Value & " " & DataGridView1.Rows(e.RowIndex).Cells("Nome").Value
            GestioneDimagrimento.ScriviGrigliaDimagrimento()
        ElseIf e.ColumnIndex = DataGridView1.Columns("TRATT").Index Then
            ' loadFormComplete is set after opening. The grid click handler is then called
            ' directly with a Cliente that has only its ID filled in.
            ApriForm(GiacenzaCliente, Home)
            GiacenzaCliente.loadFormComplete = True
            GiacenzaCliente._clienteCaricato = New Cliente() With {.ID = DataGridView1("ID", e.RowIndex).Value}
            GiacenzaCliente.DataGridView2_CellClick(New Cliente() With {.ID = DataGridView1("ID", e.RowIndex).Value})
        ElseIf e.ColumnIndex = DataGridView1.Columns("PAG").Index Then
            ' The payments view is filled by calling its grid click handler with the client ID.
            ' lockLoad is set only after that call.
            ApriForm(SituazioneVendite, Home)
            SituazioneVendite.DataGridView2_CellClick(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)
            SituazioneVendite.lockLoad = True
        ElseIf e.ColumnIndex = DataGridView1.Columns("report").Index Then
            ' The wait cursor is restored in Finally, even when building or opening the report
            ' fails.
            Try
                Me.Cursor = Cursors.WaitCursor

                StampaReportCliente(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    ''' <summary>
    ''' This, not Button1_Click, handles Button1.Click. Button1_Click only refilters on search field
    ''' events. Grooming opens the combined client-and-animal form instead of NewCliente.
    ''' </summary>
    Private Sub AddCliente(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then

            Dim nuovoCli = New NuovoCliente()
            nuovoCli.ShowDialog()
        Else

            ApriForm(Aggiungi_Cliente_Animal, Home)

        End If
    End Sub

    ''' <summary>
    ''' Sets grid headers from resources after each rebuild. For cultures named exactly "en", "es",
    ''' "fr" or "de", the second phone header reuses the first phone label, and " (2)" is appended
    ''' in every case. A name such as "en-US" matches none of these branches.
    ''' </summary>
    Private Sub SetLangDGV()
        Dim _nome As String = My.Resources.ricercacliente_11
        Dim _cognome As String = My.Resources.ricercacliente_12
        Dim _datadinascita As String = My.Resources.ricercacliente_13
        Dim _telefono As String = My.Resources.ricercacliente_14
        Dim _telefono2 As String = My.Resources.ricercacliente_15

        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            _telefono2 = _telefono
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            _telefono2 = _telefono
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            _telefono2 = _telefono
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            _telefono2 = _telefono
        End If
        With DataGridView1
            .Columns("Nome").HeaderText = _nome
            .Columns("Cognome").HeaderText = _cognome
            .Columns("DataNascita").HeaderText = _datadinascita
            .Columns("Telefono").HeaderText = _telefono
            .Columns("Telefono2").HeaderText = _telefono2 & " (2)"
            ' These visibilities are set here on every rebuild because the columns are re-added
            ' each time.
            .Columns("DIM").Visible = LockPremium.moduloDimagrimento
            .Columns("report").Visible = LockPremium.moduloStampaGestPag
        End With
    End Sub


    ''' <summary>
    ''' Lazily fills the shared _dtClientiPublic with all clients, deleted ones included, and counts
    ''' rows whose DEL reads 'False'. Once the cache exists it is reused, so the count reflects
    ''' whatever the cache holds.
    ''' </summary>
    Function returnNumeroClienti() As Integer
        If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim dtr() = _dtClientiPublic.Select("DEL='False'")
        Return dtr.Length
    End Function


    ''' <summary>
    ''' Exports the printable client table of the user's centre to an .xlsx chosen by the user. An
    ''' empty table shows a warning (style 48, exclamation) and writes nothing.
    ''' </summary>
    Private Sub esportaButton_Click(sender As Object, e As EventArgs) Handles esportaButton.Click

        Try

            Dim dtfornito = New Cliente With {.Centro = CentroUtente}.RestituisciDTGestioneClientiPerStampa

            If dtfornito.Rows.Count = 0 Then
                MsgBox("Non risultano clienti da esportare", 48) ''item 17107
                Exit Sub
            End If

            ' LoadFromDataTable writes column captions as the header row, so these captions give
            ' the readable titles in the file.
            dtfornito.Columns("DataNascita").Caption = "Data di nascita"
            dtfornito.Columns("LuogoNascita").Caption = "Luogo di nascita"


            Dim saveFD As New SaveFileDialog

            saveFD.Filter = "Excel File (*.xlsx)|*.xlsx"
            saveFD.FilterIndex = 1

            If (saveFD.ShowDialog() = DialogResult.OK) Then
                Try
                    Dim exportFileInfo As New FileInfo(saveFD.FileName)
                    ' An existing file is deleted first. ExcelPackage would otherwise open the old
                    ' workbook, and adding a second "Sheet1" to it would fail.
                    If exportFileInfo.Exists Then
                        exportFileInfo.Delete()
                    End If
                    Using pck As New ExcelPackage(exportFileInfo)
                        Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Sheet1")
                        ws.PrinterSettings.Orientation = eOrientation.Landscape
                        ws.PrinterSettings.FitToWidth = 1

                        ' Row 1 gets the headers and data starts at row 2.
                        ws.Cells("A1").LoadFromDataTable(dtfornito, True)

                        ws.Cells.AutoFitColumns()

                        ' Styles the header row across exactly as many columns as the table has.
                        Using range As ExcelRange = ws.Cells(1, 1, 1, dtfornito.Columns.Count)
                            range.Style.Font.Bold = True
                            range.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            range.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                            range.Style.Font.Color.SetColor(Color.White)


                        End Using

                        ' Aligns columns 2 to N from row 2 to Rows.Count+2. With 10 clients and 8
                        ' columns this is B2:H12, and column A keeps default alignment.
                        Using range As ExcelRange = ws.Cells(2, 2, dtfornito.Rows.Count + 2, dtfornito.Columns.Count)
                            range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                            range.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        End Using


                        ' Runs again after styling so the bold headers fit their column widths.
                        ws.Cells.AutoFitColumns()

                        pck.Save()
                    End Using
                    ' Style 68 is Yes/No (4) plus information (64). Yes opens the file with
                    ' Process.Start through the program associated with .xlsx.
                    Dim msgrisp = MsgBox($"File Excel ""{exportFileInfo.Name}"" generato con successo. Vuoi aprirlo ora?", 68)
                    If msgrisp = MsgBoxResult.Yes Then
                        Process.Start(exportFileInfo.FullName)
                    End If

                Catch ex As Exception
                    ' Errors while writing the file show their message here. The outer Catch
                    ' handles failures before the save dialog, such as loading the data.
                    MsgBox("Failed to export to Excel. Original error: " + ex.Message, MessageBoxButtons.OK)
                End Try
            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub


    ''' <summary>
    ''' Opens the product page on add-on modules in the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.gestionale.example/prodotto.html#ModuliAggiuntiviScadenza")
    End Sub

    ''' <summary>
    ''' Imports clients from the first worksheet, reading surname, name and mobile from columns A, B
    ''' and C. If the dialog is cancelled FileName stays empty and the method exits.
    ''' </summary>
    Private Sub importaButton_Click(sender As Object, e As EventArgs) Handles importaButton.Click
        MsgBox($"Attenzione: si sta per procedere con l'importazione automatica anagrafica cliente da file Excel (*.xlsx).{vbCrLf}" +
               $"Per una corretta importazione occorre che il documento contenga in ordine le seguenti colonne 'Cognome', 'Nome','Cellulare'.{vbCrLf}" +
               $"Ulteriori campi non saranno presi in considerazione.", 64)

        Dim openFD As New OpenFileDialog
        With openFD
            .Filter = "Excel File (*.xlsx)|*.xlsx"

            .ShowDialog()
        End With
        Dim locPath = openFD.FileName
        If locPath = "" Then Exit Sub

        Try

            Me.Cursor = Cursors.WaitCursor
            Dim imp As New FileInfo(locPath)
            Dim i As Integer = 1
            Dim giaimportati As Integer = 0
            Dim pck As New ExcelPackage(imp)
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets(1)

            ' Under Option Compare Text a header "Cognome" is matched in any case. The header row
            ' is skipped and counted as already imported, which keeps the final comparison true
            ' when every data row exists. For example, with a header and 3 known clients the loop
            ' ends at i=5, so i-1 is 4 and giaimportati is 1+3=4, giving the "already imported"
            ' message.
            If ws.Cells(1, 1).Value = "Cognome" Then
                i = 2
                giaimportati = 1
            End If

            ' The loop continues while any of the first three cells holds a value, so the first
            ' fully empty row ends the import. Rows missing one of the three values are skipped,
            ' neither added nor counted.
            While Not IsNothing(ws.Cells(i, 1).Value) Or Not IsNothing(ws.Cells(i, 2).Value) Or Not IsNothing(ws.Cells(i, 3).Value)
                If Not IsNothing(ws.Cells(i, 2).Value) And Not IsNothing(ws.Cells(i, 3).Value) And Not IsNothing(ws.Cells(i, 1).Value) Then

                    Dim sesso As String = "M"
                    ' Sex is inferred from the name in column B, and only a trailing lowercase "a"
                    ' gives "F". EndsWith is case-sensitive, so "ANNA" gives "M".
                    If Trim(CStr(ws.Cells(i, 2).Value)).EndsWith("a") Then sesso = "F"

                    ' Column B is passed as the first argument and column A as the second, which
                    ' is the reverse of sheet order. The mobile from column C is the ninth
                    ' argument, the birth date is set to 1 Jan 1900, and the client goes to the
                    ' user's centre.
                    Dim _newcliente = New Cliente(Trim(ws.Cells(i, 2).Value.ToString), Trim(ws.Cells(i, 1).Value.ToString), New Date(1900, 1, 1), "", sesso, "", "", "", Trim(ws.Cells(i, 3).Value.ToString), "", "", "", "", "", "", "", "", "", CentroUtente, 0)
                    ' Exist decides what counts as a duplicate. Duplicates are counted instead of
                    ' added.
                    If Not _newcliente.Exist Then ''se non esiste proseguo l'import
                        _newcliente.addnewcliente(False)
                    Else
                        giaimportati += 1
                    End If
                End If
                i += 1
            End While
            If i - 1 = giaimportati Then
                MsgBox("L'excel risulta già importato", 48)
            Else
                MsgBox("Importazione completata", 64)
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub impostazioniButton_Click(sender As Object, e As EventArgs) Handles impostazioniButton.Click
        Dim frm As New ClientiSettings
        frm.ShowDialog()


    End Sub

    ''' <summary>
    ''' Builds a single-sheet accounting report for one client, saves it to the Desktop and opens
    ''' it. Row 1 is the title, row 2 the name, row 3 the headers, and from row 4 each purchase
    ''' takes a block of rows. Each block lists items in column B, treatment appointment dates in A,
    ''' the VAT-inclusive total in C, payments in D and E, and the amount owed in F. Blocks
    ''' alternate a light-blue tint, and a footer totals the amount still owed.
    ''' </summary>
    Sub StampaReportCliente(_idcliente As Integer)

        If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

        ' The client is looked up in the shared cache, deleted clients included. An unknown ID
        ' returns without creating a file.
        Dim drCliente = _dtClientiPublic.Select($"ID='{_idcliente}'")

        If IsNothing(drCliente) Then Exit Sub
        If drCliente.Length <= 0 Then Exit Sub

        Dim _cliente As New Cliente
        _cliente.CaricaDati(drCliente(0))

        Dim p As ExcelPackage = New ExcelPackage()
        Dim wb As ExcelWorkbook = p.Workbook
        ' "/" and "\" in the short date become "." because those characters are not allowed in
        ' sheet names. The file name at save time uses the same replacement.
        Dim ws As ExcelWorksheet = wb.Worksheets.Add("Report - " & _cliente.Cognome & " " & _cliente.Nome & " - " & Today.ToShortDateString.Replace("/", ".").Replace("\", "."))
        ws.PrinterSettings.FitToPage = True
        ws.PrinterSettings.FitToHeight = 0
        ws.PrinterSettings.FitToWidth = 1
        ' Produces "'<sheet>'!$3:$3", with any apostrophe in the sheet name doubled, so header row
        ' 3 repeats on every printed page. A name "Report - A'B" becomes 'Report - A''B'!$3:$3.
        ws.PrinterSettings.RepeatRows = New OfficeOpenXml.ExcelAddress(String.Format("'{1}'!${0}:${0}", 3, ws.Name.Replace("'", "''")))

        ws.Cells(1, 1).Value = "SITUAZIONE CONTABILE"

        ' merge the first two rows and format then
        Using rg As ExcelRange = ws.Cells(1, 1, 1, 6)
            rg.Merge = True
            rg.Style.Font.Bold = True
            rg.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
        End Using

        ws.Cells(2, 1).Value = _cliente.Cognome & " " & _cliente.Nome
        Using rg As ExcelRange = ws.Cells(2, 1, 2, 6)
            rg.Merge = True
            rg.Style.Font.Bold = True
            rg.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
        End Using

        ws.Cells(3, 1).Value = "Data e Ora"

        ws.Cells(3, 2).Value = "Acquisto"
        ws.Cells(3, 3).Value = "Totale"
        ws.Cells(3, 4).Value = "Versato"
        ws.Cells(3, 5).Value = "Data Pag."
        ws.Cells(3, 6).Value = "Da saldare"

        ws.Cells(3, 1).Style.Border.BorderAround(ExcelBorderStyle.Thin)
        ws.Cells(3, 2).Style.Border.BorderAround(ExcelBorderStyle.Thin)
        ws.Cells(3, 3).Style.Border.BorderAround(ExcelBorderStyle.Thin)
        ws.Cells(3, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin)
        ws.Cells(3, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin)
        ws.Cells(3, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin)

        Using range As ExcelRange = ws.Cells(3, 1, 3, 6)
            range.Style.Font.Bold = True
            range.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
            range.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
            range.Style.Font.Color.SetColor(Color.White)


        End Using

        ' i always points to the next free row. Each item row advances it, and payment rows
        ' advance it too when they run past the items.
        Dim i As Integer = 4


        ' In this shared cache, rows with an empty idAcq are purchases. Rows whose idAcq holds a
        ' purchase ID are further payments on it, and ReturnVersato sums them together with the
        ' purchase row.
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")

        Dim _dt = _DtAcqPublic.Select($"idAcq='' AND DEL='False' AND ID_Cliente='{_idcliente}'")

        Dim tintalternate As Boolean = False
        Dim totaleDaSaldare As Decimal = 0D

        For Each _r In _dt


            ' Totale is stored without VAT, and the percentage is added here. For example, 100
            ' with IVA 22 gives 122, shown as "€" plus FormatNumber in the current culture.
            Dim _totale As Decimal = _r("Totale")
            'totale acquisto
            _totale = _totale * (1 + (_r("IVA") / 100))

            ws.Cells(i, 3).Value = "€" & FormatNumber(_totale, 2)

            ' Counts the item rows written for this purchase. An item whose promo, treatment or
            ' product lookup fails writes nothing and does not advance i.
            Dim iCellTit As Integer = 0

            If IsNothing(_DtAcquistiPublic) Then _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
            ' Items come from _DtAcquistiPublic by ID_Acq. ID_Promo above 0 shows the promo name.
            ' At 0, the Prodotto flag picks a treatment or a product looked up by the BLOG value.
            For Each drTratt As DataRow In _DtAcquistiPublic.Select($"ID_Acq='{_r("ID")}'")

                If drTratt("ID_Promo") > 0 Then 'promo
                    'OFFERTA

                    If IsNothing(_DtPromoPublic) Then _DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                    Dim drs = _DtPromoPublic.Select($"ID='{drTratt("ID_Promo")}'")
                    If drs.Length > 0 Then
                        Dim prm = New Promo()
                        prm.CaricaDati(drs(0))
                        ws.Cells(i, 2).Value = prm.Nome

                        ws.Cells(i, 2).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                        If tintalternate Then
                            ws.Cells(i, 2).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            ws.Cells(i, 2).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                        End If

                        iCellTit += 1
                        i += 1
                    End If
                ElseIf drTratt("ID_Promo") = 0 Then 'acquisto intero promo 0
                    If drTratt("Prodotto") = False Then 'trattamento
                        If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                        Dim drs2 = _DtTrattPublic.Select($"ID='{drTratt("BLOG")}'")
                        If drs2.Length > 0 Then
                            Dim tratt = New Trattamento()
                            tratt.CaricaDati(drs2(0), True)

                            ws.Cells(i, 2).Value = tratt.Nome

                            ws.Cells(i, 2).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                            If tintalternate Then
                                ws.Cells(i, 2).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                                ws.Cells(i, 2).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                            End If
                            ' A treatment's date comes through _dtAcqTrPublic (idAcquisto to
                            ' idApp) and then the appointment row. If either link is missing,
                            ' column A stays empty but the item row is still counted.
                            If IsNothing(_dtAcqTrPublic) Then _dtAcqTrPublic = New AcqTr().ReturnDt("main")
                            Dim aptr = _dtAcqTrPublic.Select($"idAcquisto='{drTratt("ID")}'")
                            If aptr.Length > 0 Then

                                If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT("")
                                Dim apps = _dtAppPublic.Select($"ID='{aptr(0)("idApp")}'")
                                If Not IsNothing(apps) Then
                                    If apps.Length > 0 Then
                                        Dim appt = New Appuntamento()
                                        appt.CaricaDati(apps(0))
                                        'data trattamento acquistato
                                        ws.Cells(i, 1).Value = appt.Data.ToShortDateString & " - " + appt.Ora.ToString("00") + ":" + Planner.BoolToMinInizio(apps(0))

                                        ws.Cells(i, 1).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                                        If tintalternate Then
                                            ws.Cells(i, 1).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                                            ws.Cells(i, 1).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                                        End If
                                    End If

                                End If
                            End If

                            iCellTit += 1
                            i += 1
                        End If
                    Else 'prodotto
                        If IsNothing(_DtProdPublic) Then _DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)
                        Dim drs2 = _DtProdPublic.Select($"ID='{drTratt("BLOG")}'")
                        If drs2.Length > 0 Then
                            Dim prod = New Prodotto()
                            prod.CaricaDati(drs2(0))

                            ws.Cells(i, 2).Value = prod.Descrizione

                            ws.Cells(i, 2).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                            If tintalternate Then
                                ws.Cells(i, 2).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                                ws.Cells(i, 2).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                            End If
                            iCellTit += 1
                            i += 1
                        End If

                    End If
                End If

            Next

            Dim iCellVer As Integer = 0
            ' Payments start back at the first row of this purchase's block. For example, a block
            ' starting at row 4 with two items leaves i=6 and ir=4.
            Dim ir As Integer = i - iCellTit 'partenza


            ' Holds the non-deleted purchase row plus its linked payment rows, copied into a
            ' separate table.
            Dim dtVsato As DataTable = ReturnVersatoDT(_r("ID"))

            If Not IsNothing(dtVsato) Then

                iCellVer = dtVsato.Rows.Count

                Dim ii = ir
                ' Owed amount is the VAT-inclusive total minus all Versato values. For example,
                ' 122 - (50 + 30) = 42, which is shown in red. The running total adds the value
                ' rounded to 2 decimals by formatting it and converting back.
                Dim daSaldare As Decimal = _totale - ReturnVersato(_r("ID"))

                totaleDaSaldare += CDec(FormatNumber(daSaldare, 2))

                ws.Cells(ii, 6).Value = "€" & FormatNumber(daSaldare, 2)
                If Math.Round(daSaldare, 2) > 0D Then
                    ws.Cells(ii, 6).Style.Font.Color.SetColor(Color.Red)
                End If

                ws.Cells(ii, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                ws.Cells(ii, 6).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                ws.Cells(ii, 6).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                If tintalternate Then
                    ws.Cells(ii, 6).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    ws.Cells(ii, 6).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                End If


                ' Each payment takes its own row from ir downward, with the amount in column D and
                ' the date in column E.
                For Each drv As DataRow In dtVsato.Rows
                    'importo versato

                    ws.Cells(ii, 4).Value = "€" & FormatNumber(drv("Versato"), 2)

                    ws.Cells(ii, 5).Value = CDate(drv("Data")).ToShortDateString

                    ws.Cells(ii, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin)
                    ws.Cells(ii, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin)

                    ws.Cells(ii, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    ws.Cells(ii, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center

                    If tintalternate Then
                        ws.Cells(ii, 5).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        ws.Cells(ii, 5).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                    End If

                    If tintalternate Then
                        ws.Cells(ii, 4).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        ws.Cells(ii, 4).Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                    End If
                    'data versamento
                    ii += 1
                    ' When payments run past the item rows, i is pushed down so the next purchase
                    ' starts below them. With ir=4, one item (i=5) and three payments, ii reaches
                    ' 5, 6 and 7 while i goes 5, 6, 7, so the block uses rows 4 to 6.
                    If ii > i Then i += 1
                Next
            End If


            ' A block taller than one row merges columns C and F over j = max(items, payments)
            ' rows ending at i-1. In the example above j=3 and rows 4 to 6 merge, so total and
            ' amount owed appear once per purchase.
            If iCellTit > 1 Or iCellVer > 1 Then
                Dim j As Integer = iCellTit
                If iCellVer > iCellTit Then j = iCellVer

                Using range As ExcelRange = ws.Cells(i - j, 3, i - 1, 3)
                    range.Merge = True
                    range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    range.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    range.Style.Border.BorderAround(ExcelBorderStyle.Thin)

                    If tintalternate Then
                        range.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        range.Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                    End If
                End Using

                Using range As ExcelRange = ws.Cells(i - j, 6, i - 1, 6)
                    range.Merge = True
                    range.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    range.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    range.Style.Border.BorderAround(ExcelBorderStyle.Thin)

                    If tintalternate Then
                        range.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        range.Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                    End If
                End Using

            Else

                ' A one-row block only styles the total cell, at the row where the items began.
                With ws.Cells(i - iCellTit, 3)
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Style.Border.BorderAround(ExcelBorderStyle.Thin)
                End With

                If tintalternate Then
                    With ws.Cells(i - iCellTit, 3)
                        .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.LightBlue)
                    End With
                End If


            End If

            ' Toggled once per purchase, so consecutive purchase blocks alternate between plain
            ' and light blue.
            tintalternate = Not tintalternate
        Next

        ' The footer sits three rows below the last block, with the date of the report and the
        ' rounded sum owed across all purchases, in red when above zero.
        ws.Cells(i + 3, 1).Value = $"Situazione aggiornata al {Today.ToShortDateString()}"
        ws.Cells(i + 3, 5).Value = "Da saldare:"
        ws.Cells(i + 3, 6).Value = "€" & FormatNumber(Math.Round(totaleDaSaldare, 2), 2)
        ws.Cells(i + 3, 6).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
        If Math.Round(totaleDaSaldare, 2) > 0D Then
            ws.Cells(i + 3, 6).Style.Font.Color.SetColor(Color.Red)
        End If
        ws.Cells.AutoFitColumns()
        ' Save the Excel file
        Dim fi As FileInfo = New FileInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Report - " & _cliente.Cognome & " " & _cliente.Nome & " - " & Today.ToShortDateString.Replace("/", ".").Replace("\", ".") + ".xlsx"))
        p.SaveAs(fi)
        Process.Start(fi.FullName)
    End Sub


    ''' <summary>
    ''' Sums Versato over the purchase row and every non-deleted row whose idAcq points to it. With
    ''' no matching rows it returns 0.
    ''' </summary>
    Private Function ReturnVersato(_idAcq As Integer) As Decimal
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
        Dim dr = _DtAcqPublic.Select($"DEL ='False' AND (ID='{_idAcq}' or idAcq='{_idAcq}')")
        Dim _Total As Decimal

        For Each dw In dr
            _Total += dw("Versato")
        Next

        Return _Total
    End Function

    ''' <summary>
    ''' Selects the same rows as ReturnVersato but returns them imported into a cloned table, so the
    ''' report can list each payment. The result is an empty table, not Nothing, when there are no
    ''' payments.
    ''' </summary>
    Private Function ReturnVersatoDT(_idAcq As Integer) As DataTable
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
        Dim dr = _DtAcqPublic.Select($"DEL ='False' AND (ID='{_idAcq}' or idAcq='{_idAcq}')")
        Dim dr1 = _DtAcqPublic.Clone
        For Each dw In dr
            dr1.ImportRow(dw)
        Next

        Return dr1
    End Function

    ''' <summary>
    ''' Sets up the animal tab only for grooming. It loads non-deleted animals, adds the edit and
    ''' delete columns, and fills the owner combo; RicercaAnimale treats combo index 0 as no owner
    ''' filter.
    ''' </summary>
    Private Sub RicercaAnimali_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Not IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
            Exit Sub
        End If

        dtanimal = New animale().returndtMoreInfo("animali.DEL='False'")
        DataGridView2.DataSource = dtanimal

        DataGridView2.Columns.Add(modcolumn)
        DataGridView2.Columns.Add(delcolumn)

        CaricaInComboBox.CaricaClientiCombo(padronecombo, True)
        formattadgv()

    End Sub

    ''' <summary>
    ''' Hides key and raw columns by the names returndtMoreInfo returns, so renaming them there
    ''' breaks this lookup. It must run after every rebind because the columns are recreated.
    ''' </summary>
    Private Sub formattadgv()
        With DataGridView2
            .Columns("id").Visible = False
            .Columns("id_cliente").Visible = False
            .Columns("razza").Visible = False
            .Columns("DEL").Visible = False
            .Columns("data").Visible = False

            .Columns("Razza1").HeaderText = "Razza"

            .Columns("Razza1").FillWeight = 50
            .Columns("Padrone").FillWeight = 50
            .Columns("DataTxt").FillWeight = 50

            .Columns("DataTxt").HeaderText = "Data nascita"
        End With
    End Sub
    ''' <summary>
    ''' The full animal snapshot. RicercaAnimale filters copies of it, and it is reloaded after a
    ''' delete.
    ''' </summary>
    Friend dtanimal As New DataTable

    ''' <summary>
    ''' Filters the animal snapshot by name prefix, with apostrophes doubled, and by owner when one
    ''' is selected. For example, "Fi" with owner 7 gives "nome like 'Fi%' AND id_cliente='7' ".
    ''' </summary>
    Friend Sub RicercaAnimale() Handles padronecombo.SelectedIndexChanged, TextBox1.KeyUp
        If IsNothing(padronecombo.SelectedIndex) Then Exit Sub
        Try
            Dim r = ""
            Dim str = ""
            str = "nome like '" & Trim(TextBox1.Text).Replace("'", "''") & "%'"
            If padronecombo.SelectedIndex > 0 Then
                r = " AND id_cliente='" & padronecombo.SelectedValue & "' "
            End If
            Dim dr() As DataRow = dtanimal.Select(str & r)
            Dim dtAn As DataTable = dtanimal.Clone
            For Each drr In dr
                dtAn.ImportRow(drr)
            Next
            ' As in the client grid, columns are cleared and the two button columns re-added after
            ' the rebind so they stay last and are not duplicated.
            DataGridView2.Columns.Clear()
            DataGridView2.DataSource = dtAn

            DataGridView2.Columns.Add(modcolumn)
            DataGridView2.Columns.Add(delcolumn)

            formattadgv()
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try


    End Sub

    ''' <summary>
    ''' Opens the default instance of the add-animal form for a new animal.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(aggiungianimale, Home)
    End Sub

    ''' <summary>
    ''' Edit opens a new instance with edit and idDaMod set before ApriForm. Its fields are filled
    ''' from the grid row only after it opens, including the hidden razza and id_cliente values that
    ''' select the combos.
    ''' </summary>
    Private Sub datagridview2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

        If e.ColumnIndex = DataGridView2.Columns("mod").Index Then
            Dim newAN = New aggiungianimale()
            newAN.edit = True
            newAN.idDaMod = DataGridView2("id", e.RowIndex).Value
            ApriForm(newAN, Home)


            newAN.NomeText.Text = DataGridView2("nome", e.RowIndex).Value
            newAN.razzaComboBox.SelectedValue = DataGridView2("razza", e.RowIndex).Value

            newAN.ComboBox1.SelectedValue = DataGridView2("id_cliente", e.RowIndex).Value

            ' Birth date fields are filled only when the value is neither DBNull nor 1 Jan 1900,
            ' and are otherwise left empty.
            If Not IsDBNull(DataGridView2("data", e.RowIndex).Value) Then
                If DataGridView2("data", e.RowIndex).Value <> New Date(1900, 1, 1) Then
                    Dim dat As Date
                    dat = DataGridView2("data", e.RowIndex).Value
                    newAN.GiornoText.Text = dat.Day
                    newAN.MeseText.Text = dat.Month
                    newAN.AnnoText.Text = dat.Year
                End If
            End If

            newAN.noteTextBox.Text = DataGridView2("note", e.RowIndex).Value


            ' The picture is fetched separately by animal ID. When nothing is returned, the form
            ' keeps its default image.
            Dim img = New animale().returnPic(DataGridView2("id", e.RowIndex).Value)

            If Not IsNothing(img) Then
                newAN.PictureBox1.Image = img
            End If

        ElseIf e.ColumnIndex = DataGridView2.Columns("elimina").Index Then
            ' Style 36 asks Yes/No with a question icon. On Yes the animal is deleted, the
            ' snapshot reloaded and the current filter applied again.
            Dim msgrisp = MsgBox("Sei sicuro di voler eliminare l'animale?", 36)
            If msgrisp = MsgBoxResult.Yes Then
                Dim an As New animale
                an.delete(DataGridView2("id", e.RowIndex).Value)
                dtanimal = New animale().returndtMoreInfo("animali.DEL='False'")
                RicercaAnimale()
            Else
                Exit Sub
            End If

        End If
    End Sub
End Class
