' A dialog for the quantity and message to send to the supplier for a product. The caller sets _p
' and then calls GestioneMagAvanzata_LoadProdotto to fill both boxes. Confirming checks the
' quantity, writes both values back to _p, passes them to ModificaProdotto and NuovoProdotto when
' either is open, and closes.
Option Compare Text
Public Class GestioneMagAvanzata
    Friend _p As Prodotto
    ''' <summary>
    ''' Only digits and backspace (code 8) get through; pasted text is not filtered, so
    ''' Button1_Click checks the value again.
    ''' </summary>
    Private Sub QtaText_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles QtaText.KeyPress
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Friend Sub GestioneMagAvanzata_LoadProdotto()
        QtaText.Text = _p.qtaMag
        If _p.messMag <> "" Then
            MailText.Text = _p.messMag
        Else
            ' The template is stored in _p at load time, so it stays there even if the dialog is
            ' cancelled.
            _p.messMag = moduloMagAvanzatoText
            MailText.Text = _p.messMag
        End If
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Trim(QtaText.Text) = "" Or Not (IsNumeric(QtaText.Text)) Then
            funzioni_pubbliche.MsgBox("Il campo quantità da richiedere al fornitore non può essere vuoto o non essere un numero!", 48)
            Exit Sub
        Else
            ' The Double bound check runs first, so CInt never gets a value outside Integer range.
            ' CInt also rejects "0.4", which passes the first test but rounds to 0.
            If CDbl(QtaText.Text) <= 0 OrElse CDbl(QtaText.Text) > Integer.MaxValue OrElse CInt(QtaText.Text) <= 0 Then
                funzioni_pubbliche.MsgBox("La quantità da richiedere al fornitore deve essere un numero maggiore di zero!", 48)
                Exit Sub
            End If
        End If

        If IsNothing(_p) Then
            _p = New Prodotto
        End If
        ' The comparison with moduloMagAvanzatoText is case-sensitive; the default template text is
        ' kept out of messMag only when the product has no message yet.
        If Not String.Equals(MailText.Text, moduloMagAvanzatoText, StringComparison.Ordinal) OrElse _p.messMag <> "" Then
            _p.messMag = MailText.Text
        End If
        _p.qtaMag = QtaText.Text

        ' ModificaProdotto receives the whole product object, while NuovoProdotto gets copies of
        ' only the two values.
        If VerificaFormAperto("ModificaProdotto") = True Then
            ModificaProdotto.Pr = _p
        End If

        If VerificaFormAperto("NuovoProdotto") = True Then
            NuovoProdotto.messMag = _p.messMag
            NuovoProdotto.qtaMag = _p.qtaMag
        End If

        Me.Close()
    End Sub

    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
