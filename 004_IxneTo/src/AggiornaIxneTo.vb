Option Compare Text

Imports System.Net


Public Class AggiornaIxneTo

    Dim s As New IxneTo.CalvoDor.Service
    Public WithEvents download As New WebClient
    ''' <summary>
    ''' The installer is saved to this path in the temp folder, named from the product name plus
    ''' "_-_Update.exe", and TimeChange later starts the file at this same path.
    ''' </summary>
    Dim DestinationFile As String = System.IO.Path.GetTempPath & "\" & My.Application.Info.ProductName & "_-_Update" & ".exe"
    Public WithEvents Time As New Timer
    Dim Source As String
    Public downloadCompleted As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' This runs on Shown rather than Load, so Updater_Load has already set the service credentials
    ''' before the download link is requested.
    ''' </summary>
    Private Sub GoUpdate(sender As Object, e As EventArgs) Handles MyBase.Shown


        If Not IsConnectionAvailable() Then
            MsgBox(My.Resources.aggiornanoispa_01, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Close()
            Exit Sub
        End If

        Source = s.LeggiUltimoLinkDownloadSoftware(IxneTo.Update.SW.ID)

        ' For the USB edition, the text before the first ".exe" gets "_USB.exe" appended, so
        ' ".../Setup.exe" becomes ".../Setup_USB.exe"; anything after that first ".exe" is
        ' dropped.
        If ModuloAccesso.LockPremium.IxneTo_USB Then
            Dim arry() = Split(Source, ".exe")
            Source = arry(0) & "_USB" & ".exe"
        End If


        ' On a 32-bit OS the configured x86 URL replaces whatever link was built above, USB
        ' variant included.
        If Not Environment.Is64BitOperatingSystem Then
            Source = My.Settings.UrlSetupX86
        End If


        ' The completion handler only sets downloadCompleted, and this one-second timer polls that
        ' flag to launch the installer.
        Time.Interval = 1000
        Time.Start()
        download.DownloadFileAsync(New Uri(Source), DestinationFile)


    End Sub

    Private Sub download_DownloadProgressChanged(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles download.DownloadProgressChanged
        Try
            ' Once the bar has reached 100 it is no longer changed.
            If ProgressBar1.Value <> 100 Then
                ProgressBar1.Value = e.ProgressPercentage
            End If

            ' Byte counts are divided by 1048576 to show megabytes with two decimals, so 5242880
            ' bytes shows as 5.00 MB.
            Label1.Text = FormatNumber(e.BytesReceived / 1048576, 2) & " MB " & My.Resources.aggiornanoispa_02 & FormatNumber(e.TotalBytesToReceive / 1048576, 2) & " MB"

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ' This event will be fired when the async download is completed
    Private Sub download_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles download.DownloadFileCompleted

        ' On cancel or error the timer stops and downloadCompleted stays False, so the installer
        ' is never started.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Time.Stop()
            If e.Error IsNot Nothing Then
                Stack.CatchError(e.Error, Nothing, "")
            End If
            Exit Sub
        End If

        downloadCompleted = True
    End Sub

    ''' <summary>
    ''' Only after the flag is set does this dispose the client, start the downloaded file and end
    ''' the whole application.
    ''' </summary>
    Public Sub TimeChange() Handles Time.Tick
        If downloadCompleted = True Then
            Time.Stop()
            download.Dispose()
            System.Diagnostics.Process.Start(DestinationFile)
            Application.Exit()
        End If
    End Sub

    Private Sub Updater_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        s.Credentials = New System.Net.NetworkCredential("<user>", "<password>")

    End Sub

    Private Sub AggiornaIxneTo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    
            download.CancelAsync()
            ' Stopping the timer here keeps a later tick from launching the installer after the
            ' form has closed.
            Time.Stop()
        
    End Sub
End Class
