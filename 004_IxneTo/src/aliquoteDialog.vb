Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' The VAT rates and the fiscal printer department (reparto) each is sent to; a rate not listed
''' here goes to department 4 when a receipt is printed.
''' </summary>
Public Class aliquoteDialog
    Private sqlengine As New SQLQuery
    ''' <summary>
    ''' The grid is bound to this table, so edits and new rows typed in the grid land here and are
    ''' what OK saves.
    ''' </summary>
    Private dt As DataTable

    Private Sub aliquoteDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt = sqlengine.RestituisciDataTable("select aliquota, reparto from impostazioni_aliquote order by aliquota")
        DataGridView1.DataSource = dt
        DataGridView1.Columns("aliquota").HeaderText = "Aliquota IVA %"
        DataGridView1.Columns("reparto").HeaderText = "Reparto stampante fiscale"
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Commits the cell still being edited, so its value is in the table before validation.
        DataGridView1.EndEdit()
        Dim righe() As DataRow = dt.Select("")
        ' Every row is checked before anything is deleted, so one non-numeric aliquota or reparto
        ' leaves the stored table unchanged.
        For Each r As DataRow In righe
            If Not IsNumeric(r("aliquota")) OrElse Not IsNumeric(r("reparto")) Then
                funzioni_pubbliche.MsgBox("Attenzione: indicare per ogni riga aliquota e reparto numerici", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        ' The stored table is replaced wholesale: all old rows go, then each grid row is inserted
        ' again.
        sqlengine.EseguiNonQuery("delete from impostazioni_aliquote")
        For Each r As DataRow In righe
            Dim cmd As New SqlCeCommand("insert into impostazioni_aliquote(aliquota, reparto) values (@a, @r)", New SqlCeConnection(Conn.ConnectionString))
            ' Values are converted to decimal and integer to match the numeric check above.
            cmd.Parameters.AddWithValue("@a", CDec(r("aliquota")))
            cmd.Parameters.AddWithValue("@r", CInt(r("reparto")))
            sqlengine.EseguiNonQuery(cmd)
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        ' Closing here writes nothing, even if the grid was edited.
        Me.Close()
    End Sub
End Class
