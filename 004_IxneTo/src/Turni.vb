' Turni represents one shift record (start and end dates, type, user, a day number and one-off
' flags) and reads and writes it in the Turni table. Each data method picks a provider from the
' global serverMode. It builds a SqlClient connection from the server settings or a SqlServerCe
' connection from the shared Conn, creates a parameterized command from that connection, and
' passes it to dbInterface to execute or to fill a DataTable. Failures go to CatchError and are
' not rethrown, so writes silently end and reads return an empty table. loadfromid fills this
' instance's own properties, while the returndt methods hand back raw rows.
Option Compare Text

Public Class Turni
    ''' <summary>
    ''' The numeric values are what gets stored in the tipo column; loadfromid maps 1 and 2 back
    ''' explicitly and treats any other stored number as Riposo.
    ''' </summary>
    Enum TipoTurno
        FullTime = 1
        PartTime = 2
        Riposo = 3
    End Enum
    ''' <summary>
    ''' The INSERT in addtodb does not send ID, so the key comes from the table definition, and this
    ''' property stays 0 after addtodb until loadfromid reads a row.
    ''' </summary>
    Public Property ID As Integer = 0
    Public Property dal As Date

    Public Property al As Date

    Public Property tipo As TipoTurno = TipoTurno.FullTime

    ''' <summary>
    ''' Only the ID of this Utente is written by addtodb and edit, and loadfromid sets only ut.ID on
    ''' the existing instance, leaving its other members unchanged.
    ''' </summary>
    Public Property ut As New Utente

    ''' <summary>
    ''' Used as the secondary sort key in every list query, after idUt.
    ''' </summary>
    Public Property day As Integer

    ''' <summary>
    ''' Written by addtodb and read back by loadfromid, but not part of edit's SET list, so an edit
    ''' never changes the stored value.
    ''' </summary>
    Public Property rientro As Boolean = False

    Public Property unaTantum As Boolean = False


    ''' <summary>
    ''' 1900-01-01 is the value kept when the shift is not one-off; loadfromid leaves it untouched
    ''' when dataUnaT is DBNull. edit does not write dataUnaT at all.
    ''' </summary>
    Public Property dataUnaTantum As Date = New Date(1900, 1, 1).Date

    ''' <summary>
    ''' Inserts this instance as a new row; the eight placeholders are filled in the same order as
    ''' the column list.
    ''' </summary>
    Public Sub addtodb()
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                ' The server is addressed as IP\instance, with credentials from the global
                ' settings; Connection Lifetime=100 limits how many seconds a pooled connection
                ' may live before the pool discards it. The same string is rebuilt in every method
                ' of the class.
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Exit Sub
        End Try
        Dim strsql As String = "INSERT INTO Turni(da,a,tipo,idUt,day,Rientro,unaTantum,dataUnaT) Values (@da,@a,@tipo,@idUt,@day,@r,@unaTantum,@dataUnaT)"
        ' Replacing the command created above with connessione.CreateCommand binds it to this
        ' connection and provider. This class never opens or closes the connection itself.
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@da", dal, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@a", al, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tipo", CInt(tipo), cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idUt", ut.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@day", day, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@r", rientro, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@unaTantum", unaTantum, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@dataUnaT", dataUnaTantum, cmd))

        Try
            objdb.EseguiNonQuery(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            ' Runs whether the insert succeeded or failed, so the shared _dtCategoriePublic is
            ' cleared after every insert attempt.
            _dtCategoriePublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the row whose key is the id argument rather than Me.ID, so the caller decides
    ''' which row is changed. Rientro and dataUnaT are left as stored.
    ''' </summary>
    Public Sub edit(id As Integer)
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Exit Sub
        End Try
        ' The @ID parameter added below differs only in case from @id in the text. Parameters are
        ' added in a different order from the SET list, which matters only to providers that bind
        ' by position.
        Dim strsql As String = "UPDATE Turni SET da= @dal,a=@al,tipo=@tipo,idUt=@ut,day=@day, unaTantum=@unaTantum WHERE ID=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@dal", dal, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@al", al, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tipo", CInt(tipo), cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ut", ut.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@day", day, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@unaTantum", unaTantum, cmd))
        Try
            objdb.EseguiNonQuery(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try
    End Sub

    ''' <summary>
    ''' Removes a single row by key; an id that matches no row affects nothing, and no error is
    ''' raised.
    ''' </summary>
    Public Sub delete(id As Integer)
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Exit Sub
        End Try
        Dim strsql As String = "DELETE FROM Turni WHERE ID=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        Try
            objdb.EseguiNonQuery(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try
    End Sub
    ''' <summary>
    ''' Clears every recurring return shift (Rientro true, unaTantum false) of one user, while the
    ''' user's one-off rows are kept.
    ''' </summary>
    Public Sub deleteAllRientriUtente(idUt As Integer)
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Exit Sub
        End Try
        ' The 'True' and 'False' string literals are compared against the flag columns and
        ' converted by the database to bit values.
        Dim strsql As String = "DELETE FROM Turni WHERE Rientro='True' AND unaTantum='False' AND idUt=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idUt, cmd))
        Try
            objdb.EseguiNonQuery(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try
    End Sub
    ''' <summary>
    ''' Fills this instance from the row with the given key. If no row matches, or the query fails,
    ''' every property keeps its previous value.
    ''' </summary>
    Public Sub loadfromid(id As Integer)
        Dim table As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Exit Sub
        End Try
        Dim strsql As String = "select * from Turni WHERE ID=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        Try
            table = New dbInterface.dbInterface().RestituisciDataTable(cmd, sda)
            Dim riga As DataRow
            ' Because ID is the key, at most one row is expected; if several came back, the last
            ' one would win.
            For Each riga In table.Rows
                Me.ID = CInt(riga.Item("ID"))
                dal = CDate(riga.Item("da"))
                al = CDate(riga.Item("a"))
                ' For example, a stored 2 becomes PartTime, while a stored 3, or any value other
                ' than 1 and 2, becomes Riposo.
                If riga.Item("tipo") = 1 Then
                    tipo = TipoTurno.FullTime
                ElseIf riga.Item("tipo") = 2 Then
                    tipo = TipoTurno.PartTime
                Else
                    tipo = TipoTurno.Riposo
                End If
                day = CInt(riga.Item("day"))
                ' Only the user key is copied; the user's other data is not loaded here.
                ut.ID = CInt(riga.Item("idUt"))
                rientro = CBool(riga.Item("Rientro"))
                unaTantum = CBool(riga.Item("unaTantum"))
                ' The DBNull check keeps the 1900-01-01 default (or any earlier value) when the
                ' row has no one-off date, since CDate on DBNull would throw.
                If Not IsDBNull(riga.Item("dataUnaT")) Then
                    dataUnaTantum = CDate(riga.Item("dataUnaT"))
                End If
            Next
        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try


    End Sub

    ''' <summary>
    ''' Returns all of one user's shifts, recurring and one-off, ordered by day. An empty table
    ''' means either no rows or a failure already reported to CatchError.
    ''' </summary>
    Public Function returndtutente(idut As Integer) As DataTable
        Dim table As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            ' The table returned here has no columns, unlike an empty query result, which has the
            ' Turni schema.
            Return table
        End Try
        Dim strsql As String = "select Turni.* from Turni WHERE idUt=@idut ORDER BY day ASC"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idut", idut, cmd))
        Try
            table = New dbInterface.dbInterface().RestituisciDataTable(cmd, sda)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return table
    End Function
    ''' <summary>
    ''' Returns every shift of every user, grouped by user and then ordered by day within each user.
    ''' </summary>
    Public Function returndt(Optional _origin As String = "main") As DataTable
        Dim table As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Return table
        End Try
        Dim strsql As String = "select Turni.* from Turni ORDER BY idUt ASC, day ASC"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        Try
            table = New dbInterface.dbInterface().RestituisciDataTable(cmd, sda)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return table
    End Function

    ''' <summary>
    ''' ritorna tutti i turni non ricorrenti (quelli che hanno cliccato le untenti in un giorno specifico)
    ''' </summary>
    Public Function returndtUnaTantum(ByVal idUt As Integer) As DataTable
        ' Returns one user's one-off shifts for all dates, ordered by day.
        Dim table As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Return table
        End Try
        Dim strsql As String = "select Turni.* from Turni where idUt=@utente AND unaTantum='True'  ORDER BY idUt ASC, day ASC"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        Try
            ' Here the parameter is added inside the Try, so a failure while creating it is also
            ' reported through CatchError.
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@utente", idUt, cmd))
            table = New dbInterface.dbInterface().RestituisciDataTable(cmd, sda)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Narrows the one-off shifts to a single date. The match is exact equality, so a stored value
    ''' with a non-midnight time will not match a parameter whose time is midnight.
    ''' </summary>
    Public Function returndtUnaTantum(ByVal idUt As Integer, ByVal dataUT As Date) As DataTable
        Dim table As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim sda As IDbDataAdapter
        Dim objdb As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                sda = New SqlClient.SqlDataAdapter
            Else
                connessione = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                sda = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Return table
        End Try
        Dim strsql As String = "select Turni.* from Turni where idUt=@utente AND unaTantum='True' AND dataUnaT=@d ORDER BY idUt ASC, day ASC"
        cmd = connessione.CreateCommand
        cmd.CommandText = strsql
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@utente", idUt, cmd))
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d", dataUT, cmd))
            table = New dbInterface.dbInterface().RestituisciDataTable(cmd, sda)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return table
    End Function
    ''' <summary>
    ''' Checks whether a moment falls within the opening hours of the same calendar day. It needs no
    ''' database and uses none of the instance's properties.
    ''' </summary>
    Public Function checkOrarioTurno_OrarioCentro(dtp As Date, orarioapertura As Integer, orariochiusura As Integer) As Boolean
        Dim turno As Date = dtp
        ' Both limits are whole hours on dtp's own date, so each hour must be 0–23. For example, a
        ' closing hour of 24 makes the Date constructor throw ArgumentOutOfRangeException, and
        ' nothing here catches it.
        Dim da As New Date(turno.Year, turno.Month, turno.Day, orarioapertura, 0, 0)
        Dim a As New Date(turno.Year, turno.Month, turno.Day, orariochiusura, 0, 0)
        ' Both bounds are inclusive. With opening 9 and closing 18, 08:30 gives False, 09:00 gives
        ' True and 18:00 gives True, but 18:00:01 gives False.
        If turno < da Then
            Return False
        ElseIf turno > a Then
            Return False
        End If
        Return True
    End Function
End Class
