''' <summary>
''' Explains how SMS are sent through the centre's smartphone used as a gateway on the local
''' network.
''' </summary>
Public Class infoGateway
    Private Sub ChiudiButton_Click(sender As Object, e As EventArgs) Handles ChiudiButton.Click
        Me.Close()
    End Sub
End Class
