''' <summary>
''' Printable forms for one client: the informed consent and the privacy notice (GDPR). Callers load
''' Cliente, and its Centro, right after opening the form.
''' </summary>
Public Class GeneraModulistica
    Friend Cliente As New Cliente

    Private Sub GeneraModulistica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConsensoButton.Visible = LockPremium.gdprConFirma
        ModuloButton.Visible = LockPremium.gdprConFirma
    End Sub

    ''' <summary>
    ''' Callers load the client after Show or Activate returns, so the label is written once their
    ''' handler has ended.
    ''' </summary>
    Private Sub MostraCliente() Handles Me.Shown, Me.Activated
        BeginInvoke(New MethodInvoker(Sub() ClienteLabel.Text = "Cliente: " & Cliente.Cognome & " " & Cliente.Nome))
    End Sub

    Private Sub ConsensoButton_Click(sender As Object, e As EventArgs) Handles ConsensoButton.Click
        If IsNothing(gdprImage) Then
            Interaction.MsgBox("Non è stato caricato alcun modulo GDPR, procedere all'inserimento da Gestione clienti -> Modulistica e allegati -> Genera modulistica", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim frm As New ConsensoInformato With {._cl = Cliente}
        frm.Show()
    End Sub

    ''' <summary>
    ''' The consent template that ConsensoInformato fills in for each client: the messages of
    ''' NuovoCliente and ModCliente send the user here to load it; it is kept with the settings.
    ''' </summary>
    Private Sub ModuloButton_Click(sender As Object, e As EventArgs) Handles ModuloButton.Click
        Using dialogo As New OpenFileDialog With {.Filter = "Immagine (*.jpg, *.png, *.bmp)|*.jpg;*.jpeg;*.png;*.bmp"}
            If dialogo.ShowDialog() = DialogResult.OK Then
                AggiornaFileGDPR_Impostazioni(New SqlServerCe.SqlCeConnection(Conn.ConnectionString), IO.File.ReadAllBytes(dialogo.FileName))
            End If
        End Using
    End Sub

    Private Sub PrivacyButton_Click(sender As Object, e As EventArgs) Handles PrivacyButton.Click
        Dim frm As New gdpr_form
        frm._cliente = Cliente
        ApriForm(frm, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
