' Dialog for choosing how one customer's discount is applied; the caller must set idCliente before
' the form loads. On load it reads the customer's fixed percentage and discount type, and type 1
' selects the fixed-price mode. In that mode the grid is rebuilt from scontoCliente rows whenever
' the mode is switched on or a row is deleted. Saving writes either the percentage with type 0 or
' zero with type 1, then closes.
Option Compare Text

Public Class gestioneSconti
    Friend idCliente As Integer

    ''' <summary>
    ''' Holds the customer read in the Load handler; saving uses a separate new Cliente instead.
    ''' </summary>
    Dim cl As New Cliente
    ''' <summary>
    ''' Built once per form and added back by formatta after every Columns.Clear in refreshgrid.
    ''' </summary>
    Dim delCol As New DataGridViewButtonColumn With {
        .Name = "DEL",
        .HeaderText = "",
        .Text = "Elimina",
        .UseColumnTextForButtonValue = True,
        .FillWeight = 40
    }

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles scontoRadioButton.CheckedChanged
        GroupBox1.Enabled = scontoRadioButton.Checked
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles prezzofissoRadioButton.CheckedChanged
        GroupBox2.Enabled = prezzofissoRadioButton.Checked
        ' The grid is filled only while fixed-price mode is enabled; leaving that mode clears its
        ' columns.
        If GroupBox2.Enabled = True Then
            refreshgrid()
        Else
            DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cli As New Cliente
        If scontoRadioButton.Checked Then
            ' Type 0 stores the chosen percentage; otherwise type 1 is stored with a zero
            ' percentage.
            cli.setScontoCl(CInt(NumericUpDown1.Value), 0, idCliente)
        Else
            cli.setScontoCl(0, 1, idCliente)
        End If
        Me.Close()


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New aggiungiSconto
        frm.id = idCliente
        frm.form_chiamante = Me
        frm.ShowDialog()

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub gestioneSconti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cl.CaricaDati(idCliente)

        NumericUpDown1.Value = cl.scontoFisso
        If cl.scontoType = 1 Then
            ' Checking this fires its CheckedChanged handler, which already calls refreshgrid, so
            ' the grid is loaded twice here.
            prezzofissoRadioButton.Checked = True
            refreshgrid()
        End If

        ' The fixed-price controls are hidden under this flag even when a stored type 1 checked
        ' them above.
        If LockPremium.moduloArriviDiretti Then
            GroupBox2.Visible = False
            prezzofissoRadioButton.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Expects id, trattamento, Tratt and prezzo columns in the bound table; "C2" shows prezzo as
    ''' currency with two decimals.
    ''' </summary>
    Friend Sub formatta()
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("trattamento").Visible = False
        DataGridView1.Columns("Tratt").HeaderText = "Trattamento"
        DataGridView1.Columns("prezzo").DefaultCellStyle.Format = "C2"

        DataGridView1.Columns.Add(delCol)
    End Sub

    Friend Sub refreshgrid()
        DataGridView1.Columns.Clear()

        Dim sc As New scontoCliente
        DataGridView1.DataSource = sc.returnDTcliente(idCliente)

        formatta()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.Columns(e.ColumnIndex).Name = "DEL" Then
            Dim r = MsgBox("Sei sicuro di voler eliminare il prezzo stabilito?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

            If r <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            Dim sc As New scontoCliente
            ' The hidden id column supplies the key of the row to delete.
            sc.delete(DataGridView1.Item("id", e.RowIndex).Value)
            refreshgrid()
        End If

    End Sub
End Class
