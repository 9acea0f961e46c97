Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Diagnostics

Module SqlCeIsInstalled

    Public Function IsSqlCeInstalled() As Boolean
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Microsoft SQL Server Compact Edition\v4.0")

        If key Is Nothing Then
            Return False ' SQL Server Compact 4.0 non installato
        Else
            key.Close()
            Return True ' SQL Server Compact 4.0 installato
        End If
    End Function


    Public Sub DownloadAndInstallSqlCe()
        ' Crea un oggetto WebClient per scaricare il file
        Dim client As New WebClient()

        ' Crea un nome temporaneo casuale per il file di installazione
        Dim tempBase As String = Path.GetTempFileName()
        File.Delete(tempBase)
        Dim tempFile As String = tempBase & ".exe"

        If Environment.Is64BitOperatingSystem Then
            ' Scarica il runtime di SQL Server CE in versione x64
            client.DownloadFile(My.Settings.UrlSqlCeX64, tempFile)
        Else
            ' Scarica il runtime di SQL Server CE in versione x86
            client.DownloadFile(My.Settings.UrlSqlCeX86, tempFile)
        End If


        ' Esegui l'installazione
        Process.Start(tempFile)

        Application.Exit()
    End Sub

End Module
