' Stands in for Google's sign-in (GoogleWebAuthorizationBroker of Google.Apis.Auth), which opens a
' browser and exchanges the code with Google: here the sign-in completes at once for the account
' that asks, and its token is kept in the data store as the real sign-in keeps it.
Imports System.Threading
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Auth.OAuth2.Flows
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Util.Store

Namespace Google.Apis.Calendar.v3

    Public NotInheritable Class GoogleWebAuthorizationBroker
        Private Sub New()
        End Sub

        ''' <summary>Returns the stored credential of the user, signing the user in first when none is stored.</summary>
        Public Shared Async Function AuthorizeAsync(clientSecrets As ClientSecrets, scopes As IEnumerable(Of String), user As String, taskCancellationToken As CancellationToken, dataStore As IDataStore) As Task(Of UserCredential)
            Dim flow As New GoogleAuthorizationCodeFlow(New GoogleAuthorizationCodeFlow.Initializer With {.ClientSecrets = clientSecrets, .Scopes = scopes, .DataStore = dataStore})
            Dim token = Await dataStore.GetAsync(Of TokenResponse)(user).ConfigureAwait(False)
            If token Is Nothing Then
                taskCancellationToken.ThrowIfCancellationRequested()
                token = New TokenResponse With {.AccessToken = Guid.NewGuid().ToString("N"), .RefreshToken = Guid.NewGuid().ToString("N"),
                    .TokenType = "Bearer", .Scope = String.Join(" ", scopes), .ExpiresInSeconds = 3600, .IssuedUtc = Date.UtcNow}
                Await dataStore.StoreAsync(user, token).ConfigureAwait(False)
            End If
            Return New UserCredential(flow, user, token)
        End Function
    End Class
End Namespace
