''' <summary>
''' Shows a log of sent messages in a grid. On load it takes a table from LogInvii.dtInvii(1), adds
''' a text column holding a resource string for each row's numeric modulo, binds the table to
''' DataGridView2, then hides internal columns and renames two headers. The cancel button only
''' closes the form.
''' </summary>
Public Class logCompleanni
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub logCompleanni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears earlier columns so only those generated from the new DataSource remain.
        DataGridView2.Columns.Clear()
        Dim dt As DataTable = New LogInvii().dtInvii(1)
        ' The column must exist before the loop below, since assigning row("ModuloString") to a
        ' missing column throws.
        dt.Columns.Add("ModuloString", GetType(String))
        Dim modulo As LogInvii.ModuloLogInvii
        For Each row As DataRow In dt.Rows
            ' A modulo value not matched below leaves ModuloString as DBNull; a DBNull modulo
            ' makes CInt throw.
            modulo = CInt(row("modulo"))
            ' Each branch compares the integer with one enum member, so a row whose modulo equals
            ' LogInvii.ModuloLogInvii.coupon gets impostazioni_12 and skips the remaining checks.
            If modulo = LogInvii.ModuloLogInvii.Compleanno Then
                row("ModuloString") = My.Resources.Resources.impostazioni_11
            ElseIf modulo = LogInvii.ModuloLogInvii.coupon Then
                row("ModuloString") = My.Resources.Resources.impostazioni_12
            ElseIf modulo = LogInvii.ModuloLogInvii.fornitore Then
                row("ModuloString") = My.Resources.Resources.impostazioni_13
            ElseIf modulo = LogInvii.ModuloLogInvii.Generale Then
                row("ModuloString") = My.Resources.Resources.impostazioni_14
            ElseIf modulo = LogInvii.ModuloLogInvii.Marketing Then
                row("ModuloString") = My.Resources.Resources.impostazioni_15
            ElseIf modulo = LogInvii.ModuloLogInvii.ModuloPunti Then
                row("ModuloString") = My.Resources.Resources.impostazioni_16
            ElseIf modulo = LogInvii.ModuloLogInvii.regali Then
                row("ModuloString") = My.Resources.Resources.impostazioni_17
            ElseIf modulo = LogInvii.ModuloLogInvii.ReminderApp Then
                row("ModuloString") = My.Resources.Resources.impostazioni_18
            ElseIf modulo = LogInvii.ModuloLogInvii.RiepilogoApp Then
                row("ModuloString") = My.Resources.Resources.impostazioni_19
            End If
        Next
        DataGridView2.DataSource = dt
        If Not IsNothing(DataGridView2.DataSource) Then
            ' Each column name here must exist in the table returned by dtInvii, or these lines
            ' fail.
            DataGridView2.Columns("ID").Visible = False
            DataGridView2.Columns("modulo").Visible = False
            DataGridView2.Columns("ModuloString").Visible = False
            DataGridView2.Columns("info").Visible = False
            ' Only headers are changed here; the underlying column names stay "Data" and "dest".
            DataGridView2.Columns("Data").HeaderText = "Data di invio"
            DataGridView2.Columns("dest").HeaderText = "Telefono\Email"
        End If
    End Sub
End Class
