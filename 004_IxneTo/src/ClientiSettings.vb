''' <summary>
''' Edits whether the new-client button shows on the Home toolbar: Load copies the current flag into
''' the checkbox, and saving writes it to Impostazioni, reloads the settings and applies them to
''' Home.
''' </summary>
Public Class ClientiSettings

#Region "BUTTONS"

    Private Sub annullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub salvaButton_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim qr As New SQLQuery
        Try
            ' With no WHERE clause, every row of Impostazioni gets the checkbox value.
            Dim cm As New SqlServerCe.SqlCeCommand("UPDATE Impostazioni SET showNewClMenu=@showNewClMenu", Conn)
            cm.Parameters.AddWithValue("@showNewClMenu", nuovoClienteCheckBox.Checked)
            qr.EseguiNonQuery(cm)
            ' The reload runs before the next line reads the flag, so the toolbar uses the freshly
            ' loaded value.
            CaricaDatiImpostazioni(New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            Home.AddClToolStripButton.Visible = _showNuovoClienteInMenu
            Me.Close()
        Catch ex As Exception
            ' On failure the form stays open and Home is left unchanged.
            MsgBox(ex.Message, 48)
        End Try
    End Sub


#End Region

    Private Sub ClientiSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        nuovoClienteCheckBox.Checked = _showNuovoClienteInMenu
    End Sub
End Class
