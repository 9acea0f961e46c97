' Form for choosing the product variant: it saves the choice as Ver in Impostazioni for the
' logged-in center, sets the update identity in IxneTo.Update.SW, then shows the contract dialog
' modally and closes.
Imports System.Data.SqlServerCe
Public Class SelezionaSw
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi_Button.Click
        Me.Close()
    End Sub

    Private Sub Avanti_Button_Click(sender As System.Object, e As System.EventArgs) Handles Avanti_Button.Click
        ' CentriEsteticiSpa is the default when neither radio is checked, and the toilettatura
        ' check is tested last, so it wins.
        Dim Dest As Software.DestinatarioSoftware = Software.DestinatarioSoftware.CentriEsteticiSpa
        If Me.ParrucchieriRadio.Checked Then
            Dest = Software.DestinatarioSoftware.Parrucchieri
        End If
        If Me.toilettaturaButton.Checked Then
            Dest = Software.DestinatarioSoftware.Toilettatura
        End If
        Dim Cmd As New SqlCeCommand("UPDATE Impostazioni SET Ver=@Ver where idCentro=@idCentro", Conn)
        Cmd.Parameters.AddWithValue("@Ver", CInt(Dest))
        Cmd.Parameters.AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        Try
            ' Conn is shared, so it is opened here and closed in Finally.
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed update is passed to CatchError and execution continues, so the contract
            ' dialog still opens.
            CatchError(ex, Cmd, "")

        Finally
            Cmd.Connection.Close()
        End Try
        ' For CentriEsteticiSpa, SW keeps whatever ID and name it already had.
        If Dest = Software.DestinatarioSoftware.Parrucchieri Then
            IxneTo.Update.SW.ID = 10
            IxneTo.Update.SW.NomeSoft = "IxneTo(Parrucchieri)"
        ElseIf Dest = Software.DestinatarioSoftware.Toilettatura Then
            IxneTo.Update.SW.ID = 12
            IxneTo.Update.SW.NomeSoft = "IxneTo(Toilettatura)"
        End If
        Contratto.ShowDialog()
        Close()


    End Sub
End Class
