' Reports a caught exception in two steps: CatchError, an extension on Exception, first sends a
' text log through _WebS.scriviLog, then shows the user a modal error box in their language. The
' log holds the software name and version, the user name, the full exception text, and optionally
' the SQL text and an info string. Nothing is rethrown, so callers carry on after their Catch
' block.
Imports System.Runtime.CompilerServices

Module Stack

    ''' <summary>
    ''' Every failure is swallowed so that a failed remote log never replaces the exception being
    ''' reported. The SQL text is included only when a command was passed, the info text when given.
    ''' </summary>
    Private Sub ScriviLog(ex As Exception, cmdquery As Object, info As String)
        Try
            Dim LogTesto As String
            LogTesto = Update.SW.NomeSoft & " - " & Update.SW.Version & vbNewLine & " - USER:" & My.User.Name & vbNewLine & "EX: " & ex.ToString & vbNewLine
            ' cmdquery is an Object so callers can pass Nothing; only an IDbCommand adds its
            ' CommandText, read through late binding.
            If TypeOf cmdquery Is IDbCommand Then
                LogTesto = LogTesto & "SQL: " & cmdquery.CommandText & vbNewLine
            End If
            If info <> "" Then
                LogTesto = LogTesto & "INFO: " & info & vbNewLine
            End If
            _WebS.scriviLog(LogTesto)
        Catch : End Try
    End Sub
    Private Sub ErrorMsg()
        Dim noti As String
        noti = "Si è verificato un errore in " & Update.SW.NomeSoft & vbNewLine & "Contattare la Fabrikam per la segnalazione dello stesso. " & vbNewLine & "E' possibile contattare l'assistenza al Tel. 555.0100100 oppure scrivendo a: info@fabrikam.example"

        ' Names are compared whole, so a specific culture such as "en-US" matches none of these
        ' and keeps the Italian text.
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            noti = "It was an error in " & Update.SW.NomeSoft & vbNewLine & "Contact Fabrikam for reporting the same. You can contact support by writing to info@fabrikam.example or the Skype contact fabrikamsupport"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            noti = "Se ha producido un error en " & Update.SW.NomeSoft & vbNewLine & "Póngase en contacto con Fabrikam, por informar de la misma. Puede ponerse en contacto con el apoyo por escrito a info@fabrikam.example o el contacto de Skype fabrikamsupport"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            noti = "Il avait une erreur dans " & Update.SW.NomeSoft & vbNewLine & "Contactez Fabrikam pour avoir signalé la même chose. Vous pouvez contacter le support technique en écrivant à info@fabrikam.example ou le contact fabrikamsupport Skype"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            noti = "Es war ein Fehler in " & Update.SW.NomeSoft & vbNewLine & "Kontakt Fabrikam für die gleiche Berichterstattung. Sie können den Support von bis info@fabrikam.example schreiben oder die Skype-Kontakt fabrikamsupport"
        End If

        MsgBox(noti, MsgBoxStyle.Critical)
    End Sub

    <Extension()>
    Public Sub CatchError(ex As Exception, Optional ByVal cmdquery As Object = Nothing, Optional info As String = "")
        ' The log goes out first, so it is sent while the modal box still waits for the user.
        ScriviLog(ex, cmdquery, info)
        ErrorMsg()
    End Sub

End Module
