''' <summary>
''' Read-only window showing the current pro bono balance and every log_probono movement, newest
''' first, with key and flag columns hidden from the grid.
''' </summary>
Public Class movProBono
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub movProBono_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        saldoLabel.Text = "SALDO ATTUALE: €" & FormatNumber(proBono.returnSaldo, 2)
        ' An inOut of '0' shows as Uscita and any other value as Entrata; id desc orders movements
        ' sharing a date, newest first.
        Dim sql As String = "select id, data, 
CASE inOut When '0' THEN 'Uscita' ELSE 'Entrata' END AS Movimento,  
note, idCliente, inOut 
from log_probono 
order by data desc, id desc"
        DataGridView1.DataSource = New SQLQuery().RestituisciDataTable(sql)
        With DataGridView1
            .Columns("id").Visible = False
            .Columns("idCliente").Visible = False
            .Columns("inOut").Visible = False

            .Columns("data").HeaderText = "Data"
            .Columns("note").HeaderText = "Note"

            .Columns("data").FillWeight = 15
            .Columns("Movimento").FillWeight = 15
        End With
    End Sub
End Class
