' Lists clients' provisional sales whose matching appointment is dated today or earlier, and lets
' the user settle, cancel or hide each one. Shown starts BackgroundWorker1; its DoWork builds
' _dtDaRestituire from the provisional clients, sales, appointments and purchases tables and folds
' rows covered by one promotion into a single row. RunWorkerCompleted then binds the table to the
' grid as a single link column and closes the form when no row is left. Clicking a link opens
' DialogoNotifica: No deletes the appointment and sale, Yes opens NuovaFattura to collect payment,
' and Ignore hides the appointment and deletes the sale. No and Ignore reload the list. Option
' Compare Text makes every string comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class Notifica2

    ''' <summary>
    ''' Message shown after a cancellation. It starts in Italian and is replaced with the current
    ''' culture's text in the click handler.
    ''' </summary>
    Dim war1 As String = "Vendita annullata con successo!"
    ''' <summary>
    ''' Written on the worker thread by CaricaNotificheInDT and read on the UI thread as the grid's
    ''' DataSource. Its column order matters, because rows are added positionally.
    ''' </summary>
    Friend _dtDaRestituire As DataTable

    ''' <summary>
    ''' Runs whenever the form closes, including the automatic close in RunWorkerCompleted when the
    ''' list ends up empty. It acts only while a form named Notifica is open.
    ''' </summary>
    Private Sub Button1_Click() Handles Me.FormClosing

        If VerificaFormAperto("Notifica") Then
            Home.spostaformnotifica2()
        End If

    End Sub

    Public Sub CaricaNotifiche() Handles Me.Shown
        ' Empties the bound list while it is rebuilt, keeping the columns: Mono paints a grid left
        ' scrolled to its link column (as a click on it leaves it) out of range once the columns
        ' are gone. RunWorkerCompleted recreates the columns from the new DataTable.
        If Not IsNothing(_dtDaRestituire) Then _dtDaRestituire.Clear()
        ProgressBar1.Visible = True
        ' RunWorkerAsync throws if the worker is still busy, so a reload must not start before the
        ' previous one has completed.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread through DoWork, so it touches no controls. For each provisional
    ''' client it adds one row per provisional sale with a matching appointment that is due, then
    ''' drops rows absorbed by a promotion.
    ''' </summary>
    Public Sub CaricaNotificheInDT()
        Dim _dtProv As DataTable = Notifica.ControllaClientiDaNotificareProvvisori()

        ' The four tables are loaded once, in full, and filtered in memory with Select inside the
        ' loops.
        Dim _dtCliente As DataTable = New Cliente().RestituisciDTconEliminati("main")
        Dim _dtApp As DataTable = New Appuntamento().AppuntamentiDT("")
        Dim _dtAcquisto As DataTable = New Acquisto().ReturnDTTot("main")
        Dim _dtVendita As DataTable = New Acq().ReturnDTTot("")

        ' Rows.Add fills these columns by position. "Trattamento" receives the purchase's BLOG
        ' value, "DataApp" the booking date, "Data" the appointment date, and "Cliente" the
        ' display text later copied into the link column.
        _dtDaRestituire = New DataTable
        _dtDaRestituire.Columns.Add("ID")
        _dtDaRestituire.Columns.Add("Cliente")
        _dtDaRestituire.Columns.Add("Orario")
        _dtDaRestituire.Columns.Add("Provvisorio")
        _dtDaRestituire.Columns.Add("Trattamento")
        _dtDaRestituire.Columns.Add("DataApp", GetType(Date))
        _dtDaRestituire.Columns.Add("IDVendita")
        _dtDaRestituire.Columns.Add("IDApp")
        _dtDaRestituire.Columns.Add("Data", GetType(Date))
        _dtDaRestituire.Columns.Add("OrarioP")
        _dtDaRestituire.Columns.Add("idPromo")
        ' hidePromo marks a row that a promotion absorbs and that is filtered out at the end; dad
        ' marks the row that absorbed others.
        _dtDaRestituire.Columns.Add("hidePromo", GetType(Boolean))
        _dtDaRestituire.Columns.Add("dad", GetType(Boolean))

        For Each prov As DataRow In _dtProv.Rows

            Dim Saldo As Decimal = 0
            Dim ProvvisorioAppartenenze As Boolean = True

            ' Only non-deleted provisional sales of this client are taken; prov.Item(0) is the
            ' client ID.
            Dim _dtVenditaPrima As DataRow() = _dtVendita.Select("DEL=False AND ID_Cliente=" & prov.Item(0) & " AND Provvisorio =True ")

            Dim idAcq As Integer = 0
            Dim idAcqVendita As Integer = 0
            Dim VerDataPrenotazione As Date = Nothing
            Dim dataAppuntamento As Date = Nothing
            Dim OraAppuntamento As Integer = 0
            Dim IDBlog As Integer = 0
            Dim idPromo As Integer = 0

            ' The per-sale values are reset here, so an appointment matched for one sale never
            ' leaks into the next.
            For Each _Vendita In _dtVenditaPrima
                Saldo = _Vendita.Item("Saldo")
                idAcq = _Vendita.Item("ID")
                idAcqVendita = 0
                VerDataPrenotazione = Nothing
                dataAppuntamento = Nothing
                OraAppuntamento = 0
                IDBlog = 0
                idPromo = 0
                Dim minInizio As String = "00"
                ' An appointment matches only if it belongs to this sale (ID_Acq) and its idApp
                ' equals its own ID. If several match, the last one read wins.
                For Each arow As DataRow In _dtApp.Select("Provvisorio='" & True & "' AND Cliente=" & _Vendita.Item("ID_Cliente"))
                    If arow.Item("Cliente") = _Vendita.Item("ID_Cliente") And arow.Item("Provvisorio") = True And
                    arow.Item("ID_Acq") = _Vendita.Item("ID") And arow.Item("idApp") = arow.Item("ID") Then

                        idAcqVendita = arow.Item("ID")
                        VerDataPrenotazione = arow.Item("DataPrenotazione")
                        dataAppuntamento = arow.Item("Data")
                        OraAppuntamento = arow.Item("Ora")
                        minInizio = Planner.BoolToMinInizio(arow)
                        idPromo = arow.Item("idPromo")

                    End If
                Next

                Dim cli As New Cliente

                ' If the client is not found, cli keeps its default fields and the row still gets
                ' added with empty names.
                Dim clienti As DataRow() = _dtCliente.Select("ID=" & prov.Item(0))

                If clienti.Length > 0 Then
                    cli.ID = clienti(0).Item("ID")
                    cli.Nome = clienti(0).Item("Nome")
                    cli.Cognome = clienti(0).Item("Cognome")
                    cli.Telefono = clienti(0).Item("Telefono")
                End If

                ' Comparing an Integer with Nothing means comparing with 0. A sale with no row in
                ' the purchases table is skipped entirely: Continue For moves to the next sale.
                If idAcq <> Nothing Then
                    Dim _provBloguato As DataRow() = _dtAcquisto.Select("ID_Acq=" & idAcq)
                    If _provBloguato.Length = 0 Then
                        Continue For
                    Else
                        IDBlog = _provBloguato(0).Item("BLOG")
                    End If

                End If
                Dim minuti As String = Planner.BoolToMinInizio(prov)
                Dim prefissoDaSaldare As String = "Da saldare:"

                ' Only an exact culture name such as "en" selects a translation; any other name
                ' keeps the Italian prefix.
                If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                    prefissoDaSaldare = "To be paid:"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                    prefissoDaSaldare = "A pagar:"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                    prefissoDaSaldare = "à payer:"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                    prefissoDaSaldare = "Gebührenpflichtig:"
                End If

                ' Only appointments dated today or earlier are listed. idAcqVendita stays 0 until
                ' an appointment of the client has matched this sale.
                If DateDiff(DateInterval.Day, Today(), dataAppuntamento) <= 0 And idAcqVendita > 0 Then
                    ' Example: appointment on 5 March at hour 9 with minInizio "30" and Saldo 50
                    ' gives "05/03 9:30 - Cognome Nome ( Da saldare: " then the currency symbol
                    ' and 50 with two decimals, then " )". The hour is not zero-padded.
                    _dtDaRestituire.Rows.Add(cli.ID, dataAppuntamento.ToString("dd'/'MM") & " " & OraAppuntamento & ":" & minInizio & " - " & cli.Cognome & " " & cli.Nome & " ( " & prefissoDaSaldare & " " & SimboloValuta & " " & FormatNumber(Saldo, 2) & " )", prov.Item("Ora") & minuti, ProvvisorioAppartenenze, IDBlog, VerDataPrenotazione, idAcq, idAcqVendita, dataAppuntamento, OraAppuntamento & ":" & minInizio, idPromo, False, False)
                End If
            Next

        Next

        ' Promotion pass: for each client's rows, the first row with a promotion that is neither
        ' hidden nor already a dad becomes the dad. Because dad stays True, a client listed twice
        ' in _dtProv is not processed twice.
        For Each r As DataRow In _dtProv.Rows
            For Each _app As DataRow In _dtDaRestituire.Rows
                If _app!ID <> r!ID_Cliente Then Continue For
                If _app!idPromo <> "" And _app!hidePromo = False And _app!dad = False Then
                    _app!dad = True
                    _app!hidePromo = False
                    ' Loads the items linked to the row's promotion for the current user's centre.
                    Dim _p As DataTable = New Promo With {.Centro = ModuloAccesso.CentroUtente}.ProdottiCollegati(_app!idPromo)
                    For Each RowProdottoProm As DataRow In _p.Rows
                        'escludo le promo prodotto
                        If RowProdottoProm.Item("Prodotto") = True Then Continue For
                        Dim Qta As Integer = RowProdottoProm.Item("Qta")
                        ' Each non-product item hides up to Qta other rows. Example: Qta 2 with
                        ' rows A, B and C sharing the promotion and treatment gives A as dad, B
                        ' hidden on the first pass and C on the second.
                        For idxq As Integer = 1 To Qta
                            For Each Row2 As DataRow In _dtDaRestituire.Rows
                                ' Candidates are searched across the whole table by idPromo, not
                                ' only among this client's rows. The dad itself is excluded by its
                                ' IDApp.
                                If Row2!IDApp = _app!IDApp Then Continue For
                                If Row2!idPromo <> _app!idPromo Then Continue For
                                'elimino i doppioni 
                                If Row2!hidePromo = True Then Continue For
                                If Row2!dad = True Then Continue For
                                ' ID_Oggetto is compared with the Trattamento column, which holds
                                ' the purchase's BLOG value. Exit For hides only one row per
                                ' repetition.
                                If RowProdottoProm!ID_Oggetto = Row2!Trattamento Then
                                    Row2!hidePromo = True
                                    Row2!dad = False
                                    Exit For
                                End If
                            Next
                        Next
                    Next
                End If
            Next
        Next

        ' Clone copies only the schema. ImportRow then keeps every row not hidden by a promotion,
        ' and the filtered table replaces the field.
        Dim _resultDistinct As DataTable = _dtDaRestituire.Clone
        For Each prov As DataRow In _dtDaRestituire.Rows
            If prov!hidePromo = False Then _resultDistinct.ImportRow(prov)
        Next
        _dtDaRestituire = _resultDistinct

        BackgroundWorker1.ReportProgress(100)
    End Sub


    ''' <summary>
    ''' Handles content clicks. Every bound column is hidden, so only the link column is visible to
    ''' click. Column 0 holds the client ID and loads the client into SituazioneVendite.
    ''' </summary>
    Private Sub dataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        SituazioneVendite._ClienteCaricato = New Cliente With {.ID = DataGridView1.Item(0, e.RowIndex).Value}
        SituazioneVendite._ClienteCaricato.CaricaDati(DataGridView1.Item(0, e.RowIndex).Value)
        SituazioneVendite.clSel = False

        ' Only provisional rows open the dialog; the flag was set True for every row added here.
        If DataGridView1.Item("Provvisorio", e.RowIndex).Value = True Then

            Dim trat As New Trattamento
            trat.CaricaDati(DataGridView1.Item("Trattamento", e.RowIndex).Value)
            ' The message reports the booking date (DataApp), the appointment date (Data), its
            ' time (OrarioP) and the treatment name. The blocks below replace it with the current
            ' culture's text and also set war1.
            Dim MsgNot As Object = "Il cliente " & SituazioneVendite._ClienteCaricato.Cognome & " " & SituazioneVendite._ClienteCaricato.Nome &
                " in data " & CDate(DataGridView1.Item("DataApp", e.RowIndex).Value).ToShortDateString & " ha prenotato in data " & CDate(DataGridView1.Item("Data", e.RowIndex).Value).ToShortDateString & " alle ore " & DataGridView1.Item("OrarioP", e.RowIndex).Value & " un appuntamento per il seguente trattamento: " & trat.Nome & "."
            If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                MsgNot = "Customer " & SituazioneVendite._ClienteCaricato.Cognome & " " & SituazioneVendite._ClienteCaricato.Nome &
                " dated " & CDate(DataGridView1.Item("DataApp", e.RowIndex).Value).ToShortDateString & " has booked on " & CDate(DataGridView1.Item("Data", e.RowIndex).Value).ToShortDateString & " at " & DataGridView1.Item("OrarioP", e.RowIndex).Value & " an appointment for the following treatment: " & trat.Nome & "."
                war1 = "Sale canceled successfully!"
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                MsgNot = "Cliente " & SituazioneVendite._ClienteCaricato.Cognome & " " & SituazioneVendite._ClienteCaricato.Nome &
                " fecha " & CDate(DataGridView1.Item("DataApp", e.RowIndex).Value).ToShortDateString & " ha reservado en " & CDate(DataGridView1.Item("Data", e.RowIndex).Value).ToShortDateString & " en " & DataGridView1.Item("OrarioP", e.RowIndex).Value & " una cita para el siguiente tratamiento: " & trat.Nome & "."
                war1 = "Venta cancelado correctamente!"
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                MsgNot = "Client " & SituazioneVendite._ClienteCaricato.Cognome & " " & SituazioneVendite._ClienteCaricato.Nome &
                " daté du " & CDate(DataGridView1.Item("DataApp", e.RowIndex).Value).ToShortDateString & " a réservé sur " & CDate(DataGridView1.Item("Data", e.RowIndex).Value).ToShortDateString & " à " & DataGridView1.Item("OrarioP", e.RowIndex).Value & " un rendez-vous pour le traitement suivant: " & trat.Nome & "."
                war1 = "Vente annulée avec succès!"
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                MsgNot = "Kunden " & SituazioneVendite._ClienteCaricato.Cognome & " " & SituazioneVendite._ClienteCaricato.Nome &
                " vom " & CDate(DataGridView1.Item("DataApp", e.RowIndex).Value).ToShortDateString & " hat " & CDate(DataGridView1.Item("Data", e.RowIndex).Value).ToShortDateString & " am " & DataGridView1.Item("OrarioP", e.RowIndex).Value & " auf einen Termin für die folgende Behandlung gebucht: " & trat.Nome & "."
                war1 = "Verkauf erfolgreich gelöscht!"
            End If

            DialogoNotifica.Label1.Text = MsgNot

            Dim DResult As DialogResult = DialogoNotifica.ShowDialog

            ' No cancels the booking: linked appointments, the appointment itself and the sale are
            ' deleted. Then the list and any open planner are reloaded.
            If DResult = DialogResult.No Then
                Me.Cursor = Cursors.WaitCursor

                Dim app As New Appuntamento
                Dim acq As New Acq

                app.EliminaAppuntamentiCollegati(DataGridView1.Item("IDApp", e.RowIndex).FormattedValue, True)

                app.EliminaAppuntamento(DataGridView1.Item("IDApp", e.RowIndex).FormattedValue)
                acq.Delete(DataGridView1.Item("IDVendita", e.RowIndex).FormattedValue)

                ' Linked machine appointments are removed only with the premium module on and
                ' idAppMacc above 0 on this Appuntamento. The shared appointment table is loaded
                ' on first need and searched by the row's IDApp.
                If LockPremium.moduloPlusMacchinari Then
                    If app.idAppMacc > 0 Then
                        If IsNothing(dtPublic._dtAppPublic) Then
                            dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                        End If
                        Dim row() As DataRow = dtPublic._dtAppPublic.Select("ID='" & DataGridView1.Item("IDApp", e.RowIndex).FormattedValue & "'")
                        If row.Length > 0 Then
                            app.EliminaAppuntamentiCollegatiMacchinario(row(0).Item("idAppMacc"))
                        End If
                    End If
                End If

                ' 64 is the Information icon.
                MsgBox(war1, 64)

                ' Reloads asynchronously. If this was the client's last row, RunWorkerCompleted
                ' closes the form.
                CaricaNotifiche()

                If VerificaFormAperto("Planner") Then
                    Planner.CaricaAppuntamentiinGriglia()
                End If
                Me.Cursor = Cursors.Default

            ElseIf DResult = DialogResult.Yes Then

                Me.Cursor = Cursors.WaitCursor

                ' If the client has more than one row, the user may collect them all in one
                ' invoice. 36 is Question icon (32) plus Yes/No buttons (4); answering No falls
                ' through to the single-sale path.
                If Me.ControllaSeClientePresentePiuVolte(DataGridView1.Item("ID", e.RowIndex).Value) Then
                    Dim YesNo As Object = MsgBox("Per il cliente " & SituazioneVendite._ClienteCaricato.Nome & " " & SituazioneVendite._ClienteCaricato.Cognome & " ci sono più trattamenti prenotati e non incassati. Procedere con un'unica operazione di incasso?", 36)

                    If YesNo = MsgBoxResult.Yes Then

                        NuovaFattura.idDiPartenzaImmediata = DataGridView1.Item("IDApp", e.RowIndex).Value

                        AccorpaAcquisto(e)

                        Me.Cursor = Cursors.Default

                        Exit Sub

                    End If
                End If

                ' Single-sale collection: the invoice form's grid is cleared if already open. The
                ' sale and appointment are then loaded and marked non-provisional on
                ' NuovaFattura's objects before LoadInFormForEdit fills the form.
                If VerificaFormAperto("NuovaFattura") Then
                    NuovaFattura.DataGridView1.Rows.Clear()
                End If
                NuovaFattura.accorpa = False
                NuovaFattura._compilaGrid = True
                ApriForm(NuovaFattura, Home)
                NuovaFattura.edit = True
                NuovaFattura.Acq.LoadFromID(DataGridView1.Item("IDVendita", e.RowIndex).Value)

                NuovaFattura.app.CaricaDati(DataGridView1.Item("IDApp", e.RowIndex).Value)

                NuovaFattura.TrattamentoCaricatoDaNotifica.Add(DataGridView1.Item("Trattamento", e.RowIndex).Value)
                NuovaFattura.Acq.Provvisorio = False
                NuovaFattura.app.Provvisorio = False
                NuovaFattura.LoadInFormForEdit(DataGridView1.Item("OrarioP", e.RowIndex).FormattedValue, DataGridView1.Item("idPromo", e.RowIndex).Value)
                NuovaFattura.idDiPartenzaImmediata = DataGridView1.Item("IDApp", e.RowIndex).Value
                ' Appends a purchase summary to the notes. Each non-empty line reads like
                ' "Descrizione (Promozione) di importo PrezzoTot", and the tag appears only for
                ' promotion lines.
                NuovaFattura.NoteText.Text &= vbNewLine & "Acquistato:" & vbNewLine
                For Each row As DataGridViewRow In NuovaFattura.DataGridView1.Rows
                    If row.Cells("Descrizione").FormattedValue = "" Then
                        Continue For
                    End If
                    If CBool(row.Cells("Promo").Value) Then
                        NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " (Promozione) di importo " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
                    Else
                        NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " di importo " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
                    End If
                Next

                Me.Cursor = Cursors.Default

            ElseIf DResult = DialogResult.Ignore Then
                Me.Cursor = Cursors.WaitCursor

                Dim app As New Appuntamento
                Dim acq As New Acq
                app.HideApp(True, DataGridView1.Item("IDApp", e.RowIndex).FormattedValue)

                acq.Delete(DataGridView1.Item("IDVendita", e.RowIndex).FormattedValue)

                If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                    war1 = "Sale canceled successfully!"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                    war1 = "Venta cancelado correctamente!"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                    war1 = "Vente annulée avec succès!"
                ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                    war1 = "Verkauf erfolgreich gelöscht!"
                End If

                MsgBox(war1, 64)

                CaricaNotifiche()

                If VerificaFormAperto("Planner") Then
                    Planner.CaricaAppuntamentiinGriglia()
                End If
                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub

    ''' <summary>
    ''' Counts the grid rows whose ID cell equals the client ID and returns True at two or more.
    ''' Example: client 12 on rows 0 and 3 gives 2 and returns True. The result is boxed, since no
    ''' return type is declared, and only rows left after the promotion filter are counted.
    ''' </summary>
    Public Function ControllaSeClientePresentePiuVolte(id As Integer)

        Dim counter As Integer = 0

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("ID").Value = id Then
                counter += 1
            End If
        Next

        If counter > 1 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Merged collection: every grid row of the clicked client is loaded into NuovaFattura in turn.
    ''' TrattamentoCaricatoDaNotifica accumulates each treatment, while Acq and app end up holding
    ''' the last row's sale and appointment.
    ''' </summary>
    Public Sub AccorpaAcquisto(e As DataGridViewCellEventArgs)

        If VerificaFormAperto("NuovaFattura") Then
            NuovaFattura.DataGridView1.Rows.Clear()
        End If
        ApriForm(NuovaFattura, Home)
        NuovaFattura.edit = True
        NuovaFattura.accorpa = True
        NuovaFattura._compilaGrid = True

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("ID").Value = DataGridView1.Item("ID", e.RowIndex).Value Then
                NuovaFattura.Acq.LoadFromID(DataGridView1.Item("IDVendita", row.Index).Value)

                NuovaFattura.app.CaricaDati(DataGridView1.Item("IDApp", row.Index).Value)

                NuovaFattura.TrattamentoCaricatoDaNotifica.Add(DataGridView1.Item("Trattamento", row.Index).Value)

                NuovaFattura.Acq.Provvisorio = False
                NuovaFattura.app.Provvisorio = False
                NuovaFattura.LoadInFormForEdit(DataGridView1.Item("OrarioP", row.Index).FormattedValue, DataGridView1.Item("idPromo", row.Index).Value)

            End If
        Next

        ' Builds the same purchase summary as the single-sale path, from all the lines the loads
        ' put into the invoice grid.
        NuovaFattura.NoteText.Text &= vbNewLine & "Acquistato:" & vbNewLine

        For Each row As DataGridViewRow In NuovaFattura.DataGridView1.Rows
            If row.Cells("Descrizione").FormattedValue = "" Then
                Continue For
            End If
            If CBool(row.Cells("Promo").Value) Then
                NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " (Promozione) di importo " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
            Else
                NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " di importo " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
            End If
        Next
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Exceptions thrown here are caught by BackgroundWorker and arrive in RunWorkerCompleted
        ' as e.Error.
        CaricaNotificheInDT()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On failure the grid is left unrebound and the error is shown.
        If e.Error IsNot Nothing Then
            ProgressBar1.Visible = False
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
            Exit Sub
        End If
        DataGridView1.SuspendLayout()
        ' The grid columns are cleared and regenerated from the new table, then all are hidden. A
        ' link column is added, each cell taking the text of column 1 (Cliente), so the visible
        ' list is the one-line summary per sale.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = _dtDaRestituire
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.Visible = False
        Next
        Dim newColumn = New DataGridViewLinkColumn
        newColumn.Name = "link" : newColumn.HeaderText = ""
        DataGridView1.Columns.Add(newColumn)
        For Each r As DataGridViewRow In DataGridView1.Rows
            DataGridView1.Item("link", r.Index).Value = DataGridView1.Item(1, r.Index).Value
        Next
        DataGridView1.ResumeLayout()

        ' The "$$$" placeholder exists only until the first load replaces it with today's date.
        ' Later reloads leave the label unchanged.
        Label1.Text = Label1.Text.Replace("$$$", Today.ToShortDateString)
        ' An empty list closes the form, on the first load and after the last row is handled.
        If DataGridView1.RowCount = 0 Then
            Me.Close()
        End If
        ProgressBar1.Visible = False
    End Sub

    Private Sub PictureBox1_Click() Handles LinkLabel1.Click
        ' Opens the sales overview form inside Home and starts its loading.
        ApriForm(SituazioneVendite, Home)
        SituazioneVendite.startProcessVenditeRadio()
    End Sub

    Private Sub Notifica2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The form cannot stay maximized; it reverts to Normal.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

End Class
