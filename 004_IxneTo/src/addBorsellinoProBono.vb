''' <summary>
''' Form that moves part of the pro-bono balance into a new virtual wallet for a chosen client. The
''' amount must be positive and no larger than the balance. A valid amount is written as an outgoing
''' pro-bono log entry, whose new identity is then read and linked to a wallet holding the same
''' positive amount. After that, the parent form's grid is reloaded and the form closes.
''' </summary>
Public Class addBorsellinoProBono

    ''' <summary>
    ''' Read once when the form is created and not refreshed, so it is both the limit checked on
    ''' save and the figure shown on load.
    ''' </summary>
    Private saldoProBono As Decimal = proBono.returnSaldo

    Friend formPadre As Object

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Index 0 counts as no client, the same as -1.
        If Me.ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare un cliente!", MsgBoxStyle.Exclamation)
        ElseIf IsNumeric(Me.importoText.Text.Replace(".", ",")) = False Then
            MsgBox("Attenzione: il campo importo spendibile DEVE essere un numero!", MsgBoxStyle.Exclamation)
        ElseIf CDec(Me.importoText.Text.Replace(".", ",")) <= 0 Then
            MsgBox("Attenzione: il campo importo  DEVE essere un numero maggiore di 0!", MsgBoxStyle.Exclamation)
        ElseIf CDec(Me.importoText.Text.Replace(".", ",")) > saldoProBono Then
            MsgBox("Attenzione: il campo importo  DEVE essere un numero minore o uguale al saldo pro-bono!", MsgBoxStyle.Exclamation)
        Else
            Try
                'creo movimento di uscita nel log
                Dim p As New proBono
                With p
                    .idCliente = Me.ComboBox1.SelectedValue
                    .inOut = proBono.tipoMovimento.Uscita
                    ' Stored negative to mark money leaving the pro-bono balance: entering 50
                    ' saves -50.
                    .value = CDec(Me.importoText.Text.Replace(".", ",")) * -1
                    .data = Now.Date
                    .note = "Creazione borsellino pro-bono - " & Me.ComboBox1.Text & " - Valore: €" & FormatNumber(CDec(Me.importoText.Text.Replace(".", ",")), 2)
                    .addToDB()
                End With
                ' Must follow the insert above, so the identity is that of the log entry just
                ' written.
                Dim currentIdProBono = ModuloAccesso.RecuparaIdentity("log_probono")
                'creo borsellino virtuale
                Dim bv As New BorsellinoVirtuale
                With bv
                    .Cliente = New Cliente With {.ID = Me.ComboBox1.SelectedValue}
                    .cliente_cheregala = New Cliente With {.ID = 0}
                    ' Math.Abs turns the stored -50 back into 50 for the wallet.
                    .Amount = Math.Abs(p.value)
                    .pagatoValue = 0
                    .realValue = Math.Abs(p.value)
                    .Data = Now.Date
                    .Note = "Acquisito da pro-bono (ID " & currentIdProBono & ")"
                    .proBono = New proBono With {.id = currentIdProBono}
                    .addToDB()
                End With
                funzioni_pubbliche.MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
                DirectCast(formPadre, GestBorsellinoVirtuale).reloadGrid
                Me.Close()
            Catch ex As Exception
                ' An error after the log insert still leaves that entry saved, and the form stays
                ' open.
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If
    End Sub

    Private Sub addBorsellinoProBono_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaClientiCombo(Me.ComboBox1, True)
        Me.importoResiduoLabel.Text = "Importo residuo: €" & FormatNumber(saldoProBono, 2)
    End Sub
End Class
