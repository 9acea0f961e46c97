''' <summary>
''' The support request for the languages other than Italian, without the Italian list of
''' activatable features.
''' </summary>
Public Class AssistenzaMULTI
    Public Sub New()
        InitializeComponent()
        msgCampi = "Warning: please enter the subject and the description of the request"
        msgConnessione = "An internet connection is required to send the request"
        msgInviata = "Request sent successfully! You will be contacted as soon as possible."
        oggetto = "Support request"
    End Sub

    Protected Overrides Sub ApriFunzioni()
    End Sub
End Class
