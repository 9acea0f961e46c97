' Holds a quote, with its header data, client, totals and an array of line items, and reads and
' writes it in the preventivi table through a per-instance SQLQuery. CaricaDati fills the header,
' loads the client through Cliente.CaricaDati, then builds the line items from
' preventivi_elemento, each pointing back to this quote. addToDB and Elimina touch only the header
' row; line items are neither written nor removed here.
Imports System.Data.SqlServerCe

Namespace Preventivi
Public Class preventivo

    Public Property id As Integer = 0
    Public Property data As Date
    Public Property cliente As Cliente = New Cliente()
    Public Property nPreventivo As String
    Public Property note As String = String.Empty
    Public Property elementi() As elemento_preventivo()
    Public Property totale As Decimal = 0D
    Public Property sconto As Decimal = 0D
    ''' <summary>
    ''' Each quote has its own SQLQuery. Every command here is built on a new SqlCeConnection from
    ''' Conn.ConnectionString.
    ''' </summary>
    Private sqlEng As New SQLQuery()


    ''' <summary>
    ''' Stores only the date part of data, plus cliente.ID. The new id is not read back, so it stays
    ''' 0 after the insert.
    ''' </summary>
    Public Sub addToDB()
        Dim cmd As New SqlCeCommand("insert into preventivi(data, cliente, nPreventivo, note, tot, sconto) values(@data,@cliente,@nPreventivo,@note, @tot, @sconto)", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@data", data.Date)
            .AddWithValue("@cliente", cliente.ID)
            .AddWithValue("@nPreventivo", nPreventivo)
            .AddWithValue("@note", note)
            .AddWithValue("@sconto", sconto)
            .AddWithValue("@tot", totale)
        End With
        sqlEng.EseguiNonQuery(cmd)

    End Sub
    Public Sub Elimina(_id As Integer)
        Dim cmd As New SqlCeCommand("delete from preventivi where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        sqlEng.EseguiNonQuery(cmd)
    End Sub
    Public Sub CaricaDati(_id As Integer)
        Dim cmd = New SqlCeCommand("select * from preventivi where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        Dim dtPreven = sqlEng.RestituisciDataTable(cmd)
        ' If no header row matches, nothing changes and the line items are not queried.
        If dtPreven.Rows.Count > 0 Then
            Me.id = dtPreven.Rows(0)("id")
            Me.data = dtPreven.Rows(0)("data")
            Dim cl As New Cliente()
            With dtPreven.Rows(0)
                cl.CaricaDati(.Item("cliente"))
            End With
            Me.cliente = cl
            Me.nPreventivo = dtPreven.Rows(0)("nPreventivo")
            Me.note = dtPreven.Rows(0)("note")
            Me.totale = dtPreven.Rows(0)("tot")
            Me.sconto = dtPreven.Rows(0)("sconto")

            Dim cmdElem = New SqlCeCommand("select * from preventivi_elemento where id_prev=@id", New SqlCeConnection(Conn.ConnectionString))
            cmdElem.Parameters.AddWithValue("@id", _id)
            Dim dtElem = sqlEng.RestituisciDataTable(cmdElem)

            ' With no line items, elementi is reset to Nothing, as on a new object.
            If dtElem.Rows.Count > 0 Then
                ' The bound is the last index: 3 rows give elem(2), with slots 0 to 2 filled in
                ' row order through i.
                Dim elem(dtElem.Rows.Count - 1) As elemento_preventivo
                Dim i = 0
                For Each r As DataRow In dtElem.Rows
                    elem(i) = New elemento_preventivo() With {
                      .id = r("id"),
                      .importo = r("importo"),
                      .preventivo = Me,
                      .testo = r("testo")
                    }
                    i += 1
                Next
                Me.elementi = elem
            Else
                Me.elementi = Nothing
            End If


        End If
    End Sub
End Class
End Namespace
