Imports System.Threading

''' <summary>
''' What opens a link the program hands to the system: Mono looks for a link as a program to run
''' under the current folder, so while this lives the expected link is a program there, and
''' <see cref="Aperto"/> tells whether it ran.
''' </summary>
Friend Class Browser
    Implements IDisposable

    Private ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly prima As String = Environment.CurrentDirectory

    Public Sub New(link As String)
        Dim programma = Path.Combine(cartella, link.Replace("//", "/"))
        Directory.CreateDirectory(Path.GetDirectoryName(programma))
        File.WriteAllText(programma, "#!/bin/sh" & vbLf & "touch " & Path.Combine(cartella, "aperto") & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x """ & programma & """") With {.UseShellExecute = False}).WaitForExit()
        Environment.CurrentDirectory = cartella
    End Sub

    Public Function Aperto() As Boolean
        Return SpinWait.SpinUntil(Function() File.Exists(Path.Combine(cartella, "aperto")), 5000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = prima
        Directory.Delete(cartella, True)
    End Sub
End Class
