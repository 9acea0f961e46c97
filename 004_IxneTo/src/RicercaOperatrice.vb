Option Compare Text
''' <summary>
''' Staff list of the centre (administrators included) filtered by name. New users are added
''' through the Wizard1 guide or the full NuovaOperatrice form, edited in ModificaOperatrice.
''' </summary>
Public Class RicercaOperatrice
    Private Modifica As New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .Text = "Modifica", .FillWeight = 50, .UseColumnTextForButtonValue = True}
    Private Elimina As New DataGridViewButtonColumn With {.Name = "CAN", .HeaderText = "", .Text = "Elimina", .FillWeight = 50, .UseColumnTextForButtonValue = True}

    ''' <summary>
    ''' Also runs when the form becomes active again, so users added in the other forms appear.
    ''' </summary>
    Friend Sub Cerca() Handles NomeText.KeyUp, MyBase.Load, Me.Activated
        Try
            DataGridView1.Columns.Clear()
            ' All users are loaded again on every call, including each key press and each
            ' activation. The filtering then happens in memory.
            Dim dtUtenti As DataTable = New Utente().RestituisciDTWithIDUt()
            ' The typed text goes through EscapeLike before it is inserted between the quotes of
            ' the LIKE filter.
            Dim testo As String = EscapeLike(NomeText.Text)
            ' Clone copies only the schema. The matching rows are imported into it, so the grid is
            ' bound to a separate table.
            Dim dt As DataTable = dtUtenti.Clone
            ' A row matches when the text occurs anywhere in the surname or the name. Empty text
            ' gives '%%' and keeps every row.
            For Each r As DataRow In dtUtenti.Select("Cognome LIKE '%" & testo & "%' OR Nome LIKE '%" & testo & "%'")
                dt.ImportRow(r)
            Next
            DataGridView1.DataSource = dt
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("idUt").Visible = False
            ' The pin column stays bound but is never shown.
            DataGridView1.Columns("pin").Visible = False
            DataGridView1.Columns("DataNascita").HeaderText = "Data di nascita"
            ' The button columns are added after binding, so they come after the data columns; the
            ' earlier Clear keeps them from being added twice.
            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(Elimina)
            DataGridView1.ClearSelection()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1.Rows(e.RowIndex).Cells("ID").Value
        If e.ColumnIndex = DataGridView1.Columns("MOD").Index Then
            ' Only one ModificaOperatrice is open at a time. If one exists, it is brought forward
            ' and the clicked user is not loaded into it.
            For Each Frame As Form In Application.OpenForms
                If TypeOf Frame Is ModificaOperatrice Then
                    Frame.Activate()
                    Exit Sub
                End If
            Next
            ' The form is shown first, then given the id. CaricaDati fills its x object from the
            ' database, and riempicampi copies x into the fields.
            Dim NewForm As New ModificaOperatrice
            NewForm.MdiParent = Home
            NewForm.Show()
            NewForm.id = id
            NewForm.x.CaricaDati(id)
            NewForm.riempicampi(NewForm.x)
        ElseIf e.ColumnIndex = DataGridView1.Columns("CAN").Index Then
            ' The main administrator (ID 1) and the user logged in cannot be removed.
            If id = 1 OrElse id = UtenteLoggato.ID Then
                MsgBox("Non è possibile eliminare questo utente", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim r = MsgBox("Vuoi eliminare l'utente " & DataGridView1.Rows(e.RowIndex).Cells("Nome").Value & " " & DataGridView1.Rows(e.RowIndex).Cells("Cognome").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If r <> MsgBoxResult.Yes Then Exit Sub
            Dim u As New Utente
            ' The list reloads after deletion, so the removed user disappears.
            u.EliminaUtenteDB(id)
            Cerca()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Wizard1 opens as an MDI child of Home through ApriForm.
        ApriForm(Wizard1, Home)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' NuovaOperatrice opens the same way, as a child of Home.
        ApriForm(NuovaOperatrice, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
