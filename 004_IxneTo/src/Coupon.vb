Option Compare Text
Imports System.Data.SqlServerCe

''' <summary>
''' A discount coupon of the Coupon table, for the logged user's centre. Its uses are recorded in
''' RegistroUtilizzoCoupon (RegistroCoupon). Rows are never removed, only flagged with DEL.
''' </summary>
Public Class Coupon
    Public Property ID As Integer
    Public Property Nome As String = ""
    ''' <summary>The 6-character code the client gives at the till.</summary>
    Public Property Codice As String = ""
    ''' <summary>Discount in percent, 1 to 100.</summary>
    Public Property sconto As Integer
    Public Property SempreValido As Boolean
    Public Property dal As Date = Today
    Public Property al As Date = Today
    ''' <summary>A client may use it once only.</summary>
    Public Property utilizzabileUnaVolta As Boolean
    ''' <summary>The coupon the fiscal printer prints under the receipt; one at a time.</summary>
    Public Property daStampare As Boolean
    ''' <summary>Nothing when no minimum spend is asked; it is stored as 0.</summary>
    Public Property spesaMinima As Decimal?

    Sub New()
    End Sub

    Sub New(id As Integer)
        Dim cmd As New SqlCeCommand("SELECT Coupon.* FROM Coupon WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", id)
        CaricaDati(cmd)
    End Sub

    ''' <summary>
    ''' Loads the coupon of the centre, not deleted, with this code; ID stays 0 when there is none.
    ''' </summary>
    Sub New(codice As String)
        Dim cmd As New SqlCeCommand("SELECT Coupon.* FROM Coupon WHERE Codice=@Codice AND DEL='False' AND centro=@centro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Codice", codice)
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        CaricaDati(cmd)
    End Sub

    Private Sub CaricaDati(cmd As SqlCeCommand)
        Try
            Dim dt As DataTable = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count = 0 Then Exit Sub
            Dim r As DataRow = dt.Rows(0)
            ID = r("ID")
            Nome = r("Nome")
            Codice = r("Codice")
            sconto = r("sconto")
            SempreValido = r("sempreValido")
            daStampare = r("daStampare")
            If Not IsDBNull(r("dal")) Then dal = r("dal")
            If Not IsDBNull(r("al")) Then al = r("al")
            If Not IsDBNull(r("utilizzabileUnaVolta")) Then utilizzabileUnaVolta = r("utilizzabileUnaVolta")
            If Not IsDBNull(r("spesaMinima")) AndAlso r("spesaMinima") > 0 Then spesaMinima = r("spesaMinima")
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    Private Shared Sub Esegui(cmd As SqlCeCommand)
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the coupon, or updates the row of ID when ID is set.
    ''' </summary>
    Sub Save()
        Dim sql As String = "INSERT INTO Coupon (Nome, Codice, sconto, sempreValido, dal, al, utilizzabileUnaVolta, daStampare, spesaMinima, centro, DEL) " &
                            "VALUES (@Nome, @Codice, @sconto, @sempreValido, @dal, @al, @unaVolta, @daStampare, @spesaMinima, @centro, 'False')"
        If ID > 0 Then sql = "UPDATE Coupon SET Nome=@Nome, Codice=@Codice, sconto=@sconto, sempreValido=@sempreValido, dal=@dal, al=@al, utilizzabileUnaVolta=@unaVolta, " &
                             "daStampare=@daStampare, spesaMinima=@spesaMinima WHERE ID=@ID"
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@Nome", Nome)
            .AddWithValue("@Codice", Codice)
            .AddWithValue("@sconto", sconto)
            .AddWithValue("@sempreValido", SempreValido)
            .AddWithValue("@dal", dal)
            .AddWithValue("@al", al)
            .AddWithValue("@unaVolta", utilizzabileUnaVolta)
            .AddWithValue("@daStampare", daStampare)
            .AddWithValue("@spesaMinima", spesaMinima.GetValueOrDefault)
            If ID > 0 Then .AddWithValue("@ID", ID) Else .AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        End With
        Esegui(cmd)
    End Sub

    Sub Delete(id As Integer)
        Dim cmd As New SqlCeCommand("UPDATE Coupon SET DEL='True' WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", id)
        Esegui(cmd)
    End Sub

    ''' <summary>No coupon of the centre is left to print.</summary>
    Sub setAllPrintCheckToFalse()
        Dim cmd As New SqlCeCommand("UPDATE Coupon SET daStampare='False' WHERE centro=@centro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Esegui(cmd)
    End Sub

    ''' <summary>The coupon to print under the receipt, or Nothing.</summary>
    Shared Function getCouponDaStampare() As Coupon
        Dim dt As DataTable = New Coupon().Elenco("SELECT ID FROM Coupon WHERE daStampare='True' AND DEL='False' AND centro=@centro")
        If dt.Rows.Count = 0 Then Return Nothing
        Return New Coupon(CInt(dt.Rows(0)("ID")))
    End Function

    Private Function Elenco(sql As String) As DataTable
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Dim dt As New DataTable
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function

    ''' <summary>Every coupon of the centre, deleted ones included.</summary>
    Function ReturnDT() As DataTable
        Return Elenco("SELECT Coupon.* FROM Coupon WHERE centro=@centro")
    End Function

    ''' <summary>The coupons of the centre not deleted, for the management list.</summary>
    Function ReturnDTdetails() As DataTable
        Return Elenco("SELECT ID, Nome, Codice, sconto AS [Sconto %], sempreValido AS SempreValido, dal AS Dal, al AS Al, utilizzabileUnaVolta AS [Una sola volta], " &
                      "spesaMinima AS [Spesa minima], daStampare AS [Coupon per stampante fiscale] FROM Coupon WHERE DEL='False' AND centro=@centro ORDER BY Nome")
    End Function
End Class
