' Saves a new centre entered on the form and gives it a copy of the logged-in user's centre
' settings. The button handler builds a Centro from the text boxes and, only if Controlla passes,
' inserts it, copies the settings, reloads Centri and closes the form. The settings copy must run
' after the insert, because it takes the new row's idCentro from RecuparaIdentity("Centro").
Option Compare Text

Imports System.Data.SqlServerCe

Public Class NuovoCentro
    Dim sqlengine As New SQLQuery
    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        Dim NuovoCentro As New Centro(CodiceText.Text, IndirizzoText.Text, ProvinciaText.Text, CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, Telefono2Text.Text, EmailText.Text, 0, "")
        ' When the check fails, nothing is written and the form stays open.
        If NuovoCentro.Controlla Then
            NuovoCentro.AggiungiADB()
            duplicaImpostazioni()
            Centri.Centri_Load()
            Me.Close()
        End If
    End Sub

    Private Sub duplicaImpostazioni()
        ' Column 3 of INFORMATION_SCHEMA.COLUMNS is COLUMN_NAME, so each row names one
        ' Impostazioni column.
        Dim comm As New SqlCeCommand("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='Impostazioni'", New SqlCeConnection(Conn.ConnectionString))
        Dim dt As DataTable = sqlengine.RestituisciDataTable(comm)
        Dim riga As DataRow
        Dim colonne As String = ""
        Dim TGCParams As String = ""
        For Each riga In dt.Rows
            colonne &= riga(3) & ","
            TGCParams &= "@" & riga(3) & ","
        Next

        ' This drops the trailing comma and the ID column, so "ID,idCentro,A," becomes
        ' "idCentro,A".
        colonne = colonne.Substring(0, colonne.Length - 1).Replace("ID,", "")
        TGCParams = TGCParams.Substring(0, TGCParams.Length - 1).Replace("@ID,", "")

        Dim ChiaveCentro As String = UtenteLoggato.CodiceCentro

        ' The logged-in user's centre settings row is used as the template.
        Dim commImpostazioni As New SqlCeCommand("select * from impostazioni where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        commImpostazioni.Parameters.AddWithValue("@idCentro", ChiaveCentro)
        Dim dt_impostazioni As DataTable = sqlengine.RestituisciDataTable(commImpostazioni)

        Dim commText As String = "INSERT INTO Impostazioni (" & colonne & ") values (" & TGCParams & ")"
        Dim dbCommand As New SqlCeCommand(commText, New SqlCeConnection(Conn.ConnectionString))
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Option Compare Text makes these comparisons case-insensitive.
            If dt.Rows(i).Item(3) = "ID" Then
                Continue For
            Else
                If dt.Rows(i).Item(3) = "idCentro" Then
                    ' The copied row is pointed at the new centre instead of the template's
                    ' centre.
                    dbCommand.Parameters.AddWithValue("@" & dt.Rows(i).Item(3), RecuparaIdentity("Centro"))
                Else
                    ' The value is looked up by column name, and the current user's centre must
                    ' already have a settings row.
                    dbCommand.Parameters.AddWithValue("@" & dt.Rows(i).Item(3), dt_impostazioni.Rows(0).Item(CStr(dt.Rows(i).Item(3))))
                End If
            End If
        Next
        sqlengine.EseguiNonQuery(dbCommand)
    End Sub
End Class
