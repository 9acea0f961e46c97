' Models one timed record of an operator: a start time, an optional end time and a delay in
' minutes, stored in the Timbrature table. Instances are built from an id or a DataRow, and
' written back with Save, which inserts or updates. Shared methods decide an operator's next
' stamping action for a day, list the records for a day or a date range, delete records, and
' export a range to an Excel workbook. Every read and write except Delete goes through the one
' shared SQLQuery. ExportReport depends on getDays with ForView, so the times it writes are
' already shifted back by each record's delay.
Option Compare Text
Imports IxneTo.Timbratura
Imports System.Data.SqlServerCe
Imports OfficeOpenXml

Public Class Timbratura
    ''' <summary>
    ''' One SQLQuery instance is shared by all objects and shared methods for queries and saves.
    ''' </summary>
    Private Shared sqlEng As New SQLQuery
    Public Property ID As Integer
    Public Property Operatore As Utente
    Public Property StartTime As Date?
    Public Property EndTime As Date?
    ''' <summary>
    ''' Minutes that ForView subtracts from both times. The constructor uses _delayTimbro when the
    ''' column is null.
    ''' </summary>
    Public Property Delay As Integer
    Public Property DelayString As String
    ''' <summary>
    ''' Null when the column is null. The report appends it after "Modificato da amministratore da
    ''' ore".
    ''' </summary>
    Public Property Storico As String
    ''' <summary>
    ''' Set only when EndTime exists. For an open record it stays a zero TimeSpan, which getSpan
    ''' then returns.
    ''' </summary>
    Private Property Span As TimeSpan
    Public Property SpanString As String
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Gives the start time, plus " - " and the end time when there is one, e.g. "08:30 - 17:15" in
    ''' the current culture's short time format. StartTime must have a value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return StartTime.Value.ToShortTimeString & If(IsNothing(EndTime), String.Empty, " - " & EndTime.Value.ToShortTimeString)
    End Function
    ''' <summary>
    ''' Accepts either an Int32 id, which loads the first matching row, or a DataRow that is used
    ''' directly. Option Compare Text makes the type-name comparisons case-insensitive.
    ''' </summary>
    Public Sub New(_rif As Object)
        Dim dt As DataTable
        Dim dr As DataRow
        If _rif.GetType.Name = "Int32" Then
            dt = sqlEng.RestituisciDataTable("
                                                select * 
                                                from Timbrature 
                                                where id='" & _rif.ToString & "'")
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
            End If
        ElseIf _rif.GetType.Name = "DataRow" Then
            dr = CType(_rif, DataRow)
        End If
        ID = dr.Item("id")
        ' The operator is created with only its ID, and CaricaDati is called with that ID further
        ' down.
        Operatore = New Utente With {
            .ID = dr.Item("id_operatore")
        }
        Delay = If(IsDBNull(dr.Item("delay")), _delayTimbro, dr.Item("delay"))
        DelayString = Delay & " minuti"
        ' Null columns become Nothing rather than a default Date, so the IsNothing checks
        ' elsewhere can tell a missing time from a real one.
        StartTime = If(IsDBNull(dr.Item("startTime")), CType(Nothing, Date?), CDate(dr.Item("startTime")))
        EndTime = If(IsDBNull(dr.Item("endTime")), CType(Nothing, Date?), CDate(dr.Item("endTime")))
        Operatore.CaricaDati(Operatore.ID)
        Storico = If(IsDBNull(dr.Item("storico")), CType(Nothing, String), CType(dr.Item("storico"), String))
        ' Example: 08:15 to 12:45 gives a Span of 4:30 and a SpanString of "04:30".
        If Not IsNothing(EndTime) Then
            Span = EndTime - StartTime
            SpanString = Span.ToString("hh\:mm")
        End If
    End Sub
    ''' <summary>
    ''' An ID of 0 means the record was never stored, so it is inserted. Any other ID updates the
    ''' row with that id. Each call builds a new SqlCeConnection from Conn.ConnectionString.
    ''' </summary>
    Public Sub Save()
        Dim Qri As String = If(ID = 0, "insert into Timbrature(id_operatore, startTime, endTime, delay, storico) values(@id_operatore, @startTime, @endTime, @delay, @storico)",
        "update Timbrature set id_operatore=@id_operatore, startTime=@startTime, endTime=@endTime, delay=@delay, storico=@storico where id='" + ID.ToString + "'")
        Dim cmd As New SqlCeCommand(Qri, New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@id_operatore", Operatore.ID)
            ' Missing values are bound as DBNull.Value so the columns are stored as NULL.
            .AddWithValue("@startTime", If(IsNothing(StartTime), DBNull.Value, StartTime))
            .AddWithValue("@endTime", If(IsNothing(EndTime), DBNull.Value, EndTime))
            .AddWithValue("@storico", If(Not IsNothing(Storico), Storico, DBNull.Value))
            .AddWithValue("@delay", If(IsNothing(Delay), _delayTimbro, Delay))
        End With
        sqlEng.EseguiNonQuery(cmd)
    End Sub
    ''' <summary>
    ''' Returns a two-element array {action, id} based on the operator's latest record that starts
    ''' on the given day. No row, or a row with a null start, gives {"TimbraIngresso", 0}. A start
    ''' without an end gives {"TimbraUscita", id}. Both times set gives {"Presente", id}.
    ''' </summary>
    Public Shared Function StartOrEnd(_Op As Utente, _date As Date) As Object
        ' DATEADD(dd, 0, DATEDIFF(dd, 0, startTime)) cuts startTime down to midnight so it can be
        ' compared with the MM/dd/yyyy date. ORDER BY startTime DESC puts the latest record first.
        Dim dt As DataTable = sqlEng.RestituisciDataTable("
                                                select * 
                                                from Timbrature 
                                                where id_operatore='" & _Op.ID & "' 
                                                AND DATEADD(dd, 0, DATEDIFF(dd, 0, startTime))='" & _date.ToString("MM/dd/yyyy") & "' ORDER BY startTime DESC")
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            If IsDBNull(dr.Item("startTime")) Then
                Return {"TimbraIngresso", 0}
            ElseIf IsDBNull(dr.Item("endTime")) Then
                Return {"TimbraUscita", dr.Item("id")}
            Else
                Return {"Presente", dr.Item("id")}
            End If
        Else
            Return {"TimbraIngresso", 0}
        End If
    End Function
    ''' <summary>
    ''' Returns every operator's records that start on the given day, in the order the table returns
    ''' them. It returns Nothing when there are none, because rit is then never sized.
    ''' </summary>
    Public Shared Function getDay(_day As Date, Optional ForView As Boolean = False) As Timbratura()
        Dim rit As Timbratura()
        Dim dt As DataTable = sqlEng.RestituisciDataTable("  select * 
                                                from Timbrature 
                                                where DATEADD(dd, 0, DATEDIFF(dd, 0, startTime))='" & _day.ToString("MM/dd/yyyy") & "'")
        If dt.Rows.Count > 0 Then
            ReDim rit(dt.Rows.Count - 1)
            For Each dr As DataRow In dt.Rows
                ' IndexOf keeps each object at the same position as its row.
                rit(dt.Rows.IndexOf(dr)) = New Timbratura(dr)
            Next
        End If
        If ForView AndAlso Not IsNothing(rit) Then
            For Each Timb As Timbratura In rit
                If Not IsNothing(Timb.StartTime) Then
                    ' Example: a start of 08:10 with a Delay of 10 becomes 08:00. Only the
                    ' returned objects change, and nothing is written to the database.
                    Timb.StartTime = DateAdd(DateInterval.Minute, Timb.Delay * -1, Timb.StartTime.Value)
                End If
                If Not IsNothing(Timb.EndTime) Then
                    Timb.EndTime = DateAdd(DateInterval.Minute, Timb.Delay * -1, Timb.EndTime.Value)
                End If
            Next
        End If
        Return rit
    End Function
    ''' <summary>
    ''' Same as getDay, but the day range is inclusive at both ends and the result is sorted by
    ''' startTime ascending.
    ''' </summary>
    Public Shared Function getDays(_dayStart As Date, _dayStop As Date, Optional ForView As Boolean = False) As Timbratura()
        Dim rit As Timbratura()
        Dim dt As DataTable = sqlEng.RestituisciDataTable("  select * 
                                                from Timbrature 
                                                where DATEADD(dd, 0, DATEDIFF(dd, 0, startTime)) >= '" & _dayStart.ToString("MM/dd/yyyy") & "' AND 
                                                DATEADD(dd, 0, DATEDIFF(dd, 0, startTime)) <= '" & _dayStop.ToString("MM/dd/yyyy") & "' 
                                                ORDER BY startTime ASC")
        If dt.Rows.Count > 0 Then
            ReDim rit(dt.Rows.Count - 1)
            For Each dr As DataRow In dt.Rows
                rit(dt.Rows.IndexOf(dr)) = New Timbratura(dr)
            Next
        End If
        If ForView AndAlso Not IsNothing(rit) Then
            For Each Timb As Timbratura In rit
                If Not IsNothing(Timb.StartTime) Then
                    Timb.StartTime = DateAdd(DateInterval.Minute, Timb.Delay * -1, Timb.StartTime.Value)
                End If
                If Not IsNothing(Timb.EndTime) Then
                    Timb.EndTime = DateAdd(DateInterval.Minute, Timb.Delay * -1, Timb.EndTime.Value)
                End If
            Next
        End If
        Return rit
    End Function
    ''' <summary>
    ''' Uses its own SQLQuery instance rather than the shared one.
    ''' </summary>
    Public Shared Sub Delete(_id As Integer)
        Dim sqle As New SQLQuery
        sqle.EseguiNonQuery("delete from Timbrature where id='" & _id.ToString & "'")
    End Sub
    ''' <summary>
    ''' Loads the range with ForView, so exported times are delay-shifted. When an operator is
    ''' given, it keeps only that operator's records. It then asks for a path and writes one of two
    ''' layouts. It returns before showing any dialog when the range has no records at all.
    ''' </summary>
    Public Shared Sub ExportReport(_Op As Utente, _dataStart As Date, _dataStop As Date)
        Dim rit As Timbratura() = getDays(_dataStart, _dataStop, True)
        If IsNothing(rit) Then Exit Sub
        If Not IsNothing(_Op) Then
            rit = rit.Where(Function(x) x.Operatore.ID = _Op.ID).ToArray
        End If
        Dim sfd As New SaveFileDialog With {
            .Filter = "Excel File (*.xlsx)|*.xlsx",
            .FilterIndex = 1
        }
        If sfd.ShowDialog = DialogResult.OK Then
            Try
                Dim fi As New IO.FileInfo(sfd.FileName)
                ' The existing file is removed so ExcelPackage starts a new, empty workbook
                ' instead of opening the old one.
                If fi.Exists Then fi.Delete()
                Using xlp As New ExcelPackage(fi)
                    Dim Ws As ExcelWorksheet = xlp.Workbook.Worksheets.Add("Sheet1")
                    With Ws.PrinterSettings
                        .Orientation = eOrientation.Portrait
                        .FitToWidth = 1
                        .HorizontalCentered = True
                    End With
                    Dim rc As Object
                    ' Per-operator layout: a title in row 1, the operator in row 2, headers in row
                    ' 3, one row per record from row 4, and a final totals row.
                    If Not IsNothing(_Op) Then
                        Dim TotalSpan As New TimeSpan
                        Ws.Cells(1, 1).Value = "REPORT TIMBRATURE PER OPERATORI"
                        Ws.Cells(1, 1, 1, 3).Merge = True
                        Ws.Cells(1, 1, 1, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(1, 1, 1, 3).Style.Font.Bold = True
                        Ws.Cells(2, 1).Value = _Op.ToString
                        Ws.Cells(2, 1, 2, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(2, 1, 2, 3).Style.Font.Bold = True
                        Ws.Cells(2, 1, 2, 3).Merge = True
                        Ws.Cells(3, 1).Value = "Data"
                        Ws.Cells(3, 2).Value = "Timbratura"
                        Ws.Cells(3, 3).Value = "HH:MM"
                        Ws.Cells(3, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(3, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(3, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Using rng As ExcelRange = Ws.Cells(3, 1, 3, 3)
                            rng.Style.Font.Bold = True
                            rng.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                            rng.Style.Font.Color.SetColor(Color.White)
                            rng.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            rng.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        End Using
                        Dim rc_inc As Integer = 4
                        For Each Timb As Timbratura In rit
                            Ws.Cells(rc_inc, 1).Value = Timb.StartTime.Value.ToShortDateString
                            Ws.Cells(rc_inc, 2).Value = Timb.ToString & If(IsNothing(Timb.Storico), String.Empty, " (Modificato da amministratore da ore " & Timb.Storico & ")")
                            Ws.Cells(rc_inc, 3).Value = Timb.SpanString
                            Ws.Cells(rc_inc, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            Ws.Cells(rc_inc, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                            Ws.Cells(rc_inc, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            ' Open records add a zero span, so only closed records count toward
                            ' the total.
                            TotalSpan = TotalSpan.Add(Timb.getSpan)
                            rc_inc += 1
                        Next
                        Ws.Cells(rc_inc, 2).Value = "Ore totali:"
                        Ws.Cells(rc_inc, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
                        Ws.Cells(rc_inc, 2).Style.Font.Bold = True
                        ' Hours come from TotalHours so totals beyond a day don't wrap. Example:
                        ' 26h30m becomes "26:30", with minutes taken from the TimeSpan "mm"
                        ' component.
                        Ws.Cells(rc_inc, 3).Value = Math.Floor(TotalSpan.TotalHours).ToString("00") & ":" & TotalSpan.ToString("mm")
                        Ws.Cells(rc_inc, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(rc_inc, 3).Style.Font.Bold = True
                        Using rngTot As ExcelRange = Ws.Cells(rc_inc, 1, rc_inc, 3)
                            rngTot.Style.Font.Bold = True
                            rngTot.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            rngTot.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                            rngTot.Style.Font.Color.SetColor(Color.White)
                        End Using
                        rc_inc += 1
                        Ws.Cells.AutoFitColumns()
                        ' Keeps the record column at least 60 wide so the appended Storico note
                        ' fits.
                        If Ws.Column(2).Width < 60 Then Ws.Column(2).Width = 60
                    Else
                        ' All-operator layout: four columns including the operator, and no totals
                        ' row.
                        Ws.Cells(1, 1).Value = "REPORT TIMBRATURE"
                        Ws.Cells(1, 1, 2, 4).Merge = True
                        Ws.Cells(1, 1, 2, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(1, 1, 2, 4).Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        Ws.Cells(1, 1, 2, 4).Style.Font.Bold = True
                        Ws.Cells(3, 1).Value = "Data"
                        Ws.Cells(3, 2).Value = "Operatore"
                        Ws.Cells(3, 3).Value = "Timbratura"
                        Ws.Cells(3, 4).Value = "HH:MM"
                        Ws.Cells(3, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(3, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(3, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Ws.Cells(3, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                        Using rng As ExcelRange = Ws.Cells(3, 1, 3, 4)
                            rng.Style.Font.Bold = True
                            rng.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                            rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                            rng.Style.Font.Color.SetColor(Color.White)
                            rng.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            rng.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                        End Using
                        Dim rc_inc As Integer = 4


                        For Each Timb As Timbratura In rit
                            Ws.Cells(rc_inc, 1).Value = Timb.StartTime.Value.ToShortDateString
                            Ws.Cells(rc_inc, 2).Value = Timb.Operatore.ToString
                            Ws.Cells(rc_inc, 3).Value = Timb.ToString & If(IsNothing(Timb.Storico), String.Empty, " (Modificato da amministratore da ore " & Timb.Storico & ")")
                            Ws.Cells(rc_inc, 4).Value = Timb.SpanString
                            Ws.Cells(rc_inc, 1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            Ws.Cells(rc_inc, 2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                            Ws.Cells(rc_inc, 3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                            Ws.Cells(rc_inc, 4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                            rc_inc += 1
                        Next

                        Ws.Cells.AutoFitColumns()
                        ' Column 3 holds the record text here, so it gets the minimum width.
                        If Ws.Column(3).Width < 60 Then Ws.Column(3).Width = 60
                    End If

                    ' The workbook is written before the user is offered to open it.
                    xlp.SaveAs(fi)
                    rc = MsgBox("Vuoi aprire il file appena creato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    If rc = MsgBoxResult.Yes Then Process.Start(fi.FullName)
                End Using
            Catch ex As Exception
                ' Any failure while building or saving the file is passed to Stack.CatchError.
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Exposes the private Span; it is zero for records without an end time.
    ''' </summary>
    Public Function getSpan() As TimeSpan
        Return Span
    End Function
End Class
