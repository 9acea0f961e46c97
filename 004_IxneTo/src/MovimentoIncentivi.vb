' Records incentive movements in the incentiviMov table, where each row links an amount to an
' operator (idOp), a purchase (idAcq) and an object (idOgg) whose kind is given by tipo. Writes
' fill a SqlCeCommand with parameters and hand it to dbInterface.ConvertSqlCeToInterface, and
' reads go through ConvertSqlCeToInterfaceDataTable. Rows start unliquidated and are read back per
' operator while liquidato is false. edit later marks them liquidated under an IDliquidazione,
' which ReturnDTLiquid then uses to list them. Every method builds its own connection from
' Conn.ConnectionString and sends exceptions to Stack.CatchError.
Imports System.Data.SqlServerCe
Public Class MovimentoIncentivi
    Public Property id As Integer
    Public Property totale As Decimal
    Public Property percentuale As Integer
    Public Property val As Decimal
    Public Property idAcq As Integer
    Public Property liquidato As Boolean
    Public Property idOp As Integer
    ''' <summary>
    ''' Stored as the enum's integer value, and ReturnDTLiquid reads 1, 2 and 3 as Trattamento,
    ''' Prodotto and Promo.
    ''' </summary>
    Public Property tipo As incentivo.OggettoIncentivo
    Public Property idOgg As Integer
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The argument order differs from the property order: prodotto comes after idogg and sets
    ''' tipo, id defaults to 0 and liquidato defaults to False.
    ''' </summary>
    Public Sub New(tot As Decimal, perc As Integer, val As Decimal, idacq As Integer, idop As Integer, idogg As Integer, prodotto As incentivo.OggettoIncentivo, Optional liquidato As Boolean = False, Optional id As Integer = 0)
        Me.id = id
        Me.totale = tot
        Me.percentuale = perc
        Me.val = val
        Me.idAcq = idacq
        Me.liquidato = liquidato
        Me.idOp = idop
        Me.idOgg = idogg
        Me.tipo = prodotto
    End Sub
    Public Sub AddToDB()
        ' The id property is not in the column list, so the row's id is left to the database and
        ' the instance's id is not written.
        Dim tmpcomm As New SqlCeCommand("INSERT INTO incentiviMov (totale,percentuale,val,idAcq,liquidato,idOp,tipo,idOgg) VALUES (@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)", New SqlCeConnection(Conn.ConnectionString))
        With tmpcomm
            Try
                .Parameters.AddWithValue("@p1", totale)
                .Parameters.AddWithValue("@p2", percentuale)
                .Parameters.AddWithValue("@p3", val)
                .Parameters.AddWithValue("@p4", idAcq)
                .Parameters.AddWithValue("@p5", liquidato)
                .Parameters.AddWithValue("@p6", idOp)
                .Parameters.AddWithValue("@p7", CInt(tipo))
                .Parameters.AddWithValue("@p8", idOgg)
                Dim dbInt As New dbInterface.dbInterface
                dbInt.ConvertSqlCeToInterface(tmpcomm)
            Catch ex As Exception
                Stack.CatchError(ex, tmpcomm, "")
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Uses the id argument, not Me.id, so it can be called on any instance. val becomes liquidato,
    ''' and idliquid becomes the IDliquidazione that ReturnDTLiquid filters on.
    ''' </summary>
    Public Sub edit(id As Integer, val As Boolean, idliquid As Integer)
        Dim tmpcomm As New SqlCeCommand("UPDATE incentiviMov SET liquidato=@l, IDliquidazione=@idl WHERE id=@id", New SqlCeConnection(Conn.ConnectionString))
        With tmpcomm
            Try
                .Parameters.AddWithValue("@id", id)
                .Parameters.AddWithValue("@l", val)
                .Parameters.AddWithValue("@idl", idliquid)
                Dim dbInt As New dbInterface.dbInterface
                dbInt.ConvertSqlCeToInterface(tmpcomm)
            Catch ex As Exception
                Stack.CatchError(ex, tmpcomm, "")
            End Try
        End With
    End Sub
    Public Sub delete(id As Integer)
        Dim tmpcomm As New SqlCeCommand("DELETE FROM incentiviMov WHERE id=@id", New SqlCeConnection(Conn.ConnectionString))
        With tmpcomm
            Try
                .Parameters.AddWithValue("@id", id)
                Dim dbInt As New dbInterface.dbInterface
                dbInt.ConvertSqlCeToInterface(tmpcomm)
            Catch ex As Exception
                Stack.CatchError(ex, tmpcomm, "")
            End Try
        End With
    End Sub
    ''' <summary>
    ''' On an exception the error goes to Stack.CatchError and the function returns Nothing, so
    ''' callers get either a table or Nothing.
    ''' </summary>
    Public Function ReturnDt() As DataTable
        Try
            Dim tmpcomm As New SqlCeCommand("SELECT incentiviMov.* FROM incentiviMov", New SqlCeConnection(Conn.ConnectionString))
            Dim dbInt As New dbInterface.dbInterface
            Dim dt As DataTable = dbInt.ConvertSqlCeToInterfaceDataTable(tmpcomm)
            Return dt
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Function
    Public Function ReturnDtValidiOp(op As Integer) As DataTable
        Try
            ' Only rows of operator op that are not yet liquidated are returned. ReturnSumOp uses
            ' the same filter, so its total matches these rows.
            Dim tmpcomm As New SqlCeCommand("SELECT incentiviMov.* FROM incentiviMov WHERE liquidato='False' and idOp=@op", New SqlCeConnection(Conn.ConnectionString))
            tmpcomm.Parameters.AddWithValue("@op", op)
            Dim dbInt As New dbInterface.dbInterface
            Dim dt As DataTable = dbInt.ConvertSqlCeToInterfaceDataTable(tmpcomm)
            Return dt
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Function
    ''' <summary>
    ''' No return type is declared, so the result is Object. Each row is joined to all three object
    ''' tables on idOgg, and the CASE takes the name from the table matching tipo. For example, tipo
    ''' 2 with idOgg 7 gives Prodotto 7's Descrizione as Acquisto, and any other tipo value yields
    ''' NULL.
    ''' </summary>
    Public Function ReturnDTLiquid(idLiquid As Integer)
        Try
            Dim tmpcomm As New SqlCeCommand("SELECT CASE tipo WHEN '1' THEN Trattamento.Nome WHEN '2' THEN Prodotto.Descrizione WHEN '3' THEN Promo.Nome END AS Acquisto, val AS Totale " &
                "FROM incentiviMov LEFT OUTER JOIN Prodotto ON Prodotto.ID = incentiviMov.idOgg LEFT OUTER JOIN Trattamento ON Trattamento.ID = incentiviMov.idOgg LEFT OUTER JOIN Promo ON Promo.ID = incentiviMov.idOgg WHERE IDliquidazione=@p1", New SqlCeConnection(Conn.ConnectionString))
            tmpcomm.Parameters.AddWithValue("@p1", idLiquid)
            Dim dbInt As New dbInterface.dbInterface
            Dim dt As DataTable = dbInt.ConvertSqlCeToInterfaceDataTable(tmpcomm)
            Return dt
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Function
    ''' <summary>
    ''' Totals val over operator op's unliquidated rows. For example, pending rows of 10.50 and 4.50
    ''' give 15.00.
    ''' </summary>
    Public Function ReturnSumOp(op As Integer) As Decimal
        Try
            Dim tmpcomm As New SqlCeCommand("SELECT SUM(val) FROM incentiviMov WHERE liquidato='False' and idOp=@op", New SqlCeConnection(Conn.ConnectionString))
            tmpcomm.Parameters.AddWithValue("@op", op)
            Dim dbInt As New dbInterface.dbInterface
            Dim dt As DataTable = dbInt.ConvertSqlCeToInterfaceDataTable(tmpcomm)
            If dt.Rows.Count > 0 Then
                ' SUM over no matching rows still returns one row holding NULL, so an operator
                ' with nothing pending gets 0.
                If IsDBNull(dt.Rows(0)(0)) Then
                    Return 0.0
                Else
                    Return CDec(dt.Rows(0)(0))
                End If
            End If
            Return 0.0

        Catch ex As Exception
            ' After an exception the function ends without a Return, so it yields Decimal's
            ' default of 0, the same as having no rows.
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Function
End Class
