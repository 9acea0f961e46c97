Imports System.IO

Namespace GatewaySMS
''' <summary>
''' Appends timestamped lines to a text file beside the executable. Once the file reaches 1500 lines
''' it is emptied before the write, so the log restarts instead of rolling. Every exception is
''' swallowed so logging never stops a send.
''' </summary>
Public Class LogInviiTxt

    ' variabili legate al file .txt
    Friend Shared _path As String = Path.Combine(Application.StartupPath, "logInviiTxt.txt")
    Private Shared maxRowInFile As Integer = 1500

    Public Shared Sub Write(_toWrite As String)

        Try

            ' base write function to file txt
            ' opens file if it exists, otherwise creates it

            Dim cleaned As Boolean = False

            If Not File.Exists(_path) Then
                Using sw As FileStream = File.Create(_path)
                    sw.Close()
                End Using
            Else
                ' se esiste un file -> controllo che non sia troppo grande
                Dim countLine = File.ReadAllLines(_path)
                ' The whole file is read on every write just to count its lines.
                If countLine.Length >= maxRowInFile Then
                    '  pulisco il file come prima cosa se è troppo grande
                    '  e considero un messaggio pulisci file
                    Clean()
                    cleaned = True
                End If

            End If

            Using sw As StreamWriter = File.AppendText(_path)
                If cleaned Then
                    ' After emptying, the file starts with a cleanup notice followed by the entry.
                    sw.WriteLine("[" & Now.ToShortDateString & " " & Now.ToShortTimeString & "]" & " - " & "Pulizia file effettuata con successo!")
                End If
                sw.WriteLine("[" & Now.ToShortDateString & " " & Now.ToShortTimeString & "]" & " - " & _toWrite)
                sw.Close()
            End Using

        Catch ex As Exception

        End Try

    End Sub

    Private Shared Sub Clean()
        File.WriteAllText(_path, String.Empty)
    End Sub

End Class
End Namespace
