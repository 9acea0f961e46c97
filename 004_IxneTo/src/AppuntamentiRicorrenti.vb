' Plans a series of identical appointments for one client and treatment on chosen weekdays between
' two dates, checks each against the agenda, and writes them all at once. Button1 builds
' DataGridView1 through costruisciDataTable, and every row gets a "Problema" text from
' CheckGiorno. The change dialogs and refreshPermessiDT re-check rows against the database and
' then against each other. Both insert buttons refuse to run unless every row reads "Nessun
' problema", then pass each row to InsButton_Funzione. That method saves the appointment and links
' it to a gift, a ticked purchase or a new provisional one. Text comparison is case-insensitive,
' so the status checks ignore case.
Option Compare Text

Imports SourceGrid

Public Class AppuntamentiRicorrenti
    ''' <summary>
    ''' Purchase ID of a free gift that PreparaGrid found for the selected client and treatment;
    ''' zero means no gift. When above zero, InsButton_Funzione spends this purchase instead of
    ''' linking a listed one.
    ''' </summary>
    Dim idAcqDaValidare As Integer = 0
    ''' <summary>
    ''' ID of the gift record found together with idAcqDaValidare; InsButton_Funzione passes it to
    ''' regalo.validaRegalo after saving the appointment.
    ''' </summary>
    Dim idDaVAl As Integer = 0
    ''' <summary>
    ''' Cleared by PreparaGrid when a free gift applies and set again when none does; it is only
    ''' written here.
    ''' </summary>
    Friend ShowInsEInc As Boolean = True

    ''' <summary>
    ''' Working purchase grid, distinct from the visible Grid2. The insert buttons fill it with
    ''' PreparaGrid in non-view mode, so that at most one purchase row is ticked, and
    ''' InsButton_Funzione reads the ticked row from it.
    ''' </summary>
    Dim Grid1 As New SourceGrid.Grid

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the pickers and limits both hour spinners to the centre's opening hours, so start and
    ''' end hours can only be chosen inside them.
    ''' </summary>
    Private Sub AppuntamentiRicorrenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaClientiCombo(clienteComboBox, True)
        CaricaInComboBox.CaricaTrattamentiInComboBox(trattamentoComboBox, False, True, False)

        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(opretaoreComboBox, False)
        CaricaInComboBox.CaricaCabineInComboBox(cabinaComboBox, False, True, False)
        ' The cabin picker is shown only when more than one entry loaded, that is, when there is
        ' at least one real cabin beyond the first item.
        If cabinaComboBox.Items.Count > 1 Then
            cabinaPanel.Visible = True
        End If

        Ora1UpDown.Maximum = OrarioChiusura

        Ora2UpDown.Maximum = OrarioChiusura

        Ora1UpDown.Minimum = OrarioApertura

        Ora2UpDown.Minimum = OrarioApertura

    End Sub


    ''' <summary>
    ''' Binds the promotions compatible with a treatment to a combo. When there are any, a first
    ''' entry with value 0 is added so that "no promotion" can be chosen; with none the combo is
    ''' unbound and disabled.
    ''' </summary>
    Friend Sub PopolaComboPromo(idTr As Integer, PromoComboBox As ComboBox)

        Dim dtpromoscomp As DataTable = New Promo().PromoCompatibiliAdElemento(idTr)

        If dtpromoscomp.Rows.Count > 0 Then
            PromoComboBox.Enabled = True
            ' The row fills positions 0 and 1 before being inserted at index 0, so it becomes the
            ' default selection with value 0.
            Dim r As DataRow = dtpromoscomp.NewRow
            r(1) = My.Resources.createapp_30
            r(0) = 0
            dtpromoscomp.Rows.InsertAt(r, 0)

            PromoComboBox.DataSource = dtpromoscomp
            PromoComboBox.ValueMember = "ID"
            PromoComboBox.DisplayMember = "Nome"
        Else
            PromoComboBox.Enabled = False
            PromoComboBox.DataSource = Nothing
        End If


    End Sub


    Private Sub trattamentoComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles trattamentoComboBox.SelectedIndexChanged
        ' Index 0 is the picker's placeholder, so no treatment is chosen there and no promotion
        ' can apply.
        If trattamentoComboBox.SelectedIndex <= 0 Then
            promoComboBox.Enabled = False
            promoComboBox.DataSource = Nothing
        Else
            PopolaComboPromo(CInt(trattamentoComboBox.SelectedValue), promoComboBox)
        End If
    End Sub

    'verificare se deve essere visualizzato il pulsante incassa
    Private Function controlloPulsanteIncassaVisible() As String

        Dim cont As Integer = 0

        ' Counts the ticked purchase rows in Grid2, skipping the header row 0. With 3 planned
        ' appointments, 3 or more ticks give "coperto", 1 or 2 give "parziale" and none gives an
        ' empty string.
        For x = 1 To Grid2.Rows.Count - 1
            If Grid2.Item(x, 0).Value = True Then
                cont = cont + 1
            End If
        Next

        If cont >= DataGridView1.RowCount Then
            Return "coperto"
        ElseIf cont > 0 And cont < DataGridView1.RowCount Then

            Return "parziale"
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Validates the choices and rebuilds the preview grid. The end time comes from the treatment's
    ''' duration and is written back into the end spinners, which costruisciDataTable copies into
    ''' every row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The added button columns are removed first so that a second click does not stack another
        ' set of them.
        DataGridView1.Columns.Clear()
        If opretaoreComboBox.SelectedIndex <= 0 Then
            MsgBox("Seleziona l'opeartrice!", 48)
            Exit Sub
        End If

        If trattamentoComboBox.SelectedIndex <= 0 Then
            MsgBox("Seleziona il trattamento!", 48)
            Exit Sub
        End If

        ' Equal dates are rejected, so a series always covers at least two calendar days.
        If DateTimePicker1.Value.Date >= DateTimePicker2.Value.Date Then
            MsgBox("Intervallo date non corretto", 48)
            Exit Sub
        End If

        Dim tr As New Trattamento
        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        ' The treatment row is read from the shared cache, which is loaded on first use. If the ID
        ' is not found, tr keeps its defaults, and the duration check below then fails.
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        Dim dataOrarioStartPrimo As Date = DateTimePicker1.Value.Date
        ' Combines the first day with the chosen start hour and minute; every row later reuses
        ' this time of day.
        Dim dateorariostartprimo As Date = New DateTime(dataOrarioStartPrimo.Year, dataOrarioStartPrimo.Month, dataOrarioStartPrimo.Day, Ora1UpDown.Value, Min1UpDown.Value, 0)
        Dim dateOrarioFinePrimo As Date = DateAdd(DateInterval.Minute, tr.Durata, dateorariostartprimo)
        ' Only the hour is compared here. With closing at 19, an end of 19:30 passes this test and
        ' is caught later by ControlloIntersezioneConAltriApp, which also checks the minutes.
        If dateOrarioFinePrimo.Hour > Ora2UpDown.Maximum Then
            MsgBox("Appuntamento oltre l'orario di chiusura", 48)
            Exit Sub
        End If
        ' Updating the end spinners from the duration means the end is always start plus duration,
        ' whatever was typed before. For example, 10:15 plus 50 minutes gives 11:05.
        Ora2UpDown.Value = dateOrarioFinePrimo.Hour
        Min2UpDown.Value = dateOrarioFinePrimo.Minute

        ' Holds only when the added duration is zero or negative, for example when the treatment
        ' was not found in the cache.
        If dateorariostartprimo >= dateOrarioFinePrimo Then
            MsgBox("Orario non valido", 48)
            Exit Sub
        End If

        ' Binding creates the data columns, so the button columns added next sit after them.
        DataGridView1.DataSource = costruisciDataTable()


        Dim DgcbCambiaCabina As New DataGridViewButtonColumn
        DgcbCambiaCabina.Name = "changeCabina"
        DgcbCambiaCabina.HeaderText = ""
        DgcbCambiaCabina.Text = "Cambia cabina"
        DgcbCambiaCabina.FillWeight = 50
        DgcbCambiaCabina.UseColumnTextForButtonValue = True

        Dim DgcbCambiaOperatore As New DataGridViewButtonColumn
        DgcbCambiaOperatore.Name = "changeOperatore"
        DgcbCambiaOperatore.HeaderText = ""
        DgcbCambiaOperatore.Text = "Cambia operatore"
        DgcbCambiaOperatore.FillWeight = 50
        DgcbCambiaOperatore.UseColumnTextForButtonValue = True


        Dim DgcbCambiaData As New DataGridViewButtonColumn
        DgcbCambiaData.Name = "changeData"
        DgcbCambiaData.HeaderText = ""
        DgcbCambiaData.Text = "Cambia data"
        DgcbCambiaData.FillWeight = 50
        DgcbCambiaData.UseColumnTextForButtonValue = True

        Dim DgcbEliaccap As New DataGridViewButtonColumn
        DgcbEliaccap.Name = "elimina"
        DgcbEliaccap.HeaderText = ""
        DgcbEliaccap.Text = "Elimina"
        DgcbEliaccap.FillWeight = 50
        DgcbEliaccap.UseColumnTextForButtonValue = True

        DataGridView1.Columns.Add(DgcbCambiaCabina)
        DataGridView1.Columns.Add(DgcbCambiaOperatore)
        DataGridView1.Columns.Add(DgcbCambiaData)
        DataGridView1.Columns.Add(DgcbEliaccap)

        ' Columns holding raw values for the checks stay bound but hidden; the readable columns
        ' DataString, OpString and CabString are shown in their place.
        DataGridView1.Columns.Item("ID").Visible = False
        DataGridView1.Columns.Item("Data").Visible = False
        DataGridView1.Columns.Item("cab").Visible = False
        DataGridView1.Columns.Item("op").Visible = False
        DataGridView1.Columns.Item("ora1").Visible = False
        DataGridView1.Columns.Item("ora2").Visible = False
        DataGridView1.Columns.Item("min1").Visible = False
        DataGridView1.Columns.Item("min2").Visible = False
        ' With no real cabins the cabin-change button would have nothing to offer, so it is hidden
        ' to match the hidden cabin panel.
        If Not cabinaComboBox.Items.Count > 1 Then
            DataGridView1.Columns.Item("changeCabina").Visible = False
        End If


        DataGridView1.Columns.Item("DataString").HeaderText = "Data"
        DataGridView1.Columns.Item("DataString").FillWeight = 80
        DataGridView1.Columns.Item("OpString").HeaderText = "Operatrice"
        DataGridView1.Columns.Item("CabString").HeaderText = "Cabina"


    End Sub

    ''' <summary>
    ''' Builds one row for each ticked weekday in the date range, both ends included. Each row
    ''' carries the date, the times, the operator and cabin IDs, their display names and a
    ''' "Problema" verdict from CheckGiorno.
    ''' </summary>
    Function costruisciDataTable() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Data", GetType(DateTime))
        dt.Columns.Add("DataString", GetType(String))

        dt.Columns.Add("Problema", GetType(String))
        dt.Columns.Add("cab", GetType(String))
        dt.Columns.Add("op", GetType(String))

        dt.Columns.Add("ora1", GetType(String))
        dt.Columns.Add("min1", GetType(String))
        dt.Columns.Add("ora2", GetType(String))
        dt.Columns.Add("min2", GetType(String))
        ' "ID" holds the day offset from the first date, not a database key. CheckGiorno2 passes
        ' it as BypassThisID so that a row never clashes with itself, and deleting a row leaves
        ' the other offsets unchanged.
        dt.Columns.Add("ID", GetType(String))

        dt.Columns.Add("OpString", GetType(String))
        dt.Columns.Add("CabString", GetType(String))

        ' Seven-row lookup from day-of-week number to whether that weekday was ticked.
        Dim dtgiorni As DataTable = costruiscidtgiorni()
        Dim IdCab As Integer = 0
        If cabinaComboBox.SelectedIndex > 0 Then
            IdCab = cabinaComboBox.SelectedValue
        End If

        ' DateDiff counts boundaries, so the 1st to the 14th gives 13 and the loop below visits 14
        ' dates.
        Dim numGiorni As Integer = DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)

        For idd = 0 To numGiorni
            Dim dataapp As Date = DateAdd(DateInterval.Day, idd, DateTimePicker1.Value.Date)
            ' DayOfWeek numbers Sunday as 0, which is why the lookup table maps "0" to the seventh
            ' checkbox.
            Dim datanumerica As String = CInt(dataapp.DayOfWeek)
            ' Select always finds exactly one row, because costruiscidtgiorni adds a row for every
            ' value from "0" to "6".
            If CBool(dtgiorni.Select("Day='" & datanumerica & "'")(0)("yesno")) = True Then
                Dim StrOp As String = ""
                ' The operator and cabin names are looked up in shared caches that load on first
                ' use. The operator cache includes deleted operators, so a name can still be found
                ' for one.
                If IsNothing(_dtOpPublic) Then _dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
                Dim selrowsOp() As DataRow = _dtOpPublic.Select("ID='" & opretaoreComboBox.SelectedValue & "'")
                If selrowsOp.Length > 0 Then
                    StrOp = selrowsOp(0)("Cognome") & " " & selrowsOp(0)("Nome")
                End If

                Dim StrCab As String = ""
                If IsNothing(_dtCabineAllPublic) Then _dtCabineAllPublic = New Cabina().ReturnDTall
                Dim selrowsCab() As DataRow = _dtCabineAllPublic.Select("ID='" & IdCab & "'")
                If selrowsCab.Length > 0 Then
                    StrCab = selrowsCab(0)("Nome")
                End If

                ' Values are positional and must follow the column order declared above. The
                ' display text uses the long date plus the start time padded to two digits, for
                ' example "9:05".
                dt.Rows.Add(dataapp, dataapp.ToLongDateString & " " & Ora1UpDown.Value.ToString("00") & ":" & Min1UpDown.Value.ToString("00"), "", IdCab, opretaoreComboBox.SelectedValue, Ora1UpDown.Value, Min1UpDown.Value, Ora2UpDown.Value, Min2UpDown.Value, idd, StrOp, StrCab)

                ' The row just added is the last one, and its verdict is written straight into the
                ' DataRow before the table is bound.
                CheckGiorno(dataapp, dt.Rows(dt.Rows.Count - 1))
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Re-evaluates every preview row after its date, time, operator or cabin has changed.
    ''' </summary>
    Friend Sub refreshPermessiDT()
        For Each r As DataGridViewRow In DataGridView1.Rows
            Dim d As Date = r.Cells("Data").Value
            ' The database check runs first and overwrites Problema. CheckGiorno2 only acts on
            ' rows that then read "Nessun problema", so reversing the order would let stale
            ' verdicts hide clashes between rows.
            CheckGiornoModificato(d, r)
            CheckGiorno2(d, r)
        Next
    End Sub


    ''' <summary>
    ''' Day keys are strings so they can be matched with the quoted filter in costruisciDataTable;
    ''' "0" (Sunday) is backed by g7check and "1" to "6" by g1check to g6check.
    ''' </summary>
    Function costruiscidtgiorni() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Day", GetType(String))
        dt.Columns.Add("yesno", GetType(Boolean))
        dt.Rows.Add("0", g7check.Checked)
        dt.Rows.Add("1", g1check.Checked)
        dt.Rows.Add("2", g2check.Checked)
        dt.Rows.Add("3", g3check.Checked)
        dt.Rows.Add("4", g4check.Checked)
        dt.Rows.Add("5", g5check.Checked)
        dt.Rows.Add("6", g6check.Checked)

        Return dt
    End Function

    ''' <summary>
    ''' Computes the database verdict for a newly built row. It uses the form's start and end
    ''' spinners, which are the same for all rows at build time, and the appointments already stored
    ''' for that date.
    ''' </summary>
    Sub CheckGiorno(Param As DateTime, r As DataRow)

        Dim tr As New Trattamento


        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        ' Start and end use the row's date with the form's times, so each date gets the same time
        ' slot.
        Dim dataorariostart As Date = New DateTime(Param.Year, Param.Month, Param.Day, Ora1UpDown.Value, Min1UpDown.Value, 0)
        Dim dataorariofine As Date = New DateTime(Param.Year, Param.Month, Param.Day, Ora2UpDown.Value, Min2UpDown.Value, 0)

        ' Minutes between start and end, for example 50 for 10:15 to 11:05.
        Dim minTrattamento As Integer = DateDiff(DateInterval.Minute, dataorariostart, dataorariofine)

        ' One flag per 5-minute slot, marked from index 0 onward. A day has 288 such slots and the
        ' array has 289 entries, so readers that stop at the first False always find one.
        Dim minTrattamentoArr(288) As Boolean
        Dim numMin As Integer = 0
        ' Rounds up to whole slots: 50 minutes marks 10 slots, and 52 minutes marks 11 (52, 47, …
        ' 2).
        While minTrattamento > 0
            minTrattamentoArr(numMin) = True
            minTrattamento -= 5
            numMin += 1
        End While

        Dim _dtG As DataTable = Appuntamento.DataTableDay(dataorariostart.Date, "")
        ' The form's current operator, cabin and client are passed. A cabin value of 0 or a
        ' placeholder leaves the cabin out of the clash filter.
        r.Item("Problema") = ControlloIntersezioneConAltriApp(dataorariostart, minTrattamentoArr, opretaoreComboBox.SelectedValue, tr.ID, tr.AssMacc, _dtG, tr, cabinaComboBox.SelectedValue, clienteComboBox.SelectedValue)

    End Sub

    ''' <summary>
    ''' Checks a row that passed the database check against the other rows of the batch. Only a
    ''' clash changes the text, because the grid check returns an empty string when there is none.
    ''' </summary>
    Sub CheckGiorno2(Param As DateTime, r As DataGridViewRow)
        If r.Cells("Problema").Value = "Nessun problema" Then
            Dim tr As New Trattamento

            If IsNothing(_DtTrattPublic) Then
                _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            End If
            Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
            If selrows.Length > 0 Then
                tr.CaricaDati(selrows(0), True)
            End If

            ' Unlike CheckGiorno, the times come from the row's own cells, which the change
            ' dialogs may have edited.
            Dim dataorariostart As Date = New DateTime(Param.Year, Param.Month, Param.Day, CInt(r.Cells("ora1").Value), CInt(r.Cells("min1").Value), 0)
            Dim dataorariofine As Date = New DateTime(Param.Year, Param.Month, Param.Day, CInt(r.Cells("ora2").Value), CInt(r.Cells("min2").Value), 0)

            Dim minTrattamento As Integer = DateDiff(DateInterval.Minute, dataorariostart, dataorariofine)

            Dim minTrattamentoArr(288) As Boolean
            Dim numMin As Integer = 0
            While minTrattamento > 0
                minTrattamentoArr(numMin) = True
                minTrattamento -= 5
                numMin += 1
            End While


            ' The row's day offset is passed as BypassThisID so that it is not compared with
            ' itself. Rows on other dates can never overlap, because each row's interval is built
            ' on its own date.
            Dim strrecord = ControlloIntersezioneConAltriAppInGrid(dataorariostart, minTrattamentoArr, r.Cells("op").Value, tr.ID, tr.AssMacc, tr, r.Cells("cab").Value, clienteComboBox.SelectedValue, r.Cells("ID").Value)
            If Not strrecord = "" Then
                r.Cells("Problema").Value = strrecord
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the database check of CheckGiorno, using the edited row's times, operator and cabin
    ''' instead of the form's controls, and stores the verdict in the grid cell.
    ''' </summary>
    Sub CheckGiornoModificato(Param As DateTime, r As DataGridViewRow)
        Dim tr As New Trattamento

        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        Dim dataorariostart As Date = New DateTime(Param.Year, Param.Month, Param.Day, CInt(r.Cells("ora1").Value), CInt(r.Cells("min1").Value), 0)
        Dim dataorariofine As Date = New DateTime(Param.Year, Param.Month, Param.Day, CInt(r.Cells("ora2").Value), CInt(r.Cells("min2").Value), 0)

        Dim minTrattamento As Integer = DateDiff(DateInterval.Minute, dataorariostart, dataorariofine)

        Dim minTrattamentoArr(288) As Boolean
        Dim numMin As Integer = 0
        While minTrattamento > 0
            minTrattamentoArr(numMin) = True
            minTrattamento -= 5
            numMin += 1
        End While


        Dim _dtG As DataTable = Appuntamento.DataTableDay(dataorariostart.Date, "")
        ' The client still comes from the form, because every row in the series is for the same
        ' client.
        r.Cells("Problema").Value = ControlloIntersezioneConAltriApp(dataorariostart, minTrattamentoArr, r.Cells("op").Value, tr.ID, tr.AssMacc, _dtG, tr, r.Cells("cab").Value, clienteComboBox.SelectedValue)

    End Sub


    ''' <summary>
    ''' Returns the first reason a slot cannot be booked, or "Nessun problema". It checks in this
    ''' order: closing time, the operator's shifts, holidays and lunch break when those modules are
    ''' on, then overlaps with stored appointments that share the operator, cabin, client or related
    ''' treatment. arrayApp gives the length in 5-minute slots; BypassThisID and bypassOtherID
    ''' exclude given appointments.
    ''' </summary>
    Friend Function ControlloIntersezioneConAltriApp(ByVal AppDateStart As DateTime, arrayApp() As Boolean, idOp As Integer, idTr As Integer, Macchinario As Boolean, _dtG As DataTable, trattamento2 As Trattamento, Optional idCab As Integer = 0, Optional idCl As Integer = 0, Optional BypassThisID As Integer = 0, Optional bypassOtherID As Collection = Nothing) As String


        ' The end is found by walking the slot flags from the start, because only arrayApp carries
        ' the duration.
        Dim nuovaFineAppuntamento As DateTime = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, AppDateStart.Hour, AppDateStart.Minute, 0)

        'controllo che non vada oltre la chiusura
        Dim numMin As Integer = 0
        ' Each True adds 5 minutes, so 10 flags from 10:15 give an end of 11:05.
        While arrayApp(numMin)
            nuovaFineAppuntamento = DateAdd(DateInterval.Minute, 5, nuovaFineAppuntamento)
            numMin += 1
        End While
        ' An end exactly on the closing hour is accepted. With closing at 19, 19:00 passes and
        ' 19:05 fails.
        If nuovaFineAppuntamento.Hour > OrarioChiusura Then
            Return "Appuntamento oltre l'orario di chiusura"
        ElseIf nuovaFineAppuntamento.Hour = OrarioChiusura Then
            If nuovaFineAppuntamento.Minute > 0 Then
                Return "Appuntamento oltre l'orario di chiusura"
            End If
        End If
        'controllo che non vada oltre la chiusura end

        Dim stWhere As String = "Operatrice= '" & idOp & "'"

        ' A treatment tied to a user or a machine also clashes with any appointment for a
        ' treatment sharing that user or machine. All of them are added to the filter, and the
        ' machine flag is forced on so the clash is reported as a machine conflict.
        If Not trattamento2.idUt = "" Then
            Macchinario = True
            stWhere &= " OR Trattamento='" & idTr & "'"
            Dim arrTr2() As DataRow = _DtTrattPublic.Select("idUt='" & trattamento2.idUt & "'")
            For Each r In arrTr2
                stWhere &= " OR Trattamento='" & r("ID") & "'"
            Next
        ElseIf trattamento2.idMacc > 0 Then
            Macchinario = True
            stWhere &= " OR Trattamento='" & idTr & "'"
            Dim arrTr2() As DataRow = _DtTrattPublic.Select("idMacc='" & trattamento2.idMacc & "'")
            For Each r In arrTr2
                stWhere &= " OR Trattamento=" & r("ID")
            Next
        End If

        ' Terms are joined with OR. For example, operator 4, cabin 2 and client 9 give
        ' "Operatrice= '4' OR Cabina = '2' OR Cliente='9'", so any appointment sharing one of them
        ' is a candidate.
        If idCab > 0 Then
            stWhere &= " OR Cabina = '" & idCab & "'"
        End If

        If idCl > 0 Then
            stWhere &= " OR Cliente='" & idCl & "'"
        End If


        'controllorestrizioni turni
        'carico i turni dell'utente selezionato
        If LockPremium.ModuloTurni Then
            ' Set when one-off shifts exist for this date. They then replace the weekly pattern
            ' and are used without filtering by weekday.
            Dim nodayoff As Boolean = False
            If IsNothing(dtTurniPublic) Then
                dtTurniPublic = New Turni().returndt("main")
            End If
            ' Weekly shifts of the operator; the one-off ones are fetched separately and kept only
            ' when their date equals the appointment's date.
            Dim selTurni() As DataRow = dtTurniPublic.Select("idUt='" & idOp & "' AND unaTantum='False'")

            Dim selTurniUnaTant() As DataRow = dtTurniPublic.Select("idUt='" & idOp & "' AND unaTantum='True'")
            Dim selTurniUnaTantFiltrato As DataTable = dtTurniPublic.Clone
            For Each r In selTurniUnaTant
                If CDate(r("dataUnaT")) = AppDateStart.Date Then
                    selTurniUnaTantFiltrato.ImportRow(r)
                End If
            Next
            If selTurniUnaTantFiltrato.Rows.Count > 0 Then
                selTurni = selTurniUnaTantFiltrato.Select
                nodayoff = True
            End If

            If selTurni.Length > 0 Then
                Dim dt_dayoffAnteprima As DataTable = dtTurniPublic.Clone
                For Each r In selTurni
                    dt_dayoffAnteprima.ImportRow(r)
                Next

                ' Shifts number Sunday 7 and Monday 1, so DayOfWeek's Sunday value 0 is turned
                ' into 7 before filtering.
                Dim giornodellasett As Integer = AppDateStart.DayOfWeek
                If giornodellasett = 0 Then giornodellasett = 7
                Dim selTurniScelta() As DataRow
                If nodayoff = False Then
                    selTurniScelta = dt_dayoffAnteprima.Select("day=" & giornodellasett)
                Else
                    selTurniScelta = dt_dayoffAnteprima.Select
                End If


                If selTurniScelta.Length > 0 Then
                    ' Only the first matching row's type decides. Type 3 blocks the day; type 2
                    ' requires the whole appointment to fit inside at least one of the matched
                    ' windows; other types allow anything.
                    If selTurniScelta(0)("tipo") = 3 Then
                        Return "Turni non compatibili"
                    ElseIf selTurniScelta(0)("tipo") = 2 Then
                        Dim OtturnoOK As Boolean = False
                        For Each rtt In selTurniScelta
                            Dim IlDatedaTurno1 As Date = rtt("da")
                            Dim IlDate As Date = rtt("a")
                            ' Shift windows store a time of day, so it is moved onto the
                            ' appointment's date before comparing.
                            Dim dalcontrollo1 As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, IlDatedaTurno1.Hour, IlDatedaTurno1.Minute, 0)
                            Dim alcontrollo2 As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, IlDate.Hour, IlDate.Minute, 0)

                            If AppDateStart >= dalcontrollo1 And AppDateStart >= dalcontrollo1 And nuovaFineAppuntamento <= alcontrollo2 And AppDateStart <= alcontrollo2 Then
                                OtturnoOK = True
                            End If
                        Next
                        If OtturnoOK = False Then
                            Return "Turni non compatibili"
                        End If
                    End If
                End If

            End If
        End If


        'controllo restrizioni turni end
        'controllo pausa pranzo
        If LockPremium.ModuloPausaPranzo Then
            If IsNothing(dtFeriePublic) Then
                dtFeriePublic = New Ferie().returndt("main")
            End If

            ' Type 1 records are full date-time ranges of leave. Any overlap with the appointment,
            ' even partial, refuses it.
            Dim selRestr() As DataRow = dtFeriePublic.Select("tipo=1 AND idUt='" & idOp & "'")
            If selRestr.Length > 0 Then
                For Each r In selRestr
                    Dim IlDatedaFerie As Date = r("dal")
                    Dim IlDateafFerie As Date = r("al")

                    ' Four tests cover the appointment starting inside the leave, ending inside
                    ' it, or the leave starting or ending inside the appointment.
                    If (((AppDateStart >= IlDatedaFerie) And (AppDateStart < IlDateafFerie)) Or
                            ((nuovaFineAppuntamento > IlDatedaFerie) And (nuovaFineAppuntamento <= IlDateafFerie)) Or
                            ((IlDatedaFerie >= AppDateStart) And (IlDatedaFerie < nuovaFineAppuntamento)) Or
                            ((IlDateafFerie >= AppDateStart) And (IlDateafFerie < nuovaFineAppuntamento))) Then
                        Return "Operatore in ferie"
                    End If
                Next

            End If

            If IsNothing(dtFeriePublic) Then
                dtFeriePublic = New Ferie().returndt("main")
            End If

            ' Type 2 is the daily lunch break. Only the first record counts, and only when its
            ' check flag is set.
            Dim selRestrPP() As DataRow = dtFeriePublic.Select("tipo=2 AND idUt='" & idOp & "'")
            If selRestrPP.Length > 0 Then
                If selRestrPP(0)("check") = True Then
                    Dim Ildaterestrizionepp As Date = selRestrPP(0)("dal")
                    Dim Ilaterestrizionepp As Date = selRestrPP(0)("al")

                    ' The break's times of day are moved onto the appointment's date.
                    Dim datastartPP As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, Ildaterestrizionepp.Hour, Ildaterestrizionepp.Minute, 0)
                    Dim datefinePP As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, Ilaterestrizionepp.Hour, Ilaterestrizionepp.Minute, 0)
                    ' Pulling the break end back 5 minutes lets an appointment start right when
                    ' the break ends. With a 13:00–14:00 break, 14:00–14:30 passes, because 13:55
                    ' is not at or after 14:00, while 13:55–14:30 is still refused.
                    datefinePP = DateAdd(DateInterval.Minute, -5, datefinePP)
                    If (((AppDateStart >= datastartPP) And (AppDateStart < datefinePP)) Or
                            ((nuovaFineAppuntamento > datastartPP) And (nuovaFineAppuntamento <= datefinePP)) Or
                            ((datastartPP >= AppDateStart) And (datastartPP < nuovaFineAppuntamento)) Or
                            ((datefinePP >= AppDateStart) And (datefinePP < nuovaFineAppuntamento))) Then
                        Return "Operatore in pausa pranzo"
                    End If
                End If
            End If
        End If
        'controllo pausa pranzo END

        Dim rws() As DataRow = _dtG.Select(stWhere) 'trova gli appuntamenti compatibili
        ' Only the main row of a group is compared (ID equals idApp). Its end is taken from
        ' Planner.ReturnFineApp over the whole day table, so hour blocks stored as separate rows
        ' are covered by their main appointment.
        For Each r In rws
            'se lo stesso gruppo, prendi solo il gruppo principale
            If r("ID").ToString = r("idApp").ToString Then
                ' Start hour comes from the row and start minute from its slot flags; the end
                ' "hh:mm" is cut from the text before the "-".
                Dim orastart As String = r("Ora")
                Dim minstart As Integer = Planner.BoolToMinInizio(r)
                Dim orastop As String = Planner.ReturnFineApp(r, _dtG, False).Split("-")(0).Split(":")(0)
                Dim minstop As String = Planner.ReturnFineApp(r, _dtG, False).Split("-")(0).Split(":")(1)

                Dim Datedastart As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, orastart, minstart, 0)
                Dim DatedaStop As Date = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, orastop, minstop, 0)

                ' Same four-way overlap test used for leave and lunch, applied to the stored
                ' appointment's interval.
                If (((AppDateStart >= Datedastart) And (AppDateStart < DatedaStop)) Or
                            ((nuovaFineAppuntamento > Datedastart) And (nuovaFineAppuntamento <= DatedaStop)) Or
                            ((Datedastart >= AppDateStart) And (Datedastart < nuovaFineAppuntamento)) Or
                            ((DatedaStop >= AppDateStart) And (DatedaStop < nuovaFineAppuntamento))) Then
                    'se questo è l appuntamento che dovrei ignorare

                    Dim bpotherid As Boolean = False
                    ' An appointment is skipped when its group ID is in bypassOtherID or its own
                    ' ID equals BypassThisID.
                    If Not IsNothing(bypassOtherID) Then
                        For Each idd In bypassOtherID
                            If idd = r("idApp") Then
                                bpotherid = True
                                Exit For
                            End If
                        Next
                    End If

                    If BypassThisID <> r("ID") And Not bpotherid Then
                        'comunque c'è una intersezione tra gruppi principali
                        Dim incasso As Boolean = False
                        Dim descrizioneProblema As String = ""
                        ' The reason follows a fixed priority: operator, then cabin, then machine,
                        ' then client. An overlap that matches none of these returns an empty
                        ' string, which callers treat as a problem because it differs from "Nessun
                        ' problema".
                        If idOp = r("Operatrice") Then
                            descrizioneProblema = My.Resources.createapp_54 'operatore già selezionato
                        ElseIf idCab > 0 And idCab = r("Cabina") Then
                            descrizioneProblema = My.Resources.createapp_55 'cabina già selezionata
                        ElseIf Macchinario = True And idTr = r("Trattamento") Then
                            descrizioneProblema = My.Resources.createapp_56 'macchinario già utilizzato
                        ElseIf idCl > 0 And idCl = r("Cliente") Then
                            descrizioneProblema = My.Resources.createapp_57 'cliente già selezionata
                            If LockPremium.AllowMultiApp And AllowMultiAppSetting = True Then
                                descrizioneProblema &= My.Resources.createapp_58
                                incasso = True
                            End If
                        End If

                        ' The first overlapping appointment ends the search; later ones are not
                        ' examined.
                        Return descrizioneProblema
                    End If
                End If
            End If
        Next

        Return "Nessun problema"

    End Function

    ''' <summary>
    ''' Grid counterpart of ControlloIntersezioneConAltriApp, comparing a row with the other rows of
    ''' DataGridView1 instead of stored appointments. It returns an empty string when nothing
    ''' clashes. It has no shift, leave or lunch checks; those were already done by the database
    ''' pass.
    ''' </summary>
    Friend Function ControlloIntersezioneConAltriAppInGrid(ByVal AppDateStart As DateTime, arrayApp() As Boolean, idOp As Integer, idTr As Integer, Macchinario As Boolean, trattamento2 As Trattamento, Optional idCab As Integer = 0, Optional idCl As Integer = 0, Optional BypassThisID As Integer = 0, Optional bypassOtherID As Collection = Nothing) As String

        ' Same slot walk and closing check as the database version, so an edited row that now runs
        ' past closing is flagged here too.
        Dim nuovaFineAppuntamento As DateTime = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, AppDateStart.Hour, AppDateStart.Minute, 0)

        'controllo che non vada oltre la chiusura
        Dim numMin As Integer = 0
        While arrayApp(numMin)
            nuovaFineAppuntamento = DateAdd(DateInterval.Minute, 5, nuovaFineAppuntamento)
            numMin += 1
        End While
        If nuovaFineAppuntamento.Hour > OrarioChiusura Then
            Return "Appuntamento oltre l'orario di chiusura"
        ElseIf nuovaFineAppuntamento.Hour = OrarioChiusura Then
            If nuovaFineAppuntamento.Minute > 0 Then
                Return "Appuntamento oltre l'orario di chiusura"
            End If
        End If
        'controllo che non vada oltre la chiusura end

        For Each r As DataGridViewRow In DataGridView1.Rows

            'carico dal row le date di incasso correnti
            Dim orastart As String = r.Cells("ora1").Value
            ' The row's raw values are converted as they are used; each row's interval is built on
            ' its own date.
            Dim minstart As Integer = r.Cells("min1").Value
            Dim orastop As String = r.Cells("ora2").Value
            Dim minstop As String = r.Cells("min2").Value
            Dim Param As DateTime = r.Cells("Data").Value
            Dim Datedastart As Date = New DateTime(Param.Year, Param.Month, Param.Day, orastart, minstart, 0)
            Dim DatedaStop As Date = New DateTime(Param.Year, Param.Month, Param.Day, orastop, minstop, 0)
            'carico dal row le date di incasso correnti end

            'controllo intersezionitra le date d ingresso e quelle di uscita correnti
            If (((AppDateStart >= Datedastart) And (AppDateStart < DatedaStop)) Or
                          ((nuovaFineAppuntamento > Datedastart) And (nuovaFineAppuntamento <= DatedaStop)) Or
                          ((Datedastart >= AppDateStart) And (Datedastart < nuovaFineAppuntamento)) Or
                          ((DatedaStop >= AppDateStart) And (DatedaStop < nuovaFineAppuntamento))) Then
                'se questo è l app che dovrei ignorare
                Dim bpotherid As Boolean = False
                ' Rows are matched by their day offset, since grid rows have no database ID.
                If Not IsNothing(bypassOtherID) Then
                    For Each idd In bypassOtherID
                        If idd = r.Cells("ID").Value Then
                            bpotherid = True
                            Exit For
                        End If
                    Next
                End If
                ' The caller passes its own row's offset here, so a row is never compared with
                ' itself.
                If BypassThisID <> r.Cells("ID").Value And Not bpotherid Then
                    'c'è una intersezione tra gruppi principali
                    Dim incasso As Boolean = False
                    Dim descrizioneProblema As String = ""
                    ' Machine and client are compared with the form's selections, which every row
                    ' shares. With a machine treatment, or a selected client, any other
                    ' overlapping row therefore clashes.
                    If idOp = r.Cells("op").Value Then
                        descrizioneProblema = My.Resources.createapp_54 'operatore già selezionato
                    ElseIf idCab > 0 And idCab = r.Cells("cab").Value Then
                        descrizioneProblema = My.Resources.createapp_55 'cabina già selezionata
                    ElseIf Macchinario = True And idTr = trattamentoComboBox.SelectedValue Then
                        descrizioneProblema = My.Resources.createapp_56 'macchinario già utilizzato
                    ElseIf idCl > 0 And idCl = clienteComboBox.SelectedValue Then
                        descrizioneProblema = My.Resources.createapp_57 'cliente già selezionata
                        If LockPremium.AllowMultiApp And AllowMultiAppSetting = True Then
                            descrizioneProblema &= My.Resources.createapp_58 'possibilità di creare appuntamento aggiunto ad altro incasso
                            incasso = True
                        End If
                    End If

                    ' The first overlapping row decides the result, as in the database version.
                    Return descrizioneProblema
                End If
            End If
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Routes button clicks in the preview. The cabin and operator dialogs receive the row index,
    ''' and the date dialog also receives this form and the row's current date and times.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.Columns.Item("changeCabina").Index = e.ColumnIndex Then
            cambiaCabina.indexRow = e.RowIndex
            cambiaCabina.ShowDialog()
        ElseIf DataGridView1.Columns.Item("changeOperatore").Index = e.ColumnIndex Then
            cambiaOperatore.indexRow = e.RowIndex
            cambiaOperatore.ShowDialog()
        ElseIf DataGridView1.Columns.Item("changeData").Index = e.ColumnIndex Then
            ' A new date dialog is created for each click and given this form as its parent, with
            ' the row's values filled in.
            Dim ff = New cambiaData
            With ff
                .formPadre = Me
                .DateTimePicker1.Value = DataGridView1.Item("Data", e.RowIndex).Value
                .Ora1UpDown.Value = DataGridView1.Item("ora1", e.RowIndex).Value
                .Ora2UpDown.Value = DataGridView1.Item("ora2", e.RowIndex).Value
                .Min1UpDown.Value = DataGridView1.Item("min1", e.RowIndex).Value
                .Min2UpDown.Value = DataGridView1.Item("min2", e.RowIndex).Value
                .indexRow = e.RowIndex
                .ShowDialog()
            End With
        ElseIf DataGridView1.Columns.Item("elimina").Index = e.ColumnIndex Then
            ' Deleting through the bound DataRowView removes the row from the underlying table, so
            ' later loops and insertions no longer see it.
            CType(DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView).Delete()

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Grid2 in view mode whenever the client, treatment or promotion changes.
    ''' </summary>
    Private Sub RefreshGrid() Handles promoComboBox.SelectedIndexChanged, trattamentoComboBox.SelectedIndexChanged, clienteComboBox.SelectedIndexChanged
        PreparaGrid(Grid2, True)
    End Sub

    ''' <summary>
    ''' Lists the client's open purchases for the selected treatment in the given grid, with a tick
    ''' box, a label, hidden AcqTr and purchase IDs and a details button. In view mode all rows are
    ''' ticked; otherwise only the first whose AcqTr ID is not in DaEvitare.
    ''' </summary>
    Private Sub PreparaGrid(ByVal Grid1 As SourceGrid.Grid, vista As Boolean, Optional ByVal DaEvitare As Collection = Nothing)


        ' Without a client there is nothing to list, so the grid is emptied.
        If clienteComboBox.SelectedIndex <= 0 Then
            Grid1.Columns.Clear()
            Exit Sub
        End If


        Dim denunciaRegalo As Boolean = True
        ' With the gifts module on, a free gift for this client and treatment takes priority over
        ' any purchase. The grid then stays empty, and the gift's IDs are kept for
        ' InsButton_Funzione.
        If LockPremium.moduloRegali Then

            Dim dtreg As DataTable = New regalo().returnDtLiberoClienteTratt(clienteComboBox.SelectedValue, trattamentoComboBox.SelectedValue)
            If dtreg.Rows.Count > 0 Then
                denunciaRegalo = False
                idDaVAl = dtreg.Rows(0)("ID")
                idAcqDaValidare = dtreg.Rows(0)("idAcq")
                Dim clie As New Cliente
                Dim row = dtreg.Rows(0)
                clie.CaricaDati(row("idRegala"))
                ' A gift covers the appointment, so the insert-and-collect path is flagged off.
                ShowInsEInc = False
            Else
                idDaVAl = 0
                idAcqDaValidare = 0
                ShowInsEInc = True
            End If
        End If



        ' Rows of the client's purchases; only those for the selected treatment are listed below.
        Dim dt = New AcqTr().ReturnDtDatoCliente(clienteComboBox.SelectedValue, True, False, "")
        If IsNothing(trattamentoComboBox.SelectedValue) Then
            Exit Sub
        End If

        Dim workercolumn As New SourceGrid.Cells.Controllers.Button

        ' Filters by treatment ID; row 0 of the grid is the header, so data row i shows str(i -
        ' 1).
        Dim str() As DataRow = dt.Select("idTr=" & trattamentoComboBox.SelectedValue)

        If str.Length > 0 And denunciaRegalo Then

            ' One header row plus one row per purchase, and five columns; columns 2 to 4 are
            ' hidden right after.
            Grid1.Redim(str.Length + 1, 5)
            Grid1(0, 0) = New SourceGrid.Cells.ColumnHeader("")

            Grid1(0, 1) = New SourceGrid.Cells.ColumnHeader("Incasso da associare")
            Grid1(0, 2) = New SourceGrid.Cells.ColumnHeader("id")
            Grid1(0, 3) = New SourceGrid.Cells.ColumnHeader("idAcq")
            Grid1(0, 4) = New SourceGrid.Cells.ColumnHeader("")

            Grid1.Columns.Item(2).Visible = False
            Grid1.Columns.Item(3).Visible = False
            Grid1.Columns.Item(4).Visible = False

            Dim trovato As Boolean = False

            For i As Integer = 1 To str.Length
                Grid1(i, 0) = New SourceGrid.Cells.CheckBox
                Grid1(i, 0).Controller.AddController(workercolumn)

                ' The purchase date is shown when the purchase is found in the cached table;
                ' otherwise the label holds only the text and the number.
                If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
                Dim selacq() As DataRow = _DtAcqPublic.Select("ID='" & str(i - 1)("ID_Acq") & "'")
                Dim DataTestoCompleta As String = My.Resources.Resources.createapp_35 & " " & str(i - 1)("ID_Acq")
                If selacq.Length > 0 Then
                    DataTestoCompleta &= " del " & CType(selacq(0)("Data"), Date).ToShortDateString
                End If
                Grid1(i, 1) = New SourceGrid.Cells.Cell(DataTestoCompleta)
                Grid1(i, 2) = New SourceGrid.Cells.Cell(str(i - 1)("ID"))
                Grid1(i, 3) = New SourceGrid.Cells.Cell(str(i - 1)("ID_Acq"))

                Grid1(i, 4) = New SourceGrid.Cells.Button("Dettagli")
                Dim ff = New SourceGrid.Cells.Controllers.Button
                Grid1(i, 4).AddController(ff)

                ' In view mode every listed purchase starts ticked, which is what
                ' controlloPulsanteIncassaVisible counts on Grid2.
                If vista Then
                    Grid1(i, 0).Value = True
                Else
                    ' Non-view mode ticks just one row, the first not excluded, so
                    ' InsButton_Funzione links each appointment to at most one purchase.
                    If Not trovato And StampaAppuntamenti.IsInCollection(DaEvitare, Grid1(i, 2).Value.ToString) = False Then
                        Grid1(i, 0).Value = True
                        trovato = True
                    End If

                End If

            Next
            Grid1.Columns.Item(0).MaximalWidth = 35
            Grid1.Columns.Item(4).MaximalWidth = 60
            Grid1.Columns.Item(1).MinimalWidth = 120
            Grid1.Columns.AutoSizeView()
        Else
            ' With no matching purchase, or when a gift applies, the rows are cleared and the
            ' headers kept.
            Grid1.Rows.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Saves one appointment of the series. It rechecks the slot against the database, inserts the
    ''' main record, then links it to a gift, a ticked purchase in Grid1, or a new provisional
    ''' purchase, and adds one hidden record for each further hour. With inseinc it goes on to
    ''' collecting payment and closes the form.
    ''' </summary>
    Friend Sub InsButton_Funzione(dataApp As Date, ora1 As Integer, min1 As Integer, ora2 As Integer, min2 As Integer, idOp As Integer, idCab As Integer, Optional inseinc As Boolean = False)
        Dim tr As New Trattamento
        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        ' Loads the treatment from the cache; the selected treatment is the same for all rows.
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        Dim dataorariostartModified As Date = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, ora1, min1, 0)
        Dim dataorariostopModified As Date = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, ora2, min2, 0)
        ' Duration in minutes between the row's start and end, turned into 5-minute slot flags
        ' below as in CheckGiorno.
        Dim min As Integer = DateDiff(DateInterval.Minute, dataorariostartModified, dataorariostopModified)
        Dim minTrattamentoArr(288) As Boolean
        Dim numMin As Integer = 0
        While min > 0
            minTrattamentoArr(numMin) = True
            min -= 5
            numMin += 1
        End While

        ' Reads the stored appointments of that day at this moment, so rows already saved earlier
        ' in the same run are included.
        Dim _dtG As DataTable = Appuntamento.DataTableDay(dataorariostartModified.Date, "")
        Dim strCheck As String = ControlloIntersezioneConAltriApp(dataorariostartModified, minTrattamentoArr, idOp, tr.ID, tr.AssMacc, _dtG, tr, idCab, clienteComboBox.SelectedValue)
        ' The slot is rechecked against the database because earlier rows of the same batch were
        ' saved after the grid was built. A slot that now clashes is skipped and its problem shown.
        If Not strCheck = "Nessun problema" Then
            MsgBox(dataorariostartModified.ToString & ": " & strCheck, 48)
            Exit Sub
        End If

        Dim DaEvitare As New Collection
        Dim numPezziEliminati As Decimal = numMin / 12
        If Fix(numPezziEliminati) < numPezziEliminati Then numPezziEliminati = Fix(numPezziEliminati) + 1
        ' Only the IDs are set on the client and operator objects passed to the appointment.
        Dim cliente As New Cliente With {.ID = clienteComboBox.SelectedValue}

        Dim op As New Utente With {.ID = idOp}

        Dim app As New Appuntamento(Now, cliente, tr, dataApp, "", ora1, CentroUtente, op, UtenteLoggato, False, 0, New Cabina With {.ID = idCab}, False, 0)
        ' When the availability check fails, nothing is saved and no message is shown.
        If app.ControllaDisponibilitàAppuntamento() Then

            'questo serve perchè in questa route i minuti del primo sono stati messi in minTrattamentoArr(), ad ogni variazioe di orario o creazione nuova app principale si deve prendere il riferimento da lì
            Dim disponibilita() As Boolean = New Boolean(288) {}
            ' Gets the start minute's slot position from UtilityPlanner.MinInizioToNofBool and
            ' uses it one-based. The treatment's flags are copied from there into a layout where
            ' each block of 12 entries stands for one hour starting at ora1.
            Dim idxdi As Integer = CInt(UtilityPlanner.MinInizioToNofBool(min1.ToString("00")))
            Dim idxmin As Integer = 0
            While minTrattamentoArr(idxmin)
                disponibilita(idxdi - 1) = True
                idxdi += 1
                idxmin += 1
            End While

            ' The first 12 entries give the main appointment's minute flags for the starting hour.
            app = UtilityPlanner.SetMinToApp(disponibilita, app, 0)
            'se non cosegue il trattamento determino
            If app.Min1 = False And app.Min2 = False And app.Min3 = False And app.Min4 = False And app.Min5 = False And app.Min6 = False And app.Min7 = False And app.Min8 = False And app.Min9 = False And app.Min10 = False And app.Min11 = False And app.Min12 = False Then
                MsgBox(My.Resources.createapp_22, 16)
                Exit Sub
            End If

            'se cè una promozione applicata
            If promoComboBox.SelectedIndex >= 0 Then
                ' The placeholder at index 0 has value 0, so choosing it stores no promotion. -1
                ' (nothing selected) also gives 0.
                app.idPromo = promoComboBox.SelectedValue
            Else
                app.idPromo = 0
            End If

            ' The new ID is read right after the insert. SetIDApp makes the record the main one of
            ' its group, which ControlloIntersezioneConAltriApp relies on.
            app.InserisciAppuntamento(True)

            Dim idtempinserito As Integer = RecuparaIdentity("Appuntamento")

            app.SetIDApp(idtempinserito, True)


            'se l'acquisto da validare non è nullo
            If tr.Super Then
                ' Treatments flagged Super are saved hidden and are not linked to any purchase
                ' here.
                app.ID = idtempinserito
                app.HideApp(True, app.ID)
            ElseIf LockPremium.moduloRegali And idAcqDaValidare > 0 Then
                ' Gift path: the appointment is hidden, the gift's purchase is marked SoloPN and
                ' saved, the appointment takes that purchase and its gifted reference, and the
                ' gift is marked as used by this appointment.
                app.ID = idtempinserito
                app.HideApp(True, app.ID)


                Dim PrezzoModified As Decimal = Math.Round(tr.Prezzo * (ModuloImpostazioni.PercIVA / 100), 3)
                Dim acquistoIndirizzato = New Acq
                acquistoIndirizzato.LoadFromID(idAcqDaValidare)
                acquistoIndirizzato.SoloPN = True
                acquistoIndirizzato.Update(idAcqDaValidare, True)

                app.idRegalato = acquistoIndirizzato.idRegalato
                app.ID_Acq = idAcqDaValidare
                app.ID = idtempinserito
                app.ModificaAppuntamento(app.ID, True)

                Dim reg As New regalo
                reg.validaRegalo(idtempinserito, idDaVAl)
            Else

                'cerco se c'è nella grid qualche incasso valido spuntato
                Dim idProformaRegalo As Integer = 0
                Dim idApp As Integer = 0
                ' Reads the form-level Grid1, which the caller filled in non-view mode. Column 2
                ' holds the AcqTr ID and column 3 the purchase ID of the first ticked row.
                For i As Integer = 1 To Grid1.Rows.Count - 1
                    If Grid1(i, 0).Value = True Then
                        idProformaRegalo = CInt(Grid1(i, 2).Value)
                        idApp = CInt(Grid1(i, 3).Value)
                        Exit For
                    End If
                Next

                ' A ticked purchase exists: its AcqTr line is pointed at the new appointment, and
                ' the appointment becomes final with that purchase.
                If idProformaRegalo > 0 Then
                    'c'è un appuntamento da collegare
                    Dim acqtrRiferimento As New AcqTr
                    ' The cached AcqTr table is loaded if needed. An ID missing from it leaves
                    ' acqtrRiferimento empty before the edit.
                    If IsNothing(_dtAcqTrPublic) Then _dtAcqTrPublic = New AcqTr().ReturnDt("main")
                    Dim selrowApp() As DataRow = _dtAcqTrPublic.Select("ID=" & idProformaRegalo)
                    If selrowApp.Length > 0 Then
                        acqtrRiferimento.CaricaDati(selrowApp(0), True)
                    End If

                    acqtrRiferimento.AppuntamentoCollegato = New Appuntamento() With {.ID = idtempinserito}
                    acqtrRiferimento.edit(acqtrRiferimento.ID, True)

                    DaEvitare.Add(acqtrRiferimento.AppuntamentoCollegato.ID)

                    app.Provvisorio = False
                    app.ID_Acq = idApp
                    app.ID = idtempinserito
                    app.ModificaAppuntamento(app.ID, True)

                Else
                    'crea proforma errata se c'è promo
                    Dim pr As New Acq(Today.Date, tr.Prezzo, 0, 0, False, cliente, "Contanti", "", ModuloImpostazioni.PercIVA, 0, False, False, False, "", "", 0, 0)
                    ' No purchase to link: a provisional purchase is created at the treatment's
                    ' price. A promotion with a positive price replaces the total.
                    pr.Provvisorio = True
                    If app.idPromo > 0 Then
                        Dim ProvaPromieclasse As New Promo
                        ProvaPromieclasse.CaricaDati(app.idPromo)
                        If ProvaPromieclasse.Prezzo > 0 Then
                            pr.Totale = ProvaPromieclasse.Prezzo
                        End If
                    End If
                    pr.AddToDb(False)

                    ' The purchase line refers to the purchase just added through the latest "Acq"
                    ' identity, so the two calls must stay in this order, with no other purchase
                    ' inserted between them.
                    Dim prAcq As New Acquisto(tr.ID, Today.Date, New Promo With {.ID = 0}, False, RecuparaIdentity("Acq"), tr.Prezzo, 0)
                    prAcq.AddToDb(True)
                    ' The appointment reads the same latest identity, so it is tied to the
                    ' provisional purchase created above.
                    app.Provvisorio = True
                    app.ID_Acq = RecuparaIdentity("Acq")
                    app.ID = idtempinserito
                    app.ModificaAppuntamento(app.ID, True)
                End If

            End If


            'ciclo nei blocchi di appuntamenti
            Dim conto As Integer = 1
            ' One more hour block exists while the first flag of the next 12-entry block is set.
            ' For example, if the treatment's slots reach into entry 12, a hidden record is added
            ' at ora1 + 1 with minute flags from offset 12.
            While disponibilita(12 * conto)
                ' Hidden blocks take the hour ora1 + conto and are attached to the main record;
                ' they share its purchase and are stored as provisional.
                Dim appnonprincipale As New Appuntamento(Now, cliente, tr, dataApp, "", ora1 + conto, CentroUtente, op, UtenteLoggato, False, 0, New Cabina With {.ID = idCab}, False, 0)
                appnonprincipale = UtilityPlanner.SetMinToApp(disponibilita, appnonprincipale, 12 * conto)

                appnonprincipale.InserisciAppuntamentoHide(idtempinserito, True)
                appnonprincipale.Provvisorio = True
                appnonprincipale.ID_Acq = app.ID_Acq
                appnonprincipale.ModificaAppuntamento(RecuparaIdentity("Appuntamento"), True)
                conto = conto + 1
                idxdi += 12
            End While

            ' The shared appointment and purchase caches are dropped so that later reads,
            ' including PreparaGrid on the next row, load them again.
            dtPublic._dtAppPublic = Nothing
            dtPublic._DtAcqPublic = Nothing
            dtPublic._DtAcquistiPublic = Nothing
            dtPublic._dtAcqTrPublic = Nothing

            ' Collect-now path. With more than one pending sale for the client, the merge screen
            ' opens, starting from this appointment; otherwise payment starts directly on this
            ' appointment's purchase. The form then closes.
            If inseinc Then
                Dim datagridvendita As New DataGridView
                datagridvendita = CreateApp.VisualizzaVenditeFaster(clienteComboBox.SelectedValue, True, Nothing)
                Dim dtvend As DataTable = datagridvendita.DataSource
                If dtvend.Rows.Count > 1 Then

                    NuovaFattura.idDiPartenzaImmediata = idtempinserito
                    CreateApp.AccorpaAcquisto(clienteComboBox.SelectedValue, datagridvendita)

                Else
                    CreateApp.ProcediAllIncasso(app.ID_Acq, idtempinserito, app.Trattamento.ID, False)
                End If
                Me.Close()
            Else

            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Inserts every preview row with no payment step. It stops at the first row whose Problema is
    ''' not "Nessun problema", before anything is written.
    ''' </summary>
    Private Sub inserisciButton_Click(sender As Object, e As EventArgs) Handles inserisciButton.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Attenzione: non ci sono appuntamenti da inserire", 48)
            Exit Sub
        End If

        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not r.Cells("Problema").Value = "Nessun problema" Then
                MsgBox("Attenzione: sono stati rilevati problemi negli appuntamenti, controlla la griglia!", 48)
                Exit Sub
            End If
        Next

        Me.Cursor = Cursors.WaitCursor

        Dim tr As New Trattamento
        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        Dim dataOrarioStartPrimo As Date = DateTimePicker1.Value.Date
        Dim dateorariostartprimo As Date = New DateTime(dataOrarioStartPrimo.Year, dataOrarioStartPrimo.Month, dataOrarioStartPrimo.Day, Ora1UpDown.Value, Min1UpDown.Value, 0)
        Dim dateOrarioFinePrimo As Date = DateAdd(DateInterval.Minute, tr.Durata, dateorariostartprimo)
        ' The form's end spinners are reset from the treatment's duration; each row still passes
        ' its own stored times.
        Ora2UpDown.Value = dateOrarioFinePrimo.Hour
        Min2UpDown.Value = dateOrarioFinePrimo.Minute


        ' The AcqTr IDs of purchases left unticked in Grid2 are collected, so they are never
        ' chosen for linking.
        Dim DaEvitare As New Collection
        For i = 1 To Grid2.Rows.Count - 1
            If Grid2.Item(i, 0).Value = False Then
                DaEvitare.Add(Grid2.Item(i, 2).Value)
            End If
        Next
        ' Fills the working Grid1 with one ticked purchase for the first row.
        PreparaGrid(Grid1, False, DaEvitare)

        For Each r As DataGridViewRow In DataGridView1.Rows
            InsButton_Funzione(r.Cells("Data").Value, r.Cells("ora1").Value, r.Cells("min1").Value, r.Cells("ora2").Value, r.Cells("min2").Value, r.Cells("op").Value, r.Cells("cab").Value)
            ' Rebuilt after each insertion, so the next row chooses from freshly read purchase
            ' data.
            PreparaGrid(Grid1, False, DaEvitare)

        Next
        Me.Cursor = Cursors.Default
        MsgBox("Operazione effettuata con successo!", 48 + 16)
        ' If the planner is open, its day view is refreshed so the new appointments appear.
        If VerificaFormAperto("Planner") Then
            Planner.MonthCalendar1_DateChanged()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as inserting, but the last row also starts payment. Purchases ticked in Grid2 decide
    ''' first whether payment is allowed at all.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles insEincButton.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("Attenzione: non ci sono appuntamenti da inserire", 48)
            Exit Sub
        End If

        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not r.Cells("Problema").Value = "Nessun problema" Then
                MsgBox("Attenzione: sono stati rilevati problemi negli appuntamenti, controlla la griglia!", 48)
                Exit Sub
            End If
        Next


        ' "coperto" means the open purchases already cover every row, so there is nothing new to
        ' collect and the action is refused. "parziale" asks for confirmation before going on.
        Dim esitoIncassi As String = controlloPulsanteIncassaVisible()
        If esitoIncassi = "coperto" Then
            MsgBox("Attenzione: non è possibile incassare questi appuntamenti in quanto risultano già aperti incassi compatibili all'acquisto.", 48)
            Exit Sub
        ElseIf esitoIncassi = "parziale" Then
            Dim tc As Object = MsgBox("Attenzione: gli incassi visbili in alto a destra non sono sufficienti a coprire gli appuntamenti presi, procedendo con registra incasso saranno visibili in riga solo i trattamenti (o la promo) non coperti dagli incassi,procedere comunque?", 32 + 4)
            ' MsgBox with the Yes/No buttons returns vbYes only when the user confirms; any other
            ' answer cancels before anything is written.
            If tc <> vbYes Then
                Exit Sub
            End If
        End If


        Me.Cursor = Cursors.WaitCursor

        Dim tr As New Trattamento
        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If
        Dim selrows() As DataRow = _DtTrattPublic.Select("ID=" & trattamentoComboBox.SelectedValue)
        If selrows.Length > 0 Then
            tr.CaricaDati(selrows(0), True)
        End If

        Dim dataOrarioStartPrimo As Date = DateTimePicker1.Value.Date
        Dim dateorariostartprimo As Date = New DateTime(dataOrarioStartPrimo.Year, dataOrarioStartPrimo.Month, dataOrarioStartPrimo.Day, Ora1UpDown.Value, Min1UpDown.Value, 0)
        Dim dateOrarioFinePrimo As Date = DateAdd(DateInterval.Minute, tr.Durata, dateorariostartprimo)
        Ora2UpDown.Value = dateOrarioFinePrimo.Hour
        Min2UpDown.Value = dateOrarioFinePrimo.Minute


        Dim DaEvitare As New Collection
        For i = 1 To Grid2.Rows.Count - 1
            If Grid2.Item(i, 0).Value = False Then
                DaEvitare.Add(Grid2.Item(i, 2).Value)
            End If
        Next
        PreparaGrid(Grid1, False, DaEvitare)


        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Only the last row is inserted with inseinc set, so payment starts once, after every
            ' appointment is saved. That call closes the form itself.
            If r.Index = DataGridView1.RowCount - 1 Then
                InsButton_Funzione(r.Cells("Data").Value, r.Cells("ora1").Value, r.Cells("min1").Value, r.Cells("ora2").Value, r.Cells("min2").Value, r.Cells("op").Value, r.Cells("cab").Value, True)
            Else
                InsButton_Funzione(r.Cells("Data").Value, r.Cells("ora1").Value, r.Cells("min1").Value, r.Cells("ora2").Value, r.Cells("min2").Value, r.Cells("op").Value, r.Cells("cab").Value)
                ' Earlier rows rebuild the working purchase grid after each insertion, as in the
                ' plain insert, so the next row picks its own purchase.
                PreparaGrid(Grid1, False, DaEvitare)
            End If
        Next
        Me.Cursor = Cursors.Default
        If VerificaFormAperto("Planner") Then
            Planner.MonthCalendar1_DateChanged()
        End If
        Me.Close()
    End Sub
End Class
