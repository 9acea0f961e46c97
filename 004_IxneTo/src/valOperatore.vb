' Lists clients with appointments in the last 10 or 30 days and lets the user email each one a
' request to rate the treatment. Load fills the operator combo and sets the day-range radio, then
' clears dontSave so later control changes rebuild the grid through Refresh_grid. Clicking a row's
' button runs a chain of steps. It checks the settings, registers the evaluation with the web
' service and records it locally. Then it fetches the new evaluation's id, mails a link built from
' it and refreshes the grid.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports IxneTo.ModuloAccesso
Imports System.Data.Common
Imports IxneTo.ModuloImpostazioni

Public Class valOperatore
    Dim dt As DataTable
    ''' <summary>
    ''' Stays True until Load has set the radio buttons, so the CheckedChanged fired by that setup
    ''' neither stores a new day count nor rebuilds the grid early.
    ''' </summary>
    Dim dontSave As Boolean = True
    Dim ws As New CalvoDor.Service
    Const passOnline As String = "YOUR_ONLINE_SERVICE_PASSWORD"


    Private Sub valOperatore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaOperatriciInComboBox_Persone(ComboBox1)

        ' Only a stored value of exactly 10 selects the 10-day option; any other value shows the
        ' 30-day option.
        If giorniValOperatore = 10 Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        dontSave = False
        Refresh_grid()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If dontSave Then Exit Sub
        If RadioButton1.Checked Then
            AggioraGiorniValOpeartore(10)
        Else
            AggioraGiorniValOpeartore(30)
        End If
        Refresh_grid()
    End Sub

    Friend Sub Refresh_grid()
        ' The button column is created and added on every refresh, so clearing first avoids
        ' stacking duplicate button columns.
        DataGridView1.Columns.Clear()

        Dim dgvBtnColumn As New DataGridViewButtonColumn()
        dgvBtnColumn.Name = "btn"
        dgvBtnColumn.HeaderText = ""
        dgvBtnColumn.UseColumnTextForButtonValue = True
        dgvBtnColumn.Text = "Invia sondaggio"
        dgvBtnColumn.FillWeight = 60

        dt = New Appuntamento().leggiClientiConAppUltimiNGiorni(giorniValOperatore)
        ' Index 0 applies no operator filter; any later index keeps only rows whose idOp matches
        ' the selected value.
        If ComboBox1.SelectedIndex > 0 Then
            Dim dt2 As DataTable = Me.dt.Clone
            Dim rows2() As DataRow = Me.dt.Select("idOp='" & ComboBox1.SelectedValue & "'")
            For Each row In rows2
                dt2.ImportRow(row)
            Next
            dt = dt2
        End If
        ' Clone copies only the schema, so the hidden columns below exist even when no row passes
        ' the filter.
        Dim src As DataTable = dt.Clone
        ' RadioButton4 shows rows already sent (valReg filled); otherwise only the rows still
        ' waiting for a survey are shown.
        If RadioButton4.Checked Then
            For Each row As DataRow In dt.Rows
                If Not row("valReg").ToString = "" Then  ' se è valorizzato allora è stato inviato
                    src.ImportRow(row)
                End If
            Next
        Else
            For Each row As DataRow In dt.Rows
                If row("valReg").ToString = "" Then  ' se è valorizzato allora è stato inviato
                    src.ImportRow(row)
                End If
            Next
        End If

        With DataGridView1
            .DataSource = src
            .Columns.Add(dgvBtnColumn)
            .Columns("idTr").Visible = False
            .Columns("idApp").Visible = False
            .Columns("idCl").Visible = False
            .Columns("Email").Visible = False
            .Columns("Cognome").Visible = False
            .Columns("Nome").Visible = False
            .Columns("idOp").Visible = False
            .Columns("valReg").Visible = False
            .Columns("Data").FillWeight = 60
        End With
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If IsNothing(e) Then Exit Sub
        If IsNothing(e.ColumnIndex) Then Exit Sub
        ' A negative row index is a header click, which has no client data to send.
        If e.RowIndex < 0 Then Exit Sub

        If DataGridView1.Columns(e.ColumnIndex).Name = "btn" Then
            Dim ws As New CalvoDor.Service()
            If Trim(PIVA) = "" Then
                MsgBox("Partita IVA mancante!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If ((MailComp = "") Or (PassComp = "") Or (SMTPPortComp = "") Or (SMTPServerComp = "")) Then
                MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If (IsConnectionAvailable() = False) Then
                MsgBox("Per inviare mail è necessaria una connessione ad internet", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Checked again on click so a row already recorded as sent cannot trigger a second
            ' mail.
            If DataGridView1.Item("valReg", e.RowIndex).FormattedValue <> "" Then
                MsgBox("La mail risulta già inviata!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Try
                ' For example, treatment "Massaggio" with operator "Anna" gives "Massaggio con
                ' Anna:"; the mail later drops the colon.
                Dim txtTratt As String = DataGridView1.Item("Trattamento", e.RowIndex).FormattedValue & " con " & DataGridView1.Item("Operatrice", e.RowIndex).FormattedValue & ":"
                ws.ScriviValutazione(DataGridView1.Item("idCl", e.RowIndex).Value, DataGridView1.Item("idTr", e.RowIndex).Value, "0", PIVA, txtTratt, DataGridView1.Item("idOp", e.RowIndex).Value, passOnline)

                scriviRegistroValutazioneLocale(DataGridView1.Item("idApp", e.RowIndex).Value)

                ' The identity is requested right after the write, and the first cell of the first
                ' row becomes the id placed in the link.
                Dim dt As DataTable = ws.restituisciIdentityValutazoini(passOnline).Tables(0)
                Dim id As Integer = dt.Rows(0).Item(0)
                Dim link As String = "http://www.valutazioni.example/valutazione_operatore.aspx?p=" & editPiva(PIVA) & "&val=" & id
                WebService._WebS.InviaMail(MailComp, DataGridView1.Item("Email", e.RowIndex).FormattedValue, "Richiesta valutazione prestazione", htmlForEmail(txtTratt.Replace(":", ""), NomeCliente, link), SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)

                Refresh_grid()
                MsgBox("Operazione eseguita con successo!", MsgBoxStyle.Information)
            Catch ex As Exception
                ' Any failure in the remote calls, the local insert or the mail is passed to the
                ' shared error handler instead of being shown as success.
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If
    End Sub

    Function htmlForEmail(tratt As String, centro As String, link As String) As String
        Dim retVal As String 
        retVal = "<p>Gentile cliente,</p>
<p>hai effettuato il trattamento <strong>&lt;&lt;nome trattamento&gt;&gt;</strong> presso il centro <strong>&lt;&lt;nome centro&gt;&gt;</strong>. <br> Con il seguente link puoi esprimere un giudizio sul trattamento ricevuto.</p>
<a href=""LINK""><p><strong>""LINK""</strong></p></a>
<p>Cordiali saluti.</p>
<p><strong>&lt;&lt;nome centro&gt;&gt;</strong></p>"

        ' Replace substitutes every occurrence, so the centre name fills both the sentence and the
        ' signature, and the link fills both the href and the visible text.
        retVal = retVal.Replace("&lt;&lt;nome centro&gt;&gt;", centro)
        retVal = retVal.Replace("&lt;&lt;nome trattamento&gt;&gt;", tratt)
        retVal = retVal.Replace("""LINK""", link)
        Return retVal
    End Function

    Function editPiva(piva As String) As String
        Dim retVal As String = ""
        Dim glibChars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim rnd As New Random
        ' Each character of the input is followed by one random letter, so "123" can become
        ' "1xA2b3Q" minus one letter, always twice the input length, and the output differs on
        ' every call.
        For Each c As Char In piva.ToCharArray
            retVal = retVal & c
            Dim r As Integer = rnd.Next(0, glibChars.Length)
            retVal = retVal & glibChars(r)
        Next
        Return retVal
    End Function

    Private Sub scriviRegistroValutazioneLocale(id As Integer)
        Try
            ' Inserts the appointment id into the local valutazioni table; errors are logged and
            ' swallowed, so the click handler carries on to the mail step.
            Dim cmd As New SqlCeCommand("insert into valutazioni(idApp) values('" & id & "')", New SqlCeConnection(Conn.ConnectionString))
            With New dbInterface.dbInterface
                .ConvertSqlCeToInterface(cmd)
            End With
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If dontSave Then Exit Sub
        ' Rebuilding on this change lets Refresh_grid pick up the sent or unsent filter read from
        ' RadioButton4.
        Refresh_grid()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user changes, so filling the combo in Load does not
    ''' trigger a refresh.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        If dontSave Then Exit Sub
        Refresh_grid()
    End Sub
End Class
