' Lets a user edit one operator's weekly shift pattern and their one-off shifts, refusing any
' change that would leave a today-or-later appointment outside the new hours. On save, the one-off
' shifts are loaded into dtFuoriTurno first, then controlli checks each weekday with
' checkOrarioTurno and the two appointment checks, and only after that are the rows written
' through Turni. The appointment checks read the shared dtPublic._dtAppPublic table, loading it
' when it is empty, and skip any date that has a one-off shift in dtFuoriTurno, so that table must
' be filled before they run. The one-off grid's delete button runs controlloSingoloParziale
' against the weekly pattern before it deletes anything. With Option Compare Text, string
' comparisons written in this file ignore case.
Option Compare Text
Imports IxneTo.ModuloImpostazioni
Imports IxneTo.funzioni_pubbliche

Partial Public Class GestioneTurni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one line per today-or-later appointment of the operator chosen in ComboBox1 that
    ''' falls on weekday giorno (1 = Monday … 7 = Sunday) and fits in neither the da–a slot nor the
    ''' da2–a2 slot. An empty string means there is no conflict. Only the hour and minute of each
    ''' bound are used, and they are moved onto the appointment's own date.
    ''' </summary>
    Private Function checkAppIntervalloTurno(da As DateTime, a As DateTime, giorno As Integer, Optional da2 As Date = Nothing, Optional a2 As Date = Nothing) As String
        ' Loaded only when the shared table is empty; after that every check reuses the same
        ' in-memory table.
        If IsNothing(dtPublic._dtAppPublic) Then
            Dim app As New Appuntamento
            dtPublic._dtAppPublic = app.AppuntamentiDT("")
        End If
        Dim listaApp As String = ""
        ' The operator comes from the combo box, not from a parameter, so callers must have the
        ' right operator selected.
        Dim appFilter As DataRow() = dtPublic._dtAppPublic.Select("Operatrice=" & ComboBox1.SelectedValue)
        Dim finalData As DataTable = dtPublic._dtAppPublic.Clone()
        For Each dr As DataRow In appFilter
            Dim thisFound As Boolean = False
            ' A one-off entry on the same calendar date excludes the appointment, because that
            ' date follows the one-off shift and not the weekly one.
            For Each drF As DataRow In dtFuoriTurno.Rows
                If CDate(dr("Data")).Date = CDate(drF("dataUnaT")).Date Then
                    thisFound = True
                    Exit For
                End If
            Next
            If thisFound Then Continue For
            ' Past appointments are ignored, so a change to the hours never conflicts with
            ' history.
            If CDate(dr("Data")).Date >= Today.Date Then
                If Not IsDBNull(dr("idApp")) Then
                    ' Keeps only rows whose own ID equals their idApp and drops rows whose idApp
                    ' is DBNull, so the later lookup by idApp returns this same row.
                    If dr("ID") = dr("idApp") Then
                        finalData.ImportRow(dr)
                    End If
                End If
            End If

        Next
        For Each dr As DataRow In finalData.Rows
            Dim appU = dtPublic._dtAppPublic.Select("ID='" & dr("idApp") & "'")
            If appU.Length > 0 Then
                Dim appObj As New Appuntamento
                appObj.CaricaDati(appU(0))
                ' The start combines the appointment date, the Ora hour and the ReturnAppMin
                ' minute, with seconds at zero.
                Dim dataInizioApp As Date = New Date(appObj.Data.Year, appObj.Data.Month, appObj.Data.Day, appObj.Ora, appObj.ReturnAppMin(), 0)
                ' The end comes back from Planner.ReturnFineApp as an "hours:minutes" string;
                ' splitting on the colon gives, for example, "17:45" → 17 and 45, which are
                ' converted implicitly for the Date constructor.
                Dim dataFine As String = Planner.ReturnFineApp(appU(0), dtPublic._dtAppPublic, False)
                Dim dataFineSplit As String() = dataFine.Split(":")
                Dim dataFineApp As Date = New Date(appObj.Data.Year, appObj.Data.Month, appObj.Data.Day, dataFineSplit(0), dataFineSplit(1), 0)
                Dim differenza As Integer = DateDiff(DateInterval.Minute, dataInizioApp, dataFineApp)
                Dim giornoApp As Integer = dataInizioApp.DayOfWeek
                ' DayOfWeek gives 0 for Sunday, so Sunday is remapped to 7 to match the 1–7
                ' numbering of giorno.
                If giornoApp = 0 Then giornoApp = 7
                If Not giornoApp = giorno Then Continue For
                Dim thisFound As Boolean = False
                Dim dataAssoInizio As Date = da
                Dim dataAssoFine As Date = a

                ' The shift bounds are rebuilt on the appointment's date so that only times of day
                ' are compared, whatever date the pickers hold.
                Dim turnoDataInizio As Date = New Date(dataInizioApp.Year, dataInizioApp.Month, dataInizioApp.Day, dataAssoInizio.Hour, dataAssoInizio.Minute, 0)
                Dim turnoDataFine As Date = New Date(dataInizioApp.Year, dataInizioApp.Month, dataInizioApp.Day, dataAssoFine.Hour, dataAssoFine.Minute, 0)

                ' The appointment fits only if it starts at or after the slot start and ends at or
                ' before the slot end, both bounds inclusive. With a 09:00–13:00 slot, an
                ' appointment from 12:30 to 13:00 fits, while one from 12:30 to 13:15 does not.
                If dataInizioApp < turnoDataInizio Or dataInizioApp < turnoDataInizio Or dataFineApp > turnoDataFine Or dataFineApp > turnoDataFine Then
                Else
                    thisFound = True
                End If

                ' An appointment that fits the second slot also counts as fitting; it only needs
                ' to fit one of the two.
                If Not IsNothing(da2) = True And Not IsNothing(a2) = True Then
                    Dim dataAssoInizio2 As Date = da2
                    Dim dataAssoFine2 As Date = a2

                    Dim turnoDataInizio2 As Date = New Date(dataInizioApp.Year, dataInizioApp.Month, dataInizioApp.Day, dataAssoInizio2.Hour, dataAssoInizio2.Minute, 0)
                    Dim turnoDataFine2 As Date = New Date(dataInizioApp.Year, dataInizioApp.Month, dataInizioApp.Day, dataAssoFine2.Hour, dataAssoFine2.Minute, 0)

                    If dataInizioApp < turnoDataInizio2 Or dataInizioApp < turnoDataInizio2 Or dataFineApp > turnoDataFine2 Or dataFineApp > turnoDataFine2 Then
                    Else
                        thisFound = True
                    End If
                End If

                ' Each line gives the date, start time, treatment name and client surname and
                ' name, ending with a newline for the message box.
                If Not thisFound Then
                    listaApp &= dataInizioApp.ToShortDateString & " " & dataInizioApp.ToShortTimeString & " - " & appObj.Trattamento.Nome & " - " & appObj.Cliente.Cognome & " " & appObj.Cliente.Nome & vbNewLine
                End If

            End If
        Next

        Return listaApp
    End Function

    ''' <summary>
    ''' Uses the same operator filter, one-off-date exclusion, today-or-later rule and ID = idApp
    ''' selection as checkAppIntervalloTurno. Because a rest day allows no appointments, it lists
    ''' every such appointment on weekday giorno and needs no end time.
    ''' </summary>
    Private Function checkAppIntervalloTurnoRiposo(giorno As Integer) As String
        Dim listaApp As String = ""
        If IsNothing(dtPublic._dtAppPublic) Then
            Dim app As New Appuntamento
            dtPublic._dtAppPublic = app.AppuntamentiDT("")
        End If
        Dim appFilter As DataRow() = dtPublic._dtAppPublic.Select("Operatrice='" & ComboBox1.SelectedValue & "'")
        Dim finalData As DataTable = dtPublic._dtAppPublic.Clone()
        For Each dr As DataRow In appFilter
            Dim thisFound As Boolean = False
            For Each drF As DataRow In dtFuoriTurno.Rows
                If CDate(dr("Data")).Date = CDate(drF("dataUnaT")).Date Then
                    thisFound = True
                    Exit For
                End If
            Next
            If thisFound Then Continue For
            If CDate(dr("Data")).Date >= Today.Date Then
                If Not IsDBNull(dr("idApp")) Then
                    If dr("ID") = dr("idApp") Then
                        finalData.ImportRow(dr)
                    End If
                End If
            End If

        Next
        For Each dr As DataRow In finalData.Rows
            Dim appU = dtPublic._dtAppPublic.Select("ID='" & dr("idApp") & "'")
            If appU.Length > 0 Then
                Dim appObj As New Appuntamento
                appObj.CaricaDati(appU(0))
                Dim dataInizioApp As Date = New Date(appObj.Data.Year, appObj.Data.Month, appObj.Data.Day, appObj.Ora, appObj.ReturnAppMin(), 0)
                Dim giornoApp As Integer = dataInizioApp.DayOfWeek
                If giornoApp = 0 Then giornoApp = 7
                ' There is no slot to compare against, so any matching appointment on that weekday
                ' is a conflict.
                If giornoApp = giorno Then
                    listaApp &= dataInizioApp.ToShortDateString & " " & dataInizioApp.ToShortTimeString & " - " & appObj.Trattamento.Nome & " - " & appObj.Cliente.Cognome & " " & appObj.Cliente.Nome & vbNewLine
                End If
            End If
        Next
        Return listaApp

    End Function

    ''' <summary>
    ''' Checks the picker against OrarioApertura and OrarioChiusura, read as whole hours on the
    ''' picker's own date, with both bounds inclusive. If opening is 9 and closing is 20, then 08:55
    ''' and 20:05 fail while 20:00 passes. On failure it shows a message and returns False.
    ''' </summary>
    Private Function checkOrarioTurno(dtp As DateTimePicker) As Boolean
        Dim dtpVal As DateTime = dtp.Value
        Dim datainizio As Date = New Date(dtpVal.Year, dtpVal.Month, dtpVal.Day, OrarioApertura, 0, 0)
        Dim dataFine As Date = New Date(dtpVal.Year, dtpVal.Month, dtpVal.Day, OrarioChiusura, 0, 0)
        If dtpVal < datainizio Then
            MsgBox("Orario: '" & dtpVal.ToShortTimeString & "' non valido rispetto all'orario di apertura del centro", MsgBoxStyle.Exclamation)
            Return False
        End If
        If dtpVal > dataFine Then
            MsgBox("Orario: '" & dtpVal.ToShortTimeString & "' non valido rispetto all'orario di chiusura del centro", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the seven weekday rows as addVarTurno checks one day: times within opening hours,
    ''' ordered slots in five-minute steps, and no today-or-later appointment left outside the
    ''' part-time slots or on a rest day.
    ''' </summary>
    Private Function controlli() As Boolean
        ' These are parallel arrays where index i is the weekday (0 = Monday … 6 = Sunday), so i +
        ' 1 is the giorno passed to the appointment checks.
        Dim giorni() As String = {"Lunedì", "Martedì", "Mercoledì", "Giovedì", "Venerdì", "Sabato", "Domenica"}
        Dim da() As DateTimePicker = {da1, da2, da3, da4, da5, da6, da7}
        Dim a() As DateTimePicker = {a1, a2, a3, a4, a5, a6, a7}
        Dim daR() As DateTimePicker = {da11, da22, da33, da44, da55, da66, da77}
        Dim aR() As DateTimePicker = {a11, a22, a33, a44, a55, a66, a77}
        Dim rientro() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7}
        Dim partTime() As RadioButton = {PartTime1Radio, PartTime2Radio, PartTime3Radio, PartTime4Radio, PartTime5Radio, PartTime6Radio, PartTime7Radio}
        Dim riposo() As RadioButton = {Rip1, Rip2, Rip3, RIp4, Rip5, Rip6, Rip7}
        ' Projects a picker onto one fixed date so that comparisons use only the time of day, even
        ' if two pickers carry different dates.
        Dim ora = Function(d As DateTimePicker) New DateTime(2016, 1, 1, d.Value.Hour, d.Value.Minute, 0)
        For i As Integer = 0 To 6
            ' The opening-hours checks run only on part-time days; full-time and rest days skip
            ' them.
            If partTime(i).Checked Then
                If Not checkOrarioTurno(da(i)) OrElse Not checkOrarioTurno(a(i)) Then Return False
                If rientro(i).Checked Then
                    If Not checkOrarioTurno(daR(i)) OrElse Not checkOrarioTurno(aR(i)) Then Return False
                    ' This compares the full picker values, date included, unlike the comparisons
                    ' through ora below.
                    If daR(i).Value > aR(i).Value Then
                        MsgBox("Errore nell'intervallo del rientro di " & giorni(i), vbExclamation)
                        Return False
                    End If
                    ' Both main-slot times must be strictly earlier than both return-slot times.
                    ' So 09:00–13:00 followed by 14:00–18:00 passes, but 09:00–13:00 followed by
                    ' 13:00–17:00 fails because a = daR.
                    If ora(da(i)) >= ora(daR(i)) Or ora(da(i)) >= ora(aR(i)) Or ora(a(i)) >= ora(daR(i)) Or ora(a(i)) >= ora(aR(i)) Then
                        MsgBox("Il primo intervallo deve essere maggiore del secondo", vbExclamation)
                        Return False
                    End If
                End If
            End If
            ' This runs for every day type, including full-time and rest days.
            If da(i).Value > a(i).Value Then
                MsgBox("Errore nell'intervallo del turno di " & giorni(i), vbExclamation)
                Return False
            End If
            ' All four pickers are checked on every day, even when the return slot is off, so a
            ' stray 09:07 in a disabled return panel still blocks the save.
            If da(i).Value.Minute Mod 5 <> 0 Or daR(i).Value.Minute Mod 5 <> 0 Or a(i).Value.Minute Mod 5 <> 0 Or aR(i).Value.Minute Mod 5 <> 0 Then
                MsgBox("I minuti degli intervalli devono essere multipli di 5!", vbExclamation)
                Return False
            End If
            Dim checkApp As String = ""
            Dim orario As String = da(i).Value.ToString("HH:mm") & " - " & a(i).Value.ToString("HH:mm")
            ' The day type chooses which appointment check runs; full-time days get none. orario
            ' is used only to label the error message.
            If partTime(i).Checked AndAlso rientro(i).Checked Then
                checkApp = checkAppIntervalloTurno(da(i).Value, a(i).Value, i + 1, daR(i).Value, aR(i).Value)
                orario &= " / " & daR(i).Value.ToString("HH:mm") & " - " & aR(i).Value.ToString("HH:mm")
            ElseIf partTime(i).Checked Then
                checkApp = checkAppIntervalloTurno(da(i).Value, a(i).Value, i + 1)
            ElseIf riposo(i).Checked Then
                checkApp = checkAppIntervalloTurnoRiposo(i + 1)
                orario = "Riposo"
            End If
            ' The first weekday with conflicts stops validation, and its appointments are listed
            ' under the message.
            If checkApp <> "" Then
                MsgBox("Non è possibile validare il seguente turno di " & giorni(i) & ": " & orario & " poichè risultano appuntamenti odierni o futuri in quell'orario, spostarli o eliminarli" & vbNewLine & checkApp, vbExclamation)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Saves the whole week for the selected operator; index 0 of the combo box counts as no
    ''' selection. Validation must pass before anything is deleted. After that, all return slots are
    ''' deleted and the checked ones re-added, while each day's main row is edited in place or
    ''' inserted.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles saveButton.Click
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Seleziona prima l'operatore!", MsgBoxStyle.Exclamation)
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        ' This must come before controlli, because both appointment checks skip dates found in
        ' dtFuoriTurno.
        dtFuoriTurno = New Turni().returndtUnaTantum(ComboBox1.SelectedValue)
        Dim resultControl As Boolean = controlli()
        If resultControl = False Then
            Me.Cursor = Cursors.Default
            Return
        End If
        Me.Cursor = Cursors.Default

        Dim delTurniBeforeSaving As New Turni
        ' Every stored return slot for the operator is removed here, so a return slot that has
        ' been unticked disappears and the ticked ones are inserted fresh inside the loop.
        delTurniBeforeSaving.deleteAllRientriUtente(ComboBox1.SelectedValue)

        ' The operator's existing rows are selected once, before any row is written in the loop.
        Dim dataU As DataRow() = datatableTurni.Select("idUt='" & ComboBox1.SelectedValue & "'")


        ' day runs from 1 = Monday to 7 = Sunday, the same numbering as the checks. Each branch
        ' copies that day's pickers into objTurno, and dal and al are stored even for full-time
        ' and rest days.
        For day As Integer = 1 To 7
            Dim objTurno As New Turni
            If day = 1 Then
                objTurno.dal = da1.Value
                objTurno.al = a1.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                ' The type is chosen in order full-time, then part-time, otherwise rest. A ticked
                ' return slot is written at once as its own part-time row with rientro set.
                If Full1.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime1Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox1.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da11.Value
                        objTurnoRientro.al = a11.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If

            ElseIf day = 2 Then
                objTurno.dal = da2.Value
                objTurno.al = a2.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full2.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime2Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox2.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da22.Value
                        objTurnoRientro.al = a22.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            ElseIf day = 3 Then
                objTurno.dal = da3.Value
                objTurno.al = a3.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full3.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime3Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox3.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da33.Value
                        objTurnoRientro.al = a33.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            ElseIf day = 4 Then
                objTurno.dal = da4.Value
                objTurno.al = a4.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full4.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime4Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox4.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da44.Value
                        objTurnoRientro.al = a44.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            ElseIf day = 5 Then
                objTurno.dal = da5.Value
                objTurno.al = a5.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full5.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime5Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox5.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da55.Value
                        objTurnoRientro.al = a55.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            ElseIf day = 6 Then
                objTurno.dal = da6.Value
                objTurno.al = a6.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full6.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime6Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox6.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da66.Value
                        objTurnoRientro.al = a66.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            Else
                objTurno.dal = da7.Value
                objTurno.al = a7.Value

                objTurno.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                objTurno.day = day

                If Full7.Checked Then
                    objTurno.tipo = Turni.TipoTurno.FullTime
                ElseIf PartTime7Radio.Checked Then
                    objTurno.tipo = Turni.TipoTurno.PartTime
                    If CheckBox7.Checked Then
                        Dim objTurnoRientro As New Turni
                        objTurnoRientro.dal = da77.Value
                        objTurnoRientro.al = a77.Value
                        objTurnoRientro.ut = New Utente With {.ID = ComboBox1.SelectedValue}
                        objTurnoRientro.day = day
                        objTurnoRientro.tipo = Turni.TipoTurno.PartTime
                        objTurnoRientro.rientro = True
                        objTurnoRientro.addtodb()
                    End If
                Else
                    objTurno.tipo = Turni.TipoTurno.Riposo
                End If
            End If

            ' A filtered copy is built from the snapshot on every iteration, and the day's
            ' non-return row is looked up in it; only the first match is edited, and with no match
            ' a new row is inserted.
            Dim dtTurniFilter As DataTable = datatableTurni.Clone
            For Each dr As DataRow In dataU
                dtTurniFilter.ImportRow(dr)
            Next
            Dim dataUDay = dtTurniFilter.Select("day=" & day & " AND Rientro='False'")
            If dataUDay.Length = 0 Then
                objTurno.addtodb()
            Else
                objTurno.edit(dataUDay(0)("ID"))
            End If
        Next
        ' This runs only after all seven days have been written, just before the success message
        ' closes the form.
        dtPublic.dtTurniPublic = Nothing
        MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
        Close()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Each return-slot checkbox enables the panel holding that day's return pickers: CheckBox1
    ''' with Panel8, through to CheckBox7 with Panel14.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Panel8.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Panel9.Enabled = CheckBox2.Checked
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        Panel10.Enabled = CheckBox3.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        Panel11.Enabled = CheckBox4.Checked
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        Panel12.Enabled = CheckBox5.Checked
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        Panel13.Enabled = CheckBox6.Checked
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        Panel14.Enabled = CheckBox7.Checked
    End Sub

    ''' <summary>
    ''' Opens addVarTurno modally for the selected operator, then rebuilds the one-off grid however
    ''' the dialog was closed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Seleziona prima l'operatore!", MsgBoxStyle.Exclamation)
            Return
        End If
        Dim addVar As New addVarTurno With {.idUt = ComboBox1.SelectedValue}
        addVar.ShowDialog()
        LoadFuoriTurno()
    End Sub

    ''' <summary>
    ''' Rebuilds the one-off shift grid. Columns are cleared first so that repeated calls do not
    ''' stack delete buttons, and with no operator selected the grid stays empty. tipo 1 is shown as
    ''' full-time, 2 as part-time, and anything else as rest. A part-time return row is folded into
    ''' its main row, and its ID is kept in ID2 so that a delete removes both.
    ''' </summary>
    Private Sub LoadFuoriTurno()
        DataGridView1.Columns.Clear()
        If Not ComboBox1.SelectedIndex > 0 Then Return
        Dim delBtn As New DataGridViewButtonColumn With {.Name = "DEL", .FillWeight = 50, .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Elimina"}

        Dim dtFuori As New DataTable
        dtFuori.Columns.Add("ID")
        dtFuori.Columns.Add("Data", GetType(Date))
        dtFuori.Columns.Add("Turno")
        dtFuori.Columns.Add("ID2")

        Dim dataT As DataTable = New Turni().returndtUnaTantum(ComboBox1.SelectedValue)
        For Each dr As DataRow In dataT.Rows
            If dr("tipo") = 1 Then
                dtFuori.Rows.Add(dr("ID"), dr("dataUnaT"), "Full-time")
            ElseIf dr("tipo") = 2 Then
                ' Return rows are not listed on their own; they appear only inside the text of
                ' their main row.
                If CBool(dr("Rientro")) = True Then Continue For
                Dim id2 As String = ""
                Dim dataShow2 As String = CDate(dr("da")).ToShortTimeString & " - " & CDate(dr("a")).ToShortTimeString
                For Each drI As DataRow In dataT.Rows
                    ' Return rows are matched to the main row by calendar date, and the first one
                    ' found wins, giving for example "Part-time 09:00 - 13:00 / 15:00 - 19:00".
                    If CDate(drI("dataUnaT")).Date = CDate(dr("dataUnaT")).Date And drI("Rientro") = True Then
                        dataShow2 &= " / " & CDate(drI("da")).ToShortTimeString & " - " & CDate(drI("a")).ToShortTimeString
                        id2 = drI("ID")
                        Exit For
                    End If
                Next
                dtFuori.Rows.Add(dr("ID"), dr("dataUnaT"), "Part-time " & dataShow2, id2)
            Else
                dtFuori.Rows.Add(dr("ID"), dr("dataUnaT"), "Riposo")
            End If

        Next

        ' The newest dates are listed first.
        dtFuori.DefaultView.Sort = "Data DESC"
        DataGridView1.DataSource = dtFuori.DefaultView
        ' The button column is added after binding, so it sits after the data columns; ID and ID2
        ' stay bound but hidden.
        DataGridView1.Columns.Add(delBtn)
        If DataGridView1.Columns.Count > 0 Then
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("ID2").Visible = False
            DataGridView1.Columns("Data").FillWeight = 50
        End If
    End Sub
    ''' <summary>
    ''' Before deleting a one-off shift, reloads the one-off shifts and removes every row on that
    ''' date from the in-memory copy, so the checks treat the date as following the weekly pattern.
    ''' It then validates that weekday's weekly shift and stops without deleting if appointments
    ''' conflict. Select() returns a separate array, so removing rows while looping over it is
    ''' allowed.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.Columns("DEL").Index = DataGridView1.Columns(e.ColumnIndex).Index Then
            Dim act As Object = MsgBox("Sei sicuro di voler eliminare questo turno?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If act = MsgBoxResult.Yes Then
                Dim dataObjOnDelete = CDate(DataGridView1.Item("Data", e.RowIndex).Value)
                dtFuoriTurno = New Turni().returndtUnaTantum(ComboBox1.SelectedValue)
                For Each drF As DataRow In dtFuoriTurno.Select()
                    If CDate(drF("dataUnaT")).Date = dataObjOnDelete.Date Then dtFuoriTurno.Rows.Remove(drF)
                Next
                Dim ctrl As Boolean = controlloSingoloParziale(dataObjOnDelete.DayOfWeek, ComboBox1.SelectedValue)
                If Not ctrl = True Then Return
                Dim delTurno As New Turni
                delTurno.delete(DataGridView1.Item("ID", e.RowIndex).Value)
                ' An empty ID2 means the shift has no paired return row to delete.
                If Not DataGridView1.Item("ID2", e.RowIndex).FormattedValue = "" Then
                    delTurno.delete(DataGridView1.Item("ID2", e.RowIndex).Value)
                End If
                LoadFuoriTurno()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates one operator's weekly (not one-off) pattern for one weekday against the
    ''' appointments and returns False after showing a message on the first conflict. day arrives as
    ''' DayOfWeek, so Sunday's 0 becomes 7. Full-time rows are not checked. The appointment checks
    ''' read the operator from ComboBox1 and the skipped dates from dtFuoriTurno, so callers prepare
    ''' both.
    ''' </summary>
    Public Function controlloSingoloParziale(day As Integer, idut As Integer) As Boolean
        If day = 0 Then day = 7
        Dim getData As DataTable = New Turni().returndtutente(idut)
        Dim newData As DataRow() = getData.Select("unaTantum = 'False' AND day =" & day)
        For Each dr As DataRow In newData
            If dr("tipo") = 2 Then
                If dr("rientro") = True Then Continue For
                Dim dae As Date = dr("da")
                Dim ae As Date = dr("a")
                Dim dar As Object = Nothing
                Dim ar As Object = Nothing
                ' The return slot is taken from the day's return rows; when there are several, the
                ' last one in newData wins.
                For Each dr2 As DataRow In newData
                    If dr2("rientro") = True Then
                        dar = CDate(dr2("da"))
                        ar = CDate(dr2("a"))
                    End If
                Next
                Dim ctrl As String = checkAppIntervalloTurno(dae, ae, day, CDate(dar), CDate(ar))
                If Not ctrl = "" Then
                    Dim orario As String = dae.Hour.ToString("00") & ":" & dae.Minute.ToString("00") & " - " & ae.Hour.ToString("00") & ":" & ae.Minute.ToString("00")
                    If Not IsNothing(dar) = True And Not IsNothing(ar) = True Then
                        orario &= " / " & CDate(dar).Hour.ToString("00") & ":" & CDate(dar).Minute.ToString("00") & " - " & CDate(ar).Hour.ToString("00") & ":" & CDate(ar).Minute.ToString("00")
                    End If
                    MsgBox("Non è possibile validare il seguente turno: " & orario & " poichè risultano appuntamenti odierni o futuri svolti in quell'orario, spostarli o eliminarli" & vbNewLine & ctrl, MsgBoxStyle.Exclamation)
                    Return False
                End If
            ElseIf dr("tipo") = 3 Then
                Dim ctrlR As String = checkAppIntervalloTurnoRiposo(day)
                ' The weekday name starts as Monday's and is replaced for days 2 to 7, so only the
                ' message text depends on it.
                Dim gior As String = "Lunedì"
                If day = 2 Then gior = "Martedì"
                If day = 3 Then gior = "Mercoledì"
                If day = 4 Then gior = "Giovedì"
                If day = 5 Then gior = "Venerdì"
                If day = 6 Then gior = "Sabato"
                If day = 7 Then gior = "Domenica"
                If Not ctrlR = "" Then
                    MsgBox("Non è possibile validare il seguente turno: Riposo (" & gior & ") poichè risultano appuntamenti odierni o futuri svolti in quel giorno, eliminarli o spostarli per procedere" & vbNewLine & ctrlR, MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles presenzeButton.Click
        ApriForm(StampaPresenze, Home)
    End Sub

    ''' <summary>
    ''' Builds the same shift labels as the one-off grid. The order is full-time, then rest, then
    ''' part-time, using short-time formatting for the current culture. When none of the three flags
    ''' is set it returns Nothing, and the return type is an implicit Object.
    ''' </summary>
    Public Function returnStringTurno(fullradio As Boolean, parttime As Boolean, riposo As Boolean, rientro As Boolean, da As DateTime, a As DateTime, da2 As DateTime, a2 As DateTime)
        Dim finalData As Object
        Dim turnoTxt As String = ""
        If fullradio Then
            finalData = "Full-time"
        ElseIf riposo Then
            finalData = "Riposo"
        ElseIf parttime Then
            turnoTxt = "Part-time " & da.ToShortTimeString & " - " & a.ToShortTimeString
            If rientro Then turnoTxt &= " / " & da2.ToShortTimeString & " - " & a2.ToShortTimeString
            finalData = turnoTxt
        End If
        Return finalData
    End Function


End Class
