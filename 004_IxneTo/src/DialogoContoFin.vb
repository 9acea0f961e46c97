''' <summary>
''' Asks whether a transfer (girofondo) account moves cash or bank money. The answer goes back
''' through PianoDeiConti.cobDial: 1 cash, 2 bank.
''' </summary>
Public Class DialogoContoFin

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If CassaRadio.Checked Then PianoDeiConti.cobDial = 1 Else PianoDeiConti.cobDial = 2
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
