' Stands in for System.Data.SqlServerCe.SqlCeDataReader (SQL Server Compact 4.0): the rows of one
' result, read at once from SQLite, with the .NET types SQL Server Compact gives for each column.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly _nomi As New List(Of String)
        Private ReadOnly _tipi As New List(Of Type)
        Private ReadOnly _righe As New List(Of Object())
        Private ReadOnly _recordsAffected As Integer
        Private _pos As Integer = -1
        Private _chiuso As Boolean

        ''' <summary>.NET types of the SQL Server Compact type names, by the first word of a declared type.</summary>
        Private Shared ReadOnly TipiSqlCe As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase) From {
            {"int", GetType(Integer)}, {"integer", GetType(Integer)}, {"bigint", GetType(Long)}, {"smallint", GetType(Short)},
            {"tinyint", GetType(Byte)}, {"bit", GetType(Boolean)}, {"datetime", GetType(Date)}, {"money", GetType(Decimal)},
            {"numeric", GetType(Decimal)}, {"float", GetType(Double)}, {"real", GetType(Single)}, {"nvarchar", GetType(String)},
            {"nchar", GetType(String)}, {"ntext", GetType(String)}, {"image", GetType(Byte())}, {"varbinary", GetType(Byte())},
            {"uniqueidentifier", GetType(Guid)}}

        ''' <summary>
        ''' Columns with a declared type get the type SQL Server Compact gives for its name (bit Boolean, int and
        ''' the INTEGER identity key Int32, money Decimal, datetime DateTime...; the schema writes money and numeric
        ''' as "money REAL", "numeric REAL(p,s)" so that SQLite keeps their fractions). Computed columns (COUNT,
        ''' SUM, DATEADD...) take their type from their values: integers Int32 (Int64 when one does not fit),
        ''' reals Decimal, text in the stored date form DateTime.
        ''' </summary>
        Friend Sub New(r As SqliteDataReader)
            Dim dichiarati As New List(Of Boolean)
            For i = 0 To r.FieldCount - 1
                _nomi.Add(r.GetName(i))
                Dim decl = r.GetDataTypeName(i)
                dichiarati.Add(Not String.IsNullOrEmpty(decl))
                Dim tipo As Type = Nothing
                If dichiarati(i) AndAlso Not TipiSqlCe.TryGetValue(Regex.Match(decl, "^\w+").Value, tipo) Then tipo = r.GetFieldType(i)
                _tipi.Add(tipo)
            Next
            While r.Read()
                Dim riga(r.FieldCount - 1) As Object
                r.GetValues(riga)
                _righe.Add(riga)
            End While
            _recordsAffected = r.RecordsAffected
            While r.NextResult()
            End While
            For i = 0 To _tipi.Count - 1
                If Not dichiarati(i) Then _tipi(i) = TipoCalcolato(i)
                For Each riga In _righe
                    If TypeOf riga(i) IsNot DBNull AndAlso riga(i).GetType() IsNot _tipi(i) Then
                        riga(i) = If(_tipi(i) Is GetType(Date), Date.ParseExact(CStr(riga(i)), Traduzione.FormatoData, CultureInfo.InvariantCulture),
                                     Convert.ChangeType(riga(i), _tipi(i), CultureInfo.InvariantCulture))
                    End If
                Next
            Next
        End Sub

        Private Function TipoCalcolato(i As Integer) As Type
            Dim valori = _righe.Select(Function(r) r(i)).Where(Function(v) TypeOf v IsNot DBNull).ToList()
            If valori.Count = 0 Then Return GetType(Object)
            If valori.All(Function(v) TypeOf v Is Long) Then
                Return If(valori.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), GetType(Integer), GetType(Long))
            End If
            If valori.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return GetType(Decimal)
            If valori.All(Function(v) TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")) Then Return GetType(Date)
            If valori.All(Function(v) TypeOf v Is Byte()) Then Return GetType(Byte())
            Return GetType(String)
        End Function

        Public Overrides Function Read() As Boolean
            If _pos < _righe.Count Then _pos += 1
            Return _pos < _righe.Count
        End Function

        Public Overrides Function NextResult() As Boolean
            _pos = _righe.Count
            Return False
        End Function

        Public Overrides Sub Close()
            ' Only marks the reader closed and the rows stay readable afterwards, while SQL Server
            ' Compact refuses reads on a closed reader with InvalidOperationException.
            _chiuso = True
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _chiuso
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _righe.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _recordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _nomi.Count
            End Get
        End Property

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _nomi(ordinal)
        End Function

        ''' <summary>Names compare without regard to case; an unknown name throws IndexOutOfRangeException.</summary>
        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i = _nomi.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _tipi(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            ' Gives the .NET type's name, such as Int32 or String, where SQL Server Compact gives
            ' the database type name, such as int or nvarchar.
            Return _tipi(ordinal).Name
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            If _pos < 0 OrElse _pos >= _righe.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return _righe(_pos)(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        ''' <summary>
        ''' These getters convert with VB rules, so GetInt32 on a text or Int64 value converts it,
        ''' where SQL Server Compact performs no conversion and throws InvalidCastException unless
        ''' the value already has the asked type.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim b = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim s = GetString(ordinal)
            If buffer Is Nothing Then Return s.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            ' SQL Server Compact returns a DataTable describing each column here; this stub throws
            ' instead.
            Throw New NotSupportedException()
        End Function

    End Class

End Namespace
