' Stands in for the SQL Server Compact 4.0 built-in functions GETDATE, DATEADD, DATEDIFF, DATEPART and
' DATALENGTH, registered with SQLite. Dates come in and go out as text 'yyyy-MM-dd HH:mm:ss', the form
' the database stores; a number stands for that many days after 1900-01-01, as in T-SQL.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Friend Module DateSql

        Friend Function InData(v As Object) As Date?
            If IsDBNull(v) OrElse v Is Nothing Then Return Nothing
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New Date(1900, 1, 1).AddDays(CDbl(v))
            Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
        End Function

        Friend Function InTesto(d As Date) As String
            Return d.ToString(Traduzione.FormatoData, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The datepart word as given in the SQL (year, yy, month, mm, day, dd, d, ...), in one form.</summary>
        Friend Function Parte(v As Object) As String
            ' Only year through second are known here. Other dateparts that SQL Server Compact
            ' accepts, such as quarter, week or millisecond, throw an ArgumentException in this
            ' stub.
            Select Case CStr(v).ToLowerInvariant()
                Case "year", "yy", "yyyy" : Return "year"
                Case "month", "mm", "m" : Return "month"
                Case "day", "dd", "d" : Return "day"
                Case "hour", "hh" : Return "hour"
                Case "minute", "mi", "n" : Return "minute"
                Case "second", "ss", "s" : Return "second"
            End Select
            Throw New ArgumentException("DATEPART " & CStr(v) & " is not supported.")
        End Function

    End Module

    <SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FunzioneGetDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return InTesto(Date.Now)
        End Function
    End Class

    <SqliteFunction(Name:="DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FunzioneDateAdd
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = InData(args(2))
            If d Is Nothing OrElse IsDBNull(args(1)) Then Return DBNull.Value
            ' CInt rounds a fractional count to the nearest even integer, whereas T-SQL DATEADD
            ' truncates it.
            Dim n = CInt(args(1))
            Select Case Parte(args(0))
                Case "year" : Return InTesto(d.Value.AddYears(n))
                Case "month" : Return InTesto(d.Value.AddMonths(n))
                Case "day" : Return InTesto(d.Value.AddDays(n))
                Case "hour" : Return InTesto(d.Value.AddHours(n))
                Case "minute" : Return InTesto(d.Value.AddMinutes(n))
                Case Else : Return InTesto(d.Value.AddSeconds(n))
            End Select
        End Function
    End Class

    ''' <summary>Counts the boundaries of the datepart crossed from the 2nd date to the 3rd, as T-SQL does.</summary>
    <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FunzioneDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim a = InData(args(1)), b = InData(args(2))
            If a Is Nothing OrElse b Is Nothing Then Return DBNull.Value
            Dim x = a.Value, y = b.Value
            Select Case Parte(args(0))
                Case "year" : Return CLng(y.Year - x.Year)
                Case "month" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
                Case "day" : Return CLng((y.Date - x.Date).TotalDays)
                Case "hour" : Return CLng(Math.Floor((y - x.Date).TotalHours) - Math.Floor((x - x.Date).TotalHours))
                Case "minute" : Return CLng(Math.Floor((y - x.Date).TotalMinutes) - Math.Floor((x - x.Date).TotalMinutes))
                Case Else : Return CLng(Math.Floor((y - x.Date).TotalSeconds) - Math.Floor((x - x.Date).TotalSeconds))
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FunzioneDatePart
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = InData(args(1))
            If d Is Nothing Then Return DBNull.Value
            Select Case Parte(args(0))
                Case "year" : Return CLng(d.Value.Year)
                Case "month" : Return CLng(d.Value.Month)
                Case "day" : Return CLng(d.Value.Day)
                Case "hour" : Return CLng(d.Value.Hour)
                Case "minute" : Return CLng(d.Value.Minute)
                Case Else : Return CLng(d.Value.Second)
            End Select
        End Function
    End Class

    ''' <summary>Bytes of the value as SQL Server Compact keeps it: text is UTF-16, two bytes a character.</summary>
    <SqliteFunction(Name:="DATALENGTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FunzioneDataLength
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v = args(0)
            If IsDBNull(v) OrElse v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Byte() Then Return CLng(CType(v, Byte()).Length)
            If TypeOf v Is String Then Return CLng(CStr(v).Length * 2)
            ' Every other value counts as 8 bytes in this stub, whereas SQL Server gives the
            ' storage size of its type, such as 4 for an int.
            Return 8L
        End Function
    End Class

End Namespace
