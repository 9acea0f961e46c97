Option Compare Text

Imports SourceGrid

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

#Region "Costruzione delle viste del giorno"

    ''' <summary>
    ''' Classic view (Grid1, where appointments are booked and moved). Row 0 holds the headers;
    ''' column 0 the hour and column 1 the minutes of each 5-minute row from OrarioApertura to
    ''' OrarioChiusura. From column 2 each operator takes three columns: the slot text
    ''' "HH:MM-HH:MM", the "+" button handled by CellButton_Click, and a hidden column with the
    ''' operator ID in row 0 and, on every row an appointment covers, its ID.
    ''' </summary>
    Friend Sub CreaNuovaVista(ByVal grid As Grid, OrarioNascosto As Boolean)
        If OrarioNascosto Then
            CreaNuovaVistaOrarioNascosto(grid, True, False)
            Exit Sub
        End If
        Dim operatrici = OperatriciDelPlanner()
        Dim nRighe = (OrarioChiusura - OrarioApertura) * 12
        Dim vista As New Cells.Views.Cell With {.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter}
        Dim vistaBottone As New Cells.Views.Button With {.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter}
        Dim bottone As New Cells.Controllers.Button
        AddHandler bottone.Executed, AddressOf CellButton_Click
        Dim tt As New Cells.Controllers.ToolTipText
        grid.SuspendLayout()
        grid.Rows.Clear()
        grid.Columns.Clear()
        grid.Redim(nRighe + 1, 2 + operatrici.Length * 3)
        grid.FixedRows = 1
        grid.FixedColumns = 2
        grid(0, 0) = New Cells.ColumnHeader("")
        grid(0, 1) = New Cells.ColumnHeader("")
        For k = 0 To operatrici.Length - 1
            Dim c = 2 + k * 3
            grid(0, c) = New Cells.ColumnHeader(NomeRisorsa(operatrici(k)))
            grid(0, c + 1) = New Cells.ColumnHeader("")
            grid(0, c + 2) = New Cells.Cell(operatrici(k)("ID"))
            grid.Columns(c + 2).Visible = False
        Next
        For r = 1 To nRighe
            Dim inizio = New Date(2000, 1, 1).AddHours(OrarioApertura).AddMinutes((r - 1) * 5)
            If inizio.Minute = 0 Then
                grid(r, 0) = New Cells.Cell(inizio.Hour.ToString("00")) With {.View = vista}
                grid(r, 0).RowSpan = Math.Min(12, nRighe - r + 1)
            End If
            grid(r, 1) = New Cells.Cell(inizio.Minute.ToString("00")) With {.View = vista}
            Dim slot = OraTesto(inizio) & "-" & OraTesto(inizio.AddMinutes(5))
            For k = 0 To operatrici.Length - 1
                Dim c = 2 + k * 3
                grid(r, c) = New Cells.Cell(slot) With {.View = vista}
                grid(r, c + 1) = New Cells.Button("+") With {.View = vistaBottone, .ToolTipText = _addpren}
                grid(r, c + 1).AddController(bottone)
                grid(r, c + 1).AddController(tt)
                grid(r, c + 2) = New Cells.Cell("")
            Next
        Next
        grid.Columns.AutoSize(False)
        grid.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Hidden-time view of the operators (Grid5 main view, Grid4 treatments view). See
    ''' CreaVistaOrarioNascosto; the read-only view gets no first-column menu.
    ''' </summary>
    Friend Sub CreaNuovaVistaOrarioNascosto(ByVal grid As Grid, ColonnaOrario As Boolean, SoloLettura As Boolean)
        CreaVistaOrarioNascosto(grid, OperatriciDelPlanner(), ColonnaOrario, SoloLettura)
    End Sub

    ''' <summary>
    ''' The same hidden-time view keyed by cabin (Grid3). False when there is no cabin to show.
    ''' </summary>
    Friend Function CreaNuovaVistaOrarioNascostoCabine(ByVal grid As Grid, ColonnaOrario As Boolean, SoloLettura As Boolean) As Boolean
        If IsNothing(dtPublic._dtCabinePublic) Then dtPublic._dtCabinePublic = New Cabina().ReturnDT
        If dtPublic._dtCabinePublic.Rows.Count = 0 Then Return False
        CreaVistaOrarioNascosto(grid, dtPublic._dtCabinePublic.Select(), ColonnaOrario, SoloLettura)
        Return True
    End Function

    ''' <summary>
    ''' Column 0 (with ColonnaOrario) shows the time of each 5-minute row, highlighted as
    ''' PopupMenuFirstColumn stored it for this kind of day. Each resource then takes four columns:
    ''' c, the visible cell PopolaVistaAlternativa writes and ScriviTurni paints; c+1, a spare hidden
    ''' column; c+2, hidden, with the resource ID in row 0 and appointment IDs below (read by
    ''' PopupMenu and the context menu actions); c+3, hidden, with the time of the row, read by
    ''' TrovaCellaAppConOrarioNascosto.
    ''' </summary>
    Private Sub CreaVistaOrarioNascosto(grid As Grid, risorse As DataRow(), ColonnaOrario As Boolean, SoloLettura As Boolean)
        Dim nRighe = (OrarioChiusura - OrarioApertura) * 12
        Dim primo = If(ColonnaOrario, 1, 0)
        Dim evidenziate As DataRow() = {}
        Dim menu As PopupMenuFirstColumn = Nothing
        If ColonnaOrario AndAlso Not SoloLettura Then
            menu = New PopupMenuFirstColumn
            If IsNothing(dtPublic._dtHighlightedCellsPublic) Then dtPublic._dtHighlightedCellsPublic = PopupMenuFirstColumn.getHighlightedCells()
            If Not IsNothing(dtPublic._dtHighlightedCellsPublic) Then evidenziate = dtPublic._dtHighlightedCellsPublic.Select("type=" & CInt(PopupMenuFirstColumn.GetTypeByDate(DateTimePicker1.Value)))
        End If
        grid.SuspendLayout()
        grid.Rows.Clear()
        grid.Columns.Clear()
        grid.Redim(nRighe + 1, primo + risorse.Length * 4)
        grid.FixedRows = 1
        grid.FixedColumns = primo
        If ColonnaOrario Then grid(0, 0) = New Cells.ColumnHeader("")
        For k = 0 To risorse.Length - 1
            Dim c = primo + k * 4
            grid(0, c) = New Cells.ColumnHeader(NomeRisorsa(risorse(k)))
            grid(0, c + 1) = New Cells.Cell("")
            grid(0, c + 2) = New Cells.Cell(risorse(k)("ID"))
            grid(0, c + 3) = New Cells.Cell("")
            For i = 1 To 3
                grid.Columns(c + i).Visible = False
            Next
        Next
        For r = 1 To nRighe
            Dim ora = OraTesto(New Date(2000, 1, 1).AddHours(OrarioApertura).AddMinutes((r - 1) * 5))
            If ColonnaOrario Then
                Dim evidenziata = evidenziate.Any(Function(h) CStr(h("value")) = ora)
                grid(r, 0) = New Cells.Cell(ora) With {.View = If(evidenziata, PopupMenuFirstColumn.highlightModel, PopupMenuFirstColumn.classicModel)}
                If Not IsNothing(menu) Then grid(r, 0).AddController(menu)
            End If
            For k = 0 To risorse.Length - 1
                Dim c = primo + k * 4
                grid(r, c) = New Cells.Cell("")
                grid(r, c + 1) = New Cells.Cell("")
                grid(r, c + 2) = New Cells.Cell("")
                grid(r, c + 3) = New Cells.Cell(ora)
            Next
        Next
        grid.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The planner's columns: the operators not flagged DEL, from the shared operator table.
    ''' </summary>
    Private Function OperatriciDelPlanner() As DataRow()
        If IsNothing(dtPublic._dtOpPublic) Then dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
        Return dtPublic._dtOpPublic.Select("DEL='False'")
    End Function

    Private Shared Function NomeRisorsa(r As DataRow) As String
        Return Trim(r("Nome") & " " & If(r.Table.Columns.Contains("Cognome"), r("Cognome"), ""))
    End Function

    Private Shared Function OraTesto(d As Date) As String
        Return d.Hour.ToString("00") & ":" & d.Minute.ToString("00")
    End Function

    ''' <summary>
    ''' Detail view (Grid2): one row per appointment of the day in DateTimePicker1, sorted by time:
    ''' time span, client, treatment, operator, cabin, the hidden appointment ID, note and the hidden
    ''' client ID. stampaCalendar prints all but the last three columns.
    ''' </summary>
    Friend Sub CreaVistaDettaglio()
        Dim dt As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")
        Dim righe = dt.Select("idApp=ID AND (idAppMacc=0 OR idAppMacc=ID)")
        If IsNothing(dtPublic._dtOpPublic) Then dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        If IsNothing(dtPublic._dtCabinePublic) Then dtPublic._dtCabinePublic = New Cabina().ReturnDT
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Grid2.SuspendLayout()
        Grid2.Redim(righe.Length + 1, 8)
        Dim intestazione As New Cells.Views.Cell With {.BackColor = Color.WhiteSmoke, .ForeColor = Color.Black}
        Dim titoli = {My.Resources.planner_86, My.Resources.planner_87, My.Resources.planner_88, My.Resources.planner_89, My.Resources.planner_90, "ID", My.Resources.planner_91, "idcliente"}
        For i = 0 To 7
            Grid2(0, i) = New Cells.ColumnHeader(titoli(i)) With {.View = intestazione}
        Next
        Grid2.Columns(5).Visible = False
        Grid2.Columns(7).Visible = False
        Grid2.FixedRows = 1
        Dim n = 1
        Dim fatti As New HashSet(Of Integer)
        For Each App As DataRow In righe
            If Not fatti.Add(CInt(App("ID"))) Then Continue For
            If LockPremium.moduloFrienPay AndAlso Not ScriviAppuntamentoFriendPay(App, dt) Then Continue For
            Dim tr = dtPublic._DtTrattPublic.Select("ID='" & App("Trattamento") & "'")
            ' Super treatments are not listed, except the lunch break.
            If tr.Length > 0 AndAlso tr(0)("Super") AndAlso tr(0)("Nome") <> "Pausa pranzo" Then Continue For
            Dim cl = dtPublic._dtClientiPublic.Select("ID='" & App("Cliente") & "'")
            Dim op = dtPublic._dtOpPublic.Select("ID='" & App("Operatrice") & "'")
            Dim cab = dtPublic._dtCabinePublic.Select("ID='" & App("Cabina") & "'")
            Dim cliente As String = If(cl.Length > 0, cl(0)("Nome") & " " & cl(0)("Cognome"), "")
            If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                If IsNothing(dtPublic._dtAnimaliPublic) Then dtPublic._dtAnimaliPublic = New animale().returndt("")
                Dim an = dtPublic._dtAnimaliPublic.Select("ID='" & App("idanimale") & "'")
                cliente = If(an.Length > 0, an(0)("nome"), "") & " (" & cliente & ")"
            End If
            Dim valori As Object() = {"Dalle " & CInt(App("Ora")).ToString("00") & ":" & BoolToMinInizio(App) & " alle " & ReturnFineApp(App, dt, True),
                cliente, If(tr.Length > 0, tr(0)("Nome"), ""), If(op.Length > 0, op(0)("Nome") & " " & op(0)("Cognome"), ""),
                If(cab.Length > 0, cab(0)("Nome"), ""), App("ID"), If(IsDBNull(App("Note")), "", App("Note")), App("Cliente")}
            For i = 0 To 7
                Grid2(n, i) = New Cells.Cell(valori(i))
            Next
            n += 1
        Next
        Grid2.Redim(n, 8)
        ' Sorted first, so the stripes follow the order shown.
        CType(Grid2(0, 0), Cells.ColumnHeader).Sort(True)
        Dim azzurro As New Cells.Views.Cell With {.BackColor = Color.LightBlue, .ForeColor = Color.Black, .WordWrap = True}
        Dim bianco As New Cells.Views.Cell With {.BackColor = Color.White, .ForeColor = Color.Black, .WordWrap = True}
        For r = 1 To n - 1
            For i = 0 To 7
                Grid2(r, i).View = If(r Mod 2 = 0, azzurro, bianco)
            Next
        Next
        Grid2.Columns.StretchToFit()
        Grid2.Rows.AutoSize(True)
        Grid2.ResumeLayout()
    End Sub

#End Region

#Region "Riempimento delle viste"

    ''' <summary>
    ''' Rebuilds Grid1 and marks the day's appointments on it: every slot an appointment covers gets
    ''' the dark red view (orange for Super treatments), its ID in the hidden column and the client
    ''' and treatment as tooltip; the first slot also shows them after the time. The slot text keeps
    ''' its "HH:MM-" start, which CellButton_Click and SearchFreeSpaceForApp read back.
    ''' </summary>
    Friend Sub PopolaVistaGiornata(d As Date, Optional ByRef dtDay As DataTable = Nothing)
        If IsNothing(dtDay) Then dtDay = Appuntamento.DataTableDay(d, "")
        CreaNuovaVista(Grid1, False)
        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim rosso As New Cells.Views.Cell With {.BackColor = Color.DarkRed, .ForeColor = Color.White, .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter}
        Dim arancio As New Cells.Views.Cell With {.BackColor = Color.Orange, .ForeColor = Color.White, .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter}
        Dim tt As New Cells.Controllers.ToolTipText
        Dim fatti As New HashSet(Of Integer)
        Grid1.SuspendLayout()
        For Each App As DataRow In dtDay.Select("idApp=ID")
            If Not fatti.Add(CInt(App("ID"))) Then Continue For
            If LockPremium.moduloFrienPay AndAlso Not ScriviAppuntamentoFriendPay(App, dtDay) Then Continue For
            Dim cella = TrovaCellaApp(CInt(App("Ora")).ToString("00") & ":" & BoolToMinInizio(App), App("Operatrice"), Grid1)
            If IsNothing(cella) Then Continue For
            Dim tr = dtPublic._DtTrattPublic.Select("ID='" & App("Trattamento") & "'")
            Dim cl = dtPublic._dtClientiPublic.Select("ID='" & App("Cliente") & "'")
            Dim testo As String = If(cl.Length > 0, cl(0)("Cognome") & " " & cl(0)("Nome"), "") & If(tr.Length > 0, " - " & tr(0)("Nome"), "")
            Dim ultima = ReturnFineApp(App, dtDay, False)
            Dim c = cella.Column.Index
            For r = cella.Row.Index To Grid1.Rows.Count - 1
                Dim slot = Grid1(r, c - 2)
                slot.View = If(tr.Length > 0 AndAlso tr(0)("Super"), arancio, rosso)
                slot.ToolTipText = testo
                slot.AddController(tt)
                Grid1(r, c).Value = App("ID")
                If slot.DisplayText.StartsWith(ultima) Then Exit For
            Next
            Grid1(cella.Row.Index, c - 2).Value &= " " & testo
        Next
        Grid1.Columns.AutoSize(False)
        Grid1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Fills the cabin view: the day's appointments with a cabin, each placed in its cabin's column
    ''' (the cabin takes the operator's place in the table the main view is drawn from).
    ''' </summary>
    Friend Sub PopolaVistaGiornataCabina(d As Date, ByVal grid As Grid)
        Dim dt As DataTable = Appuntamento.DataTableDay(d, "")
        Dim perCabina = dt.Clone
        For Each r As DataRow In dt.Select("Cabina > 0")
            perCabina.ImportRow(r)
            perCabina.Rows(perCabina.Rows.Count - 1)("Operatrice") = r("Cabina")
        Next
        PopolaVistaAlternativa(d, grid, False, True, perCabina)
    End Sub

    ''' <summary>
    ''' Fills the treatments view, drawn as the main view.
    ''' </summary>
    Friend Sub PopolaVistaGiornataDettaglio(d As Date, ByVal grid As Grid, AssociaCursore As Boolean, coloreAlt As Boolean)
        PopolaVistaAlternativa(d, grid, AssociaCursore, coloreAlt, Nothing)
    End Sub

    ''' <summary>
    ''' The refresh Notifica2 asks for under this name: the planner reloads its day.
    ''' </summary>
    Friend Sub CaricaAppuntamentiinGriglia()
        MonthCalendar1_DateChanged()
    End Sub

    ''' <summary>
    ''' FriendPay: DataTableDay already drops, for users who are neither administrators nor
    ''' visFriendPay, past appointments paid through 'Prenotazioni'. The same users do not see a past
    ''' appointment whose purchase those payments settle in full (returnSaldoFake 0). False = leave
    ''' the appointment out.
    ''' </summary>
    Friend Function ScriviAppuntamentoFriendPay(row As DataRow, dtDay As DataTable) As Boolean
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore OrElse UtenteLoggato.visFriendPay Then Return True
        If CInt(row("ID_Acq")) = 0 OrElse CDate(row("Data")).Date >= Today Then Return True
        Return New Acq().returnSaldoFake(CInt(row("ID_Acq"))) <> 0
    End Function

#End Region

#Region "Ferie e pausa pranzo"

    ''' <summary>
    ''' Paints the day as holiday in the operator's column when a holiday period (Ferie tipo 1,
    ''' dates included) covers the date in DateTimePicker1. True when painted, so the callers skip
    ''' shifts and lunch break. Like ScriviTurni, past dates are left alone.
    ''' </summary>
    Friend Function ScriviFerie(ByVal grid As Grid, idUt As Integer, OrarioNascosto As Boolean, Optional nascondicolonna As Boolean = False) As Boolean
        Dim giorno = DateTimePicker1.Value.Date
        If Not LockPremium.ModuloPausaPranzo OrElse giorno < Today.Date Then Return False
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = New Ferie().returndt("main")
        For Each f As DataRow In dtPublic.dtFeriePublic.Select("tipo=1 AND idUt='" & idUt & "'")
            If giorno >= CDate(f("dal")).Date AndAlso giorno <= CDate(f("al")).Date Then
                Return ColoraIntervallo(grid, idUt, OrarioNascosto, giorno.AddHours(OrarioApertura), giorno.AddHours(OrarioChiusura), "Ferie")
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Paints the operator's daily lunch break (the first Ferie tipo 2 row, when its check is
    ''' set): from "dal" up to the slot before "al", the span UtilityPlanner refuses to book.
    ''' </summary>
    Friend Function ScriviPausaPranzo(ByVal grid As Grid, idUt As Integer, OrarioNascosto As Boolean, Optional nascondicolonna As Boolean = False) As Boolean
        Dim giorno = DateTimePicker1.Value.Date
        If Not LockPremium.ModuloPausaPranzo OrElse giorno < Today.Date Then Return False
        If IsNothing(dtPublic.dtFeriePublic) Then dtPublic.dtFeriePublic = New Ferie().returndt("main")
        Dim pausa = dtPublic.dtFeriePublic.Select("tipo=2 AND idUt='" & idUt & "'")
        If pausa.Length = 0 OrElse Not CBool(pausa(0)("check")) Then Return False
        Return ColoraIntervallo(grid, idUt, OrarioNascosto, giorno + CDate(pausa(0)("dal")).TimeOfDay, giorno + CDate(pausa(0)("al")).TimeOfDay, "Pausa pranzo")
    End Function

    ''' <summary>
    ''' Paints in orange, with testo as tooltip, the slots of the resource's column from da up to
    ''' the one before a. With the time hidden they become one cell that spans them and shows
    ''' testo, stopping at a slot already covered by a span; with the time shown each slot keeps its
    ''' text and loses its "+" button, as ScriviTurni does.
    ''' </summary>
    Private Function ColoraIntervallo(grid As Grid, idRisorsa As Integer, OrarioNascosto As Boolean, da As Date, a As Date, testo As String) As Boolean
        Dim cella = If(OrarioNascosto, TrovaCellaAppConOrarioNascosto(OraTesto(da), idRisorsa, grid), TrovaCellaApp(OraTesto(da), idRisorsa, grid))
        If IsNothing(cella) OrElse IsNothing(grid(cella.Row.Index, cella.Column.Index - 2)) Then Return False
        Dim c = cella.Column.Index
        Dim primo = grid(cella.Row.Index, c - 2)
        Dim ultima = OraTesto(a.AddMinutes(-5))
        Dim vista As New Cells.Views.Cell With {.BackColor = Color.Orange, .ForeColor = Color.White, .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter, .WordWrap = True}
        Dim tt As New Cells.Controllers.ToolTipText With {.ToolTipIcon = ToolTipIcon.Info, .ToolTipTitle = "Info", .IsBalloon = True}
        Dim righe = 0
        For r = cella.Row.Index To grid.Rows.Count - 1
            If IsNothing(grid(r, c - 2)) Then Exit For
            righe += 1
            If OrarioNascosto AndAlso r > cella.Row.Index Then
                grid(r, c - 2) = Nothing
            Else
                grid(r, c - 2).View = vista
                grid(r, c - 2).ToolTipText = grid(0, c - 2).Value & ": " & testo
                grid(r, c - 2).AddController(tt)
                If Not OrarioNascosto Then grid(r, c - 1) = Nothing
            End If
            If grid(r, c + If(OrarioNascosto, 1, -2)).DisplayText.StartsWith(ultima) Then Exit For
        Next
        If OrarioNascosto Then
            primo.Value = testo
            primo.RowSpan = righe
        End If
        Return True
    End Function

#End Region

#Region "Larghezza colonne"

    Private ReadOnly Property FileColonne As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "colonne_planner.xml")
        End Get
    End Property

    ''' <summary>
    ''' The saved widths of the main view's columns (operator ID, width), read from file once.
    ''' </summary>
    Private Function Colonne() As DataTable
        If IsNothing(dtColonne) Then
            dtColonne = New DataTable("colonne")
            If IO.File.Exists(FileColonne) Then
                dtColonne.ReadXml(FileColonne)
            Else
                dtColonne.Columns.Add("idOp")
                dtColonne.Columns.Add("larghezza", GetType(Integer))
            End If
        End If
        Return dtColonne
    End Function

    ''' <summary>
    ''' Gives each operator column of Grid5 the width saved for that operator.
    ''' </summary>
    Private Sub LeggiColonne()
        For c = 1 To Grid5.Columns.Count - 1 Step 4
            Dim salvata = Colonne().Select("idOp='" & Grid5(0, c + 2).DisplayText & "'")
            If salvata.Length > 0 Then Grid5.Columns(c).Width = salvata(0)("larghezza")
        Next
    End Sub

    ''' <summary>
    ''' Saves the current width of each operator column of Grid5.
    ''' </summary>
    Private Sub ScriviColonne()
        Try
            For c = 1 To Grid5.Columns.Count - 1 Step 4
                Dim idOp = Grid5(0, c + 2).DisplayText
                For Each vecchia In Colonne().Select("idOp='" & idOp & "'")
                    dtColonne.Rows.Remove(vecchia)
                Next
                dtColonne.Rows.Add(idOp, Grid5.Columns(c).Width)
            Next
            dtColonne.WriteXml(FileColonne, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' The rows of the main view share out its height, unless the setting NonDilatareRighePlanner
    ''' keeps them at their own height.
    ''' </summary>
    Private Sub resizeRighe()
        Grid5.AutoStretchRowsToFitHeight = Not NonDilatareRighePlanner
    End Sub

#End Region

#Region "Appuntamenti contigui e modifica"

    ''' <summary>
    ''' The appointments of the day that follow one another with no gap, for the same client (and
    ''' operator, unless bypassOpCheck), around the one whose ID is at (pos.Row, idColumn); ordered
    ''' by start. Empty when that cell holds no appointment of the day.
    ''' </summary>
    Friend Function RestituisciAppContiguiDaSpostare(pos As Position, grid As Grid, idColumn As Integer, idCliente As Integer, col As Integer, idOp As Integer, bypassOpCheck As Boolean) As DataTable
        Dim dt As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")
        Dim ris = dt.Clone
        Dim filtro = "idApp=ID AND Cliente='" & idCliente & "'" & If(bypassOpCheck, "", " AND Operatrice='" & idOp & "'")
        Dim candidati = dt.Select(filtro).GroupBy(Function(r) CInt(r("ID"))).Select(Function(g) g.First()).ToList()
        Dim catena = candidati.Where(Function(r) CStr(r("ID")) = CStr(grid(pos.Row, idColumn).Value)).ToList()
        If catena.Count = 0 Then Return ris
        Dim aggiunto = True
        While aggiunto
            aggiunto = False
            For Each r In candidati.Except(catena).ToList()
                If MinutiApp(r, dt, True) = MinutiApp(catena.First(), dt, False) Then
                    catena.Insert(0, r)
                    aggiunto = True
                ElseIf MinutiApp(r, dt, False) = MinutiApp(catena.Last(), dt, True) Then
                    catena.Add(r)
                    aggiunto = True
                End If
            Next
        End While
        For Each r In catena
            ris.ImportRow(r)
        Next
        Return ris
    End Function

    ''' <summary>
    ''' Minutes from midnight of the appointment's start, or of its end with fine.
    ''' </summary>
    Private Function MinutiApp(r As DataRow, dt As DataTable, fine As Boolean) As Integer
        If Not fine Then Return CInt(r("Ora")) * 60 + CInt(BoolToMinInizio(r))
        Dim f = ReturnFineApp(r, dt, True).Split(":")
        Return CInt(f(0)) * 60 + CInt(f(1))
    End Function

    ''' <summary>
    ''' True when the selected appointment has contiguous ones of the same client and operator.
    ''' </summary>
    Friend Function FareDomandaAppContigui(pos As Position, grid As Grid, idColumn As Integer, idCliente As Integer, col As Integer, idOperatrice As Integer) As Boolean
        Return RestituisciAppContiguiDaSpostare(pos, grid, idColumn, idCliente, col, idOperatrice, False).Rows.Count > 1
    End Function

    Friend Function AppContiguiDataTable(pos As Position, grid As Grid) As DataTable
        Dim app As New Appuntamento
        app.CaricaDati(CInt(grid(pos.Row, pos.Column + 2).Value))
        Return RestituisciAppContiguiDaSpostare(pos, grid, pos.Column + 2, app.Cliente.ID, pos.Column, app.Operatrice.ID, False)
    End Function

    ''' <summary>
    ''' A click on an appointment of the main view opens it in EditApp.
    ''' </summary>
    Friend Sub ModificaClick(sender As Object, e As EventArgs)
        Dim idApp = Grid5(Grid5.Selection.ActivePosition.Row, Grid5.Selection.ActivePosition.Column + 2).Value
        If Not IsNumeric(idApp) Then Exit Sub
        VerificaEChiudiFormAperto("EditApp")
        EditApp.appDaModificare = New Appuntamento
        EditApp.appDaModificare.CaricaDati(CInt(idApp))
        EditApp.Show()
        EditApp.CaricaInForm()
    End Sub

#End Region

End Class
