' Loads the non-deleted clients of the logged-in user's centre and filters them in memory by
' first- and last-name prefixes, showing matches in DataGridView2. search reads the table from
' _dtAll, so returnDtAll's result must be stored there first.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports IxneTo.dbInterface

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    Friend Function returnDtAll() As DataTable
        Dim dtAll0 As New DataTable
        ' The client name appears twice so search can hide Cliente2 while Cliente stays visible.
        Dim sqlSelect = "SELECT Cognome + ' ' + Nome AS Cliente, Telefono, ID, Cognome, Cognome + ' ' + Nome AS Cliente2, Nome " &
                            "FROM Cliente WHERE Centro=@centro AND DEL='False' " &
                            "ORDER BY Cognome, Nome"

        Try
            Dim sqlcommand As New SqlCeCommand(sqlSelect)
            ' Appending an empty string turns a Nothing centre code into an empty string.
            sqlcommand.Parameters.AddWithValue("@centro", ModuloAccesso.UtenteLoggato.CodiceCentro & "")
            Dim DBInterface1 As New dbInterface.dbInterface
            dtAll0 = DBInterface1.ConvertSqlCeToInterfaceDataTable(sqlcommand)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' On failure this is the empty table created above.
        Return dtAll0
    End Function

    Friend Sub search()

        DataGridView2.Columns.Clear()
        Try

            ' Doubled quotes keep names like O'Neil valid; empty boxes give LIKE '%', matching
            ' every row.
            Dim judgeArray = _dtAll.Select("Nome LIKE '" & Trim(NomeText.Text.Replace("'", "''")) & "%'" & " AND Cognome LIKE '" & Trim(CognomeText.Text.Replace("'", "''")) & "%'")
            Dim dtTemp As DataTable = _dtAll.Clone
            For Each dr As DataRow In judgeArray
                dtTemp.ImportRow(dr)
            Next
            DataGridView2.DataSource = dtTemp
            If Not DataGridView2.Columns.Count > 0 Then Exit Sub
            ' Column 1 is Telefono, following the SELECT order.
            DataGridView2.Columns(1).FillWeight = 46
            DataGridView2.Columns(1).DefaultCellStyle.Format = "d"
            DataGridView2.Columns.Item("ID").Visible = False
            DataGridView2.Columns.Item("Cognome").Visible = False
            DataGridView2.Columns.Item("Nome").Visible = False
            DataGridView2.Columns.Item("Cliente2").Visible = False
            SetDGV2()

        Catch ex As Exception
            MessageBox.Show("Errore:" & ex.Message)
            Stack.CatchError(ex, Nothing, "")

        End Try
        DataGridView2.ClearSelection()

    End Sub

End Class
