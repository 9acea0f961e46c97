''' <summary>
''' Edits a category name and its maximum discount through the shared fields RicercaCategoria.var
''' and var2. Those fields are read when the dialog is shown and written back only on OK. The
''' discount panel appears only when the maximum-discount module is enabled and the logged-in user
''' is an administrator.
''' </summary>
Public Class ModificaDialog

    Private Sub frmld() Handles MyBase.Load

        If LockPremium.moduloScontoMax = True Then
            If ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                scontofissoPanel.Visible = LockPremium.moduloScontoMax
            End If
        End If

    End Sub
    Private Sub loadinfo() Handles MyBase.Shown
        ' This runs on Shown rather than Load, so the values are read after the caller has filled
        ' the shared fields.
        scontoMaxNumeric.Value = RicercaCategoria.var2

        TextBox1.Text = RicercaCategoria.var
        TextBox1.Focus()
        TextBox1.SelectAll()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        RicercaCategoria.var = TextBox1.Text
        ' The decimal is rounded to an integer by Convert.ToInt32 using banker's rounding, so 2.5
        ' becomes 2 and 3.5 becomes 4.
        RicercaCategoria.var2 = Convert.ToInt32(scontoMaxNumeric.Value)

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves var and var2 untouched, so the caller keeps its previous values.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
