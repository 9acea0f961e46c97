Imports System.Threading
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports Google.Apis.Util.Store

''' <summary>
''' Google Calendar link of the planner (moduloGoogleCalendar). The centre signs in once from the
''' planner settings; the token is kept in the user's profile, so CredentialsExist tells
''' whether the centre is signed in. Appointments are copied to the account's primary calendar,
''' and the event id is stored on the appointment (googleId) to delete the event with it.
''' </summary>
Module GoogleAPI
    Private Const Utente As String = "user"
    Private Const Calendario As String = "primary"
    ' The program's OAuth client, as registered with Google.
    Private ReadOnly Segreti As New ClientSecrets With {.ClientId = "<CLIENT_ID>", .ClientSecret = "<CLIENT_SECRET>"}

    Private Function ArchivioCredenziali() As FileDataStore
        Return New FileDataStore("IxneTo.GoogleCalendar")
    End Function

    Public Function CredentialsExist() As Boolean
        Return ArchivioCredenziali().GetAsync(Of TokenResponse)(Utente).Result IsNot Nothing
    End Function

    ''' <summary>Signs in to the Google account; blocks until the sign-in ends, so it runs in a worker.</summary>
    Public Sub Auth()
        Credenziali()
    End Sub

    Public Sub DeleteGoogleCredentials()
        ArchivioCredenziali().ClearAsync().Wait()
    End Sub

    Private Function Credenziali() As UserCredential
        Return Google.Apis.Calendar.v3.GoogleWebAuthorizationBroker.AuthorizeAsync(Segreti, {CalendarService.Scope.Calendar}, Utente, CancellationToken.None, ArchivioCredenziali()).Result
    End Function

    Friend Function Servizio() As CalendarService
        Return New CalendarService(New BaseClientService.Initializer With {.HttpClientInitializer = Credenziali(), .ApplicationName = "IxneTo"})
    End Function

    ''' <summary>Adds the appointment to the calendar, stores the event id on it and returns the id.</summary>
    Public Function InserisciAppuntamento(titolo As String, note As String, inizio As Date, fine As Date, idApp As Integer) As String
        Dim evento As New [Event] With {.Summary = titolo, .Description = note,
            .Start = New EventDateTime With {.DateTime = inizio}, .End = New EventDateTime With {.DateTime = fine}}
        Dim googleId = Servizio().Events.Insert(evento, Calendario).Execute().Id
        Appuntamento.SetIDGoogle(googleId, idApp)
        Return googleId
    End Function

    Public Sub EliminaAppuntamento(googleId As String)
        Servizio().Events.Delete(Calendario, googleId).Execute()
    End Sub
End Module
