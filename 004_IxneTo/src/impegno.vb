' Manages to-do items in the impegni table for the logged-in user's centre. Every method builds a
' parameterised command on a new connection and passes it to the dbInterface instance that the
' object holds, with no local exception handling. Items are inserted as open and are later marked
' done by id or by date. The two readers return only open items for the current centre, newest
' first.
Imports System.Data.SqlServerCe
Imports Google.Apis.Calendar.v3.Data
Imports IxneTo.dbInterface

Public Class impegno
    Public Property id As Integer
    Public Property pu As String
    Public Property data As Date
    Public Property eseguito As Boolean = False
    Public Property centro As Integer = 1

    ''' <summary>
    ''' Shared by every method of this instance.
    ''' </summary>
    Dim sqlEngine As New dbInterface.dbInterface

    Public Sub New()

    End Sub

    Public Sub New(_impegno As String, _data As Date, Optional _id As Integer = 0, Optional _eseguito As Boolean = False)
        id = _id
        pu = _impegno
        data = _data
        eseguito = _eseguito
    End Sub

    ''' <summary>
    ''' Writes eseguito as 'False' and centro from UtenteLoggato.CodiceCentro. The object's id,
    ''' eseguito and centro properties are not written.
    ''' </summary>
    Public Sub addTodb()
        Dim cmd As New SqlCeCommand("insert into impegni(impegno,data,eseguito,centro) values (@imp,@data,'False',@centro)", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@imp", pu)
            .AddWithValue("@data", data)
            .AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        End With
        sqlEngine.ConvertSqlCeToInterface(cmd)
    End Sub

    ''' <summary>
    ''' Updates by id alone, with no centre filter.
    ''' </summary>
    Public Sub checkEseguito(id As Integer, es As Boolean)
        Dim cmd As New SqlCeCommand("update impegni set eseguito=@es where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@id", id)
            .AddWithValue("@es", es)
        End With
        sqlEngine.ConvertSqlCeToInterface(cmd)
    End Sub

    ''' <summary>
    ''' Matches data exactly, time included, so a call with 09:00 leaves an item at 09:30 unchanged.
    ''' Every matching item of the current centre is updated.
    ''' </summary>
    Public Sub checkEseguito(data As Date, es As Boolean)
        Dim cmd As New SqlCeCommand("update impegni set eseguito=@es where data=@date and centro=@centro", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@date", data)
            .AddWithValue("@es", es)
            .AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        End With
        sqlEngine.ConvertSqlCeToInterface(cmd)
    End Sub

    Public Sub delete(id As Integer)
        Dim cmd As New SqlCeCommand("delete from impegni where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@id", id)
        End With
        sqlEngine.ConvertSqlCeToInterface(cmd)
    End Sub

    Public Function returnImpegni() As DataTable
        Dim cmd As New SqlCeCommand("select id, data, impegno, eseguito from impegni where eseguito='False' and centro=@centro order by data DESC ", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Dim dt As DataTable = sqlEngine.ConvertSqlCeToInterfaceDataTable(cmd)
        Return dt
    End Function

    Public Function returnImpegnifinoAdOggi() As DataTable
        ' Adds an upper date bound to the open-item filter of returnImpegni, so past items and
        ' today's items are listed but future ones are not.
        Dim cmd As New SqlCeCommand("select id, data, impegno, eseguito from impegni where eseguito='False' and data < @d and centro=@centro order by data DESC ", New SqlCeConnection(Conn.ConnectionString))
        ' Today.Date.AddDays(1) is tomorrow at 00:00. An item dated today at 09:30 is earlier than
        ' the bound and is included.
        cmd.Parameters.AddWithValue("@d", Today.Date.AddDays(1))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Dim dt As DataTable = sqlEngine.ConvertSqlCeToInterfaceDataTable(cmd)
        Return dt
    End Function

End Class
