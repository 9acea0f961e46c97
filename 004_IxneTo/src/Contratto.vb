''' <summary>
''' The licence contract, shown by SelezionaSw on the first start. Acceptance is kept in the
''' user's registry with its date (ChiaveReg), and the start asks again until it is there.
''' </summary>
Public Class Contratto

    Private Sub AccettoButton_Click(sender As Object, e As EventArgs) Handles AccettoButton.Click
        Dim chiave As New ChiaveReg("1", Today.ToShortDateString)
        chiave.CreaChiaveRegistro()
        Close()
    End Sub

    Private Sub RifiutoButton_Click(sender As Object, e As EventArgs) Handles RifiutoButton.Click
        MsgBox("Senza accettare il contratto di licenza il programma non può essere avviato.", MsgBoxStyle.Exclamation)
        Close()
    End Sub
End Class
