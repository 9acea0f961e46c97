' Manages fiches rows, each tying a Cliente to the logged-in user's centre
' (UtenteLoggato.CodiceCentro) with a per-day progressive number n and an idAcq. Constructing with
' a client id stamps the current time and computes n through returnProgressivo, so a new fiche
' gets its number before addtodb stores it. Every command runs through this object's SQLQuery
' instance. Reads are restricted to the current centre and can be narrowed to one calendar day by
' comparing DATEPART year, month and day separately.
Imports System.Data.SqlServerCe

Public Class fiches

    Public Property id As Integer
    Public Property idCliente As Integer
    Public Property data As Date
    Public Property n As Integer = 0
    Public Property idAcq As Integer = 0

    ''' <summary>
    ''' One SQLQuery per fiches object, used by every method for both writes and reads.
    ''' </summary>
    Dim sqlengine As SQLQuery = New SQLQuery

    ''' <summary>
    ''' Leaves data at the Date default and n at 0, for callers that fill the properties themselves.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' n is computed for the current day at construction time, so it reflects the MAX(n) in the
    ''' table at that moment.
    ''' </summary>
    Public Sub New(idcliente As Integer)
        Me.idCliente = idcliente
        data = Now
        n = returnProgressivo(data)
    End Sub

    Public Sub addtodb()
        ' idCentro is not a property. It is taken from UtenteLoggato when the row is inserted.
        Dim cmd As SqlCeCommand = New SqlCeCommand("insert into fiches(idCliente,dataAggiunta,idCentro,n,idAcq) values(@cl,@d,@idcentro,@n,@idacq)", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@cl", idCliente)
        cmd.Parameters.AddWithValue("@d", data)
        cmd.Parameters.AddWithValue("@idcentro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@n", n)
        cmd.Parameters.AddWithValue("@idacq", idAcq)
        sqlengine.EseguiNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' Only idCliente changes. dataAggiunta, n and idAcq keep their stored values.
    ''' </summary>
    Public Sub edit(_id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("update fiches set idCliente=@cl where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@cl", idCliente)
        cmd.Parameters.AddWithValue("@id", _id)
        sqlengine.EseguiNonQuery(cmd)
    End Sub

    Public Sub updateidAcq(idacq As Integer, _id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("update fiches set idAcq=@idacq where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idacq", idacq)
        cmd.Parameters.AddWithValue("@id", _id)
        sqlengine.EseguiNonQuery(cmd)
    End Sub

    Public Sub delete(_id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("delete from fiches where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        sqlengine.EseguiNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' data is an Object so that Nothing can mean no day filter. With a value, any time on that day
    ''' matches, because hours and minutes are never compared. soloAperte = True keeps only rows
    ''' with idAcq = 0.
    ''' </summary>
    Public Function returndt(Optional soloAperte As Boolean = True, Optional data As Object = Nothing) As DataTable
        Dim filterdata As String = " AND DATEPART(YEAR, fiches.dataAggiunta)=@p1 AND DATEPART(MONTH, fiches.dataAggiunta)=@p2 AND DATEPART(DAY, fiches.dataAggiunta)=@p3 "
        If IsNothing(data) Then : filterdata = "" : End If
        Dim filterApertura As String = " AND idAcq = 0 "
        If soloAperte <> True Then : filterApertura = "" : End If
        ' The client name is built as Cognome, a space, then Nome. Rows are ordered by newest
        ' addition first, with ties broken by higher id.
        Dim cmd As SqlCeCommand = New SqlCeCommand("select fiches.id, fiches.n, fiches.idCliente, fiches.dataAggiunta, cliente.Cognome + ' ' + cliente.Nome AS Cliente, fiches.idAcq from fiches inner join Cliente ON fiches.idCliente=Cliente.ID where idCentro=@idcentro " & filterApertura & " " & filterdata & " ORDER BY fiches.dataAggiunta DESC, fiches.id DESC", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idcentro", UtenteLoggato.CodiceCentro)
        If Not IsNothing(data) Then
            cmd.Parameters.AddWithValue("@p1", CDate(data).Year)
            cmd.Parameters.AddWithValue("@p2", CDate(data).Month)
            cmd.Parameters.AddWithValue("@p3", CDate(data).Day)
        End If
        Return sqlengine.RestituisciDataTable(cmd)
    End Function

    ''' <summary>
    ''' Returns each client at most once (DISTINCT) who has a fiche in the current centre on the
    ''' given day.
    ''' </summary>
    Public Function returndtclientiday(data As Object) As DataTable
        Dim filterdata As String = " AND DATEPART(YEAR, fiches.dataAggiunta)=@p1 AND DATEPART(MONTH, fiches.dataAggiunta)=@p2 AND DATEPART(DAY, fiches.dataAggiunta)=@p3 "
        If IsNothing(data) Then : filterdata = "" : End If

        Dim cmd As SqlCeCommand = New SqlCeCommand("select DISTINCT fiches.idCliente AS ID, Cliente.Cognome + ' ' + cliente.Nome AS Cliente from fiches inner join Cliente ON fiches.idCliente=Cliente.ID where idCentro=@idcentro " & filterdata & " ", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idcentro", UtenteLoggato.CodiceCentro)

        If Not IsNothing(filterdata) Then
            cmd.Parameters.AddWithValue("@p1", CDate(data).Year)
            cmd.Parameters.AddWithValue("@p2", CDate(data).Month)
            cmd.Parameters.AddWithValue("@p3", CDate(data).Day)
        End If

        Return sqlengine.RestituisciDataTable(cmd)
    End Function

    ''' <summary>
    ''' Returns the next number for that day and centre as MAX(n) + 1. For example, existing n
    ''' values 1, 2 and 4 give 5, and a day with no fiches gives 1.
    ''' </summary>
    Public Function returnProgressivo(data As Date) As Integer
        Dim filterdata As String = " AND DATEPART(YEAR, fiches.dataAggiunta)=@p1 AND DATEPART(MONTH, fiches.dataAggiunta)=@p2 AND DATEPART(DAY, fiches.dataAggiunta)=@p3 "


        Dim cmd As SqlCeCommand = New SqlCeCommand("select MAX(fiches.n) from fiches where idCentro=@idcentro " & filterdata & " ", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idcentro", UtenteLoggato.CodiceCentro)

        If Not IsNothing(filterdata) Then
            cmd.Parameters.AddWithValue("@p1", data.Year)
            cmd.Parameters.AddWithValue("@p2", data.Month)
            cmd.Parameters.AddWithValue("@p3", data.Day)
        End If

        Dim _dt As DataTable = sqlengine.RestituisciDataTable(cmd)

        ' MAX over zero matching rows still yields one row holding NULL, so Rows(0) exists and the
        ' NULL case means the first fiche of the day.
        If IsDBNull(_dt.Rows(0).Item(0)) Then
            Return 1
        Else
            Return (_dt.Rows(0).Item(0) + 1)
        End If
    End Function

End Class
