Option Compare Text
''' <summary>
''' Support request sent to the support mailbox (the reseller's, when there is one) through the web
''' service. FunzioniAttivabili opens beside it, keeps it on its left and writes the chosen feature
''' into MotivoText; closing either window closes both.
''' </summary>
Public Class Assistenza
    ''' <summary>
    ''' Protected so that AssistenzaMULTI can replace them with English texts in its constructor.
    ''' </summary>
    Protected msgCampi As String = "Attenzione: indicare il motivo e la descrizione della richiesta"
    Protected msgConnessione As String = "Per inviare la richiesta è necessaria una connessione ad internet"
    Protected msgInviata As String = "Richiesta inviata con successo! Verrà ricontattato al più presto."
    Protected oggetto As String = "Richiesta di assistenza"

    ''' <summary>
    ''' Shared so that other forms, such as AiutaciAMigliorare, can get the recipient without an
    ''' instance.
    ''' </summary>
    Friend Shared Function IndirizzoAssistenza() As String
        ' The reseller's address is used only when the reseller module is on and _rivEmail is not
        ' empty; otherwise the fixed support address below is used.
        If LockPremium.moduloRivenditore AndAlso _rivEmail <> String.Empty Then Return _rivEmail
        Return "info@centroassistenza.example"
    End Function

    Private Sub Assistenza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NomeText.Text = NomeCliente
        EmailText.Text = MailComp
    End Sub

    ''' <summary>
    ''' Bound to Shown and Overridable: AssistenzaMULTI overrides it with an empty body, so the
    ''' features window opens only with the Italian form. Placing it at this form's Right and Top
    ''' puts its left edge against this form's right edge.
    ''' </summary>
    Protected Overridable Sub ApriFunzioni() Handles Me.Shown
        FunzioniAttivabili.Location = New Point(Right, Top)
        FunzioniAttivabili.Show()
    End Sub

    Private Sub Assistenza_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The open-form check avoids touching the default instance, which would create a new
        ' FunzioniAttivabili just to close it.
        If VerificaFormAperto("FunzioniAttivabili") Then FunzioniAttivabili.Close()
    End Sub

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        ' Both the reason and the description are required; the name, phone and email fields are
        ' not checked.
        If MotivoText.Text.Trim = "" OrElse DescrizioneText.Text.Trim = "" Then
            funzioni_pubbliche.MsgBox(msgCampi, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsConnectionAvailable() Then
            funzioni_pubbliche.MsgBox(msgConnessione, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Name, phone and email come from the text boxes, so edits made here take the place of the
        ' values loaded at start-up.
        Dim testo As String = "Centro: " & NomeText.Text & "<br>P.IVA: " & PIVA & "<br>Telefono: " & TelefonoText.Text & "<br>Email: " & EmailText.Text &
            "<br>Software: " & IxneTo.Update.SW.NomeSoft & " " & My.Application.Info.Version.ToString & "<br><br>" & DescrizioneText.Text.Replace(vbCrLf, "<br>")
        Try
            ' The subject is the fixed text plus the reason: a reason of Backup gives "Richiesta
            ' di assistenza: Backup".
            _WebS.InviaMailPRINORO(IndirizzoAssistenza(), oggetto & ": " & MotivoText.Text, testo)
            funzioni_pubbliche.MsgBox(msgInviata, MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
