''' <summary>
''' Settings dialog for three options: loading copies three global flags into its check boxes, and
''' saving writes them to Impostazioni, reloads the settings and refreshes the calling form's grid.
''' FormChiamante must hold a GestBorsellinoVirtuale before saving.
''' </summary>
Public Class impBorsellinoVirtuale
    Friend FormChiamante
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub salvaButton_Click(sender As Object, e As EventArgs) Handles salvaButton.Click
        Try
            Dim sqlerr As New SQLQuery()
            ' With no WHERE clause every Impostazioni row gets the values, each Boolean
            ' concatenated as the text True or False.
            sqlerr.EseguiNonQuery(New SqlServerCe.SqlCeCommand("update Impostazioni SET borsellino_conferma='" & CheckBox1.Checked & "', visProBono='" & proBonoCheckBox.Checked & "', showNewBorsMenu='" & showBorsMenuCheckBox.Checked & "' ", New SqlServerCe.SqlCeConnection(Conn.ConnectionString)))
            CaricaDatiImpostazioni(New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            MsgBox("Modifiche salvate correttamente", MsgBoxStyle.Information)
            CType(FormChiamante, GestBorsellinoVirtuale).reloadGrid()
            Me.Close()
        Catch ex As Exception
            ' A failure skips the message, refresh and close, so the dialog stays open.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub impBorsellinoVirtuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox1.Checked = _borsellino_conferma
        proBonoCheckBox.Checked = _enableProBono
        showBorsMenuCheckBox.Checked = _showNuovoBorsellinoInMenu
    End Sub
End Class
