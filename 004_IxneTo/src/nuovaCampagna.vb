' Dialog that saves a campaign's name and date: a new record, or an update of idDaMod when edit is
' set. After saving it refreshes analisiCampagna if that form is open, then closes.
Option Compare Text
Public Class nuovaCampagna
    ''' <summary>
    ''' The caller sets edit and idDaMod before showing the form, and both must agree.
    ''' </summary>
    Friend edit As Boolean = False
    Friend idDaMod As Integer = 0
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A blank or whitespace-only name is rejected before any database work.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Inserire il nome della campagna", MsgBoxStyle.Exclamation)
        Else
            Try
                ' Only the date part of the picker is stored.
                Dim camp As campagna = New campagna(TextBox1.Text, DateTimePicker1.Value.Date)
                If edit Then
                    camp.update(idDaMod)
                Else
                    camp.addToDb()
                End If
                MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
                If VerificaFormAperto("analisiCampagna") Then
                    analisiCampagna.Loadcampagne()
                End If
                Me.Close()
            Catch ex As Exception
                ' On failure the error is passed to Stack.CatchError and the form stays open.
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If
    End Sub
End Class
