''' <summary>
''' The suggestions form for the languages other than Italian.
''' </summary>
Public Class AiutaciMulti
    Public Sub New()
        InitializeComponent()
        msgVuoto = "Warning: please write your suggestion"
        msgConnessione = "An internet connection is required to send the suggestion"
        msgInviato = "Thank you! Your suggestion has been sent."
        oggetto = "Suggestion to improve"
    End Sub
End Class
