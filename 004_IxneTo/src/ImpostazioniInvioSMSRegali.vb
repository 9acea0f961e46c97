Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' Text and default channel (1 SMS, 2 e-mail) of the notice sent to the client who receives a
''' gift.
''' </summary>
Public Class ImpostazioniInvioSMSRegali

    Private Sub ImpostazioniInvioSMSRegali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = InvioRegaliTExt
        ' Only a stored default of 2 ticks e-mail; any other value shows SMS ticked, and saving
        ' then writes 1, so the column is always left as 1 or 2.
        mailRadio.Checked = (InvioRegDefault = 2)
        smsRadio.Checked = Not mailRadio.Checked
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Label4.Text = TextBox1.TextLength & "/1500"
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        ' Only the settings row of the logged user's centre is changed; the command is built on
        ' its own new connection and handed to dbInterface, which runs it.
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET InvioRegText=@testo, InvioRegDef=@invio where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@testo", TextBox1.Text)
            .AddWithValue("@invio", If(mailRadio.Checked, 2, 1))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(cmd)
            ' Reached only when the update raised no exception; on any error the form stays open
            ' with the user's text, so nothing typed is lost.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
            funzioni_pubbliche.MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ' The failed command goes with the exception, so the report can show the statement and
            ' its parameters.
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
