' Settings form for clock-ins: on load it shows the stored delay and fills a grid with the
' logged-in centre's operators and their PINs. Clicking a grid cell changes or clears a PIN, then
' the grid is reloaded. Saving writes the delay to the Impostazioni table and reloads settings
' before closing.
Option Compare Text

Public Class ImpostazioniTimbrature

    Private Sub ImpostazioniTimbrature_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NumericUpDown1.Value = _delayTimbro
        Me.loadUtenti()
    End Sub

    Private Sub loadUtenti()
        DataGridView1.AutoGenerateColumns = False
        ' Keeps active, non-category-2 users of the centre with no Trattamento row; DISTINCT
        ' collapses duplicate rows produced by the joins.
        Dim sql = "SELECT DISTINCT Utenti.id, Utenti.Nome + ' ' + Utenti.Cognome AS Operatore, Utenti.pin " & vbCrLf &
            "      FROM Utenti " & vbCrLf &
            "      LEFT OUTER JOIN Macchinario ON Macchinario.idUt = Utenti.ID " & vbCrLf &
            "      LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID " & vbCrLf &
            "      WHERE     (Utenti.CodiceCentro = '" & UtenteLoggato.CodiceCentro & "') AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Trattamento.idUt IS NULL)  " & vbCrLf &
            "      ORDER BY Operatore"

        Dim dt = New SQLQuery().RestituisciDataTable(sql)
        DataGridView1.DataSource = dt
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        If IsNothing(e) Then Return

        ' A negative index means a header was clicked, so there is no user row.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        'cambio pin utente...
        If e.ColumnIndex = DataGridView1.Columns("Cambia").Index Then
            Dim newPin = InputBox("Inserisci il nuovo PIN di 3 cifre:", "Modifica PIN").Trim()

            ' InputBox returns an empty string on Cancel, so cancelling or a blank entry exits
            ' silently.
            If newPin = String.Empty Then Return

            ' Needs exactly three digits: "042" passes, "42" or "4a2" fail.
            If Not newPin Like "###" Then
                MsgBox("Formato PIN errato!", MsgBoxStyle.Exclamation)
            Else
                ' The PIN must be unique before it is written.
                If IxneTo.Utente.PinExist(newPin) Then
                    MsgBox("PIN già assegnato ad altro utente!", MsgBoxStyle.Exclamation)
                Else
                    IxneTo.Utente.ModificaPin(CInt(Me.DataGridView1("ID", e.RowIndex).Value), newPin)
                    MsgBox("Pin modificato con successo!", MsgBoxStyle.Information)
                    Me.loadUtenti()
                End If

            End If

        ElseIf e.ColumnIndex = DataGridView1.Columns("elimina").Index Then
            Dim res = MsgBox("Vuoi davvero rimuovere il PIN per l'operatore selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If res <> MsgBoxResult.Yes Then Return

            ' Writing an empty string removes the PIN.
            IxneTo.Utente.ModificaPin(CInt(Me.DataGridView1("ID", e.RowIndex).Value), "")
            MsgBox("Pin rimosso con successo!", MsgBoxStyle.Information)
            Me.loadUtenti()
        End If

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub saveButton_Click(sender As Object, e As EventArgs) Handles saveButton.Click
        Try
            Dim q As New SQLQuery
            q.EseguiNonQuery("update Impostazioni set delayTimbro='" & NumericUpDown1.Value & "'")
            ' Settings are reloaded through a new connection after the update.
            CaricaDatiImpostazioni(New System.Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            Me.Close()
        Catch ex As Exception
            ' On error the form stays open because Close is skipped.
            funzioni_pubbliche.MsgBox(ex.Message, MessageBoxButtons.OK)
        End Try

    End Sub
End Class
