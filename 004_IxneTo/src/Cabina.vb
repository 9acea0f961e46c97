''' <summary>
''' Holds a named Cabina record and reads and writes the Cabina table through either a SQL Server
''' connection or a local SQL Server CE file, depending on the shared serverMode flag. Every method
''' repeats the same connection-selection block and then runs a parameterised command through
''' dbInterface. Rows are never removed: Delete sets DEL to 'True'. ReturnDT and CaricaDati skip or
''' bypass such rows as described, while ReturnDTall returns all of them. Each write clears the
''' shared _dtCabinePublic and _dtCabineAllPublic tables.
''' </summary>
Public Class Cabina
    Public Property ID As Integer
    Public Property Nome As String

    Sub New()

    End Sub
    ''' <summary>
    ''' _id is an Integer, so the Nothing default arrives as 0; a Cabina built from a name alone has
    ''' ID 0 until CaricaDati fills it from the database.
    ''' </summary>
    Sub New(_nome As String, Optional _id As Integer = Nothing)
        ID = _id
        Nome = _nome
    End Sub
    ''' <summary>
    ''' Inserts a new row with the current Nome and DEL set to 'False'. ID is not sent, so the
    ''' database supplies the key and this object's ID is not updated.
    ''' </summary>
    Public Sub AddToDB()

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            ' The serverMode flag picks the provider. True builds a SqlClient connection string
            ' from the server name, instance, catalog and credentials, with Connection
            ' Lifetime=100. False reuses the connection string of the SQL Server CE connection in
            ' ModuloAccesso.
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            ' If the connection cannot be created there is nothing to run the insert against, so
            ' the method logs the error and stops here.
            Stack.CatchError(ex, Nothing, "")
            Exit Sub
        End Try


        Dim qString As String = "INSERT INTO Cabina (Nome,DEL) VALUES (@Nome,'False')"
        ' The command is recreated from the chosen connection, so the command and adapter built
        ' above are replaced and the command is bound to that connection.
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        ' Nome goes in as a parameter, never concatenated into the SQL, so quotes in the name
        ' reach the database as plain text.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Me.Nome, cmd))
        Try
            dbi.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Clears both shared tables in Finally, so they are reset even when the insert throws
            ' and the error is only logged.
            _dtCabinePublic = Nothing
            _dtCabineAllPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Soft delete: sets DEL to 'True' on the row with the given ID, which hides it from ReturnDT
    ''' but not from ReturnDTall. An ID that matches nothing updates zero rows without an error.
    ''' </summary>
    Public Sub Delete(_id As Integer)

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


        Dim qString As String = "UPDATE Cabina SET DEL= 'True' WHERE ID=@ID"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", _id, cmd))

        Try
            dbi.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            _dtCabinePublic = Nothing
            _dtCabineAllPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes this object's Nome onto the row identified by _id. The ID property is not used, so
    ''' callers must pass the key explicitly. DEL is left unchanged, so a deleted row stays deleted.
    ''' </summary>
    Public Sub Update(_id As Integer)

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


        Dim qString As String = "UPDATE Cabina SET Nome= @Nome WHERE ID=@ID"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", _id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Me.Nome, cmd))
        Try
            dbi.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            _dtCabinePublic = Nothing
            _dtCabineAllPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Returns only rows whose DEL is 'False'. If the query fails, the error is logged and an empty
    ''' DataTable with no columns is returned instead of Nothing.
    ''' </summary>
    Public Function ReturnDT() As DataTable
        Dim dt As New DataTable

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qString As String = "SELECT Cabina.* FROM Cabina WHERE DEL='False'"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Same as ReturnDT but without the DEL filter, so soft-deleted rows are included.
    ''' </summary>
    Public Function ReturnDTall() As DataTable
        Dim dt As New DataTable

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qString As String = "SELECT Cabina.* FROM Cabina "
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Filters non-deleted rows by a substring of Nome.
    ''' </summary>
    Public Function ReturnDT(_filtro As String) As DataTable
        Dim dt As New DataTable

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qString As String = "SELECT Cabina.* FROM Cabina WHERE DEL='False' AND Nome LIKE @filtro"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        ' The filter is wrapped in percent signs for LIKE: "ab" becomes "%ab%" and matches any
        ' name containing ab. An empty filter becomes "%%" and returns every non-deleted row. Any
        ' % or _ typed by the user still acts as a wildcard.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@filtro", "%" & _filtro & "%", cmd))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Loads Nome and ID from the row with the given ID into this object. The DEL flag is not
    ''' checked, so soft-deleted rows load too.
    ''' </summary>
    Public Sub CaricaDati(ID As Integer)
        Dim dt As New DataTable

        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qString As String = "SELECT Cabina.* FROM Cabina WHERE ID = @Param1"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", ID, cmd))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)

            ' If no row matches, the loop does not run and Nome and ID keep their previous values.
            ' A failure while reading the row is only logged, so callers get no signal either way.
            For Each r As DataRow In dt.Rows
                Me.Nome = r.Item("Nome")
                Me.ID = r.Item("ID")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
