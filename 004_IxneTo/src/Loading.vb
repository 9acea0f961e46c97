''' <summary>
''' Polls the shared FattoLoading flag every 10 ms and closes once it is True.
''' </summary>
Public Class Loading

    Friend Sub FunzionePrincipale() Handles MyBase.Load
        Timer2.Interval = 10
        Timer2.Enabled = True
        Timer2.Start()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If FattoLoading = True Then
            Me.Close()
        End If

    End Sub

    Private Sub meclosing() Handles Me.FormClosed
        ' Clearing the flag lets the next opening wait again.
        FattoLoading = False
    End Sub

End Class
