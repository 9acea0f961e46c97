' Reads and writes rows of maccSpecial, each tying a treatment ID and a machine ID to a minute
' count held both as an integer and as a string. Every method builds a SqlCeCommand on a new
' connection from Conn.ConnectionString and runs it through dbInterface. Exceptions go to
' Stack.CatchError without being rethrown, and Finally closes the connection if it is still open.
' Both writing methods also clear dtPublic._dtAcqTrPublic afterwards.
Imports System.Data.SqlServerCe
Public Class plusMacchinari

    Public Sub addToDb(idTr As Integer, idMacc As Integer, min As Integer, minstring As String)


        Dim cmd As New SqlCeCommand("INSERT INTO maccSpecial (idTr,idMacc,min,minString) VALUES (@tr,@macc,@min,@minString)", New SqlCeConnection(Conn.ConnectionString))

        Try
            With cmd.Parameters
                .AddWithValue("@tr", idTr)
                .AddWithValue("@macc", idMacc)
                .AddWithValue("@min", min)
                .AddWithValue("@minString", minstring)

            End With

            Dim dbEng As New dbInterface.dbInterface
            dbEng.ConvertSqlCeToInterface(cmd)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally

            ' Cleared on success and on failure alike, so the shared table is dropped after any
            ' attempted insert.
            dtPublic._dtAcqTrPublic = Nothing
            If (cmd.Connection.State = System.Data.ConnectionState.Open) Then cmd.Connection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Removes every maccSpecial row for the treatment, whatever the machine.
    ''' </summary>
    Public Sub delete(idTr As Integer)
        Dim cmd As New SqlCeCommand("DELETE FROM maccSpecial WHERE idTr=@tr", New SqlCeConnection(Conn.ConnectionString))

        Try
            With cmd.Parameters
                .AddWithValue("@tr", idTr)

            End With

            Dim dbEng As New dbInterface.dbInterface
            dbEng.ConvertSqlCeToInterface(cmd)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally

            dtPublic._dtAcqTrPublic = Nothing
            If (cmd.Connection.State = System.Data.ConnectionState.Open) Then cmd.Connection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the rows for one treatment and machine pair. If the query throws, the empty table
    ''' created first is returned rather than Nothing.
    ''' </summary>
    Public Function returnDT(idTr As Integer, idMacc As Integer) As DataTable
        Dim dtPlusMacc As DataTable = New DataTable()
        Dim cmd As New SqlCeCommand("SELECT maccSpecial.* FROM maccSpecial WHERE idTr=@idTr AND idMacc=@idMacc", New SqlCeConnection(Conn.ConnectionString))
        Dim da As New SqlCeDataAdapter(cmd)

        Try
            cmd.Parameters.AddWithValue("@idTr", idTr)
            cmd.Parameters.AddWithValue("@idMacc", idMacc)
            Dim dbEng As New dbInterface.dbInterface
            dtPlusMacc = dbEng.ConvertSqlCeToInterfaceDataTable(cmd)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally

            If (cmd.Connection.State = System.Data.ConnectionState.Open) Then cmd.Connection.Close()
        End Try
        Return dtPlusMacc
    End Function
    ''' <summary>
    ''' Same as returnDT but sorted by min ascending, so row 0 holds the smallest minute count; rows
    ''' with min 30, 10 and 20 come back as 10, 20, 30.
    ''' </summary>
    Public Function returnDTOrderByMin(idTr As Integer, idMacc As Integer) As DataTable
        Dim dtPlusMacc As DataTable = New DataTable()
        Dim cmd As New SqlCeCommand("SELECT maccSpecial.* FROM maccSpecial WHERE idTr=@idTr AND idMacc=@idMacc ORDER BY min ASC", New SqlCeConnection(Conn.ConnectionString))
        Dim da As New SqlCeDataAdapter(cmd)

        Try

            cmd.Parameters.AddWithValue("@idTr", idTr)
            cmd.Parameters.AddWithValue("@idMacc", idMacc)
            Dim dbEng As New dbInterface.dbInterface
            dtPlusMacc = dbEng.ConvertSqlCeToInterfaceDataTable(cmd)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally

            If (cmd.Connection.State = System.Data.ConnectionState.Open) Then cmd.Connection.Close()
        End Try
        Return dtPlusMacc
    End Function

End Class
