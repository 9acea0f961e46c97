''' <summary>
''' Dialog for editing one existing time entry: loading fills a date picker, an entry-time picker
''' and an optional exit-time picker from the record for id, and saving checks the exit, keeps the
''' old times in Storico, rebuilds both times on the chosen date, saves and sets result to True.
''' </summary>
Public Class editTimbratura
    ''' <summary>
    ''' Must be above zero before the form loads, otherwise no record is loaded.
    ''' </summary>
    Public Property id As Integer = 0
    Public Property result As Object = Nothing
    Private _Timbratura As Timbratura
    Private Sub editTimbratura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If id > 0 Then
            _Timbratura = New Timbratura(id)
            With _Timbratura
                dataDateTimePicker.Value = .StartTime.Value.Date
                ingressoDateTimePicker.Value = .StartTime.Value
                If Not IsNothing(.EndTime) Then
                    uscitaDateTimePicker.Value = .EndTime.Value
                    uscitaDateTimePicker.Checked = True
                Else
                    uscitaDateTimePicker.Checked = False
                End If
            End With
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub saveButton_Click(sender As Object, e As EventArgs) Handles saveButton.Click
        ' Compares times of day only, so 09:00 in with 08:30 out is rejected, as is an exit equal
        ' to the entry.
        If uscitaDateTimePicker.Checked AndAlso ingressoDateTimePicker.Value.TimeOfDay >= uscitaDateTimePicker.Value.TimeOfDay Then
            MsgBox("Data di uscita non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        With _Timbratura
            ' Built before the times are overwritten, giving for example "08:00 - 12:00", or just
            ' "08:00" when there was no exit.
            .Storico = .StartTime.Value.ToShortTimeString + If(Not IsNothing(.EndTime), " - " + .EndTime.Value.ToShortTimeString, String.Empty)
            .StartTime = New DateTime(dataDateTimePicker.Value.Year, dataDateTimePicker.Value.Month, dataDateTimePicker.Value.Day,
                                      ingressoDateTimePicker.Value.Hour, ingressoDateTimePicker.Value.Minute, 0)
            If uscitaDateTimePicker.Checked Then
                .EndTime = New DateTime(dataDateTimePicker.Value.Year, dataDateTimePicker.Value.Month, dataDateTimePicker.Value.Day,
                                        uscitaDateTimePicker.Value.Hour, uscitaDateTimePicker.Value.Minute, 0)
            Else
                .EndTime = Nothing
            End If
            .Save()
        End With
        ' Set only after a successful save; AnnullaButton closes the form and leaves result as
        ' Nothing.
        result = True
        Close()
    End Sub
End Class
