' Edits the warehouse-module settings for the logged-in user's centre: message text, send type and
' an active flag. On load, the controls are filled from shared variables. On confirm, the radio
' choice becomes 1 or 2 and is passed to AggiornaImpostazioniMag, which runs the UPDATE, calls
' CaricaDatiImpostazioni, then closes the connection.
Imports System.Data.SqlServerCe
Imports SourceGrid
Imports System.Drawing.Color
Imports System.Data.OleDb

Public Class ImpostazioniModuloAgg
    Public Sub AggiornaImpostazioniMag(ByVal Conn As SqlCeConnection, ByVal _invio As Integer, ByVal mex As String, ByVal _ser As Boolean)
        Dim qry As String = "UPDATE Impostazioni SET moduloMagText=@mex, moduloMagTipoInvio=@invio,moduloMagActive=@ser where idCentro=@idCentro"
        Dim Comm As New SqlCeCommand(qry, Conn)
        With Comm.Parameters
            .AddWithValue("@invio", _invio)
            .AddWithValue("@mex", mex)
            .AddWithValue("@ser", _ser)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Conn.Open()
            Dim querymodifica As Integer = Comm.ExecuteNonQuery() 'Int32

            ' A new connection from the same string is passed, so Conn stays open for the Finally
            ' block.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))

            MsgBox("Impostazioni aggiornate con successo!", 64)
        Catch ex As Exception
            ' On failure, the reload and success message are skipped.
            Stack.CatchError(ex, Comm, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' RadioButton2 checked gives 2; otherwise 1.
        Dim tipoI As Integer = 1

        If (RadioButton2.Checked) Then
            tipoI = 2
        End If

        AggiornaImpostazioniMag(Conn, tipoI, Trim(MailText.Text), AttivoRadio.Checked)

        ' The form closes even if the update failed, because errors are caught inside.
        Me.Close()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub ImpostazioniModuloAgg_Load(sender As Object, e As EventArgs) Handles Me.Load
        'carico variabili
        MailText.Text = moduloMagAvanzatoText
        ' Any value other than 1 selects RadioButton2.
        If moduloMagAvanzatoInvio = 1 Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If

        ' When active, AttivoRadio keeps its designer state.
        If Not moduloMagAvanzatoAct Then
            DisattivoRadio.Checked = True
        End If


    End Sub
End Class
