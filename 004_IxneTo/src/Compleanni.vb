Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' Settings of the birthday greetings that InvioSMSCompleanni sends by itself, and the list of the
''' clients whose birthday falls on a chosen day.
''' </summary>
Public Class Compleanni

    Private Sub Compleanni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ServizioCheckBox.Checked = ServizioCompleanni
        smsRadio.Checked = (InvioDefault = 1)
        mailRadio.Checked = (InvioDefault = 2)
        promemoriaRadio.Checked = (InvioDefault = 3)
        GiorniUpDown.Value = Math.Max(0, Math.Min(GiorniUpDown.Maximum, _giorniprimacomplex))
        GiorniUpDown.Enabled = promemoriaRadio.Checked
        OggettoText.Text = oggettoCompleanni
        TextBox1.Text = MessaggioDefault
        oggiLabel.Visible = New Cliente().VerificaCompleanniGiornalieri()
        ImpostaGiorno()
    End Sub

    ''' <summary>
    ''' Shows the day the automatic greetings look at: today, or in reminder mode the day that many
    ''' days ahead.
    ''' </summary>
    Private Sub ImpostaGiorno()
        Dim giorno As Date = Today.Date
        If InvioDefault = 3 AndAlso _giorniprimacomplex > 0 Then giorno = DateAdd(DateInterval.Day, _giorniprimacomplex, Today.Date)
        If DateTimePicker1.Value.Date = giorno Then CaricaCompleanni() Else DateTimePicker1.Value = giorno
    End Sub

    Friend Sub CaricaCompleanni() Handles DateTimePicker1.ValueChanged
        DataGridView1.DataSource = New Cliente().RestituisciMailCompleanni(DateTimePicker1.Value.Date)
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.Visible = {"Nome", "Cognome", "Telefono", "Email"}.Contains(c.Name)
        Next
    End Sub

    Private Sub promemoriaRadio_CheckedChanged(sender As Object, e As EventArgs) Handles promemoriaRadio.CheckedChanged
        GiorniUpDown.Enabled = promemoriaRadio.Checked
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Label4.Text = TextBox1.TextLength & "/1500"
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        Salva()
        funzioni_pubbliche.MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Writes the birthday columns of the current centre, reloads the settings and shows the day
    ''' the greetings now look at. InvioDefault is also the general channel of the other senders.
    ''' </summary>
    Friend Sub Salva()
        Dim invio As Integer = If(mailRadio.Checked, 2, If(promemoriaRadio.Checked, 3, 1))
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET ServizioComp=@serv, InvioDefault=@invio, MessaggioDefault=@mex, oggCompleanno=@ogg, giorniPrimaComplex=@giorni where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@serv", ServizioCheckBox.Checked)
            .AddWithValue("@invio", invio)
            .AddWithValue("@mex", TextBox1.Text)
            .AddWithValue("@ogg", OggettoText.Text)
            .AddWithValue("@giorni", CInt(GiorniUpDown.Value))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(cmd)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        ImpostaGiorno()
    End Sub

    Private Sub LogButton_Click(sender As Object, e As EventArgs) Handles LogButton.Click
        Using frm As New logCompleanni
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
