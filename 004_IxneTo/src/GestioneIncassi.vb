Option Compare Text

Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports System.IO
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Linq

''' <summary>
''' Lists incassi (rows of the Acq table) in DataGridView1 and acts on them through per-row button
''' columns. Each load path clears the grid columns, binds a fresh DataTable from
''' Acq.ReturnDTGestioneINC with an extra AssComp column, re-adds the same six button column objects
''' and then calls FormattaDGv, which looks columns up by name and so needs all of them present.
''' memoryFiltro and enableEliminaSingoloAcquisti record which search filled the grid; formatting
''' and the history view read them. Clicks on a button column are routed by column index, and
''' deletion unwinds incentives, gifts, points, stock, wallet credit, appointments, invoice
''' numbering and prima nota before deleting the incasso and reloading the general list. On load,
''' incassi whose BLOGtxt is missing get it filled in before the first list is shown.
''' </summary>
Public Class GestioneIncassi
    ''' <summary>
    ''' Reused by every deletion: inGridDeleteFunction loads the row's incasso into it before
    ''' deleting, then reads MagAggiornato and idBorsellino from it, so those values come from that
    ''' load.
    ''' </summary>
    Dim _acq As New Acq
    Dim _mov As New Movimento
    ''' <summary>
    ''' Tooltip for Button2; SetLang sets it to the same resource text that Label7 shows.
    ''' </summary>
    Dim tt As New ToolTip

    ''' <summary>
    ''' The button columns are built once and added again after every Columns.Clear(). Their Name
    ''' values are the keys that FormattaDGv and DataGridView1_CellClick look up, so renaming one
    ''' means changing those lookups too.
    ''' </summary>
    Private _bElimina As New DataGridViewButtonColumn() With {
    .Name = "Elimina",
    .HeaderText = "",
    .FillWeight = 35,
    .Text = My.Resources.gestioneincassi_19,
    .UseColumnTextForButtonValue = True}

    ''' <summary>
    ''' FormattaDGv shows this column only to administrators when ModuloImpostazioni._visDelAll is
    ''' set. A click runs inGridDeleteFunction with deleteApp True, which deletes the linked
    ''' appointments instead of reopening them.
    ''' </summary>
    Private _bEliminaAll As New DataGridViewButtonColumn() With {
    .Name = "EliminaAll",
    .HeaderText = "",
    .FillWeight = 45,
    .Text = "Elimina inc. e appunt. associati",
    .UseColumnTextForButtonValue = True}

    ''' <summary>
    ''' Starts hidden. A click passes the row ID to GestioneAcconti.idAcq and opens that form.
    ''' </summary>
    Private _bGestAcc As New DataGridViewButtonColumn() With {
    .Name = "GestAcc",
    .HeaderText = "",
    .FillWeight = 40,
    .Text = My.Resources.gestioneincassi_20,
    .UseColumnTextForButtonValue = True,
    .Visible = False}

    ''' <summary>
    ''' A click loads the row's incasso into Modifica_incasso and opens it.
    ''' </summary>
    Private _modnRic As New DataGridViewButtonColumn() With {
    .Name = "modnric",
    .HeaderText = "",
    .FillWeight = 40,
    .Text = My.Resources.gestioneincassi_21,
    .UseColumnTextForButtonValue = True}

    ''' <summary>
    ''' A click opens GiacenzaCliente trimmed down to the appointments tied to this incasso.
    ''' </summary>
    Private _history As New DataGridViewButtonColumn() With {
    .Name = "history",
    .HeaderText = "",
    .FillWeight = 45,
    .Text = My.Resources.gestioneincassi_22,
    .UseColumnTextForButtonValue = True}
    ''' <summary>
    ''' Starts hidden. FormattaDGv shows it only when moduloFatturazioneElettronica is on, and a
    ''' click saves the stored fattEleFile bytes to an .xml file.
    ''' </summary>
    Private _expXml As New DataGridViewButtonColumn() With {
    .Name = "expXml",
    .HeaderText = "",
    .FillWeight = 40,
    .Text = "Esporta XML",
    .UseColumnTextForButtonValue = True,
    .Visible = False}

    ''' <summary>
    ''' True only after rilevaIncassiAperti has filled the grid; every other load sets it back to
    ''' False. The history button passes it to GiacenzaCliente.visEl.
    ''' </summary>
    Dim enableEliminaSingoloAcquisti As Boolean = False

    Dim _modInCorso As Boolean = False

    ''' <summary>
    ''' _domanda1 opens the deletion confirmation text, _domanda2 asks about restoring stock when
    ''' the incasso updated the warehouse, and _conf1 is shown once a deletion finishes.
    ''' </summary>
    Dim _domanda1 As Object = My.Resources.gestioneincassi_01
    Dim _domanda2 As Object = My.Resources.gestioneincassi_02
    Dim _conf1 As Object = My.Resources.gestioneincassi_03
    ''' <summary>
    ''' Prefix for LabelCount, followed by the count of visible rows.
    ''' </summary>
    Dim righeVisString As String = My.Resources.gestioneincassi_04
    Dim appAss As String = My.Resources.gestioneincassi_05
    ''' <summary>
    ''' Header for the Saldo_progressivo column, which exists only after a receipt search with
    ''' CheckBox2 checked.
    ''' </summary>
    Private _saldoProgr As String = My.Resources.gestioneincassi_06
    Dim _msg As String = My.Resources.gestioneincassi_07
    Dim _errmsg As String = My.Resources.gestioneincassi_08

    Dim __ttText As String = My.Resources.gestioneincassi_18


    Private Sub impostazioniButton_Click(sender As Object, e As EventArgs) Handles impostazioniButton.Click
        Dim x As New impostazioniGestInc
        x.ShowDialog()
    End Sub


    ''' <summary>
    ''' Runs on Load next to GestioneIncassi_Load. It only adjusts window state and control
    ''' visibility: the settings button is hidden from non-administrators, and the cost shortcut
    ''' shows only when both premium flags are on.
    ''' </summary>
    Private Sub SetLang() Handles MyBase.Load
        If ModuloImpostazioni._maximizeFormEnabled Then
            Me.WindowState = FormWindowState.Maximized
        End If
        If ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
            impostazioniButton.Visible = False
        End If

        If ModuloAccesso.LockPremium.moduloInserisciCostiShortcut And ModuloAccesso.LockPremium.PrimaNota Then
            insCostoButton.Visible = True
        End If


        tt.SetToolTip(Button2, __ttText)
        Label7.Text = __ttText
    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens NuovaFattura through ApriForm with Home as the second argument.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(NuovaFattura, Home)
    End Sub

    ''' <summary>
    ''' Fills in missing BLOGtxt values first, so the list loaded next reads incassi that have
    ''' already been updated.
    ''' </summary>
    Private Sub GestioneIncassi_Load() Handles MyBase.Load
        ImportazioneBlogVuotiMain()
        LoadIncGen()
    End Sub

    ''' <summary>
    ''' Records the last search: "" for the general and open lists, "nec" for name, "nric" for
    ''' receipt number, "id" and "data". FormattaDGv tests only for "nric", together with CheckBox2.
    ''' </summary>
    Dim memoryFiltro As String = ""


    ''' <summary>
    ''' Loads the unfiltered list. The RadioIncAnno state is the only argument that changes between
    ''' the two calls. Friend code reaches this through ricerca and the annulla buttons.
    ''' </summary>
    Public Sub LoadIncGen()
        enableEliminaSingoloAcquisti = False
        memoryFiltro = ""
        DataGridView1.Columns.Clear()
        Dim dt As DataTable
        If RadioIncAnno.Checked Then
            dt = New Acq().ReturnDTGestioneINC("", True, True, False, False, 0, False)
        Else
            dt = New Acq().ReturnDTGestioneINC("", False, True, False, False, 0, False)
        End If
        ' FormattaDGv hides AssComp by name, so every load path must add it even when it stays
        ' empty. Without it, Columns("AssComp") returns Nothing and setting Visible throws.
        dt.Columns.Add("AssComp", GetType(Boolean))

        DataGridView1.DataSource = dt
        ' Added after binding, so the buttons follow the data columns in the order history,
        ' modnric, GestAcc, expXml, Elimina, EliminaAll.
        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        FormattaDGv()
    End Sub

    ''' <summary>
    ''' Shows the open incassi. It clears every search box, loads the same data as the non-year
    ''' general list, marks each row in AssComp, then drops the grid rows whose AssComp is False.
    ''' </summary>
    Sub rilevaIncassiAperti() Handles Button3.Click
        enableEliminaSingoloAcquisti = True
        DataGridView1.Columns.Clear()

        NomeText.Text = ""
        CognomeText.Text = ""
        TextBox1.Text = ""
        CheckBox2.Checked = False
        idIncText.Text = ""

        memoryFiltro = ""

        Dim dt As DataTable = New Acq().ReturnDTGestioneINC("", False, True, False, False, 0, False)
        dt.Columns.Add("AssComp", GetType(Boolean))

        For Each e As DataRow In dt.Rows
            ' The AcqTr table is loaded once into dtPublic and reused for every row and by other
            ' code that shares dtPublic.
            If IsNothing(dtPublic._dtAcqTrPublic) Then
                dtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
            End If
            Dim l As DataRow() = dtPublic._dtAcqTrPublic.Select("ID_Acq=" & e.Item("ID"))
            ' An incasso with no AcqTr rows at all counts as not open, so its grid row is removed
            ' below.
            If l.Length = 0 Then
                e.Item("AssComp") = False
            Else
                ' Each matching AcqTr row overwrites AssComp, so only the last match in Select
                ' order decides. With idApp values 0 then 5 the result is False; with 5 then 0 it
                ' is True.
                For i = 0 To l.Length - 1
                    If l(i).Item("idApp") = 0 Then
                        e.Item("AssComp") = True
                    Else
                        e.Item("AssComp") = False
                    End If
                Next
            End If


        Next


        DataGridView1.DataSource = dt
        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        DataGridView1.ClearSelection()
        ' Rows are collected first and removed in a second loop, because removing them inside the
        ' For Each over DataGridView1.Rows would change the collection being enumerated. Each
        ' removal raises RowsRemoved, which refreshes LabelCount.
        Dim rowToRemove As New Collection
        For Each r As DataGridViewRow In DataGridView1.Rows
            If r.Cells("AssComp").Value = False Then
                rowToRemove.Add(r)
            End If
        Next
        For Each r As DataGridViewRow In rowToRemove
            DataGridView1.Rows.Remove(r)
        Next

        FormattaDGv()
    End Sub

    ''' <summary>
    ''' Formats the grid again once the form is shown. Setting shownForm afterwards makes the
    ''' CheckedChanged handlers start reloading only from this point, so control changes during
    ''' setup do not trigger loads.
    ''' </summary>
    Private Sub GestioneIncassi_shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FormattaDGv()

        shownForm = True
    End Sub
    Friend shownForm As Boolean = False

    ''' <summary>
    ''' Relies on the column names that ReturnDTGestioneINC returns, plus AssComp and the button
    ''' columns. Saldo_progressivo is handled only under the same condition Button4_Click uses to
    ''' create it: memoryFiltro "nric" with CheckBox2 checked.
    ''' </summary>
    Private Sub FormattaDGv()
        Dim _hintAllDeleteBtn As String = My.Resources.gestioneincassi_09
        Dim _dataText As String = My.Resources.gestioneincassi_10
        Dim _scontoTxt As String = My.Resources.gestioneincassi_11
        Dim _totaleTxt As String = My.Resources.gestioneincassi_12
        Dim _scontoOldTxt As String = My.Resources.gestioneincassi_13
        Dim _acquistoText As String = My.Resources.gestioneincassi_14
        Dim _versatoText As String = My.Resources.gestioneincassi_15
        Dim _nRicevutaTxt As String = My.Resources.gestioneincassi_16
        Dim _ID As String = My.Resources.gestioneincassi_17

        With DataGridView1
            ' EliminaAll is shown only to an administrator when _visDelAll is True; every other
            ' case hides it.
            If ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                If ModuloImpostazioni._visDelAll = True Then
                Else
                    .Columns("EliminaAll").Visible = False
                End If
            Else
                .Columns("EliminaAll").Visible = False
            End If
            .Columns("ID_Cliente").Visible = False
            .Columns("Provvisorio").Visible = False
            .Columns("idAcq").Visible = False
            .Columns("Sconto").Visible = False
            .Columns("nRicevuta1").Visible = False
            .Columns("nomeCliente").Visible = False
            .Columns("cognCliente").Visible = False
            .Columns("AssComp").Visible = False
            .Columns("idRegalato").Visible = False
            .Columns("idAcqOrd").Visible = False
            .Columns("padre").Visible = False
            .Columns("Data").HeaderText = _dataText
            ' This changes the Text of the shared _bElimina object itself, so the new label stays
            ' on later loads that add the column again.
            CType(.Columns("Elimina"), System.Windows.Forms.DataGridViewButtonColumn).Text = _hintAllDeleteBtn
            .Columns("Acquisto").HeaderText = _acquistoText
            .Columns("Sconto").HeaderText = _scontoOldTxt
            .Columns("Totale").HeaderText = _totaleTxt
            .Columns("Versato").HeaderText = _versatoText
            .Columns("nRicevuta").HeaderText = _nRicevutaTxt
            If memoryFiltro = "nric" And CheckBox2.Checked Then
                .Columns("Saldo_progressivo").HeaderText = _saldoProgr
            End If
            .Columns("ID").HeaderText = _ID

            .Columns("Data").DefaultCellStyle.Format = "d"
            ' The currency symbol sits inside the custom numeric format, so 12.5 is shown as 12.50
            ' followed by SimboloValuta, with the culture's decimal separator.
            .Columns("Totale").DefaultCellStyle.Format = "0.00" & SimboloValuta
            .Columns("Versato").DefaultCellStyle.Format = "0.00" & SimboloValuta
            If memoryFiltro = "nric" And CheckBox2.Checked Then
                .Columns("Saldo_progressivo").DefaultCellStyle.Format = "0.00" & SimboloValuta
            End If

            .Columns("ID").FillWeight = 35
            .Columns("Data").FillWeight = 45
            .Columns("Sconto").FillWeight = 50
            .Columns("Totale").FillWeight = 50
            .Columns("Versato").FillWeight = 50
            If memoryFiltro = "nric" And CheckBox2.Checked Then
                .Columns("Saldo_progressivo").FillWeight = 50
            End If
            .Columns("nRicevuta").FillWeight = 45
            If LockPremium.moduloFattureAttive Then
                .Columns("Fattura").FillWeight = 45
                ' The format "00" pads a numeric invoice number to two digits, so 7 is shown as
                ' 07.
                .Columns("Fattura").DefaultCellStyle.Format = "00"
            End If
            .Columns("Pagamento").FillWeight = 55

            If memoryFiltro = "nric" And CheckBox2.Checked Then
                ' The six button columns are the last columns, so index ColumnCount - 8 puts the
                ' running balance one place before the last data column in display order.
                .Columns("Saldo_progressivo").DisplayIndex = DataGridView1.ColumnCount - 8
            End If

            ' Compares the formatted running balance of the last row with that row's Totale.
            ' Payments of 40 and 60 on a Totale of 100 end at 100, which gives green; any other
            ' ending value gives red.
            If memoryFiltro = "nric" And CheckBox2.Checked And DataGridView1.RowCount > 0 Then
                If DataGridView1.Item("Saldo_progressivo", DataGridView1.RowCount - 1).FormattedValue = DataGridView1.Item("Totale", DataGridView1.RowCount - 1).FormattedValue Then
                    .Columns("Saldo_progressivo").DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    .Columns("Saldo_progressivo").DefaultCellStyle.BackColor = Color.IndianRed
                End If
            End If

            .ClearSelection()

            ' When moduloArriviDiretti is on, only administrators see the single-delete button.
            If LockPremium.moduloArriviDiretti Then
                If ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
                    .Columns("Elimina").Visible = False
                End If
            End If

        End With

        If LockPremium.moduloFatturazioneElettronica Then
            DataGridView1.Columns("expXml").Visible = True
        End If

        ' Counts only visible rows, through CountreRow.
        LabelCount.Text = righeVisString & " " & CountreRow()

        ' Applies only to non-administrators. _hideTotaliOperatore hides the amounts and the
        ' payment method, and _hideEliminaOperatore hides single delete.
        If ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
            If _hideTotaliOperatore Then
                DataGridView1.Columns.Item("Versato").Visible = False
                DataGridView1.Columns.Item("Totale").Visible = False
                DataGridView1.Columns.Item("Pagamento").Visible = False
            End If

            If _hideEliminaOperatore Then
                DataGridView1.Columns.Item("Elimina").Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the incasso on row e.RowIndex after one confirmation. It first lists the linked
    ''' appointments, then unwinds each dependent record in a fixed order, deletes the incasso,
    ''' clears the shared caches and reloads through ricerca. deleteApp True (EliminaAll) deletes
    ''' the linked appointments, while False reopens them with a new provisional incasso, unless
    ''' moduloArriviDiretti forces deletion.
    ''' </summary>
    Private Sub inGridDeleteFunction(ByVal e As DataGridViewCellEventArgs, Optional deleteApp As Boolean = False)
        Dim _dtApp As DataTable = New Appuntamento().AppuntamentoClienteDatoAcq(DataGridView1.Item("ID", e.RowIndex).Value)
        Dim _appText As String = ""

        If _dtApp.Rows.Count > 0 Then
            Dim _listaDestinatari As String = ""

            For Each _row As DataRow In _dtApp.Rows
                Dim _foundrow2() As DataRow
                ' The treatment table is cached in dtPublic and loaded only when it is Nothing.
                ' When no treatment matches, tratt stays new and its Nome goes into the list as it
                ' is.
                If IsNothing(dtPublic._DtTrattPublic) Then
                    dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                End If
                _foundrow2 = dtPublic._DtTrattPublic.Select("ID=" & "'" & _row("Trattamento") & "'")

                Dim tratt As New Trattamento
                If _foundrow2.Length > 0 Then
                    tratt.CaricaDati(_foundrow2(0), True)
                End If


                ' Each line reads " - date HH:MM: name". With Ora 9 the hour is written as "09",
                ' and the minutes come from Planner.BoolToMinInizio.
                _listaDestinatari = _listaDestinatari & " - " & CDate(_row("Data")).ToShortDateString & " " & CInt(_row("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(_row) & ": " &
                    tratt.Nome & VbCrLf
            Next

            ' The warning matches what happens later: with moduloArriviDiretti or deleteApp the
            ' appointments are deleted; otherwise they are left needing a new incasso.
            If LockPremium.moduloArriviDiretti Then
                _appText = VbCrLf & "Procedendo con l'operazione verranno eliminati i seguenti appuntamenti: " & VbCrLf & _listaDestinatari
            Else
                If deleteApp Then
                    _appText = VbCrLf & "Procedendo con l'operazione verranno eliminati i seguenti appuntamenti: " & VbCrLf & _listaDestinatari
                Else
                    _appText = VbCrLf & "Procedendo con l'operazione i seguenti appuntamenti dovranno essere oggetto di una successiva procedura di incasso: " & VbCrLf & _listaDestinatari
                End If
            End If
        End If

        Dim _msg As String = _domanda1 & _appText

        Dim _confirmEl = funzioni_pubbliche.MsgBox(_msg, 36)

        If _confirmEl = MsgBoxResult.Yes Then

            ' When any incentive movement for this incasso is settled (liquidato or IDliquidazione
            ' > 0), the user is asked once, and Exit For stops further questions. Answering
            ' anything but Yes aborts before anything is deleted. Only the unsettled movements are
            ' then deleted.
            If LockPremium.moduloIncentivi Then
                Dim _dtMovInc As DataTable = New MovimentoIncentivi().ReturnDt()
                Dim _foundRow3 As DataRow() = _dtMovInc.Select("idAcq='" & DataGridView1.Item("ID", e.RowIndex).Value & "'")

                If _foundRow3.Length > 0 Then
                    For Each rowmi As DataRow In _foundRow3
                        If rowmi.Item("liquidato") = True Or rowmi.Item("IDliquidazione") > 0 Then
                            Dim _confermaElmov As Object = funzioni_pubbliche.MsgBox("Attenzione: stai per eliminare un incasso a cui è stata associata una liquidazione ad un operatore, continuare?", 36)
                            If _confermaElmov <> MsgBoxResult.Yes Then
                                Return
                            Else
                                Exit For
                            End If
                        End If
                    Next

                    For Each rowmi As DataRow In _foundRow3
                        If rowmi.Item("liquidato") = False And rowmi.Item("IDliquidazione") = 0 Then
                            Dim mi As New MovimentoIncentivi
                            mi.delete(rowmi.Item("ID"))
                        End If
                    Next

                    If VerificaFormAperto("IncentiviOperatori") Then
                        IncentiviOperatori.refreshRiepilogo()
                    End If
                End If
            End If

            ' A gift tied to an appointment (idApp > 0) stops the deletion at this point.
            ' Otherwise every gift row for the incasso is deleted.
            If LockPremium.moduloRegali Then
                Dim _dtRegalo As DataTable = New regalo().returnDtidAcq(DataGridView1.Item("ID", e.RowIndex).Value)
                For Each rowreg As DataRow In _dtRegalo.Rows
                    If rowreg.Item("idApp") > 0 Then
                        Dim _confermaElReg = funzioni_pubbliche.MsgBox("Attenzione: non è possibile eliminare l'incasso poichè si tratta di un regalo e risulta associato ad un appuntamento", 48)
                        Return
                    End If
                Next

                If _dtRegalo.Rows.Count > 0 Then
                    Dim _regalo As New regalo()
                    For Each row As DataRow In _dtRegalo.Rows
                        _regalo.delete(row.Item("ID"))
                    Next
                End If
            End If

            ' Skipped when _notRestorePuntiFedelta is set. The points the incasso earned are
            ' summed and taken off the client, with a floor of zero: a client with 30 points and
            ' movements worth 50 ends at 0, and one with 80 ends at 30. The movements are then
            ' deleted.
            If LockPremium.Punti Then
                If Not _notRestorePuntiFedelta Then
                    Dim dtMovimentoPunti As DataTable = New movimentoPunti().dtacquisto(CStr(DataGridView1.Item("ID", e.RowIndex).Value))
                    Dim sommaPunti As Integer = 0
                    For Each rmp As DataRow In dtMovimentoPunti.Rows
                        sommaPunti = sommaPunti + rmp.Item("punti")
                    Next

                    Dim cli As New Cliente
                    cli.CaricaDati(DataGridView1.Item("ID_Cliente", e.RowIndex).Value)
                    If (cli.Punti - sommaPunti) < 0 Then
                        cli.EditPuntiCliente(0, cli.ID)
                    Else
                        cli.EditPuntiCliente((cli.Punti - sommaPunti), cli.ID)
                    End If

                    Dim _movPunti As New movimentoPunti
                    _movPunti.delete(DataGridView1.Item("ID", e.RowIndex).Value)
                End If
            End If

            ' Loaded before Delete, so that MagAggiornato and idBorsellino can still be read after
            ' the record is gone.
            _acq.LoadFromID(DataGridView1.Item("ID", e.RowIndex).Value)

            ' Stock goes back only if the incasso updated the warehouse and the user agrees. A
            ' promo row adds each linked product's Qta, a plain product row adds 1, and treatment
            ' rows change nothing.
            If _acq.MagAggiornato Then
                Dim rinviaDomanda2 As Object = funzioni_pubbliche.MsgBox(_domanda2, 36)
                If rinviaDomanda2 = MsgBoxResult.Yes Then


                    Dim acquistoDb As New Acquisto
                    Dim _dtAcq4 As DataTable = acquistoDb.ReturnDTAcquistiDatoAcq(_acq.ID)
                    For Each rowAcq As DataRow In _dtAcq4.Rows
                        If rowAcq.Item("ID_Promo") > 0 Then
                            Dim pr As New Promo
                            Dim _dtPr As DataTable = pr.ProdottiCollegati(rowAcq.Item("ID_Promo"))

                            For Each rowPr As DataRow In _dtPr.Rows
                                If rowPr.Item("Prodotto") = True Then
                                    Dim p As New Prodotto
                                    p.CaricaDati(rowPr("ID_Oggetto"))
                                    p.AggiornaQuantità(rowPr("ID_Oggetto"), p.Quantità + rowPr("Qta"), False, True)
                                End If
                            Next

                        ElseIf rowAcq.Item("Prodotto") Then
                            Dim p As New Prodotto
                            p.CaricaDati(rowAcq.Item("BLOG"))
                            p.AggiornaQuantità(rowAcq.Item("BLOG"), p.Quantità + 1, False, True)
                        End If
                    Next

                End If
            End If

            ' With a wallet module on, an incasso flagged totalBors is refunded as a new
            ' BorsellinoVirtuale credit. The credit equals Versato and carries the incasso's
            ' original date. The Acq cache is loaded only when it is Nothing and is cleared at the
            ' end.
            If LockPremium.moduloBorsellinoX Or LockPremium.moduloBorsellinoY Then
                If IsNothing(dtPublic._DtAcqPublic) Then
                    dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                End If

                Dim _found As DataRow() = dtPublic._DtAcqPublic.Select("ID=" & "'" & DataGridView1.Item("ID", e.RowIndex).Value & "'")

                Dim rowAcq As DataRow
                If _found.Length > 0 Then
                    rowAcq = _found(0)
                    If rowAcq.Item("totalBors") Then
                        Dim _bors As New BorsellinoVirtuale(New Cliente With {.ID = rowAcq.Item("ID_Cliente")}, "Borsellino virtuale generato automaticamente per l'eliminazione dell'incasso " &
                                                            rowAcq.Item("ID").ToString)
                        _bors.Amount = rowAcq.Item("Versato")
                        _bors.realValue = rowAcq.Item("Versato")
                        _bors.Data = CDate(rowAcq.Item("Data")).Date

                        If LockPremium.PrimaNota Then
                            _bors.pagamento = "Contanti"
                        End If

                        _bors.addToDB()
                    End If
                End If
            End If

            Dim _app As New Appuntamento
            ' The incasso's AcqTr rows are unlinked when moduloArriviDiretti is off (purchase and
            ' appointment IDs set to 0, then saved) and deleted when it is on.
            For Each rowAcqtr As DataRow In New AcqTr().ReturnDtDatoAcq(DataGridView1.Item("ID", e.RowIndex).Value, "").Rows
                If Not LockPremium.moduloArriviDiretti Then
                    Dim _acqtr As New AcqTr
                    _acqtr.CaricaDati(rowAcqtr.Item("ID"))
                    _acqtr.ElementoAcquisto = New Acquisto With {.ID = 0}
                    _acqtr.AppuntamentoCollegato = New Appuntamento With {.ID = 0}
                    _acqtr.edit(_acqtr.ID, True)
                Else
                    Dim _acqtr As New AcqTr
                    _acqtr.delete(rowAcqtr.Item("ID"))
                End If

            Next

            ' Without moduloArriviDiretti and deleteApp, each appointment becomes provisional and
            ' gets a new provisional Acq at the treatment price with one Acquisto line. Both
            ' RecuparaIdentity("Acq") calls are expected to return the ID of nuovoAcq, so no other
            ' Acq insert may come between them.
            For Each row As DataRow In _dtApp.Rows
                If Not LockPremium.moduloArriviDiretti Then
                    If Not deleteApp Then
                        _app.CaricaDati(row.Item("ID"))
                        _app.Provvisorio = 1
                        _app.ModificaAppuntamento(_app.ID, True)

                        Dim nuovoAcq As New Acq(Today.Date, _app.Trattamento.Prezzo, 0, 0, False, _app.Cliente, "Contanti", "", PercIVA, 0, False, False, False, "", "", 0, 0)
                        nuovoAcq.Provvisorio = True
                        nuovoAcq.AddToDb(False)
                        Dim pacq As New Acquisto(_app.Trattamento.ID, Today.Date, New Promo With {.ID = 0}, False, RecuparaIdentity("Acq"), _app.Trattamento.Prezzo, 0)
                        pacq.AddToDb(True)

                        _app.Provvisorio = 1
                        _app.ID_Acq = RecuparaIdentity("Acq")
                        _app.ID = _app.ID
                        _app.ModificaAppuntamento(_app.ID, True)
                    Else
                        _app.EliminaAppuntamentoECollegati(row.Item("ID"))
                    End If
                Else
                    _app.EliminaAppuntamentoECollegati(row.Item("ID"))
                End If
            Next

            ' If the row has an invoice number, the matching progressive entry for the incasso's
            ' year (same num and idAcq) is removed.
            If LockPremium.moduloFattureAttive Then
                If DataGridView1.Item("Fattura", e.RowIndex).FormattedValue <> "" Then
                    Dim dataI As Date = CDate(DataGridView1.Item("Data", e.RowIndex).Value)
                    Dim _tabProg As DataTable = New Acq().returndtProg(dataI.Year)
                    Dim found5() As DataRow = _tabProg.Select("num='" & DataGridView1.Item("Fattura", e.RowIndex).Value & "' and idAcq='" & DataGridView1.Item("ID", e.RowIndex).Value & "'")

                    If found5.Length > 0 Then
                        Dim acc As New Acq
                        acc.deleteProgrFattura(found5(0).Item("ID"))
                    End If

                End If
            End If


            ' _cancIncassiLogica chooses a logical delete through DeleteLogico over a physical
            ' Delete.
            If _cancIncassiLogica Then
                _acq.DeleteLogico(DataGridView1.Item("ID", e.RowIndex).Value, True)
            Else
                _acq.Delete(DataGridView1.Item("ID", e.RowIndex).Value)
            End If

            ' Removes the prima nota movements for the incasso and for its wallet, if
            ' _acq.idBorsellino shows it has one.
            If LockPremium.PrimaNota Then
                _mov.DeletePerEliminazioneIncasso(DataGridView1.Item("ID", e.RowIndex).Value)
                If _acq.idBorsellino > 0 Then
                    _mov.DeletePerEliminazioneBorsellino(_acq.idBorsellino)
                End If
            End If


            ' A deletion notice is mailed only when a non-administrator deletes an incasso,
            ' _notifyService is on, and all four SMTP settings are non-empty. The company address
            ' is both sender and recipient. A missing connection is written to the text log
            ' instead of sending.
            If LockPremium.moduloNotificaMail Then
                If UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then

                    If _notifyService Then

                        If MailComp <> "" And PassComp <> "" And SMTPPortComp <> "" And SMTPServerComp <> "" Then

                            If IsConnectionAvailable() Then
                                _WebS.InviaMail(MailComp, Trim(MailComp), "Notifica", "E' stato eliminato l'incasso n° " & DataGridView1.Item("ID", e.RowIndex).Value & " dall'operatore " & UtenteLoggato.Cognome & " " & UtenteLoggato.Nome,
                            SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)

                                Dim _logicInvio As New LogInvii(Today.Date, 0, "Email", LogInvii.ModuloLogInvii.notifica, MailComp)
                                _logicInvio.Add()
                            Else
                                GatewaySMS.LogInviiTxt.Write("Invio MAIL notifica eliminazione incasso NON riuscito: connessione assente")
                            End If

                        End If

                    End If

                End If
            End If

            ' Clears the shared caches so the next reader loads the changed data again.
            dtPublic._DtAcqPublic = Nothing
            dtPublic._DtAcquistiPublic = Nothing

            funzioni_pubbliche.MsgBox(_conf1, 64)

            ' Reloads the general list, so any active filter is dropped.
            ricerca()
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on cell content and routes them by column index, so only the button columns
    ''' react. Header clicks arrive with RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If IsNothing(e.RowIndex) Then
            Return
        End If
        If e.RowIndex < 0 Then Return

        If DataGridView1.Columns("Elimina").Index = e.ColumnIndex Then
            inGridDeleteFunction(e, False)
        ElseIf DataGridView1.Columns("EliminaAll").Index = e.ColumnIndex Then
            inGridDeleteFunction(e, True)
        ElseIf DataGridView1.Columns("GestAcc").Index = e.ColumnIndex Then
            GestioneAcconti.idAcq = DataGridView1.Item("ID", e.RowIndex).Value
            ApriForm(GestioneAcconti, Home)
        ElseIf DataGridView1.Columns("expXml").Index = e.ColumnIndex Then
            ' Reads the stored electronic-invoice bytes and uses Rows(0), so the row ID must exist
            ' in Acq. A DBNull value shows a message. Cancelling the save dialog leaves FileName
            ' empty and returns.
            Dim scmd As New SqlCeCommand("select fattEleFile from Acq where id='" & DataGridView1.Item("ID", e.RowIndex).Value & "'", New SqlCeConnection(Conn.ConnectionString))
            Dim dtFatt As DataTable = New SQLQuery().RestituisciDataTable(scmd)
            If IsDBNull(dtFatt.Rows(0).Item(0)) Then
                funzioni_pubbliche.MsgBox("File non presente", 48)
            Else
                Dim sav As New SaveFileDialog
                sav.Filter = "*.xml|*.xml"
                sav.ShowDialog()
                If sav.FileName = "" Then Return
                Convertitore_Byte_File.ConvertByteFile.SaveByteArrayToFile(CType(dtFatt.Rows(0).Item(0), Byte()), sav.FileName)
                funzioni_pubbliche.MsgBox("File esportato con successo", 64)
            End If

        ElseIf DataGridView1.Columns("modnric").Index = e.ColumnIndex Then
            ' IncDaMod and Panel1 are set before ApriForm, and LoadInfoinForm and PreparaGrid run
            ' after it, when the form is open.
            Dim incasso As New Acq
            incasso.LoadFromID(DataGridView1.Item("ID", e.RowIndex).Value)

            Modifica_incasso.IncDaMod = incasso
            Modifica_incasso.Panel1.Visible = True
            ApriForm(Modifica_incasso, Home)
            Modifica_incasso.LoadInfoinForm()
            Modifica_incasso.PreparaGrid()
        ElseIf DataGridView1.Columns("history").Index = e.ColumnIndex Then
            GiacenzaCliente.idAcq = DataGridView1.Item("ID", e.RowIndex).Value
            ApriForm(GiacenzaCliente, Home)
            GiacenzaCliente.gruppoLaterale.Visible = False
            GiacenzaCliente.Button2.Visible = False
            GiacenzaCliente.GroupBox2.Location = New System.Drawing.Point(8, 8)
            GiacenzaCliente.GroupBox2.Size = New System.Drawing.Size(794, 594)
            GiacenzaCliente.Label1.Visible = False
            GiacenzaCliente.Label7.Visible = False
            GiacenzaCliente.DataGridView3.Visible = False
            GiacenzaCliente.GroupBox3.Visible = False
            GiacenzaCliente.StampaAllButton.Visible = False
            GiacenzaCliente.LabelEliminaTratt.Visible = True

            Dim pagAmic As Boolean = False
            ' Non-administrators without visFriendPay get pagAmic True when moduloFrienPay is on.
            ' The same rule is used in every search below.
            If ModuloAccesso.LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False Then
                pagAmic = True
            End If

            SituazioneCliente.AppuntamentiAcquisto(GiacenzaCliente.DataGridView1, DataGridView1.Item("ID", e.RowIndex).Value, pagAmic, True, True)
            GiacenzaCliente.idAcqSingle = DataGridView1.Item("ID", e.RowIndex).Value
            GiacenzaCliente.pagAmic = pagAmic
            GiacenzaCliente.visEl = enableEliminaSingoloAcquisti
            GiacenzaCliente.GroupBox2.Text = appAss
            GiacenzaCliente.GroupBox5.Visible = False
            GiacenzaCliente.GroupBox4.Visible = False
            GiacenzaCliente.DataGridView1.ClearSelection()
        End If

    End Sub


    ''' <summary>
    ''' GroupBox3 is enabled exactly while CheckBox1 is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        _modInCorso = True

        _modInCorso = False

        GroupBox3.Enabled = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' When any confirmed incasso lacks BLOGtxt, the user is warned and the data is rewritten with
    ''' a wait cursor. This runs on every load, but an empty query result skips it.
    ''' </summary>
    Private Sub ImportazioneBlogVuotiMain()
        Dim dtCampiVuoti As DataTable = CiSonoCampiBlogVuoti()

        If dtCampiVuoti.Rows.Count > 0 Then
            funzioni_pubbliche.MsgBox("Attenzione: i vecchi dati stanno per essere adattati alla nuova versione del software, premere ok e attendere!", 64)

            Me.Cursor = Cursors.WaitCursor
            ImportaBlogVuotiEngine(dtCampiVuoti)
            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Selects non-provisional Acq rows with no BLOGtxt and no idAcq. If the query fails, the error
    ''' is logged and the empty table is returned, so no rewrite happens.
    ''' </summary>
    Private Function CiSonoCampiBlogVuoti() As DataTable

        Dim dt As New DataTable
        Dim cmd As New SqlCeCommand("SELECT Acq.* FROM Acq WHERE Provvisorio = 'False' AND (BLOGtxt IS NULL OR BLOGtxt LIKE '') AND (idAcq IS NULL OR idAcq = '')",
                      New SqlCeConnection(Conn.ConnectionString))

        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return dt

    End Function

    ''' <summary>
    ''' Builds BLOGtxt as a bullet list of the incasso's lines: "• PROMO: name" for promos, the
    ''' product description for products, and the treatment name otherwise. A promo X then a product
    ''' Y give "• PROMO: X", CRLF, "• Y"; no CRLF follows the last line. Each incasso is then saved
    ''' through Acq.Update.
    ''' </summary>
    Private Sub ImportaBlogVuotiEngine(ByRef _dt As DataTable)
        For Each row As DataRow In _dt.Rows

            Dim blogTxt As String = ""

            Dim dtAcquisto As DataTable = New Acquisto().ReturnDTAcquistiDatoAcq(row.Item("ID"))

            For Each rowAcq As DataRow In dtAcquisto.Rows
                If rowAcq.Item("ID_Promo") > 0 Then
                    Dim prClass As New Promo
                    prClass.CaricaDati(rowAcq.Item("ID_Promo"))
                    blogTxt = blogTxt & "• PROMO: " & prClass.Nome
                ElseIf rowAcq.Item("Prodotto") = True Then
                    Dim prClass As New Prodotto
                    prClass.CaricaDati(rowAcq.Item("BLOG"))
                    blogTxt = blogTxt & "• " & prClass.Descrizione
                Else
                    Dim trattClass As New Trattamento
                    trattClass.CaricaDati(rowAcq.Item("BLOG"))
                    blogTxt = blogTxt & "• " & trattClass.Nome
                End If

                If dtAcquisto.Rows.IndexOf(rowAcq) < dtAcquisto.Rows.Count - 1 Then
                    blogTxt = blogTxt & VbCrLf
                End If
            Next

            Dim acqNew As New Acq
            acqNew.LoadFromID(row.Item("ID"))

            ' An incasso with no lines is stored as a single space rather than an empty string.
            If blogTxt = "" Then
                blogTxt = " "
            End If

            acqNew.BLOGtxt = blogTxt

            acqNew.Update(acqNew.ID, True)

        Next
    End Sub

    ''' <summary>
    ''' Opens a fixed web address through Process.Start.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("https://www.youtube.com/watch?v=rU9wj2RSP-k")
    End Sub

    ''' <summary>
    ''' Ignored until the form has been shown; after that it reloads the general list.
    ''' </summary>
    Private Sub RadioTuttiInc_CheckedChanged(sender As Object, e As EventArgs) Handles RadioTuttiInc.CheckedChanged
        If shownForm = False Then Return
        ricerca()
    End Sub

    ''' <summary>
    ''' Goes through annulla1button's click handler, so it ends in LoadIncGen under the same
    ''' shownForm guard.
    ''' </summary>
    Friend Sub ricerca()
        annulla1button.PerformClick()
    End Sub
    Private Sub RicercaNomCogn_Click() Handles RicercaNomCogn.Click
        cercaPerCliente(0)
    End Sub

    ''' <summary>
    ''' Searches by client name. idAcqDaFiltrare &gt; 0 asks for a recursive load and keeps only the
    ''' rows whose idAcqOrd equals it. RaggruppaRadio controls grouping.
    ''' </summary>
    Friend Sub cercaPerCliente(Optional ByVal idAcqDaFiltrare As Integer = 0)
        enableEliminaSingoloAcquisti = False
        memoryFiltro = "nec"

        DataGridView1.Columns.Clear()
        ' Quotes are doubled and '%' is appended in SQL, so this is a prefix match: NomeText "D'A"
        ' becomes 'D''A' + '%'.
        Dim filtro1 As String = " AND Cliente.Nome LIKE '" & NomeText.Text.Replace("'", "''") & "' + '%' AND Cliente.Cognome LIKE '" &
            CognomeText.Text.Replace("'", "''") & "' + '%' "
        Dim raggruppa As Boolean = False
        If RaggruppaRadio.Checked = True Then
            raggruppa = True
        End If
        Dim recursive As Boolean = False
        If idAcqDaFiltrare > 0 Then
            recursive = True
        End If
        Dim pagAmic As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False Then
            pagAmic = True
        End If

        Dim dt As DataTable = New Acq().ReturnDTGestioneINC(filtro1, False, True, raggruppa, recursive, idAcqDaFiltrare, pagAmic)
        dt.Columns.Add("AssComp", GetType(Boolean))
        If idAcqDaFiltrare > 0 Then
            Dim dtFiltrata = dt.Clone
            For Each _tr As DataRow In dt.Rows
                If _tr.Item("idAcqOrd") = idAcqDaFiltrare Then
                    dtFiltrata.ImportRow(_tr)
                End If
            Next
            dt = dtFiltrata
        End If

        DataGridView1.DataSource = dt

        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        FormattaDGv()
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        enableEliminaSingoloAcquisti = False
        memoryFiltro = "nric"

        DataGridView1.Columns.Clear()
        ' With CheckBox2 checked, the receipt number is also matched against Acq_2.nRicevuta, and
        ' the third argument passed to ReturnDTGestioneINC is False.
        Dim filtro1 As String = " AND Acq.nRicevuta LIKE '" & TextBox1.Text.Replace("'", """") & "' "
        If CheckBox2.Checked Then
            filtro1 = " AND (Acq.nRicevuta LIKE '" & TextBox1.Text.Replace("'", """") & "' OR Acq_2.nRicevuta LIKE '" & TextBox1.Text.Replace("'", """") & "')"
        End If

        Dim pagAmic As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False Then
            pagAmic = True
        End If
        Dim dt As DataTable
        If CheckBox2.Checked Then
            dt = New Acq().ReturnDTGestioneINC(filtro1, False, False, False, False, 0, pagAmic)
        Else
            dt = New Acq().ReturnDTGestioneINC(filtro1, False, True, False, False, 0, pagAmic)
        End If

        dt.Columns.Add("AssComp", GetType(Boolean))

        If CheckBox2.Checked Then
            Dim dc As New DataColumn("Saldo_progressivo", GetType(Decimal))

            dt.Columns.Add(dc)

            Dim somma As Decimal = 0
            For Each r As DataRow In dt.Rows
                ' The running balance follows the order of the returned rows: Versato values 30,
                ' 20 and 50 give 30, 50 and 100. FormattaDGv then compares the last value with
                ' Totale.
                r.Item("Saldo_progressivo") = somma + r.Item("Versato")
                somma = r.Item("Saldo_progressivo")
            Next


        End If

        DataGridView1.DataSource = dt

        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        FormattaDGv()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        enableEliminaSingoloAcquisti = False
        memoryFiltro = "id"

        DataGridView1.Columns.Clear()
        ' Exact match on the incasso ID typed in idIncText.
        Dim filtro1 As String = " AND Acq.ID = '" & idIncText.Text.Replace("'", "''") & "' "

        Dim pagAmic As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False Then
            pagAmic = True
        End If
        Dim dt As DataTable = New Acq().ReturnDTGestioneINC(filtro1, False, True, False, False, 0, pagAmic)
        dt.Columns.Add("AssComp", GetType(Boolean))

        DataGridView1.DataSource = dt
        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        FormattaDGv()
    End Sub

    Private Sub searchDataButton_Click(sender As Object, e As EventArgs) Handles searchDataButton.Click
        enableEliminaSingoloAcquisti = False
        memoryFiltro = "data"

        DataGridView1.Columns.Clear()
        ' Runs from the start of the dalDTP day to midnight after the AlDTP day, so the whole last
        ' day is included. Month and day are not zero-padded, giving strings such as year-3-5.
        Dim filtro1 As String = " AND Acq.Data BETWEEN '" & dalDTP.Value.Year & "-" & dalDTP.Value.Month & "-" & dalDTP.Value.Day & "' AND DATEADD(DAY,1,'" &
            AlDTP.Value.Year & "-" & AlDTP.Value.Month & "-" & AlDTP.Value.Day & "') "

        Dim pagAmic As Boolean = False
        If ModuloAccesso.LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False Then
            pagAmic = True
        End If
        Dim dt As DataTable = New Acq().ReturnDTGestioneINC(filtro1, False, True, False, False, 0, pagAmic)
        dt.Columns.Add("AssComp", GetType(Boolean))

        DataGridView1.DataSource = dt
        DataGridView1.Columns.Add(_history)
        DataGridView1.Columns.Add(_modnRic)
        DataGridView1.Columns.Add(_bGestAcc)
        DataGridView1.Columns.Add(_expXml)
        DataGridView1.Columns.Add(_bElimina)
        DataGridView1.Columns.Add(_bEliminaAll)
        FormattaDGv()

    End Sub

    ''' <summary>
    ''' Every reset button and the RadioIncAnno change go back to the general list, once the form
    ''' has been shown.
    ''' </summary>
    Private Sub annulla1button_Click(sender As Object, e As EventArgs) Handles annulla1button.Click, annulla2Button.Click,
        annulla3button.Click, undoDataButton.Click, RadioIncAnno.CheckedChanged
        If shownForm = False Then Return

        LoadIncGen()
    End Sub

    ''' <summary>
    ''' Shows today's balance text from Acq.StringSaldoToday. Operators who have totals hidden are
    ''' refused. _msg is appended when neither PrimaNota nor Quadratura is on, and an empty result
    ''' shows _errmsg.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
            If _hideTotaliOperatore Then
                funzioni_pubbliche.MsgBox("Operazione non permessa per l'operatore!", 48)
                Return
            End If
        End If

        Dim x As String = New Acq().StringSaldoToday("")

        If x <> "" Then

            If LockPremium.PrimaNota = False And LockPremium.Quadratura = False Then
                x = x & VbCrLf & _msg
            End If

            funzioni_pubbliche.MsgBox(x, 64)
        Else
            funzioni_pubbliche.MsgBox(_errmsg, 48)
        End If
    End Sub

    ''' <summary>
    ''' Opens the cost entry form with LabelMax and its permission switched off.
    ''' </summary>
    Private Sub insCostoButton_Click(sender As Object, e As EventArgs) Handles insCostoButton.Click
        Dim x As New InsCostoRicavo
        x.LabelMax.Visible = False
        x.permessoLabelMax = False
        ApriForm(x, Home)
    End Sub

    ''' <summary>
    ''' Runs on RowsAdded and RowsRemoved, despite its name, so the count also follows rows removed
    ''' by rilevaIncassiAperti.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete() Handles DataGridView1.RowsAdded, DataGridView1.RowsRemoved
        Me.LabelCount.Text = righeVisString & " " & CountreRow()
    End Sub

    ''' <summary>
    ''' Counts only visible grid rows.
    ''' </summary>
    Private Function CountreRow() As Integer
        Dim c As Integer = 0

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Visible Then c = c + 1
        Next
        Return c
    End Function

    ''' <summary>
    ''' Builds an Excel sheet with EPPlus from every grid row, using FormattedValue so dates and
    ''' amounts appear as shown on screen. It saves the file to the Desktop and opens it. It reads a
    ''' Cliente column, which must therefore be present in the grid data.
    ''' </summary>
    Private Sub printButton_Click(sender As Object, e As EventArgs) Handles printButton.Click

        Dim pubEx As ExcelPackage = New ExcelPackage()
        Dim pubExWorkBook As ExcelWorkbook = pubEx.Workbook
        Dim pubExWorkSheet As ExcelWorksheet = pubExWorkBook.Worksheets.Add("1")

        pubExWorkSheet.PrinterSettings.Orientation = eOrientation.Landscape
        pubExWorkSheet.PrinterSettings.FitToPage = True
        pubExWorkSheet.PrinterSettings.FitToHeight = 0
        pubExWorkSheet.PrinterSettings.FitToWidth = 1

        pubExWorkSheet.Cells(1, 1).Value = "N° inc."
        pubExWorkSheet.Cells(1, 2).Value = "Data"
        pubExWorkSheet.Cells(1, 3).Value = "Cliente"
        pubExWorkSheet.Cells(1, 4).Value = "Importo acquisto"
        pubExWorkSheet.Cells(1, 5).Value = "Importo versato"
        pubExWorkSheet.Cells(1, 6).Value = "Acquisto"
        pubExWorkSheet.Cells(1, 7).Value = "n° Ricevuta"
        pubExWorkSheet.Cells(1, 8).Value = "Pagamento"

        ' Header row: bold white text on a solid blue fill, a border around the block and around
        ' each cell.
        Using r = pubExWorkSheet.Cells(1, 1, 1, 8)
            r.Style.Font.Bold = True
            r.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
            r.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
            r.Style.Font.Color.SetColor(Color.White)
            r.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
            For _c = 1 To 8
                pubExWorkSheet.Cells(1, _c).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
            Next
        End Using

        Dim i As Integer = 2

        For Each _dgvRow As DataGridViewRow In DataGridView1.Rows
            pubExWorkSheet.Cells(i, 1).Value = _dgvRow.Cells("ID").FormattedValue
            pubExWorkSheet.Cells(i, 2).Value = _dgvRow.Cells("Data").FormattedValue
            pubExWorkSheet.Cells(i, 3).Value = _dgvRow.Cells("Cliente").FormattedValue
            pubExWorkSheet.Cells(i, 4).Value = _dgvRow.Cells("Totale").FormattedValue
            pubExWorkSheet.Cells(i, 5).Value = _dgvRow.Cells("Versato").FormattedValue
            pubExWorkSheet.Cells(i, 6).Value = _dgvRow.Cells("Acquisto").FormattedValue
            pubExWorkSheet.Cells(i, 7).Value = _dgvRow.Cells("nRicevuta").FormattedValue
            pubExWorkSheet.Cells(i, 8).Value = _dgvRow.Cells("Pagamento").FormattedValue

            Using r = pubExWorkSheet.Cells(i, 1, i, 8)
                r.Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
            End Using

            For _c = 1 To 8
                pubExWorkSheet.Cells(i, _c).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin)
            Next
            i = i + 1
        Next

        pubExWorkSheet.Cells.AutoFitColumns()

        ' The file is named after today's short date, with slashes and backslashes replaced by
        ' dots so the name is a valid file name.
        Dim savePath As New IO.FileInfo(System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop), "Gest. incassi - " &
                                                DateAndTime.Today.ToShortDateString.Replace("\", ".").Replace("/", ".") & ".xlsx"))
        pubEx.SaveAs(savePath)

        Process.Start(savePath.FullName)
    End Sub
End Class
