Imports Google.Apis.Calendar.v3
Imports IxneTo

<Collection("Database")>
Public Class GoogleCalendarTests

    <Fact>
    Public Sub AppuntamentoPrenotatoSulCalendarioEPoiEliminato()
        Dim cartella = Path.GetDirectoryName(TestDb.Apri().Substring("Data Source=".Length))
        ' Away from Windows the Google library keeps the sign-in token under XDG_DATA_HOME.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", cartella)
        CalendarService.DataFolder = cartella
        LockPremium.moduloGoogleCalendar = True

        Assert.False(GoogleAPI.CredentialsExist())
        GoogleAPI.Auth()
        Assert.True(GoogleAPI.CredentialsExist())

        ' Booked as CreateApp books it: the appointment row first, then its calendar event.
        Dim inizio = #2024-03-05 10:00:00#
        Dim app As New Appuntamento With {.Data = inizio.Date, .Ora = 10}
        app.InserisciAppuntamento(False)
        Dim idApp = RecuparaIdentity("Appuntamento")
        Dim googleId = GoogleAPI.InserisciAppuntamento("Massaggio - Rossi Anna", "", inizio, inizio.AddHours(1), idApp)

        ' Deleted as the planner deletes it: through the id stored on the appointment.
        Dim salvato As New Appuntamento
        salvato.CaricaDati(idApp)
        Assert.Equal(googleId, salvato.googleId)
        Assert.Contains(Eventi(), Function(e) e.Id = googleId AndAlso e.Start.DateTime = inizio)
        GoogleAPI.EliminaAppuntamento(salvato.googleId)
        Assert.DoesNotContain(Eventi(), Function(e) e.Id = googleId)

        GoogleAPI.DeleteGoogleCredentials()
        Assert.False(GoogleAPI.CredentialsExist())
        LockPremium.moduloGoogleCalendar = False
    End Sub

    Private Shared Function Eventi() As IList(Of Global.Google.Apis.Calendar.v3.Data.Event)
        Return GoogleAPI.Servizio().Events.List("primary").Execute().Items
    End Function
End Class
