' Checks whether a proposed appointment fits the day's schedule, and converts minute strings or
' slot arrays into the Min1..Min12 flags of an Appuntamento. The appointment is given as a start
' time plus a run of True 5-minute slots. Both overlap checks work out the end time the same way
' and reject an end past OrarioChiusura. They then test each selected row of the day table _dtG
' for overlap, using start and end times rebuilt through Planner. The general check also uses
' shared treatment, shift, break and appointment tables, each loaded on first use while still
' Nothing, and may ask the user whether to accept a client clash.
Option Compare Text

Module UtilityPlanner

    ''' <summary>
    ''' Maps a start-minute string in 5-minute steps to a slot number from 1 to 12, e.g. "25" gives
    ''' 6. "55" and any unmatched text give 12. Under Option Compare Text the comparisons are text
    ''' comparisons, and the Integer is returned converted to String.
    ''' </summary>
    Friend Function MinInizioToNofBool(ByVal minInizio As String) As String
        If minInizio = "00" Then
            Return 1
        ElseIf minInizio = "05" Then
            Return 2
        ElseIf minInizio = "10" Then
            Return 3
        ElseIf minInizio = "15" Then
            Return 4
        ElseIf minInizio = "20" Then
            Return 5
        ElseIf minInizio = "25" Then
            Return 6
        ElseIf minInizio = "30" Then
            Return 7
        ElseIf minInizio = "35" Then
            Return 8
        ElseIf minInizio = "40" Then
            Return 9
        ElseIf minInizio = "45" Then
            Return 10
        ElseIf minInizio = "50" Then
            Return 11
        Else
            Return 12
        End If
    End Function

    ''' <summary>
    ''' Copies 12 consecutive flags, starting at _startindex, into Min1..Min12 of the object
    ''' returned by y.Clone(y). realAppSplit must hold at least _startindex + 12 entries, or an
    ''' IndexOutOfRangeException is thrown. For example, _startindex 12 reads entries 12 to 23.
    ''' </summary>
    Friend Function SetMinToApp(ByVal realAppSplit() As Boolean, ByVal y As Appuntamento, Optional _startindex As Integer = 0) As Appuntamento
        Dim Min As New Appuntamento
        Min = y.Clone(y)
        Min.Min1 = realAppSplit(_startindex)
        Min.Min2 = realAppSplit(_startindex + 1)
        Min.Min3 = realAppSplit(_startindex + 2)
        Min.Min4 = realAppSplit(_startindex + 3)
        Min.Min5 = realAppSplit(_startindex + 4)
        Min.Min6 = realAppSplit(_startindex + 5)
        Min.Min7 = realAppSplit(_startindex + 6)
        Min.Min8 = realAppSplit(_startindex + 7)
        Min.Min9 = realAppSplit(_startindex + 8)
        Min.Min10 = realAppSplit(_startindex + 9)
        Min.Min11 = realAppSplit(_startindex + 10)
        Min.Min12 = realAppSplit(_startindex + 11)
        Return Min
    End Function

    ''' <summary>
    ''' Returns True only if the appointment passes, in order, the end-of-day, shift, break and
    ''' overlap checks. Any failure returns False, with a message box when message is True. Without
    ''' messages, any conflict rejects, because the client-clash question is only asked when message
    ''' is True.
    ''' </summary>
    Friend Function ControlloIntersezioneConAltriApp(ByVal AppDateStart As Date, ByVal arrayApp() As Boolean, ByVal idOp As Integer, ByVal idTr As Integer, ByVal Macchinario As Boolean, ByRef _dtG As DataTable, ByVal trattamento2 As Trattamento, Optional ByVal idCab As Integer = 0, Optional ByVal idCl As Integer = 0, Optional message As Boolean = Nothing, Optional BypassThisID As Integer = Nothing, Optional ByVal bypassOtherID As Collection = Nothing, Optional ByVal idanimal As Integer = 0) As Boolean
        Dim dateend As New DateTime
        dateend = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, AppDateStart.Hour, AppDateStart.Minute, 0)
        Dim y As Integer = 0
        ' Each leading True slot adds 5 minutes. Start 9:30 with four True slots and then a False
        ' gives an end of 9:50. The array must contain a False after the run, or indexing runs
        ' past its end.
        Do While arrayApp(y) = True
            dateend = DateAdd(DateInterval.Minute, 5, dateend)
            y += 1
        Loop
        ' An appointment whose end falls on the next day is rejected.
        If AppDateStart.Date <> dateend.Date Then
            Return False
        End If

        ' An end in the OrarioChiusura hour is allowed only on the hour. With OrarioChiusura 20,
        ' 20:00 passes and 20:05 fails.
        If dateend.Hour > OrarioChiusura Then
            Return False
        ElseIf dateend.Hour = OrarioChiusura Then
            If dateend.Minute > 0 Then
                Return False
            End If
        End If


        ' Builds an OR filter for rows that clash on the same operator, treatment, cabin, client
        ' or animal.
        Dim filter As String = "Operatrice='" & idOp & "'"
        ' If the treatment has an idUt or idMacc, every treatment sharing that value joins the
        ' filter. Macchinario is then forced True, which later selects the treatment-clash
        ' message.
        If trattamento2.idUt <> "" Then
            Macchinario = True
            filter = filter & " OR Trattamento='" & idTr & "'"

            If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            Dim rws1() = _DtTrattPublic.Select("idUt='" & trattamento2.idUt & "'")
            For Each x In rws1
                filter = filter & " OR Trattamento='" & x.Item("ID") & "'"
            Next
        ElseIf trattamento2.idMacc > 0 Then
            Macchinario = True
            filter = filter & " OR Trattamento='" & idTr & "'"

            If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            Dim rws1() = _DtTrattPublic.Select("idMacc='" & trattamento2.idMacc & "'")
            For Each x In rws1
                filter = filter & " OR Trattamento='" & x.Item("ID") & "'"
            Next
        End If

        If idCab > 0 Then filter = filter & " OR Cabina = '" & idCab & "'"
        If idCl > 0 Then filter = filter & " OR Cliente='" & idCl & "'"
        If idanimal > 0 Then filter = filter & " OR idanimale='" & idanimal & "'"

        If IxneTo.LockPremium.ModuloTurni = True Then
            Dim _tur As Boolean = False
            If IsNothing(dtTurniPublic) Then dtTurniPublic = New Turni().returndt("main")
            ' Recurring shifts are matched by weekday. One-off (unaTantum) rows are used instead
            ' when one falls on the appointment's date, and _tur marks that case.
            Dim rws() As DataRow = dtTurniPublic.Select("idUt='" & idOp & "' AND unaTantum='False'")
            Dim rws2() As DataRow = dtTurniPublic.Select("idUt='" & idOp & "' AND unaTantum='True'")
            Dim dt1 As DataTable = dtTurniPublic.Clone
            For Each x As Data.DataRow In rws2
                If CDate(x.Item("dataUnaT")) = AppDateStart.Date Then
                    dt1.ImportRow(x)
                End If
            Next
            If dt1.Rows.Count > 0 Then
                rws = dt1.Select
                _tur = True
            End If
            If rws.Length > 0 Then
                Dim dt As DataTable = dtTurniPublic.Clone
                For Each x As DataRow In rws
                    dt.ImportRow(x)
                Next

                Dim numGiorno As Integer = AppDateStart.DayOfWeek
                ' DayOfWeek gives Sunday as 0. It is remapped to 7 so the day column is compared
                ' against 1..7.
                If numGiorno = 0 Then numGiorno = 7
                Dim rws1() As DataRow
                If _tur = False Then
                    rws1 = dt.Select("day='" & numGiorno & "'")
                Else
                    rws1 = dt.Select
                End If

                If rws1.Length > 0 Then
                    ' Only the first row's tipo decides. A tipo of 3 rejects the day outright, 2
                    ' requires a matching shift, and any other value imposes no shift limit.
                    If rws1(0).Item("tipo") = 3 Then
                        If message = True Then MsgBox(My.Resources.createapp_50, vbExclamation)
                        Return False
                    ElseIf rws1(0).Item("tipo") = 2 Then
                        Dim rwsInter As Boolean = False
                        ' At least one shift row must contain the whole appointment once its da/a
                        ' times are moved onto the appointment's date.
                        For Each x As DataRow In rws1
                            Dim startTurn As Date
                            Dim endTurn As Date
                            startTurn = CDate(x.Item("da"))
                            endTurn = CDate(x.Item("a"))
                            Dim dTS As New DateTime
                            Dim dTE As New DateTime
                            dTS = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, startTurn.Hour, startTurn.Minute, 0)
                            dTE = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, endTurn.Hour, endTurn.Minute, 0)
                            If AppDateStart < dTS Or AppDateStart < dTS Or dateend > dTE Or AppDateStart > dTE Then
                            Else
                                rwsInter = True
                            End If
                        Next
                        If rwsInter = False Then
                            If message = True Then MsgBox(My.Resources.createapp_51, vbExclamation)
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        If IxneTo.LockPremium.ModuloPausaPranzo = True Then
            If IsNothing(dtFeriePublic) Then dtFeriePublic = New Ferie().returndt("main")
            ' Rows with tipo 1 are absolute dal/al intervals. Any overlap with the appointment
            ' rejects it.
            Dim rws() As DataRow = dtFeriePublic.Select("tipo=1 AND idUt='" & idOp & "'")
            If rws.Length > 0 Then
                For Each x As DataRow In rws
                    Dim pausaS As DateTime = CDate(x.Item("dal"))
                    Dim pausaE As DateTime = CDate(x.Item("al"))
                    If AppDateStart >= pausaS AndAlso AppDateStart < pausaE OrElse dateend > pausaS AndAlso dateend <= pausaE OrElse pausaS >= AppDateStart AndAlso pausaS < dateend OrElse pausaE > AppDateStart AndAlso pausaE < dateend Then
                        If message = True Then MsgBox(My.Resources.createapp_52, vbExclamation)
                        Return False
                    End If
                Next
            End If

            If IsNothing(dtFeriePublic) Then dtFeriePublic = New Ferie().returndt("main")
            Dim rws2() As DataRow = dtFeriePublic.Select("tipo=2 AND idUt='" & idOp & "'")
            If rws2.Length > 0 Then
                ' The tipo 2 row, if checked, is a daily break whose times are moved onto the
                ' appointment's date, with its end pulled back 5 minutes. A 13:00–14:00 break
                ' becomes 13:00–13:55, so a 12:30–13:00 appointment still passes.
                If rws2(0).Item("check") = True Then
                    Dim pausaS As DateTime = CDate(rws2(0).Item("dal"))
                    Dim pausaE As DateTime = CDate(rws2(0).Item("al"))
                    Dim pausaStoday As New DateTime
                    Dim pausaEtoday As New DateTime
                    pausaStoday = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, pausaS.Hour, pausaS.Minute, 0)
                    pausaEtoday = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, pausaE.Hour, pausaE.Minute, 0)
                    pausaEtoday = DateAdd(DateInterval.Minute, -5, pausaEtoday)
                    If AppDateStart >= pausaStoday AndAlso AppDateStart < pausaEtoday OrElse dateend > pausaStoday AndAlso dateend <= pausaEtoday OrElse pausaStoday >= AppDateStart AndAlso pausaStoday < dateend OrElse pausaEtoday >= AppDateStart AndAlso pausaEtoday < dateend Then
                        If message = True Then MsgBox(My.Resources.createapp_53, vbExclamation)
                        Return False
                    End If
                End If
            End If
        End If


        Dim RwsDT As Data.DataRow()
        ' Only rows whose ID equals their idApp are compared. Each row's start comes from Ora plus
        ' Planner.BoolToMinInizio. Its end is the "HH:mm" text before the first "-" in
        ' Planner.ReturnFineApp, placed on the appointment's date.
        RwsDT = _dtG.Select("ID=idApp AND ( " & filter & " )")
        For Each x As DataRow In RwsDT
            Dim horaStartRws As String = x.Item("Ora")
            Dim minbool As Integer = Planner.BoolToMinInizio(x)
            Dim HoraEndRws As String = Planner.ReturnFineApp(x, _dtG, False).Split("-")(0).Split(":")(0)
            Dim MinEndRws As String = Planner.ReturnFineApp(x, _dtG, False).Split("-")(0).Split(":")(1)
            Dim rwsData As New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, horaStartRws, minbool, 0)
            Dim rwsDataEnd As New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, HoraEndRws, MinEndRws, 0)

            ' These are half-open interval tests. An appointment that ends exactly when another
            ' starts does not count as overlapping.
            If AppDateStart >= rwsData AndAlso AppDateStart < rwsDataEnd OrElse dateend > rwsData AndAlso dateend <= rwsDataEnd OrElse rwsData >= AppDateStart AndAlso rwsData < dateend OrElse rwsDataEnd >= AppDateStart AndAlso rwsDataEnd < dateend Then
                Dim _bypassOther As Boolean = False
                ' A clash is ignored if the row's idApp is in bypassOtherID, or if the row's ID
                ' equals BypassThisID.
                If Not IsNothing(bypassOtherID) Then

                    For Each zz In bypassOtherID
                        If zz = x.Item("idApp") Then
                            _bypassOther = True
                            Exit For
                        End If
                    Next
                End If

                If BypassThisID <> x.Item("ID") AndAlso Not _bypassOther Then

                    Dim _prenP As Boolean = False
                    Dim _App As New Appuntamento
                    ' Loads the clashing appointment, from the cached _dtAppPublic when present
                    ' and by ID otherwise, so the message can name its treatment and operator.
                    If IsNothing(_dtAppPublic) Then
                        With _App
                            .CaricaDati(x.Item("ID"))
                        End With
                    Else
                        Dim rws1() As DataRow = _dtAppPublic.Select("ID='" + x.Item("ID").ToString + "'")
                        If rws1.Length > 0 Then _App.CaricaDati(rws1(0))
                    End If

                    Dim _MsgBoxResult As MsgBoxResult
                    If message = True Then
                        Dim _mess As String = ""
                        ' The message reason follows the first matching field, in the order
                        ' operator, cabin, treatment, animal, client.
                        If idOp = x.Item("Operatrice") Then
                            _mess = My.Resources.createapp_54
                        ElseIf idCab > 0 AndAlso idCab = x.Item("Cabina") Then
                            _mess = My.Resources.createapp_55
                        ElseIf Macchinario = True AndAlso idTr = x.Item("Trattamento") Then
                            _mess = My.Resources.createapp_56
                        ElseIf idanimal > 0 AndAlso idanimal = x.Item("idanimale") Then
                            _mess = "Attenzione: l'animale è già impegnato per un altro trattamento nello stesso orario!"
                        ElseIf idCl > 0 AndAlso idCl = x.Item("Cliente") Then
                            _mess = My.Resources.createapp_57
                            ' A client clash becomes a Yes/No question when both multi-appointment
                            ' flags are on or the software destination is Toilettatura. Answering
                            ' Yes lets the loop go on to the next row instead of rejecting.
                            If IxneTo.LockPremium.AllowMultiApp = True And IxneTo.AllowMultiAppSetting = True Then
                                _mess = _mess & My.Resources.createapp_58
                                _prenP = True
                            ElseIf Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                                _mess = _mess & My.Resources.createapp_58
                                _prenP = True
                            End If

                        End If
                        _mess = _mess + vbCrLf + vbCrLf + "Problema riscontrato:" + vbCrLf + _App.Trattamento.Nome + " - " + AppDateStart.ToShortTimeString + " / " + dateend.ToShortTimeString + " - " + _App.Operatrice.Nome + " " + _App.Operatrice.Cognome + vbCrLf + "Cliccare su 'Visiona il dettaglio appuntamenti prenotati' e spostare (o eliminare) l'appuntamento."

                        If Not _prenP Then
                            MsgBox(_mess, vbExclamation)
                        Else
                            _MsgBoxResult = MsgBox(_mess, vbQuestion + MsgBoxStyle.YesNo)
                        End If

                    End If
                    If _prenP = False Then
                        Return False
                    ElseIf _MsgBoxResult = MsgBoxResult.No Then
                        Return False
                    End If
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Checks only the cabin: it returns True at once for cabin 0, otherwise False if any
    ''' appointment in the same cabin overlaps. _dtG is passed ByRef, so a day table loaded here is
    ''' handed back to the caller. Unlike the general check, it does not reject an end on the next
    ''' day.
    ''' </summary>
    Friend Function ControlloIntersezioneCabinaConAltriApp(ByVal AppDateStart As Date, ByVal arrayApp() As Boolean, idCab As Integer, Optional BypassThisID As Integer = 0, Optional ByRef _dtG As DataTable = Nothing) As Boolean
        If idCab = 0 Then
            Return True
        End If
        If IsNothing(_dtG) Then _dtG = Appuntamento.DataTableDay(AppDateStart.Date, "")
        'controllo nuovo appuntamento con gli altri
        Dim dateend As New DateTime
        dateend = New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, AppDateStart.Hour, AppDateStart.Minute, 0)
        Dim y As Integer = 0
        Do While arrayApp(y) = True
            dateend = DateAdd(DateInterval.Minute, 5, dateend)
            y += 1
        Loop
        If dateend.Hour > OrarioChiusura Then
            Return False
        ElseIf dateend.Hour = OrarioChiusura Then
            If dateend.Minute > 0 Then
                Return False
            End If
        End If

        Dim filter As String = ""
        If idCab > 0 Then filter = filter & "Cabina = '" & idCab & "'"

        Dim RwsDT As Data.DataRow()
        RwsDT = _dtG.Select(filter)
        For Each x As DataRow In RwsDT
            ' Comparing ID and idApp as strings restricts the check to rows whose ID equals their
            ' idApp, as in the general check.
            If x.Item("ID").ToString = x.Item("idApp").ToString Then
                Dim horaStartRws As String = x.Item("Ora")
                Dim minbool As Integer = Planner.BoolToMinInizio(x)
                Dim HoraEndRws As String = Planner.ReturnFineApp(x, _dtG, False).Split("-")(0).Split(":")(0)
                Dim MinEndRws As String = Planner.ReturnFineApp(x, _dtG, False).Split("-")(0).Split(":")(1)
                Dim rwsData As New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, horaStartRws, minbool, 0)
                Dim rwsDataEnd As New DateTime(AppDateStart.Year, AppDateStart.Month, AppDateStart.Day, HoraEndRws, MinEndRws, 0)

                ' This uses the same overlap rule as the general check, written with
                ' non-short-circuit And/Or. Only the row whose ID equals BypassThisID is skipped,
                ' typically the appointment being moved.
                If AppDateStart >= rwsData And AppDateStart < rwsDataEnd Or dateend > rwsData And dateend <= rwsDataEnd Or (rwsData >= AppDateStart And rwsData < dateend Or rwsDataEnd >= AppDateStart And rwsDataEnd < dateend) Then
                    If BypassThisID <> x.Item("ID") Then
                        Return False
                    End If
                End If
            End If
        Next

        Return True
    End Function


End Module
