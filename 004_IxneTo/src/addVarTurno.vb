' Builds one-off shift variations for the user in idUt across a chosen range of dates. Button2
' fills the grid with one row per day, and rows can be dropped through the DEL button column.
' Button1 runs checkdata on every listed date before processaData writes any Turni records, so a
' single failing date stops the whole batch. The checks cover existing variations, opening hours,
' interval order, 5-minute steps and appointments read from the shared _dtAppPublic table. Option
' Compare Text makes string comparisons such as checkApp <> "" case-insensitive.
Option Compare Text

Public Class addVarTurno
    ''' <summary>
    ''' User whose variations are checked and saved. It becomes the Utente ID of each record written
    ''' and the Operatrice filter on appointments. It is Friend-visible and defaults to 0.
    ''' </summary>
    Friend idUt As Integer = 0


    ''' <summary>
    ''' Unchecking part-time also clears CheckBox7, which through CheckBox7_CheckedChanged disables
    ''' the return-shift panel.
    ''' </summary>
    Private Sub PartTime7Radio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartTime7Radio.CheckedChanged
        ''Domenica
        Panel7.Enabled = PartTime7Radio.Checked
        CheckBox7.Enabled = PartTime7Radio.Checked
        If PartTime7Radio.Checked = False Then CheckBox7.Checked = False

    End Sub


    Private Sub CheckBox7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ''Domenica
        Panel14.Enabled = CheckBox7.Checked

    End Sub

    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' All dates are validated before any is written, so nothing is saved unless every row
        ' passes.
        For Each riga As DataGridViewRow In DataGridView1.Rows
            If Not checkdata(riga.Cells(0).Value) Then Return
        Next


        ' This second pass runs only when every date passed checkdata, so each date gets its
        ' records.
        For Each riga As DataGridViewRow In DataGridView1.Rows
            processaData(riga.Cells(0).Value)

        Next

        Me.Close()

    End Sub


    ''' <summary>
    ''' Writes the main record with day 0, flagged unaTantum for this date and holding da7/a7 times
    ''' even for full-time or rest. Full7 gives FullTime, PartTime7Radio gives PartTime, and
    ''' anything else gives Riposo. A part-time day with a return shift also saves a second record
    ''' marked rientro with the da77/a77 times, and it is written before the main record.
    ''' </summary>
    Sub processaData(data As Date)
        Dim d As New Turni
        d.dal = da7.Value
        d.al = a7.Value
        d.ut = New Utente With {.ID = idUt}
        d.day = 0
        d.unaTantum = True
        d.dataUnaTantum = data.Date
        If Full7.Checked Then
            d.tipo = Turni.TipoTurno.FullTime
        Else
            If PartTime7Radio.Checked Then
                d.tipo = Turni.TipoTurno.PartTime
                If CheckBox7.Checked Then
                    Dim rd As New Turni
                    rd.dal = da77.Value
                    rd.al = a77.Value
                    rd.ut = New Utente With {.ID = idUt}
                    rd.day = 0
                    rd.tipo = Turni.TipoTurno.PartTime
                    rd.rientro = True
                    rd.unaTantum = True
                    rd.dataUnaTantum = data.Date

                    rd.addtodb()
                End If
            Else
                d.tipo = Turni.TipoTurno.Riposo
            End If


        End If

        d.addtodb()

    End Sub

    ''' <summary>
    ''' Rejects the date when returndtUnaTantum already finds a variation for this user and day.
    ''' Otherwise it runs controlli under a wait cursor, and the cursor is reset on both exit paths.
    ''' </summary>
    Function checkdata(data As Date) As Boolean
        Dim dt As DataTable = New Turni().returndtUnaTantum(idUt, data.Date)
        If dt.Rows.Count > 0 Then
            MsgBox("Esiste già un turno variato per la data selezionata, eliminarlo e riprovare!", vbExclamation)
            Return False
        End If

        Me.Cursor = Cursors.WaitCursor


        If Not controlli(data) Then
            Me.Cursor = Cursors.Default
            Return False
        End If


        Me.Cursor = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Shows a message and returns False at the first failed rule. Clock checks and return-shift
    ''' ordering apply only to part-time. Interval order and the 5-minute rule apply to every type.
    ''' Appointment conflicts are checked for part-time or rest, but not for full-time.
    ''' </summary>
    Private Function controlli(data As Date) As Boolean
        If PartTime7Radio.Checked Then
            ''controlli su date
            If Not checkOrarioTurno(da7) Then Return False
            If Not checkOrarioTurno(a7) Then Return False

            If CheckBox7.Checked Then
                If Not checkOrarioTurno(da77) Then Return False
                If Not checkOrarioTurno(a77) Then Return False
                If da77.Value > a77.Value Then
                    MsgBox("Errore nell'intervallo del rientro di Domenica", vbExclamation)
                    Return False
                End If

                ' Only hour and minute are compared, because every value is placed on the same
                ' fixed day. The return shift must start and end later than both the start and the
                ' end of the first interval. For example, 9:00-13:00 then 14:00-18:00 passes,
                ' while 9:00-13:00 then 12:00-18:00 fails because 13:00 >= 12:00.
                If New DateTime(2016, 1, 1, da7.Value.Hour, da7.Value.Minute, 0) >= New DateTime(2016, 1, 1, da77.Value.Hour, da77.Value.Minute, 0) Or
                    New DateTime(2016, 1, 1, da7.Value.Hour, da7.Value.Minute, 0) >= New DateTime(2016, 1, 1, a77.Value.Hour, a77.Value.Minute, 0) Or
                    New DateTime(2016, 1, 1, a7.Value.Hour, a7.Value.Minute, 0) >= New DateTime(2016, 1, 1, da77.Value.Hour, da77.Value.Minute, 0) Or
                    New DateTime(2016, 1, 1, a7.Value.Hour, a7.Value.Minute, 0) >= New DateTime(2016, 1, 1, a77.Value.Hour, a77.Value.Minute, 0) Then
                    MsgBox("Il primo intervallo deve essere maggiore del secondo", vbExclamation)
                    Return False
                End If
            End If


        End If

        If da7.Value > a7.Value Then
            MsgBox("Errore nell'intervallo del turno di Domenica", vbExclamation)
            Return False
        End If


        ' The return pickers are checked too, even when no return shift is enabled. A value such
        ' as 9:07 fails because 7 Mod 5 = 2.
        If da7.Value.Minute Mod 5 <> 0 Or da77.Value.Minute Mod 5 <> 0 Or a7.Value.Minute Mod 5 <> 0 Or a77.Value.Minute Mod 5 <> 0 Then
            MsgBox("I minuti degli intervalli devono essere multipli di 5!", vbExclamation)
            Return False
        End If


        ''controllo app cadenti su turni variati
        If PartTime7Radio.Checked Then
            Dim ftd2 As Object, atd2 As Object
            ftd2 = Nothing
            atd2 = Nothing
            If CheckBox7.Checked = True Then
                ftd2 = da77.Value
                atd2 = a77.Value
            End If


            Dim checkApp As String = checkAppIntervalloTurno(da7.Value, a7.Value, 7, data, ftd2, atd2)

            If checkApp <> "" Then
                Dim giorni = ""
                Dim orario As String = da7.Value.Hour.ToString("00") & ":" & da7.Value.Minute.ToString("00") & " - " & a7.Value.Hour.ToString("00") & ":" & a7.Value.Minute.ToString("00")

                If Not IsNothing(ftd2) And Not IsNothing(atd2) Then
                    orario &= " / " & CDate(ftd2).Hour.ToString("00") & ":" & CDate(ftd2).Minute.ToString("00") & " - " & CDate(atd2).Hour.ToString("00") & ":" & CDate(atd2).Minute.ToString("00")
                End If

                MsgBox("Non è possibile validare il seguente turno: " & orario & " poichè risultano appuntamenti svolti in quell'orario, spostarli o eliminarli" & vbNewLine & checkApp, vbExclamation)
                Return False
            End If
        Else
            If Rip7.Checked Then


                Dim checkApp As String = checkAppIntervalloTurnoRiposo(7, data)
                If checkApp <> "" Then
                    MsgBox("Non è possibile validare il seguente turno: " & "Riposo (" & data.ToShortDateString & ")" & " poichè risultano appuntamenti odierni o futuri svolti in quel giorno, eliminarli o spostarli per procedere" & vbNewLine & checkApp, vbExclamation)
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Lists every appointment of this user on the date that does not fit inside the first interval
    ''' or the optional second one. An empty string means there is no conflict.
    ''' </summary>
    Private Function checkAppIntervalloTurno(da As DateTime, a As DateTime, giorno As Integer, data As Date, Optional da2 As DateTime = Nothing, Optional a2 As DateTime = Nothing) As String
        ' The shared appointment table is loaded only while it is still Nothing, then reused by
        ' both appointment checks.
        If IsNothing(_dtAppPublic) Then
            _dtAppPublic = New Appuntamento().AppuntamentiDT("")
        End If

        Dim risposta As String = ""

        ' Takes this user's appointments and keeps only those on the same calendar day as the date
        ' being checked.
        Dim dtApp_tmp = _dtAppPublic.Select("Operatrice='" & idUt & "'")
        Dim dt As DataTable = _dtAppPublic.Clone
        For Each riga As DataRow In dtApp_tmp
            If CDate(riga("Data")).Date = data.Date Then
                dt.ImportRow(riga)
            End If
        Next

        For Each riga As DataRow In dt.Rows

            Dim dataApp As DateTime
            Dim dt_app = _dtAppPublic.Select("ID='" & riga("idApp") & "'")
            If dt_app.Length > 0 Then
                Dim app As New Appuntamento
                app.CaricaDati(dt_app(0))

                dataApp = New DateTime(app.Data.Year, app.Data.Month, app.Data.Day, app.Ora, app.ReturnAppMin, 0)
                ' The end time comes back as an "HH:mm" string and is split on the colon to build
                ' a DateTime on the appointment's day.
                Dim dataFineApp_t = Planner.ReturnFineApp(dt_app(0), _dtAppPublic, False)
                Dim dataFineApp_t_vals = dataFineApp_t.Split(":")

                Dim dataFineApp As DateTime = New DateTime(app.Data.Year, app.Data.Month, app.Data.Day, dataFineApp_t_vals(0), dataFineApp_t_vals(1), 0)

                Dim durataApp As Integer = DateDiff(DateInterval.Minute, dataApp, dataFineApp)

                Dim foraRange As Boolean = False

                'controllo intervallo
                Dim ftd, atd, ftd2, atd2 As DateTime

                ftd = da
                atd = a
                ' Shift bounds are moved onto the appointment's date so that only the time of day
                ' is compared.
                ftd = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, ftd.Hour, ftd.Minute, 0)
                atd = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, atd.Hour, atd.Minute, 0)

                If dataApp < ftd Or dataApp < ftd Or dataFineApp > atd Or dataFineApp > atd Then
                Else
                    foraRange = True
                End If

                If Not IsNothing(da2) And Not IsNothing(a2) Then
                    ftd2 = da2
                    atd2 = a2
                    ftd2 = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, ftd2.Hour, ftd2.Minute, 0)
                    atd2 = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, atd2.Hour, atd2.Minute, 0)

                    If dataApp < ftd2 Or dataApp < ftd2 Or dataFineApp > atd2 Or dataFineApp > atd2 Then
                    Else
                        foraRange = True
                    End If
                End If

                ' The appointment is listed only if it fits neither interval. For example, with a
                ' 9:00-13:00 shift, an appointment from 12:30 to 13:30 ends after 13:00, so
                ' foraRange stays False and it is reported.
                If foraRange = False Then
                    risposta &= dataApp.ToShortDateString & " " & dataApp.ToShortTimeString & " - " & app.Trattamento.Nome & " - " & app.Cliente.Cognome & " " & app.Cliente.Nome & vbNewLine
                End If

            End If

        Next

        Return risposta
    End Function

    ''' <summary>
    ''' For a rest day, every appointment of the user on that date is reported, whatever its time.
    ''' </summary>
    Private Function checkAppIntervalloTurnoRiposo(giorno As Integer, data As Date) As String
        Dim risposta As String = ""
        If IsNothing(_dtAppPublic) Then
            _dtAppPublic = New Appuntamento().AppuntamentiDT("")

        End If
        Dim dtApp_tmp = _dtAppPublic.Select("Operatrice='" & idUt & "'")
        Dim dt As DataTable = _dtAppPublic.Clone
        For Each riga As DataRow In dtApp_tmp
            If CDate(riga("Data")).Date = data.Date Then
                dt.ImportRow(riga)
            End If
        Next


        For Each riga As DataRow In dt.Rows

            Dim dataApp As DateTime
            Dim dt_app = _dtAppPublic.Select("ID=" & riga("idApp"))
            If dt_app.Length > 0 Then
                Dim app As New Appuntamento
                app.CaricaDati(dt_app(0))

                dataApp = New DateTime(app.Data.Year, app.Data.Month, app.Data.Day, app.Ora, app.ReturnAppMin, 0)
                risposta &= dataApp.ToShortDateString & " " & dataApp.ToShortTimeString & " - " & app.Trattamento.Nome & " - " & app.Cliente.Cognome & " " & app.Cliente.Nome & vbNewLine
            End If

        Next

        Return risposta
    End Function


    ''' <summary>
    ''' The bounds sit on the picker's own date at the full hours OrarioApertura and OrarioChiusura.
    ''' Both bounds are inclusive, so with closing at 20, 20:00 passes and 20:05 is rejected.
    ''' </summary>
    Private Function checkOrarioTurno(dtp As DateTimePicker) As Boolean
        Dim ftdp As DateTime = dtp.Value
        Dim ftd As DateTime = New DateTime(ftdp.Year, ftdp.Month, ftdp.Day, OrarioApertura, 0, 0)
        Dim atp As DateTime = New DateTime(ftdp.Year, ftdp.Month, ftdp.Day, OrarioChiusura, 0, 0)
        If ftdp < ftd Then
            MsgBox("Orario: '" & ftdp.ToShortTimeString & "' non valido rispetto all'orario di apertura del centro", vbExclamation)
            Return False
        Else
            If ftdp > atp Then
                MsgBox("Orario: '" & ftdp.ToShortTimeString & "' non valido rispetto all'orario di chiusura del centro", vbExclamation)
                Return False
            End If
        End If
        Return True
    End Function


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clearing the columns first stops a repeated click from adding a second DEL column.
        DataGridView1.Columns.Clear()
        Dim dt As New DataTable
        dt.Columns.Add("Data", GetType(Date))

        ' The range includes both ends, so the 1st to the 3rd gives days = 2 and three rows. If
        ' the end date is before the start, days is negative and the grid stays empty.
        Dim days As Integer = DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        For i = 0 To days
            Dim tmpData As Date = DateAdd(DateInterval.Day, i, DateTimePicker1.Value.Date)
            dt.Rows.Add(tmpData)
        Next

        DataGridView1.DataSource = dt

        Dim btnCol As New DataGridViewButtonColumn
        btnCol.Name = "DEL"
        btnCol.HeaderText = ""
        btnCol.UseColumnTextForButtonValue = True
        btnCol.Text = "Elimina"
        btnCol.FillWeight = 50
        DataGridView1.Columns.Add(btnCol)

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Only clicks in the DEL button column remove a row, which then leaves out that date when
        ' Button1 runs.
        If DataGridView1.Columns(e.ColumnIndex).Name = "DEL" Then
            DataGridView1.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub
End Class
