' Locates cells and columns in the planner grids, turns a slot row's twelve five-minute flags into
' minute strings, and refreshes the views when the chosen date changes. The grid lookups expect
' each operator to own a hidden column whose row-0 cell holds the operator id, with the time text
' in a neighbouring column. ReturnFineApp combines the flag converters with a table of slot rows
' to give an appointment's end time. The date handler reloads the day's appointments once and
' rebuilds only the grid of the selected tab. Option Compare Text makes the = comparisons of ids
' and type names case-insensitive.
Option Compare Text
Imports SourceGrid

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared against TabControl1.SelectedTab at the end of the date handler to decide whether
    ''' that page is refreshed.
    ''' </summary>
    Private WithEvents ChiDevePagareTabPage As TabPage

    ''' <summary>
    ''' Returns Nothing when no hidden column has the id in row 0 or no row's time text matches;
    ''' only the first matching column is searched.
    ''' </summary>
    Private Function TrovaCellaApp(_ora As String, _idOp As String, Grid1 As Grid) As SourceGrid.Cells.Cell
        Dim r As SourceGrid.Cells.Cell = Nothing

        For i As Int32 = 0 To Grid1.ColumnsCount - 1
            If Grid1.Columns(i).Visible = False Then
                If Grid1(0, i).DisplayText = _idOp Then
                    For j As Int32 = 1 To Grid1.RowsCount - 1
                        ' In this layout the time text sits two columns left of the operator's
                        ' hidden column; matching is by prefix, so "09" matches "09:00" and
                        ' "09:30" alike and the topmost row wins.
                        If Grid1(j, i - 2).DisplayText.StartsWith(_ora) Then
                            r = Grid1(j, i)
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            End If
        Next

        Return r
    End Function
    Private Function TrovaCellaAppConOrarioNascosto(_ora As String, _idOp As String, Grid1 As Grid) As SourceGrid.Cells.Cell
        ' ritorna la cella dell'orario (appuntamento, pausapranzo o ferie)
        ' che Inizia con param _ora o nothing se non trovata
        Dim r As SourceGrid.Cells.Cell = Nothing

        For i As Int32 = 0 To Grid1.ColumnsCount - 1
            If Grid1.Columns(i).Visible = False Then
                If Grid1(0, i).DisplayText = _idOp Then
                    For j As Int32 = 1 To Grid1.RowsCount - 1
                        ' Same search as TrovaCellaApp, except the time text is read one column to
                        ' the right of the hidden column.
                        If Grid1(j, i + 1).DisplayText.StartsWith(_ora) Then
                            r = Grid1(j, i)
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            End If
        Next

        Return r
    End Function
    ''' <summary>
    ''' Returns 0 when no hidden column carries the id, which callers cannot tell apart from a real
    ''' match at column 0.
    ''' </summary>
    Private Function TrovaColonnaOp(_idOp As String, Grid1 As Grid) As Integer
        Dim r As Integer = 0

        For i As Int32 = 0 To Grid1.ColumnsCount - 1
            If Grid1.Columns(i).Visible = False Then
                If Grid1(0, i).DisplayText = _idOp Then
                    r = i
                    Exit For
                End If
            End If
        Next

        Return r
    End Function

    'FUNZIONI PUBBLICHE
    Friend Shared Function BoolToMinInizio(dr As DataRow) As String
        ' The first true flag picks the start minute, flag n meaning (n-1)*5 minutes; e.g. min1
        ' false and min2 true gives "05". When none of min1 to min11 is true the result is "55",
        ' whether or not min12 is set.
        If dr("min1") Then
            Return "00"
        ElseIf dr("min2") Then
            Return "05"
        ElseIf dr("min3") Then
            Return "10"
        ElseIf dr("min4") Then
            Return "15"
        ElseIf dr("min5") Then
            Return "20"
        ElseIf dr("min6") Then
            Return "25"
        ElseIf dr("min7") Then
            Return "30"
        ElseIf dr("min8") Then
            Return "35"
        ElseIf dr("min9") Then
            Return "40"
        ElseIf dr("min10") Then
            Return "45"
        ElseIf dr("min11") Then
            Return "50"
        Else
            Return "55"
        End If
    End Function
    Private Function BoolToMinFine(ByRef dr As DataRow) As String
        ' Scans from min12 downwards so the last true flag wins; the result is that slot's
        ' starting minute, e.g. min7 as the last true flag gives "30", and "00" when min2 to min12
        ' are all false.
        If dr("min12") Then
            Return "55"
        ElseIf dr("min11") Then
            Return "50"
        ElseIf dr("min10") Then
            Return "45"
        ElseIf dr("min9") Then
            Return "40"
        ElseIf dr("min8") Then
            Return "35"
        ElseIf dr("min7") Then
            Return "30"
        ElseIf dr("min6") Then
            Return "25"
        ElseIf dr("min5") Then
            Return "20"
        ElseIf dr("min4") Then
            Return "15"
        ElseIf dr("min3") Then
            Return "10"
        ElseIf dr("min2") Then
            Return "05"
        Else
            Return "00"
        End If
    End Function
    Private Function BoolToMinFineReal(ByRef dr As DataRow) As String
        ' Like BoolToMinFine but five minutes later, i.e. the minute the last slot ends; min12
        ' gives "00", which ReturnFineApp turns into the next hour.
        If dr("min12") Then
            Return "00"
        ElseIf dr("min11") Then
            Return "55"
        ElseIf dr("min10") Then
            Return "50"
        ElseIf dr("min9") Then
            Return "45"
        ElseIf dr("min8") Then
            Return "40"
        ElseIf dr("min7") Then
            Return "35"
        ElseIf dr("min6") Then
            Return "30"
        ElseIf dr("min5") Then
            Return "25"
        ElseIf dr("min4") Then
            Return "20"
        ElseIf dr("min3") Then
            Return "15"
        ElseIf dr("min2") Then
            Return "10"
        Else
            Return "05"
        End If
    End Function
    Friend Function ReturnFineApp(ByRef dr As DataRow, ByRef _dt As DataTable, Optional ByVal _real As Boolean = False) As String 'FF
        Dim r As DataRow()

        ' Slot rows of the appointment sorted by Ora, so the last element holds the highest hour
        ' and the end time is read from it.
        r = _dt.Select("idApp = '" & dr("ID") & "'", "Ora ASC")
        If Not _real Then
            If r.Length <= 0 Then
                Return ""
            End If
            ' Non-real mode: start of the last slot, e.g. Ora 9 with min7 as last true flag gives
            ' "09:30".
            Return CInt(r(r.Length - 1)("Ora")).ToString("00") & ":" & BoolToMinFine(r(r.Length - 1))
        Else
            ' Both branches return "" for an appointment with no slot rows.
            If r.Length <= 0 Then
                Return ""
            End If
            Dim c As String = BoolToMinFineReal(r(r.Length - 1))
            If c <> "00" Then
                Return CInt(r(r.Length - 1)("Ora")).ToString("00") & ":" & c
            Else
                ' Only min12 yields "00" here, so the hour is advanced: Ora 10 with min12 set
                ' gives "11:00", while Ora 9 ending on min7 gives "09:35".
                Return CInt(r(r.Length - 1)("Ora") + 1).ToString("00") & ":" & c
            End If
        End If

    End Function

    'FUNZIONI LOCALI
    Private Sub cleanGrid()
        Grid1.SuspendLayout()
        ' One view instance is shared by every replaced cell, so all of them render from this same
        ' object.
        Dim v As New SourceGrid.Cells.Views.Cell
        v.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

        ' Starts at column 2 and row 1, leaving the first two columns and the header row
        ' untouched; hidden operator columns are skipped.
        For i As Integer = 2 To Grid1.Columns.Count - 1
            If Grid1.Columns(i).Visible Then
                For j As Integer = 1 To Grid1.Rows.Count - 1
                    If IsNothing(Grid1(j, i)) Then
                        ResetFilteredCells()
                    End If
                    ' Only cells whose view is exactly the base view type are reset; subclassed
                    ' views, such as those set for appointments, keep their look because the type
                    ' name must match exactly.
                    If (Grid1(j, i).View.GetType.FullName = "SourceGrid.Cells.Views.Cell") Then
                        Grid1(j, Grid1.Columns(i).Index).View = v
                    End If
                Next j
            End If
        Next
        Grid1.ResumeLayout()
    End Sub
    Private Sub updateSize() Handles larghezzacolonneButton.Click
        MsgBox(My.Resources.planner_23, vbInformation)
        ' The message is shown first and the column widths are written only after the user closes
        ' it.
        ScriviColonne()
    End Sub

    'FUNZIONI AUSILIARIE aggiunte in v1.0.0.1
    Friend Sub MonthCalendar1_DateChanged() Handles DateTimePicker1.ValueChanged
        _totalReset = False
        'prima cosa devo eliminare tutto (se si può fare alla fine sarebbe meglio) 
        'ciò che è inserito in memoria tranne appuntamenti x cliente e orari di lavoro
        Dim dt As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")
        cleanGrid()

        ' The main grid is repopulated only while its panel is visible, but cleanGrid above resets
        ' its views in every case.
        If Grid1Panel.Visible Then
            PopolaVistaGiornata(DateTimePicker1.Value.Date, dt)
            SearchFreeSpaceForApp()
        End If

        ' Each branch clears rows and columns before recreating the view, since the create
        ' routines build the layout from scratch; only the selected tab's grid is rebuilt.
        If TabControl1.SelectedTab Is DettaglioPage Then
            Grid2.Rows.Clear()
            Grid2.Columns.Clear()
            CreaVistaDettaglio()
        End If
        If TabControl1.SelectedTab Is CabinePage Then
            Grid3.Rows.Clear()
            Grid3.Columns.Clear()
            If CreaNuovaVistaOrarioNascostoCabine(Grid3, True, True) Then
                PopolaVistaGiornataCabina(DateTimePicker1.Value.Date, Grid3)
            End If
        End If
        If TabControl1.SelectedTab Is TrattamentiPage Then
            Grid4.Rows.Clear()
            Grid4.Columns.Clear()
            CreaNuovaVistaOrarioNascosto(Grid4, True, True)
            PopolaVistaGiornataDettaglio(DateTimePicker1.Value.Date, Grid4, False, True)

            ' The operator table is loaded lazily and cached in dtPublic, so later date changes
            ' reuse it; DEL='False' then keeps only operators that are not deleted.
            If IsNothing(dtPublic._dtOpPublic) Then dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
            Dim dtRows() As DataRow = dtPublic._dtOpPublic.Select("DEL='False'")
            For Each dr As DataRow In dtRows
                ' Overlays are tried in order: shifts only when ScriviFerie returns False, lunch
                ' break only when ScriviTurni also returns False.
                If Not ScriviFerie(Grid4, CInt(dr("ID")), True, False) Then
                    If Not ScriviTurni(Grid4, CInt(dr("ID")), True, False, False) Then
                        ScriviPausaPranzo(Grid4, CInt(dr("ID")), True, False)
                    End If
                End If
            Next
        End If
        If TabControl1.SelectedTab Is PrincipalePAge Then
            Grid5.Rows.Clear()
            Grid5.Columns.Clear()
            CreaNuovaVistaOrarioNascosto(Grid5, True, False)

            PopolaVistaAlternativa(DateTimePicker1.Value.Date, Grid5, True, True, dt)


            If IsNothing(dtPublic._dtOpPublic) Then dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
            Dim dtRows() As DataRow = dtPublic._dtOpPublic.Select("DEL='False'")
            For Each dr As DataRow In dtRows
                ' Same chain as for Grid4, but with the fourth argument True, so the three writers
                ' are called with different options for this grid.
                If Not ScriviFerie(Grid5, CInt(dr("ID")), True, True) Then
                    If Not ScriviTurni(Grid5, CInt(dr("ID")), True, True, False) Then
                        ScriviPausaPranzo(Grid5, CInt(dr("ID")), True, True)
                    End If
                End If
            Next
        End If
        If TabControl1.SelectedTab Is ChiDevePagareTabPage Then
            ChiDevePagareTabPage_Enter()
        End If
    End Sub

End Class
