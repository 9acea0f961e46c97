''' <summary>
''' Holds one shared CalvoDor.Service proxy and sets its network credentials when called.
''' </summary>
Module WebService
    Public _WebS As New CalvoDor.Service

    Public Sub SetCredentialToWs()
        _WebS.Credentials = New System.Net.NetworkCredential("<USERNAME>", "<PASSWORD>")
    End Sub
End Module
