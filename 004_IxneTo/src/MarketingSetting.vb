' Lets the user edit the marketing message text, mail subject and attachment path, and send a test
' mail or SMS built from them. On load the fields are filled from TestoMarketing,
' OggettoMailMarketing and _allMarketing. Saving first validates the attachment with
' CheckAllegatoMarketing, then updates the Impostazioni row of the logged-in centre and reloads
' settings through CaricaDatiImpostazioni. Both test buttons fill the [Nome], [Cognome] and [Nome
' centro] placeholders with sample values before sending. Option Compare Text makes the = and <>
' string comparisons case-insensitive, but the String.Replace calls stay case-sensitive.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.IO
Public Class MarketingSetting
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If CheckAllegatoMarketing(Me.allegatoTextBox.Text.Trim()) = False Then Exit Sub
        ' A fresh connection is built from the global connection string; the update closes it in
        ' its Finally block. The form closes even if the update failed, because errors are caught
        ' inside the update.
        AggiornaImpostazioniRiepilogo(New SqlCeConnection(Conn.ConnectionString), TextBox1.Text, TextBox2.Text, Me.allegatoTextBox.Text.Trim())
        Me.Close()
    End Sub
    Public Sub AggiornaImpostazioniRiepilogo(ByVal Conn As SqlCeConnection, ByVal _testo As String, ByVal _ogg As String, ByVal _all As String)
        Dim cmd As SqlCeCommand = _
            New SqlCeCommand("UPDATE Impostazioni SET TestoMarketing=@testo, OggMailMarketing=@marketing, allegatoMarketing=@allegatoMarketing where idCentro=@idCentro", Conn)
        With cmd.Parameters
            .AddWithValue("@testo", _testo)
            .AddWithValue("@marketing", _ogg)
            ' An empty attachment path is stored as NULL; CObj gives both branches of If the
            ' common type Object.
            .AddWithValue("@allegatoMarketing", If(_all = String.Empty, CObj(DBNull.Value), _all))
            ' Only the row whose idCentro matches the logged-in user's centre is updated.
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim dbI As dbInterface.dbInterface = New dbInterface.dbInterface()
            ' The command is handed to dbInterface rather than executed here. Settings are
            ' reloaded on a new connection, so the next opening of this form sees the saved
            ' values.
            dbI.ConvertSqlCeToInterface(cmd)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
            funzioni_pubbliche.MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any exception, including one from the reload, is reported together with the command.
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    Private Sub MarketingSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = TestoMarketing
        TextBox2.Text = OggettoMailMarketing
        allegatoTextBox.Text = _allMarketing
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' The counter only displays the length against 1500; it does not stop longer input.
        Label9.Text = TextBox1.TextLength & "/1500"
    End Sub

    Private Sub allButton_Click(sender As Object, e As EventArgs) Handles allButton.Click
        Dim openFile As OpenFileDialog = New OpenFileDialog()
        ' The dialog result is ignored; on cancel FileName stays empty, so the text box keeps its
        ' value.
        openFile.ShowDialog()
        If openFile.FileName <> String.Empty Then
            allegatoTextBox.Text = openFile.FileName
        End If
    End Sub

    Friend Function CheckAllegatoMarketing(ByVal _allPath As String) As Boolean
        ' An empty path means no attachment and is accepted. Otherwise the file must exist and be
        ' no larger than the limit.
        If _allPath <> String.Empty Then
            'verifico esistenza file
            If File.Exists(_allPath) = False Then
                MsgBox("Attenzione: il file allegato non esiste.", MsgBoxStyle.Exclamation)
                Return False
            End If
            'verifico dimensione allegato
            If FileLen(_allPath) > 6291456 Then
                MsgBox("Attenzione: il file allegato è troppo grande (Max. 6MB)!", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub mailTestButton_Click(sender As Object, e As EventArgs) Handles mailTestButton.Click
        ' All four mail settings must be non-empty; SSLComp is not checked.
        If MailComp <> "" AndAlso PassComp <> "" AndAlso SMTPPortComp <> "" AndAlso SMTPServerComp <> "" Then
            If CheckAllegatoMarketing(Me.allegatoTextBox.Text.Trim()) = False Then Exit Sub
            If IsConnectionAvailable() = False Then
                funzioni_pubbliche.MsgBox("Per inviare mail è necessaria una connessione ad internet", 48)
                Exit Sub
            End If
            ' InputBox returns an empty string on cancel, which falls through silently at the Else
            ' branch.
            Dim Destinatario As String = InputBox("Inserisci il destinatario della mail:").Trim()
            ' The only address check is that an @ is present.
            If Destinatario <> String.Empty AndAlso Destinatario.Contains("@") Then
                Try
                    Dim OggMail As String = TextBox2.Text.Replace("[Nome]", "Mario").Replace("[Cognome]", "Rossi").Replace("[Nome centro]", NomeCliente)
                    Dim Testo As String = TextBox1.Text.Replace("[Nome]", "Mario").Replace("[Cognome]", "Rossi").Replace("[Nome centro]", NomeCliente)

                    Dim _m As New EmailCustomer With {
                        .MailMittente = MailComp,
                        .PassMittente = PassComp,
                        .MailDestinatario = Destinatario,
                        .OggettoMail = OggMail,
                        .TestoMail = Testo.Replace(vbCrLf, "<br>"),
                        .FileAllegato = Me.allegatoTextBox.Text.Trim(),
                        .SmtpPort = SMTPPortComp,
                        .SmtpServer = SMTPServerComp,
                        .SmtpUseSSL = SSLComp}
                    _m.InviaMail()
                    MsgBox("Test eseguito con successo!", MsgBoxStyle.Information)
                Catch ex As Exception
                    CatchError(ex, Nothing, "TEST INVIO EMAIL MARKETING")
                End Try
            Else
                If Destinatario <> String.Empty Then
                    MsgBox("Indirizzo mail destinatario non valido!", MsgBoxStyle.Exclamation)
                End If
            End If
        Else
            funzioni_pubbliche.MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub smsTestButton_Click(sender As Object, e As EventArgs) Handles smsTestButton.Click
        Dim NumDa As String = InputBox("Inserisci il telefono del destinatario SMS:").Trim()
        If NumDa <> String.Empty AndAlso IsNumeric(NumDa) Then
            Try
                Dim Testo As String = TextBox1.Text.Replace("[Nome]", "Mario").Replace("[Cognome]", "Rossi").Replace("[Nome centro]", NomeCliente)

                ' Backslashes, slashes, dots and hyphens are stripped; for example "333.1234567"
                ' is sent as "3331234567". The gateway's Boolean result decides which message is
                ' shown.
                Dim esito As Boolean = GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(Testo, Trim(Replace(NumDa, "\", "").Replace("/", "").Replace(".", "").Replace("-", "")))
                If esito Then
                    MsgBox("Test eseguito con successo!", MsgBoxStyle.Information)
                Else
                    MsgBox("Invio SMS di test non riuscito!", MsgBoxStyle.Exclamation)
                End If
            Catch ex As Exception
                CatchError(ex, Nothing, "TEST INVIO SMS MARKETING")
            End Try
        Else
            ' An empty entry, as on cancel, closes without any message.
            If NumDa <> String.Empty Then
                MsgBox("Numero telefono destinatario non valido!", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub
End Class
