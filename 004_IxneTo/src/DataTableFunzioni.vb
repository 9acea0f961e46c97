Imports System.Data
Module DataTableFunzioni
    ''' <summary>
    ''' Keeps the first row for each ID and drops later duplicates. The table must have an ID
    ''' column.
    ''' </summary>
    Public Function cleanDataTable(ByRef dt As DataTable) As DataTable
        Dim NewTable As New DataTable
        NewTable = dt.Clone() 'in questa maniera mantieni anche le proprietà primary key e unique
        NewTable.AcceptChanges()
        For r As Integer = 0 To dt.Rows.Count - 1
            ' ID is compared as quoted text in the Select filter.
            Dim ctrlRows() As DataRow = NewTable.Select("ID='" & dt.Rows(r).Item("ID") & "'")
            If ctrlRows.Length = 0 Then 'non esiste
                NewTable.ImportRow(dt.Rows(r))
            End If
        Next
        NewTable.AcceptChanges()
        Return NewTable
    End Function
    ''' <summary>
    ''' The text for a LIKE pattern of DataTable.Select, matched literally: [, ], * and % go in
    ''' brackets, quotes are doubled.
    ''' </summary>
    Friend Function EscapeLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In s
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
End Module
