''' <summary>
''' Shows one client's send history by binding the grid to LogInvii.dtInviiCliente, hiding both ID
''' columns and clearing the default selection.
''' </summary>
Public Class StoricoInviiCliente

    Friend Sub CaricaDatatable(ByVal _id As Integer)
        Try
            Dim d As New LogInvii
            Me.DataGridView1.DataSource = d.dtInviiCliente(_id)
            Me.DataGridView1.Columns("ID").Visible = False
            Me.DataGridView1.Columns("ID_Cliente").Visible = False
            Me.DataGridView1.ClearSelection()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        
    End Sub

End Class
