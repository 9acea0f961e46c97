' Adds or renames a machine from one name box and three usage-type radio buttons, writing through
' Macchinario, Utente and Trattamento. Callers set Edit and iddamod before the form loads: Load
' reads Edit to relabel the form, and the confirm handler reads both to choose between insert and
' update. Machines without operator support, and mixed-use ones, are backed by a user record that
' is kept out of booking, so the handler inserts or renames that user alongside the machine or
' instead of it. After saving, any open Macchinari, NuovoTrattamento and ModificaTrattamento forms
' are refreshed so their lists show the change.
Option Compare Text

Imports IxneTo.Macchinario

Public Class AggiungiMacchinario
    ''' <summary>
    ''' When True the confirm handler updates instead of inserting, and Load swaps the button and
    ''' window captions.
    ''' </summary>
    Friend Edit As Boolean = False
    ''' <summary>
    ''' Id of the record being edited: with RadioButton1 checked it is passed to Utente.CaricaDati,
    ''' otherwise to Macchinario.Update and CaricaDati.
    ''' </summary>
    Friend iddamod As Integer = 0
    Dim save As String = My.Resources.aggiungimacchinario_01
    Dim title As String = My.Resources.aggiungimacchinario_02
    Dim oper As String = My.Resources.aggiungimacchinario_03

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A name made only of spaces is rejected the same as an empty one.
        If Trim(TextBox1.Text) = "" Then
            MsgBox(My.Resources.aggiungimacchinario_04, MsgBoxStyle.Exclamation)
        Else
            ' If neither RadioButton2 nor mistoRadio is checked, the type stays
            ' SenzaSupportoOperatore.
            Dim tipo = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore
            If RadioButton2.Checked Then tipo = Macchinario.TipoUtilizzoMacchinario.ConSupportoOperatore
            If mistoRadio.Checked Then tipo = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto
            Dim mac As New Macchinario(TextBox1.Text, tipo, 0)
            Try
                If Edit = False Then
                    ' In this branch only a user record carrying the machine's name is inserted,
                    ' and mac is built but never written.
                    If RadioButton1.Checked Then
                        Dim utt = New Utente() With {
                            .Nome = TextBox1.Text,  'nome cabina da inserire
                            .Cognome = "",
                            .CodiceCentro = ModuloAccesso.CentroUtente.ID,
                            .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso
                        }
                        utt.AggiungiUtenteDB(False)
                        ' The id read right after the insert identifies the new user and goes to
                        ' addTrHide, so that user cannot be booked.
                        Dim iID As Integer = ModuloAccesso.RecuparaIdentity("Utenti")
                        'se una cabina non deve essere prenotata, bisogna addHide solo per gli utenti standard che non hanno un login, i premium, che possono accedere al programma non serve perché sono già messi in Trhide per non essere prenotati
                        Dim tr As New Trattamento()
                        tr.addTrHide(iID)
                    ElseIf (mistoRadio.Checked) Then
                        Dim utt = New Utente() With {
                            .Nome = TextBox1.Text,  'nome cabina da inserire
                            .Cognome = "",
                            .CodiceCentro = ModuloAccesso.CentroUtente.ID,
                            .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso
                        }
                        ' The mixed-use user is also flagged hidden before it is inserted.
                        utt.hide = True
                        utt.AggiungiUtenteDB(False)
                        Dim iID As Integer = ModuloAccesso.RecuparaIdentity("Utenti")
                        'se una cabina non deve essere prenotata, bisogna addHide solo per gli utenti standard che non hanno un login, i premium, che possono accedere al programma non serve perché sono già messi in Trhide per non essere prenotati
                        Dim tr As New Trattamento()
                        tr.addTrHide(iID)
                        ' Links the machine to the user just created, so that the edit path can
                        ' find that user again through idUt.
                        mac.idUt = iID
                        mac.AddToDB()
                    Else
                        mac.AddToDB()
                    End If

                Else 'modifica dei dati
                    If RadioButton1.Checked Then
                        Dim utt As New Utente()
                        utt.CaricaDati(iddamod)
                        utt.Nome = TextBox1.Text
                        utt.ModUtente(utt.ID, False)
                    ElseIf (mistoRadio.Checked) Then
                        mac.Update(iddamod)
                        ' The machine is reloaded after the update to read its stored idUt, and
                        ' the linked user is then renamed to match.
                        Dim macc As New Macchinario()
                        macc.CaricaDati(iddamod)
                        Dim utt As New Utente()
                        utt.CaricaDati(macc.idUt)
                        utt.Nome = TextBox1.Text
                        utt.ModUtente(macc.idUt, False)
                    Else
                        mac.Update(iddamod)
                    End If
                End If
                ' Shown only when nothing threw; on failure CatchError handles the exception, and
                ' the refresh and Close below still run.
                MsgBox(oper, MsgBoxStyle.Information)
            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try

            If FunzioniFormMDI.VerificaFormAperto("Macchinari") Then
                Macchinari.Cerca()
            End If

            'Aggiorna la comboBox corrispondente in NuovoTrattamento e ModificaTrattamento
            If FunzioniFormMDI.VerificaFormAperto("ModificaTrattamento") Then

                ' Each of the three combo boxes is reloaded with its own numeric argument from 1
                ' to 3, so every type list reflects the change.
                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(ModificaTrattamento.SenzaSuppComboBox, 1, False, True, False)
                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(ModificaTrattamento.ConSuppCombo, 2, False, True, False)
                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(ModificaTrattamento.mistoComboBox, 3, False, True, False)
            End If
            If FunzioniFormMDI.VerificaFormAperto("NuovoTrattamento") Then

                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(NuovoTrattamento.SenzaSuppComboBox, 1, False, True, False)
                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(NuovoTrattamento.ConSuppComboBox, 2, False, True, False)
                IxneTo.CaricaInComboBox.CaricaMacchinariInComboBox(NuovoTrattamento.mistoComboBox, 3, False, True, False)
            End If

            Me.Close()

        End If
    End Sub

    Private Sub AggiungiCabina_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Edit = True Then
            Me.Button1.Text = save
            Me.Text = title
        End If
        ' The mixed-use choice is offered only when moduloPlusMacchinari is set; otherwise only
        ' the other two types can be chosen.
        mistoRadio.Visible = ModuloAccesso.LockPremium.moduloPlusMacchinari
    End Sub

End Class
