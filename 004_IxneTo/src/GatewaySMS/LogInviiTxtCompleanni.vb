' Appends timestamped lines to a text file in the application's startup folder, creating the file
' when it does not exist. When the file already holds maxRowInFile lines or more, Write empties it
' through Clean before appending. The first line written after that records that the cleanup
' happened.
Namespace GatewaySMS
Public Class LogInviiTxtCompleanni

    Friend Shared _path As String = IO.Path.Combine(Application.StartupPath, "logInviiTxtCompleanni.txt")
    Private Shared maxRowInFile As Integer = 1500

    Public Shared Sub Write(_toWrite As String)
        Try
            Dim hasCleanedWithSuccess As Boolean = False

            If Not IO.File.Exists(_path) Then
                Using creato = IO.File.Create(_path) : creato.Close()
                End Using

            Else
                ' With maxRowInFile at 1500, a file of 1500 lines is emptied completely rather
                ' than trimmed, so every earlier entry is lost.
                If IO.File.ReadAllLines(_path).Length >= maxRowInFile Then
                    Clean()
                    hasCleanedWithSuccess = True
                End If
            End If

            Using str_wr As IO.StreamWriter = IO.File.AppendText(_path)
                If hasCleanedWithSuccess Then str_wr.WriteLine("[" & Now.ToShortDateString & " " & Now.ToShortTimeString & "] - Pulizia file effettuata con successo!")

                str_wr.WriteLine("[" & Now.ToShortDateString & " " & Now.ToShortTimeString & "] - " & _toWrite)
                str_wr.Close()
            End Using

        Catch ex As Exception

        End Try
    End Sub

    Private Shared Sub Clean()
        IO.File.WriteAllText(_path, String.Empty)
    End Sub


End Class
End Namespace
