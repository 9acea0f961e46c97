Option Compare Text
Imports System
Imports System.Web.Services
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SqlServerCe
Imports IxneTo.GatewaySMS

Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks a typed module code against the partita IVA and the unlock table, then records it in
    ''' the registry or in add-on.ns and runs the one-off setup tied to some codes.
    ''' </summary>
    Private Sub AttivaModuloButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttivaModuloButton.Click
        ' The matching below reads characters 0, 1 and 4 of PIVA, so only the two accepted
        ' lengths, 11 and 16, pass.
        If (PIVA.Length <> 11 And PIVA.Length <> 16) Then
            MsgBox(_warAna, MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Trim(CodiceModuloText.Text) = "bhTL" Then
            CodiceModuloText.Text = "b" + PIVA(0) + PIVA(1) + "hT" + PIVA(4) + "L"
        End If
        If Trim(CodiceModuloText.Text) = "esIP" Then
            CodiceModuloText.Text = "e" + PIVA(0) + PIVA(1) + "sI" + PIVA(4) + "P"
        End If

        ' A valid code has 13 characters: day in positions 0–1, month in 2–3, a seven-character
        ' body in 4–10 and the year in the last two.
        If Trim(CodiceModuloText.Text).Length <> 13 Then
            MsgBox(_warAttErr, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim testCodice As String = Trim(CodiceModuloText.Text)
        ' These substrings become Integers by implicit conversion. A non-digit throws here,
        ' outside any Try.
        Dim giorno As Integer = testCodice.Substring(0, 2)
        Dim mese As Integer = testCodice.Substring(2, 2)
        Dim anno As Integer = testCodice.Substring((testCodice.Length - 2), 2)

        ' Each part is offset before the Date is built. For example, day digits 15, month digits
        ' 09 and year digits 37 give day 12, month 4 and year 2000 + 24. A month or day that falls
        ' out of range after the offset makes the constructor throw.
        Dim dataCorrenteCalc As New Date(2000 + (anno - 13), mese - 5, giorno - 3)
        ' The code is accepted up to and including the seventh day after the derived date.
        If System.DateTime.Today.Date > DateAdd(DateInterval.Day, 7, dataCorrenteCalc) Then
            funzioni_pubbliche.msgbox("Attenzione: il codice inserito è scaduto, per generare un nuovo codice contattare l'assistenza", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim hashCodeCorrecte As Boolean = False
        Dim encriptedAccessCode As String = ""

        ' This keeps only the seven-character body, positions 4 to 10.
        testCodice = testCodice.substring(4, 7)
        ' Only body positions 1, 2 and 5 pass through AAtoInt. The others are kept as they are.
        Dim testCodice_new As String = testCodice(0) & int_alpha_converter.AAtoInt(testCodice(1)) & int_alpha_converter.AAtoInt(testCodice(2)) & testCodice(3) & testCodice(4) & int_alpha_converter.AAtoInt(testCodice(5)) & testCodice(6)
        ' When PivaText is not numeric, the body is used exactly as typed.
        If IsNumeric(PivaText.Text) = False Then
            testCodice_new = testCodice(0) + testCodice(1) + testCodice(2) + testCodice(3) + testCodice(4) + testCodice(5) + testCodice(6)
        End If
        testCodice = testCodice_new
        ' The first row whose key matches wins. Column 0 is the key, and its first four characters
        ' are interleaved with PIVA characters 0, 1 and 4. Column 1 is the encrypted access code,
        ' and "desc" is the module description sent by mail.
        Dim table As DataTable = LockPremium.dtUnlock
        Dim desc As String = String.Empty
        For Each row As DataRow In table.Rows
            Dim key As String = row(0)
            If Trim(testCodice) = key(0) + PIVA(0) + PIVA(1) + key(1) + key(2) + PIVA(4) + key(3) Then
                encriptedAccessCode = row(1)
                desc = row("desc").ToString
                hashCodeCorrecte = True
                Exit For
            End If
        Next
        If Not hashCodeCorrecte Then
            MsgBox(_warAttErr, MsgBoxStyle.Critical)
        Else
            ' This stops a module that is already registered from being written to the registry a
            ' second time.
            If verificaSeModuloAttivo(encriptedAccessCode) Then
                MsgBox(_giaattivo, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim cript As New Criptazione
            ' The stored form is PIVA(4) followed by the decrypted code, re-encrypted.
            ' verificaSeModuloAttivo builds the same string, so a later check can find it.
            Dim codModToWrite As String = cript.encryptString(PIVA(4) + cript.decryptString(encriptedAccessCode))
            ' The mail goes out before the code is stored, in both storage branches.
            sendActivationMail(NomeCliente, PIVA, desc)
            If Not LockPremium.IxneTo_USB Then
                Dim chiaveAttivazioniPremium As RegistryKey = Registry.CurrentUser.CreateSubKey("Software")
                Dim chiaveAttivazioniIxneTo As RegistryKey = chiaveAttivazioniPremium.CreateSubKey("IxneTo_Premium")
                ' The value name is the current value count, so the names run "0", "1", "2" and so
                ' on. The loop in verificaSeModuloAttivo reads them back by those indices.
                chiaveAttivazioniIxneTo.SetValue(chiaveAttivazioniIxneTo.ValueCount, cript.encryptString(PIVA(4) + cript.decryptString(encriptedAccessCode)))
            Else ' SCRIVO SULLA CHIAVETTA
                ' The TextBox is only a string buffer. Existing lines are re-read with CRLF
                ' endings and the file is rewritten with the new code appended. The new code has
                ' no line ending until the next activation re-reads it.
                Dim bh As New TextBox
                If File.Exists(Application.StartupPath + "\add-on.ns") Then
                    Dim strFile = New StreamReader(Application.StartupPath + "\add-on.ns")
                    Do While strFile.EndOfStream = False
                        bh.Text = bh.Text + strFile.ReadLine + vbCrLf
                    Loop
                    strFile.Close()
                End If
                Dim fs As New StreamWriter(Application.StartupPath + "\add-on.ns")
                fs.Write(bh.Text + codModToWrite)
                fs.Close()
            End If
            ' For this code, the Speciali category and its three Super treatments are created only
            ' when no category is already marked Super, so repeating the activation adds no
            ' duplicates. Home.fixDelSpecialTratt later keeps Super treatments undeleted.
            If encriptedAccessCode = "lEKABCcEfGFqRyVtd9ey2Q==" Then
                Dim cat As DataTable
                cat = New CategoriaTrattamento().DTwithSuperField("")
                Dim f As Boolean = False
                For Each c As DataRow In cat.Rows
                    If c("Super") = True Then
                        f = True
                        Exit For
                    End If
                Next
                If f = False Then
                    Dim ct As New CategoriaTrattamento("Speciali", CentroUtente, 0)
                    ct.Add()
                    ' This has to follow ct.Add directly so that the identity read is the new
                    ' category's ID.
                    Dim idCategoriaSpeciali As Integer = RecuparaIdentity("CategoriaTrattamento")

                    Dim t1, t2, t3 As Trattamento
                    t1 = New Trattamento("Pausa pranzo", idCategoriaSpeciali, 15, 0, 1, CentroUtente, False, 0, New Macchinario With {.ID = 0}, "", "", 0)
                    t1.Super = True
                    t1.AddNewTrattamento(False)
                    t2 = New Trattamento("Ferie", idCategoriaSpeciali, 15, 0, 1, CentroUtente, False, 0, New Macchinario With {.ID = 0}, "", "", 0)
                    t2.Super = True
                    t2.AddNewTrattamento(False)
                    t3 = New Trattamento("Permesso di servizio", idCategoriaSpeciali, 60, 0, 1, CentroUtente, False, 0, New Macchinario With {.ID = 0}, "", "", 0)
                    t3.Super = True
                    t3.AddNewTrattamento(False)
                End If
            End If

            ' Each of the next codes also runs its own one-off database change besides the
            ' registration.
            If encriptedAccessCode = "DnbxXNEIk0KZp//prDyYCw==" Then
                UpdateClientiSenzaDataAtt()
            End If

            If encriptedAccessCode = "hzs8i5p9ZVPSgcqi9ceOJQ==" Then
                UpdateCheckIncNoApp()
            End If

            If encriptedAccessCode = "R/8StbgNyDFbQ5rxOogErQ==" Then
                UpdateNotifyService(New SqlCeConnection(Conn.ConnectionString), True)
            End If

            If encriptedAccessCode = "OgwcW64XZGeaVW2XZBaYfsxQ0VnYtdF+" Then
                Dim sql As New SQLQuery
                sql.EseguiNonQuery("Update Impostazioni SET AllowMultiApp='True'")
            End If

            ' Every code except one offers another activation. Answering No sets addonactivated
            ' and restarts the application. The remaining code shows a message and exits without
            ' restarting.
            If Not encriptedAccessCode = "xxpqsV5+Gwz0acPu7OR8FQ==" Then
                Dim ra = funzioni_pubbliche.msgbox(_anotherCod, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                If ra = MsgBoxResult.Yes Then
                    CodiceModuloText.Text = ""
                Else
                    LockPremium.addonactivated = True
                    Application.Restart()
                End If
            Else 'è stato inserito il codice x master
                MsgBox(My.Resources.impostazioni_28, MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Application.Exit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any value under HKCU\Software\IxneTo_Premium equals the stored form of the
    ''' code. A missing key or an empty key gives False. Only the registry is searched, not
    ''' add-on.ns.
    ''' </summary>
    Function verificaSeModuloAttivo(ByVal codicemodulo As String) As Boolean
        Dim cript As New Criptazione
        Dim check As String = cript.encryptString(PIVA(4) + cript.decryptString(codicemodulo))

        'Controllo del modulo IxneTo_Premium
        Dim hk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software")
        hk = hk.OpenSubKey("IxneTo_Premium")
        If IsNothing(hk) Then
            Return False
        Else
            If hk.ValueCount = 0 Then Return False
            For i As Integer = 0 To hk.ValueCount - 1

                ' The integer index becomes the value name "0", "1" and so on, matching how the
                ' names are written during activation.
                Dim codmod As String = hk.GetValue(i)
                If codmod = check Then Return True
            Next
            Return False
        End If
    End Function

    ''' <summary>
    ''' The argument is compared without transformation, so the caller has to pass the already
    ''' encrypted stored form.
    ''' </summary>
    Function verificaSeModuloAttivoCriptato(ByVal codicemodulo As String) As Boolean
        Dim cript As New Criptazione
        Dim check As String = (codicemodulo)

        'Controllo del modulo IxneTo_Premium
        Dim hk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software")
        hk = hk.OpenSubKey("IxneTo_Premium")
        If IsNothing(hk) Then
            Return False
        Else
            If hk.ValueCount = 0 Then Return False
            For i As Integer = 0 To hk.ValueCount - 1

                Dim codmod As String = hk.GetValue(i)
                If codmod = check Then Return True
            Next
            Return False
        End If
    End Function

    Private Sub TestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButton.Click
        If Not IsConnectionAvailable() Then
            MsgBox(My.Resources.impostazioni_29, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' MailText serves as both the sender address and the login user.
        If _WebS.CheckSMTP(MailText.Text, SMTPText.Text, SMTPPortText.Text, SSLAttivoRadio.Checked, MailText.Text, MailPassText.Text) Then
            MsgBox(My.Resources.impostazioni_30, MsgBoxStyle.Information)
        Else
            MsgBox(My.Resources.impostazioni_31, MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub UpdateClientiSenzaDataAtt()
        ' Only customers of the logged-in centre with no insertion date are changed, so running
        ' this again touches nothing new.
        Dim cmd As New SqlCeCommand("UPDATE Cliente SET DataInserimento = GETDATE() WHERE DataInserimento IS NULL and idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            ' The connection is closed only if Open succeeded. A failed Open goes to Catch, and
            ' there is nothing to close.
            If cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

    Private Sub UpdateCheckIncNoApp()
        ' Sets Check4Imp only for the logged-in centre's settings row.
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET Check4Imp='True' where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

    Private Sub BackupCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupCheck.CheckedChanged
        ' Without either backup module, the path radios keep their state whatever the checkbox
        ' says.
        If LockPremium.Backup_USB Or LockPremium.moduloBackupCloud Then
            BackPathDefaultRadio.Enabled = BackupCheck.Checked
            BackCustomPathRadio.Enabled = BackupCheck.Checked
        End If
    End Sub

    Private Sub BrosweButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrosweButton.Click
        Dim folderDialog As New FolderBrowserDialog
        If folderDialog.ShowDialog() = DialogResult.OK Then
            BackupDirText.Text = folderDialog.SelectedPath
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPathDefaultRadio.CheckedChanged
        ' This reads the custom radio, so the path box and the browse button are usable only when
        ' the custom path is chosen.
        BackupDirText.Enabled = BackCustomPathRadio.Checked
        BrosweButton.Enabled = BackCustomPathRadio.Checked
    End Sub

    Private Sub SMPTPText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SMTPPortText.KeyPress
        ' Only digits and backspace (character 8) reach the port box. Every other key is marked
        ' handled and dropped.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub ControlloCreditoResiduo()
        nMailLabel.Text = My.Resources.impostazioni_32 & " " & New LogInvii().ReturnN("Email")
        NSMSLabel.Text = My.Resources.impostazioni_33 & " " & New LogInvii().ReturnN("SMS")

        ' The mail status turns green only when all four settings are non-empty. Otherwise the
        ' label is left as it was.
        If MailComp <> "" And PassComp <> "" And SMTPPortComp <> "" And SMTPServerComp <> "" Then
            StatoMailLabel.Text = My.Resources.impostazioni_34
            StatoMailLabel.ForeColor = System.Drawing.Color.Green
        End If

        ' An active Android gateway ends the method here, so the Skebby account and its credit are
        ' not queried.
        If LockPremium.moduloSmsGateway Then
            If smsGatewayActive Then
                StatoSMSLabel.Text = "Servizio Gateway SMS Android attivo!"
                StatoSMSLabel.ForeColor = System.Drawing.Color.Green
                Exit Sub
            End If
        End If

        If IsConnectionAvailable() Then
            If PIVA <> "" Then
                ' Credentials are looked up by PIVA through the web service, which is why the
                ' connection and PIVA checks come first.
                Dim credenzialiSMS As DataTable = _WebS.LeggiAccountSkebby(PIVA).Tables(0)
                If credenzialiSMS.Rows.Count > 0 Then
                    If Not IsDBNull(credenzialiSMS.Rows(0)("username")) And Not IsDBNull(credenzialiSMS.Rows(0)("password")) Then
                        StatoSMSLabel.Text = My.Resources.impostazioni_34
                        StatoSMSLabel.ForeColor = System.Drawing.Color.Green
                        Dim c = SkebbySend.skebbyGatewayGetCredit(credenzialiSMS.Rows(0)("username"), credenzialiSMS.Rows(0)("password"), "")
                        ' Credit lines are appended only when the service reports success. A
                        ' failure keeps just the green status text.
                        If c("status") = "success" Then
                            StatoSMSLabel.Text &= vbCrLf & c("classic_sms") & " " & My.Resources.impostazioni_35
                            StatoSMSLabel.Text &= vbCrLf & c("basic_sms") & " " & My.Resources.impostazioni_36
                        End If
                    Else
                        ' Failure messages are appended to the label's existing text rather than
                        ' replacing it.
                        StatoSMSLabel.Text += " " + My.Resources.impostazioni_37
                    End If
                Else
                    StatoSMSLabel.Text += " " + My.Resources.impostazioni_37
                End If
            Else
                StatoSMSLabel.Text += " " + My.Resources.impostazioni_38
            End If
        Else
            StatoSMSLabel.Text += " " + My.Resources.impostazioni_39
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' This runs on RadioButton1's change but reads RadioButton2, so the server settings are
        ' enabled only when RadioButton2 is selected.
        ServerGroupBox.Enabled = RadioButton2.Checked
    End Sub

    Private Sub TestServerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestServerButton.Click
        If TestServerSQL() Then
            MsgBox(My.Resources.impostazioni_40, MsgBoxStyle.Information)
        Else
            MsgBox(My.Resources.impostazioni_41, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Function TestServerSQL() As Boolean
        Dim db As New SqlClient.SqlConnection
        ' The data source is the address and the instance name joined by a backslash.
        db.ConnectionString = "Initial catalog=" + DatabaseText.Text + ";Data Source=" + IpText.Text + "\" + IstanceText.Text + ";User Id=" + UsernameText.Text + ";Password=" + PasswordText.Text + ";Connection Lifetime=100"
        Try
            db.Open()
            db.Close()
            Return True
        Catch ex As Exception
            ' Any failure to open, including bad credentials or an unreachable host, reports False
            ' without detail.
            Return False
        End Try
    End Function

    Private Sub rivLoginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rivLoginButton.Click
        ' String.Compare with ignoreCase False is case-sensitive, because Option Compare Text
        ' affects only the = operator.
        If String.Compare(rivPswLoginText.Text, _rivPsw, False) = 0 Then
            rivPassPanel.Visible = False
            ' After unlocking, Enter triggers Button1.
            Me.AcceptButton = Button1
        Else
            funzioni_pubbliche.MsgBox("Password errata!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub GatewayRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GatewayRadio.CheckedChanged
        GroupBoxGateway.Enabled = GatewayRadio.Checked
    End Sub

    Private Sub CellulareAziendaleRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CellulareAziendaleRadio.CheckedChanged
        CellAziendaleGroupBox.Enabled = CellulareAziendaleRadio.Checked
    End Sub

    Private Sub UlterioriInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UlterioriInfoButton.Click
        infoGateway.Show()
    End Sub

    Private Sub testSMSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles testSMSButton.Click
        If Trim(IpGatewayText.Text) = "" Then
            funzioni_pubbliche.MsgBox(My.Resources.impostazioni_42, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim numero As String = InputBox(My.Resources.impostazioni_43, My.Resources.impostazioni_44)
        If Trim(numero) = "" Then Exit Sub

        Cursor = Cursors.WaitCursor
        Try
            If ipRadioButton.Checked Then
                If SMSGatewayModule.CheckGatewayIsActive(IpGatewayText.Text) Then
                    SMSGatewayModule.SendSMS(My.Resources.impostazioni_45, Trim(numero), IpGatewayText.Text)
                    LogInviiTxt.Write("Test invio con IP " + IpGatewayText.Text + " risucito")
                    funzioni_pubbliche.MsgBox(My.Resources.impostazioni_46, MsgBoxStyle.Information)
                Else
                    LogInviiTxt.Write("Test invio con IP " + IpGatewayText.Text + " NON risucito")
                    funzioni_pubbliche.MsgBox(My.Resources.impostazioni_47, MsgBoxStyle.Exclamation)
                End If
            ElseIf macRadioButton.Checked Then
                ' MAC mode resolves the address with the same returnIP call that
                ' macAddBackgroundWorker uses in Home.
                Dim ip = MacAddressResolution.MacAddressResolution.returnIP(IpGatewayText.Text)
                If ip = String.Empty Then
                    funzioni_pubbliche.MsgBox("MAC Address non trovato!", MsgBoxStyle.Exclamation)
                    LogInviiTxt.Write("Test risoluzione MAC " + IpGatewayText.Text + " NON risucito")
                    ' Exit Sub inside Try still runs Finally, so the cursor is restored.
                    Exit Sub
                End If
                If SMSGatewayModule.CheckGatewayIsActive(ip) Then
                    SMSGatewayModule.SendSMS(My.Resources.impostazioni_45, Trim(numero), ip)
                    LogInviiTxt.Write("Test invio con MAC " + IpGatewayText.Text + " risucito")
                    funzioni_pubbliche.MsgBox(My.Resources.impostazioni_46, MsgBoxStyle.Information)
                Else
                    funzioni_pubbliche.MsgBox(My.Resources.impostazioni_47, MsgBoxStyle.Exclamation)
                    LogInviiTxt.Write("Test invio con MAC " + IpGatewayText.Text + " NON risucito")
                End If

            End If
        Catch ex As Exception
            ' Errors are reported with a fixed context label, and the cursor reset below still
            ' runs.
            Stack.CatchError(ex, Nothing, "Test SMS impostazioni")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
