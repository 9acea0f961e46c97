' Reads and writes rows of the Ferie table through a Ferie instance. The properties hold one row:
' addtodb and edit send them as command parameters, delete removes a row by ID, and loadfromid
' fills them from a row. Every call builds an SqlCeCommand on a new connection from
' Conn.ConnectionString and hands it to a fresh dbInterface, which runs it or returns a DataTable.
' Exceptions go to Stack.CatchError instead of propagating, so callers get no failure signal. The
' list functions return rows for one user or for all users, and two helpers look up Trattamento
' IDs, returning 0 when nothing matches.
Option Compare Text

Imports System.Data.SqlServerCe
Imports IxneTo.dbInterface

''' <summary>
''' Option Compare Text above makes every string comparison written in this class case-insensitive.
''' </summary>
Public Class Ferie
    ''' <summary>
    ''' Ferie is set to 1, so Pranzo is 2, while the tipo property defaults to 0, which matches
    ''' neither member until it is assigned.
    ''' </summary>
    Public Enum TipoDiPeriodo
        Ferie = 1
        Pranzo
    End Enum

    Public Property ID As Integer = 0
    Public Property dal As Date
    Public Property al As Date
    ''' <summary>
    ''' The literal 0 converts to False, so a new period starts unchecked.
    ''' </summary>
    Public Property check As Boolean = 0
    Public Property tipo As TipoDiPeriodo = 0
    ''' <summary>
    ''' A new Utente is created up front, so addtodb and edit can read ut.ID without testing for
    ''' Nothing.
    ''' </summary>
    Public Property ut As Utente = New Utente
    ''' <summary>
    ''' Nothing for a Date is the type's default value, so a period with no ultdate assigned is
    ''' written with that minimum date.
    ''' </summary>
    Public Property ultdate As Date = Nothing

    Public Sub addtodb()
        ' check is bracketed because CHECK is a SQL keyword and would not parse as a bare column
        ' name.
        Dim cmd As SqlCeCommand = New SqlCeCommand("INSERT INTO Ferie(dal,al,[check],tipo,idUt,ultdate) Values (@dal,@al,@check,@tipo,@idUt,@ultdate)", New SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@dal", dal)
                .AddWithValue("@al", al)
                .AddWithValue("@check", check)
                ' The enum is stored as its integer, 1 or 2, which loadfromid maps back to a
                ' member.
                .AddWithValue("@tipo", CInt(tipo))
                .AddWithValue("@idUt", ut.ID)
                .AddWithValue("@ultdate", ultdate)
            End With
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception : Stack.CatchError(ex, cmd, "") : End Try
    End Sub

    ''' <summary>
    ''' The row updated is the one whose ID equals the argument, not Me.ID, so the caller must pass
    ''' the target row's key.
    ''' </summary>
    Public Sub edit(id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Ferie SET dal= @dal,al=@al,[check]=@check,tipo=@tipo,idUt=@ut,ultdate=@ultdate WHERE ID=@id", New SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@dal", dal)
                .AddWithValue("@al", al)
                .AddWithValue("@check", check)
                .AddWithValue("@tipo", CInt(tipo))
                .AddWithValue("@ut", ut.ID)
                .AddWithValue("@ultdate", ultdate)
                .AddWithValue("@ID", id)
            End With
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception : Stack.CatchError(ex, cmd, "") : End Try
    End Sub

    Public Sub delete(id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("DELETE FROM Ferie WHERE ID=@id", New SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@ID", id)
            End With
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception : Stack.CatchError(ex, cmd, "") : End Try
    End Sub

    ''' <summary>
    ''' When no row matches, every property keeps its previous value. ut is never set from idUt
    ''' here.
    ''' </summary>
    Public Sub loadfromid(id As Integer)
        Dim dbInterface As New dbInterface.dbInterface
        Dim query As String = "select * from Ferie WHERE ID=@id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(query, New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@ID", id)
        End With

        Try
            Dim dt As DataTable = dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then

                Me.ID = dt.Rows(0).Item("ID")
                dal = dt.Rows(0).Item("dal")
                al = dt.Rows(0).Item("al")
                check = dt.Rows(0).Item("check")
                ultdate = dt.Rows(0).Item("ultdate")
                ' Any stored tipo other than 1, including 0, becomes Pranzo.
                If dt.Rows(0).Item("tipo") = 1 Then : tipo = TipoDiPeriodo.Ferie : Else : tipo = TipoDiPeriodo.Pranzo : End If
            End If

        Catch ex As Exception : Stack.CatchError(ex, Nothing, "") : End Try

    End Sub

    ''' <summary>
    ''' Checked rows come first, then Ferie before Pranzo, then the latest dal and al first.
    ''' </summary>
    Public Function returndtutente(idut As Integer) As DataTable
        Dim _temp As DataTable = New DataTable

        Dim cmd As SqlCeCommand = New SqlCeCommand("select Ferie.* from Ferie WHERE idUt=@idut ORDER BY [check] DESC, tipo ASC, dal DESC, al DESC", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idut", idut)

        Try
            Dim dbInterface As New dbInterface.dbInterface
            _temp = dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception : Stack.CatchError(ex, cmd, "") : End Try

        Return _temp
    End Function

    ''' <summary>
    ''' All users' rows, grouped by idUt, with each group ordered by check and tipo and then by
    ''' ascending dates.
    ''' </summary>
    Public Function returndt(Optional _origin As String = "main") As DataTable
        Dim _temp As DataTable = New DataTable

        Dim cmd As SqlCeCommand = New SqlCeCommand("select Ferie.* from Ferie ORDER BY idUt ASC, [check] DESC, tipo ASC, dal ASC, al ASC", New SqlCeConnection(Conn.ConnectionString))

        Try
            Dim dbInterface As New dbInterface.dbInterface
            _temp = dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception : Stack.CatchError(ex, cmd, "") : End Try
        Return _temp
    End Function

    ''' <summary>
    ''' The match is on the exact Nome text and on Super stored as the string 'True'. The first
    ''' matching ID is returned, or 0 when none exists.
    ''' </summary>
    Public Function ReturnIDPausaPranzo() As Integer
        Dim ret As Integer = 0

        Dim dbInterface As New dbInterface.dbInterface
        Dim query As String = "SELECT ID FROM Trattamento WHERE Nome='Pausa pranzo' AND Super='True'"
        Dim cmd As SqlCeCommand = New SqlCeCommand(query, New SqlCeConnection(Conn.ConnectionString))


        Try
            Dim dt As DataTable = dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then : ret = dt.Rows(0).Item(0) : End If
        Catch ex As Exception : Stack.CatchError(ex, Nothing, "") : End Try

        Return ret
    End Function

    ''' <summary>
    ''' Same lookup as ReturnIDPausaPranzo for a different Nome. It also returns 0 when no row
    ''' matches or the query fails.
    ''' </summary>
    Public Function ReturnIDPermessoServizio() As Integer
        Dim ret As Integer = 0

        Dim dbInterface As New dbInterface.dbInterface
        Dim query As String = "SELECT ID FROM Trattamento WHERE Nome='Permesso di servizio' AND Super='True'"
        Dim cmd As SqlCeCommand = New SqlCeCommand(query, New SqlCeConnection(Conn.ConnectionString))


        Try
            Dim dt As DataTable = dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then : ret = dt.Rows(0).Item(0) : End If
        Catch ex As Exception : Stack.CatchError(ex, Nothing, "") : End Try

        Return ret
    End Function

End Class
