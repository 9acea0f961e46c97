''' <summary>
''' Stores treatment categories for a center and queries them along with the treatments filed under
''' each one. Every method builds its own connection: a SqlClient connection from the server
''' settings when serverMode is True, otherwise a SqlServerCe connection from Conn's connection
''' string. It then creates a parameterised command on that connection and passes execution to
''' dbInterface, using EseguiNonQuery for writes and RestituisciDataTable with the provider's data
''' adapter for reads. Removal can be physical or logical, and the reads return only rows whose DEL
''' is 'False'; the category reads also require the current Version and selected LANG. All four
''' writes and both count methods empty the shared dtPublic._dtCategoriePublic in a Finally block.
''' </summary>
Public Class CategoriaTrattamento
    Public Property ID As Integer
    Public Property Nome As String
    Public Property Centro As Centro
    Public Property scontomax As Integer = 100

    Sub New()

    End Sub
    ''' <summary>
    ''' When id is omitted it becomes 0. The whole Centro object is kept, but Add only reads its ID.
    ''' </summary>
    Sub New(ByVal Nome As String, ByVal Centro As Centro, Optional ByVal id As Integer = 0)
        Me.ID = id
        Me.Nome = Nome
        Me.Centro = Centro
    End Sub

    ''' <summary>
    ''' Inserts Nome and Centro.ID with DEL fixed at 'False', plus the current software Version and
    ''' selected language. That makes the new row visible to NCategorie, DT and DTwithSuperField for
    ''' the same center, version and language. ID is left to the database, and scontomax is not
    ''' written.
    ''' </summary>
    Public Sub Add()
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String
        Try
            ' The provider is chosen at run time. The adapter created here is the one the read
            ' methods later pass to RestituisciDataTable.
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        strSQLcommand = "INSERT INTO CategoriaTrattamento(Nome,Centro, DEL, Version,LANG)" & _
                        " VALUES (@Nome,@Centro,'False',@Version,@LANG)"
        ' CreateCommand replaces the command built in the branch above with one bound to
        ' NewConnection, so the command always matches whichever provider was chosen.
        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Version", CInt(IxneTo.Update.SW.Destination), newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@LANG", MultiLangModule.LinguaSelezionata, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Nome, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", Centro.ID, newcomm))
        Try


            dbDriver.EseguiNonQuery(newcomm)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Runs whether or not the insert threw, so the shared categories table is emptied
            ' after every attempt.
            dtPublic._dtCategoriePublic = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Physically removes the row with the given id, which need not equal Me.ID. Only the
    ''' CategoriaTrattamento row is touched; Trattamento rows that point to it are left as they are.
    ''' </summary>
    Public Sub Delete(ByVal id As Integer)
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String

        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


        strSQLcommand = "DELETE FROM CategoriaTrattamento WHERE ID=@ID"
        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, newcomm))
        Try

            dbDriver.EseguiNonQuery(newcomm)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            dtPublic._dtCategoriePublic = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Keeps the row but sets DEL to 'True'. Every category query in this class filters on DEL =
    ''' 'False', so the category disappears from counts and lists while staying in the table.
    ''' </summary>
    Public Sub DeleteLogico(ByVal id As Integer)
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String

        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


        ' Only the DEL flag changes; Nome, Centro, Version and LANG keep their values.
        strSQLcommand = "UPDATE CategoriaTrattamento SET DEL='True' WHERE ID=@ID"
        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, newcomm))
        Try

            dbDriver.EseguiNonQuery(newcomm)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            dtPublic._dtCategoriePublic = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Writes this instance's Nome and scontomax to the row whose ID is the id argument. Centro,
    ''' Version and LANG are not changed, so the row stays in the same center and language.
    ''' </summary>
    Public Sub Update(ByVal id As Integer)
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String

        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Both values come from the current object, so set Nome and scontomax before calling.
        strSQLcommand = "UPDATE CategoriaTrattamento SET Nome=@Nome, scontomax=@smax WHERE ID=@ID"
        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri

        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Nome, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@smax", scontomax, newcomm))

        Try
            dbDriver.EseguiNonQuery(newcomm)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            dtPublic._dtCategoriePublic = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Counts the non-deleted categories of the logged-in user's center code that match the current
    ''' Version and selected language. This is the same filter DT uses, minus the name match.
    ''' </summary>
    Public Function NCategorie() As Integer
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim dt As DataTable
        Dim strSQLcommand As String
        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' The center comes from UtenteLoggato.CodiceCentro here, not from the Centro property of
        ' this instance.
        strSQLcommand = "SELECT COUNT(*) FROM CategoriaTrattamento WHERE (Version = @Version) AND DEL='False' AND Centro=@Centro AND (LANG = @LANG)"

        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Version", CInt(IxneTo.Update.SW.Destination), newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@LANG", MultiLangModule.LinguaSelezionata, newcomm))

        Try

            dt = New dbInterface.dbInterface().RestituisciDataTable(newcomm, newadapter)

            If Not (IsNothing(dt)) Then
                ' COUNT(*) always yields one row with one column. That value is converted
                ' implicitly to the Integer return type.
                Return dt.Rows(0).Item(0)

            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' A read, yet it still empties the shared categories table, just like the writes.
            dtPublic._dtCategoriePublic = Nothing
        End Try

        ' Reached when the table is Nothing or the query threw. Returning Nothing from an Integer
        ' function gives 0, so a failure cannot be told apart from zero categories.
        Return Nothing

    End Function
    ''' <summary>
    ''' Returns the matching categories of the logged-in user's center, sorted by Nome. The str
    ''' argument is matched as a substring of the name.
    ''' </summary>
    Public Function DT(ByVal str As String) As DataTable
        Dim dtCategorie As New DataTable
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String
        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' CategoriaTrattamento.* returns every column, including ID, Nome and scontomax, for
        ' callers that bind the table directly.
        strSQLcommand = "SELECT CategoriaTrattamento.* FROM CategoriaTrattamento WHERE (Centro=@Centro) AND (DEL = 'False') AND (Nome LIKE @Param1) AND (Version = @Version) AND (LANG = @LANG) ORDER BY Nome"

        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@LANG", MultiLangModule.LinguaSelezionata, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Version", CInt(IxneTo.Update.SW.Destination), newcomm))
        ' The wildcards are added around the text. For example, str "viso" becomes "%viso%" and
        ' matches any name containing it, while an empty str becomes "%%" and matches every
        ' non-null name.
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", "%" + str + "%", newcomm))
        Try

            dtCategorie = New dbInterface.dbInterface().RestituisciDataTable(newcomm, newadapter)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' If RestituisciDataTable throws, the caller receives the empty table created at the top
        ' of the method, which has no columns.
        Return dtCategorie


    End Function
    ''' <summary>
    ''' Same filter as DT, but the center comes from CentroUtente.ID, and each row gains a Boolean
    ''' Super column. That column is True when at least one attached treatment has Super set.
    ''' </summary>
    Public Function DTwithSuperField(ByVal str As String) As DataTable
        Dim dt As New DataTable
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String
        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' CONVERT(BIT,'False') yields 0 on every row. This creates a Boolean Super column in the
        ' returned DataTable that the loop below can overwrite.
        strSQLcommand = "SELECT CategoriaTrattamento.*, CONVERT(BIT,'False') as Super " & vbCrLf & _
        "FROM CategoriaTrattamento " & vbCrLf & _
        "WHERE (CategoriaTrattamento.Centro=@Centro) AND (CategoriaTrattamento.DEL = 'False') " & _
        "AND (CategoriaTrattamento.Nome LIKE @Param1) AND (CategoriaTrattamento.Version = @Version) AND (CategoriaTrattamento.LANG = @LANG) " & vbCrLf & _
        "ORDER BY CategoriaTrattamento.Nome"

        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", CentroUtente.ID, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@LANG", MultiLangModule.LinguaSelezionata, newcomm))
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Version", CInt(IxneTo.Update.SW.Destination), newcomm))
        ' Same substring matching as DT, so an empty str lists every category of the center.
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", "%" + str + "%", newcomm))
        Try

            dt = New dbInterface.dbInterface().RestituisciDataTable(newcomm, newadapter)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Runs one extra TrattamentiAllegati query per category, so the number of round trips
        ' grows with the number of categories returned.
        For Each row As DataRow In dt.Rows

            ' The category's ID is read from the row itself, converted with CInt, and used as the
            ' @Categoria value in TrattamentiAllegati.
            Dim dtTrattamenti As DataTable = Me.TrattamentiAllegati(CInt(row("ID")))
            If Not (IsNothing(dtTrattamenti)) Then
                ' Select filters the treatment table in memory. For a category with three live
                ' treatments, one of them marked Super, the result has length 1 and the category
                ' row gets Super = True; with none marked, it keeps the False from the query.
                If dtTrattamenti.Select("Super='True'").Length > 0 Then
                    row("Super") = True
                End If
            End If

        Next


        Return dt


    End Function

    ''' <summary>
    ''' Counts the non-deleted treatments of a category given as a string. Unlike the category
    ''' queries, it does not filter on Version or LANG.
    ''' </summary>
    Public Function NTrattamentiAllegati(ByVal Categoria As String) As Integer
        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim dt As DataTable
        Dim strSQLcommand As String
        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        strSQLcommand = "SELECT COUNT(*) FROM Trattamento WHERE Categoria=@Categoria AND DEL ='False'"

        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Categoria", Categoria, newcomm))
        Try

            dt = New dbInterface.dbInterface().RestituisciDataTable(newcomm, newadapter)

            If Not (IsNothing(dt)) Then
                ' A single COUNT(*) cell, converted implicitly to Integer.
                Return dt.Rows(0).Item(0)

            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            dtPublic._dtCategoriePublic = Nothing
        End Try
        ' As in NCategorie, returning Nothing here gives 0 on a failed or empty read.
        Return Nothing

    End Function
    ''' <summary>
    ''' Returns every column of the non-deleted Trattamento rows whose Categoria equals the given
    ''' category ID. DTwithSuperField uses it to read their Super flag.
    ''' </summary>
    Public Function TrattamentiAllegati(ByVal idCategoria As Integer) As DataTable
        Dim dt As DataTable

        Dim NewConnection As IDbConnection
        Dim newcomm As IDbCommand
        Dim newadapter As IDbDataAdapter
        Dim dbDriver As New dbInterface.dbInterface
        Dim strSQLcommand As String
        Try
            If serverMode = True Then
                NewConnection = New SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                newcomm = New SqlClient.SqlCommand
                newadapter = New SqlClient.SqlDataAdapter

            Else
                NewConnection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                newcomm = New SqlServerCe.SqlCeCommand
                newadapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' Only the treatments' own DEL flag is checked. A category removed with DeleteLogico still
        ' returns its treatments here.
        strSQLcommand = "SELECT * FROM Trattamento WHERE Categoria=@Categoria AND DEL ='False'"

        newcomm = NewConnection.CreateCommand()
        'impostazioni del commmand
        newcomm.CommandText = strSQLcommand
        newcomm.CommandType = CommandType.Text
        'Aggiunta dei parametri
        newcomm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Categoria", idCategoria, newcomm))
        Try

            dt = New dbInterface.dbInterface().RestituisciDataTable(newcomm, newadapter)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' dt is never given a value when the query throws, so the result is Nothing in that case,
        ' which is why DTwithSuperField checks it before calling Select.
        Return dt

    End Function
End Class
