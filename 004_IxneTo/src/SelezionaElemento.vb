''' <summary>
''' Chooses what fills the cell at row and column. Each button opens the product, treatment or promo
''' picker inside Home, passes it the position and the Scontrino flag, and closes this form. Only
''' the product picker also gets Cliente = True.
''' </summary>
Public Class SelezionaElemento
    Friend row, column As Integer
    Friend Scontrino As Boolean
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ApriForm(ScegliProdotto, Home)
        ScegliProdotto.Row = row
        ScegliProdotto.Col = column
        ScegliProdotto.Cliente = True
        ScegliProdotto.Scontrino = Scontrino
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(ScegliTrattamento, Home)
        ScegliTrattamento.row = row
        ScegliTrattamento.col = column
        ScegliTrattamento.Scontrino = Scontrino
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ApriForm(ScegliPromo, Home)
        ScegliPromo.row = row
        ScegliPromo.col = column
        ScegliPromo.Scontrino = Scontrino
        Me.Close()
    End Sub
End Class
