' Counts the rows of a named table in the local SQL Server Compact database, showing any error in
' a message box and, when a connection is available, sending it to the web log.
Imports System.Data.SqlServerCe

Module ModuloDEMO
    Public Function FunzioneCount(NomeTabDB As String) As Integer
        Dim conn As New SqlCeConnection(My.Settings.ConnectionString)
        Dim cmd As SqlCeCommand
        Dim sql As String
        ' Closing brackets in the name are doubled to keep it inside the bracket quoting, e.g. a]b
        ' becomes [a]]b].
        sql = "SELECT COUNT(*) AS EXPR1 FROM [" & NomeTabDB.Replace("]", "]]") & "]"
        cmd = New SqlCeCommand(sql, conn)
        Dim rdr As SqlCeDataReader
        Dim X As Integer
        ' Stays 0 when opening, reading or converting fails, so callers get 0 instead of an
        ' exception.
        X = 0
        Try
            conn.Open()
            rdr = cmd.ExecuteReader()
            rdr.Read()
            X = CInt(rdr(0))
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            If IsConnectionAvailable() = True Then WebService._WebS.scriviLog(Update.SW.NomeSoft & " - " & Update.SW.Version & vbCrLf & ex.ToString & vbCrLf)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return X
    End Function


End Module
