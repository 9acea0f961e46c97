' Stands in for System.Data.SqlServerCe.SqlCeParameter and SqlCeParameterCollection (SQL Server
' Compact 4.0): named parameters, bound to SQLite in the stored forms the database keeps.
Imports System.Data.Common
Imports System.Globalization

Namespace System.Data.SqlServerCe

    Public Class SqlCeParameter
        Inherits DbParameter

        ''' <summary>
        ''' DbType reads String until a caller sets it, whatever Value holds, whereas a SQL Server
        ''' Compact parameter infers its DbType from the Value given.
        ''' </summary>
        Private _dbType As DbType = DbType.String
        Private _tipoDato As Boolean

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property Value As Object

        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                _dbType = value
                _tipoDato = True
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _dbType = DbType.String
            _tipoDato = False
        End Sub

        ''' <summary>
        ''' The value as SQLite stores it: NULL for Nothing, dates as text 'yyyy-MM-dd HH:mm:ss',
        ''' Boolean as 1/0 and so the strings 'True'/'False' (the bit values, as in the text of a query),
        ''' enums as integers, Decimal as a double. A DbType set by the caller converts the value first.
        ''' </summary>
        Friend Function PerSqlite() As Object
            Dim v = Value, bit As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If TypeOf v Is String AndAlso Boolean.TryParse(CStr(v), bit) Then v = bit
            If _tipoDato Then
                ' As ADO.NET converts it: True is 1 (VB's CDbl/CLng would give -1).
                If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                Select Case _dbType
                    Case DbType.Boolean : v = CBool(v)
                    Case DbType.DateTime, DbType.Date : v = CDate(v)
                    Case DbType.Decimal, DbType.Currency, DbType.Double, DbType.Single : v = CDbl(v)
                    Case DbType.Int16, DbType.Int32, DbType.Int64, DbType.Byte : v = CLng(v)
                End Select
            End If
            If TypeOf v Is Date Then Return CDate(v).ToString(Traduzione.FormatoData, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            If TypeOf v Is Decimal Then Return CDbl(v)
            ' A Guid is bound as its text form, where SQL Server Compact binds it as a
            ' uniqueidentifier value.
            If TypeOf v Is Guid Then Return v.ToString()
            Return v
        End Function

    End Class

    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _lista As New List(Of SqlCeParameter)

        Public Overloads Function Add(value As SqlCeParameter) As SqlCeParameter
            _lista.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            _lista.Add(CType(value, SqlCeParameter))
            Return _lista.Count - 1
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _lista.Clear()
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _lista
            End Get
        End Property

        Default Public Overloads Property Item(index As Integer) As SqlCeParameter
            Get
                Return _lista(index)
            End Get
            Set(value As SqlCeParameter)
                _lista(index) = value
            End Set
        End Property

        Default Public Overloads Property Item(parameterName As String) As SqlCeParameter
            Get
                Dim i = IndexOf(parameterName)
                If i < 0 Then Throw New IndexOutOfRangeException(parameterName)
                Return _lista(i)
            End Get
            Set(value As SqlCeParameter)
                _lista(IndexOf(parameterName)) = value
            End Set
        End Property

        Public Overrides Function Contains(value As Object) As Boolean
            Return _lista.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_lista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _lista.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _lista.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        ''' <summary>Names compare without regard to case and with or without the leading @.</summary>
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Dim n = parameterName.TrimStart("@"c)
            Return _lista.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), n, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _lista.Insert(index, CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _lista.Remove(CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _lista(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _lista(index) = CType(value, SqlCeParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Item(parameterName) = CType(value, SqlCeParameter)
        End Sub

    End Class

End Namespace
