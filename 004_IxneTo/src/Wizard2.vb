' Runs the user-account step of a setup wizard: it creates a new user or edits an existing one,
' together with that user's permission flags. The caller must set UtenteParziale before the form
' loads, and sets modifica to True when editing. When editing, the caller also fills the controls
' through CaricaInfo. Button1_Click checks the input, saves the user and a Permessi record, then
' opens WizardFine and closes this form. Option Compare Text makes string comparisons here, such
' as the empty-email test, case-insensitive.
Option Compare Text

Public Class Wizard2
    Friend UtenteParziale As Utente
    Friend modifica As Boolean = False
    ''' <summary>
    ''' Warning text shown when an edited username collides with an existing user.
    ''' </summary>
    Private war1 As String = My.Resources.wizard_01

    Private Sub SetStringLang() Handles MyBase.Load
        ' Only administrators see the mail panel; the Google Calendar group also needs its premium
        ' module unlocked.
        If UtenteParziale.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            mailPanel.Visible = True
            If ModuloAccesso.LockPremium.moduloGoogleCalendar = True Then googleGroupBox.Visible = True
        Else
            mailPanel.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An administrator's details cannot be saved until the centre's email is set, so this
        ' check runs before any input is read.
        If UtenteParziale.CategoriaAccount = Utente.TipoDiAccount.Amministratore AndAlso Trim(ModuloAccesso.CentroUtente.Email) = "" Then
            MsgBox("Attenzione: per poter modificare la password di amministratore è necessario inserire la propria mail nelle impostazioni!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The typed values are copied into UtenteParziale before validation, so later checks see
        ' the new username and email.
        With UtenteParziale
            .Username = RTrim(UserText.Text)
            .Password = RTrim(PasswordText.Text)
            .Email = mailTextBox.Text.Trim
        End With

        'verifica campi obbligatori
        If PlannerCheck.Checked = False And Trattamenti.Checked = False And ProdottiCheck.Checked = False And
            clientiCheck.Checked = False And RisorseCheck.Checked = False And PrimaNotaCheck.Checked = False And StrumentiCheck.Checked = False _
            And fornitoriCheckBox.Checked = False And pagamentiCheckBox.Checked = False And gestVendutoCheckBox.Checked = False And gestIncCheckBox.Checked = False And gestPrevCheckBox.Checked = False Then
            MsgBox(My.Resources.wizard_02, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'verifica univocità username!!!
        If Utente.CheckUserExist(UtenteParziale.Username, UtenteParziale.ID) Then
            MsgBox("Attenzione: Username già esistente, modificarlo per continuare.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Se nuovo utente
        If modifica = False Then
            If UtenteParziale.ControlloCampi = True Then
                If UtenteParziale.ControllaEsistenzaUtente = False Then
                    ' The FriendPay flag is stored before the insert so it is saved with the new
                    ' user record.
                    UtenteParziale.visFriendPay = CheckBox2.Checked
                    UtenteParziale.AggiungiUtenteDB(False)
                    Dim mioid As Integer
                    ' The new row's identity links the permissions to the user just inserted; the
                    ' Permessi call below depends on it.
                    mioid = RecuparaIdentity("Utenti")
                    ' Permessi arguments are positional and do not follow the checkbox order on
                    ' screen, so keep the order matching the edit branch below.
                    Dim permess As New Permessi(PlannerCheck.Checked, Trattamenti.Checked, ProdottiCheck.Checked, clientiCheck.Checked, New Utente With {.ID = mioid}, RisorseCheck.Checked, PrimaNotaCheck.Checked, StrumentiCheck.Checked, gestIncCheckBox.Checked, gestVendutoCheckBox.Checked, pagamentiCheckBox.Checked, fornitoriCheckBox.Checked, gestPrevCheckBox.Checked, 0)
                    permess.AddToDb()
                    FunzioniFormMDI.ApriForm(WizardFine, Home)
                    Me.Close()
                End If
            End If
        Else 'se modificavo un utente
            With UtenteParziale
                If .ControlloCampi = False Then
                    Exit Sub
                Else
                    If UtenteParziale.Username <> .Username Then
                        If .ControllaEsistenzaUtente = True Then
                            MsgBox(war1, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    Dim permess As New Permessi(PlannerCheck.Checked, Trattamenti.Checked, ProdottiCheck.Checked, clientiCheck.Checked, New Utente With {.ID = UtenteParziale.ID}, RisorseCheck.Checked, PrimaNotaCheck.Checked, StrumentiCheck.Checked, gestIncCheckBox.Checked, gestVendutoCheckBox.Checked, pagamentiCheckBox.Checked, fornitoriCheckBox.Checked, gestPrevCheckBox.Checked, 0)
                    ' Upsert: a user edited before any permissions existed gets a new row instead
                    ' of an update.
                    If permess.Exist(UtenteParziale.ID) = True Then
                        permess.Update(UtenteParziale.ID)
                    Else
                        permess.AddToDb()
                    End If
                    ' Flags WizardFine as an edit before it is opened, so it can show the
                    ' edit-specific ending.
                    WizardFine.modifica = True
                    .visFriendPay = CheckBox2.Checked
                    .ModUtente(UtenteParziale.ID, False)
                    FunzioniFormMDI.ApriForm(WizardFine, Home)
                    Me.Close()
                End If
            End With

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Ticking CheckBox1 shows the password as plain text.
        PasswordText.UseSystemPasswordChar = Not CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Maps stored permissions back to the checkboxes; note the name pairings (StrumentiCheck to
    ''' crescita, pagamentiCheckBox to gestPagClienti) that Button1_Click writes back.
    ''' </summary>
    Friend Sub CaricaInfo()
        UserText.Text = UtenteParziale.Username
        PasswordText.Text = UtenteParziale.Password
        CheckBox2.Checked = UtenteParziale.visFriendPay
        mailTextBox.Text = UtenteParziale.Email
        With UtenteParziale.Permessi
            PlannerCheck.Checked = .Planner
            Trattamenti.Checked = .Trattamenti
            ProdottiCheck.Checked = .Prodotti
            clientiCheck.Checked = .Clienti
            RisorseCheck.Checked = .risorse
            PrimaNotaCheck.Checked = .primanota
            StrumentiCheck.Checked = .crescita
            gestIncCheckBox.Checked = .incassi
            pagamentiCheckBox.Checked = .gestPagClienti
            gestVendutoCheckBox.Checked = .gestVenduto
            fornitoriCheckBox.Checked = .fornitori
            gestPrevCheckBox.Checked = .preventivi
        End With
    End Sub

    Private Sub Wizard2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Optional checkboxes appear only when a related premium module is unlocked; otherwise
        ' they keep their designer visibility.
        If LockPremium.PrimaNota = True Or LockPremium.Quadratura = True Then
            PrimaNotaCheck.Visible = True
        End If
        If LockPremium.SMS_Mail = True Or LockPremium.Marketing_cliente = True Or LockPremium.PortaAmico = True Or LockPremium.Punti = True Or LockPremium.moduloPunti2 = True Or LockPremium.moduloCoupon = True Or LockPremium.moduloRegali = True Or LockPremium.moduloBorsellinoX = True Or LockPremium.moduloBorsellinoY = True _
           Or LockPremium.moduloNotificaMail = True Then
            StrumentiCheck.Visible = True
        End If

        If LockPremium.moduloPreventivi = True Then
            gestPrevCheckBox.Visible = True
        End If

        ' Administrators get every permission ticked and the group hidden, so they cannot remove a
        ' permission and the at-least-one check in Button1_Click always passes.
        If UtenteParziale.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            FunzioniGroupBox.Visible = False
            'seleziono automaticamnete tutte le spunte dei modulia ttivi per rendere accessibile al utente amministratoe tutto
            '-----------------------------------------------------
            PlannerCheck.Checked = True
            Trattamenti.Checked = True
            ProdottiCheck.Checked = True
            clientiCheck.Checked = True
            RisorseCheck.Checked = True
            PrimaNotaCheck.Checked = True
            StrumentiCheck.Checked = True
            pagamentiCheckBox.Checked = True
            gestVendutoCheckBox.Checked = True
            gestIncCheckBox.Checked = True
            gestPrevCheckBox.Checked = True
            fornitoriCheckBox.Checked = True
            '--------------------------------------------------
        End If

        ' A new user sees the FriendPay option ticked by default; when editing, it stays hidden
        ' for administrators.
        If LockPremium.moduloFrienPay = True Then
            If modifica = True Then
                If UtenteParziale.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then CheckBox2.Visible = True
            Else
                CheckBox2.Visible = True
                CheckBox2.Checked = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes the wizard without saving.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


End Class
