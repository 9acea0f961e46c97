' Loads the shift-management form and fills its weekly shift editor for the chosen operator. On
' load it fills the operator combo, sets the part-time tooltips, loads today's clock-ins and shows
' or hides controls by account category. Picking an operator filters the datatableTurni field and
' sets seven day blocks. Each block has Full, PartTime and Rip radios, a main from/to picker pair
' and a return pair, which the PartTime handlers enable. datatableTurni is only read here, so it
' must hold the shift rows before an operator is picked.
Option Compare Text

Imports System.Windows.Forms.DataVisualization.Charting
Imports SourceGrid

Partial Public Class GestioneTurni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the combo before the clock-in grid, so its placeholder row is at index 0 before the
    ''' user can pick anything.
    ''' </summary>
    Private Sub GestioneTurni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaComboOperatriciNoMacchinari(ComboBox1)
        ' The same tooltip goes on all seven part-time radios, one per weekday block.
        tt.SetToolTip(PartTime1Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime2Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime3Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime4Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime5Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime6Radio, "In caso di part-time il rientro è solo eventuale")
        tt.SetToolTip(PartTime7Radio, "In caso di part-time il rientro è solo eventuale")

        ' The attendance-report button shows only when the premium flag for that module is set.
        presenzeButton.Visible = ModuloAccesso.LockPremium.moduloReportisticaPresenze
        ' Fills the clock-in grid for today's date; the date can then be changed through
        ' dataRifGroupBox, which only administrators see.
        LoadTimbratureDay(Today.Date)
        timbratureDataGridView.ClearSelection()
        ' Any category other than Amministratore gets a read-only view: no shifts tab, no settings
        ' and no reference-date box.
        If Not ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            TabControl1.HideTabPage("turniTabPage")
            settingsButton.Visible = False
            dataRifGroupBox.Visible = False
            ' With the other controls hidden, the grid is docked to fill the space they leave.
            timbratureDataGridView.Dock = DockStyle.Fill

        Else
            ' Only administrators see the edit and delete columns of the clock-in grid and the
            ' report button.
            timbratureDataGridView.Columns("edit").Visible = True
            timbratureDataGridView.Columns("elimina").Visible = True
            reportButton.Visible = True


        End If
    End Sub

    Private Sub GestioneTurni_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Clears the selection again once the form is shown, since the grid can select its first
        ' cell when first displayed, after the clear done in Load.
        timbratureDataGridView.ClearSelection()
    End Sub
    ''' <summary>
    ''' Binds the combo to the rows from RestituisciDTOperatrici that have no idUt, with a
    ''' "Seleziona..." row first. The bound values are the ID column, which the ComboBox1 handler
    ''' puts into its filter.
    ''' </summary>
    Friend Sub CaricaComboOperatriciNoMacchinari(targetCombo As ComboBox)
        Dim datatable1 As DataTable = New Utente().RestituisciDTOperatrici()

        ' When the source table is empty the combo is left unbound, so it shows no placeholder
        ' either.
        If datatable1.Rows.Count > 0 Then
            ' Keeps only rows whose idUt is null; Clone and ImportRow then copy them into a new
            ' table with the same schema.
            Dim drArr As DataRow() = datatable1.Select("idUt IS NULL")
            Dim dt As DataTable = New DataTable ' follow these steps to create a copy of the table
            dt = datatable1.Clone() ' copies the schema of the source table
            For Each dr As DataRow In drArr
                dt.ImportRow(dr) ' import rows of the table
            Next
            ' The placeholder is filled by column position: column 0 gets the text and column 1
            ' gets 0. It is inserted at index 0, which the ComboBox1 handler treats as no operator
            ' chosen.
            Dim dr2 As DataRow = dt.NewRow
            dr2.Item(0) = "Seleziona..."
            dr2.Item(1) = 0
            dt.Rows.InsertAt(dr2, 0)

            ' The table is bound only after the placeholder is in place, so the first item shown
            ' is "Seleziona...".
            targetCombo.DataSource = dt
            targetCombo.ValueMember = "ID"
            targetCombo.DisplayMember = "NAME"
        End If

    End Sub

    ''' <summary>
    ''' The day's panel and return checkbox are enabled only while part-time is selected; the six
    ''' handlers below do the same for days 2 to 7.
    ''' </summary>
    Private Sub PartTime1Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime1Radio.CheckedChanged
        Panel1.Enabled = PartTime1Radio.Checked
        CheckBox1.Enabled = PartTime1Radio.Checked
        If Not PartTime1Radio.Checked Then
            ' Leaving part-time clears the return checkbox, so a return is not kept for a
            ' full-time or rest day.
            CheckBox1.Checked = False
        End If

    End Sub

    Private Sub PartTime2Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime2Radio.CheckedChanged
        Panel2.Enabled = PartTime2Radio.Checked
        CheckBox2.Enabled = PartTime2Radio.Checked
        If Not PartTime2Radio.Checked Then
            CheckBox2.Checked = False
        End If
    End Sub

    Private Sub PartTime3Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime3Radio.CheckedChanged
        Panel3.Enabled = PartTime3Radio.Checked
        CheckBox3.Enabled = PartTime3Radio.Checked
        If Not PartTime3Radio.Checked Then
            CheckBox3.Checked = False
        End If
    End Sub

    Private Sub PartTime4Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime4Radio.CheckedChanged
        Panel4.Enabled = PartTime4Radio.Checked
        CheckBox4.Enabled = PartTime4Radio.Checked
        If Not PartTime4Radio.Checked Then
            CheckBox4.Checked = False
        End If
    End Sub

    Private Sub PartTime5Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime5Radio.CheckedChanged
        Panel5.Enabled = PartTime5Radio.Checked
        CheckBox5.Enabled = PartTime5Radio.Checked
        If Not PartTime5Radio.Checked Then
            CheckBox5.Checked = False
        End If
    End Sub

    Private Sub PartTime6Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime6Radio.CheckedChanged
        Panel6.Enabled = PartTime6Radio.Checked
        CheckBox6.Enabled = PartTime6Radio.Checked
        If Not PartTime6Radio.Checked Then
            CheckBox6.Checked = False
        End If
    End Sub

    Private Sub PartTime7Radio_CheckedChanged(sender As Object, e As EventArgs) Handles PartTime7Radio.CheckedChanged
        Panel7.Enabled = PartTime7Radio.Checked
        CheckBox7.Enabled = PartTime7Radio.Checked
        If Not PartTime7Radio.Checked Then
            CheckBox7.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the seven day blocks from datatableTurni for the chosen operator.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChangedd(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index 0 is the placeholder and -1 means no selection; both set every day to full time
        ' and empty DataGridView1.
        If ComboBox1.SelectedIndex <= 0 Then
            Full1.Checked = True
            Full2.Checked = True
            Full3.Checked = True
            Full4.Checked = True
            Full5.Checked = True
            Full6.Checked = True
            Full7.Checked = True
            DataGridView1.Columns.Clear()
            Return
        End If
        ' Removes the previous operator's columns before anything is loaded; they are not rebuilt
        ' on the early return below.
        DataGridView1.Columns.Clear()
        ' The selected ID is joined into the filter text; for example, ID 5 gives "idUt=5". The
        ' matching rows are copied into dt.
        Dim drArr As DataRow() = datatableTurni.Select("idUt=" & ComboBox1.SelectedValue)
        Dim dt As DataTable = datatableTurni.Clone() ' follow these steps to create a copy of the table
        For Each dr As DataRow In drArr
            dt.ImportRow(dr) ' import rows of the table
        Next
        ' An operator with no shift rows gets every day set to full time, and LoadFuoriTurno is
        ' not called.
        If dt.Rows.Count <= 0 Then
            Full1.Checked = True
            Full2.Checked = True
            Full3.Checked = True
            Full4.Checked = True
            Full5.Checked = True
            Full6.Checked = True
            Full7.Checked = True
            Return
        End If

        ' Every day starts as full time, so a day with no row does not keep the previous operator's state.
        Full1.Checked = True
        Full2.Checked = True
        Full3.Checked = True
        Full4.Checked = True
        Full5.Checked = True
        Full6.Checked = True
        Full7.Checked = True
        ' Days are numbered 1 to 7, and each number picks the controls with the same suffix.
        For daygiorno As Integer = 1 To 7
            Dim drArr1 As DataRow() = dt.Select("day=" & daygiorno)
            ' A day can have more than one row; each is applied in turn, so the last row of a type
            ' wins. Example: two part-time rows for day 3, one without Rientro from 9:00 to 13:00
            ' and one with Rientro from 15:00 to 18:00. This sets da3/a3 to 9:00–13:00, checks
            ' CheckBox3 and sets da33/a33 to 15:00–18:00.
            For Each dr1 As DataRow In drArr1
                If daygiorno = 1 Then
                    ' tipo 1 is full time: the main pickers get fixed times, 8:00 to 12:00 today,
                    ' instead of the row's da and a.
                    If (dr1("tipo") = 1) Then
                        Full1.Checked = True
                        da1.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a1.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        ' The radio is checked before the return checkbox, because its handler is
                        ' what enables CheckBox1.
                        PartTime1Radio.Checked = True
                        ' Rientro picks which picker pair gets the row's times: the return pair
                        ' when true, the main pair when false.
                        If CBool(dr1("Rientro")) Then
                            CheckBox1.Checked = True
                            da11.Value = CDate(dr1("da"))
                            a11.Value = CDate(dr1("a"))
                        Else
                            da1.Value = CDate(dr1("da"))
                            a1.Value = CDate(dr1("a"))
                        End If
                    Else
                        ' Any tipo other than 1 or 2 is shown as a rest day.
                        Rip1.Checked = True
                    End If
                ElseIf daygiorno = 2 Then
                    If (dr1("tipo") = 1) Then
                        Full2.Checked = True
                        da2.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a2.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime2Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox2.Checked = True
                            da22.Value = CDate(dr1("da"))
                            a22.Value = CDate(dr1("a"))
                        Else
                            da2.Value = CDate(dr1("da"))
                            a2.Value = CDate(dr1("a"))
                        End If
                    Else
                        Rip2.Checked = True
                    End If
                ElseIf daygiorno = 3 Then
                    If (dr1("tipo") = 1) Then
                        Full3.Checked = True
                        da3.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a3.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime3Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox3.Checked = True
                            da33.Value = CDate(dr1("da"))
                            a33.Value = CDate(dr1("a"))
                        Else
                            da3.Value = CDate(dr1("da"))
                            a3.Value = CDate(dr1("a"))
                        End If
                    Else
                        Rip3.Checked = True
                    End If
                ElseIf daygiorno = 4 Then
                    If (dr1("tipo") = 1) Then
                        Full4.Checked = True
                        da4.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a4.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime4Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox4.Checked = True
                            da44.Value = CDate(dr1("da"))
                            a44.Value = CDate(dr1("a"))
                        Else
                            da4.Value = CDate(dr1("da"))
                            a4.Value = CDate(dr1("a"))
                        End If
                    Else
                        RIp4.Checked = True
                    End If
                ElseIf daygiorno = 5 Then
                    If (dr1("tipo") = 1) Then
                        Full5.Checked = True
                        da5.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a5.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime5Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox5.Checked = True
                            da55.Value = CDate(dr1("da"))
                            a55.Value = CDate(dr1("a"))
                        Else
                            da5.Value = CDate(dr1("da"))
                            a5.Value = CDate(dr1("a"))
                        End If
                    Else
                        Rip5.Checked = True
                    End If
                ElseIf daygiorno = 6 Then
                    If (dr1("tipo") = 1) Then
                        Full6.Checked = True
                        da6.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a6.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime6Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox6.Checked = True
                            da66.Value = CDate(dr1("da"))
                            a66.Value = CDate(dr1("a"))
                        Else
                            da6.Value = CDate(dr1("da"))
                            a6.Value = CDate(dr1("a"))
                        End If
                    Else
                        Rip6.Checked = True
                    End If
                Else
                    ' Day 7 reaches this final branch, which works like the other six.
                    If (dr1("tipo") = 1) Then
                        Full7.Checked = True
                        da7.Value = New DateTime(Today.Year, Today.Month, Today.Day, 8, 0, 0)
                        a7.Value = New DateTime(Today.Year, Today.Month, Today.Day, 12, 0, 0)
                    ElseIf (dr1("tipo") = 2) Then
                        PartTime7Radio.Checked = True
                        If CBool(dr1("Rientro")) Then
                            CheckBox7.Checked = True
                            da77.Value = CDate(dr1("da"))
                            a77.Value = CDate(dr1("a"))
                        Else
                            da7.Value = CDate(dr1("da"))
                            a7.Value = CDate(dr1("a"))
                        End If
                    Else
                        Rip7.Checked = True
                    End If
                End If
            Next
        Next
        ' Runs only when the operator has shift rows, after all seven days are set.
        LoadFuoriTurno()
    End Sub


End Class
