Option Compare Text
''' <summary>
''' Sends a coupon to the chosen clients, each by their own channel (1 SMS, 2 e-mail, 3 or none:
''' the centre's default), with the text and subject set in GestioneCoupon. Every send is logged as
''' a coupon send.
''' </summary>
Public Class InvioCoupon

    Private Sub InvioCoupon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo lists the coupons, and Invia treats index 0 as no coupon chosen.
        CaricaInComboBox.CaricaCouponInComboBox(CouponCombo, False, True, False)
        CaricaClienti()
    End Sub

    ''' <summary>
    ''' Lists the clients not deleted whose surname or name starts with the search text.
    ''' </summary>
    Friend Sub CaricaClienti() Handles CercaText.TextChanged
        ' The client table is loaded once and shared through dtPublic by other forms, deleted
        ' clients included; the DEL filter below drops those rows here.
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        ' Doubling the quote keeps the search text literal inside the filter expression, e.g.
        ' D'Amico becomes D''Amico.
        Dim cerca As String = CercaText.Text.Trim.Replace("'", "''")
        Dim filtro As String = "DEL='False'"
        ' Prefix match on either field: "Ros" finds Cognome "Rossi" or Nome "Rosa"; an empty
        ' search keeps every client not deleted.
        If cerca <> "" Then filtro &= " AND (Cognome LIKE '" & cerca & "%' OR Nome LIKE '" & cerca & "%')"
        ' Clone copies the schema only, and ImportRow adds copies, so binding and ticking never
        ' alter the shared table.
        Dim dt As DataTable = dtPublic._dtClientiPublic.Clone
        For Each r As DataRow In dtPublic._dtClientiPublic.Select(filtro, "Cognome, Nome")
            dt.ImportRow(r)
        Next
        ' Clearing and re-inserting the unbound Check column on every keystroke discards the ticks
        ' made before the search changed.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = dt
        DataGridView1.Columns.Insert(0, New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = "", .FillWeight = 20})
        For Each c As DataGridViewColumn In DataGridView1.Columns
            ' Every other column stays bound but hidden, and only Check can be edited.
            c.Visible = {"Check", "Cognome", "Nome", "Telefono", "Email"}.Contains(c.Name)
            c.ReadOnly = c.Name <> "Check"
        Next
    End Sub

    Private Sub TuttiCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TuttiCheckBox.CheckedChanged
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Only the rows listed by the current search are ticked or unticked.
            row.Cells("Check").Value = TuttiCheckBox.Checked
        Next
    End Sub

    Private Shared Function MetodoInvio(r As DataRow) As Integer
        ' A client with 3 or no value follows the centre default: with InvioDefault 2, such a
        ' client is sent an e-mail.
        If IsDBNull(r("InvioDefault")) OrElse r("InvioDefault") = 3 Then Return InvioDefault
        Return r("InvioDefault")
    End Function

    ''' <summary>
    ''' Sends the coupon of CouponCombo to the ticked clients and returns how many got it, or -1
    ''' when nothing could be sent.
    ''' </summary>
    Friend Function Invia() As Integer
        ' -1 tells InviaButton_Click a warning was already shown, so no count message follows.
        If CouponCombo.SelectedIndex <= 0 Then
            funzioni_pubbliche.MsgBox("Selezionare il coupon da inviare!", MsgBoxStyle.Exclamation)
            Return -1
        End If
        ' Commits a tick still being edited in the current cell; without it the last box clicked
        ' could read as its old value.
        DataGridView1.EndEdit()
        Dim scelti As New List(Of DataRow)
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' An untouched cell holds no value and does not compare as True, so only boxes
            ' actually ticked are taken.
            If row.Cells("Check").Value = True Then scelti.Add(CType(row.DataBoundItem, DataRowView).Row)
        Next
        If scelti.Count = 0 Then
            funzioni_pubbliche.MsgBox("Selezionare almeno un cliente!", MsgBoxStyle.Exclamation)
            Return -1
        End If
        ' The channel is resolved per client before counting, so clients on the default channel
        ' fall into the count of that channel.
        Dim nMail As Integer = scelti.Where(Function(r) MetodoInvio(r) = 2).Count
        ' One e-mail recipient with any of the four mail settings empty stops the whole send, SMS
        ' clients included.
        If nMail > 0 AndAlso (MailComp = "" Or PassComp = "" Or SMTPPortComp = "" Or SMTPServerComp = "") Then
            funzioni_pubbliche.MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
            Return -1
        End If
        Dim nSms As Integer = scelti.Where(Function(r) MetodoInvio(r) = 1).Count
        ' The gateway is asked about the number of SMS before anything is sent; False aborts every
        ' send.
        If nSms > 0 AndAlso GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(nSms) = False Then Return -1

        Dim c As New Coupon(CInt(CouponCombo.SelectedValue))
        ' The coupon's code, discount and, when it has one, its period follow the text.
        Dim testo As String = couponText & vbNewLine & "Codice coupon: " & c.Codice & " - Sconto: " & c.sconto & "%"
        ' A coupon that is always valid gets no period; otherwise e.g. "- Valido dal 01/03 al
        ' 31/03" in the short date form of the current culture.
        If Not c.SempreValido Then testo &= " - Valido dal " & CDate(c.dal).ToShortDateString & " al " & CDate(c.al).ToShortDateString
        Dim inviati As Integer = 0
        For Each r As DataRow In scelti
            ' The placeholders are filled per client; the shared text keeps them for the next one.
            Dim mex As String = testo.Replace("[Nome]", r("Nome")).Replace("[Cognome]", r("Cognome")).Replace("[Nome centro]", NomeCliente)
            Select Case MetodoInvio(r)
                Case 1
                    ' A client without a phone is skipped without a message and is not counted.
                    If r("Telefono") = "" Then Continue For
                    ' A send that returns False is neither logged nor counted, and no error is
                    ' reported.
                    If GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(mex, r("Telefono")) Then
                        Dim l As New LogInvii(Today.Date, r("ID"), "SMS", LogInvii.ModuloLogInvii.coupon, r("Telefono")) : l.Add()
                        inviati += 1
                    End If
                Case 2
                    If r("Email") = "" Then Continue For
                    Try
                        ' Only [Nome centro] is replaced in the subject; the client's names are
                        ' not.
                        _WebS.InviaMail(MailComp, r("Email"), couponOgg.Replace("[Nome centro]", NomeCliente), mex, SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)
                        Dim l As New LogInvii(Today.Date, r("ID"), "Email", LogInvii.ModuloLogInvii.coupon, r("Email")) : l.Add()
                        inviati += 1
                    Catch ex As Exception
                        ' A failed mail is written to the send log and reported, then the loop
                        ' goes on with the next client.
                        GatewaySMS.LogInviiTxt.Write("Invio MAIL coupon NON riuscito: " & ex.Message)
                        Stack.CatchError(ex, Nothing, "")
                    End Try
            End Select
        Next
        ' E.g. five ticked: one e-mail client with no address and one SMS refused by the gateway
        ' give 3.
        Return inviati
    End Function

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        Cursor = Cursors.WaitCursor
        Dim n As Integer = Invia()
        Cursor = Cursors.Default
        ' At -1 the warning has already been shown, so the count is left out.
        If n >= 0 Then funzioni_pubbliche.MsgBox("Coupon inviato a " & n & " clienti.", MsgBoxStyle.Information)
    End Sub

    Private Sub GestioneButton_Click(sender As Object, e As EventArgs) Handles GestioneButton.Click
        ' GestioneCoupon sets the text and subject that Invia reads.
        ApriForm(GestioneCoupon, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
