' Builds and shows a grid of gifts by reading every gift row, looking up its receiving customer,
' paying customer, treatment and optional appointment in shared cached tables, and deriving a
' status and a "bought again" flag. The window table _dtFinestra is built on load and rebuilt by
' reloadRegali after a deletion; the filter handler never changes it and binds a filtered copy
' instead. FormattaDGV has to run after every DataSource change, because rebinding regenerates the
' columns and the delete button column must be placed again. Option Compare Text makes the = and
' <> string comparisons in this file case-insensitive.
Option Compare Text
Public Class GestioneRegali
    ''' <summary>
    ''' Raw gift rows, loaded when the form object is created; CostruisciDataTableRegali reads them
    ''' and reloadRegali replaces them.
    ''' </summary>
    Dim _dtRegali As DataTable = New regalo().returnDtCompleto
    ''' <summary>
    ''' Nothing means the display table has not been built yet; Load builds it only in that case.
    ''' </summary>
    Dim _dtFinestra As DataTable = Nothing
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub GestioneRegali_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Index 0 is the entry that Filtro_KeyUp treats as no status filter.
        StatoComboBox.SelectedIndex = 0
        If _dtFinestra Is Nothing Then
            'carico dt visibile
            _dtFinestra = CostruisciDataTableRegali()

            DataGridView1.DataSource = _dtFinestra
            FormattaDGV()
        End If
    End Sub

    Private Sub reloadRegali()
        ' Clearing the table makes the If below rebuild it, and _dtRegali is reloaded first
        ' because CostruisciDataTableRegali reads from it.
        _dtFinestra = Nothing
        _dtRegali = New regalo().returnDtCompleto
        ' Drops the old bound columns and the delete column before the new table is bound.
        DataGridView1.Columns.Clear()
        StatoComboBox.SelectedIndex = 0
        If _dtFinestra Is Nothing Then
            'carico dt visibile
            _dtFinestra = CostruisciDataTableRegali()

            DataGridView1.DataSource = _dtFinestra
            FormattaDGV()
        End If
    End Sub

    ''' <summary>
    ''' Returns one display row per gift, skipping any gift whose receiver, payer or treatment ID is
    ''' not found in the cached tables.
    ''' </summary>
    Friend Function CostruisciDataTableRegali() As DataTable
        Dim dtToRet As New DataTable
        With dtToRet.Columns
            .Add("Appuntamento", GetType(String))
            .Add("Trattamento", GetType(String))
            .Add("Cliente", GetType(String))
            .Add("nomeCliente", GetType(String))
            .Add("cognomeCliente", GetType(String))
            .Add("RegalatoDa", GetType(String))
            .Add("Stato", GetType(String))
            .Add("Data", GetType(Date))
            .Add("AcqUlt", GetType(Boolean))
            .Add("idacq", GetType(Integer))
        End With

        For Each rigaRegalo As DataRow In _dtRegali.Rows
            ' The dtPublic tables are filled only when Nothing and are then reused for all rows
            ' and later calls; this method never refreshes them.
            If IsNothing(dtPublic._dtClientiPublic) Then
                dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            End If
            Dim datiCliente As New Cliente
            ' The ID is concatenated into a Select expression, so a missing match gives an empty
            ' array and the gift is skipped.
            Dim righeCliente() As DataRow = dtPublic._dtClientiPublic.Select("ID = " & rigaRegalo("idRiceve"))
            If righeCliente.Length > 0 Then
                datiCliente.CaricaDati(righeCliente(0))
            Else
                'devo saltare la riga che contiene collegamento a regalo non esistente sul db
                Continue For
            End If

            Dim datiClientePagante As New Cliente

            Dim righeClientePagante() As DataRow = dtPublic._dtClientiPublic.Select("ID = " & rigaRegalo("idRegala"))
            If righeClientePagante.Length > 0 Then
                datiClientePagante.CaricaDati(righeClientePagante(0))
            Else
                'devo saltare la riga che contiene collegamento a regalo non esistente sul db
                Continue For
            End If

            Dim datiTrattamento As New Trattamento
            If IsNothing(dtPublic._DtTrattPublic) Then
                dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            End If
            Dim righeTrattamento() As DataRow = dtPublic._DtTrattPublic.Select("ID = " & rigaRegalo("tratt"))
            If righeTrattamento.Length > 0 Then
                datiTrattamento.CaricaDati(righeTrattamento(0), True)
            Else
                'devo saltare la riga che contiene collegamento a regalo non esistente sul db
                Continue For
            End If

            ' 1 January 1900 marks "no appointment time"; it is compared again below to leave the
            ' appointment text empty.
            Dim dataAPptInizio As Date = New Date(1900, 1, 1, 0, 0, 0)
            ' A positive idApp stays Prenotato unless its appointment is found and has already
            ' started; an idApp of 0 or less gives Disponibile.
            Dim statoRegalo As String = "Prenotato"
            If rigaRegalo("idApp") > 0 Then
                If IsNothing(dtPublic._dtAppPublic) Then
                    dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                End If
                Dim righeAppuntamento() As DataRow = dtPublic._dtAppPublic.Select("ID=" & rigaRegalo("idApp"))
                If righeAppuntamento.Length > 0 Then
                    ' Example: an appointment row with Ora 10 and a minute value of 30 from
                    ' BoolToMinInizio gives a start at 10:30 on the appointment's day, which
                    ' becomes Eseguito once Now reaches it.
                    Dim minApp As String = Planner.BoolToMinInizio(righeAppuntamento(0))
                    Dim dataApp As Date = righeAppuntamento(0)("Data")
                    dataAPptInizio = New Date(dataApp.Year,
                                              dataApp.Month,
                                              dataApp.Day,
                                              righeAppuntamento(0)("Ora"),
                                              minApp,
                                              0)
                    If dataAPptInizio <= Now Then
                        statoRegalo = "Eseguito"
                    End If
                End If
            Else
                statoRegalo = "Disponibile"
            End If

            ' True when the receiving customer has an acq row dated on or after the gift date (day
            ' only) that is not deleted, has an empty idAcq and is not provisional; the loop stops
            ' at the first such row.
            Dim acqUlt As Boolean = False
            If IsNothing(dtPublic._DtAcqPublic) Then
                dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
            End If
            For Each rigaAcq As DataRow In dtPublic._DtAcqPublic.Rows
                ' The empty branch skips rows that belong to other customers.
                If rigaAcq("ID_Cliente") <> datiCliente.ID Then

                ElseIf CDate(rigaAcq("Data")).Date >= CDate(rigaRegalo("Data")).Date And
                    rigaAcq("DEL") = False And
                    rigaAcq("idAcq") = "" And
                    rigaAcq("Provvisorio") = False Then
                    acqUlt = True
                    Exit For
                End If
            Next
            Dim StringaDatAppuntamento As String = ""
            If dataAPptInizio <> New Date(1900, 1, 1, 0, 0, 0) Then
                StringaDatAppuntamento = dataAPptInizio.ToShortDateString & " " & dataAPptInizio.ToShortTimeString
            End If
            ' Values must follow the order of the Columns.Add calls above; Data keeps the 1900
            ' value when there is no appointment.
            dtToRet.Rows.Add(StringaDatAppuntamento,
                             datiTrattamento.Nome,
                             datiCliente.Cognome & " " & datiCliente.Nome,
                             datiCliente.Nome,
                             datiCliente.Cognome,
                             datiClientePagante.Cognome & " " & datiClientePagante.Nome,
                             statoRegalo,
                             dataAPptInizio,
                             acqUlt,
                             rigaRegalo("idAcq"))
        Next

        Return dtToRet
    End Function

    ''' <summary>
    ''' nomeCliente and cognomeCliente are hidden but stay in the table because the filter matches
    ''' on them.
    ''' </summary>
    Private Sub FormattaDGV()
        DataGridView1.Columns("nomeCliente").Visible = False
        DataGridView1.Columns("cognomeCliente").Visible = False
        DataGridView1.Columns("Data").Visible = False
        DataGridView1.Columns("RegalatoDa").HeaderText = "Regalato da:"
        DataGridView1.Columns("AcqUlt").HeaderText = "Acquistato ulteriormente"
        DataGridView1.Columns("idacq").HeaderText = "ID Acq."
        DataGridView1.Columns("AcqUlt").FillWeight = 50
        DataGridView1.Columns("idacq").FillWeight = 40
        ' Removing and re-adding the button column moves it after the newly bound columns, so it
        ' always ends up last.
        If IsNothing(DataGridView1.Columns("delbtn")) Then
            DataGridView1.Columns.Add(eliminacol)
        Else
            DataGridView1.Columns.Remove(eliminacol)
            DataGridView1.Columns.Add(eliminacol)
        End If

        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' The grid shows the full table when both name boxes are empty and the status is index 0;
    ''' otherwise it shows a filtered copy.
    ''' </summary>
    Private Sub Filtro_KeyUp() Handles CognomeText.KeyUp, NomeText.KeyUp, StatoComboBox.SelectionChangeCommitted
        If NomeText.Text = "" And
            CognomeText.Text = "" And
            StatoComboBox.SelectedIndex = 0 Then
            DataGridView1.DataSource = _dtFinestra
            FormattaDGV()
        Else
            Dim statoString As String = StatoComboBox.Text
            ' An empty status prefix turns the pattern into Stato LIKE '%', which matches every
            ' status.
            If StatoComboBox.SelectedIndex = 0 Then
                statoString = ""
            End If
            Dim dtFiltrato As New DataTable
            ' Example: Nome "Ma", Cognome empty and status index 0 give "nomeCliente LIKE 'Ma%'
            ' AND cognomeCliente LIKE '%' AND Stato LIKE '%'".
            Dim righeFiltrate() As DataRow = _dtFinestra.Select("nomeCliente LIKE '" & EscapeLike(NomeText.Text) & "%' AND cognomeCliente LIKE '" & EscapeLike(CognomeText.Text) & "%' AND Stato LIKE '" & statoString & "%'")
            ' Clone copies only the schema; ImportRow then copies the matching rows, so
            ' _dtFinestra itself is left unchanged.
            dtFiltrato = _dtFinestra.Clone
            For Each riga As DataRow In righeFiltrate
                dtFiltrato.ImportRow(riga)
            Next
            DataGridView1.DataSource = dtFiltrato
            FormattaDGV()
        End If
    End Sub

    Private Sub ShownForm() Handles MyBase.Shown
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ApriForm(ImpostazioniInvioSMSRegali, Home)
    End Sub

    Dim eliminacol As New DataGridViewButtonColumn() With {
        .Name = "delbtn",
        .HeaderText = "",
        .Text = "Elimina",
        .FillWeight = 50,
        .UseColumnTextForButtonValue = True
        }
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' The delbtn column exists here because FormattaDGV adds it after every binding.
        If DataGridView1.Columns("delbtn").Index = e.ColumnIndex Then
            Dim Msg As Object
            Msg = MsgBox("Sei sicuro di voler eliminare il regalo? N.B.: Verranno eliminati sia incasso che appuntamenti collegati", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If Msg = MsgBoxResult.Yes Then
                ' After the deletion reloadRegali rebuilds everything and binds the full table,
                ' even if the name boxes still hold text.
                Me.Cursor = Cursors.WaitCursor
                ' The value is read from the bound table, which may be the filtered copy.
                deleteRegali(DataGridView1.Item("idacq", e.RowIndex).Value)
                reloadRegali()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles every gift row that shares the acq ID; with no such rows, no acq, movement or gift
    ''' row is touched.
    ''' </summary>
    Private Sub deleteRegali(idAcq As Integer)
        Dim regalo As New regalo
        Dim dt As DataTable = regalo.returnDtidAcq(idAcq)
        For Each riga As DataRow In dt.Rows
            'elimino appuntamento
            Dim appuntamento As New Appuntamento
            ' Appointments linked to the gift's appointment are removed before the appointment
            ' itself.
            appuntamento.EliminaAppuntamentiCollegati(riga("idApp"), True)
            appuntamento.EliminaAppuntamento(riga("idApp"))
        Next
        If dt.Rows.Count > 0 Then
            ' The acq is removed before the gift rows, after all of their appointments are gone.
            delAcq(idAcq)
            For Each riga As DataRow In dt.Rows
                regalo.delete(riga("ID"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deletes each AcqTr row of the acq, then calls DeleteLogico on the acq, then
    ''' DeletePerEliminazioneIncasso on Movimento for the same ID.
    ''' </summary>
    Private Sub delAcq(idAcq As Integer)
        'elimino acq e metto movimento
        Dim acq As New Acq
        Dim Movimento As New Movimento
        For Each rigaAcqTrban As DataRow In New AcqTr().ReturnDtDatoAcq(idAcq, "").Rows
            Dim acqtr As New AcqTr
            acqtr.delete(rigaAcqTrban("ID"))
        Next

        acq.DeleteLogico(idAcq, True)
        Movimento.DeletePerEliminazioneIncasso(idAcq)
    End Sub
End Class
