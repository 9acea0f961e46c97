''' <summary>
''' The vendor's gallery, read from the web service.
''' </summary>
Public Class Adv

    ''' <summary>
    ''' When no connection is available the form shows its notice instead of a grid.
    ''' </summary>
    Private Sub Adv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without a connection, Label1 replaces the grid and the service is never called.
        If Not IsConnectionAvailable() Then
            Label1.Visible = True
            Exit Sub
        End If
        Try
            ' Only the first table is bound; any failure shows the same Label1 and goes to
            ' Stack.CatchError.
            DataGridView1.DataSource = _WebS.SocialLeggiGallery().Tables(0)
        Catch ex As Exception
            Label1.Visible = True
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub ChiudiButton_Click(sender As Object, e As EventArgs) Handles ChiudiButton.Click
        Me.Close()
    End Sub
End Class
