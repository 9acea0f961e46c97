' A settings form for the summary printout. On load it copies shared values into its controls:
' header text, the paper-size switch and its dimensions, font size and print type. On confirm it
' checks the dimensions and writes everything to the Impostazioni row of the logged-in user's
' centre. It then reloads the settings and closes; cancel closes without saving.
Imports System.Data.SqlServerCe
Public Class RiepilogoAppSetting

    Private Sub RiepilogoAppSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = IntestazioneRA
        grandezzaCheck.Checked = _riepApp_papersizeEnabled
        altezzaText.Text = _riepApp_papersizeHeight
        larghezzaText.Text = _riepApp_papersizeWidth
        NumericUpDown1.Value = _riepApp_sizeFont
        ' Only Nuova_stampa selects the memo option; any other value selects the complete option.
        If _TipoStampaRiepApp = tipoStampa.Nuova_stampa Then
            memoRadioButton.Checked = True
        Else
            completaRadioButton.Checked = True
        End If
    End Sub

    Friend Enum tipoStampa
        Nuova_stampa
        Vecchia_stampa
    End Enum

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If grandezzaCheck.Checked = True Then
            ' Dimensions are checked only when a custom paper size is enabled.
            If IsNumeric(altezzaText.Text) = False Or IsNumeric(larghezzaText.Text) = False Then
                MsgBox("Inserire altezza e larghezza del foglio da stampare!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If


        ' With the paper size disabled, both dimensions are saved as zero.
        Dim height As Integer = 0
        Dim width As Integer = 0
        If grandezzaCheck.Checked Then
            height = altezzaText.Text
            width = larghezzaText.Text
        End If
        ' A new connection is built from Conn's connection string. Width comes before height,
        ' matching the w and h parameters.
        AggiornaImpostazioniRiepilogo(New SqlCeConnection(Conn.ConnectionString), TextBox1.Text, grandezzaCheck.Checked, width, height, NumericUpDown1.Value)
        Me.Close()
    End Sub

    Sub AggiornaImpostazioniRiepilogo(Conn As SqlCeConnection, _iRa As String, en As Boolean, w As Integer, h As Integer, sFont As Integer)
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET IntestazioneRA=@iRA, riepApp_paperSizeEnabled=@en, riepApp_sizeFont=@sizeFont,  
riepApp_paperSizeWidth=@w, riepApp_paperSizeHeight=@h, tipoStampaRiepApp=@tipoStampa  where idCentro=@idCentro", Conn)
        With cmd.Parameters
            .AddWithValue("@iRA", _iRa)
            .AddWithValue("@en", en)
            .AddWithValue("@w", w)
            .AddWithValue("@h", h)
            .AddWithValue("@sizeFont", sFont)
            ' The print type is taken from the radio buttons here rather than passed in as a
            ' parameter.
            If memoRadioButton.Checked = True Then
                .AddWithValue("@tipoStampa", tipoStampa.Nuova_stampa)
            Else
                .AddWithValue("@tipoStampa", tipoStampa.Vecchia_stampa)
            End If

            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try

            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(cmd)

            ' After the update, settings are reloaded on a fresh connection so the shared values
            ' reflect what was saved.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
            MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
        Catch ex As Exception
            ' On failure, the exception and the command go to Stack.CatchError and no success
            ' message is shown.
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' For example, 20 characters show as "20/1500".
        Label4.Text = TextBox1.TextLength & "/1500"
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles grandezzaCheck.CheckedChanged
        grandezzaGroupBox.Enabled = grandezzaCheck.Checked
    End Sub
End Class
