' Manages an operator's holiday periods and daily lunch break, plus the default lengths of the
' lunch break and service-leave treatments, all stored through SqlServerCe. Loading the form fills
' the operator combo and the two duration spinners. Choosing an operator loads that operator's
' periods into dt, which feeds the grid and the lunch-break controls. Adding holidays, deleting
' them and saving the lunch break each check for overlaps first. The overlap checks work on the
' shared tables in dtPublic, which are loaded only when empty and set to Nothing after every write
' so the next check reloads them.
Option Compare Text
Imports System.Data.SqlServerCe

Public Class GestioneFerie
    Private FerieDefault As New Ferie
    Private dt As DataTable = Nothing

    ''' <summary>
    ''' Reads the configured lunch-break length from the Trattamento row flagged Super. Returns 15
    ''' if no row matches or the query fails. If several rows match, the last one read wins.
    ''' </summary>
    Public Function ReturnMinPausaPranzo() As Integer
        Dim durExp As Integer = 15
        ' The connection is created here and closed in Finally, so nothing stays open after an
        ' error. Errors are handed to Stack.CatchError along with the command.
        Dim cmd As New SqlCeCommand("SELECT Durata FROM Trattamento WHERE Nome='Pausa pranzo' AND Super='True'", New SqlCeConnection(Conn.ConnectionString))
        Try
            cmd.Connection.Open()
            Dim rd As SqlCeDataReader = cmd.ExecuteReader
            While rd.Read
                durExp = CInt(rd(0))
            End While
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return durExp
    End Function

    ''' <summary>
    ''' Same pattern as ReturnMinPausaPranzo, but for the service-leave row. It also defaults to 15.
    ''' </summary>
    Public Function ReturnMinPermesso() As Integer
        Dim durExp As Integer = 15
        Dim cmd As New SqlCeCommand("SELECT Durata FROM Trattamento WHERE Nome='Permesso di servizio' AND Super='True'", New SqlCeConnection(Conn.ConnectionString))
        Try
            cmd.Connection.Open()
            Dim rd As SqlCeDataReader = cmd.ExecuteReader
            While rd.Read
                durExp = CInt(rd(0))
            End While
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return durExp
    End Function

    ''' <summary>
    ''' Writes the lunch-break spinner value back to Durata. Button1_Click calls it only after
    ''' checking that the value is a positive multiple of 5.
    ''' </summary>
    Public Sub setMinPausaPranzo()
        Dim Cmd As New SqlCeCommand("UPDATE Trattamento SET Durata=@d WHERE Nome='Pausa pranzo' AND Super='True'", New SqlCeConnection(Conn.ConnectionString))
        Try
            Cmd.Parameters.AddWithValue("@d", NumericUpDown1.Value)
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, Cmd, "")
        Finally
            If Cmd.Connection.State = ConnectionState.Open Then Cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the service-leave spinner value back, with the same validation done beforehand by
    ''' Button1_Click.
    ''' </summary>
    Public Sub setMinPermessoServizio()
        Dim Cmd As New SqlCeCommand("UPDATE Trattamento SET Durata=@d WHERE Nome='Permesso di servizio' AND Super='True'", New SqlCeConnection(Conn.ConnectionString))
        Try
            Cmd.Parameters.AddWithValue("@d", NumericUpDown2.Value)
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, Cmd, "")
        Finally
            If Cmd.Connection.State = ConnectionState.Open Then Cmd.Connection.Close()
        End Try
    End Sub

    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the operator combo only from rows whose idUt is NULL. It then loads both spinners and
    ''' shows the attendance button only when LockPremium allows it.
    ''' </summary>
    Private Sub GestioneFerie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtOp As DataTable = New Utente().RestituisciDTOperatrici()

        If dtOp.Rows.Count > 0 Then
            ' carico i dati delle operatrici 
            Dim res() As DataRow = dtOp.Select("idUt IS NULL")
            Dim dtEff As DataTable = New DataTable
            ' Clone copies the columns but no rows, so only the filtered rows imported below end
            ' up in the combo's source.
            dtEff = dtOp.Clone
            For Each r As DataRow In res
                dtEff.ImportRow(r)
            Next
            ' The extra "Seleziona..." row is inserted at index 0. Every "SelectedIndex <= 0"
            ' guard in this class treats that position as "no operator chosen". Column 11 is set
            ' to 0 so that column is not left empty.
            Dim newrow As DataRow = dtEff.NewRow
            newrow(0) = "Seleziona..."
            newrow(11) = 0
            dtEff.Rows.InsertAt(newrow, 0)
            Me.ComboBox1.DataSource = dtEff
            Me.ComboBox1.ValueMember = "ID"
            Me.ComboBox1.DisplayMember = "NAME"
        End If
        NumericUpDown1.Value = ReturnMinPausaPranzo()
        NumericUpDown2.Value = ReturnMinPermesso()
        presenzeButton.Visible = LockPremium.moduloReportisticaPresenze
    End Sub

    ''' <summary>
    ''' Reloads the selected operator's periods into dt, which Button1_Click later reuses. Rows with
    ''' tipo=1 become grid lines such as "Dal 01/03/2016 al 05/03/2016", carrying the row ID that
    ''' the delete handler needs.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted() Handles ComboBox1.SelectionChangeCommitted
        dt = FerieDefault.returndtutente(CInt(ComboBox1.SelectedValue))
        DataGridView1.Rows.Clear()
        Dim cRes() As DataRow = dt.Select("tipo=1")
        For Each r As DataRow In cRes
            DataGridView1.Rows.Add(r("ID"), "Dal " & CDate(r("dal")).ToShortDateString & " al " & CDate(r("al")).ToShortDateString)
        Next
        DataGridView1.ClearSelection()
        ' carica la data d'inizio della pausa pranzo
        Dim pRes() As DataRow = dt.Select("tipo=2")
        ' Unchecked by default. If there are several tipo=2 rows, each one overwrites pCheck, so
        ' the last row decides.
        pCheck.Checked = False
        For Each r As DataRow In pRes
            If r("check") = True Then
                Dim dal As DateTime = CDate(r("dal"))
                Dim al As DateTime = CDate(r("al"))
                Dim di As DateTime = CDate(r("ultdate"))

                ' Only hour and minute are kept, on a fixed date. Every lunch-break time in this
                ' class is built the same way, so they compare by time of day alone.
                dalledatetime.Value = New DateTime(2016, 1, 1, dal.Hour, dal.Minute, 0)
                alledatetime.Value = New DateTime(2016, 1, 1, al.Hour, al.Minute, 0)
                datainiziopranzodatetime.Value = di.Date
                pCheck.Checked = True
            Else
                pCheck.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Validates the input, then inserts or updates the operator's tipo=2 record, saves both
    ''' default durations and closes the form. The tipo=2 record is written even when pCheck is
    ''' unchecked, with check False and the current picker values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex <= 0 Then MsgBox("Attenzione, inserire prima l'operatore!", MsgBoxStyle.Exclamation) : Exit Sub
        ' For example, 25 passes. 27 fails (27 Mod 5 = 2), and so does 0.
        If NumericUpDown1.Value Mod 5 <> 0 Or NumericUpDown1.Value <= 0 Then
            MsgBox("Attenzione, la durata della pausa pranzo deve essere un multiplo di 5!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If NumericUpDown2.Value Mod 5 <> 0 Or NumericUpDown2.Value <= 0 Then
            MsgBox("Attenzione, la durata del permesso di servizio deve essere un multiplo di 5!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If pCheck.Checked = True Then
            If dalledatetime.Value.Minute Mod 5 <> 0 Then
                MsgBox("Attenzione, i minuti della pausa pranzo devono essere un multiplo di 5!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If alledatetime.Value.Minute Mod 5 <> 0 Then
                MsgBox("Attenzione, i minuti della pausa pranzo devono essere un multiplo di 5!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Compares minutes since midnight. For example, a start of 13:00 (780) with an end of
            ' 12:30 (750) is rejected. Equal start and end are accepted.
            If alledatetime.Value.Hour * 60 + alledatetime.Value.Minute < dalledatetime.Value.Hour * 60 + dalledatetime.Value.Minute Then
                MsgBox("Attenzione, l'orario di fine della pausa pranzo non può precedere quello di inizio!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim toControlIntersezionePausaPranzo As String = ControlloIntersezionePausaPranzoConAppuntamenti(New DateTime(2016, 1, 1, dalledatetime.Value.Hour, dalledatetime.Value.Minute, 0), New DateTime(2016, 1, 1, alledatetime.Value.Hour, alledatetime.Value.Minute, 0))
            If toControlIntersezionePausaPranzo <> "" Then
                MsgBox("Attenzione: impossibile inserire questo intervallo per la pausa pranzo automatica, per farlo spostare o eliminare i seguenti appuntamenti" & vbNewLine & toControlIntersezionePausaPranzo, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' se esiste già una pausa pranzo, lo aggiorno
        Dim PauseRes() As DataRow = dt.Select("tipo=2")
        If PauseRes.Length = 0 Then
            ' non ho ancora la pausa pranzo, la inserisco
            Dim newF As New Ferie
            newF.dal = New DateTime(2016, 1, 1, dalledatetime.Value.Hour, dalledatetime.Value.Minute, 0)
            newF.al = New DateTime(2016, 1, 1, alledatetime.Value.Hour, alledatetime.Value.Minute, 0)
            newF.check = pCheck.Checked
            newF.tipo = Ferie.TipoDiPeriodo.Pranzo
            newF.ut = New Utente With {.ID = CInt(ComboBox1.SelectedValue)}
            newF.ultdate = datainiziopranzodatetime.Value.Date
            newF.addtodb()
        Else
            ' devo modificare la pausa pranzo
            Dim newF As New Ferie
            newF.dal = New DateTime(2016, 1, 1, dalledatetime.Value.Hour, dalledatetime.Value.Minute, 0)
            newF.al = New DateTime(2016, 1, 1, alledatetime.Value.Hour, alledatetime.Value.Minute, 0)
            newF.check = pCheck.Checked
            newF.tipo = Ferie.TipoDiPeriodo.Pranzo
            newF.ut = New Utente With {.ID = CInt(ComboBox1.SelectedValue)}
            newF.ultdate = datainiziopranzodatetime.Value.Date
            newF.edit(CInt(PauseRes(0)!ID))
        End If
        ' Clearing the shared cache makes the next overlap check reload periods from the database.
        dtPublic.dtFeriePublic = Nothing

        setMinPausaPranzo()
        setMinPermessoServizio()
        MsgBox("Modifiche salvate con successo!", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three lunch-break pickers are editable only while the automatic break is enabled.
    ''' </summary>
    Private Sub pCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pCheck.CheckedChanged
        dalledatetime.Enabled = pCheck.Checked
        alledatetime.Enabled = pCheck.Checked
        datainiziopranzodatetime.Enabled = pCheck.Checked
    End Sub

    ''' <summary>
    ''' Adds a whole-day holiday range after three checks in order: the range order, overlap with
    ''' the operator's existing holidays, and overlap with the operator's appointments. On success
    ''' it clears the cache and reloads the grid.
    ''' </summary>
    Private Sub AggiungiFerieButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiFerieButton.Click
        If ComboBox1.SelectedIndex <= 0 Then Exit Sub
        ' controllo l'intersezione con ferie e appuntamenti
        If DateTimePicker2.Value.Date < DateTimePicker1.Value.Date Then
            MsgBox("Intervallo di date non valido!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Both ends are passed as .Date, so ConvertDateTimeInRange yields every calendar day of
        ' the range, inclusive.
        If Not ControlloIntersezioneConFerie(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) Then
            MsgBox("Attenzione: impossibile inserire questo periodo di ferie poichè ne risulta già uno esistente nello stesso periodo", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim result As String = ControlloIntersezioneConAppuntamenti(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        If result <> "" Then
            MsgBox("Attenzione: impossibile inserire questo periodo di ferie, Per farlo spostare o eliminare i seguenti appuntamenti" & vbNewLine & result, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' se tutto ok, inserisco le ferie
        Dim newF As New Ferie
        newF.dal = DateTimePicker1.Value.Date
        newF.al = DateTimePicker2.Value.Date
        newF.check = True
        newF.tipo = Ferie.TipoDiPeriodo.Ferie
        newF.ut = New Utente With {.ID = CInt(ComboBox1.SelectedValue)}
        newF.ultdate = Now
        newF.addtodb()
        dtPublic.dtFeriePublic = Nothing
        ComboBox1_SelectionChangeCommitted()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' Only a click in the last grid column triggers deletion. The row's hidden ID cell
        ' identifies the period to delete.
        If DataGridView1(e.ColumnIndex, e.RowIndex).ColumnIndex = DataGridView1.ColumnCount - 1 Then
            Select Case MsgBox("Sei sicuro di voler eliminare questo periodo di ferie?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                Case MsgBoxResult.Yes
                    Me.Cursor = Cursors.WaitCursor
                    FerieDefault.delete(CInt(DataGridView1("ID", e.RowIndex).Value))
                    ' Reloads the grid from the database so it matches the deletion.
                    ComboBox1_SelectionChangeCommitted()
                    dtPublic.dtFeriePublic = Nothing
                    Me.Cursor = Cursors.Default
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns False as soon as any day of the requested range is also a day of an existing tipo=1
    ''' period of the selected operator. Each day is checked through IsInCollection using its string
    ''' form. Periods of other operators and other types are skipped.
    ''' </summary>
    Private Function ControlloIntersezioneConFerie(Da As DateTime, a As DateTime) As Boolean
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = New Ferie().returndt("main")
        Dim res As Collection = ConvertDateTimeInRange(Da, a)
        For Each r As DataRow In dtPublic.dtFeriePublic.Rows
            If r("idUt") <> ComboBox1.SelectedValue Then Continue For
            If r("tipo") <> 1 Then Continue For
            Dim resFer As Collection = ConvertDateTimeInRange(CDate(r("dal")), CDate(r("al")))
            For Each dt As DateTime In res
                If StampaAppuntamenti.IsInCollection(resFer, CStr(dt)) = True Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Builds one text line per appointment of the selected operator, dated today or later, whose
    ''' date falls inside the range. An empty result means no conflict.
    ''' </summary>
    Private Function ControlloIntersezioneConAppuntamenti(da As DateTime, a As DateTime) As String
        Dim RisInv As String = ""
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = New Ferie().returndt("main")
        Dim resFerie As Collection = ConvertDateTimeInRange(da, a)
        If IsNothing(dtPublic._dtAppPublic) Then
            dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
        End If
        ' The operator ID is concatenated straight into the filter expression. The loop below
        ' keeps only rows dated today or later.
        Dim Res() As DataRow = dtPublic._dtAppPublic.Select("Operatrice=" & ComboBox1.SelectedValue)
        Dim dt As DataTable = dtPublic._dtAppPublic.Clone
        For Each r As DataRow In Res
            If CDate(r("Data")).Date < Today.Date Then Continue For
            dt.ImportRow(r)
        Next
        For Each r As DataRow In dt.Rows
            ' Each kept row is resolved through its idApp to the matching ID row of the full
            ' table. That row is loaded as an Appuntamento to obtain the time, treatment and
            ' customer shown in the message.
            Dim resMain() As DataRow = dtPublic._dtAppPublic.Select("ID=" & r("idApp"))
            If resMain.Length > 0 Then
                Dim App As New Appuntamento
                App.CaricaDati(resMain(0))
                Dim data As New DateTime(App.Data.Year, App.Data.Month, App.Data.Day, App.Ora, CInt(App.ReturnAppMin), 0)
                If StampaAppuntamenti.IsInCollection(resFerie, CStr(data.Date)) Then RisInv &= data.ToShortDateString & " " & data.ToShortTimeString & " - " & App.Trattamento.Nome & " - " & App.Cliente.Cognome & " " & App.Cliente.Nome & vbNewLine
            End If
        Next
        Return RisInv
    End Function

    ''' <summary>
    ''' Returns each date from da to a, stepping one day at a time with da's time of day kept. For
    ''' example, 1 to 3 March gives three entries. If a is earlier than da, the collection is empty.
    ''' </summary>
    Friend Function ConvertDateTimeInRange(da As Date, a As Date) As Collection
        Dim ris As New Collection
        Dim datefinaleTemp As Date = da
        Do While datefinaleTemp <= a
            ris.Add(datefinaleTemp)
            datefinaleTemp = DateAdd(DateInterval.Day, 1, datefinaleTemp)
        Loop
        Return ris
    End Function

    ''' <summary>
    ''' Returns either a closing-time message or one line per upcoming appointment of the selected
    ''' operator that overlaps the break's time of day. An empty string means the break can be
    ''' saved.
    ''' </summary>
    Public Function ControlloIntersezionePausaPranzoConAppuntamenti(da As DateTime, a As DateTime) As String
        Dim RisInv As String = ""
        If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
        Dim Res() As DataRow = dtPublic._dtAppPublic.Select("Operatrice=" & ComboBox1.SelectedValue)
        Dim dt As DataTable = dtPublic._dtAppPublic.Clone
        For Each r As DataRow In Res
            If CDate(r("Data")).Date < Today.Date Then Continue For
            dt.ImportRow(r)
        Next

        Dim da2 As DateTime = da
        Dim a2 As DateTime = a
        ' The end may reach the closing hour exactly but not go past it. For example, if
        ' OrarioChiusura were 20, an end of 20:00 passes, while 20:05 or 21:00 return the message.
        If a2.Hour > OrarioChiusura Then Return "La pausa pranzo non può andare oltre l'orario di chiusura del centro!" : Exit Function
        If a2.Hour = OrarioChiusura Then If a2.Minute > 0 Then Return "La pausa pranzo non può andare oltre l'orario di chiusura del centro!" : Exit Function

        Dim orario As Object, AppRes() As DataRow
        orario = "Operatrice= " & ComboBox1.SelectedValue
        AppRes = dt.Select(CStr(orario))
        For Each r As DataRow In AppRes
            ' Only rows whose ID equals their own idApp are tested.
            If r("ID") = r("idApp") Then
                ' aggiungo le info da controllare
                Dim oraIapp As String = r("Ora")
                Dim minIapp As Integer = Planner.BoolToMinInizio(r)
                ' The appointment end comes from the text returned by ReturnFineApp: its part
                ' before "-" is split at ":" into hours and minutes.
                Dim oraFapp As String = Planner.ReturnFineApp(r, dt, False).Split("-"c)(0).Split(":"c)(0)
                Dim minFapp As String = Planner.ReturnFineApp(r, dt, False).Split("-"c)(0).Split(":"c)(1)
                ' Start and end are placed on da2's date, so each upcoming appointment is compared
                ' by time of day whatever day it falls on.
                Dim inizioAPP As DateTime = New DateTime(da2.Year, da2.Month, da2.Day, CInt(oraIapp), minIapp, 0)
                Dim fineApp As DateTime = New DateTime(da2.Year, da2.Month, da2.Day, CInt(oraFapp), CInt(minFapp), 0)


                Dim newApp As New Appuntamento
                newApp.CaricaDati(r("ID"))
                ' ora controllo le intersezioni della pausa con gli appuntamenti, trovate sopra
                ' ora controllo due cose. Se a è interno ad un appuntamento lo segnalo come errore. Stessa cosa se b è interno;
                ' se sono opposti alla pausa (e quindi la intersecano) segnalo errore.

                If (da2 >= inizioAPP And da2 < fineApp) Or (a2 > inizioAPP And a2 <= fineApp) Or ((inizioAPP >= da2 And inizioAPP < a2) Or (fineApp >= da2 And fineApp < a2)) Then RisInv &= CDate(r("Data")).ToShortDateString & " " & inizioAPP.ToShortTimeString & " - " & newApp.Trattamento.Nome & " - " & newApp.Cliente.Cognome & " " & newApp.Cliente.Nome & vbNewLine
            End If
        Next
        Return RisInv
    End Function

    ''' <summary>
    ''' Opens the attendance report form through ApriForm, with Home passed along.
    ''' </summary>
    Private Sub presenzeButton_Click(sender As Object, e As EventArgs) Handles presenzeButton.Click
        ApriForm(StampaPresenze, Home)
    End Sub
End Class
