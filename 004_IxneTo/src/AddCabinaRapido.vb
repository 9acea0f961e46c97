' Quick-entry popup that saves a cabin from a typed name, then reloads the cabin lists of any open
' appointment, planner and treatment forms. The save clears the cached cabin tables in dtPublic so
' the loaders rebuild them, and RecuparaIdentity("Cabina") supplies the new id to preselect. The
' popup closes on losing focus unless _closepermission is lowered.
Option Compare Text


Public Class AddCabinaRapido

    ''' <summary>
    ''' While True, losing focus closes the popup.
    ''' </summary>
    Dim _closepermission = True
    Dim war1 As String = My.Resources.addcabina_01

    Private Sub SetLangString() Handles Me.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(NomeText.Text) = "" Then
            ' Lowered so the focus taken by the message box does not close the form through
            ' Deactivate, then raised again so the user can retry.
            _closepermission = False
            MsgBox(war1, MsgBoxStyle.Exclamation)
            _closepermission = True
            Exit Sub
        End If
        Dim cab As New Cabina(NomeText.Text, 0)
        cab.AddToDB()
        ' Clearing both cached tables makes the following combo loads read the new cabin from the
        ' database.
        dtPublic._dtCabinePublic = Nothing
        dtPublic._dtCabineAllPublic = Nothing
        If FunzioniFormMDI.VerificaFormAperto("CreateApp") Then
            CaricaInComboBox.CaricaCabineInComboBox(CreateApp.CabinaCombo, False, True, False)
            CreateApp.CabinaCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Cabina")
            CreateApp.TopMost = True
        End If

        If FunzioniFormMDI.VerificaFormAperto("EditApp") Then
            CaricaInComboBox.CaricaCabineInComboBox(EditApp.CabinaCombo, False, True, False)
            EditApp.CabinaCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Cabina")
            EditApp.TopMost = True
        End If

        ' The planner only gets its list reloaded, and its selection is left as it was.
        If FunzioniFormMDI.VerificaFormAperto("Planner") Then
            CaricaInComboBox.CaricaCabineInComboBox(Planner.CabinaCombo, False, True, False)
        End If

        If FunzioniFormMDI.VerificaFormAperto("NuovoTrattamento") Then
            CaricaInComboBox.CaricaCabineInComboBox(NuovoTrattamento.cabinaComboBox, False, True, False)
            NuovoTrattamento.cabinaComboBox.SelectedValue = ModuloAccesso.RecuparaIdentity("Cabina")
        End If

        If FunzioniFormMDI.VerificaFormAperto("ModificaTrattamento") Then
            CaricaInComboBox.CaricaCabineInComboBox(ModificaTrattamento.cabinaComboBox, False, True, False)
            ModificaTrattamento.cabinaComboBox.SelectedValue = ModuloAccesso.RecuparaIdentity("Cabina")
        End If

        Me.Close()
    End Sub

    Private Sub AddCabinaRapido_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        If _closepermission = True Then Me.Close()
    End Sub

    ''' <summary>
    ''' Puts open appointment forms back on top once the popup goes away.
    ''' </summary>
    Private Sub AddCabinaRapido_close(sender As Object, e As EventArgs) Handles Me.FormClosing
        If FunzioniFormMDI.VerificaFormAperto("CreateApp") Then
            CreateApp.TopMost = True
        End If
        If FunzioniFormMDI.VerificaFormAperto("EditApp") Then
            EditApp.TopMost = True
        End If
    End Sub
End Class
