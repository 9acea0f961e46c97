' Keeps one Borsellino row in memory and moves it to and from the database. The loaders fill the
' properties from a row, addToDB and the edit methods write them back, and the returnDT queries
' and the count and sum helpers read sets of rows as DataTables or single values. Each database
' method builds its own connection: SQL Server from shared server settings when serverMode is on,
' and the local SQL Server Compact database otherwise. It then hands a parameterized command to
' dbInterface. Errors go to Stack.CatchError instead of being thrown, so callers get default or
' partly filled results on failure. Option Compare Text makes string comparisons in this VB code
' case-insensitive; it does not change the SQL text.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

''' <summary>
''' One instance holds the columns of one Borsellino row. Only CaricaDati and CaricaDatiIDCliente
''' fill it from the database, and the other methods act on the row id passed to them or query many
''' rows.
''' </summary>
Public Class BorsellinoVirtuale

    ''' <summary>
    ''' Set only by the loaders; addToDB does not read the generated id back, so it stays at its old
    ''' value after an insert.
    ''' </summary>
    Public Property ID As Integer
    ''' <summary>
    ''' Left Nothing by the parameterless constructor; addToDB reads Cliente.ID, so it must be
    ''' assigned first.
    ''' </summary>
    Public Property Cliente As Cliente
    Public Property Amount As Decimal
    Public Property Note As String
    Public Property Data As Date
    ''' <summary>
    ''' Maps to the "value" column: written by addToDB, edit and editFast, and read back with CDec
    ''' only when the column is not null.
    ''' </summary>
    Public Property realValue As Decimal
    ''' <summary>
    ''' Maps to the "pagamento" column. Neither loader reads it, so after a load it keeps whatever
    ''' the object held before, "" by default.
    ''' </summary>
    Public Property pagamento As String = ""
    ''' <summary>
    ''' Filled only by CaricaDati. addToDB writes UtenteLoggato.CodiceCentro into the centro column,
    ''' not this property.
    ''' </summary>
    Public Property centro As Integer = 1
    ''' <summary>
    ''' Maps to the "valPagato" column.
    ''' </summary>
    Public Property pagatoValue As Decimal = 0
    ''' <summary>
    ''' Maps to the "borsPadre" column and is held as a string. The empty default is what addToDB
    ''' stores when no parent is set.
    ''' </summary>
    Public Property idBorsPadre As String = String.Empty
    ''' <summary>
    ''' The client stored in "clcheregala"; returnDTFormat joins it a second time to Cliente to
    ''' produce the Acquirente column. addToDB writes only its ID.
    ''' </summary>
    Public Property cliente_cheregala As New Cliente
    ''' <summary>
    ''' Only id is persisted, to "idProBono"; the default 0 is what a new row gets when nothing else
    ''' is assigned. No loader reads it back.
    ''' </summary>
    Public Property proBono As New proBono With {.id = 0}

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Starts a record for client c with Amount 0. Data and the value fields keep their type
    ''' defaults until the caller sets them.
    ''' </summary>
    Public Sub New(ByVal c As Cliente, Optional ByVal note As String = "")
        Me.Cliente = c
        Me.Amount = 0
        Me.Note = note
    End Sub

    ''' <summary>
    ''' Inserts the current property values as a new row. The centro column comes from the logged-in
    ''' user, not from Me.centro, and del is not in the column list, so its value is left to the
    ''' table.
    ''' </summary>
    Public Sub addToDB()

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        ' The same block opens every database method: serverMode chooses between SqlClient and
        ' SqlServerCe objects, so the same query text runs against either engine.
        Try
            If serverMode Then
                ' The connection string is assembled from the global server settings. Connection
                ' Lifetime=100 tells the SqlClient pool to discard pooled connections older than
                ' 100 seconds when they are returned.
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            ' Unlike the other methods, this one returns early when the connection cannot be
            ' built, so no insert is attempted.
            Exit Sub
        End Try

        Dim qrg As String = "INSERT INTO Borsellino (idCliente, amount, Note, data, value, pagamento, centro, valPagato,clcheregala,borsPadre,idProBono) VALUES (@idCl,@amount,@note,@data,@val,@p,@centro,@pagvalue,@clcheregala,@borsPadre,@idProBono)"

        ' Asking the connection for the command ties it to that connection and provider; the
        ' command object made in the block above is replaced and never executed.
        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idCl", Me.Cliente.ID, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@amount", Me.Amount, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@note", Me.Note, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", Me.Data, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@val", Me.realValue, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@p", Me.pagamento, _cmd))
        ' The center is read from UtenteLoggato at insert time, so rows always land in the
        ' logged-in user's center; the returnDT queries filter on the same value.
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@pagvalue", Me.pagatoValue, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@clcheregala", Me.cliente_cheregala.ID, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@borsPadre", Me.idBorsPadre, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idProBono", Me.proBono.id, _cmd))

        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Changes only the amount of row id. It uses its arguments and ignores the instance's
    ''' properties, so it works on an object that was never loaded.
    ''' </summary>
    Public Sub editAmount(id As Integer, amount As Decimal)

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "UPDATE Borsellino SET amount=@amount WHERE ID=@id"
        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@amount", amount, _cmd))


        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Writes Note, Amount, Data, realValue, pagatoValue and pagamento to row id. Client, centro,
    ''' giver, parent and del keep their stored values. Because the loaders do not read pagamento,
    ''' call this only after pagamento holds the intended value.
    ''' </summary>
    Public Sub edit(id As Integer)

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "UPDATE Borsellino SET Note=@note, amount=@amount, data=@data, value=@v, valPagato=@vpag, pagamento=@p WHERE ID=@id"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@note", Me.Note, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@amount", Me.Amount, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", Me.Data, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@v", Me.realValue, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@vpag", Me.pagatoValue, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@p", Me.pagamento, _cmd))

        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Writes only Amount and realValue to row id, for when a balance changes without touching the
    ''' rest of the row.
    ''' </summary>
    Public Sub editFast(id As Integer)

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "UPDATE Borsellino SET amount=@amount, value=@v WHERE ID=@id"
        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@amount", Me.Amount, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@v", Me.realValue, _cmd))

        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Shared, so a note can be changed from the id alone without an instance.
    ''' </summary>
    Public Shared Sub editNote(id As Integer, _note As String)

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "UPDATE Borsellino SET note=@note WHERE ID=@id"
        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@note", _note, _cmd))

        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in the table with del='True'. returnDT, returnDTClienteValidi,
    ''' the Format queries, exist and the total then skip it, while CaricaDati and
    ''' returnMovimentoPNassociato do not filter on del.
    ''' </summary>
    Public Sub delete(ByVal id As Integer)

        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' The flag is stored as the text 'True', matching the del='False' comparisons in the
        ' reads.
        Dim qrg As String = "UPDATE Borsellino SET del='True' WHERE ID=@id"
        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))

        Try
            dbI.EseguiNonQuery(_cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Loads into this object the first live row with a positive amount for client idc, ordered
    ''' oldest date first and then smallest amount. If there is no such row, nothing is changed.
    ''' </summary>
    Public Sub CaricaDatiIDCliente(ByVal idc As Integer)
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' Sort order decides which row is taken: with rows (amount 20, earlier date) and (amount
        ' 5, later date), the 20 row is loaded because data sorts before amount.
        Dim qrg As String = "SELECT Borsellino.* FROM Borsellino WHERE idCliente=@idc AND del='False' AND amount > 0 ORDER BY data ASC, amount ASC "

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text

        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idc", idc, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)

            For Each r As DataRow In dt.Rows
                ' Cliente gets a new object carrying only the ID; unlike CaricaDati, no client
                ' details are loaded.
                Me.Cliente = New Cliente With {.ID = idc}
                ' amount and Note are assigned without a DBNull check, so a null in either raises
                ' a conversion error that goes to Stack.CatchError and leaves the later fields
                ' unassigned.
                Me.Amount = r("amount")
                Me.Note = r("Note")
                Me.ID = r("ID")
                If Not IsDBNull(r("data")) Then Me.Data = CDate(r("data"))
                If Not IsDBNull(r("value")) Then Me.realValue = CDec(r("value"))
                If Not IsDBNull(r("valPagato")) Then Me.pagatoValue = r("valPagato")
                If Not IsDBNull(r("borsPadre")) Then Me.idBorsPadre = r("borsPadre")
                If Not IsDBNull(r("clcheregala")) Then Me.cliente_cheregala = New Cliente With {.ID = r("clcheregala")}
                ' Only the first row in sort order is used.
                Exit For
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Loads row id, including deleted rows since del is not filtered, and also loads the full
    ''' client through Cliente.CaricaDati. If no row matches, the object is left as it was.
    ''' </summary>
    Public Sub CaricaDati(ByVal id As Integer)
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Borsellino.* FROM Borsellino WHERE ID=@id ORDER BY data ASC"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text


        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)

            For Each r As DataRow In dt.Rows
                ' A fresh Cliente is built from idCliente and then filled by its own CaricaDati,
                ' so the previous Cliente object is replaced.
                Me.Cliente = New Cliente With {.ID = r("idCliente")}
                Me.Cliente.CaricaDati(Me.Cliente.ID)
                Me.Amount = r("amount")
                Me.Note = r("Note")
                If Not IsDBNull(r("data")) Then Me.Data = CDate(r("data"))
                If Not IsDBNull(r("value")) Then Me.realValue = CDec(r("value"))
                ' Only this loader reads centro; CaricaDatiIDCliente leaves it unchanged.
                If Not IsDBNull(r("centro")) Then Me.centro = r("centro")
                If Not IsDBNull(r("valPagato")) Then Me.pagatoValue = r("valPagato")
                If Not IsDBNull(r("borsPadre")) Then Me.idBorsPadre = r("borsPadre")
                If Not IsDBNull(r("clcheregala")) Then Me.cliente_cheregala = New Cliente With {.ID = r("clcheregala")}
                ' The loop sets every field from each row, so if several rows matched, the last
                ' one would win.
                Me.ID = CInt(r("ID"))
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the Movimento rows whose idBors equals the given id, with every column and no del
    ''' filter. On error the empty table created at the start is returned.
    ''' </summary>
    Public Function returnMovimentoPNassociato(idBors As Integer) As DataTable
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Movimento.* FROM Movimento WHERE idBors=@idB"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idB", idBors, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' All live rows of the logged-in user's center, including rows whose amount is zero or less.
    ''' </summary>
    Public Function returnDT() As DataTable
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Borsellino.* FROM Borsellino WHERE del='False' and centro=@centro"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, _cmd))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' The live positive-amount rows of one client, smallest amount first and then oldest date.
    ''' This differs from the date-first order CaricaDatiIDCliente uses to choose a row.
    ''' </summary>
    Public Function returnDTClienteValidi(ByVal idCliente As Integer) As DataTable
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Borsellino.* FROM Borsellino WHERE del='False' and idCliente=@idC and amount > 0 ORDER BY amount ASC, data ASC "

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idc", idCliente, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Live rows of the current center for display. Cliente is surname, a space and first name of
    ''' the owner; Acquirente is the same for the giving client.
    ''' </summary>
    Public Function returnDTFormat() As DataTable
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, Cliente_1.Cognome + ' ' + Cliente_1.Nome AS Acquirente, Borsellino.*, Cliente.Cognome, Cliente.Nome 
FROM Borsellino 
INNER JOIN Cliente ON Cliente.ID=Borsellino.idCliente 
left outer join cliente as cliente_1 on cliente_1.id=Borsellino.clcheregala 
WHERE Borsellino.del='False' and Borsellino.centro=@centro"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, _cmd))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Like returnDTFormat but limited to positive amounts and without the Acquirente column or the
    ''' second Cliente join.
    ''' </summary>
    Public Function returnDTFormatValidi() As DataTable
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, Borsellino.*, Cliente.Cognome, Cliente.Nome FROM Borsellino INNER JOIN Cliente ON Cliente.ID=Borsellino.idCliente WHERE Borsellino.del='False' and amount > 0 and Borsellino.centro=@centro"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text
        _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, _cmd))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' True when client idC has at least one live row with a positive amount. A failed query leaves
    ''' b at False, so an error reads the same as no rows.
    ''' </summary>
    Public Function exist(idC As Integer) As Boolean
        Dim b As Boolean = False
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT Count(*) AS COUNT FROM Borsellino WHERE idCliente=@idc AND del='False' and amount>0"

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text

        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idc", idC, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
            ' COUNT(*) always returns one row, so Rows(0) exists whenever the query succeeds; the
            ' comparison is late-bound on the object value.
            If dt.Rows(0)(0) > 0 Then b = True
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return b
    End Function

    ''' <summary>
    ''' Sums the positive amounts of client idC's live rows. For amounts 10, 25.50, 0 and -5 only
    ''' the first two qualify, so 35.50 is returned. idC has no declared type and is passed to the
    ''' parameter as given.
    ''' </summary>
    Public Function returnTotaleBorselliniRimanente(idC) As Decimal
        Dim tot As Decimal = 0
        Dim dt As New DataTable
        Dim _conn As IDbConnection
        Dim _cmd As IDbCommand
        Dim _dad As IDbDataAdapter
        Dim dbI As New dbInterface.dbInterface

        Try
            If serverMode Then
                _conn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                _cmd = New SqlCommand
                _dad = New SqlDataAdapter
            Else
                _conn = New SqlCeConnection(Conn.ConnectionString)
                _cmd = New SqlCeCommand
                _dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim qrg As String = "SELECT SUM(amount) AS tot FROM Borsellino WHERE idCliente=@idc AND del='False' and amount > 0 "

        _cmd = _conn.CreateCommand
        _cmd.CommandText = qrg
        _cmd.CommandType = CommandType.Text

        Try
            _cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idc", idC, _cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(_cmd, _dad)
            ' SUM over no rows gives NULL rather than 0, so the check keeps tot at 0 for a client
            ' with no qualifying rows or when the query fails.
            If Not IsDBNull(dt.Rows(0)(0)) Then
                If dt.Rows(0)(0) > 0 Then tot = dt.Rows(0)(0)
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


        Return tot
    End Function

    Private disposedValue As Boolean

End Class
