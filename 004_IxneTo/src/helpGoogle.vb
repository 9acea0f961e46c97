''' <summary>
''' Explains how the planner is linked to a Google Calendar.
''' </summary>
Public Class helpGoogle
    Private Sub ChiudiButton_Click(sender As Object, e As EventArgs) Handles ChiudiButton.Click
        Me.Close()
    End Sub
End Class
