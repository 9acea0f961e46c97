' Handles clicks on the "+" button cells of the planner grid and rebuilds those cells after
' filtering. A click either moves the appointment held in AppuntamentoDaSpostare to the clicked
' slot or opens the CreateApp form prefilled for that slot. Both paths read the grid by position:
' the cell left of the button holds a time range such as "09:30-10:00", and row 0 of the column
' right of it holds the operator or cabin value used as the target. Moves go through
' SpostaAppImmediato and read appointments from the shared cache dtPublic._dtAppPublic when it is
' loaded, else from a fresh query. With Option Compare Text, string comparisons in this file
' ignore case.
Option Compare Text
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Cells.Editors
Imports SourceGrid.Cells.Views
Imports SourceGrid.Selection

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler wired to every "+" button by ResetFilteredCells; it works out the move or create
    ''' action from the grid position that is active when the button fires.
    ''' </summary>
    Friend Sub CellButton_Click()
        ' While CreateApp is open, a second click only brings it forward and reselects the cell
        ' stored in CreateApp.Param, so one slot is being edited at a time.
        If VerificaFormAperto("CreateApp") Then
            CreateApp.BringToFront()
            Grid1.Selection.SelectCell(New Position(CreateApp.Param.rowIndex, CreateApp.Param.columnIndex), True)
            Exit Sub
        End If
        ' A DarkRed time cell accepts a click only during a move, and only for the appointment
        ' whose ID sits in the cell right of the button. Any other case shows planner_24 and
        ' stops.
        If Grid1(Grid1.Selection.ActivePosition.Row, Grid1.Selection.ActivePosition.Column - 1).View.BackColor = System.Drawing.Color.DarkRed Then
            If IsNothing(AppuntamentoDaSpostare) Then
                MsgBox(My.Resources.planner_24, MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf AppuntamentoDaSpostare.ID <> Grid1(Grid1.Selection.ActivePosition.Row, Grid1.Selection.ActivePosition.Column + 1).Value Then
                MsgBox(My.Resources.planner_24, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Move mode needs both a treatment filter above zero and a pending appointment; otherwise
        ' control falls to the create branch at the bottom.
        If TrattamentoCombo.SelectedValue > 0 AndAlso Not IsNothing(AppuntamentoDaSpostare) Then
            Dim ris = MsgBox(My.Resources.planner_25 & " " & AppuntamentoDaSpostare.Cliente.Nome & " " & AppuntamentoDaSpostare.Cliente.Cognome & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If ris <> MsgBoxResult.Yes Then Exit Sub
            Dim currentDay As Date = DateTimePicker1.Value.Date
            ' The start is taken from the text before the dash. For "09:30-10:00", Ora is 9 and
            ' Min is 30.
            Dim orario As String = Grid1(Grid1.Selection.ActivePosition.Row, Grid1.Selection.ActivePosition.Column - 1).Value
            Dim Ora As Integer = orario.Split("-")(0).Split(":")(0)
            Dim Min As Integer = orario.Split("-")(0).Split(":")(1)
            Dim Trattamento As New Trattamento
            Trattamento.CaricaDati(AppuntamentoDaSpostare.Trattamento.ID)
            ' Row 0 of the column right of the button holds the target operator or cabin, passed
            ' on as the cabin argument of each move.
            Dim selectedCabIndex As String = Grid1(0, Grid1.Selection.ActivePosition.Column + 1).Value
            ' dt lists the day the appointment is moved from, not the day shown in
            ' DateTimePicker1. Durations are measured against that day.
            Dim dt As DataTable = Appuntamento.DataTableDay(AppuntamentoDaSpostare.Data.Date, "")
            Dim enDt As Date
            ' Contiguous mode moves a whole ordered group back to back from the clicked time,
            ' keeping each member's own length.
            If LockPremium.moduloSpostaAppContigui AndAlso Not IsNothing(dtAppuntamentiContiguiOrdinati) Then

                ' Running offset in minutes from the clicked time. It grows by each moved
                ' appointment's length, so the next one starts where the previous one ends.
                Dim dynamicMin As Integer = 0
                Dim nOra As Integer = 0
                Dim nMin As Integer = 0

                Try


                    For Each row As DataRow In dtAppuntamentiContiguiOrdinati.Rows
                        Dim newApp As New Appuntamento
                        newApp.CaricaDati(row)
                        Dim rows As DataRow()
                        ' The shared cache is used when loaded, otherwise a single appointment is
                        ' queried by ID.
                        If IsNothing(dtPublic._dtAppPublic) Then
                            rows = New Appuntamento().AppuntamentiDT("AND ID='" & newApp.ID & "'").Select()
                        Else
                            rows = dtPublic._dtAppPublic.Select("ID='" & newApp.ID & "'")
                        End If
                        If rows.Length > 0 Then
                            ' Length is the minutes from the appointment's start (Ora plus
                            ' BoolToMinInizio) to the time before the first dash in
                            ' ReturnFineApp's result.
                            Dim nOrario As String = ReturnFineApp(rows(0), dt, True)
                            Dim dtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, nOrario.Split("-")(0).Split(":")(0), nOrario.Split("-")(0).Split(":")(1), 0)
                            Dim appDtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, newApp.Ora, BoolToMinInizio(rows(0)), 0)
                            Dim Diff As Integer = DateDiff(DateInterval.Minute, appDtStart, dtStart)
                            Dim cDt As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                            ' Worked case: clicking 09:30 with lengths 30 and 45 places the first
                            ' at 09:30-10:00. dynamicMin becomes 30, so the second goes to
                            ' 10:00-10:45.
                            cDt = DateAdd(DateInterval.Minute, dynamicMin, cDt)
                            dynamicMin += Diff
                            enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, cDt.Hour, cDt.Minute, 0)
                            enDt = DateAdd(DateInterval.Minute, Diff, enDt)
                            nOra = cDt.Hour
                            nMin = cDt.Minute
                        Else
                            ' Without a stored row, the length falls back to the moved
                            ' appointment's treatment duration, counted from the clicked time.
                            enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                            enDt = DateAdd(DateInterval.Minute, Trattamento.Durata, enDt)
                            nOra = Ora
                            nMin = Min
                        End If
                        SpostaAppImmediato(newApp, currentDay.Year, currentDay.Month, currentDay.Day, nOra, nMin, enDt.Hour, enDt.Minute, currentDay, selectedCabIndex, 0)
                    Next
                Catch ex As Exception
                    MsgBox("Attenzione: si è verificato un errore nello spostamento dell'appuntamento, chiudere il planner e riprovare. EX:" & vbNewLine & ex.Message, MessageBoxButtons.OK)
                Finally
                    ' The group is cleared in Finally, so the next click does not replay it, even
                    ' after an error.
                    dtAppuntamentiContiguiOrdinati = Nothing
                End Try

            Else
                Dim rows As DataRow()
                If IsNothing(dtPublic._dtAppPublic) Then
                    rows = New Appuntamento().AppuntamentiDT("AND ID='" & AppuntamentoDaSpostare.ID & "'").Select()
                Else
                    rows = dtPublic._dtAppPublic.Select("ID='" & AppuntamentoDaSpostare.ID & "'")
                End If

                Dim dtMacch As DataTable = Nothing
                Dim dtMacc As DataTable = Nothing
                ' Machine tables are loaded only when the machines module is licensed. Otherwise
                ' dtMacch stays Nothing for the check below.
                If LockPremium.moduloPlusMacchinari Then
                    dtMacc = New plusMacchinari().returnDTOrderByMin(Trattamento.ID, Trattamento.idMacc)
                    dtMacch = New Macchinario().ReturnDT
                End If

                ' Treatments tied to a special machine move as a group sharing idAppMacc, spread
                ' over the machine's time intervals.
                If LockPremium.moduloPlusMacchinari AndAlso Trattamento.VerificaCollegamentoAMacchinarioSpeciale(Trattamento, dtMacch) Then
                    Dim clickOnAppFromidApp As Boolean = False
                    ' collIDByp collects the idApp values of the day's group members. It is set to
                    ' Nothing when there are none.
                    If LockPremium.moduloPlusMacchinari AndAlso AppuntamentoDaSpostare.idAppMacc > 0 Then
                        Dim idRows = dt.Select("idAppMacc='" & AppuntamentoDaSpostare.idAppMacc & "'")
                        If idRows.Length > 0 Then collIDByp = New Collection Else collIDByp = Nothing
                        For Each roww In idRows
                            collIDByp.Add(roww("idApp"))
                        Next
                        clickOnAppFromidApp = True
                    End If
                    ' The cache is filled with all appointments here, because the group lookup
                    ' below filters on idAppMacc across it.
                    If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                    Dim rows2 As DataRow() = dtPublic._dtAppPublic.Select("idAppMacc='" & AppuntamentoDaSpostare.idAppMacc & "'", "ID ASC")

                    Dim currentDayAndTimeStart As Date = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                    Dim dtMacc2 As DataTable = New Macchinario().ReturnDTConIntervalliMacchinario(currentDayAndTimeStart, Trattamento.ID, Trattamento.idMacc, dtMacc)
                    Dim idOp As Integer = AppuntamentoDaSpostare.Operatrice.ID
                    Dim IDMaccSpecial As Integer = 0
                    ' The old group id is kept before any move, so both the old and new group
                    ' members can be collected afterwards.
                    Dim osImage As Integer = AppuntamentoDaSpostare.idAppMacc
                    Dim idxImage As Integer = 0

                    ' The first pass moves only group leaders (ID equal to idApp) that belong to
                    ' the same operator as the moved appointment.
                    For Each row As DataRow In rows2
                        If row("ID") <> row("idApp") Then Continue For
                        If row("Operatrice") <> idOp Then Continue For
                        Dim nApp As New Appuntamento
                        nApp.CaricaDati(row("ID"))
                        ' Each leader takes the next interval row of dtMacc2 in ID order, so
                        ' dtMacc2 has to hold at least one row per leader matched here.
                        Dim newStartTime As Date = dtMacc2.Rows(idxImage)("inizio")
                        Dim newEndTime As Date = dtMacc2.Rows(idxImage)("fine")
                        SpostaAppImmediato(nApp, newStartTime.Year, newStartTime.Month, newStartTime.Day, newStartTime.Hour, newStartTime.Minute, newEndTime.Hour, newEndTime.Minute, newStartTime, selectedCabIndex, IDMaccSpecial)
                        ' The first move runs with IDMaccSpecial 0. The idAppMacc it then reports
                        ' becomes the group id passed to every later move in both loops.
                        If IDMaccSpecial = 0 Then
                            IDMaccSpecial = nApp.idAppMacc
                            nApp.SetIDMaccSpecial(IDMaccSpecial, IDMaccSpecial)
                        End If
                        idxImage += 1
                    Next

                    ' After the moves, the day is reloaded and collIDByp rebuilt from rows
                    ' carrying either the new or the old group id.
                    If LockPremium.moduloPlusMacchinari And clickOnAppFromidApp Then
                        dt = Appuntamento.DataTableDay(currentDay, "")
                        Dim idRows = dt.Select("idAppMacc='" & IDMaccSpecial & "' OR idAppMacc = '" & osImage & "'")
                        If idRows.Length > 0 Then collIDByp = New Collection Else collIDByp = Nothing
                        For Each roww In idRows
                            collIDByp.Add(roww("idApp"))
                        Next
                    End If

                    Dim pOra As Integer = 0
                    Dim pMin As Integer = 0

                    ' The second pass moves leaders of other operators to the clicked time, each
                    ' keeping its own operator as the target column.
                    For Each row As DataRow In rows2
                        If row("ID") <> row("idApp") Then Continue For
                        If row("Operatrice") = idOp Then Continue For
                        Dim newApp As New Appuntamento
                        If IsNothing(dtPublic._dtAppPublic) Then
                            rows = New Appuntamento().AppuntamentiDT(" AND ID='" & row("ID") & "' ").Select()
                        Else
                            rows = dtPublic._dtAppPublic.Select("ID='" & row("ID") & "'")
                        End If
                        If rows.Length > 0 Then
                            newApp.CaricaDati(rows(0))
                            Dim nOrario As String = ReturnFineApp(rows(0), dtPublic._dtAppPublic, True)
                            Dim dtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, nOrario.Split("-")(0).Split(":")(0), nOrario.Split("-")(0).Split(":")(1), 0)
                            Dim appDtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, newApp.Ora, BoolToMinInizio(rows(0)), 0)
                            Dim Diff As Integer = DateDiff(DateInterval.Minute, appDtStart, dtStart)

                            Dim cDt As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                            enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, cDt.Hour, cDt.Minute, 0)
                            enDt = DateAdd(DateInterval.Minute, Diff, enDt)
                            pOra = cDt.Hour
                            pMin = cDt.Minute
                        Else
                            enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                            enDt = DateAdd(DateInterval.Minute, Trattamento.Durata, enDt)
                        End If
                        ' pOra and pMin are set only when the row is found in the cache or query.
                        ' Otherwise they keep their previous values, starting from 0.
                        SpostaAppImmediato(newApp, currentDay.Year, currentDay.Month, currentDay.Day, pOra, pMin, enDt.Hour, enDt.Minute, currentDay, newApp.Operatrice.ID, IDMaccSpecial)
                    Next


                Else


                    ' A single move keeps the original length. An appointment from 10:00 to 10:40
                    ' clicked at 14:30 ends at 15:10.
                    If rows.Length > 0 Then
                        Dim nOrario As String = ReturnFineApp(rows(0), dt, True)
                        Dim dtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, nOrario.Split("-")(0).Split(":")(0), nOrario.Split("-")(0).Split(":")(1), 0)
                        Dim appDtStart As New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, AppuntamentoDaSpostare.Ora, BoolToMinInizio(rows(0)), 0)
                        Dim Diff As Integer = DateDiff(DateInterval.Minute, appDtStart, dtStart)
                        enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                        enDt = DateAdd(DateInterval.Minute, Diff, enDt)
                    Else
                        enDt = New DateTime(currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, 0)
                        enDt = DateAdd(DateInterval.Minute, Trattamento.Durata, enDt)
                    End If
                    SpostaAppImmediato(AppuntamentoDaSpostare, currentDay.Year, currentDay.Month, currentDay.Day, Ora, Min, enDt.Hour, enDt.Minute, currentDay, selectedCabIndex, 0)
                End If
            End If


        Else
            ' The clicked cell is stored so a repeat click while the form is open can reselect it
            ' (see the first check).
            CreateApp.Param.columnIndex = Grid1.Selection.ActivePosition.Column
            CreateApp.Param.rowIndex = Grid1.Selection.ActivePosition.Row
            Dim orario As String = Grid1(Grid1.Selection.ActivePosition.Row, Grid1.Selection.ActivePosition.Column - 1).Value
            CreateApp.Param.oraSel = orario.Split("-")(0).Split(":")(0)
            CreateApp.Param.minSel = orario.Split("-")(0).Split(":")(1)
            CreateApp.Param.Day = DateTimePicker1.Value.Date
            CreateApp.DataLabel.Text = DateTimePicker1.Value.Date
            ' The time spinners are filled after Show, from the values parsed into Param.
            CreateApp.Show()
            CreateApp.Ora1UpDown.Value = CreateApp.Param.oraSel
            CreateApp.Min1UpDown.Value = CreateApp.Param.minSel
            CreateApp.OperatriceCombo.SelectedValue = Grid1(0, Grid1.Selection.ActivePosition.Column + 1).Value
            If TrattamentoCombo.SelectedIndex > 0 Then
                CreateApp.TrattamentoCombo.SelectedValue = TrattamentoCombo.SelectedValue
                ' Setting SelectedValue in code does not run the form's own update here, so the
                ' handler is called directly.
                CreateApp.ComboBox2_SelectedIndexChanged()
            End If
            If LockPremium.moduloInsAppCont Then
                If Not IsNothing(appCollection) Then
                    ' With contiguous insertion in progress, the time, treatment, category and
                    ' operator controls are locked, and the title shows the next position in the
                    ' sequence.
                    If appCollection.Count > 0 Then
                        If Not IsNothing(dtContiguiApp) Then CreateApp.dtContigui = dtContiguiApp
                        CreateApp.Ora1UpDown.Enabled = False
                        CreateApp.Min1UpDown.Enabled = False
                        CreateApp.Ora2UpDown.Enabled = False
                        CreateApp.Min2UpDown.Enabled = False
                        CreateApp.InsEIncButton.Visible = False
                        CreateApp.TrattamentoCombo.Enabled = False
                        CreateApp.CategoriaCombo.Enabled = False
                        CreateApp.OperatriceCombo.Enabled = False
                        ' Here + is evaluated before &, so with 2 collected appointments the title
                        ' ends in " 3".
                        CreateApp.Text = My.Resources.planner_26 & " " & appCollection.Count + 1
                    Else
                        CreateApp.Ora1UpDown.Enabled = True
                        CreateApp.Min1UpDown.Enabled = True
                        CreateApp.Ora2UpDown.Enabled = True
                        CreateApp.Min2UpDown.Enabled = True
                        CreateApp.InsEIncButton.Visible = True
                        CreateApp.TrattamentoCombo.Enabled = True
                        CreateApp.CategoriaCombo.Enabled = True
                        CreateApp.OperatriceCombo.Enabled = True
                        CreateApp.Text = My.Resources.planner_27
                    End If
                Else
                    CreateApp.Ora1UpDown.Enabled = True
                    CreateApp.Min1UpDown.Enabled = True
                    CreateApp.Ora2UpDown.Enabled = True
                    CreateApp.Min2UpDown.Enabled = True
                    CreateApp.InsEIncButton.Visible = True
                    ' Only the branch without a collection makes the treatment combo visible
                    ' again.
                    CreateApp.TrattamentoCombo.Visible = True
                    CreateApp.TrattamentoCombo.Enabled = True
                    CreateApp.CategoriaCombo.Enabled = True
                    CreateApp.OperatriceCombo.Enabled = True
                    CreateApp.Text = My.Resources.planner_27
                End If
            End If
            If CabinaCombo.SelectedValue > 0 Then CreateApp.CabinaCombo.SelectedValue = CabinaCombo.SelectedValue
            ' A remembered client from an earlier action is preselected.
            If idClienteMemory > 0 Then
                CreateApp.ClienteCombo.SelectedValue = idClienteMemory
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the "+" buttons and the default cell look for visible columns, using one shared
    ''' view and one shared controller for all cells.
    ''' </summary>
    Private Sub ResetFilteredCells()
        Grid1.SuspendLayout()
        Dim cellView As SourceGrid.Cells.Views.Cell = New SourceGrid.Cells.Views.Cell()
        cellView.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
        Dim btnView As New SourceGrid.Cells.Views.Button
        btnView.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

        Dim index = 0
        ' A single controller instance handles every button created below and routes the click to
        ' CellButton_Click.
        Dim CellButton As New SourceGrid.Cells.Controllers.Button
        AddHandler CellButton.Executed, AddressOf CellButton_Click
        ' index cycles 0, 1, 2 across columns. Columns 2 and 3 can be made visible on a total
        ' reset, column 4 resets the counter, then 5 and 6 can be made visible, and so on.
        For i As Integer = 2 To Grid1.Columns.Count - 1
            If index < 2 Then
                If _totalReset Then
                    Grid1.Columns(i).Visible = True
                End If
                index += 1
            Else
                index = 0
            End If
            If Grid1.Columns(i).Visible Then
                For iRows As Integer = 1 To Grid1.Rows.Count - 1
                    ' A button is created only where none exists yet, so repeated calls keep
                    ' existing cells.
                    If IsNothing(Grid1(iRows, i + 1)) Then
                        Grid1(iRows, i + 1) = New Cells.Button("+")
                        Grid1(iRows, i + 1).View = btnView
                        Grid1(iRows, i + 1).Controller.AddController(CellButton)
                    End If
                    ' Plain cells get the shared centred view back, except DarkRed and Orange
                    ' ones, which keep their colour.
                    If Grid1(iRows, Grid1.Columns(i).Index).View.GetType().FullName = "SourceGrid.Cells.Views.Cell" AndAlso Grid1(iRows, Grid1.Columns(i).Index).View.BackColor <> System.Drawing.Color.DarkRed AndAlso Grid1(iRows, Grid1.Columns(i).Index).View.BackColor <> System.Drawing.Color.Orange Then Grid1(iRows, Grid1.Columns(i).Index).View = cellView
                Next
            End If
        Next
        Grid1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the loading form modally and disposes it once it is closed, so the caller waits until
    ''' then.
    ''' </summary>
    Public Sub OpenLoading()
        Dim LoadingF As New Loading
        LoadingF.ShowDialog()
        LoadingF.Dispose()
    End Sub
End Class
