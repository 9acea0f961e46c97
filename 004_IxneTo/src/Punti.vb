' Lists customers with positive points in a grid, filtered by name, surname and optionally by the
' prize threshold GuadagnaPremio, with two button columns to award a prize or edit points. Each
' reload clears the columns, rebinds the data from Cliente.ReturnDTPunti and re-adds the same two
' button columns, so formattadgv must run after binding. Both buttons update the customer through
' Cliente and then call Ricerca to refresh the grid.
Option Compare Text

Public Class Punti
    ''' <summary>
    ''' These column objects are kept as fields so each reload can add the same instances again
    ''' after Columns.Clear.
    ''' </summary>
    Private _col As New DataGridViewButtonColumn With {.Name = "Assegna", .Text = "Assegna premio", .UseColumnTextForButtonValue = True, .FillWeight = 35, .HeaderText = ""}
    Private _ed As New DataGridViewButtonColumn With {.Name = "EDIT", .Text = "Edita punti", .UseColumnTextForButtonValue = True, .FillWeight = 30, .HeaderText = ""}
    Private Sub Punti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = New Cliente().ReturnDTPunti(" AND Punti > '0'")
        DataGridView1.Columns.Add(_ed)
        DataGridView1.Columns.Add(_col)
    End Sub
    Private Sub Punti_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Depends on the Premio, Punti and ID columns created when Load bound the data.
        formattadgv()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        funzioniformMDI.apriform(impostazionipunti, Home)
    End Sub

    Private Sub formattadgv()
        With DataGridView1
            .Columns("Premio").HeaderText = "Premio Si\No"
            .Columns("Premio").FillWeight = 25
            .Columns("Punti").FillWeight = 35
            .Columns("ID").Visible = False
            .ClearSelection()
        End With
    End Sub
    Private Sub Ricerca() Handles RadioButton1.CheckedChanged, TextBox1.TextChanged, TextBox2.TextChanged
        DataGridView1.Columns.Clear()
        Dim _str As String = "AND Punti > 0"
        ' The radio button narrows the list to customers who can get a prize, e.g. a threshold of
        ' 100 gives "AND Punti >= 100".
        If RadioButton1.Checked Then _str = "AND Punti >= " & GuadagnaPremio
        ' Quotes are doubled so the text stays inside the SQL literal, and the appended '%' makes
        ' each box a prefix match, so an empty box matches every name.
        DataGridView1.DataSource = New Cliente().ReturnDTPunti("  " & _str & " AND Nome LIKE '" & TextBox1.Text.Replace("'", "''") & "' + '%' AND Cognome LIKE '" & TextBox2.Text.Replace("'", "''") & "'  + '%'")
        DataGridView1.Columns.Add(_ed)
        DataGridView1.Columns.Add(_col)
        formattadgv()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Header clicks arrive with RowIndex -1.
        If e.RowIndex < 0 Then Return
        If DataGridView1.Columns("Assegna").Index = e.ColumnIndex Then
            If DataGridView1("Punti", e.RowIndex).Value < GuadagnaPremio Then
                MsgBox("Impossibile assegnare un premio poichè il punteggio non soddisfa l'obiettivo immesso nelle impostazioni", MsgBoxStyle.Exclamation)
                Return
            Else
                Dim _pt = MsgBox("Vuoi davvero assegnare il premio al cliente " & DataGridView1("Cliente", e.RowIndex).FormattedValue & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                If _pt = MsgBoxResult.Yes Then
                    With New Cliente
                        .CaricaDati(DataGridView1("ID", e.RowIndex).Value)
                        ' The new balance is the current points minus the threshold, e.g. 130
                        ' points with a threshold of 100 leaves 30.
                        .AssegnaPremio(.Punti - GuadagnaPremio, True, DataGridView1("ID", e.RowIndex).Value)
                    End With
                    Ricerca()
                    Return
                End If
            End If
        ElseIf DataGridView1.Columns("EDIT").Index = e.ColumnIndex Then
            Dim pt As String = InputBox("Modifica punti", "Inserisci i punti del cliente:", DataGridView1("Punti", e.RowIndex).FormattedValue)
            ' A cancelled InputBox returns an empty string, which is not numeric, so nothing is
            ' saved, and an unchanged value is skipped too.
            If IsNumeric(pt) And pt <> DataGridView1("Punti", e.RowIndex).FormattedValue Then
                Dim cl As New Cliente
                cl.EditPuntiCliente(pt, DataGridView1("ID", e.RowIndex).Value)
                Ricerca()
            End If
        End If
    End Sub
End Class
