' Holds one animal's data (name, breed, owner, notes, birth date and picture) and reads and writes
' it in the animali table of a SQL Server Compact database. Each method builds a SqlCeCommand on a
' new connection from Conn.ConnectionString and passes it to the shared dbInterface object, either
' to run it or to get back a DataTable. Errors are passed to CatchError and are not rethrown.
' Option Compare Text makes string tests such as condition <> "" case-insensitive.
Option Compare Text

Public Class animale
    Public Property id As Integer
    Public Property nome As String
    ''' <summary>
    ''' Breed and owner start as empty instances, so addtodb and update can read their ID even after
    ''' the parameterless constructor.
    ''' </summary>
    Public Property razza As New razza
    Public Property padrone As New Cliente
    Public Property note As String
    Public Property datanascita As Date
    Public Property pic As Image = Nothing
    Dim sql As New dbInterface.dbInterface

    Public Sub New()

    End Sub
    Public Sub New(ByVal nome As String, razza As razza, _pad As Cliente, note As String, ByVal datanascita As Date)
        Me.nome = nome
        Me.razza = razza
        padrone = _pad
        Me.note = note
        Me.datanascita = datanascita
    End Sub
    Public Sub addtodb()
        Try

            Dim cmd As New SqlServerCe.SqlCeCommand("insert into animali(nome, razza, id_cliente, data, note, pic) values(@n,@r,@cl,@data,@note,@pic)", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@n", nome)
                .AddWithValue("@r", razza.ID)
                .AddWithValue("@cl", padrone.ID)
                .AddWithValue("@data", datanascita)
                .AddWithValue("@note", note)
                Dim imgConverter As New ImageConverter()
                ' ImageConverter turns the picture into bytes. With no picture an empty array is
                ' stored, which returnPic later reports as no picture.
                Dim imgBytes As Byte() = If(Me.pic Is Nothing, New Byte() {}, DirectCast(imgConverter.ConvertTo(Me.pic, GetType(Byte())), Byte()))
                .AddWithValue("@pic", imgBytes)
            End With
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Sub
    Public Sub update(ByVal id As Integer)
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("update animali set nome=@n, razza=@r, id_cliente=@cl, data=@data, note=@note, pic=@pic where id =@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@n", nome)
                .AddWithValue("@r", razza.ID)
                .AddWithValue("@cl", padrone.ID)
                .AddWithValue("@id", id)
                .AddWithValue("@data", datanascita)
                .AddWithValue("@note", note)
                Dim imgConverter As New ImageConverter()
                Dim imgBytes As Byte() = If(Me.pic Is Nothing, New Byte() {}, DirectCast(imgConverter.ConvertTo(Me.pic, GetType(Byte())), Byte()))
                .AddWithValue("@pic", imgBytes)
            End With
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Sub

    Public Sub delete(ByVal id As Integer)
        Try
            ' This is a soft delete: the row stays and only DEL is set. returndt and
            ' returndtMoreInfo still return it unless the caller's condition filters on DEL.
            Dim cmd As New SqlServerCe.SqlCeCommand("update animali set DEL='True' where id =@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@id", id)
            End With
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    Public Function returndt(Optional ByVal condition As String = "") As DataTable
        Try


            Dim cmd As New SqlServerCe.SqlCeCommand("select animali.* from animali", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))

            ' The condition is appended as is, so "DEL='False'" gives "select animali.* from
            ' animali where DEL='False'".
            If condition <> "" Then cmd.CommandText += " where " + condition
            Return sql.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            ' After a caught error the function ends without a Return, so the caller receives
            ' Nothing.
            CatchError(ex, Nothing, "")
        End Try
    End Function

    Public Function returndtMoreInfo(Optional ByVal condition As String = "") As DataTable
        Try
            ' DataTxt is empty when the birth year is 1900. Otherwise it is day-month-year without
            ' zero padding, so 5 March 2020 becomes "5-3-2020". The inner joins drop animals with
            ' no matching Cliente or razze row. A condition may refer to columns from all three
            ' tables.
            Dim cmd As New SqlServerCe.SqlCeCommand("select animali.id, animali.nome, animali.razza, animali.id_cliente, animali.DEL, case datepart(year,animali.data) when '1900' then '' ELSE " +
                                                    "CONVERT(nvarchar, (CONVERT(nvarchar,datepart(day,animali.data)) + '-' + CONVERT(nvarchar,datepart(month,animali.data)) + '-' + CONVERT(nvarchar,datepart(year,animali.data)))) end as DataTxt , " +
                                                    "animali.note, animali.data, cliente.Nome + ' ' + cliente.Cognome as Padrone, razze.nome as Razza from animali" +
                                                    " inner join Cliente on Cliente.ID = animali.id_cliente" +
                                                    " inner join razze on razze.id = animali.razza", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))

            ' The condition is added after the joins, so it filters the joined rows.
            If condition <> "" Then cmd.CommandText += " where " + condition
            Return sql.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Function

    Public Function returnPic(ByVal id As Integer) As Object
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("select pic from animali where id=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@id", id)
            Dim dt As DataTable = sql.ConvertSqlCeToInterfaceDataTable(cmd)
            ' The result is Nothing when there is no row, when pic is DBNull, when the stored
            ' array is empty, or after a caught error. Otherwise byteArrayToImage builds the image
            ' from the bytes.
            If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item("pic")) Then
                    Dim imgArray() As Byte = dt.Rows(0).Item("pic")
                    If imgArray.Length > 0 Then
                        Return byteArrayToImage(imgArray)
                    End If
                End If
            End If
            Return Nothing
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Function


End Class
