' Shows the friends brought in by a chosen presenter, with each one's purchase total and paid
' amount, and lets the user toggle the prize flag per row or switch the feature on or off. Load
' fills the presenter combo and sets the radios, and Shown then enables the handlers and runs the
' first search. Every search rebuilds the grid from a fresh table, and a button click flips the
' prize and searches again.
Imports System.Data.SqlServerCe
Imports IxneTo.ModuloImpostazioni

Public Class PortaUnAmico
    ''' <summary>
    ''' Stays False until the form is shown, so combo and radio changes made during Load neither
    ''' search nor write settings.
    ''' </summary>
    Dim _fload As Boolean = False
    ''' <summary>
    ''' One shared column instance; Ricerca clears the grid's columns before re-adding it, so it is
    ''' never added twice.
    ''' </summary>
    Private _button As DataGridViewButtonColumn = New DataGridViewButtonColumn With {.Name = "AssignCheck", .HeaderText = "", .Text = "Assegna premio a presentatore", .UseColumnTextForButtonValue = True}
    Private _dt As DataTable

    Private Sub fload() Handles Me.Shown
        _fload = True
        Ricerca()
    End Sub
    Private Sub PortaUnAmico_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call CaricaClientiConPresentatoCombo(PresentatoreCombo, True)
        If PortaUnAmicoEnabled Then
            AccesoRadio.Checked = True
        Else
            SpentoRadio.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Val receives the radio's Boolean as text ("True"/"False"); Conn is always closed here, so
    ''' callers pass a new connection.
    ''' </summary>
    Sub AggiornaImpostazioniPortaAmico(Conn As SqlCeConnection, Val As String)
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Impostazioni SET PortaAmicoEnabled=@pae where idCentro=@idCentro", Conn)

        With cmd.Parameters
            .AddWithValue("@pae", Val)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim PgmUpdtImpostazioni As New IxneTo.dbInterface.dbInterface
            PgmUpdtImpostazioni.ConvertSqlCeToInterface(cmd)

            Call CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")

        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try

    End Sub
    Private Sub AccesoRadio_CheckedChanged(sender As Object, e As EventArgs) Handles AccesoRadio.CheckedChanged
        If _fload = False Then Exit Sub
        ' Skips the update when the radio already matches the stored setting; the paired radio
        ' changes this one too, so this handler covers both.
        If AccesoRadio.Checked = PortaUnAmicoEnabled Then
            Exit Sub
        End If
        AggiornaImpostazioniPortaAmico(New SqlCeConnection(Conn.ConnectionString), AccesoRadio.Checked)
    End Sub

    Friend Sub Ricerca() Handles PresentatoreCombo.SelectedIndexChanged, SenzaPremioRadio.CheckedChanged

        If _fload = False Then Exit Sub
        If IsNothing(_dt) = False Then _dt.Rows.Clear()
        Dim ck As New Cliente
        _dt = ck.ReturnDTPortaUnAmico(PresentatoreCombo.SelectedValue, SenzaPremioRadio.Checked)
        Dim ac As New Acq
        For Each row As DataRow In _dt.Rows

            'Recupero delle informazioni sul cliente
            row("Incassato") = ac.ReturnTotaleCliente(row("idClPre"))
            row("Valore_Incassato") = ac.ReturnVersatoCliente(row("idClPre"))

        Next

        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = _dt
        DataGridView1.Columns.Add(_button)
        FormattaDGV()

    End Sub
    Private Sub FormattaDGV()

        With DataGridView1
            .Columns("ID").Visible = False
            .Columns("idCl").Visible = False
            .Columns("idClPre").Visible = False
            .Columns("centro").Visible = False
            .Columns("Premio").FillWeight = 50
            ' Places Premio just before the trailing button, e.g. 9 columns gives display index 7.
            .Columns("Premio").DisplayIndex = DataGridView1.Columns.Count - 2
            ' The currency symbol is appended after two decimals, so 12.5 shows as "12.50"
            ' followed by the symbol.
            .Columns("Incassato").DefaultCellStyle.Format = "0.00" & SimboloValuta
            .Columns("Valore_Incassato").DefaultCellStyle.Format = "0.00" & SimboloValuta
            .Columns("AssignCheck").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns("Incassato").HeaderText = "Valore acquisti"
            .Columns("Valore_Incassato").HeaderText = "Valore incassato"
        End With

        DataGridView1.ClearSelection()


    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex of -1 is a header click and is ignored.
        If e.ColumnIndex = DataGridView1.Columns("AssignCheck").Index AndAlso e.RowIndex >= 0 Then
            'Assegnazione premio
            Dim CC As New Cliente
            Dim dgvr As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
            ' Not inverts the current prize value, then Ricerca reloads the grid to show it.
            CC.SwitchPremio(dgvr.Cells("ID").Value, Not dgvr.Cells("Premio").Value)
            Ricerca()

        End If
    End Sub
End Class
