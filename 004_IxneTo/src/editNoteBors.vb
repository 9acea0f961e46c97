''' <summary>
''' Dialog that saves the trimmed text as the note of wallet idDaModificare, then reloads the wallet
''' data and reruns the search on the parent form, or on the default form instance when no parent is
''' set.
''' </summary>
Public Class editNoteBors

    Friend formPadre As Object
    Friend idDaModificare As Integer

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BorsellinoVirtuale.editNote(idDaModificare, Trim(Me.TextBox1.Text))

        If IsNothing(formPadre) Then
            GestBorsellinoVirtuale._dtSource = New BorsellinoVirtuale().returnDTFormat
            GestBorsellinoVirtuale.Search()
        Else
            DirectCast(formPadre, GestBorsellinoVirtuale)._dtSource = New BorsellinoVirtuale().returnDTFormat
            DirectCast(formPadre, GestBorsellinoVirtuale).Search()
        End If
        Me.Close()
    End Sub
End Class
