' Moves money from a client's virtual wallet into the pro-bono fund, either the whole balance or a
' typed partial amount. The caller sets borsellinoStart and FormStart before showing the dialog.
' On confirmation a pro-bono income record is saved, the wallet balance is lowered through a
' freshly loaded wallet object, and the caller's grid is reloaded.
Option Compare Text

Public Class proBonoDialog
    Friend importoMax As Decimal = 0
    Friend borsellinoStart As BorsellinoVirtuale
    ''' <summary>
    ''' Must hold a GestBorsellinoVirtuale, because Button1_Click casts it to reload that form's
    ''' grid.
    ''' </summary>
    Friend FormStart

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        TextBox1.Enabled = RadioButton2.Checked
        ' Clears the field so no stale partial amount remains while the full-balance option is
        ' chosen.
        If Not TextBox1.Enabled Then TextBox1.Text = String.Empty
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If RadioButton2.Checked Then
            ' Dots become commas before parsing, so under a comma-decimal culture "12.5" is read
            ' as 12,5. Zero and negative amounts are rejected.
            If Not IsNumeric(TextBox1.Text.Replace(".", ",")) OrElse CDec(TextBox1.Text.Replace(".", ",")) <= 0 Then
                funzioni_pubbliche.MsgBox("Attenzione: inserire un valore valido", MsgBoxStyle.Exclamation)
                Return
            End If
            ' An amount equal to the balance is allowed; only larger amounts are refused.
            If CDec(TextBox1.Text.Replace(".", ",")) > borsellinoStart.Amount Then
                funzioni_pubbliche.MsgBox("Attenzione: il valore inserito non può essere maggiore del residuo presente nel borsellino", MsgBoxStyle.Exclamation)
                Return
            End If
        End If

        Dim myMsg = funzioni_pubbliche.MsgBox("Sei sicuro di voler confermare il trasferimento nel fondo pro-bono?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

        If myMsg <> MsgBoxResult.Yes Then Return
        Try
            Dim borseTrans = New BorsellinoVirtuale
            borseTrans.CaricaDati(borsellinoStart.ID)
            Dim nuovoProBono As New proBono
            With nuovoProBono
                .data = Now.Date
                .idCliente = borsellinoStart.Cliente.ID
                .inOut = proBono.tipoMovimento.Entrata
                ' Defaults to the full balance; a partial amount overrides it below.
                .value = borsellinoStart.Amount

                If RadioButton2.Checked Then
                    .value = CDec(TextBox1.Text.Replace(".", ","))
                End If

                .note = "Pro-bono creato dal borsellino con ID " & borsellinoStart.ID & " del cliente " & borsellinoStart.Cliente.returnNomeECognome & " - Valore: €" & FormatNumber(.value, 2)
                .addToDB()
            End With

            If RadioButton1.Checked = True Then
                borseTrans.editAmount(borsellinoStart.ID, 0)
            Else
                ' Partial transfer: a balance of 100 with 30 moved leaves 70.
                borseTrans.editAmount(borsellinoStart.ID, borsellinoStart.Amount - nuovoProBono.value)
            End If

            funzioni_pubbliche.MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
            DirectCast(FormStart, GestBorsellinoVirtuale).reloadGrid()
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub
End Class
