Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' Start of bkp.exe. Home starts it from the program's folder when the program closes; it copies
''' the database into the backup folder when a backup module is unlocked and backups are enabled.
''' </summary>
Module Avvio

    Sub Main()
        EseguiBackup(Application.StartupPath)
    End Sub

    ''' <summary>
    ''' The database is the one the program opens from the folder: the connection string on the first
    ''' line of StringText.txt, else IxneTo.sdf (always IxneTo.sdf with lang.ns, the USB install).
    ''' The copy is named with the date and time, as the updater names its copies.
    ''' </summary>
    Sub EseguiBackup(cartella As String)
        Try
            If File.Exists(cartella & "\lang.ns") Then LockPremium.IxneTo_USB = True
            Dim cs As String = If(LockPremium.IxneTo_USB, Nothing, File.ReadLines(cartella & "\StringText.txt").FirstOrDefault)
            If cs Is Nothing Then cs = "Data Source=" & cartella & "\IxneTo.sdf;Password=YOUR_DB_PASSWORD;Max Database Size=2000;"
            Dim conn As New SqlCeConnection(cs)
            CaricaDatiImpostazioni(conn)
            If Trim(PIVA) <> "" AndAlso File.Exists(Application.StartupPath & "\sub") Then LockPremium.LoadPremiumSub()
            If Not LockPremium.Backup_USB AndAlso Not LockPremium.Backup_Cloud Then
                MsgBox("Nessun modulo di backup attivo: il backup dei dati non è stato eseguito.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not BackupEnabled Then Exit Sub
            ' The default folder is the desktop, as the settings window shows it.
            Dim destinazione As String = If(BackupPathDefault, Environment.GetFolderPath(Environment.SpecialFolder.Desktop), BackupPath)
            My.Computer.FileSystem.CopyFile(conn.DataSource, destinazione & "\sdfbkp-" & Now.ToShortDateString.Replace("\", "-").Replace("/", "-") & " " & Now.ToShortTimeString.Replace(":", ".") & ".bk", True)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub

End Module
