''' <summary>
''' Dialog that saves TextBox1's text as a new Cabina, or updates the one with id iddamod when Edit
''' is set; callers must set both before showing it, since Load reads Edit to switch captions.
''' </summary>
Public Class AggiungiCabina
    Friend Edit As Boolean = False, iddamod As Integer = 0
    Private save As String = My.Resources.aggiungicabina_01, title As String = My.Resources.aggiungicabina_02, oper As String = My.Resources.aggiungicabina_03
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim nc As New Cabina(TextBox1.Text, 0)
        Try
            If Edit = False Then nc.AddToDB() Else nc.Update(iddamod)
            MsgBox(oper, MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Refresh and close run after the Try whether or not the save succeeded.
        If VerificaFormAperto("GestioneCabine") = True Then GestioneCabine.Cerca()
        Close()
    End Sub

    Private Sub AggiungiCabina_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Edit = True Then
            Button1.Text = save
            Text = title
        End If

    End Sub
End Class
