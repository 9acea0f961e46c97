' Models one weekday with a flag saying whether appointment reminders may be sent that day. The
' shared helpers read the global _giorniAbilitatiPromemoriaApp list, which is indexed from Monday.
Namespace PromemoriaAppuntamenti
Public Class GiornoDellaSettimana
    Public Property Giorno As DayOfWeek = DayOfWeek.Sunday
    Public Property Abilitato As Boolean = False
    Public Sub New()

    End Sub
    Public Sub New(_gg As DayOfWeek, _check As Boolean)
        Giorno = _gg
        Abilitato = _check
    End Sub
    Public Shared Function canSendMemoToday(Optional specifiedDay As Object = Nothing) As Boolean
        If IsNothing(_giorniAbilitatiPromemoriaApp) Then Return False
        ' DayOfWeek counts from Sunday = 0, but the list starts at Monday. Sunday maps to 6 and
        ' Monday (1) maps to 0, so Saturday (6) maps to 5.
        Dim singloDay As Integer = DateTime.Today.DayOfWeek
        If Not IsNothing(specifiedDay) Then singloDay = specifiedDay
        If singloDay = 0 Then
            singloDay = 6
        Else
            singloDay -= 1
        End If
        Return _giorniAbilitatiPromemoriaApp(singloDay).Abilitato
    End Function
    Public Shared Function getFirstDayAvailable() As Date?
        'RESTITUISCE LA PRIMA DATA DISPONIBILE PER IL PROMEMORIA PARTENDO DA OGGI
        If (Not isAlmostOneDaySet()) Then Return Nothing
        ' The search starts from tomorrow, not today. It steps one day at a time until an enabled
        ' weekday is found.
        Dim counter = DateAdd(DateInterval.Day, 1, DateTime.Today.Date)
        Do
            If canSendMemoToday(counter.DayOfWeek) Then Exit Do
            counter = DateAdd(DateInterval.Day, 1, counter)
        Loop
        Return counter
    End Function
    ''' <summary>
    ''' Returns True as soon as any day is enabled. With no list, or with every day off, it returns
    ''' False and getFirstDayAvailable gives Nothing.
    ''' </summary>
    Private Shared Function isAlmostOneDaySet()
        If IsNothing(_giorniAbilitatiPromemoriaApp) Then Return False
        For Each item In _giorniAbilitatiPromemoriaApp
            If item.Abilitato = True Then Return True
        Next
        Return False
    End Function

End Class
End Namespace
