' Fills a weekly appointment grid with the days Monday to Saturday as columns and quarter-hour
' slots from 8:00 to 20:00 as rows, and lets the user step the shown week forward or back.
' CaricaAppuntamentiinGriglia first rebuilds the 48 slot rows through CreaVista. It then reads
' each day's appointments and, for every quarter flag set on an appointment, writes its text into
' the cell that TrovaRow finds from the hour and quarter. Each cell's Tag keeps the appointment
' text so the following slot can tell whether it continues the same appointment. The three click
' handlers share DataDiAppoggio, the Monday being shown, which starts from LunedìData.
Option Compare Text

Public Class VistaSettimanale
    ''' <summary>
    ''' Monday of the selected week, set from outside the class; it must hold a real date before any
    ''' navigation button is used.
    ''' </summary>
    Friend LunedìData As Date = Nothing

    ''' <summary>
    ''' Values are produced by casting DayOfWeek, where Monday is 1 through Saturday 6, so names
    ''' match for those days; Sunday's DayOfWeek is 0, so Domenica (7) never comes out of that cast.
    ''' </summary>
    Enum GiornoDellaSettimana
        Lunedì = 1
        Martedì
        Mercoledì
        Giovedì
        Venerdì
        Sabato
        Domenica
    End Enum

    ''' <summary>
    ''' Rows are added in time order, so a slot's index is (hour − 8) × 4 + quarter − 1, giving 48
    ''' rows from 8:00 to 20:00; TrovaRow searches the Orario and Quarto values written here.
    ''' </summary>
    Private Sub CreaVista(DGV As DataGridView)
        DataGridView1.Rows.Clear()
        ' Starts at -1 because every insert is preceded by an increment, so the first row gets
        ' index 0.
        Dim i As Integer = -1

        For ora As Integer = 8 To 19
            i += 1
            DGV.Rows.Insert(i)
            DGV("ora", i).Value = ora & ":00" & " - " & ora & ":15"
            DGV("Orario", i).Value = ora
            DGV("Quarto", i).Value = 1
            i += 1
            DGV.Rows.Insert(i)
            DGV("ora", i).Value = ora & ":15" & " - " & ora & ":30"
            DGV("Orario", i).Value = ora
            DGV("Quarto", i).Value = 2
            i += 1
            DGV.Rows.Insert(i)
            DGV("ora", i).Value = ora & ":30" & " - " & ora & ":45"
            DGV("Orario", i).Value = ora
            DGV("Quarto", i).Value = 3
            i += 1
            DGV.Rows.Insert(i)
            ' The end label rolls to the next hour, so hour 19 quarter 4 reads "19:45 - 20:00".
            DGV("ora", i).Value = ora & ":45" & " - " & CInt(ora + 1) & ":00"
            DGV("Orario", i).Value = ora
            DGV("Quarto", i).Value = 4
        Next
    End Sub

    ''' <summary>
    ''' Expects a Monday date; column index gg (1 to 6) is used as the day column, so the grid must
    ''' have its day columns at positions 1 to 6.
    ''' </summary>
    Sub CaricaAppuntamentiinGriglia(DataLunedì As Date)
        ' Cancella la griglia e la prepara per i rows da inserire
        CreaVista(DataGridView1)
        ' Creo l'appuntamento
        Dim app As New Appuntamento
        app.Centro = CentroUtente

        ' Si parte dalla data del lunedì
        Dim GiornoData As Date = DataLunedì
        ' per ogni giorno carica l'elenco degli appuntamenti
        ' la data di partenza corrisponde al lunedì (gg=1)
        For gg = 1 To 6
            ' Carica l'elenco degli appuntamenti
            If gg > 1 Then GiornoData = DateAdd(DateInterval.Day, 1, GiornoData)
            ' After the first pass the date moves on one day, so gg = 6 is five days after
            ' DataLunedì.
            Dim tab As DataTable = app.AppuntamentiGiornoNonAnnullati(GiornoData, UtenteLoggato.CodiceCentro, 0, False)
            ' For a date that is not a Monday start, a Sunday would cast to 0 and its header would
            ' show "0" instead of a name.
            Dim Giorno As GiornoDellaSettimana = GiornoData.DayOfWeek
            DataGridView1.Columns.Item(gg).HeaderText = Giorno.ToString & vbCrLf & GiornoData.ToShortDateString
            ' Client, treatment and operator are each loaded from the ids held in the appointment
            ' row to build the two-line cell text.
            For Each c As DataRow In tab.Rows
                Dim clien As New Cliente
                Dim tratt As New Trattamento
                Dim ute As New Utente
                clien.CaricaDati(c.Item("Cliente"))
                tratt.CaricaDati(c.Item("Trattamento"))
                ute.CaricaDati(c.Item("Operatrice"))
                Dim CellText As String = clien.Cognome & " " & clien.Nome _
                        & " (" & tratt.Nome & ")" & vbCrLf & ute.Nome & " " & ute.Cognome
                ' Carica le attività per il quarto 1
                Dim cnc As New System.Drawing.ColorConverter
                ' The quarter-1 block is the only one that sets the red or black text colour and
                ' the font, and the only one that writes text into row 0.
                If c.Item("Quarto1") = True Then
                    ' When the hour has no row (outside 8 to 19), TrovaRow returns 0 and the
                    ' appointment is placed in the first row.
                    Dim riga As Integer = TrovaRow(c.Item("Ora"), 1, gg)
                    ' The Tag is written before the previous-row comparison so that the next slot
                    ' of this appointment finds this slot's text.
                    DataGridView1.Rows(riga).Cells(gg).Tag = CellText
                    With DataGridView1
                        If c.Item("Annullato") = True Then
                            .Rows(riga).Cells(gg).Style.ForeColor = Color.Red
                        Else
                            .Rows(riga).Cells(gg).Style.ForeColor = Color.Black
                        End If
                        ' The slot turns bold when this day's cell already holds an earlier
                        ' appointment. Font and ForeColor are set on this day's cell only.
                        If Not IsNothing(.Rows(riga).Cells(gg).Value) Then
                            .Rows(riga).Cells(gg).Style.Font = New Font(SystemFonts.DefaultFont.Name, 8, FontStyle.Bold)
                        Else
                            .Rows(riga).Cells(gg).Style.Font = New Font(SystemFonts.DefaultFont.Name, 8, FontStyle.Regular)
                        End If
                        ' For quarter 1, riga − 1 is the previous hour's quarter 4, so the "#"
                        ' continuation also works across hours, but only if that earlier slot was
                        ' already filled, which depends on the row order of the table.
                        If riga > 0 Then
                            .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                            ' A slot whose previous row in the same day holds the same appointment
                            ' text becomes "#" with its text colour set to the background. A
                            ' multi-slot appointment then shows its text only once. Option Compare
                            ' Text makes this comparison case-insensitive.
                            If .Rows(riga - 1).Cells(gg).Tag <> CellText Then
                                .Rows(riga).Cells(gg).Value = CellText
                            Else
                                .Rows(riga).Cells(gg).Value = "#"
                                .Rows(riga).Cells(gg).Style.ForeColor = cnc.ConvertFromString(c.Item("Colore"))
                            End If
                        ElseIf riga = 0 Then
                            .Rows(riga).Cells(gg).Value = CellText
                            .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                        End If
                        ' The ID cell belongs to the whole time row, not to one day, so all six
                        ' days share it and the last appointment processed for that slot wins;
                        ' Monday and Tuesday at 9:00 both write row 4, and Tuesday's ID remains.
                        DataGridView1.Rows(riga).Cells("ID").Value = c.Item("ID")
                    End With
                End If

                ' Carica le attività per il quarto 2
                If c.Item("Quarto2") = True Then
                    Dim riga As Integer = TrovaRow(c.Item("Ora"), 2, gg)
                    DataGridView1.Rows(riga).Cells(gg).Tag = CellText
                    With DataGridView1
                        ' Here riga is 0 only when the hour has no row; then only the Tag and ID
                        ' are written and no text appears.
                        If riga > 0 Then
                            .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                            If .Rows(riga - 1).Cells(gg).Tag <> CellText Then
                                .Rows(riga).Cells(gg).Value = CellText
                            Else
                                .Rows(riga).Cells(gg).Value = "#"
                                .Rows(riga).Cells(gg).Style.ForeColor = cnc.ConvertFromString(c.Item("Colore"))
                            End If
                        End If
                        DataGridView1.Rows(riga).Cells("ID").Value = c.Item("ID")
                    End With
                End If
                ' Carica le attività per il quarto 3
                If c.Item("Quarto3") = True Then
                    Dim riga As Integer = TrovaRow(c.Item("Ora"), 3, gg)
                    DataGridView1.Rows(riga).Cells(gg).Tag = CellText
                    With DataGridView1
                        ' Unlike quarters 1 and 2, the background is set before the riga test, so
                        ' even a row-0 placement is coloured.
                        .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                        .Rows(riga).Cells("ID").Value = c.Item("ID")
                        If riga > 0 Then
                            .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                            If .Rows(riga - 1).Cells(gg).Tag <> CellText Then
                                .Rows(riga).Cells(gg).Value = CellText
                            Else
                                .Rows(riga).Cells(gg).Value = "#"
                                .Rows(riga).Cells(gg).Style.ForeColor = cnc.ConvertFromString(c.Item("Colore"))
                            End If
                        End If
                        DataGridView1.Rows(riga).Cells("ID").Value = c.Item("ID")
                    End With
                End If
                ' Carica le attività per il quarto 4
                If c.Item("Quarto4") = True Then
                    Dim riga As Integer = TrovaRow(c.Item("Ora"), 4, gg)
                    DataGridView1.Rows(riga).Cells(gg).Tag = CellText
                    With DataGridView1
                        .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                        .Rows(riga).Cells("ID").Value = c.Item("ID")
                        If riga > 0 Then
                            .Rows(riga).Cells(gg).Style.BackColor = cnc.ConvertFromString(c.Item("Colore"))
                            If .Rows(riga - 1).Cells(gg).Tag <> CellText Then
                                .Rows(riga).Cells(gg).Value = CellText
                            Else
                                .Rows(riga).Cells(gg).Value = "#"
                                .Rows(riga).Cells(gg).Style.ForeColor = cnc.ConvertFromString(c.Item("Colore"))
                            End If
                        End If
                        DataGridView1.Rows(riga).Cells("ID").Value = c.Item("ID")
                    End With
                End If

            Next
        Next
        ' Clears the default current-cell highlight left after the rows were rebuilt.
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Scans every row and keeps the last match, returning 0 when nothing matches; hour 10, quarter
    ''' 3 gives (10 − 8) × 4 + 2 = 10. The gg argument plays no part in the search.
    ''' </summary>
    Private Function TrovaRow(Orario As Integer, Quarto As Integer, Optional gg As Integer = 0)
        Dim rw = 0
        For Each riga As DataGridViewRow In DataGridView1.Rows
            If riga.Cells("Orario").Value = Orario And riga.Cells("Quarto").Value = Quarto Then
                rw = riga.Index
            End If
        Next
        Return rw
    End Function
    ''' <summary>
    ''' Nothing here is Date.MinValue and marks that no forward or back step has happened yet.
    ''' </summary>
    Dim DataDiAppoggio As Date = Nothing
    Private Sub SettimanaAvanti_Click(sender As Object, e As EventArgs) Handles SettimanaAvanti.Click
        ' The first step moves from LunedìData, later steps from the week already shown; two
        ' forward clicks show LunedìData plus 14 days.
        If DataDiAppoggio = Nothing Then
            DataDiAppoggio = DateAdd(DateInterval.Day, 7, LunedìData)
        Else
            DataDiAppoggio = DateAdd(DateInterval.Day, 7, DataDiAppoggio)
        End If
        CaricaAppuntamentiinGriglia(DataDiAppoggio)
    End Sub

    Private Sub SettimanaSelezionata_Click(sender As Object, e As EventArgs) Handles SettimanaSelezionata.Click
        ' Resets the navigation base, so the next forward or back step is again relative to the
        ' selected week.
        DataDiAppoggio = LunedìData
        CaricaAppuntamentiinGriglia(LunedìData)
    End Sub

    Private Sub SettimanaIndietro_Click(sender As Object, e As EventArgs) Handles SettimanaIndietro.Click
        If DataDiAppoggio = Nothing Then
            ' If LunedìData was never set, this subtracts 7 days from Date.MinValue and DateAdd
            ' raises an exception.
            DataDiAppoggio = DateAdd(DateInterval.Day, -7, LunedìData)
        Else
            DataDiAppoggio = DateAdd(DateInterval.Day, -7, DataDiAppoggio)
        End If
        CaricaAppuntamentiinGriglia(DataDiAppoggio)
    End Sub

End Class
