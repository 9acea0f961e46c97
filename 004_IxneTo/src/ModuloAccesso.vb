' Holds state shared across the whole session: the logged-in user, their centre, the premium lock,
' two ids and the connection. It also reads the connection string from the first line of
' StringText.txt when the module is initialised. Its helpers read a table's highest ID, find a
' grid column by its header text, test internet reachability, read the processor id, and build a
' table of machines and operators.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Management
Imports System.Net

Module ModuloAccesso
    Public UtenteLoggato As New Utente
    Public EditByTurni As Boolean = False
    Public CentroUtente As New Centro
    Public LockPremium As New Premium
    Public idPausaPranzo As Integer = 0
    Public idPermessoServizio As Integer = 0
    ''' <summary>
    ''' The file is opened during module initialisation, so it must exist in the startup folder
    ''' before any member of this module is first used.
    ''' </summary>
    Dim stream As New StreamReader(Application.StartupPath & "\StringText.txt")
    ''' <summary>
    ''' LeggiPrimaRiga closes the reader even when ReadLine throws.
    ''' </summary>
    Friend StringConnectionTxt As String = LeggiPrimaRiga(stream)
    Friend Conn As New SqlCeConnection
    Public stoprunning As Boolean = False
    Private Function LeggiPrimaRiga(reader As StreamReader) As String
        Try
            Return reader.ReadLine
        Finally
            reader.Close()
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function RecuparaIdentity(NomeTab As String) As Integer
        Dim identityID As Integer = 0
        Dim dbIntf As New dbInterface.dbInterface
        Dim sql As String
        ' This reads the highest ID in the table, not necessarily the row this session inserted.
        ' An empty table gives DBNull, which becomes 0.
        sql = "SELECT MAX(ID) AS Expr1 FROM " & NomeTab & ""

        ' A separate connection is built from Conn's string, so Conn must already have it set.
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        Try


            Dim dt As DataTable = dbIntf.ConvertSqlCeToInterfaceDataTable(cmd)

            For Each row As DataRow In dt.Rows
                If IsDBNull(row.Item(0)) Then
                    identityID = 0
                Else
                    identityID = CInt(row.Item(0))
                End If

            Next
        Catch ex As Exception
            ' On any error the function returns 0.
            CatchError(ex)
        End Try
        Return identityID
    End Function
    ''' <summary>
    ''' Looks for the column whose header cell in row 0 matches the name, ignoring case under Option
    ''' Compare Text. Returns -1 when the grid is Nothing or empty, or no header matches.
    ''' </summary>
    Public Function TrovaIndexColumnSourceGrid(ByVal grid1 As SourceGrid.Grid, ByVal nomeColumn As String) As Integer
        If IsNothing(grid1) OrElse grid1.RowsCount = 0 Then Return -1
        Dim ultimoindiceColonne = grid1.Columns.Count - 1

        For i = 0 To ultimoindiceColonne

            If IsNothing(grid1.Item(0, i)) Then Continue For
            If grid1.Item(0, i).Value = nomeColumn Then
                Return i
            End If

        Next i
        Return -1
    End Function
    Public Function IsConnectionAvailable() As Boolean
        Try
            ' Success means only that the configured URL could be opened. Any exception is
            ' reported as no connection.
            Using client = New WebClient()
                Using stream = client.OpenRead(My.Settings.UrlVerificaConnessione)
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function
    Public Function getCPU_ID() As String
        Dim cpuInfo = String.Empty
        Dim managCollec As ManagementObjectCollection
        Try
            managCollec = New ManagementClass("Win32_Processor").GetInstances
        Catch ex As NotImplementedException
            ' No processor information on this system: the id stays empty and matches no licence.
            Return cpuInfo
        End Try
        For Each managobj As ManagementObject In managCollec

            ' Only the first processor's id is kept, even when several instances are returned.
            If cpuInfo = String.Empty Then
                cpuInfo = managobj.Properties("ProcessorId").Value.ToString()
            End If


        Next
        Return cpuInfo
    End Function
    Public Function returnDTMacchinariAll() As DataTable
        Try


            Dim tmpUt As New Utente
            Dim dtUt = tmpUt.RestituisciDTOpMacch
            Dim tmpMacc As New Macchinario
            Dim dtMacc As DataTable = tmpMacc.ReturnDT("")
            ' The rows are added to a copy, so the DataTable returned by ReturnDT is not changed.
            Dim dtClone = dtMacc.Copy
            For Each rigaop As DataRow In dtUt.Rows
                ' Each operator becomes a machine-style row. The values must follow the column
                ' order of the machine table: ID, full name, then False, 1, 0 and a fixed label.
                dtClone.Rows.Add(rigaop("ID"), rigaop("Nome") & " " & rigaop("Cognome"), False, 1, 0, "Senza supporto operatore")
            Next
            Return dtClone
        Catch ex As Exception
            CatchError(ex)
        End Try
        ' Nothing is returned only after an exception has been handled.
        Return Nothing
    End Function
End Module
