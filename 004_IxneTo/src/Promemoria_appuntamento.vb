Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' Settings of the automatic appointment reminders (the ones Home sends through
''' InvioSMSReminder.InviaSMSReminder) and manual sending to chosen clients through
''' InviaSMSReminderManualMode.
''' </summary>
Public Class Promemoria_appuntamento

    ''' <summary>
    ''' Stored as its number in Impostazioni.tipoInvioPromemoria; a NULL column means continuo.
    ''' </summary>
    Public Enum TipoPromemoria
        continuo = 0
        fasciaOraria = 1
    End Enum

    Private Sub Promemoria_appuntamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AttivoCheckBox.Checked = RemAppAct
        TextBox1.Text = RemAppText
        OreUpDown.Value = Math.Max(OreUpDown.Minimum, Math.Min(OreUpDown.Maximum, RemAppOre))
        fasciaRadio.Checked = (_tipoInvioPromemoria = TipoPromemoria.fasciaOraria)
        continuoRadio.Checked = Not fasciaRadio.Checked
        fasciaRadio_CheckedChanged(Nothing, Nothing)
        DalleUpDown.Value = Math.Max(0, Math.Min(23, _promemoriaDalle))
        AlleUpDown.Value = Math.Max(0, Math.Min(23, _promemoriaAlle))
        ' The list starts on Monday, as _giorniAbilitatiPromemoriaApp does.
        For i As Integer = 0 To 6
            GiorniList.SetItemChecked(i, IsNothing(_giorniAbilitatiPromemoriaApp) OrElse _giorniAbilitatiPromemoriaApp(i).Abilitato)
        Next
        venerdiCheckBox.Checked = _venerdì2Check
        ' Setting the day loads its clients through the ValueChanged handler.
        DateTimePicker1.Value = Today.AddDays(1)
    End Sub

    Private Sub fasciaRadio_CheckedChanged(sender As Object, e As EventArgs) Handles fasciaRadio.CheckedChanged
        DalleUpDown.Enabled = fasciaRadio.Checked
        AlleUpDown.Enabled = fasciaRadio.Checked
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Label4.Text = TextBox1.TextLength & "/1500"
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        If fasciaRadio.Checked AndAlso DalleUpDown.Value > AlleUpDown.Value Then
            funzioni_pubbliche.MsgBox("Attenzione: fascia oraria non valida", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Salva()
        funzioni_pubbliche.MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
        ' The automatic reminders start at Home's Shown only when they are active: switching them
        ' on here starts them at once.
        If RemAppAct AndAlso VerificaFormAperto("Home") Then Home.ModuloReminderApp()
    End Sub

    ''' <summary>
    ''' Writes the reminder columns of the current centre and reloads the settings, so the automatic
    ''' reminders use the new values from their next run.
    ''' </summary>
    Friend Sub Salva()
        Dim giorni(6) As PromemoriaAppuntamenti.GiornoDellaSettimana
        For i As Integer = 0 To 6
            ' Index 0 is Monday and index 6 Sunday (DayOfWeek 0).
            giorni(i) = New PromemoriaAppuntamenti.GiornoDellaSettimana(CType((i + 1) Mod 7, DayOfWeek), GiorniList.GetItemChecked(i))
        Next
        Dim tipo As TipoPromemoria = If(fasciaRadio.Checked, TipoPromemoria.fasciaOraria, TipoPromemoria.continuo)
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET RemAppAct=@act, RemAppText=@testo, RemAppOre=@ore, tipoInvioPromemoria=@tipo, promemoriaDalle=@dalle, promemoriaAlle=@alle, dayAbilitatiPromemoriaApp=@giorni, venerdì2Check=@ven where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@act", AttivoCheckBox.Checked)
            .AddWithValue("@testo", TextBox1.Text)
            .AddWithValue("@ore", CInt(OreUpDown.Value))
            .AddWithValue("@tipo", CInt(tipo))
            .AddWithValue("@dalle", CInt(DalleUpDown.Value))
            .AddWithValue("@alle", CInt(AlleUpDown.Value))
            .AddWithValue("@giorni", Newtonsoft.Json.JsonConvert.SerializeObject(giorni))
            .AddWithValue("@ven", venerdiCheckBox.Checked)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(cmd)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the clients with an appointment on the chosen day.
    ''' </summary>
    Friend Sub CaricaClienti() Handles DateTimePicker1.ValueChanged
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim dt As DataTable = dtPublic._dtClientiPublic.Clone
        For Each r As DataRow In Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "").Rows
            If IsDBNull(r("Cliente")) OrElse dt.Select("ID=" & r("Cliente")).Length > 0 Then Continue For
            Dim drc() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & r("Cliente"))
            If drc.Length > 0 Then dt.ImportRow(drc(0))
        Next
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = dt
        DataGridView1.Columns.Insert(0, New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = "", .FillWeight = 20})
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.Visible = {"Check", "Nome", "Cognome", "Telefono", "Email"}.Contains(c.Name)
            c.ReadOnly = c.Name <> "Check"
        Next
    End Sub

    Private Sub InviaButton_Click(sender As Object, e As EventArgs) Handles InviaButton.Click
        Dim dsCl As DataTable = CType(DataGridView1.DataSource, DataTable).Clone
        DataGridView1.EndEdit()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("Check").Value = True Then dsCl.ImportRow(CType(row.DataBoundItem, DataRowView).Row)
        Next
        If dsCl.Rows.Count = 0 Then
            funzioni_pubbliche.MsgBox("Selezionare almeno un cliente!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' With the future appointments included, every appointment of the centre is handed over:
        ' the manual mode itself skips the ones already started.
        Dim dsApp As DataTable
        If futuriCheckBox.Checked Then
            dsApp = New Appuntamento().AppuntamentiDT("")
        Else
            dsApp = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")
        End If
        Cursor = Cursors.WaitCursor
        InviaSMSReminderManualMode(dsCl, futuriCheckBox.Checked, dsApp)
        Cursor = Cursors.Default
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
