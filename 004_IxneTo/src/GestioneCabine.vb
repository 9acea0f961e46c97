' Lists cabins in a grid filtered by the search box and adds per-row edit and delete buttons.
' Cerca rebuilds the grid on load and on every key-up. Edit opens AggiungiCabina with the row's
' ID. Delete asks for confirmation, removes the cabin, then calls Cerca again to refresh the list.
Option Compare Text

Public Class GestioneCabine
    ''' <summary>
    ''' oper is shown after a successful delete; sicuro is the delete confirmation prompt.
    ''' </summary>
    Dim oper As String = My.Resources.gestionecabine_01
    Dim sicuro As String = My.Resources.gestionecabine_02

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub setStringLang() Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Cerca runs repeatedly, so clearing the columns first stops the MOD and CAN button columns
    ''' piling up. The returned table must contain ID and DEL columns for the hiding at the end to
    ''' work.
    ''' </summary>
    Friend Sub Cerca() Handles TextBox1.KeyUp, MyBase.Load

        DataGridView1.Columns.Clear()
        Dim btn1 As New DataGridViewButtonColumn
        Dim btn2 As New DataGridViewButtonColumn
        Dim t1 As String = "Modifica"
        Dim t2 As String = "Elimina"

        btn1.Name = "MOD"
        ' In fill sizing, a weight of 25 against the default 100 makes each button column a
        ' quarter as wide as a data column.
        btn1.FillWeight = 25.0F
        btn1.Text = t1
        btn1.HeaderText = ""
        ' Each row's button shows the column Text rather than a cell value.
        btn1.UseColumnTextForButtonValue = True
        btn1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        btn2.Name = "CAN"
        btn2.FillWeight = 25.0F
        btn2.Text = t2
        btn2.HeaderText = ""
        btn2.UseColumnTextForButtonValue = True
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim c As New Cabina
        DataGridView1.DataSource = c.ReturnDT(TextBox1.Text)
        ' Adding the button columns after binding places them after the data columns.
        DataGridView1.Columns.Add(btn1)
        DataGridView1.Columns.Add(btn2)

        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("DEL").Visible = False

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A click in any data column matches neither branch and does nothing.
        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            AggiungiCabina.Edit = True
            AggiungiCabina.iddamod = DataGridView1("ID", e.RowIndex).Value
            ApriForm(AggiungiCabina, Home)

        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then
            Dim ris As Object = funzioni_pubbliche.MsgBox(sicuro, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If (ris <> MsgBoxResult.Yes) Then
                Return
            End If

            ' Before deleting, check whether any treatment uses this cabin as its default. The
            ' treatment table is loaded once and then cached in _DtTrattPublic.
            If (LockPremium.moduloCabinaPredefinita = True) Then
                If (IsNothing(_DtTrattPublic) = True) Then
                    Dim tmp As Trattamento = New Trattamento
                    tmp.Centro = CentroUtente
                    _DtTrattPublic = tmp.ReturnDTAll("main")
                End If
                ' An ID of 7 gives the filter cab='7'.
                If (_DtTrattPublic.Select("cab='" & DataGridView1("ID", e.RowIndex).Value & "'").Length > 0) Then
                    Dim ris2 As Object = funzioni_pubbliche.MsgBox("La cabina è stata impostata come predefinita su alcuni trattamenti. " &
                    "Eliminandola non sarà visibile in nessun modo in Gestione Appuntamenti. Procedere comunque?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If (ris2 <> MsgBoxResult.Yes) Then
                        Return
                    End If
                End If
            End If

            Dim c As New Cabina
            c.Delete(DataGridView1("ID", e.RowIndex).Value)
            funzioni_pubbliche.MsgBox(oper, MsgBoxStyle.Information)

            ' Reloads the grid with the current filter so the deleted row disappears.
            Cerca()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ApriForm(AggiungiCabina, Home)
    End Sub
End Class
