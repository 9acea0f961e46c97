Option Compare Text
''' <summary>
''' Newsletter: one e-mail, written here, to the clients with an address, sent through the web
''' service with the centre's mail settings.
''' </summary>
Public Class Newsletter

    ''' <summary>
    ''' Fills the recipient list once, when the form loads, and fills the subject from the marketing
    ''' template.
    ''' </summary>
    Private Sub Newsletter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OggettoText.Text = OggettoMailMarketing.Replace("[Nome centro]", NomeCliente)
        Dim dt As DataTable = New Cliente().RestituisciDTEmail()
        ' Clone copies only the schema, so the list starts empty and receives just the rows
        ' imported below.
        Dim lista As DataTable = dt.Clone
        ' Only rows with a non-empty Email are kept, ordered by the Cliente column.
        For Each r As DataRow In dt.Select("Email <> ''", "Cliente")
            lista.ImportRow(r)
        Next
        DataGridView1.DataSource = lista
        ' The check column is unbound, so its ticks live only in the grid and not in the table.
        DataGridView1.Columns.Insert(0, New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = "", .FillWeight = 20})
        DataGridView1.Columns("Nome").Visible = False
        For Each c As DataGridViewColumn In DataGridView1.Columns
            ' Every column except Check is read-only, so ticking a box is the only edit the user
            ' can make.
            c.ReadOnly = c.Name <> "Check"
        Next
    End Sub

    Private Sub TuttiCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TuttiCheckBox.CheckedChanged
        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("Check").Value = TuttiCheckBox.Checked
        Next
    End Sub

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        ' EndEdit commits a tick still being edited; without it, the last box clicked could be
        ' missed.
        DataGridView1.EndEdit()
        If OggettoText.Text.Trim = "" OrElse TextBox1.Text.Trim = "" Then
            funzioni_pubbliche.MsgBox("Attenzione: compilare oggetto e testo della newsletter", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MailComp = "" Or PassComp = "" Or SMTPPortComp = "" Or SMTPServerComp = "" Then
            funzioni_pubbliche.MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim inviati As Integer = 0
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A box that was never ticked holds no value, which compares as False, so that row is
            ' skipped.
            If row.Cells("Check").Value <> True Then Continue For
            Dim email As String = row.Cells("Email").Value
            Try
                ' "[Nome]" is filled per row from the hidden Nome column; the subject is sent as
                ' it stands.
                _WebS.InviaMail(MailComp, email, OggettoText.Text, TextBox1.Text.Replace("[Nome]", row.Cells("Nome").Value).Replace("[Nome centro]", NomeCliente), SMTPServerComp, SMTPPortComp, SSLComp, MailComp, PassComp)
                ' The list carries no client ID, so the send is logged without one.
                Dim l As New LogInvii(Today.Date, 0, "Email", LogInvii.ModuloLogInvii.Marketing, email) : l.info = "newsletter" : l.Add()
                ' The count rises only after both the send and the log entry succeed.
                inviati += 1
            Catch ex As Exception
                ' A failed address is logged and reported, and the loop moves on to the next row.
                GatewaySMS.LogInviiTxt.Write("Invio newsletter NON riuscito: " & ex.Message)
                Stack.CatchError(ex, Nothing, "")
            End Try
        Next
        Cursor = Cursors.Default
        funzioni_pubbliche.MsgBox("Newsletter inviata a " & inviati & " clienti.", MsgBoxStyle.Information)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
