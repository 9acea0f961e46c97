' Edits one stock-movement row of movMag: on load it fills the product list and shows the row for
' idDaModificare, and saving writes every field back with a parameterised update, then closes the
' form. The caller must set idDaModificare before the form loads.
Option Compare Text
Option Explicit On
Option Strict On
Imports System.Data.SqlServerCe

Public Class modVisMag


    Friend idDaModificare As Integer = 0
    Private Sub modVisMag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Products are loaded first so that the SelectedValue set in loadFromId can match an item.
        CaricaInComboBox.CaricaProdottiInComboBox(ProdottoCombo, True)
        loadFromId(idDaModificare)
    End Sub

    Sub loadFromId(_id As Integer)
        Dim temp = New MovimentoMagazzino
        Dim dt = temp.returnDt(_id)
        ' Only the first returned row is read.
        With dt.Rows(0)
            DateTimePicker1.Value = CDate(.Item("Data"))
            operazioneCombo.SelectedItem = .Item("Operazione")
            causaleText.Text = CStr(.Item("Causale"))
            NumericUpDown1.Value = CDec(.Item("q"))
            ProdottoCombo.SelectedValue = .Item("prodID")
        End With
    End Sub
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        Dim comm As New SqlCeCommand("update movMag set Data=@d, inOut=@iO, Causale=@caus, Q=@q, Prodotto=@pr where id=@id", New SqlCeConnection(Conn.ConnectionString))
        Try
            With comm.Parameters
                .AddWithValue("@d", DateTimePicker1.Value)
                ' Option Compare Text makes this match ignore case, and any other operation is
                ' stored as False.
                If operazioneCombo.Text = "Carico" Then .AddWithValue("@iO", True) Else .AddWithValue("@iO", False)
                .AddWithValue("@caus", causaleText.Text)
                .AddWithValue("@q", NumericUpDown1.Value)
                .AddWithValue("@pr", ProdottoCombo.SelectedValue)
                .AddWithValue("@id", idDaModificare)
            End With
            comm.Connection.Open()
            comm.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            If comm.Connection.State <> ConnectionState.Closed Then
                comm.Connection.Close()
            End If
        End Try
        ' This runs even after an error, so the form closes whether or not the update succeeded.
        Me.Close()
    End Sub
End Class
