' Greys out, in a SourceGrid planner, the time slots when one user is not on shift for the day
' chosen in DateTimePicker1. ScriviTurni reads the user's weekly shifts from the shared table
' dtPublic.dtTurniPublic, which it loads on first use. A one-off shift stored for that exact date
' replaces the weekly rows. It locates the grid rows with TrovaCellaApp, or with
' TrovaCellaAppConOrarioNascosto when the time column is hidden, using times built from the shift
' rows, OrarioApertura and OrarioChiusura. It then restyles, merges or removes cells in the
' columns to the left of the cell it finds.
Option Compare Text

Imports System.Data.SqlClient
Imports DevAge.Drawing
Imports SourceGrid

Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Cells.Editors
Imports DevAge


Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are treated as five-minute slots, which is why every end time is moved back five
    ''' minutes before lookup. The colour style and tooltip controller are built once per call and
    ''' shared by every cell marked. Returns True only when a tipo 3 shift is drawn completely. It
    ''' returns False for a past date, a missing anchor cell, an exception, a tipo other than 2 or
    ''' 3, a tipo 2 shift with more than two rows, and a completed tipo 2 drawing.
    ''' </summary>
    Function ScriviTurni(ByRef Grid1 As Grid, idUt As Integer, OrarioNascosto As Boolean, Optional nascondicolonna As Boolean = False, Optional NascondiPiu As Boolean = False) As Boolean
        '19/06/2022
        'ritorna true se turno ha disponibilità custom quindi altezza maggiore di 1
        Dim ris As Boolean = False

        ' Past days are never marked: the grid is left untouched and the result is False.
        If DateTimePicker1.Value.Date < Today.Date Then
            Return False
        End If
        Try
            Dim CellaGiorno As New SourceGrid.Cells.Views.Cell
            CellaGiorno.BackColor = Color.Orange
            CellaGiorno.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
            CellaGiorno.ForeColor = Color.White
            CellaGiorno.WordWrap = True

            Dim toolTip As New SourceGrid.Cells.Controllers.ToolTipText
            toolTip.ToolTipIcon = ToolTipIcon.Info
            toolTip.ToolTipTitle = "Info"
            toolTip.IsBalloon = True

            ' DayOfWeek is 0 for Sunday and 1 to 6 for Monday to Saturday. Mapping Sunday to 7
            ' gives the 1..7 numbering that the "day" filter below is matched against.
            Dim giorno As Integer = DateTimePicker1.Value.DayOfWeek

            If giorno = 0 Then
                'siamo in caso Domenica
                giorno = 7
            End If
            ' The shared table is loaded only once and reused by later calls. Shift edits made
            ' after loading are not seen until dtTurniPublic is set back to Nothing.
            If IsNothing(dtPublic.dtTurniPublic) Then
                dtPublic.dtTurniPublic = New Turni().returndt("main")
            End If

            Dim rowsTurno As DataRow()
            ' Keeps only the weekly, non one-off rows for this user and weekday. For idUt 12 on a
            ' Wednesday the filter is "unaTantum='False' AND idUt=12 AND day =3".
            rowsTurno = dtPublic.dtTurniPublic.Select("unaTantum='False' AND idUt=" & idUt & " AND " & "day =" & giorno)
            ' If any one-off row for this user carries exactly the picked date, Select with no
            ' filter hands back every row of dtUna. Those rows then replace the weekly rows
            ' entirely, including when there are more than one.
            Dim dtUna As DataTable = New Turni().returndtUnaTantum(idUt, DateTimePicker1.Value.Date)
            For Each rowUna As DataRow In dtUna.Rows
                If CDate(rowUna("dataUnaT")) = DateTimePicker1.Value.Date Then
                    rowsTurno = dtUna.Select
                    Exit For
                End If
            Next

            ' NumRighe is a column offset from the anchor cell to the cell whose text holds the
            ' time. It is read only in the visible-time tipo 3 branch, where it is -2.
            Dim NumRighe As Integer = -2
            If OrarioNascosto Then NumRighe = 1
            ' With no shift rows for the day nothing is drawn and False is returned. Otherwise the
            ' first row's tipo picks the layout: 3 covers the whole opening span, and 2 covers
            ' everything outside the shift hours.
            If rowsTurno.Length > 0 Then
                If rowsTurno(0)("tipo") = 3 Then
                    If OrarioNascosto Then
                        ' Hidden-time layout for tipo 3: the day is drawn as blocks of five rows,
                        ' each merged into one cell with RowSpan 5. The guard stops before a block
                        ' would run past the last row, so a final partial block is left unmarked.
                        For i As Integer = 0 To Grid1.Rows.Count - 1 Step 5
                            If i + 5 > Grid1.Rows.Count - 1 Then Exit For
                            ' The opening anchor is looked up with the bare hour, for example
                            ' "08", rather than "HH:mm". The same cell comes back on every pass,
                            ' and i moves each block down from it.
                            Dim cella As Cell = TrovaCellaAppConOrarioNascosto(OrarioApertura.ToString("00"), idUt, Grid1)
                            If IsNothing(cella) Then
                                Return False
                            End If
                            ' The marked cell sits two columns left of the anchor. Its tooltip
                            ' begins with that column's header text from row 0.
                            CType(Grid1(cella.Row.Index + i, cella.Column.Index - 2), ICellVirtual).AddController(toolTip)
                            Grid1(cella.Row.Index + i, cella.Column.Index - 2).ToolTipText = Grid1(0, cella.Column.Index - 2).Value & ": " & My.Resources.planner_48
                            CType(Grid1(cella.Row.Index + i, cella.Column.Index - 2), ICellVirtual).View = CellaGiorno
                            Grid1(cella.Row.Index + i, cella.Column.Index - 2).Value = My.Resources.planner_49

                            ' countMulti runs 2, 3, 4, 5, so up to the four cells below the block
                            ' head are removed before RowSpan 5 is applied. A cell that is already
                            ' Nothing means an earlier span covers it, and clearing stops there.
                            Dim countMulti As Integer = 1
                            Dim CellaDopo As Integer = cella.Row.Index + i
                            Do
                                countMulti += 1
                                CellaDopo += 1
                                If IsNothing(Grid1(CellaDopo, cella.Column.Index - 2)) Then
                                    'siamo in caso di rowSpan
                                    Exit Do
                                End If
                                Grid1(CellaDopo, cella.Column.Index - 2) = Nothing
                            Loop Until countMulti Mod 5 = 0
                            Grid1(cella.Row.Index + i, cella.Column.Index - 2).RowSpan = 5

                        Next
                    Else
                        ' Visible-time layout for tipo 3: each row from opening to closing is
                        ' coloured one by one, with no merging. The cell one column left of the
                        ' anchor is removed on each coloured row.
                        Dim cella As Cell = TrovaCellaApp(OrarioApertura.ToString("00"), idUt, Grid1)
                        If IsNothing(cella) Then
                            Return False
                        End If
                        CType(Grid1(cella.Row.Index, cella.Column.Index - 2), ICellVirtual).AddController(toolTip)
                        Grid1(cella.Row.Index, cella.Column.Index - 2).ToolTipText = Grid1(0, cella.Column.Index - 2).Value & ": " & My.Resources.planner_48

                        CType(Grid1(cella.Row.Index, cella.Column.Index - 2), ICellVirtual).View = CellaGiorno
                        Grid1(cella.Row.Index, cella.Column.Index - 1) = Nothing

                        Dim countMulti As Integer = 1
                        ' The 2016-01-01 date only carries the hour. With OrarioChiusura 19 the
                        ' stop label becomes 18:55, the last slot before closing.
                        Dim OraChiusura As DateTime = New DateTime(2016, 1, 1, OrarioChiusura, 0, 0)
                        OraChiusura = DateAdd(DateInterval.Minute, -5, OraChiusura)

                        ' If the opening row's time text already starts with the closing hour, for
                        ' example "19:00", the loop is skipped. Only the opening row is then
                        ' coloured.
                        If Not Grid1(cella.Row.Index, cella.Column.Index + NumRighe).Value.ToString.StartsWith(OrarioChiusura.ToString("00") & ":00") Then 'Controllo se turno None Stop
                            ' The loop is inclusive: the row whose time starts with the stop
                            ' label, such as "18:55", is coloured before it exits. It also exits
                            ' early on a row whose marked cell was already removed by a span.
                            Dim CellaDopo As Integer = cella.Row.Index
                            Do
                                countMulti += 1
                                CellaDopo += 1

                                If IsNothing(Grid1(CellaDopo, cella.Column.Index - 2)) Then
                                    'siamo in caso di rowSpan
                                    Exit Do
                                End If
                                CType(Grid1(CellaDopo, cella.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                Grid1(CellaDopo, cella.Column.Index - 2).ToolTipText = Grid1(0, cella.Column.Index - 2).Value & ": " & My.Resources.planner_48

                                CType(Grid1(CellaDopo, cella.Column.Index - 2), ICellVirtual).View = CellaGiorno

                                Grid1(CellaDopo, cella.Column.Index - 1) = Nothing

                            Loop Until CStr(Grid1(CellaDopo, cella.Column.Index + NumRighe).Value).StartsWith(OraChiusura.Hour.ToString("00") & ":" & OraChiusura.Minute.ToString("00"))
                        End If


                    End If
                    ' True is set only here, after a tipo 3 day has been drawn.
                    ris = True
                ElseIf rowsTurno(0)("tipo") = 2 Then
                    ' A single tipo 2 row is one continuous shift. Slots between opening and its
                    ' start, and between its end and the last grid row, are marked.
                    If rowsTurno.Length = 1 Then
                        Dim da As Date = rowsTurno(0)("da")
                        Dim a As Date = rowsTurno(0)("a")
                        ' "a" becomes the start of the last slot worked. A shift ending at 13:00
                        ' looks up "12:55", and adding five minutes back later recovers 13:00 for
                        ' the closing check.
                        a = DateAdd(DateInterval.Minute, -5, a)
                        If OrarioNascosto Then
                            Dim cellaDa As Cell = TrovaCellaAppConOrarioNascosto(da.Hour.ToString("00") & ":" & da.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaA As Cell = TrovaCellaAppConOrarioNascosto(a.Hour.ToString("00") & ":" & a.Minute.ToString("00"), idUt, Grid1)
                            ' Only the shift-start cell is required. A missing opening or end cell
                            ' just skips the matching before or after block.
                            Dim cellaApertura As Cell = TrovaCellaAppConOrarioNascosto(OrarioApertura.ToString("00"), idUt, Grid1)
                            If IsNothing(cellaDa) Then
                                Return False
                            End If
                            ' A shift starting exactly at the opening hour, for example
                            ' OrarioApertura 8 with da 08:00, has no gap before it to mark.
                            If Not IsNothing(cellaApertura) AndAlso Not (da.Hour = OrarioApertura And da.Minute = 0) Then
                                ' The gap before the shift is cut into merged blocks of up to five
                                ' rows, each ending before the shift-start row. With opening at
                                ' row 10 and the shift at row 23, the blocks are 10 to 14, 15 to
                                ' 19 and 20 to 22, the last with RowSpan 3.
                                For i As Integer = cellaApertura.Row.Index To cellaDa.Row.Index - 1 Step 5
                                    If i > cellaDa.Row.Index - 1 Then Exit For
                                    CType(Grid1(i, cellaApertura.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(i, cellaApertura.Column.Index - 2).Value = My.Resources.planner_50
                                    CType(Grid1(i, cellaApertura.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                    Grid1(i, cellaApertura.Column.Index - 2).ToolTipText = Grid1(0, cellaApertura.Column.Index - 2).Value & " " & My.Resources.planner_51

                                    Dim countMulti As Integer = 1
                                    ' countMulti ends as the number of rows in the block: the head
                                    ' plus each following row removed before hitting the grid end
                                    ' or the shift-start row.
                                    For x = i + 1 To i + 4
                                        If x > Grid1.Rows.Count - 1 Then
                                            Exit For

                                        End If
                                        If x > cellaDa.Row.Index - 1 Then
                                            Exit For
                                        End If
                                        Grid1(x, cellaDa.Column.Index - 2) = Nothing
                                        countMulti += 1
                                    Next

                                    Grid1(i, cellaApertura.Column.Index - 2).RowSpan = countMulti

                                Next
                            End If

                            If Not IsNothing(cellaA) Then
                                ' Adding the five minutes back gives the real end time. If it
                                ' equals the closing hour on the dot, for example 19:00, there is
                                ' no gap after the shift.
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, a)
                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    ' After the shift, blocks start on the row below the last
                                    ' worked slot and run to the bottom of the grid. The last
                                    ' block is shortened when fewer than five rows remain.
                                    For i As Integer = cellaA.Row.Index + 1 To Grid1.Rows.Count - 1 Step 5
                                        If i > Grid1.Rows.Count - 1 Then Exit For
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaA.Column.Index - 2).Value = My.Resources.planner_50
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaA.Column.Index - 2).ToolTipText = Grid1(0, cellaA.Column.Index - 2).Value & " " & My.Resources.planner_51

                                        Dim countMulti As Integer = 1
                                        For x = i + 1 To i + 4
                                            If x > Grid1.Rows.Count - 1 Then
                                                Exit For

                                            End If

                                            Grid1(x, cellaA.Column.Index - 2) = Nothing
                                            countMulti += 1
                                        Next

                                        Grid1(i, cellaA.Column.Index - 2).RowSpan = countMulti

                                    Next
                                End If
                            End If

                        Else
                            ' Visible-time tipo 2: gaps are coloured row by row with no merging.
                            ' The cell one column left of the anchor is removed on each coloured
                            ' row instead.
                            Dim cellaDa As Cell = TrovaCellaApp(da.Hour.ToString("00") & ":" & da.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaA As Cell = TrovaCellaApp(a.Hour.ToString("00") & ":" & a.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaApertura As Cell = TrovaCellaApp(OrarioApertura.ToString("00"), idUt, Grid1)
                            If IsNothing(cellaDa) Then
                                Return False
                            End If
                            ' The opening row is coloured and its neighbour removed, but it gets
                            ' no tooltip. Tooltips start from the next row and stop at the row
                            ' before the shift starts.
                            If Not IsNothing(cellaApertura) AndAlso Not (da.Hour = OrarioApertura And da.Minute = 0) Then
                                CType(Grid1(cellaApertura.Row.Index, cellaApertura.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                Grid1(cellaApertura.Row.Index, cellaApertura.Column.Index - 1) = Nothing

                                Dim countMulti As Integer = 1
                                For i As Integer = cellaApertura.Row.Index + 1 To cellaDa.Row.Index - 1
                                    CType(Grid1(i, cellaDa.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(i, cellaDa.Column.Index - 1) = Nothing
                                    CType(Grid1(i, cellaDa.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                    Grid1(i, cellaDa.Column.Index - 2).ToolTipText = Grid1(0, cellaDa.Column.Index - 2).Value & " " & My.Resources.planner_51


                                    countMulti += 1
                                Next
                            End If
                            ' Marks from the row after the last worked slot to the grid end,
                            ' unless the shift closes exactly at closing time. Again the first row
                            ' of the gap gets no tooltip.
                            If Not IsNothing(cellaA) Then
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, a)

                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    CType(Grid1(cellaA.Row.Index + 1, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(cellaA.Row.Index + 1, cellaA.Column.Index - 1) = Nothing

                                    Dim countMulti As Integer = 1
                                    For i As Integer = cellaA.Row.Index + 2 To Grid1.Rows.Count - 1
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaA.Column.Index - 1) = Nothing
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaA.Column.Index - 2).ToolTipText = Grid1(0, cellaA.Column.Index - 2).Value & " " & My.Resources.planner_51

                                        countMulti += 1
                                    Next

                                End If
                            End If
                        End If
                    ElseIf rowsTurno.Length = 2 Then
                        ' Two tipo 2 rows form a split shift. The row whose Rientro is False is
                        ' the first period, and the other is the return period, whatever order the
                        ' DataTable gives them.
                        Dim rowMain As DataRow
                        Dim rowSec As DataRow

                        If rowsTurno(0)("Rientro") = False Then
                            rowMain = rowsTurno(0)
                            rowSec = rowsTurno(1)
                        Else
                            rowSec = rowsTurno(0)
                            rowMain = rowsTurno(1)
                        End If
                        Dim da As Date = rowMain("da")
                        Dim a As Date = rowMain("a")
                        ' Both end times are moved back five minutes for the same last-slot lookup
                        ' used in the single-period case. A period from 14:00 to 18:00 looks up
                        ' "14:00" and "17:55".
                        a = DateAdd(DateInterval.Minute, -5, a)
                        Dim db As Date = rowSec("da")
                        Dim b As Date = rowSec("a")
                        b = DateAdd(DateInterval.Minute, -5, b)

                        If OrarioNascosto Then
                            Dim cellaDa As Cell = TrovaCellaAppConOrarioNascosto(da.Hour.ToString("00") & ":" & da.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaA As Cell = TrovaCellaAppConOrarioNascosto(a.Hour.ToString("00") & ":" & a.Minute.ToString("00"), idUt, Grid1)

                            Dim cellaDb As Cell = TrovaCellaAppConOrarioNascosto(db.Hour.ToString("00") & ":" & db.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaB As Cell = TrovaCellaAppConOrarioNascosto(b.Hour.ToString("00") & ":" & b.Minute.ToString("00"), idUt, Grid1)
                            ' Unlike the single-period case, all four boundary cells must be
                            ' found, otherwise nothing is drawn and False is returned.
                            If IsNothing(cellaDa) Then
                                Return False
                            End If
                            If IsNothing(cellaA) Then
                                Return False
                            End If
                            If IsNothing(cellaDb) Then
                                Return False
                            End If
                            If IsNothing(cellaB) Then
                                Return False
                            End If

                            ' The opening anchor is looked up only after the four boundaries are
                            ' known to exist.
                            Dim cellaApertura As Cell = TrovaCellaAppConOrarioNascosto(OrarioApertura.ToString("00"), idUt, Grid1)

                            ' Marks the gap before the first period with the same five-row merged
                            ' blocks as the single-period case.
                            If Not IsNothing(cellaApertura) AndAlso Not (da.Hour = OrarioApertura And da.Minute = 0) Then
                                For i As Integer = cellaApertura.Row.Index To cellaDa.Row.Index - 1 Step 5
                                    If i > cellaDa.Row.Index - 1 Then Exit For
                                    CType(Grid1(i, cellaApertura.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(i, cellaApertura.Column.Index - 2).Value = My.Resources.planner_50
                                    CType(Grid1(i, cellaApertura.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                    Grid1(i, cellaApertura.Column.Index - 2).ToolTipText = Grid1(0, cellaApertura.Column.Index - 2).Value & " " & My.Resources.planner_51

                                    Dim countMulti As Integer = 1
                                    For x = i + 1 To i + 4
                                        If x > Grid1.Rows.Count - 1 Then
                                            Exit For

                                        End If
                                        If x > cellaDa.Row.Index - 1 Then
                                            Exit For
                                        End If
                                        Grid1(x, cellaApertura.Column.Index - 2) = Nothing
                                        countMulti += 1
                                    Next

                                    Grid1(i, cellaApertura.Column.Index - 2).RowSpan = countMulti

                                Next
                            End If


                            ' The break between periods is marked from the row after the first
                            ' period's last slot to the row before the return period starts.
                            ' Blocks are clipped at the return start, so a 45-minute break over
                            ' nine rows becomes spans of 5 and 4.
                            If Not IsNothing(cellaA) Then
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, a)
                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    ' Unlike the other block loops, this one checks only the
                                    ' return-start row and not the grid end. Both bounds come from
                                    ' cells already found in the grid.
                                    For i As Integer = cellaA.Row.Index + 1 To cellaDb.Row.Index - 1 Step 5
                                        If i > cellaDb.Row.Index - 1 Then Exit For
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaA.Column.Index - 2).Value = My.Resources.planner_50
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaA.Column.Index - 2).ToolTipText = Grid1(0, cellaA.Column.Index - 2).Value & " " & My.Resources.planner_51

                                        Dim countMulti As Integer = 1
                                        For x = i + 1 To i + 4
                                            If x > cellaDb.Row.Index - 1 Then
                                                Exit For
                                            End If
                                            Grid1(x, cellaA.Column.Index - 2) = Nothing
                                            countMulti += 1
                                        Next

                                        Grid1(i, cellaA.Column.Index - 2).RowSpan = countMulti

                                    Next
                                End If
                            End If

                            ' After the return period, blocks run to the end of the grid, skipped
                            ' when the return period ends exactly at the closing hour.
                            If Not IsNothing(cellaB) Then
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, b)
                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    For i As Integer = cellaB.Row.Index + 1 To Grid1.Rows.Count - 1 Step 5
                                        If i > Grid1.Rows.Count - 1 Then Exit For
                                        CType(Grid1(i, cellaB.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaB.Column.Index - 2).Value = My.Resources.planner_50
                                        CType(Grid1(i, cellaB.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaB.Column.Index - 2).ToolTipText = Grid1(0, cellaB.Column.Index - 2).Value & " " & My.Resources.planner_51

                                        Dim countMulti As Integer = 1
                                        For x = i + 1 To i + 4
                                            If x > Grid1.Rows.Count - 1 Then
                                                Exit For
                                            End If
                                            Grid1(x, cellaB.Column.Index - 2) = Nothing
                                            countMulti += 1
                                        Next

                                        Grid1(i, cellaB.Column.Index - 2).RowSpan = countMulti

                                    Next
                                End If
                            End If


                        Else
                            ' Visible-time split shift: the same three gaps as the hidden layout
                            ' are coloured row by row, with the neighbour cell removed, instead of
                            ' being merged.
                            Dim cellaDa As Cell = TrovaCellaApp(da.Hour.ToString("00") & ":" & da.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaA As Cell = TrovaCellaApp(a.Hour.ToString("00") & ":" & a.Minute.ToString("00"), idUt, Grid1)

                            Dim cellaDb As Cell = TrovaCellaApp(db.Hour.ToString("00") & ":" & db.Minute.ToString("00"), idUt, Grid1)
                            Dim cellaB As Cell = TrovaCellaApp(b.Hour.ToString("00") & ":" & b.Minute.ToString("00"), idUt, Grid1)
                            ' All four boundary cells are required here too, before anything is
                            ' drawn.
                            If IsNothing(cellaDa) Then
                                Return False
                            End If
                            If IsNothing(cellaA) Then
                                Return False
                            End If
                            If IsNothing(cellaDb) Then
                                Return False
                            End If
                            If IsNothing(cellaB) Then
                                Return False
                            End If

                            Dim cellaApertura As Cell = TrovaCellaApp(OrarioApertura.ToString("00"), idUt, Grid1)

                            ' The opening row is coloured without a tooltip. The rows up to the
                            ' one before the first period starts get colour and tooltip.
                            If Not IsNothing(cellaApertura) AndAlso Not (da.Hour = OrarioApertura And da.Minute = 0) Then
                                CType(Grid1(cellaApertura.Row.Index, cellaApertura.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                Grid1(cellaApertura.Row.Index, cellaApertura.Column.Index - 1) = Nothing

                                Dim countMulti As Integer = 1
                                For i As Integer = cellaApertura.Row.Index + 1 To cellaDa.Row.Index - 1
                                    CType(Grid1(i, cellaDa.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(i, cellaDa.Column.Index - 1) = Nothing
                                    CType(Grid1(i, cellaDa.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                    Grid1(i, cellaDa.Column.Index - 2).ToolTipText = Grid1(0, cellaDa.Column.Index - 2).Value & " " & My.Resources.planner_51


                                    countMulti += 1
                                Next
                            End If


                            ' The break runs from the row after the first period's last slot up to
                            ' the row before the return starts. Its first row gets colour but no
                            ' tooltip.
                            If Not IsNothing(cellaA) Then
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, a)
                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    CType(Grid1(cellaA.Row.Index + 1, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(cellaA.Row.Index + 1, cellaA.Column.Index - 1) = Nothing
                                    Dim countMulti As Integer = 1

                                    For i As Integer = cellaA.Row.Index + 2 To cellaDb.Row.Index - 1
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaA.Column.Index - 1) = Nothing
                                        CType(Grid1(i, cellaA.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaA.Column.Index - 2).ToolTipText = Grid1(0, cellaA.Column.Index - 2).Value & " " & My.Resources.planner_51
                                        countMulti += 1
                                    Next

                                End If
                            End If


                            ' The tail after the return period runs to the last grid row. Its
                            ' tooltip header is read through cellaA's column, which is the same
                            ' user column the other anchors were found in.
                            If Not IsNothing(cellaB) Then
                                Dim oraChius As Date = DateAdd(DateInterval.Minute, 5, b)
                                If Not (oraChius.Hour = OrarioChiusura And oraChius.Minute = 0) Then
                                    CType(Grid1(cellaB.Row.Index + 1, cellaB.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                    Grid1(cellaB.Row.Index + 1, cellaB.Column.Index - 1) = Nothing
                                    Dim countMulti As Integer = 1

                                    For i As Integer = cellaB.Row.Index + 2 To Grid1.Rows.Count - 1
                                        CType(Grid1(i, cellaB.Column.Index - 2), ICellVirtual).View = CellaGiorno
                                        Grid1(i, cellaB.Column.Index - 1) = Nothing
                                        CType(Grid1(i, cellaB.Column.Index - 2), ICellVirtual).AddController(toolTip)
                                        Grid1(i, cellaB.Column.Index - 2).ToolTipText = Grid1(0, cellaA.Column.Index - 2).Value & " " & My.Resources.planner_51
                                        countMulti += 1
                                    Next

                                End If
                            End If

                        End If
                    End If
                End If
            End If
            ' Reached for tipo 3 with True, and with False for tipo 2, for any other tipo or for
            ' more than two shift rows.
            Return ris
        Catch ex As Exception
            ' After the error is handed to Stack.CatchError, execution leaves the function without
            ' a Return. Visual Basic then yields the Boolean default, False, and any cells already
            ' changed stay as they are.
            Stack.CatchError(ex, , "")
        End Try

    End Function

End Class
