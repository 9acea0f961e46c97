' Form for entering a new grooming treatment, where the price typed is the gross amount. While the
' price is typed, the amount from CalcolaIvaDaTotale and the net remainder are shown live. On
' save, the fields are checked, the net price is worked out and a Trattamento is stored. Then the
' new row's identity links each ticked breed row from the grid, and any open ListaTrattamenti is
' refreshed.
Option Compare Text

Public Class NuovoTrattamentoToilettatura

    Private Sub PrezzoText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrezzoText.TextChanged
        If Not IsNumeric(PrezzoText.Text) Then
            IVA1Label.Text = ""
            Netto1Label.Text = ""
        Else
            Dim a As Decimal = CalcolaIvaDaTotale(PrezzoText.Text, PercIVA)
            IVA1Label.Text = FormatNumber(a, 2).ToString & " " & SimboloValuta
            ' Net is the entered price minus that amount, rounded to two places with banker's
            ' rounding, so 10.125 shows as 10.12.
            Netto1Label.Text = Math.Round(CDec(PrezzoText.Text) - a, 2, MidpointRounding.ToEven) & " " & SimboloValuta
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim prezzo As Decimal
        If Trim(PrezzoText.Text) = "" Then
            funzioni_pubbliche.MsgBox(NuovoTrattamento.war1, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' Dots become commas before the numeric test and the conversion, so "12.50" is read as
            ' 12,50.
            If IsNumeric(Replace(PrezzoText.Text, ".", ",")) Then
                prezzo = Replace(PrezzoText.Text, ".", ",")
                If prezzo = 0 Then
                    prezzo = 0
                End If
            Else
                ' A non-numeric price is not rejected; the treatment is saved with price 0.
                prezzo = 0
            End If

        End If
        ' Duration must be a positive multiple of 5: 25 passes, while 0 or 12 show war2 and stop.
        If NumericUpDown1.Value Mod 5 <> 0 Or NumericUpDown1.Value = 0 Then
            funzioni_pubbliche.MsgBox(NuovoTrattamento.war2, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The stored price is the net amount at three decimals, unlike the two shown in
        ' Netto1Label.
        prezzo = Math.Round(prezzo - CalcolaIvaDaTotale(prezzo, PercIVA), 3)
        Dim colore As String = CType("", String)
        Dim descrizione As String = CType("", String)
        Dim scorta_minima As Integer = CType(0, Integer)
        Dim trattamento As New Trattamento(NomeText.Text, CategoriaText.SelectedValue, CType(NumericUpDown1.Value, Integer), prezzo, 1, CentroUtente, False, 0, New Macchinario() With {.ID = 0}, colore, descrizione, scorta_minima)
        If trattamento.ControlloCampi() = True And trattamento.TrattamentoExist() = False Then
            ' The colour passed to the constructor is replaced here by the panel colour as an ARGB
            ' integer.
            trattamento.Colore = ColorePanel.BackColor.ToArgb
            trattamento.AddNewTrattamento(True)
            Dim TRA As New tratt_razza
            ' Read right after AddNewTrattamento so the breed links point at the row just
            ' inserted.
            Dim id_tr As Integer = RecuparaIdentity("Trattamento")
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' The "check" column is the one appended by loadRazzeInDGV.
                If row.Cells("check").Value = True Then
                    TRA.addtodb(id_tr, row.Cells("ID").Value)
                End If
            Next
            If VerificaFormAperto("ListaTrattamenti") Then
                ListaTrattamenti.dtTr = New Trattamento With {.Centro = CentroUtente}.RestituisciDataTableGestione(" minuti")
                ListaTrattamenti.cerca()
            End If
            _dtOpPublic = Nothing
            _DtTrattPublic = Nothing
            Dim risp = funzioni_pubbliche.MsgBox(My.Resources.nuovotratt_01, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            ' Yes clears name, duration, price and colour for another entry; category and breed
            ' ticks stay.
            If risp = MsgBoxResult.Yes Then
                NomeText.Text = ""
                NumericUpDown1.Value = 10
                PrezzoText.Text = ""
                ColorePanel.BackColor = Color.DarkRed
            Else
                Me.Close()
            End If

        End If
    End Sub
    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Friend Sub loadRazzeInDGV(ByVal datagridview1 As DataGridView)
        Dim Rz As New razza
        Dim dtrazze As DataTable = Rz.dt("DEL='False'")
        ' The grid is emptied first so repeated calls do not stack a second check column.
        datagridview1.Columns.Clear()
        Dim ChB1 As New DataGridViewCheckBoxColumn With
            {.Name = "check",
            .HeaderText = "",
            .FillWeight = 20}
        datagridview1.DataSource = dtrazze
        datagridview1.Columns.Add(ChB1)
        datagridview1.Columns("id").Visible = False
        datagridview1.Columns("DEL").Visible = False
    End Sub

    Private Sub NuovoTrattamentoToilettatura_Load() Handles MyBase.Load
        CaricaCategorieInComboBox(CategoriaText, False, False, False)
        loadRazzeInDGV(DataGridView1)
    End Sub

    Private Sub AddClienteButton_Click(sender As Object, e As EventArgs) Handles AddClienteButton.Click
        ' The button toggles AddCategoria, opening it at the mouse pointer or closing it if
        ' already open.
        If Not VerificaFormAperto("AddCategoria") Then
            AddCategoria.Location = New Point(MousePosition)
            AddCategoria.Show()
        Else
            AddCategoria.Close()
        End If
    End Sub
End Class
