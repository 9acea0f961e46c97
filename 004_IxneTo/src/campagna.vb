''' <summary>
''' Manages campagna rows in the local SQL Server CE database, scoped to the logged-in user's
''' centre. addToDb stamps new rows with that user's CodiceCentro. Both read functions filter by the
''' same code, and returnDTnoDEL also drops rows whose DEL flag was set by delete. All calls go
''' through the per-instance SQLQuery helper.
''' </summary>
Public Class campagna
    Public Property ID As Integer
    Public Property nome As String
    Public Property data As Date
    Public Property del As Boolean
    ''' <summary>
    ''' Defaults to 1 but is not read here: inserts and queries use
    ''' ModuloAccesso.UtenteLoggato.CodiceCentro instead.
    ''' </summary>
    Property centro As Integer = 1
    Dim _sqlObj As New SQLQuery

    Public Sub New()

    End Sub

    ''' <summary>
    ''' data is a String assigned to a Date property, so Visual Basic converts it implicitly and the
    ''' conversion follows the current culture's date format.
    ''' </summary>
    Public Sub New(nome As String, data As String)
        Me.nome = nome
        Me.data = data
    End Sub

    Public Sub addToDb()
        Dim command As New Data.SqlServerCe.SqlCeCommand("insert into campagna(nome,data,centro) values (@nome,@data,@centro)", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        With command.Parameters
            .AddWithValue("@nome", nome)
            ' Only the date part is stored, so a time of 14:30 on the given day is written as
            ' midnight of that day.
            .AddWithValue("@data", data.Date)
            .AddWithValue("@centro", ModuloAccesso.UtenteLoggato.CodiceCentro)
        End With
        _sqlObj.EseguiNonQuery(command)
    End Sub
    ''' <summary>
    ''' Changes name and date only. centro and DEL are left as they are, so the row cannot move to
    ''' another centre this way.
    ''' </summary>
    Public Sub update(ByVal id As Integer)
        Dim command As New Data.SqlServerCe.SqlCeCommand("update campagna set nome=@nome,data=@data where id=@id", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        With command.Parameters
            .AddWithValue("@nome", nome)
            .AddWithValue("@data", data.Date)
            .AddWithValue("@id", id)
        End With
        _sqlObj.EseguiNonQuery(command)
    End Sub
    Public Sub delete(id As Integer)
        Dim command As New Data.SqlServerCe.SqlCeCommand("update campagna set DEL='True' where id=@id", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        With command.Parameters
            .AddWithValue("@id", id)
        End With
        _sqlObj.EseguiNonQuery(command)
    End Sub
    ''' <summary>
    ''' Returns all rows of the user's centre, including soft-deleted ones. With no As clause the
    ''' return type is Object, so callers must cast to DataTable.
    ''' </summary>
    Public Function returnDT()
        Dim command As New Data.SqlServerCe.SqlCeCommand("Select campagna.* from campagna where centro=@centro", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        command.Parameters.AddWithValue("@centro", ModuloAccesso.UtenteLoggato.CodiceCentro)
        Return _sqlObj.RestituisciDataTable(command)
    End Function
    Public Function returnDTnoDEL()
        Dim command As New Data.SqlServerCe.SqlCeCommand("Select campagna.* from campagna where DEL='False' and centro=@centro", New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        command.Parameters.AddWithValue("@centro", ModuloAccesso.UtenteLoggato.CodiceCentro)
        Return _sqlObj.RestituisciDataTable(command)
    End Function
End Class
