Option Compare Text
''' <summary>
''' SMS or e-mail campaigns to chosen clients, with the text, subject and attachment set in
''' MarketingSetting. Besides all clients, the extra filters pick the dormant clients and those who
''' spent little (RecuperoDormienti).
''' </summary>
Public Class Marketing

    Private Sub Marketing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three extra filters need the premium module; tuttiRadio is ticked first so the
        ' opening search lists all clients.
        mesiRadio.Enabled = LockPremium.moduloFiltriAggiuntivi
        anniRadio.Enabled = LockPremium.moduloFiltriAggiuntivi
        spesaRadio.Enabled = LockPremium.moduloFiltriAggiuntivi
        tuttiRadio.Checked = True
        smsRadio.Checked = True
        Cerca()
    End Sub

    Friend Sub Cerca() Handles CercaButton.Click
        Dim dt As DataTable
        If mesiRadio.Checked Then
            ' Only the value of the filter chosen is passed; the other counters are ignored.
            dt = RecuperoClientiDormineti.RecuperoDormienti.chiNonPrenotaDaSeiMesi(CInt(MesiUpDown.Value))
        ElseIf anniRadio.Checked Then
            dt = RecuperoClientiDormineti.RecuperoDormienti.chiNonPrenotaDaUnAnno(CInt(AnniUpDown.Value))
        ElseIf spesaRadio.Checked Then
            dt = RecuperoClientiDormineti.RecuperoDormienti.ChiHaSpesoPoco(CorrenteUpDown.Value, PrecedenteUpDown.Value)
        Else
            ' Same shared client table as the other forms, loaded once with deleted clients, which
            ' the DEL filter then leaves out.
            If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            dt = dtPublic._dtClientiPublic.Clone
            For Each r As DataRow In dtPublic._dtClientiPublic.Select("DEL='False'", "Cognome, Nome")
                dt.ImportRow(r)
            Next
        End If
        ' The grid is rebuilt on every search, so the ticks of the previous list are lost.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = dt
        DataGridView1.Columns.Insert(0, New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = "", .FillWeight = 20})
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.Visible = {"Check", "Cognome", "Nome", "Telefono", "Email"}.Contains(c.Name)
            c.ReadOnly = c.Name <> "Check"
            ' A hidden column keeps no share of the fill width.
            If Not c.Visible Then c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next
        ' Resets the select-all box to match the new list, whose boxes all start unticked.
        TuttiCheckBox.Checked = False
    End Sub

    Private Sub TuttiCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TuttiCheckBox.CheckedChanged
        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("Check").Value = TuttiCheckBox.Checked
        Next
    End Sub

    ''' <summary>
    ''' Sends the campaign to the ticked clients that have a phone (SMS) or an address (e-mail) and
    ''' returns how many got it, or -1 when nothing could be sent.
    ''' </summary>
    Friend Function Invia() As Integer
        DataGridView1.EndEdit()
        ' The chosen channel decides which field a client must have, which field is sent to and
        ' which value is logged.
        Dim campo As String = If(smsRadio.Checked, "Telefono", "Email")
        Dim scelti As New List(Of DataRow)
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim r As DataRow = CType(row.DataBoundItem, DataRowView).Row
            ' Clients ticked but lacking the field are dropped here, so universalCheck is asked
            ' only about SMS that will be attempted.
            If row.Cells("Check").Value = True AndAlso r(campo) <> "" Then scelti.Add(r)
        Next
        If scelti.Count = 0 Then
            funzioni_pubbliche.MsgBox("Selezionare almeno un cliente con " & If(smsRadio.Checked, "telefono", "email") & "!", MsgBoxStyle.Exclamation)
            Return -1
        End If
        If smsRadio.Checked Then
            If GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(scelti.Count) = False Then Return -1
        ElseIf MailComp = "" Or PassComp = "" Or SMTPPortComp = "" Or SMTPServerComp = "" Then
            funzioni_pubbliche.MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
            Return -1
        End If
        Dim inviati As Integer = 0
        For Each r As DataRow In scelti
            ' Placeholders are filled per client from the text set in MarketingSetting.
            Dim testo As String = TestoMarketing.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", NomeCliente)
            Try
                If smsRadio.Checked Then
                    ' A refused SMS skips both the log and the count, without an error.
                    If Not GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(testo, r("Telefono")) Then Continue For
                Else
                    Dim m As New EmailCustomer With {
                        .MailMittente = MailComp,
                        .PassMittente = PassComp,
                        .MailDestinatario = r("Email"),
                        .OggettoMail = OggettoMailMarketing.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", NomeCliente),
                        .TestoMail = testo.Replace(vbCrLf, "<br>"),
                        .FileAllegato = _allMarketing,
                        .SmtpPort = SMTPPortComp,
                        .SmtpServer = SMTPServerComp,
                        .SmtpUseSSL = SSLComp}
                    ' An exception from the send goes to the catch below: the client is neither
                    ' logged nor counted, and the loop continues.
                    m.InviaMail()
                End If
                ' Reached only after a send that did not fail; the log keeps the phone or address
                ' actually used.
                Dim l As New LogInvii(Today.Date, r("ID"), If(smsRadio.Checked, "SMS", "Email"), LogInvii.ModuloLogInvii.Marketing, r(campo)) : l.Add()
                inviati += 1
            Catch ex As Exception
                GatewaySMS.LogInviiTxt.Write("Invio marketing NON riuscito: " & ex.Message)
                Stack.CatchError(ex, Nothing, "INVIO MARKETING")
            End Try
        Next
        ' E.g. six ticked, two without an address and one mail failing give 3.
        Return inviati
    End Function

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        Cursor = Cursors.WaitCursor
        Dim n As Integer = Invia()
        Cursor = Cursors.Default
        ' At -1 a warning has already been shown, so no count follows.
        If n >= 0 Then funzioni_pubbliche.MsgBox("Messaggio inviato a " & n & " clienti.", MsgBoxStyle.Information)
    End Sub

    Private Sub ImpostazioniButton_Click(sender As Object, e As EventArgs) Handles ImpostazioniButton.Click
        ' The values set in the dialog are read by Invia when sending; Using disposes the form
        ' once it closes.
        Using frm As New MarketingSetting
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
