' Reads and writes rows of the Macchinario table for one machine record, whose name, usage type
' and idUt are held in its properties. Each database method builds either a SQL Server or a SQL
' Server Compact connection depending on the global serverMode flag, creates a parameterised
' command from that connection, and hands it to dbInterface to run or to fill a DataTable.
' Deletion is soft: rows are flagged through the DEL column, and the listing queries skip flagged
' rows. Errors are routed to Stack.CatchError instead of being thrown to the caller.
' ReturnDTConIntervalliMacchinario works only on data it is given and merges consecutive 5-minute
' slot indexes into start/end time ranges.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Public Class Macchinario

    Public Property ID As Integer
    Public Property Nome As String
    Public Property tipo As TipoUtilizzoMacchinario
    ''' <summary>
    ''' Both constructors set this to 0. AddToDB inserts it, and CaricaDati reads it back, but
    ''' Update never changes it.
    ''' </summary>
    Public Property idUt As Integer
    Public Sub New()
        idUt = 0
    End Sub
    Public Sub New(_nome As String, tipoUtilizzo As TipoUtilizzoMacchinario, Optional _id As Integer = 0)
        idUt = 0
        ID = _id
        Nome = _nome
        tipo = tipoUtilizzo
    End Sub

    ''' <summary>
    ''' The numeric values are what is stored in the tipoUt column. CaricaDati and the CASE in
    ''' ReturnDT(_filtro) test only 1 and 3, so any other stored value becomes ConSupportoOperatore.
    ''' </summary>
    Enum TipoUtilizzoMacchinario
        SenzaSupportoOperatore = 1
        ConSupportoOperatore = 2
        AdUsoMisto = 3
    End Enum

    Public Sub AddToDB()
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            ' Both providers implement the IDb interfaces, so the rest of the method is the same
            ' for either. The SqlCommand and SqlCeCommand made here are later replaced by
            ' cnn.CreateCommand, which gives a command tied to the chosen connection.
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            ' This leaves before the insert is built when no connection object could be created.
            Exit Sub
        End Try
        Dim q As String
        ' The row is inserted as not deleted by writing the literal 'False' into DEL. ID is not in
        ' the column list, so this object's ID property is not saved and is not updated after the
        ' insert.
        q = "INSERT INTO Macchinario (Nome, tipoUt, DEL, idUt) VALUES (@Nome,@tipoUt,'False', @idUt)"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Nome, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tipoUt", CInt(tipo), cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idUt", idUt, cmd))
        Try
            dbInter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Public Sub Delete(_id As Integer)
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim q As String
        ' This is a soft delete: the row stays in the table, but both ReturnDT overloads filter on
        ' DEL='False' and so no longer list it.
        q = "UPDATE Macchinario SET DEL= 'True' WHERE ID=@ID"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", _id, cmd))
        Try
            dbInter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Public Sub Update(_id As Integer)
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim q As String
        ' Only Nome and tipoUt are written. DEL and idUt keep their stored values, and the _id
        ' argument, not the ID property, picks the row.
        q = "UPDATE Macchinario SET Nome= @Nome, tipoUt=@tipoUt WHERE ID=@ID"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Nome, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tipoUt", CInt(tipo), cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", _id, cmd))
        Try
            dbInter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub


    Public Function ReturnDT() As DataTable
        Dim DT As New DataTable
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim q As String
        q = "SELECT Macchinario.* FROM Macchinario WHERE DEL='False'"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        Try
            DT = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return DT
    End Function

    Public Function ReturnDT(_filtro As String) As DataTable
        Dim DT As New DataTable
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim q As String
        ' The CASE follows the same mapping as CaricaDati (1, 3, everything else), so the Utilizzo
        ' label agrees with the enum a loaded row would get.
        q = "SELECT Macchinario.*, CASE tipoUt WHEN 1 THEN 'Senza supporto operatore' WHEN 3 THEN 'Ad uso misto' ELSE 'Con supporto operatore' END AS Utilizzo FROM Macchinario WHERE DEL='False' AND Nome LIKE @filtro"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        ' The filter is wrapped in % so LIKE matches it anywhere in Nome. For example, "tor"
        ' becomes "%tor%" and matches "Tornio". An empty filter gives "%%", which matches every
        ' non-null name.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@filtro", "%" + _filtro + "%", cmd))
        Try
            DT = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return DT
    End Function

    Public Sub CaricaDati(ByVal r As DataRow)
        Dim DT As New DataTable
        Try
            ' Properties are assigned one by one inside the Try, so if a later column fails (for
            ' example a DBNull idUt), the fields already set keep their new values.
            Nome = r("Nome")

            If r("tipoUt") = 1 Then
                tipo = TipoUtilizzoMacchinario.SenzaSupportoOperatore
            ElseIf r("tipoUt") = 3 Then
                tipo = TipoUtilizzoMacchinario.AdUsoMisto
            Else : tipo = TipoUtilizzoMacchinario.ConSupportoOperatore
            End If

            ID = r("ID")
            idUt = r("idUt")
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' The parameter hides the ID property, which is why the loop below writes through Me.ID and
    ''' Me.idUt.
    ''' </summary>
    Public Sub CaricaDati(ByVal ID As Integer)
        Dim DT As New DataTable
        Dim cnn As IDbConnection
        Dim da As IDbDataAdapter
        Dim cmd As IDbCommand
        Dim dbInter As New dbInterface.dbInterface
        Try
            If serverMode Then
                cnn = New SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New SqlCommand
                da = New SqlDataAdapter
            Else
                cnn = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim q As String
        ' Unlike the ReturnDT queries, this one does not filter on DEL, so soft-deleted rows can
        ' still be loaded by ID.
        q = "SELECT Macchinario.* FROM Macchinario WHERE ID = @Param1"
        cmd = cnn.CreateCommand
        cmd.CommandText = q
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", ID, cmd))
        Try
            DT = New dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            ' If no row matches, the properties keep their previous values. If several rows
            ' matched, the last one would win.
            For Each r As DataRow In DT.Rows
                Nome = r("Nome")

                If r("tipoUt") = 1 Then
                    tipo = TipoUtilizzoMacchinario.SenzaSupportoOperatore
                ElseIf r("tipoUt") = 3 Then
                    tipo = TipoUtilizzoMacchinario.AdUsoMisto
                Else : tipo = TipoUtilizzoMacchinario.ConSupportoOperatore
                End If

                Me.ID = r("ID")
                Me.idUt = r("idUt")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Merges the slot numbers in the "min" column of dtIntervalli, each standing for 5 minutes
    ''' after orarioInizio, into runs of consecutive slots. Each run is returned as one inicio/fine
    ''' row. Rows must arrive in ascending min order, because each run's end is extended by 5
    ''' minutes per row rather than recomputed from the slot number.
    ''' </summary>
    Public Function ReturnDTConIntervalliMacchinario(orarioInizio As Date, idT As Integer, idMacc As Integer, dtIntervalli As DataTable) As DataTable
        ' An empty input gives Nothing rather than an empty table, so callers must check for
        ' Nothing.
        If dtIntervalli.Rows.Count = 0 Then Return Nothing
        Dim DT As New DataTable
        DT.Columns.Add("inizio", GetType(Date))
        DT.Columns.Add("fine", GetType(Date))

        ' This is declared as Object so that assigning Nothing later makes IsNothing true. If it
        ' were a Date, Nothing would become the default date and the IsNothing test would never
        ' pass.
        Dim dataInizio As Object = DateAdd(DateInterval.Minute, dtIntervalli.Rows(0)("min") * 5, orarioInizio)
        Dim dataFine As Date = DateAdd(DateInterval.Minute, 5, dataInizio)
        Dim current As Integer = dtIntervalli.Rows(0)("min")
        For Each r As DataRow In dtIntervalli.Rows
            ' current is reloaded from each row, so the lookup below always checks for the slot
            ' just after this row's own min.
            current = r("min")
            ' Example with orarioInizio 08:00 and mins 2,3,4,7: slots 2 and 3 find a successor and
            ' push fine from 08:15 to 08:25. Slot 4 has none, so 08:10–08:25 is added. Slot 7
            ' starts a new range and adds 08:35–08:40.
            Dim c = dtIntervalli.Select("min='" & current + 1 & "'")
            If c.Length > 0 Then
                If IsNothing(dataInizio) Then
                    dataInizio = DateAdd(DateInterval.Minute, r("min") * 5, orarioInizio)
                    dataFine = DateAdd(DateInterval.Minute, 5, dataInizio)
                End If
                ' This adds the open range when the final row still finds a successor, since that
                ' range is otherwise only added in the Else branch.
                If dtIntervalli.Rows.IndexOf(r) = dtIntervalli.Rows.Count - 1 Then DT.Rows.Add(dataInizio, dataFine)
                dataFine = DateAdd(DateInterval.Minute, 5, dataFine)
                current += 1
            Else
                If IsNothing(dataInizio) Then
                    dataInizio = DateAdd(DateInterval.Minute, r("min") * 5, orarioInizio)
                    dataFine = DateAdd(DateInterval.Minute, 5, dataInizio)
                End If
                DT.Rows.Add(dataInizio, dataFine)
                ' Clearing the start marks that no range is open, so the next row restarts the
                ' range from its own slot.
                dataInizio = Nothing
                current += 1
            End If
        Next
        Return DT
    End Function

End Class
