Imports Mono.Data.Sqlite

''' <summary>
''' Starts the stand-in of the vendor's server (stubs/CalvoDorService) on the port of the program's
''' service URL, with a fresh data folder, and stops it at the end.
''' </summary>
Public Class ServizioCalvoDor
    Implements IDisposable

    Public ReadOnly Dati As String = Path.Combine(Path.GetTempPath(), "calvodor-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _host As Process

    Public Sub New()
        Dim cartella = AppDomain.CurrentDomain.BaseDirectory
        Dim exe = ""
        Do Until File.Exists(exe)
            cartella = Path.GetDirectoryName(cartella.TrimEnd(Path.DirectorySeparatorChar))
            exe = Path.Combine(cartella, "stubs", "CalvoDorService", "bin", "CalvoDorService.exe")
        Loop
        Dim porta = New Uri(IxneTo.My.MySettings.Default.IxneTo_CalvoDor_Service).Port
        _host = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Dati & """ " & porta) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        If _host.StandardOutput.ReadLine() <> "pronto" Then Throw New InvalidOperationException("Il servizio non è partito")
    End Sub

    ''' <summary>A query on the stand-in's store, values bound to @p0, @p1, ...</summary>
    Public Function Archivio(sql As String, ParamArray valori As Object()) As DataTable
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Dati, "CalvoDor.db3")), cmd As New SqliteCommand(sql, c)
            For i = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Dim t As New DataTable()
            c.Open()
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _host.Kill()
        _host.WaitForExit()
        Directory.Delete(Dati, True)
    End Sub
End Class
