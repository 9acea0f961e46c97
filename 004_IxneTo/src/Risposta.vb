''' <summary>
''' Posts the text in TextBox1 as a reply under discussion _id, doubling single quotes and signing
''' it with the client name and city. Whether or not the call succeeds, it refreshes
''' RispondiDiscussione's grid if that form is open, then closes itself.
''' </summary>
Public Class Risposta

    Friend _id As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            _WebS.SocialScriviArgomentoSecondoLivello(TextBox1.Text.Replace("'", "''"),
                                               NomeCliente & " " & CentroUtente.Città,
                                               _id)
            MsgBox(My.Resources.risposta_01, vbInformation)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            If VerificaFormAperto("RispondiDiscussione") Then
                RispondiDiscussione.AggiornaDGV()

            End If
            Me.Close()
        End Try

    End Sub

End Class
