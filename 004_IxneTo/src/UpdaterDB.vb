Option Compare Text

Public Class UpdaterDB

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    ''' <summary>
    ''' The database work runs on a background worker once the form is shown, and the completed
    ''' handler closes the form.
    ''' </summary>
    Private Sub EngineStart() Handles MyBase.Shown
        BackgroundWorker1.RunWorkerAsync()
    End Sub


    ''' <summary>
    ''' Returns True when a newInst.txt file exists in the startup folder, when the version table is
    ''' missing, or when the stored version is empty or differs from ProductVersion; it returns
    ''' False only on a match. Option Compare Text makes that comparison case-insensitive.
    ''' </summary>
    Friend Function AggiornamentoSiNo() As Boolean

        If System.IO.File.Exists(IO.Path.Combine(Application.StartupPath, "newInst.txt")) Then
            Return True
        Else

            If VersionTabExist() Then

                Dim sversion As String = ReturnDBVersion()
                If sversion = "" Then
                    Return True

                ElseIf sversion <> Application.ProductVersion.ToString Then
                    'Aggiorna DB
                    Return True
                Else
                    Return False
                End If

            Else
                'Versione db insanca
                Return True

            End If

        End If

    End Function

    ''' <summary>
    ''' Every row is read and the last one read wins; if the table is empty or the query fails, the
    ''' error is logged and "" is returned.
    ''' </summary>
    Friend Function ReturnDBVersion() As String
        Dim ris As String = ""
        Dim cmd As New SqlServerCe.SqlCeCommand("Select v from version", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            cmd.Connection.Open()
            Dim dr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
            Do While dr.Read
                ris = CStr(dr(0))
            Loop
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

        Return ris

    End Function


    ''' <summary>
    ''' Lists tables that are not views; on failure the error is logged and an empty table is
    ''' returned, not Nothing.
    ''' </summary>
    Private Function DTNomeTab(connstring As String) As DataTable
        Dim dt As New DataTable

        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("SELECT table_name FROM information_schema.tables WHERE (TABLE_TYPE <> 'VIEW')", New SqlServerCe.SqlCeConnection(connstring))
            Dim da As New SqlServerCe.SqlCeDataAdapter(cmd)

            da.Fill(dt)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        DTNomeTab = dt

        Return DTNomeTab
    End Function

    Friend Function VersionTabExist() As Boolean
        Dim DT As DataTable = DTNomeTab(Conn.ConnectionString)
        ' Because DTNomeTab returns a table even after an error, a failed lookup shows up here as
        ' zero rows and so as False.
        If IsNothing(DT) = False Then
            Dim rows As DataRow()
            rows = DT.Select("table_name='version'")

            If rows.Length = 0 Then
                Return False
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Module1.Main runs on the worker thread, not the UI thread.
        Module1.Main()
    End Sub

 
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The form closes when Main returns, whether it ended normally or with an error.
        Me.Close()
    End Sub

End Class
