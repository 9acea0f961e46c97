' Stands in for Google.Apis.Calendar.v3 (the Google Calendar client): the service and its Events
' resource keep each calendar's events in a local JSON file, one per signed-in account and
' calendar, instead of calling Google.
Imports System.IO
Imports System.Net
Imports Google
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports Newtonsoft.Json

Namespace Google.Apis.Calendar.v3

    Public Class CalendarService
        Friend Const Nome As String = "calendar"

        Public Class Scope
            Public Const Calendar As String = "https://www.googleapis.com/auth/calendar"
        End Class

        ''' <summary>Where the calendars are kept: the user's application data unless set otherwise.</summary>
        Public Shared Property DataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Google.Apis.Calendar.v3")

        Public ReadOnly Property Events As EventsResource

        ''' <summary>The initializer must carry the signed-in account's credential, as Google refuses calls without one.</summary>
        Public Sub New(initializer As BaseClientService.Initializer)
            Dim credenziale = TryCast(initializer.HttpClientInitializer, UserCredential)
            ' The library's constructor accepts any initializer, and a missing credential fails
            ' only when a request is executed. Here the failure comes at construction, and any
            ' credential that is not a UserCredential is refused too.
            If credenziale Is Nothing Then Throw New GoogleApiException(Nome, "Login Required") With {.HttpStatusCode = HttpStatusCode.Unauthorized}
            Events = New EventsResource(credenziale.UserId)
        End Sub
    End Class

    Public Class EventsResource
        Private ReadOnly _utente As String

        Friend Sub New(utente As String)
            _utente = utente
        End Sub

        Public Function Insert(body As [Event], calendarId As String) As InsertRequest
            Return New InsertRequest(File(calendarId), body)
        End Function

        Public Function Delete(calendarId As String, eventId As String) As DeleteRequest
            Return New DeleteRequest(File(calendarId), eventId)
        End Function

        Public Function List(calendarId As String) As ListRequest
            Return New ListRequest(File(calendarId))
        End Function

        Private Function File(calendarId As String) As String
            ' Google answers 404 for an unknown calendar id. Here any id gives a file name, and
            ' listing a calendar never written returns an empty list.
            Return Path.Combine(CalendarService.DataFolder, _utente & "-" & calendarId & ".json")
        End Function

        Public Class InsertRequest
            Private ReadOnly _file As String
            Private ReadOnly _evento As [Event]

            Friend Sub New(file As String, evento As [Event])
                _file = file
                _evento = evento
            End Sub

            ''' <summary>Stores the event and returns it with its Id (a new one unless given).</summary>
            Public Function Execute() As [Event]
                SyncLock Archivio.Blocco
                    Dim eventi = Archivio.Leggi(_file)
                    ' Google accepts a client-given Id only in lowercase base32hex, 5 to 1024
                    ' characters long. Here any non-null Id is kept as given, the empty string
                    ' included.
                    If _evento.Id Is Nothing Then _evento.Id = Guid.NewGuid().ToString("N")
                    If eventi.Exists(Function(e) e.Id = _evento.Id) Then Throw New GoogleApiException(CalendarService.Nome, "The requested identifier already exists.") With {.HttpStatusCode = HttpStatusCode.Conflict}
                    eventi.Add(_evento)
                    Archivio.Scrivi(_file, eventi)
                End SyncLock
                Return _evento
            End Function
        End Class

        Public Class DeleteRequest
            Private ReadOnly _file As String
            Private ReadOnly _id As String

            Friend Sub New(file As String, id As String)
                _file = file
                _id = id
            End Sub

            ''' <summary>Removes the event; an unknown Id fails with 404 as Google does.</summary>
            Public Function Execute() As String
                SyncLock Archivio.Blocco
                    Dim eventi = Archivio.Leggi(_file)
                    If eventi.RemoveAll(Function(e) e.Id = _id) = 0 Then Throw New GoogleApiException(CalendarService.Nome, "Not Found") With {.HttpStatusCode = HttpStatusCode.NotFound}
                    Archivio.Scrivi(_file, eventi)
                End SyncLock
                Return String.Empty
            End Function
        End Class

        Public Class ListRequest
            Private ReadOnly _file As String

            Friend Sub New(file As String)
                _file = file
            End Sub

            Public Function Execute() As Events
                SyncLock Archivio.Blocco
                    ' Every stored event comes back in one page, in stored order. This stub's
                    ' Events has only Items, with no NextPageToken.
                    Return New Events With {.Items = Archivio.Leggi(_file)}
                End SyncLock
            End Function
        End Class
    End Class

    ''' <summary>Reads and writes one calendar's JSON file; callers hold Blocco around a change.</summary>
    Friend Module Archivio
        Friend ReadOnly Blocco As New Object

        Friend Function Leggi(file As String) As List(Of [Event])
            If Not IO.File.Exists(file) Then Return New List(Of [Event])
            Return JsonConvert.DeserializeObject(Of List(Of [Event]))(IO.File.ReadAllText(file))
        End Function

        Friend Sub Scrivi(file As String, eventi As List(Of [Event]))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, JsonConvert.SerializeObject(eventi, Formatting.Indented))
        End Sub
    End Module
End Namespace

Namespace Google.Apis.Calendar.v3.Data

    Public Class [Event]
        Public Property Id As String
        Public Property Summary As String
        Public Property Description As String
        Public Property Start As EventDateTime
        Public Property [End] As EventDateTime
    End Class

    Public Class EventDateTime
        Public Property DateTime As Date?
    End Class

    Public Class Events
        Public Property Items As IList(Of [Event])
    End Class
End Namespace
