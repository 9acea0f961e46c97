''' <summary>
''' Lets the user pick an operator in a combo box and writes the choice into row indexRow of the
''' AppuntamentiRicorrenti grid, then refreshes that form. The caller must set indexRow before
''' confirming, and the operator table is loaded once into a shared data table.
''' </summary>
Public Class cambiaOperatore
    Friend indexRow As Integer = 0

    Private Sub cambiaOperatore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(ComboBox1, False)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Index 0 is rejected along with -1, so the first list entry can never be confirmed.
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare prima un'operatrice!", MsgBoxStyle.Exclamation)
        Else
            Dim aperto As Boolean = VerificaFormAperto("AppuntamentiRicorrenti")

            ' If the recurring-appointments form is closed, the click does nothing and this form
            ' stays open.
            If aperto = True Then
                Dim operatore As String = ""

                If IsNothing(dtPublic._dtOpPublic) Then
                    dtPublic._dtOpPublic = (New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}).RestituisciDTOperatriciAncheEliminate
                End If

                Dim row As DataRow() = dtPublic._dtOpPublic.Select("ID='" & ComboBox1.SelectedValue & "'")
                ' With no matching ID, operatore stays empty and the grid gets a blank name beside
                ' the ID.
                If row.Length > 0 Then
                    operatore = row(0).Item("Cognome") & " " & row(0).Item("Nome")
                End If
                AppuntamentiRicorrenti.DataGridView1.Rows(indexRow).Cells("op").Value = ComboBox1.SelectedValue
                AppuntamentiRicorrenti.DataGridView1.Rows(indexRow).Cells("OpString").Value = operatore


                AppuntamentiRicorrenti.refreshPermessiDT()

                Me.Close()
            End If
        End If

    End Sub
End Class
