' Runs the planner's payment actions for the appointment picked in Grid5 (registering a
' collection, showing payments, marking a no-show) and fills the "who must pay" tab. Each context
' action takes the appointment ID from the cell two columns right of the active cell. It resolves
' that ID through the shared tables in dtPublic, each loaded on first use and reused after.
' Entering the tab starts BackgroundWorker2 and BackgroundWorker3; their completion handlers bind
' dtChiDevePagare and dtChiDevePagareParz, add the VIS and MOD buttons, and one click handler
' serves both grids. Option Compare Text makes the string =, <> and Select Case comparisons here
' case-insensitive.
Option Compare Text

Imports SourceGrid.Cells
Imports SourceGrid.Cells.Views
Imports SourceGrid.Cells.Editors
Imports SourceGrid
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Data.SqlServerCe
Imports System.Deployment.Application

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    Friend Sub registraIncassoContext()
        Try
            ' A cell without a numeric appointment ID ends the action here, before the cursor is
            ' changed.
            If IsNumeric(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value) = False Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The appointment table is loaded only if no earlier action has filled it; later calls
            ' reuse the same DataTable.
            If IsNothing(dtPublic._dtAppPublic) = True Then dtPublic._dtAppPublic = (New Appuntamento).AppuntamentiDT("")
            Dim dRows() = dtPublic._dtAppPublic.Select("ID='" & Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value & "'")
            If dRows.Length = 0 Then Exit Sub
            Dim appuntamentodaspostare2 As New Appuntamento
            appuntamentodaspostare2.CaricaDati(dRows(0))
            ' With the machinery module on, an appointment whose idAppMacc points elsewhere is
            ' replaced by that linked appointment, so the treatment and acquisition below come
            ' from it. In the other case the same row is loaded a second time.
            If ModuloAccesso.LockPremium.moduloPlusMacchinari = True AndAlso appuntamentodaspostare2.idAppMacc <> appuntamentodaspostare2.ID Then
                appuntamentodaspostare2.CaricaDati(CInt(appuntamentodaspostare2.idAppMacc))
            Else
                appuntamentodaspostare2.CaricaDati(dRows(0))
            End If
            Dim tratt22 As New Trattamento
            If IsNothing(dtPublic._DtTrattPublic) = True Then dtPublic._DtTrattPublic = (New Trattamento With {.Centro = ModuloAccesso.CentroUtente}).ReturnDTAll("main")
            dRows = dtPublic._DtTrattPublic.Select("ID='" & appuntamentodaspostare2.Trattamento.ID & "'")
            ' A treatment no longer in the table stops the collection with an error message; the
            ' Finally block still restores the cursor.
            If dRows.Length > 0 Then
                tratt22.CaricaDati(dRows(0), True)
            Else
                MsgBox("Attenzione: non è possibile procedere all'incasso in quanto il trattamento non è più disponibile.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim acqui11 As New Acq
            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = (New Acq).ReturnDTTot("")
            dRows = dtPublic._DtAcqPublic.Select("ID='" & appuntamentodaspostare2.ID_Acq & "'")
            ' The acquisition row must exist, since its Provvisorio flag decides which path
            ' follows.
            If dRows.Length > 0 Then
                acqui11.LoadFromID(dRows(0))
            Else
                MsgBox("Attenzione: non è possibile procedere all'incasso, eliminare e ri-creare l'appuntamento.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' A confirmed acquisition or a Super treatment is not invoiced from here. Only a cell
            ' whose text contains planner_11 goes on to IncasssaAcconto; any other gets the
            ' planner_59 warning.
            If acqui11.Provvisorio = False OrElse tratt22.Super Then
                If CStr(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column).Value).Contains(My.Resources.planner_11) Then
                    IncasssaAcconto(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value)
                    ' This early exit, like the ones above, skips the deleted-client handling at
                    ' the end.
                    Exit Sub
                Else
                    MsgBox(My.Resources.planner_59, 48)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                Dim datagrid As New DataGridView
                ' The client's sales up to the planner date decide the next step: more than one
                ' row offers merging them into one invoice.
                datagrid = CreateApp.VisualizzaVenditeFaster(appuntamentodaspostare2.Cliente.ID, False, DateTimePicker1.Value.Date)
                Dim inCollInsoluti As Boolean
                Dim strSaldo As String
                Dim saldo = Incassihelper.TotaliSaldoCliente(appuntamentodaspostare2.Cliente.ID, DateTimePicker1.Value.Date)
                If CType(datagrid.DataSource, DataTable).Rows.Count > 1 Then
                    strSaldo = String.Empty
                    If IsNothing(saldo) = False Then
                        strSaldo = Incassihelper.TotaliSaldoClienteString(saldo)
                        ' A line break is added only when there is balance text, so the prompt
                        ' does not end with a blank line.
                        strSaldo &= If(strSaldo <> String.Empty, vbCrLf, String.Empty)
                    End If
                    ' Style 36 is a Yes/No question. Yes hands the sales grid to
                    ' CreateApp.AccorpaAcquisto with NuovaFattura preset; No invoices just this
                    ' appointment.
                    Dim result = MsgBox(My.Resources.planner_60 & vbCrLf & strSaldo, 36)
                    If result = MsgBoxResult.Yes Then
                        NuovaFattura.idDiPartenzaImmediata = appuntamentodaspostare2.ID
                        NuovaFattura.insolutiBool = Incassihelper.CheckDaSaldareInAcconto(appuntamentodaspostare2.Cliente.ID)
                        CreateApp.AccorpaAcquisto(appuntamentodaspostare2.Cliente.ID, datagrid)
                    Else
                        RegistraIncassoSingolo(appuntamentodaspostare2)
                    End If
                Else
                    ' With a single sale, the balance is checked for amounts still to settle. Only
                    ' when there are some is the user asked whether to include them, which passes
                    ' insoluti = True.
                    If IsNothing(saldo) = False Then
                        inCollInsoluti = Incassihelper.CheckDaSaldareInAcconto(saldo)
                    Else
                        inCollInsoluti = False
                    End If
                    If inCollInsoluti Then
                        strSaldo = Incassihelper.TotaliSaldoClienteString(saldo)
                        strSaldo &= If(strSaldo <> String.Empty, vbCrLf, String.Empty)
                        Dim result = MsgBox(My.Resources.planner_60 & vbCrLf & strSaldo, 36)
                        If result = MsgBoxResult.Yes Then RegistraIncassoSingolo(appuntamentodaspostare2, True) Else RegistraIncassoSingolo(appuntamentodaspostare2)
                    Else
                        RegistraIncassoSingolo(appuntamentodaspostare2)
                    End If
                End If
            End If
            ' A client flagged DEL is bound to the invoice combo through a two-row table: a
            ' placeholder with ID 0 and the client's "Cognome Nome". The combo and RadioButton2
            ' are then locked, so the invoice stays on that client.
            dRows = dtPublic._dtClientiPublic.Select("ID='" & appuntamentodaspostare2.Cliente.ID & "'")
            If dRows.Length > 0 AndAlso dRows(0)("DEL") Then
                Dim dtFake = New DataTable
                With dtFake
                    .Columns.Add("ID", GetType(Integer))
                    .Columns.Add("NAME")
                    .Rows.Add(0, My.Resources.planner_39)
                    .Rows.Add(dRows(0)("ID"), dRows(0)("Cognome") & " " & dRows(0)("Nome"))
                End With
                NuovaFattura.ClienteCombo.DataSource = dtFake
                NuovaFattura.ClienteCombo.DisplayMember = "NAME"
                NuovaFattura.ClienteCombo.ValueMember = "ID"
                NuovaFattura.ClienteCombo.SelectedValue = appuntamentodaspostare2.Cliente.ID
                NuovaFattura.ClienteCombo.Enabled = False
                NuovaFattura.RadioButton2.Enabled = False
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The idApp argument goes unread; the ID is read again from the same grid cell.
    ''' </summary>
    Private Sub IncasssaAcconto(ByVal idApp As Integer)
        If IsNumeric(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value) = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim idAppuntamento As Integer = Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value
        If IsNothing(dtPublic._dtAcqTrPublic) = True Then dtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
        ' The path runs from appointment to AcqTr row, then to Acquisto row, then to its ID_Acq.
        ' When either lookup finds nothing, the method returns without opening anything.
        Dim rowsAcqTr() = dtPublic._dtAcqTrPublic.Select("idApp='" & idAppuntamento & "'")
        If rowsAcqTr.Length > 0 Then
            If IsNothing(dtPublic._DtAcquistiPublic) = True Then dtPublic._DtAcquistiPublic = (New Acquisto).ReturnDTTot("main")
            Dim rows() = dtPublic._DtAcquistiPublic.Select("ID='" & rowsAcqTr(0)("idAcquisto") & "'")
            If rows.Length > 0 Then
                Dim idAcq As Integer = rows(0)("ID_Acq")

                If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = (New Acq).ReturnDTTot("")
                ' Versato is summed over the acquisition and every row whose idAcq links to it,
                ' skipping deleted ones. Rows with 30 and 20 give 50, shown as planner_67 followed
                ' by 50 with two decimals and "€".
                Dim rows2() = dtPublic._DtAcqPublic.Select("DEL='False' AND (ID='" & idAcq & "' or idAcq='" & idAcq & "')")
                Dim versato As Decimal = 0
                For Each row In rows2
                    versato += row("Versato")
                Next
                ' The form is opened before it is loaded. Versato is set before loadinform, which
                ' runs last.
                ApriForm(ModificaAcquisto, Home)
                ModificaAcquisto._Acquisto.LoadFromID(idAcq)
                ModificaAcquisto.Versato = versato
                ModificaAcquisto.VersatoLabel.Text = My.Resources.planner_67 & " " & FormatNumber(versato, 2) & "€"
                ModificaAcquisto.loadinform(False)
            End If
        End If
    End Sub

    Friend Sub visPagamentiContext()
        Dim app As New Appuntamento
        ' No numeric check is made here: the grid value goes straight to CaricaDati.
        app.CaricaDati(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value)

        ApriForm(SituazioneVendite, Home)
        ' The client's ID goes to the SituazioneVendite cell-click routine, which shows that
        ' client's sales.
        SituazioneVendite.DataGridView2_CellClick(app.Cliente.ID)
    End Sub

    Friend Sub segnacomenonpresentato()
        Try
            Dim app As New Appuntamento
            If IsNumeric(Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value) = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If IsNothing(dtPublic._dtAppPublic) = True Then dtPublic._dtAppPublic = (New Appuntamento).AppuntamentiDT("")
            Dim dRows() = dtPublic._dtAppPublic.Select("ID='" & Grid5.Item(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value & "'")
            If dRows.Length = 0 Then Exit Sub
            app.CaricaDati(dRows(0))
            ' As in registraIncassoContext, the machinery module switches to the linked
            ' appointment. Unlike there, no reload happens when the IDs match.
            If ModuloAccesso.LockPremium.moduloPlusMacchinari = True AndAlso app.idAppMacc <> app.ID Then
                app.CaricaDati(CInt(app.idAppMacc))
            End If
            Dim tratt22 As New Trattamento
            If IsNothing(dtPublic._DtTrattPublic) = True Then dtPublic._DtTrattPublic = (New Trattamento With {.Centro = ModuloAccesso.CentroUtente}).ReturnDTAll("main")
            ' Unlike the other lookups, this filter compares ID to an unquoted number.
            Dim dRowsTratt() = dtPublic._DtTrattPublic.Select("ID=" & app.Trattamento.ID)
            If dRowsTratt.Length > 0 Then
                tratt22.CaricaDati(dRowsTratt(0), True)
            Else
                Exit Sub
            End If
            ' The minutes come from dRows(0), which still holds the grid appointment's row at this
            ' point. It is reassigned only on the next lines, so this line must stay above them.
            Dim DataApp As New Date(app.Data.Year, app.Data.Month, app.Data.Day, app.Ora, BoolToMinInizio(dRows(0)), 0)
            Dim dtNonPresentato As DataTable = app.leggiNonPresentato(app.Cliente.ID)
            ' Duplicates are rejected: an existing no-show with this appointment's ID for the
            ' client stops the method before anything is written.
            dRows = dtNonPresentato.Select("idApp='" & app.ID & "'")
            If dRows.Length > 0 Then
                MsgBox("Attenzione: la segnalazione 'cliente non presentato' è stata già effettuata per questo appuntamento", 48)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The record stores the client's "Cognome Nome", the treatment name and the
            ' appointment time built above.
            app.scriviNonPresentato(app.ID, app.Cliente.Cognome & " " & app.Cliente.Nome, tratt22.Nome, DataApp, app.Cliente.ID)
            Me.Cursor = Cursors.Default
            MsgBox("Operazione effettuata con successo!", 64)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    Friend Sub RegistraIncassoSingolo(ByVal appuntamentodaspostare2 As Appuntamento, Optional ByVal insoluti As Boolean = False)
        ' Any open NuovaFattura is closed first, so the form starts fresh for this appointment.
        VerificaEChiudiFormAperto("NuovaFattura")
        With NuovaFattura
            ' _compilaGrid is set before ApriForm opens the form; the remaining fields are set
            ' after.
            ._compilaGrid = True
            ApriForm(NuovaFattura, Home)
            .edit = True
            .accorpa = False
            .app.CaricaDati(appuntamentodaspostare2.ID)
            .Acq.LoadFromID(appuntamentodaspostare2.ID_Acq)
            .insolutiBool = insoluti
            .TrattamentoCaricatoDaNotifica.Add(appuntamentodaspostare2.Trattamento.ID)
            ' Provvisorio is cleared on the form's own copies of the acquisition and appointment.
            .Acq.Provvisorio = False
            .app.Provvisorio = False
            If IsNothing(dtPublic._dtAppPublic) = True Then dtPublic._dtAppPublic = (New Appuntamento).AppuntamentiDT("")
            Dim dr() = dtPublic._dtAppPublic.Select("ID='" & appuntamentodaspostare2.ID & "'")
            ' An appointment missing from the table leaves the form open but not filled in.
            If dr.Length = 0 Then Exit Sub
            .idDiPartenzaImmediata = appuntamentodaspostare2.ID
            ' The time string starts with the hour padded to two digits (9 becomes "09"), followed
            ' by what ReturnFineApp gives for the row.
            .LoadInFormForEdit(appuntamentodaspostare2.Ora.ToString("00") & ReturnFineApp(dr(0), dtPublic._dtAppPublic, True), NuovaFattura.app.idPromo)
        End With
    End Sub

    Private Sub ChiDevePagareTabPage_Enter() Handles ChiDevePagareTabPage.Enter
        ' The tab works only on today's date. Any other date shows a warning and sends the user
        ' back to PrincipalePAge.
        If Not DateTimePicker1.Value.Date = Today.Date Then
            If oneMessage = False Then
                MsgBox(My.Resources.planner_98 & " " & Today.ToShortDateString, 48)
                ' oneMessage is True only while the warning and the tab switch run. A second Enter
                ' fired during them shows no second message; the flag is then reset for the next
                ' visit.
                oneMessage = True
                TabControl1.SelectTab(PrincipalePAge)
            End If
            oneMessage = False
        Else
            If _fLoad = False Then
            Else
                ' A worker still busy is not restarted. Its progress bar stays as it is until its
                ' completion handler hides it.
                If BackgroundWorker2.IsBusy <> True Then
                    ProgressBar1.Visible = True
                    BackgroundWorker2.RunWorkerAsync()
                End If

                If BackgroundWorker3.IsBusy <> True Then
                    ProgressBar2.Visible = True
                    BackgroundWorker3.RunWorkerAsync()
                End If
            End If
        End If

    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ProgressBar1.Visible = False
        ' Clearing the columns first stops the VIS and MOD button columns from being added twice
        ' when the tab is entered again. It is done right before the new binding: on Mono a grid
        ' left without columns while the data loads throws when painted, once a click on a
        ' button has moved its first shown column.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = dtChiDevePagare
        ' An empty DataTable with no columns, as DoWork makes when the day has no clients, leaves
        ' the grid bare with no buttons added.
        If DataGridView1.Columns.Count = 0 Then Exit Sub
        formatta(DataGridView1)
        DataGridView1.Columns("Cliente").DisplayIndex = 0
        DataGridView1.Columns("Cliente").FillWeight = 50
        Dim pagamento As String = My.Resources.planner_61
        ' VIS always shows the column text. MOD's label is changed per row below.
        Dim dgc As New DataGridViewButtonColumn
        dgc.Name = "VIS"
        dgc.FillWeight = 60
        dgc.HeaderText = ""
        dgc.Text = My.Resources.planner_62
        dgc.UseColumnTextForButtonValue = True
        Dim dgc2 As New DataGridViewButtonColumn
        dgc2.Name = "MOD"
        dgc2.FillWeight = 60
        dgc2.HeaderText = ""
        dgc2.Text = pagamento
        dgc2.UseColumnTextForButtonValue = True
        DataGridView1.Columns.Add(dgc)
        DataGridView1.Columns.Add(dgc2)

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A row whose Acquisto text contains planner_63 has MOD labelled planner_64; otherwise
            ' a zero Saldo gives planner_65. Turning off UseColumnTextForButtonValue on the cell
            ' lets its own Value show instead of planner_61.
            If CStr(row.Cells("Acquisto").FormattedValue).Contains(My.Resources.planner_63) Then
                CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.planner_64
            Else
                If row.Cells("Saldo").Value = 0 Then
                    CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.planner_65
                End If
            End If
        Next
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        ProgressBar2.Visible = False
        Dim pagamento As String = My.Resources.planner_61
        ' Columns are cleared before binding for the same reason as in
        ' BackgroundWorker2_RunWorkerCompleted.
        DataGridView3.Columns.Clear()
        DataGridView3.DataSource = dtChiDevePagareParz
        ' AvvisoIncLabel is shown both for a table without columns and, further down, for one
        ' without rows. It is hidden only when rows exist.
        If DataGridView3.Columns.Count = 0 Then
            AvvisoIncLabel.Visible = True
            Exit Sub
        End If
        formatta(DataGridView3)
        DataGridView3.Columns("Cliente").DisplayIndex = 0
        DataGridView3.Columns("Cliente").FillWeight = 50
        Dim dgc As New DataGridViewButtonColumn
        dgc.Name = "VIS"
        dgc.FillWeight = 60
        dgc.HeaderText = ""
        dgc.Text = My.Resources.planner_62
        dgc.UseColumnTextForButtonValue = True
        Dim dgc2 As New DataGridViewButtonColumn
        dgc2.Name = "MOD"
        dgc2.FillWeight = 60
        dgc2.HeaderText = ""
        dgc2.Text = pagamento
        dgc2.UseColumnTextForButtonValue = True
        DataGridView3.Columns.Add(dgc)
        DataGridView3.Columns.Add(dgc2)
        ' The per-row labelling follows the same rules as in DataGridView1.
        For Each row As DataGridViewRow In DataGridView3.Rows
            If CStr(row.Cells("Acquisto").FormattedValue).Contains(My.Resources.planner_63) Then
                CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.planner_64
            Else
                If row.Cells("Saldo").Value = 0 Then
                    CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.planner_65
                End If
            End If
        Next
        If DataGridView3.RowCount = 0 Then
            AvvisoIncLabel.Visible = True
            Exit Sub
        Else
            AvvisoIncLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The VIS and MOD buttons of both grids, as in SituazioneVendite. MOD takes the payment of a
    ''' sale still to be collected through its appointment, as "Registra incasso" does, shows a
    ''' settled sale and edits any other; VIS shows the appointments of the sale.
    ''' </summary>
    Private Sub ChiDevePagare_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick, DataGridView3.CellContentClick
        ' Clicks on headers report a negative index and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim riga As DataGridViewRow = CType(sender, DataGridView).Rows(e.RowIndex)
        ' The same test that labels the MOD button "Incassa".
        Dim daIncassare As Boolean = CStr(riga.Cells("Acquisto").FormattedValue).Contains(My.Resources.planner_63)
        ' Because of Option Compare Text, the column names match "MOD" and "VIS" without regard to
        ' case.
        Select Case CType(sender, DataGridView).Columns(e.ColumnIndex).Name
            Case "MOD"
                If daIncassare Then
                    Dim app As New Appuntamento
                    app.CaricaDati(CInt(riga.Cells("idApp").Value))
                    RegistraIncassoSingolo(app)
                Else
                    SituazioneVendite.ApriVendita(riga)
                End If
            Case "VIS"
                ' The clear flag is set to False before either branch opens a view of
                ' appointments.
                GiacenzaCliente.clear = False
                If daIncassare Then
                    ' A sale to be collected shows the client's appointments for its treatment.
                    If IsDBNull(riga.Cells("Trattamento").Value) Then
                        MsgBox(My.Resources.situazionevendite_22, 48)
                        Exit Sub
                    End If
                    SituazioneVendite.ApriAppuntamentiDaIncassare(riga)
                Else
                    ApriForm(GiacenzaCliente, Home)
                    SituazioneCliente.AppuntamentiAcquisto(GiacenzaCliente.DataGridView1, riga.Cells("ID").Value, False, False, False)
                End If
                GiacenzaCliente.DataGridView3.ClearSelection()
        End Select
    End Sub

    Private Sub BackgroundWorker2_DoWork() Handles BackgroundWorker2.DoWork
        ' The collection is rebuilt on each run, so clients of an earlier date do not carry over.
        collClientiGiorn = New Collection

        Dim dtTutti As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")
        For Each r As DataRow In dtTutti.Rows
            ' Each client value is added once, per StampaAppuntamenti.IsInCollection, so the
            ' filter repeats no client.
            If StampaAppuntamenti.IsInCollection(collClientiGiorn, CStr(r("Cliente"))) = False Then collClientiGiorn.Add(r("Cliente"))
        Next

        ' The filter is built as "(Acq.ID_Cliente='12' OR Acq.ID_Cliente='15' OR ". The last four
        ' characters, the trailing " OR ", are cut off, and ")" is added.
        Dim Query As String = "("
        For Each i As String In collClientiGiorn
            Query &= "Acq.ID_Cliente='" & i & "'"
            Query &= " OR "
        Next
        ' Length 1 means only "(" is present, i.e. no clients, so nothing is trimmed and the
        ' string becomes "()".
        If Query.Length > 1 Then Query = Query.Substring(0, Query.Length - 4)
        Query &= ")"
        ' "()" turns into an empty filter; any real list is prefixed with " AND " to be appended
        ' to the sales query.
        If Query = "()" Then Query = "" Else Query = " AND " & Query

        If Query <> "" Then
            VisualizzaVendita(Query)
        Else
            ' With no clients on the day, an empty table replaces the old one, so the grid does
            ' not keep the previous day's debtors.
            dtChiDevePagare = New DataTable
            BackgroundWorker2.ReportProgress(100)
        End If

        BackgroundWorker2.ReportProgress(100)
    End Sub

End Class
