' Searches the logged-in user's centre for suppliers and shows the matches in a grid, with a
' button on each row to edit the supplier and one to mark it deleted. The form load and every key
' release in the search box rebuild the query and reload the grid, and then add back the two
' button columns. An edit click brings forward an edit form that is already open, or creates a new
' one under Home and loads it by the hidden ID column. A delete click asks for confirmation first
' and then runs the search again. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class RicercaFornitore


    ''' <summary>
    ''' These two column objects are created once and added back after each Columns.Clear, so the
    ''' names MOD and CAN stay fixed for the click handler.
    ''' </summary>
    Private Modifica As New DataGridViewButtonColumn()
    Private Aggiungi As New DataGridViewButtonColumn()

    ''' <summary>
    ''' The delete confirmation puts the supplier name between these two strings.
    ''' </summary>
    Private dialog1 As String = My.Resources.ricercafornitore_01
    Private dialog2 As String = My.Resources.ricercafornitore_02


    Private Sub SetLangString() Handles MyBase.Load


    End Sub


    ''' <summary>
    ''' Compilazione griglia risultati 
    ''' </summary>
    Friend Sub Button1_Click() Handles NomeText.KeyUp, MyBase.Load
        ' Clearing removes the old data columns and detaches both button columns, so they can be
        ' added again below.
        DataGridView1.Columns.Clear()
        ' The search text matches anywhere inside Nome, Città or Piva. AND binds tighter than OR,
        ' so each alternative repeats the DEL and Centro filters. Single quotes are doubled so the
        ' text stays inside the literal; for example, O'Neil becomes O''Neil.
        Dim Condizione As String = " (Nome LIKE '%' + '" & (NomeText.Text).ToString.Replace("'", "''") & "' + '%') AND (DEL = 'False') AND (Centro = '" & UtenteLoggato.CodiceCentro & "')" &
                                    " OR (Città LIKE '%' + '" & (NomeText.Text).ToString.Replace("'", "''") & "' + '%') AND (DEL = 'False') AND (Centro = '" & UtenteLoggato.CodiceCentro & "')" &
                                    " OR (Piva LIKE '%' + '" & (NomeText.Text).ToString.Replace("'", "''") & "' + '%') AND (DEL = 'False') AND (Centro = '" & UtenteLoggato.CodiceCentro & "')"
        ' The SELECT order fixes the column positions used below: index 5 is Provincia and index
        ' 11 is ID.
        Dim sSql As String = "SELECT Nome, Piva, Paese, Città, Indirizzo, Provincia, CAP, Telefono, Cellulare, Fax, Email, ID FROM Fornitore WHERE " & Condizione & " ORDER BY Nome"

        Try
            Dim cmd As New SqlServerCe.SqlCeCommand(sSql)

            Dim dbi As New dbInterface.dbInterface
            DataGridView1.DataSource = dbi.ConvertSqlCeToInterfaceDataTable(cmd)

            DataGridView1.Columns(5).FillWeight = 50
            DataGridView1.Columns("CAP").FillWeight = 60
            ' The ID column is hidden but kept, because the edit and delete actions read the
            ' supplier key from it.
            DataGridView1.Columns(11).Visible = False
            DataGridView1.Columns("Fax").Visible = False
            DataGridView1.Columns("Cellulare").Visible = False

            Dim dialogo1 As String = My.Resources.ricercafornitore_03
            Dim dialogo2 As String = My.Resources.ricercafornitore_04

            With Modifica
                .Name = "MOD"
                .FillWeight = 70
                .Text = dialogo1
                .HeaderText = ""
                .UseColumnTextForButtonValue = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With Aggiungi
                .Name = "CAN"
                .FillWeight = 70
                .Text = dialogo2
                .HeaderText = ""
                .UseColumnTextForButtonValue = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            DataGridView1.Columns.Add(Modifica)
            DataGridView1.Columns.Add(Aggiungi)

            ' Headers can only be renamed after binding, because the data columns exist only from
            ' that point.
            SetLanguageDGV()
            DataGridView1.ClearSelection()
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub SetLanguageDGV()

        'Popolazione dei titoli delle colonne della griglia
        '-----------------------------------------------------------------------------        
        Dim st1 As String = My.Resources.ricercafornitore_05
        Dim st2 As String = My.Resources.ricercafornitore_06
        Dim st3 As String = My.Resources.ricercafornitore_07
        Dim st4 As String = My.Resources.ricercafornitore_08
        Dim st5 As String = My.Resources.ricercafornitore_09
        Dim st6 As String = My.Resources.ricercafornitore_10
        Dim st7 As String = My.Resources.ricercafornitore_11
        Dim st8 As String = My.Resources.ricercafornitore_12
        Dim st9 As String = My.Resources.ricercafornitore_13

        With DataGridView1
            .Columns("Nome").HeaderText = st1
            .Columns("Piva").HeaderText = st2
            .Columns("Paese").HeaderText = st3
            .Columns("Città").HeaderText = st4
            .Columns("Indirizzo").HeaderText = st5
            .Columns("Provincia").HeaderText = st6
            .Columns("CAP").HeaderText = st7
            .Columns("Telefono").HeaderText = st8
            .Columns("Email").HeaderText = st9
        End With

    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if it is wired elsewhere. It acts only when
    ''' exactly one row is selected, and it reads the ID by position 11.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        If DataGridView1.SelectedRows.Count = 1 Then
            ' Only one edit form is used at a time: if one is already open, it is brought forward
            ' and the new selection is ignored.
            For Each Frame As Form In Application.OpenForms
                If TypeOf Frame Is ModificaFornitore Then
                    Frame.Activate()
                    Exit Sub
                End If
            Next
            Dim NewForm As New ModificaFornitore
            NewForm.MdiParent = Home
            NewForm.Show()
            ' The form is shown before its id is set and its data is loaded.
            NewForm.id = CInt(DataGridView1.SelectedRows.Item(0).Cells(11).Value)
            NewForm.x.CaricaDati(CInt(DataGridView1.SelectedRows.Item(0).Cells(11).Value))
            NewForm.RiempiCampi(NewForm.x)
        End If
    End Sub

    Private Sub AnnullaButton_Click_1(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ApriForm(NuovoFornitore, Home)

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicks are routed by comparing the column index with the named button columns, which
        ' Button1_Click has already added.
        If e.ColumnIndex = DataGridView1.Columns.Item("MOD").Index Then
            'MODIFICA FORNITORE
            'MODIFICA FORNITORE
            'MODIFICA FORNITORE
            'MODIFICA FORNITORE
            'MODIFICA FORNITORE
            For Each Frame As Form In Application.OpenForms
                If TypeOf Frame Is ModificaFornitore Then
                    Frame.Activate()
                    Exit Sub
                End If
            Next
            Dim NewForm As New ModificaFornitore
            NewForm.MdiParent = Home
            NewForm.Show()

            NewForm.id = CInt(DataGridView1.Rows(e.RowIndex).Cells("ID").Value)
            NewForm.x.CaricaDati(CInt(DataGridView1.Rows(e.RowIndex).Cells("ID").Value))

            NewForm.RiempiCampi(NewForm.x)

        ElseIf e.ColumnIndex = DataGridView1.Columns.Item("CAN").Index Then

            ' With the default resources, Yes confirms the deletion and any other answer leaves
            ' the row unchanged.
            Dim r As Object = MsgBox(dialog1 & (DataGridView1.Rows(e.RowIndex).Cells("Nome").Value) & dialog2, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If r = MsgBoxResult.Yes Then

                Dim Forn As New Fornitore
                ' The ID comes from the hidden column of the clicked row, not from the current
                ' selection.
                Forn.DeleteLogicoFornitore(CInt(DataGridView1.Rows(e.RowIndex).Cells("ID").Value))

                ' Running the search again with the current text reloads the grid from the
                ' database.
                Button1_Click()
            End If


        End If

    End Sub


End Class
