' Lets the user pick a custom colour mode (none, paid/unpaid or treatment type) and two colours
' for it, then saves the choice in the Impostazioni row of the logged-in centre. On load, the
' radio buttons and both panel pairs are filled from the shared settings customColorActive,
' _typeCustomColor, customColor1 and customColor2. Double-clicking a panel changes its colour. The
' save button passes the ARGB values of the selected pair to AggiornaImpostazioniColor, which runs
' the update through dbInterface and then reloads the shared settings.
Imports System.Data.SqlServerCe

Public Class gestColori

    ''' <summary>
    ''' Cancelling the dialog leaves the colour unchanged; the next three handlers work the same way
    ''' for their own panel.
    ''' </summary>
    Private Sub ColorePanel_Paint() Handles PagatiPanel.DoubleClick
        Dim c As New ColorDialog

        If c.ShowDialog() = DialogResult.OK Then
            PagatiPanel.BackColor = c.Color
        End If
    End Sub
    Private Sub Panel1_Paint() Handles NonPagatiPanel.DoubleClick
        Dim c As New ColorDialog

        If c.ShowDialog() = DialogResult.OK Then
            NonPagatiPanel.BackColor = c.Color
        End If
    End Sub

    Private Sub centroEstPanel_Paint() Handles centroEstPanel.DoubleClick
        Dim c As New ColorDialog

        If c.ShowDialog() = DialogResult.OK Then
            centroEstPanel.BackColor = c.Color
        End If
    End Sub

    Private Sub parrucchieriPanel_Paint() Handles parrucchieriPanel.DoubleClick
        Dim c As New ColorDialog

        If c.ShowDialog() = DialogResult.OK Then
            parrucchieriPanel.BackColor = c.Color
        End If
    End Sub
    ''' <summary>
    ''' This runs on both check and uncheck, so the group box is enabled exactly while its button is
    ''' checked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        GroupBox1.Enabled = RadioButton2.Checked
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        GroupBox2.Enabled = RadioButton3.Checked
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The colours default to the paid/unpaid pair, so they are still saved when
            ' RadioButton1 is selected, and active is False only in that case.
            Dim c1 As Color = PagatiPanel.BackColor
            Dim c2 As Color = NonPagatiPanel.BackColor

            If RadioButton3.Checked Then
                c1 = centroEstPanel.BackColor
                c2 = parrucchieriPanel.BackColor
            End If

            ' AggiornaImpostazioniColor reports its own errors and does not rethrow them, so the
            ' form closes even if the update fails.
            AggiornaImpostazioniColor(New SqlServerCe.SqlCeConnection(Conn.ConnectionString), Not RadioButton1.Checked, c1.ToArgb, c2.ToArgb)
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub gestColori_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' An inactive setting, or a stored type other than the two known ones, selects
        ' RadioButton1.
        If customColorActive Then
            If _typeCustomColor = TipoDiCustomColor.Pagati_NonPagati Then
                RadioButton2.Checked = True
            ElseIf _typeCustomColor = TipoDiCustomColor.Tipo_trattamento Then
                RadioButton3.Checked = True
            Else
                RadioButton1.Checked = True
            End If
        Else
            RadioButton1.Checked = True
        End If

        ' Only one pair is stored, so both panel pairs start equal: with customColor1 as red,
        ' PagatiPanel and centroEstPanel are both red.
        PagatiPanel.BackColor = Color.FromArgb(customColor1)
        NonPagatiPanel.BackColor = Color.FromArgb(customColor2)
        centroEstPanel.BackColor = Color.FromArgb(customColor1)
        parrucchieriPanel.BackColor = Color.FromArgb(customColor2)
    End Sub

    Public Sub AggiornaImpostazioniColor(Conn As SqlCeConnection, active As Boolean, c1 As Integer, c2 As Integer)
        ' The type stays Nessuno unless RadioButton2 or RadioButton3 is checked, and it is stored
        ' as its integer value.
        Dim [type] As TipoDiCustomColor = TipoDiCustomColor.Nessuno

        If RadioButton2.Checked Then [type] = TipoDiCustomColor.Pagati_NonPagati
        If RadioButton3.Checked Then [type] = TipoDiCustomColor.Tipo_trattamento


        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET typeCustomColor=@type, colorCustomTratt=@cct, customColor1=@c1, customColor2=@c2 where idCentro=@idCentro", Conn)

        With cmd.Parameters
            .AddWithValue("@cct", active)
            .AddWithValue("@c1", c1)
            .AddWithValue("@c2", c2)
            .AddWithValue("@type", CInt([type]))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Try
                Dim d As New dbInterface.dbInterface
                d.ConvertSqlCeToInterface(cmd)

                ' The reload runs only after the command succeeds, on a separate connection built
                ' from the same connection string.
                CaricaDatiImpostazioni(New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
                MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
            Catch ex As Exception
                Stack.CatchError(ex, cmd, "")
            End Try
        Finally
            ' Conn is closed whether or not the update succeeded.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub
End Class
