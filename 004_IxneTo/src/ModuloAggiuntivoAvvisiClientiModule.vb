' Tells the user by message box when a customer's requested treatment, or group of treatments, can
' now be booked because an appointment was deleted or moved. FunzioneControlloAvvClienti reads the
' day's customer notices. For each notice it tries start times in 5-minute steps and hands each
' slot to FunzioneAvvisoCliente, stopping at the first True. returnDurataTotale gives the length
' of a semicolon-separated treatment list. The treatment table in _DtTrattPublic is loaded only
' when it is still Nothing and is then reused.
Option Compare Text
Module ModuloAggiuntivoAvvisiClientiModule
    Private Function FunzioneAvvisoCliente(ByVal idtrattamento As String, ByVal idOp As Integer, ByVal data As Date, ByVal ora1 As Integer, ByVal min1 As Integer, ByVal ora2 As Integer, ByVal min2 As Integer, ByVal cl As String, Optional ByVal bypassIdApp As Integer = 0) As Boolean
        Dim datacorrente1 As New Date(CDate(data).Year, CDate(data).Month, CDate(data).Day, ora1, min1, 0)
        Dim datacorrente2 As New Date(CDate(data).Year, CDate(data).Month, CDate(data).Day, ora2, min2, 0)
        ' Returning True ends the caller's scan, so an empty slot or one outside opening hours
        ' stops it just as a shown notice does. With closing hour 19, an end of 19:00 passes and
        ' 19:05 returns here.
        If datacorrente2 <= datacorrente1 Then Return True
        If datacorrente2.Hour > OrarioChiusura Then
            Return True
        ElseIf datacorrente2.Hour = OrarioChiusura Then
            If datacorrente2.Minute > 0 Then Return True
        End If
        If datacorrente1.Hour < OrarioApertura Then Return True

        ' Each 5-minute block of the slot gets one True entry, counted up from index 0. A
        ' 45-minute slot fills indexes 0 to 8, and a 47-minute slot fills 10 entries because the
        ' loop rounds up. The 289 entries cover 1440 minutes, one whole day.
        Dim nmin As Integer = DateDiff(DateInterval.Minute, datacorrente1, datacorrente2)
        Dim durata_2(288) As Boolean
        Dim count As Integer = 0
        Do Until nmin <= 0
            durata_2(count) = True
            nmin -= 5 : count += 1
        Loop
        ' The day's appointments are loaded once and shared by every intersection check below.
        Dim _dt As DataTable = Appuntamento.DataTableDay(datacorrente1.Date, "")
        ' For a group, the message appears only if every listed treatment fits; one failure falls
        ' through to Return False.
        If idtrattamento.Contains(";") Then
            'avviso disponibilita multiplo
            Dim possibileDopo = True
            Dim s As String = String.Empty
            For Each id As String In idtrattamento.Split(";")
                If id = String.Empty Then
                    Continue For
                End If
                Dim t As New Trattamento
                t.CaricaDati(CInt(id))
                Dim bo = ControlloIntersezioneConAltriApp(datacorrente1, durata_2, idOp, t.ID, t.AssMacc, _dt, t, 0, 0, False, 0, Nothing, 0)
                If bo Then
                    s &= t.Nome & vbCrLf                ' se si può prenotare il successivo
                Else
                    possibileDopo = False
                End If
            Next
            If possibileDopo Then
                MsgBox("Avendo eliminato o spostato questo appuntamento ora è possibile prenotare i seguenti trattamenti per il cliente " & cl & ":" & vbCrLf & s, MsgBoxStyle.Information)
                Return True
            End If
        Else
            'avviso disponibilita singolo
            Dim t As New Trattamento
            t.CaricaDati(CInt(idtrattamento))
            If ControlloIntersezioneConAltriApp(datacorrente1, durata_2, idOp, t.ID, t.AssMacc, _dt, t, 0, 0, False, 0, Nothing, 0) Then
                MsgBox("Avviso: Avendo eliminato o spostato questo appuntamento ora è possibile prenotare " & t.Nome & " per il cliente " & cl & ".", MsgBoxStyle.Information)
                Return True
            End If
        End If
        Return False
    End Function
    Public Sub FunzioneControlloAvvClienti(ByVal data As Date, ByVal idOp As Integer)
        Dim ac As New AvvisoCliente
        Dim dt As DataTable = ac.ReturnDTDay(data.Date)
        For Each row As DataRow In dt.Rows
            ' Notices flagged noNotification never produce a message.
            If row("noNotification") = True Then Continue For
            Dim inizio As DateTime = row("da")
            Dim fine As DateTime = row("a")
            Dim nmin As Integer = DateDiff(DateInterval.Minute, inizio, fine)
            ' The range includes both ends, so a 30-minute window from da to a tries the offsets
            ' 0, 5 and so on up to 30, which is 7 starts. Each slot's end comes from the treatment
            ' duration, so it can pass a.
            For start As Integer = 0 To nmin Step 5
                ' A null BLOG means a single treatment taken from the Trattamento column;
                ' otherwise BLOG holds the group's IDs.
                If IsDBNull(row("BLOG")) Then
                    Dim t As New Trattamento
                    If IsNothing(_DtTrattPublic) Then
                        _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                    End If
                    Dim rows() As DataRow = _DtTrattPublic.Select("ID='" & row("Trattamento") & "'")
                    t.CaricaDati(rows(0), True)
                    Dim inizioT As DateTime = DateAdd(DateInterval.Minute, start, inizio)
                    Dim fineT As DateTime = DateAdd(DateInterval.Minute, t.Durata, inizioT)
                    If FunzioneAvvisoCliente(row("Trattamento"), idOp, data, inizioT.Hour, inizioT.Minute, fineT.Hour, fineT.Minute, row("Cliente1")) = True Then
                        Exit For
                    End If
                Else
                    Dim inizioT As DateTime = DateAdd(DateInterval.Minute, start, inizio)
                    ' The whole group must fit in one slot, so its length is the sum of the member
                    ' durations.
                    Dim fineT As DateTime = DateAdd(DateInterval.Minute, returnDurataTotale(row("BLOG").ToString), inizioT)
                    If FunzioneAvvisoCliente(row("BLOG"), idOp, data, inizioT.Hour, inizioT.Minute, fineT.Hour, fineT.Minute, row("Cliente1")) = True Then
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub
    Public Function returnDurataTotale(ByVal BLOG As String) As Integer
        Dim durtot As Integer = 0
        ' Empty entries are skipped, so "3;7;" sums treatments 3 and 7 only. Each ID is loaded
        ' with its own CaricaDati call.
        For Each id As String In BLOG.Split(";")
            If id = String.Empty Then
                Continue For
            End If
            Dim t As New Trattamento
            t.CaricaDati(CInt(id))
            durtot += t.Durata
        Next
        Return durtot
    End Function
End Module
