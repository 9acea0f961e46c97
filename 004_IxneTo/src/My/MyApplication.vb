Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Data.SqlServerCe

Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Any exception that reaches the application unhandled is passed to CatchError, with no
        ''' form and an empty message.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            CatchError(e.Exception, Nothing, "")
        End Sub

        Private Sub CheckOnStartup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            GC.Collect()
            ' Only the first command-line argument is checked, and only for the server switch.
            If e.CommandLine.Count > 0 Then
                Dim fileToopen As String = e.CommandLine(0)
                If fileToopen.Contains("-serveralt:") Then
                    ' Splitting into at most two parts keeps everything after the first colon, so
                    ' "-serveralt:host:1433" yields "host:1433".
                    alternativeDatabase = fileToopen.Split({":"c}, 2)(1)
                End If
            End If

            ' Without SQL Server Compact the installer is downloaded and run only when a
            ' connection exists; in both cases startup is cancelled.
            If Not IsSqlCeInstalled() Then
                If IsConnectionAvailable() Then
                    MsgBox("Durante l'installazione non è stato premuto il pulsante 'Esegui come amministratore' quindi, procedendo con la seguente installazone, il database verrà scaricato ed installato sul sistema in modo che il software funzioni correttamente.", vbExclamation)
                    DownloadAndInstallSqlCe()
                    ' Setting Cancel does not leave the method, so the steps below still run
                    ' before startup ends.
                    e.Cancel = True

                Else
                    MsgBox("SQL Server non è stato trovato sulla macchina, per installarlo occorre essere connessi ad internet.", vbCritical)
                    e.Cancel = True
                End If

            End If

            Dim IxneTo_path As String =
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\IxneTo\IxneTo.sdf"
            Dim IxneTo_Direct As String =
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\IxneTo\"
            ' The empty database is first downloaded to the temp folder and then moved into place,
            ' so that only a complete download reaches the final path.
            Dim IxneTo_path_temp As String = Path.GetTempPath & "tempIxneTo.sdf"
            Dim IxneTo_Direct_temp As String = Path.GetTempPath

            ' A "lang.ns" file beside the executable switches to USB mode, which keeps the
            ' database in an IxneTo folder next to the program instead of under AppData.
            If File.Exists(Application.Info.DirectoryPath & "\lang.ns") Then
                LockPremium.IxneTo_USB = True
                IxneTo_path = Application.Info.DirectoryPath & "\IxneTo\IxneTo.sdf"
                IxneTo_Direct = Application.Info.DirectoryPath & "\IxneTo\"
            End If

            ' A database file directly in the program folder takes precedence; otherwise one is
            ' prepared under the chosen IxneTo folder.
            If Not File.Exists(Application.Info.DirectoryPath & "\IxneTo.sdf") Then

                ' A database already put in place at an earlier start is kept.
                If Not File.Exists(IxneTo_path_temp) AndAlso Not File.Exists(IxneTo_path) Then
                    If IsConnectionAvailable() Then

                        Dim MyWebReque2 As New WebClient()
                        MyWebReque2.DownloadFile(My.Settings.UrlDatabaseVuoto,
                                                 IxneTo_path_temp)
                    Else
                        MsgBox("Per procedere con l'aggiornamento reinstallare il software oppure connettersi ad internet!", vbExclamation)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' The move overwrites and runs only when the final file is missing, so a temp
                ' download left by an earlier start is placed now.
                If Not File.Exists(IxneTo_path) Then My.Computer.FileSystem.MoveFile(IxneTo_path_temp, IxneTo_path, True)

                If File.Exists(Path.Combine(Application.Info.DirectoryPath, "newInst.txt")) Then
                    My.Computer.FileSystem.DeleteFile(Path.Combine(Application.Info.DirectoryPath, "newInst.txt"))
                End If
                ' The start goes on with the database just put in place.
                Conn.ConnectionString = "Data Source=" & IxneTo_path & ";Password=YOUR_DB_PASSWORD;Max Database Size=2000;"

            Else
                ' A stored connection string overrides the default path, but USB mode below resets
                ' it to the program-folder file, because that check runs afterwards.
                If Not IsNothing(StringConnectionTxt) Then
                    Conn.ConnectionString = StringConnectionTxt
                Else
                    Conn.ConnectionString = "Data Source=" & Application.Info.DirectoryPath & "\IxneTo.sdf;Password=YOUR_DB_PASSWORD;Max Database Size=2000;"

                End If

                If LockPremium.IxneTo_USB Then
                    Conn.ConnectionString = "Data Source=" & Application.Info.DirectoryPath & "\IxneTo.sdf;Password=YOUR_DB_PASSWORD;Max Database Size=2000;"
                End If
            End If

            Conn.ConnectionString = Conn.ConnectionString

            ' Settings are read with a new connection built from the final string, so this call
            ' must come after every branch above.
            CaricaDatiImpostazioniMinimale(New SqlCeConnection(Conn.ConnectionString))

            ' Licence loading errors are reported but do not stop startup.
            Try
                LockPremium.FilldtUnlock()

                ' Premium data is loaded only when PIVA holds more than blanks.
                If Not Trim(PIVA) = "" Then
                    LockPremium.LoadPremiumSub()
                End If
            Catch ex As Exception
                CatchError(ex, Nothing, "")
            End Try

            ' When stoprunning is True once the update dialog closes, startup is cancelled.
            If UpdaterDB.AggiornamentoSiNo() Then
                UpdaterDB.ShowDialog()
                If stoprunning Then
                    e.Cancel = True
                End If
            End If

            ' First start for this account: the edition, then the licence contract; the start
            ' goes on only once the contract is accepted.
            If Not e.Cancel AndAlso Not New ChiaveReg().ChiaveExist() Then
                SelezionaSw.ShowDialog()
                e.Cancel = Not New ChiaveReg().ChiaveExist()
            End If

        End Sub

        ''' <summary>
        ''' Installation is judged only by whether the v4.0 key exists under HKEY_LOCAL_MACHINE;
        ''' none of its values are read.
        ''' </summary>
        Function IsSqlCeInstalled() As Boolean
            Dim regCurrentVer As RegistryKey

            regCurrentVer =
                Registry.LocalMachine.OpenSubKey("Software\Microsoft\Microsoft SQL Server Compact Edition\v4.0")
            If regCurrentVer Is Nothing Then

                Return False
            Else

                Return True
            End If
        End Function

        Sub DownloadAndInstallSqlCe()
            Dim MyWebReque2 As New WebClient()
            ' GetTempFileName creates an empty file, and the added ".exe" gives a separate path
            ' beside it, e.g. "tmpA1B2.tmp.exe".
            Dim setupPath As String = Path.GetTempFileName & ".exe"
            If Environment.Is64BitOperatingSystem Then
                MyWebReque2.DownloadFile(My.Settings.UrlSqlCeX64, setupPath)
            Else
                MyWebReque2.DownloadFile(My.Settings.UrlSqlCeX86, setupPath)
            End If

            ' The installer is started without waiting for it to finish, so the application must
            ' be restarted after setup.
            Process.Start(setupPath)

        End Sub
    End Class

End Namespace
