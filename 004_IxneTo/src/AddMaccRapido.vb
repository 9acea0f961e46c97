' Quickly adds a machine of the kind set in tipoMacc, then reloads and selects it on the
' NuovoTrattamento and ModificaTrattamento forms if they are open. The three machine kinds are
' stored differently. A machine used without operator support becomes only a no-access operator
' user with a hidden treatment. A mixed-use machine becomes a hidden user, a hidden treatment and
' a Macchinario row linked to that user. Any other kind becomes a plain Macchinario row. The
' closing rule on Deactivate is relaxed while a message box is open.
Option Compare Text

Public Class AddMaccRapido

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then
            ' The message box takes focus and raises Deactivate, so the permission is cleared
            ' first to keep the form open while the user corrects the name.
            _closepermission = False
            MsgBox(My.Resources.addmaccrapido_01, vbExclamation)
            _closepermission = True
        Else
            ' tipoMacc must be set by the caller before the form is shown. Otherwise it keeps
            ' Nothing, which is the enum's zero value.
            Dim tipo2 As Macchinario.TipoUtilizzoMacchinario = tipoMacc
            Dim mcc As New Macchinario(TextBox1.Text, tipo2, 0)
            ' Holds the ID that will be selected afterwards. It stays 0 if the insert throws,
            ' because the exception is only passed to Stack.CatchError and execution continues
            ' into the refresh below.
            Dim lastIDmacc As Integer = 0
            Try
                ' In this branch no Macchinario row is written. The machine is represented by the
                ' user, so the user's identity becomes lastIDmacc.
                If tipoMacc = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore Then
                    'aggiunge Utente
                    Dim ut As New Utente
                    With ut
                        .Nome = TextBox1.Text
                        .Cognome = ""
                        .CodiceCentro = CentroUtente.ID
                        .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso
                    End With
                    ut.AggiungiUtenteDB(False)
                    Dim lastIDutente As Integer = RecuparaIdentity("Utenti")

                    'crea trimestre nuovo e aggiunge trattamento nascosto 1----------------------
                    Dim ttt1 As New Trattamento
                    ' The hidden treatment is created for the newly inserted user, so the user
                    ' must be saved and its identity read first.
                    ttt1.addTrHide(lastIDutente)
                    '----------------------------------------------------------------------------
                    lastIDmacc = lastIDutente

                ElseIf tipoMacc = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto Then
                    Dim ut As New Utente
                    With ut
                        .Nome = TextBox1.Text
                        .Cognome = ""
                        .CodiceCentro = CentroUtente.ID
                        .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso
                    End With
                    ' Unlike the branch without operator support, the backing user here is flagged
                    ' hidden.
                    ut.hide = True
                    ut.AggiungiUtenteDB(False)
                    Dim lastIDutente As Integer = RecuparaIdentity("Utenti")

                    Dim ttt1 As New Trattamento
                    ttt1.addTrHide(lastIDutente)

                    ' The machine row is linked to the hidden user created just above, so it can
                    ' only be added after that user's identity is known.
                    mcc.idUt = lastIDutente
                    mcc.AddToDB()
                    lastIDmacc = RecuparaIdentity("Macchinario")
                Else
                    mcc.AddToDB()
                    lastIDmacc = RecuparaIdentity("Macchinario")

                End If
            Catch ex As Exception
                Call Stack.CatchError(ex, Nothing, "")
            End Try
            If VerificaFormAperto("NuovoTrattamento") = True Then
                'apri form senza supporto
                If tipoMacc = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore Then
                    ' The numeric filter matches the machine kind (1 for no operator support, 3
                    ' for mixed use, 2 otherwise), and the radio button is checked to match the
                    ' reloaded combo box.
                    CaricaMacchinariInComboBox(NuovoTrattamento.SenzaSuppComboBox, 1, False, True, False)
                    NuovoTrattamento.SenzaSuppRadio.Checked = True
                    NuovoTrattamento.SenzaSuppComboBox.SelectedValue = lastIDmacc

                ElseIf tipoMacc = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto Then
                    'apri form misto
                    CaricaMacchinariInComboBox(NuovoTrattamento.mistoComboBox, 3, False, True, False)
                    NuovoTrattamento.RadioButton1.Checked = True
                    NuovoTrattamento.mistoComboBox.SelectedValue = lastIDmacc
                Else
                    CaricaMacchinariInComboBox(NuovoTrattamento.ConSuppComboBox, 2, False, True, False)
                    NuovoTrattamento.ConSuppRadio.Checked = True
                    NuovoTrattamento.ConSuppComboBox.SelectedValue = lastIDmacc
                End If
            End If
            If VerificaFormAperto("ModificaTrattamento") = True Then
                'apri form senza supporto
                If tipoMacc = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore Then
                    CaricaMacchinariInComboBox(ModificaTrattamento.SenzaSuppComboBox, 1, False, True, False)
                    ModificaTrattamento.SenzaSuppRadio.Checked = True
                    ModificaTrattamento.SenzaSuppComboBox.SelectedValue = lastIDmacc

                ElseIf tipoMacc = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto Then
                    'apri form misto
                    CaricaMacchinariInComboBox(ModificaTrattamento.mistoComboBox, 3, False, True, False)
                    ModificaTrattamento.RadioButton1.Checked = True
                    ModificaTrattamento.mistoComboBox.SelectedValue = lastIDmacc
                Else
                    ' On this form the combo box for machines with support is named ConSuppCombo
                    ' instead of ConSuppComboBox.
                    CaricaMacchinariInComboBox(ModificaTrattamento.ConSuppCombo, 2, False, True, False)
                    ModificaTrattamento.ConSuppRadio.Checked = True
                    ModificaTrattamento.ConSuppCombo.SelectedValue = lastIDmacc
                End If
            End If
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' This flag is True except while the empty-name warning is on screen.
    ''' </summary>
    Private _closepermission As Object = True
    Friend tipoMacc As Macchinario.TipoUtilizzoMacchinario = Nothing

    Private Sub AddCabinaRapido_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' The form closes when it loses focus, unless a warning it raised itself is being shown.
        If _closepermission = True Then
            Me.Close()
        End If
    End Sub
End Class
