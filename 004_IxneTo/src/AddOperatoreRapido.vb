' Quick-entry form that collects a person's details, checks them and saves them as an operator
' without login access for the logged-in user's centre. Button1 builds an Utente from the fields
' and stops at the first failed check with a warning. Otherwise it saves the record and, if
' CreateApp is open, reloads that form's operator combo and selects the new row. The form closes
' itself whenever it loses focus, so _closepermission is cleared around each warning box to keep
' it open while the message shows.
Option Compare Text

Public Class AddOperatoreRapido
    Dim _closepermission = True 'impedisce al form di chiudersi fino alla compilazione dei campi richiesti

    Private Sub SetLangString() Handles MyBase.Load

    End Sub


    Private Sub AddOpeartoreRapido_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Losing focus counts as cancelling; the flag is False only while a validation warning
        ' holds the focus.
        If _closepermission = True Then Me.Close()

    End Sub

    ''' <summary>
    ''' Warning texts for, in order, missing name, missing mobile, incomplete address and a postcode
    ''' whose length isn't five.
    ''' </summary>
    Dim war1 As String = My.Resources.addoperatore_01

    Dim war2 As String = My.Resources.addoperatore_02

    Dim war3 As String = My.Resources.addoperatore_03
    Dim war4 As String = My.Resources.addoperatore_04
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sesso As String
        If Me.Mradio.Checked = True Then
            sesso = "M"
        Else : sesso = "F"
        End If

        'CREO CLIENTE
        Dim ut As New Utente
        ut.Nome = NomeText.Text
        ut.Cognome = CognomeText.Text
        ut.DataNascita = DateTimePicker1.Value
        ut.Sesso = sesso
        ut.Cellulare = CellulareText.Text
        ut.Telefono = TelefonoText.Text
        ut.Email = EmailText.Text
        ut.Indirizzo = IndirizzoText.Text
        ut.Città = CittàText.Text
        ut.Provincia = ProvinciaText.Text
        ut.CAP = CapText.Text
        ut.CodiceCentro = UtenteLoggato.CodiceCentro
        ut.CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso

        ' The checks run in this order and only the first one that fails is reported; fields
        ' holding only spaces count as empty because of Trim.
        If Trim(ut.Nome) = "" Or Trim(ut.Cognome) = "" Then
            _closepermission = False
            funzioni_pubbliche.MsgBox(war1, MsgBoxStyle.Exclamation)
            _closepermission = True
            Exit Sub
        End If

        If Trim(ut.Cellulare) = "" Then
            _closepermission = False
            funzioni_pubbliche.MsgBox(war2, MsgBoxStyle.Exclamation)
            _closepermission = True
            Exit Sub
        End If

        If Trim(ut.Indirizzo) = "" Or Trim(ut.Provincia) = "" Or Trim(ut.Città) = "" Or Trim(ut.CAP) = "" Then
            _closepermission = False
            funzioni_pubbliche.MsgBox(war3, MsgBoxStyle.Exclamation)
            _closepermission = True
            Exit Sub
        End If

        ' Only the length is checked, so any five characters pass, not just digits.
        If ut.CAP.Length <> 5 Then
            _closepermission = False
            funzioni_pubbliche.MsgBox(war4, MsgBoxStyle.Exclamation)
            _closepermission = True
            Exit Sub
        End If

        'AGGIUNGO AL DATABASE
        ut.AggiungiUtenteDB(False)

        'AGGIORNO DROPDOWN ELENCO
        If VerificaFormAperto("CreateApp") = True Then


            CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(CreateApp.OperatriceCombo, False)

            ' The id comes from RecuparaIdentity for Utenti and is set after the reload, so the
            ' combo's list already contains the new operator.
            CreateApp.OperatriceCombo.SelectedValue = RecuparaIdentity("Utenti")
        End If
        ' _dtOpPublic is cleared whether or not CreateApp was open.
        _dtOpPublic = Nothing

        Me.Close()


    End Sub


    Private Sub AddCabinaRapido_close(sender As Object, e As EventArgs) Handles Me.FormClosing
        ' Any open appointment form is put back on top as this form goes away.
        If VerificaFormAperto("CreateApp") = True Then : CreateApp.TopMost = True : End If
        If VerificaFormAperto("EditApp") = True Then : EditApp.TopMost = True : End If

    End Sub


End Class
