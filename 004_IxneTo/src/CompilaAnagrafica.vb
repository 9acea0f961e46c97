' Validates a name and email typed into the form, then passes them to UpdateNomeCliente,
' CentroUtente and the web service before marking credentials as sent; Option Compare Text makes
' string comparisons case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe

Public Class CompilaAnagrafica
    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            ' Whitespace-only entries count as empty.
            If Trim(TextBox1.Text) = "" Or Trim(TextBox2.Text) = "" Then
                MsgBox(My.Resources.compilaAnagrafica_1, 48)
                Exit Sub
            End If
            ' Only an "@" is required, so "a@" passes.
            If TextBox2.Text.Contains("@") = False Then
                MsgBox(My.Resources.compilaAnagrafica_2, 48)
                Exit Sub
            End If

            NomeCliente = Trim(TextBox1.Text)
            UpdateNomeCliente(New SqlCeConnection(Conn.ConnectionString), Trim(TextBox1.Text))

            CentroUtente.Email = Trim(TextBox2.Text)
            CentroUtente.Modifica(False)

            _WebS.ScriviAnagrafica(Trim(TextBox1.Text), Trim(TextBox2.Text), "<WEBSERVICE_PASSWORD>", 0)
            ' Any exception before this line goes to the catch block, which leaves the flag unset
            ' and the form open.
            UpdateCredenzialiInviateCheck(New SqlCeConnection(Conn.ConnectionString), True)

            Me.Close()

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
