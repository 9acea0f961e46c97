' Shows machines and matching operators in a grid, with an edit and a delete button on every row.
' Cerca runs on load and on each key release in TextBox1. It merges Macchinario.ReturnDT with the
' operator rows from Utente.RestituisciDTOpMacch whose full name contains the search text. The
' edit button opens AggiungiMacchinario preloaded with the row. The delete button confirms,
' removes the row's data according to its tipoUt, reloads the machine combos of any open treatment
' form and calls Cerca again. Option Compare Text makes the InStr name match case-insensitive.
Option Compare Text

Public Class Macchinari

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

    End Sub

    Dim oper As String = My.Resources.macchinari_01
    Dim sicuro As String = My.Resources.macchinari_02


    Private Sub setStringLang() Handles Me.Load

    End Sub

    ''' <summary>
    ''' Every keystroke re-queries both tables and rebuilds the grid from scratch.
    ''' </summary>
    Friend Sub Cerca() Handles Me.Load, TextBox1.KeyUp


        ' The two button columns are added again on each call, so the old ones must be cleared
        ' first or they would pile up.
        DataGridView1.Columns.Clear()

        Dim Column1 As New DataGridViewButtonColumn()
        Dim Column2 As New DataGridViewButtonColumn()

        'EVENTUALI INTESTAZIONI (stringa vuota = pulsante senza la scritta)
        Dim header1 = My.Resources.macchinari_03
        Dim header2 = My.Resources.macchinari_04


        'Proprieta della colonna 1
        Column1.Name = "MOD"
        Column1.FillWeight = 35
        Column1.Text = header1
        ' With an empty header and UseColumnTextForButtonValue, every button cell shows
        ' Column.Text instead of a cell value.
        Column1.HeaderText = ""
        Column1.UseColumnTextForButtonValue = True
        Column1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'Proprieta della colonna 2
        Column2.Name = "CAN"
        Column2.FillWeight = 35
        Column2.Text = header2
        Column2.HeaderText = ""
        Column2.UseColumnTextForButtonValue = True
        Column2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        Dim utente As New Utente
        Dim dtop As DataTable = utente.RestituisciDTOpMacch

        Dim macchinario As New Macchinario
        Dim dt As DataTable = macchinario.ReturnDT(TextBox1.Text)
        ' Operator rows go into a copy, so the table returned by ReturnDT is left unchanged.
        Dim dtx As DataTable = dt.Copy

        ' Se c'è la presenza degli operatori nella lista verranno caricati
        For Each row As DataRow In dtop.Rows
            ' InStr returns a 1-based position or 0. An empty search text returns 1, so every
            ' operator is listed when TextBox1 is empty.
            If InStr(row.Item("Nome") & " " & row.Item("Cognome"), TextBox1.Text) > 0 Then
                ' The values are positional, so they must follow the column order of the table
                ' from ReturnDT. tipoUt is 1 here, which sends these rows to the Else branches of
                ' the click handler.
                dtx.Rows.Add(row.Item("ID"), row.Item("Nome") & " " & row.Item("Cognome"), False, 1, 0, "Senza supporto operatore")
            End If
        Next

        DataGridView1.DataSource = dtx
        ' The button columns are added after DataSource is set, so they sit after the bound
        ' columns.
        DataGridView1.Columns.Add(Column1)
        DataGridView1.Columns.Add(Column2)

        ' These columns are only hidden, because the click handler still reads ID, tipoUt and idUt
        ' from them.
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("DEL").Visible = False
        DataGridView1.Columns("tipoUt").Visible = False
        DataGridView1.Columns("idUt").Visible = False

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick


        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then

            ' Edit and iddamod are set before the form is opened, and its controls are filled
            ' afterwards.
            AggiungiMacchinario.Edit = True
            AggiungiMacchinario.iddamod = DataGridView1("ID", e.RowIndex).Value

            ApriForm(AggiungiMacchinario, Home)

            AggiungiMacchinario.TextBox1.Text = DataGridView1("Nome", e.RowIndex).Value
            AggiungiMacchinario.GroupBox2.Enabled = False

            ' Attribuisce il tipo 
            If DataGridView1("tipoUt", e.RowIndex).Value = 2 Then
                AggiungiMacchinario.RadioButton2.Checked = True
            ElseIf DataGridView1("tipoUt", e.RowIndex).Value = 3 Then
                AggiungiMacchinario.mistoRadio.Checked = True
            Else
                AggiungiMacchinario.RadioButton1.Checked = True
            End If

            'se il comando che viene cliccato è il CANCELLA
        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then

            Dim risposta = MsgBox(sicuro, vbQuestion + vbYesNo)
            ' Any answer other than Yes leaves before anything is changed.
            If risposta <> vbYes Then Exit Sub


            If DataGridView1("tipoUt", e.RowIndex).Value = 2 Then
                'Libera utente occupato
                Dim tratt As New Trattamento
                tratt.LiberaUtenteMacchinario(DataGridView1("ID", e.RowIndex).Value, False, False)

                'Cancella macchinario ...
                Dim macc As New Macchinario
                macc.Delete(DataGridView1("ID", e.RowIndex).Value)


            ElseIf DataGridView1("tipoUt", e.RowIndex).Value = 3 Then

                'Libera utente occupato
                Dim tratt As New Trattamento
                tratt.LiberaUtenteMacchinario(DataGridView1("ID", e.RowIndex).Value, False, False)

                'Cancella macchinario ...
                Dim macc As New Macchinario
                macc.Delete(DataGridView1("ID", e.RowIndex).Value)

                'e cancella il suo supporto operatore
                Dim utente As New Utente
                utente.EliminaLogicoUtenteDB(DataGridView1("idUt", e.RowIndex).Value, False)

            Else

                'Libera utente occupato
                Dim tratt As New Trattamento
                ' Operator rows are freed with True as the second argument and removed as users by
                ' their own ID, not through Macchinario.Delete.
                tratt.LiberaUtenteMacchinario(DataGridView1("ID", e.RowIndex).Value, True, False)

                'Cancella macchinario ...
                Dim utente As New Utente
                utente.EliminaLogicoUtenteDB(DataGridView1("ID", e.RowIndex).Value, False)
            End If

            'Aggiorna la combo nel form ModificaTrattamento (se aperto)
            If VerificaFormAperto("ModificaTrattamento") Then
                ' The combos for types 1, 2 and 3 are reloaded so the deleted entry disappears
                ' from open forms.
                CaricaMacchinariInComboBox(ModificaTrattamento.SenzaSuppComboBox, 1, False, True, False)
                CaricaMacchinariInComboBox(ModificaTrattamento.ConSuppCombo, 2, False, True, False)
                CaricaMacchinariInComboBox(ModificaTrattamento.mistoComboBox, 3, False, True, False)
            End If

            'Aggiorna la combo nel form NuovoTrattamento (se aperto)
            If VerificaFormAperto("NuovoTrattamento") Then
                CaricaMacchinariInComboBox(NuovoTrattamento.SenzaSuppComboBox, 1, False, True, False)
                CaricaMacchinariInComboBox(NuovoTrattamento.ConSuppComboBox, 2, False, True, False)
                CaricaMacchinariInComboBox(NuovoTrattamento.mistoComboBox, 3, False, True, False)
            End If

            MsgBox(oper, vbOKOnly + vbInformation)

            ' Reloads the grid with the current filter so the deleted row is gone.
            Me.Cerca()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(AggiungiMacchinario, Home)
    End Sub
End Class
