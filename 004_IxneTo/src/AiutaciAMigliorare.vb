Option Compare Text
''' <summary>
''' Suggestions on the program, sent to the support mailbox through the web service.
''' </summary>
Public Class AiutaciAMigliorare
    ''' <summary>
    ''' These four texts are Protected so that AiutaciMulti can overwrite them with English wording
    ''' in its constructor, after InitializeComponent; the click handler reads only these fields.
    ''' </summary>
    Protected msgVuoto As String = "Attenzione: scrivere il suggerimento"
    Protected msgConnessione As String = "Per inviare il suggerimento è necessaria una connessione ad internet"
    Protected msgInviato As String = "Grazie! Il suggerimento è stato inviato."
    Protected oggetto As String = "Suggerimento per migliorare"

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        ' Text made only of spaces counts as empty, and this check comes before the connection
        ' test.
        If TextBox1.Text.Trim = "" Then
            funzioni_pubbliche.MsgBox(msgVuoto, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsConnectionAvailable() Then
            funzioni_pubbliche.MsgBox(msgConnessione, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The body is HTML: each line break becomes <br>, after a header with NomeCliente, PIVA,
        ' the product name and the assembly version.
        Dim testo As String = "Centro: " & NomeCliente & "<br>P.IVA: " & PIVA & "<br>Software: " & IxneTo.Update.SW.NomeSoft & " " & My.Application.Info.Version.ToString & "<br><br>" & TextBox1.Text.Replace(vbCrLf, "<br>")
        Try
            ' The recipient comes from Assistenza.IndirizzoAssistenza, so suggestions follow the
            ' same reseller routing as support requests; the form closes only if the call returns
            ' without an exception.
            _WebS.InviaMailPRINORO(Assistenza.IndirizzoAssistenza(), oggetto & " " & IxneTo.Update.SW.NomeSoft, testo)
            funzioni_pubbliche.MsgBox(msgInviato, MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
