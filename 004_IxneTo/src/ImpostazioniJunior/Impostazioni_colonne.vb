' Reads the impostazioni_colonne table and returns the value stored in the column whose name is
' passed as View.
Imports System.Data.FillErrorEventArgs
Imports System.Data.SqlServerCe
Imports System.Net.Mail
Imports System.Runtime.Remoting.Messaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Google.Apis.Calendar.v3.Data

Namespace ImpostazioniJunior


Module Impostazioni_colonne

    Public Function returnStringOrder(View As String) As String

        Dim sqlNOrdini As New SQLQuery
        Dim sql As Data.DataTable = sqlNOrdini.RestituisciDataTable("select * from impostazioni_colonne")
        Dim result As String = String.Empty

        For Each q As DataRow In sql.Rows
            ' Each row overwrites the result, so the last row's value wins; with no rows the
            ' function returns Nothing.
            returnStringOrder = q(View)
        Next


        Return returnStringOrder
    End Function

End Module
End Namespace
