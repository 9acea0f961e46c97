' Stores and reads customer-related records in a SQL Server Compact database through the SQLQuery
' helper. ProdottiConsigliati maps its properties onto insert, update, delete and select commands
' for prodottiConsigliati. FileCliente keeps uploaded files as byte arrays in file_cliente and
' lists them together with a GDPR file held on the Cliente row. Every method builds a
' parameterized SqlCeCommand on a new connection from Conn.ConnectionString and passes it to
' SQLQuery, which either runs it or returns its rows as a DataTable. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.Sql
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Web
Imports System.Web.Services
Imports System.Security
Imports System.Security.Cryptography


Public Class ProdottiConsigliati
    Public Property id As Integer
    Public Property idcliente As Integer
    Public Property prodotto As String
    Public Property prodotto_consegnati As String
    Public Property prodotto_acquistati As String
    Public Property operatore As Integer
    ''' <summary>
    ''' The constructor leaves data unset, so it stays Date.MinValue unless a caller assigns it
    ''' before addTodb or edit.
    ''' </summary>
    Public Property data As Date
    Public Property note As String
    ''' <summary>
    ''' Each instance creates its own SQLQuery helper, and every instance method of this class runs
    ''' its command through it.
    ''' </summary>
    Dim sqlEng As New SQLQuery


    Public Sub New()
        id = 0
        idcliente = 0
        prodotto = ""
        prodotto_consegnati = ""
        prodotto_acquistati = ""
        operatore = 0
        note = ""


    End Sub


    ''' <summary>
    ''' The row id is not supplied here. Only the other fields, including idcliente, are written
    ''' from the current property values.
    ''' </summary>
    Public Sub addTodb()
        Dim cmd As New SqlCeCommand("insert into prodottiConsigliati(idcliente,prodotto,prodotto_acquistati, prodotto_consegnati, data,note, operatore) 
values (@idcliente,@prodotto, @prodotto_acquistati, @prodotto_consegnati,@data,@note,@operatore)", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idcliente", idcliente)
        cmd.Parameters.AddWithValue("@prodotto", prodotto)
        cmd.Parameters.AddWithValue("@prodotto_consegnati", prodotto_consegnati)
        cmd.Parameters.AddWithValue("@prodotto_acquistati", prodotto_acquistati)
        cmd.Parameters.AddWithValue("@data", data)
        cmd.Parameters.AddWithValue("@operatore", operatore)
        cmd.Parameters.AddWithValue("@note", note)
        sqlEng.EseguiNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' The row is chosen by the _id argument, not by the id property. idcliente is not part of the
    ''' update, so the record keeps the customer it was inserted with.
    ''' </summary>
    Public Sub edit(_id As Integer)
        Dim cmd As New SqlCeCommand("update prodottiConsigliati set prodotto=@prodotto,prodotto_acquistati=@prodotto_acquistati, prodotto_consegnati=@prodotto_consegnati, data=@data,note=@note, operatore=@operatore where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@prodotto", prodotto)
        cmd.Parameters.AddWithValue("@prodotto_consegnati", prodotto_consegnati)
        cmd.Parameters.AddWithValue("@prodotto_acquistati", prodotto_acquistati)
        cmd.Parameters.AddWithValue("@data", data)
        cmd.Parameters.AddWithValue("@operatore", operatore)
        cmd.Parameters.AddWithValue("@note", note)
        cmd.Parameters.AddWithValue("@id", _id)
        sqlEng.EseguiNonQuery(cmd)
    End Sub

    Public Sub delete(_id As Integer)
        Dim cmd As New SqlCeCommand("delete from prodottiConsigliati where id=@id ", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        sqlEng.EseguiNonQuery(cmd)
    End Sub

    Public Function returnDt() As DataTable
        Dim cmd As New SqlCeCommand("select * from prodottiConsigliati ", New SqlCeConnection(Conn.ConnectionString))
        Return sqlEng.RestituisciDataTable(cmd)
    End Function

    ''' <summary>
    ''' The inner join on Utenti drops any row whose operatore has no matching Utenti.id. The
    ''' operator comes back as Nome plus a space plus Cognome under Operatore, and the operator's id
    ''' comes back as idOp.
    ''' </summary>
    Public Function returnDt(_idCliente As Integer) As DataTable
        Dim cmd As New SqlCeCommand("select prodottiConsigliati.id, prodottiConsigliati.idcliente, prodottiConsigliati.data, Utenti.Nome + ' ' + Utenti.Cognome AS Operatore, prodottiConsigliati.prodotto_acquistati, prodottiConsigliati.prodotto, prodottiConsigliati.prodotto_consegnati, prodottiConsigliati.note, Utenti.id  as idOp  
from prodottiConsigliati 
inner join Utenti ON utenti.id=prodottiConsigliati.operatore 
where idcliente=@idcliente", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idcliente", _idCliente)
        Return sqlEng.RestituisciDataTable(cmd)
    End Function

End Class


Public Class FileCliente
    Public Property nomeFile As String
    Public Property byteFile As Byte()
    Public Property idCl As Integer
    Dim sqlEng As New SQLQuery

    Public Sub addToDb()
        Using cmd As New SqlCeCommand("insert into file_cliente(nomefile, idCl, bytefile) values(@nomefile, @idCl, @bytefile)", New SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@nomefile", nomeFile)
                .AddWithValue("@bytefile", byteFile)
                .AddWithValue("@idCl", idCl)
            End With
            sqlEng.EseguiNonQuery(cmd)
        End Using
    End Sub

    ''' <summary>
    ''' Builds one table from two sources. Rows from file_cliente get fileSource '0'. The GDPR file
    ''' from Cliente is added with id 0 and fileSource '1', so callers must use fileSource, not id,
    ''' to tell where a file lives.
    ''' </summary>
    Public Shared Function ReturnDTCliente(_idCl As Integer) As DataTable
        Dim dt As New DataTable
        Dim sqlEng As SQLQuery
        Using cmd As New SqlCeCommand("select id, nomefile, '0' as fileSource from file_cliente where idCl=@idCl", New SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@idCl", _idCl)
            End With
            sqlEng = New SQLQuery
            dt = sqlEng.RestituisciDataTable(cmd)
        End Using

        Dim sqlEng2 As SQLQuery
        Using cmd As New SqlCeCommand("select 0 as id, gdpr_filename as nomefile, '1' as fileSource, gdpr_file from Cliente where id=@id", New SqlCeConnection(Conn.ConnectionString))
            With cmd.Parameters
                .AddWithValue("@id", _idCl)
            End With
            sqlEng2 = New SQLQuery
            ' A GDPR row is appended only when its filename is neither null nor empty and
            ' gdpr_file holds data. AndAlso stops the string comparison from running on a DBNull.
            For Each dr As DataRow In sqlEng2.RestituisciDataTable(cmd).Rows
                If Not IsDBNull(dr(1)) AndAlso dr(1) <> String.Empty Then

                    If Not IsDBNull(dr(3)) Then
                        ' Only the first three values are added, matching the id, nomefile and
                        ' fileSource columns of the first result. The gdpr_file bytes are never
                        ' copied into dt.
                        dt.Rows.Add(dr(0), dr(1), dr(2))
                    End If
                End If
            Next
        End Using

        Return dt
    End Function

    ''' <summary>
    ''' The returned table is always Nothing. Callers only get the side effect of deleting the row.
    ''' </summary>
    Public Shared Function delete(_id As Integer) As DataTable
        Dim dt As DataTable = Nothing

        Using cmd As New SqlCeCommand("delete from file_cliente where id=@id", New SqlCeConnection(Conn.ConnectionString))
            Dim sqlEng As SQLQuery
            With cmd.Parameters
                .AddWithValue("@id", _id)
            End With
            sqlEng = New SQLQuery
            sqlEng.EseguiNonQuery(cmd)
        End Using

        Return dt
    End Function

    Public Shared Function returnByte(_idFile As Integer) As Byte()

        Using cmd As New SqlCeCommand("select bytefile from file_cliente where id=@id", New SqlCeConnection(Conn.ConnectionString))
            Dim sqlEng As SQLQuery
            With cmd.Parameters
                .AddWithValue("@id", _idFile)
            End With
            sqlEng = New SQLQuery
            ' Rows(0) throws when no file has this id, and a DBNull bytefile cannot be cast to
            ' Byte().
            Return CType(sqlEng.RestituisciDataTable(cmd).Rows(0)(0), Byte())
        End Using

    End Function

End Class
