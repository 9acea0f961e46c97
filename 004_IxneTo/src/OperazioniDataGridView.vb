' Helpers for DataGridView grids: summing a column, tinting alternate rows, and turning on double
' buffering.
Imports System.Reflection

Module OperazioniDataGridView
    Public Function SommaColonnaDGV(ByVal DGV As DataGridView, ByVal ColText As String) As Decimal
        SommaColonnaDGV = 0
        For i As Integer = 0 To DGV.RowCount - 1
            ' Cells that are not numeric, including empty ones, are left out of the sum.
            If IsNumeric(DGV.Item(ColText, i).Value) Then SommaColonnaDGV += DGV.Item(ColText, i).Value
        Next
    End Function
    Public Sub ColoraRighe(ByVal DGV As DataGridView, ByVal Color As Color)
        For Each row As DataGridViewRow In DGV.Rows
            ' Rows with index 0, 2, 4 and so on get the colour, and the others keep their own.
            If row.Index Mod 2 = 0 Then row.DefaultCellStyle.BackColor = Color
        Next
    End Sub
    Public Sub EnableDoubleBuffered(ByVal dgv As DataGridView)
        Dim dgvType As Type = dgv.[GetType]()
        ' DoubleBuffered is not public, so it is set through reflection.
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(dgv, True, Nothing)
    End Sub
End Module
