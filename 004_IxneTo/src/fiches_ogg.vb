' Stores the items attached to a fiche in the fiches_ogg table. Each row points to a fiche by
' idFiches and to an object by idOgg, with tipo telling trattamento from promo. Rows are inserted
' one at a time by addtodb and removed per fiche by deleteAll. The returndt overloads read them
' back through the same SQLQuery instance.
Imports System.Data.SqlServerCe

Public Class fiches_ogg
    Public Enum tipoOggFiches
        tipo_trattamento
        tipo_promo
    End Enum

    Public Property id As Integer
    Public Property idFiches As Integer
    Public Property idOgg As Integer
    Public Property tipo As tipoOggFiches
    ''' <summary>
    ''' Quantity defaults to 1, and idPromo and idOp to 0, when the caller does not set them.
    ''' </summary>
    Public Property qta As Integer = 1
    Public Property idPromo As Integer = 0
    Public Property blog As String = ""
    Public Property idOp As Integer = 0
    Dim sqlengine As SQLQuery = New SQLQuery

    Public Sub addtodb()
        Dim cmd As SqlCeCommand = New SqlCeCommand("insert into fiches_ogg(idfiches,idogg,tipo,qta,idpromo,blog,idOp) values(@f,@o,@t,@q,@p,@b,@op)", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@f", idFiches)
        cmd.Parameters.AddWithValue("@o", idOgg)
        cmd.Parameters.AddWithValue("@t", tipo)
        cmd.Parameters.AddWithValue("@q", qta)
        cmd.Parameters.AddWithValue("@p", idPromo)
        cmd.Parameters.AddWithValue("@b", blog)
        cmd.Parameters.AddWithValue("@op", idOp)


        sqlengine.EseguiNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' Removes every item row whose idfiches equals the argument, not a single item.
    ''' </summary>
    Public Sub deleteAll(_id As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("delete from fiches_ogg where idfiches=@id ", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        sqlengine.EseguiNonQuery(cmd)
    End Sub

    Public Function returndt() As DataTable

        Dim cmd As SqlCeCommand = New SqlCeCommand("select * from fiches_ogg", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)

        Return sqlengine.RestituisciDataTable(cmd)
    End Function

    ''' <summary>
    ''' Returns all columns of the items that belong to one fiche.
    ''' </summary>
    Public Function returndt(_id As Integer) As DataTable

        Dim cmd As SqlCeCommand = New SqlCeCommand("select * from fiches_ogg where idfiches=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)

        Return sqlengine.RestituisciDataTable(cmd)
    End Function

End Class
