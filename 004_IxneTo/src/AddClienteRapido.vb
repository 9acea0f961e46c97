' Quick-entry popup that creates a client from name, surname, phone and optional birth date and
' barcode, then refreshes the client lists of open appointment, arrangement and invoice forms.
' Fields are checked first, then a duplicate name and surname is confirmed with the user before
' the insert. After saving, the cached client table is cleared so each combo reload reads the new
' row, and RecuparaIdentity("Cliente") gives the id to select. The popup closes whenever it loses
' focus, and on closing it puts the open appointment forms back on top.
Option Compare Text

Public Class AddClienteRapido
    ReadOnly war1 As String = My.Resources.addclienterapido_01
    ReadOnly dialog1 As String = My.Resources.addclienterapido_02
    ReadOnly dialog2 As String = My.Resources.addclienterapido_03

    Dim dontclose As Boolean = False

    Private Sub SetLangString() Handles Me.Load
        ' The barcode field is shown only when the fidelity card module is active, matching the
        ' barcode assignment in the save handler.
        barcodeLabel.Visible = LockPremium.moduloFidelityCard
        barcodeTextBox.Visible = LockPremium.moduloFidelityCard
    End Sub

    Private Sub AddClienteRapido_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cli As New Cliente
        cli.Nome = Trim(NomeText.Text)
        cli.Cognome = Trim(CognomeText.Text)
        cli.Telefono = Trim(TelefonoText.Text)
        cli.Centro = CentroUtente
        If LockPremium.moduloFidelityCard = True Then cli.barcode = Trim(barcodeTextBox.Text)

        If cli.controllocampi(True) = False Then
            ' The form closes before the warning appears, so after failed validation the user must
            ' reopen the popup to retry.
            Me.Close()
            MsgBox(war1, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An unchecked birth date box stores 1 January 1900 instead of the picker value.
        cli.DataNascita = New Date(1900, 1, 1)

        If CheckBox1.Checked Then cli.DataNascita = DateTimePicker1.Value.Date

        ' On a name and surname match, the full stored record is loaded so the prompt can show the
        ' existing client's phone; answering No returns without saving.
        If cli.clienteexist(True) Then
            Dim cliFull As New Cliente
            cliFull.CaricaDati(cli.Nome, cli.Cognome)
            Dim vbx1 As Object = MsgBox(dialog1 + cliFull.Telefono + "." + dialog2, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

            If vbx1 = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        cli.addnewcliente(False)
        dtPublic._dtClientiPublic = Nothing

        If FunzioniFormMDI.VerificaFormAperto("CreateApp") Then
            CaricaInComboBox.CaricaClientiCombo(CreateApp.ClienteCombo, True)
            CreateApp.ClienteCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Cliente")
        End If

        If FunzioniFormMDI.VerificaFormAperto("EditApp") Then
            CaricaInComboBox.CaricaClientiCombo(EditApp.ClienteCombo, True)
            EditApp.ClienteCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Cliente")
        End If

        If FunzioniFormMDI.VerificaFormAperto("add_arr_dir") Then
            CaricaInComboBox.CaricaClientiCombo(add_arr_dir.ComboBox1, True)
            add_arr_dir.ComboBox1.SelectedValue = ModuloAccesso.RecuparaIdentity("Cliente")
        End If

        If FunzioniFormMDI.VerificaFormAperto("NuovaFattura") Then
            Dim c As Integer = 0


            ' A selection with an index above zero is remembered, because the reload below resets
            ' the combo.
            If NuovaFattura.ClienteCombo.SelectedIndex > 0 Then
                c = NuovaFattura.ClienteCombo.SelectedValue
            End If

            CaricaInComboBox.CaricaClientiCombo(NuovaFattura.ClienteCombo, True)

            ' The earlier client is restored only when RadioButton2 is unchecked; otherwise the
            ' reloaded default stays.
            If c > 0 And NuovaFattura.RadioButton2.Checked = False Then
                NuovaFattura.ClienteCombo.SelectedValue = c
            End If

            If LockPremium.moduloRegali = True Then
                'Nuova gestione regali
                CaricaInComboBox.CaricaClientiCombo(NuovaFattura.RegalatoCombo, True)
                ' With the gifts module on, the recipient combo is reloaded and set to the newly
                ' created client.
                NuovaFattura.RegalatoCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Cliente")

            End If

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs after closing and raises every open form that may have launched the popup back to
    ''' TopMost.
    ''' </summary>
    Private Sub AddCabinaRapido_close(sender As Object, e As EventArgs) Handles Me.FormClosed
        If FunzioniFormMDI.VerificaFormAperto("CreateApp") Then
            CreateApp.TopMost = True
        End If
        If FunzioniFormMDI.VerificaFormAperto("EditApp") Then
            EditApp.TopMost = True
        End If

        If FunzioniFormMDI.VerificaFormAperto("add_arr_dir") Then
            add_arr_dir.TopMost = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        DateTimePicker1.Enabled = CheckBox1.Checked
    End Sub
End Class
