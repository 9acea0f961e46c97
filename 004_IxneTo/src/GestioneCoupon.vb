' Form for managing coupons and the coupon settings text. On load it fills a grid from
' Coupon().ReturnDTdetails, adds Modifica and Elimina button columns, and fills two text boxes
' from couponText and couponOgg. Grid clicks read the hidden ID column: delete asks for
' confirmation, then removes the row and reloads the grid, while edit opens addCoupon for that ID.
' The save button writes both text boxes to the centre's Impostazioni row and closes the form.
Option Compare Text
Imports System.Data.SqlServerCe
Public Class GestioneCoupon
    ''' <summary>
    ''' Both button columns are fields, so each reload adds the same column instances again after
    ''' the grid's columns are cleared.
    ''' </summary>
    Private btncol As DataGridViewButtonColumn = New DataGridViewButtonColumn() With {.Name = "DEL", .HeaderText = "", .FillWeight = 60, .UseColumnTextForButtonValue = True, .Text = "Elimina"}
    Private modcol As DataGridViewButtonColumn = New DataGridViewButtonColumn() With {.Name = "MOD", .HeaderText = "", .FillWeight = 60, .UseColumnTextForButtonValue = True, .Text = "Modifica"}
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim newCoup As addCoupon = New addCoupon
        newCoup.ShowDialog()
    End Sub
    Friend Sub Coupon_Load() Handles MyBase.Load
        ' Clearing first removes the button columns and the old bound columns, so each reload adds
        ' them only once.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = New Coupon().ReturnDTdetails
        DataGridView1.Columns.Add(modcol)
        DataGridView1.Columns.Add(btncol)
        ' ID stays in the grid, hidden, because the click handler reads it to identify the coupon.
        DataGridView1.Columns.Item("ID").Visible = False
        DataGridView1.Columns.Item("Coupon per stampante fiscale").Visible = LockPremium.StampaScontrinoFiscale
        DataGridView1.Columns("SempreValido").HeaderText = "Sempre valido"
        DataGridView1.ClearSelection()
    End Sub

    Private Sub fLoad() Handles MyBase.Shown
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If (e.ColumnIndex = DataGridView1.Columns("DEL").Index) Then
            Dim res As Object = MsgBox("Sei sicuro di voler eliminare l'elemento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If res = vbYes Then
                Dim u As Coupon = New Coupon
                u.Delete(CInt(DataGridView1("ID", e.RowIndex).Value))
                MsgBox("Operazione avvenuta con successo!", MsgBoxStyle.Information)
                Coupon_Load()
                ' After a delete, the coupon combo on the InvioCoupon form is reloaded when that
                ' form is open, so it matches the table.
                If FunzioniFormMDI.VerificaFormAperto("InvioCoupon") Then CaricaCouponInComboBox(InvioCoupon.CouponCombo, False, True, False)
            End If
        ElseIf (e.ColumnIndex = DataGridView1.Columns("MOD").Index) Then
            Dim newCoup As addCoupon = New addCoupon
            ' The row's ID is passed to addCoupon before the dialog opens.
            newCoup.idDaModificare = CInt(DataGridView1("ID", e.RowIndex).Value)
            newCoup.ShowDialog()

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Conn here is the shared connection from outside this form. A new connection is built
        ' from its connection string, and the method's parameter of the same name then refers to
        ' that new connection.
        AggiornaImpostazioniRiepilogo(New SqlCeConnection(Conn.ConnectionString), TextBox1.Text, TextBox2.Text)
        Me.Close()
    End Sub

    Public Sub AggiornaImpostazioniRiepilogo(ByVal Conn As SqlCeConnection, ByVal _testo As String, ByVal _ogg As String)
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET couponText=@testo, couponOgg=@marketing where idCentro=@idCentro", Conn)
        With cmd.Parameters
            .AddWithValue("@testo", _testo)
            .AddWithValue("@marketing", _ogg)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim pubInt As dbInterface.dbInterface = New dbInterface.dbInterface
            pubInt.ConvertSqlCeToInterface(cmd)
            ' Settings are reloaded on a separate new connection after the update runs.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
            MsgBox("Impostazioni aggiornate con successo!", MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            ' The connection that was passed in is closed whether the update worked or failed.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub


    Private Sub MarketingSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = couponText
        TextBox2.Text = couponOgg
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' The counter shows the current length against 1500; for example, 200 typed characters
        ' give "200/1500".
        Me.Label7.Text = Me.TextBox1.TextLength & "/1500"
    End Sub
End Class
