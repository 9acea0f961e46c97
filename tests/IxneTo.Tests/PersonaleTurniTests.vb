Imports System.Windows.Forms
Imports OfficeOpenXml
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The staff's time: shifts and their one-off variations, holidays and lunch break, the time
''' clock, the attendance report and the incentives, each driven through the program's forms from
''' the admin's main window on a fresh database (opening hours 8 to 20).
''' </summary>
<Collection("Programma")>
Public Class PersonaleTurniTests
    Implements IDisposable

    Private ReadOnly esci As Action
    ''' <summary>
    ''' ID of the operator without access added in each test's constructor, the staff member every
    ''' test works on.
    ''' </summary>
    Private ReadOnly giulia As Integer
    ''' <summary>A Monday of the coming weeks.</summary>
    Private ReadOnly lunedi As Date = Today.AddDays(8 - CInt(Today.DayOfWeek) + If(Today.DayOfWeek = DayOfWeek.Sunday, -7, 0))

    Public Sub New()
        TestDb.Apri()
        ' Operator, booking, shift, holiday and treatment caches are cleared so each test reads
        ' the fresh database.
        dtPublic._dtOpPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic.dtTurniPublic = Nothing
        dtPublic.dtFeriePublic = Nothing : dtPublic._DtTrattPublic = Nothing
        ' The main window is opened only after the operator is added, so the lists it and its
        ' forms fill already include that operator.
        esci = Schermi.AccediAdmin(home:=False)
        Call New Utente("Giulia", "Bianchi", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        giulia = ModuloAccesso.RecuparaIdentity("Utenti")
        Schermi.ApriHome()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
    End Sub

    ''' <summary>
    ''' Today's date at the given time. Ore(18, 30) is today at 18:30, and Ore(9, 3) is today at
    ''' 09:03.
    ''' </summary>
    Private Shared Function Ore(h As Integer, m As Integer) As Date
        Return Today.AddHours(h).AddMinutes(m)
    End Function

    ''' <summary>A booking of 30 minutes (one row, six 5-minute slots) as the planner stores it.</summary>
    Friend Shared Function Appuntamento(giorno As Date, ora As Integer, op As Integer, email As String) As Integer
        ' Each call adds a new client, a new category and a new 30-minute treatment priced 50.
        ' Each ID is read back with RecuparaIdentity right after its insert; calling it twice in
        ' one test makes two of each.
        Call New Cliente("Anna", "Rossi", New Date(1980, 1, 1), "", "F", "", "", "", "3331112222", "", email, "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Dim cl = ModuloAccesso.RecuparaIdentity("Cliente")
        Call New CategoriaTrattamento("Viso", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento("Pulizia viso", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        Dim tr As New Trattamento With {.ID = ModuloAccesso.RecuparaIdentity("Trattamento")}
        ' All six Min flags are set, one per 5-minute slot, so the booking fills the treatment's
        ' 30 minutes. An hour of 13 takes 13:00-13:30, which the lunch-break test relies on.
        Dim a As New IxneTo.Appuntamento(Today, New Cliente With {.ID = cl}, tr, giorno, "", ora, ModuloAccesso.CentroUtente, New Utente With {.ID = op}, ModuloAccesso.UtenteLoggato, False, 0, New Cabina) With {.Min1 = True, .Min2 = True, .Min3 = True, .Min4 = True, .Min5 = True, .Min6 = True}
        a.InserisciAppuntamento()
        Dim id = ModuloAccesso.RecuparaIdentity("Appuntamento")
        ' The ID is set on the object after the insert and returned, so callers can query the
        ' stored row.
        a.SetIDApp(id)
        Return id
    End Function

    <Fact>
    Public Sub TurnoFissoEVariazioneUnaTantum()
        Progetto.Forms.Home.TurniButton.PerformClick()
        Dim g = Progetto.Forms.GestioneTurni
        g.TabControl1.SelectedTab = g.turniTabPage
        g.ComboBox1.SelectedValue = giulia
        ' Monday 9-13 and 15-18:30, Sunday off, the other days full time.
        g.PartTime1Radio.Checked = True
        ' PartTime1 with CheckBox1 gives day 1 two ranges, da1-a1 and da11-a11. Rip7 makes day 7 a
        ' rest day, and days left untouched stay full time, as Full2 shows after the reload.
        g.da1.Value = Ore(9, 0) : g.a1.Value = Ore(13, 0)
        g.CheckBox1.Checked = True
        g.da11.Value = Ore(15, 0) : g.a11.Value = Ore(18, 30)
        g.Rip7.Checked = True
        Using New Messaggi()
            g.saveButton.PerformClick()
        End Using
        ' A valid save closes the form. It is opened again so the checks read what was stored, not
        ' what was typed.
        Assert.True(g.IsDisposed)

        Progetto.Forms.Home.TurniButton.PerformClick()
        g = Progetto.Forms.GestioneTurni
        g.TabControl1.SelectedTab = g.turniTabPage
        g.ComboBox1.SelectedValue = giulia
        Assert.Equal({True, True, True, True}, {g.PartTime1Radio.Checked, g.CheckBox1.Checked, g.Full2.Checked, g.Rip7.Checked})
        Assert.Equal({"09:00", "13:00", "15:00", "18:30"}, {g.da1.Value, g.a1.Value, g.da11.Value, g.a11.Value}.Select(Function(d) d.ToString("HH:mm")))

        ' A one-off rest day on a Monday.
        Using Schermi.AllApertura(Of addVarTurno)(Sub(v)
                                                     ' lunedi is the next Monday after today, 1 to 7 days
                                                     ' ahead. DayOfWeek counts Sunday as 0 and Monday as
                                                     ' 1, so a Wednesday gives 8 - 3 = 5 days, a Monday 8
                                                     ' - 1 = 7, and a Sunday 8 - 0 - 7 = 1.
                                                     v.DateTimePicker1.Value = lunedi
                                                     v.DateTimePicker2.Value = lunedi
                                                     v.Button2.PerformClick()
                                                     v.Rip7.Checked = True
                                                     v.Button1.PerformClick()
                                                 End Sub)
            ' Button2 opens addVarTurno, and the action above fills and saves it while the block
            ' is open. The variations grid must then hold one rest-day row for that Monday.
            g.Button2.PerformClick()
        End Using
        Dim riga = g.DataGridView1.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({lunedi.ToShortDateString(), "Riposo"}, {CDate(riga.Cells("Data").Value).ToShortDateString(), CStr(riga.Cells("Turno").Value)})
    End Sub

    <Fact>
    Public Sub MinutiNonMultipliDi5OVariazioneDoppiaRifiutati()
        Progetto.Forms.Home.TurniButton.PerformClick()
        Dim g = Progetto.Forms.GestioneTurni
        g.TabControl1.SelectedTab = g.turniTabPage
        g.ComboBox1.SelectedValue = giulia
        g.PartTime3Radio.Checked = True
        ' 09:03 is not a multiple of 5 minutes, so the save is refused, the form stays open and no
        ' shift is stored.
        g.da3.Value = Ore(9, 3) : g.a3.Value = Ore(13, 0)
        Using m As New Messaggi()
            g.saveButton.PerformClick()
            Assert.True(m.Contiene("multipli di 5"))
        End Using
        Assert.False(g.IsDisposed)
        Assert.Empty(New Turni().returndtutente(giulia).Rows)

        ' Fills one variation for that Monday from the given start to 13:00. A refused variation
        ' leaves the form open, so it is closed here before the next Button2 click opens a new
        ' one.
        Dim variazione = Sub(v As addVarTurno, da As Date)
                             v.DateTimePicker1.Value = lunedi
                             v.DateTimePicker2.Value = lunedi
                             v.Button2.PerformClick()
                             v.PartTime7Radio.Checked = True
                             v.da7.Value = da : v.a7.Value = Ore(13, 0)
                             v.Button1.PerformClick()
                             If Not v.IsDisposed Then v.Close()
                         End Sub
        Using m As New Messaggi()
            ' Three tries on the same Monday: 09:07 is refused for its minutes, 09:00 is stored,
            ' and 10:00 is refused because that day already has a variation. The grid thus keeps
            ' only 09:00-13:00.
            Using Schermi.AllApertura(Of addVarTurno)(Sub(v) variazione(v, Ore(9, 7)))
                g.Button2.PerformClick()
            End Using
            Assert.True(m.Contiene("multipli di 5"))
            Assert.Empty(g.DataGridView1.Rows)
            Using Schermi.AllApertura(Of addVarTurno)(Sub(v) variazione(v, Ore(9, 0)))
                g.Button2.PerformClick()
            End Using
            Using Schermi.AllApertura(Of addVarTurno)(Sub(v) variazione(v, Ore(10, 0)))
                g.Button2.PerformClick()
            End Using
            Assert.True(m.Contiene("Esiste già un turno variato"))
        End Using
        ' ToShortTimeString builds the expected text in the current culture, matching the grid's
        ' text.
        Assert.Equal("Part-time " & Ore(9, 0).ToShortTimeString() & " - " & Ore(13, 0).ToShortTimeString(), CStr(g.DataGridView1.Rows.Cast(Of DataGridViewRow).Single().Cells("Turno").Value))
    End Sub

    <Fact>
    Public Sub FerieEPausaPranzoSenzaSovrapposizioni()
        ' Tomorrow's booking at 13 takes 13:00-13:30. The first lunch break below overlaps it; the
        ' second, 14:00-14:30, does not.
        Appuntamento(Today.AddDays(1), 13, giulia, "")
        Progetto.Forms.Home.FerieButton.PerformClick()
        Dim f = Progetto.Forms.GestioneFerie
        f.ComboBox1.SelectedValue = giulia
        ' Setting SelectedValue from code does not raise SelectionChangeCommitted, which WinForms
        ' raises only for user changes. The handler is therefore invoked directly to load the
        ' operator's data.
        Schermi.Evento(f.ComboBox1, "OnSelectionChangeCommitted", EventArgs.Empty)
        Using m As New Messaggi()
            ' Days 7 to 11 after lunedi run Monday to Friday of the following week. The second
            ' period, days 10 to 14, shares days 10 and 11 with it and is refused.
            f.DateTimePicker1.Value = lunedi.AddDays(7) : f.DateTimePicker2.Value = lunedi.AddDays(11)
            f.AggiungiFerieButton.PerformClick()
            ' Overlapping the period just entered.
            f.DateTimePicker1.Value = lunedi.AddDays(10) : f.DateTimePicker2.Value = lunedi.AddDays(14)
            f.AggiungiFerieButton.PerformClick()
            Assert.True(m.Contiene("ne risulta già uno esistente"))
            Assert.Equal({"Dal " & lunedi.AddDays(7).ToShortDateString() & " al " & lunedi.AddDays(11).ToShortDateString()}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Periodo").Value)))

            ' A lunch break over tomorrow's 13:00 booking is refused, one after it is kept.
            f.pCheck.Checked = True
            f.dalledatetime.Value = Ore(13, 0) : f.alledatetime.Value = Ore(14, 0)
            f.Button1.PerformClick()
            Assert.True(m.Contiene("impossibile inserire questo intervallo per la pausa pranzo"))
            ' The accepted break closes the form. The stored row with tipo 2 holds its 14:00 and
            ' 14:30 times.
            f.dalledatetime.Value = Ore(14, 0) : f.alledatetime.Value = Ore(14, 30)
            f.Button1.PerformClick()
        End Using
        Assert.True(f.IsDisposed)
        Dim pausa = New Ferie().returndtutente(giulia).Select("tipo=2").Single()
        Assert.Equal({"14:00", "14:30"}, {CDate(pausa("dal")).ToString("HH:mm"), CDate(pausa("al")).ToString("HH:mm")})
    End Sub

    <Fact>
    Public Sub TimbraturaColPinModificataENelReport()
        Utente.ModificaPin(giulia, "2468")
        Progetto.Forms.Home.TurniButton.PerformClick()
        Dim g = Progetto.Forms.GestioneTurni
        ' The first punch with the PIN opens a row with no exit time. The second, with the same
        ' PIN, fills the exit of that same row.
        Using New Messaggi(DialogResult.Yes)
            g.pinTextBox.Text = "2468"
            g.timbraButton.PerformClick()
            Assert.Single(g.timbratureDataGridView.Rows)
            Assert.Null(g.timbratureDataGridView.Rows(0).Cells("Uscita").Value)
            g.pinTextBox.Text = "2468"
            g.timbraButton.PerformClick()
        End Using
        Assert.NotNull(g.timbratureDataGridView.Rows(0).Cells("Uscita").Value)

        ' The admin corrects it to 9:00-13:00.
        Using Schermi.AllApertura(Of editTimbratura)(Sub(e)
                                                        e.ingressoDateTimePicker.Value = Ore(9, 0)
                                                        e.uscitaDateTimePicker.Value = Ore(13, 0)
                                                        e.saveButton.PerformClick()
                                                    End Sub)
            ' A click in the edit column of row 0 opens editTimbratura, which the action above
            ' sets to 09:00-13:00 and saves. The corrected punch keeps a history.
            Schermi.Evento(g.timbratureDataGridView, "OnCellClick", New DataGridViewCellEventArgs(g.timbratureDataGridView.Columns("edit").Index, 0))
        End Using
        Dim t = Timbratura.getDay(Today).Single()
        Assert.Equal({"09:00", "13:00"}, {t.StartTime.Value.ToString("HH:mm"), t.EndTime.Value.ToString("HH:mm")})
        Assert.NotNull(t.Storico)

        ' A random file name in the temp folder receives the export. SalvaCome gives it as the
        ' save path while the block is open, and the file is deleted at the end.
        Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        Using m As New Messaggi(DialogResult.No), salva = Schermi.SalvaCome(file),
              dialogo = Schermi.AllApertura(Of ExportTimbratureForm)(Sub(e)
                                                              e.ComboBox1.SelectedValue = giulia
                                                              e.DateTimePicker1.Value = Today : e.DateTimePicker2.Value = Today
                                                              e.reportButton.PerformClick()
                                                          End Sub)
            ' reportButton opens ExportTimbratureForm. Its action picks the operator and today as
            ' the range and runs the report.
            g.reportButton.PerformClick()
        End Using
        Using x As New ExcelPackage(New FileInfo(file))
            Dim foglio = x.Workbook.Worksheets(1)
            Assert.Equal("Giulia Bianchi", CStr(foglio.Cells(2, 1).Value).Trim())
            Assert.StartsWith(t.ToString(), CStr(foglio.Cells(4, 2).Value))
            ' The hours cell is the corrected span: 13:00 - 09:00 = 04:00.
            Assert.Equal("04:00", CStr(foglio.Cells(4, 3).Value))
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub OreTotaliDelReportTimbratureOltreLeVentiquattro()
        ' Three past days of 09:00 to 18:00, 9 hours each, make a total of 3 x 9 = 27 hours. The
        ' total must read 27:00, not wrap past 24 to 03:00.
        For giorno = 1 To 3
            Call New Timbratura With {.Operatore = New Utente With {.ID = giulia}, .StartTime = Today.AddDays(-giorno).AddHours(9), .EndTime = Today.AddDays(-giorno).AddHours(18)}.Save()
        Next
        Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        Using m As New Messaggi(DialogResult.No), salva = Schermi.SalvaCome(file)
            Timbratura.ExportReport(New Utente With {.ID = giulia}, Today.AddDays(-3), Today.AddDays(-1))
        End Using
        Using x As New ExcelPackage(New FileInfo(file))
            Assert.Equal("27:00", CStr(x.Workbook.Worksheets(1).Cells(7, 3).Value))
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ReportPresenzeConTurniEFerie()
        ModuloAccesso.LockPremium.moduloReportisticaPresenze = True
        ModuloAccesso.LockPremium.ModuloTurni = True
        ModuloAccesso.LockPremium.ModuloPausaPranzo = True
        ' The admin's service permit on Monday is not Giulia's.
        Appuntamento(lunedi, 10, ModuloAccesso.UtenteLoggato.ID, "")
        ' RecuparaIdentity reads the treatment that Appuntamento just added, and that ID becomes
        ' idPermessoServizio. The operator's Monday must still show NO in the Permesso cell.
        ModuloAccesso.idPermessoServizio = ModuloAccesso.RecuparaIdentity("Trattamento")
        ' Weekly shifts for days 1 to 7: day 1 part-time 9-13, day 7 rest, the others full time.
        ' Full-time days show the opening hours 08:00-20:00 in the report, not the 9-13 given.
        For giorno = 1 To 7
            Dim t As New Turni With {.ut = New Utente With {.ID = giulia}, .day = giorno, .dal = Ore(9, 0), .al = Ore(13, 0)}
            t.tipo = If(giorno = 1, Turni.TipoTurno.PartTime, If(giorno = 7, Turni.TipoTurno.Riposo, Turni.TipoTurno.FullTime))
            t.addtodb()
        Next
        Call New Ferie With {.ut = New Utente With {.ID = giulia}, .tipo = Ferie.TipoDiPeriodo.Ferie, .check = True, .dal = lunedi.AddDays(1), .al = lunedi.AddDays(1), .ultdate = Now}.addtodb()
        ' One-off variations: a rest on Thursday and 10-12 on Friday, each on its own day only.
        Call New Turni With {.ut = New Utente With {.ID = giulia}, .unaTantum = True, .dataUnaTantum = lunedi.AddDays(3), .tipo = Turni.TipoTurno.Riposo, .dal = Ore(9, 0), .al = Ore(13, 0)}.addtodb()
        ' Each one-off variation applies to its dataUnaTantum only, so Thursday and Friday differ
        ' while the weekly plan holds on the other days.
        Call New Turni With {.ut = New Utente With {.ID = giulia}, .unaTantum = True, .dataUnaTantum = lunedi.AddDays(4), .tipo = Turni.TipoTurno.PartTime, .dal = Ore(10, 0), .al = Ore(12, 0)}.addtodb()

        Progetto.Forms.Home.TurniButton.PerformClick()
        Progetto.Forms.GestioneTurni.TabControl1.SelectedTab = Progetto.Forms.GestioneTurni.turniTabPage
        Progetto.Forms.GestioneTurni.presenzeButton.PerformClick()
        Dim p = Progetto.Forms.StampaPresenze
        p.ComboBox1.SelectedValue = giulia
        p.DateTimePicker1.Value = lunedi : p.DateTimePicker2.Value = lunedi.AddDays(6)
        p.Button1.PerformClick()
        ' Each report row is reduced to its Ferie and Orario cells joined by a space, such as SI
        ' NO for the holiday.
        Dim righe = p.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Ferie").Value) & " " & CStr(r.Cells("Orario").Value)).ToArray()
        ' Row i is lunedi + i, 7 rows in all: Monday part-time, Tuesday the holiday, Wednesday
        ' full time, Thursday rest and Friday 10-12 from the variations, and Sunday rest from the
        ' weekly plan.
        Assert.Equal(7, righe.Length)
        Assert.Equal("NO " & Ore(9, 0).ToShortTimeString() & "-" & Ore(13, 0).ToShortTimeString(), righe(0))
        Assert.Equal("NO", CStr(p.DataGridView1.Rows(0).Cells("Permesso").Value))
        Assert.Equal("SI NO", righe(1))
        Assert.Equal("NO 08:00-20:00", righe(2))
        Assert.Equal("NO RIPOSO", righe(3))
        Assert.Equal("NO " & Ore(10, 0).ToShortTimeString() & "-" & Ore(12, 0).ToShortTimeString(), righe(4))
        Assert.Equal("NO RIPOSO", righe(6))
    End Sub

    <Fact>
    Public Sub IncentivoImpostatoMaturatoELiquidato()
        ModuloAccesso.LockPremium.moduloIncentivi = True
        ModuloAccesso.LockPremium.moduloArriviDiretti = True
        Dim app = Appuntamento(Today, 10, giulia, "")
        ' The booking row gives back the treatment and client IDs that the incentive grid and the
        ' walk-in form are keyed on.
        Dim tr = CInt(New SQLQuery().RestituisciDataTable("SELECT Trattamento FROM Appuntamento WHERE ID=" & app).Rows(0)(0))
        Dim cl = CInt(New SQLQuery().RestituisciDataTable("SELECT Cliente FROM Appuntamento WHERE ID=" & app).Rows(0)(0))

        Progetto.Forms.Home.IncentiviOperatoriButton.PerformClick()
        Dim f = Progetto.Forms.IncentiviOperatori
        ' A 10 percent incentive is set on the treatment's row and saved.
        f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = tr).Cells("perc").Value = "10"
        Using New Messaggi()
            f.Button1.PerformClick()
        End Using
        ' Closing disposes the form, so the next click gets a new instance from My.Forms that
        ' counts the sales made below.
        f.Close()

        ' Two walk-in sales of the treatment by Giulia: one paid in full (61 with VAT), then two
        ' at half price, 61 with VAT in all.
        For Each metà In {False, True}
            Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
            Dim v = Progetto.Forms.add_arr_dir
            Application.DoEvents()
            v.ComboBox1.SelectedValue = cl
            ' The treatment combo's value is the ID with -0 appended, so the key is built the same
            ' way.
            v.ComboBox2.SelectedValue = tr & "-0"
            v.ComboBox3.SelectedValue = giulia
            Using New Messaggi()
                v.Button3.PerformClick()
                ' On a single-line If, both assignments after Then belong to it, so only the
                ' second sale gets quantity 2 at 50 percent off.
                If metà Then v.DataGridView1.Rows(0).Cells("qta").Value = 2 : v.DataGridView1.Rows(0).Cells("Sconto").Value = 50
                v.Button2.PerformClick()
            End Using
        Next

        Progetto.Forms.Home.IncentiviOperatoriButton.PerformClick()
        f = Progetto.Forms.IncentiviOperatori
        Dim riga = Function() f.riepilogoDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = giulia)
        ' Each sale is worth 61 with VAT, so the two total 122, and 10 percent of that is 12.20.
        ' The incentive is thus counted on the amount with VAT; it is rounded to 2 places before
        ' comparing.
        Assert.Equal(12.2D, Math.Round(CDec(riga().Cells("Incentivo").Value), 2))
        Using New Messaggi()
            ' Liquida on the operator's row pays out the whole amount. The pending incentive drops
            ' to 0, and one settlement row holds the 12.20.
            Schermi.Clic(f.riepilogoDataGridView, "Liquida", riga().Index)
        End Using
        Assert.Equal(0D, CDec(riga().Cells("Incentivo").Value))
        Dim liquidazione = f.LiquidazioniDataGridView.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal(12.2D, Math.Round(CDec(liquidazione.Cells("totale").Value), 2))
        Dim dettaglio As String = Nothing
        ' The detail form's first purchase is captured in the closure before the form is closed,
        ' then checked after the block.
        Using Schermi.AllApertura(Of MatAcqInc)(Sub(d)
                                                   dettaglio = CStr(d.LiquidazioniDataGridView.Rows(0).Cells("Acquisto").Value)
                                                   d.Close()
                                               End Sub)
            Schermi.Clic(f.LiquidazioniDataGridView, "Dettagli", 0)
        End Using
        Assert.Equal("Pulizia viso", dettaglio)
    End Sub
End Class

''' <summary>
''' Operator ratings: the request mailed to a client of the last days through the vendor's service
''' (its stand-in, mail to its SMTP sink), and the answer imported at the next start.
''' </summary>
<Collection("Programma")>
Public Class PersonaleValutazioniTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    Private ReadOnly servizio As ServizioCalvoDor
    Private ReadOnly esci As Action
    ''' <summary>
    ''' The five mail settings are saved when the instance is built, before the test overwrites
    ''' them, and restored in Dispose in the same index order.
    ''' </summary>
    Private ReadOnly posta As String() = {ModuloImpostazioni.PIVA, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp, ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp}

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        TestDb.Apri()
        dtPublic._dtOpPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        esci = Schermi.AccediAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        ModuloImpostazioni.PIVA = posta(0) : ModuloImpostazioni.MailComp = posta(1) : ModuloImpostazioni.PassComp = posta(2)
        ModuloImpostazioni.SMTPServerComp = posta(3) : ModuloImpostazioni.SMTPPortComp = posta(4)
    End Sub

    <Fact>
    Public Sub ValutazioneRichiestaPerMailEImportata()
        ModuloAccesso.LockPremium.moduloValutazioneOperatore = True
        ModuloImpostazioni.PIVA = "01234567890"
        ModuloImpostazioni.MailComp = "centro@prova.example" : ModuloImpostazioni.PassComp = "x"
        ' Mail goes to a local address and port, the service's SMTP sink, so no message leaves the
        ' machine.
        ModuloImpostazioni.SMTPServerComp = "127.0.0.1" : ModuloImpostazioni.SMTPPortComp = "2525"
        Call New Utente("Giulia", "Bianchi", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Dim giulia = ModuloAccesso.RecuparaIdentity("Utenti")
        ' A booking two days ago with a client e-mail gives one client to ask, the only row the
        ' rating list must show.
        PersonaleTurniTests.Appuntamento(Today.AddDays(-2), 10, giulia, "anna@prova.example")

        Progetto.Forms.Home.PlannerButton.PerformClick()
        Progetto.Forms.Planner.sondaggiButton.PerformClick()
        Dim v = Progetto.Forms.valOperatore
        Assert.Single(v.DataGridView1.Rows)
        Using m As New Messaggi()
            Schermi.Evento(v.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(v.DataGridView1.Columns("btn").Index, 0))
            Assert.True(m.Contiene("successo"))
        End Using
        ' Sent: off the list of those still to ask.
        Assert.Empty(v.DataGridView1.Rows)
        ' Each message the sink receives is a file in the service's posta folder. Single picks the
        ' one sent to the client's address.
        Dim mail = Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(AddressOf File.ReadAllText).Single(Function(t) t.Contains("anna@prova.example"))
        Assert.Contains("Richiesta valutazione prestazione", mail)

        ' The client gives 4 out of 5 on the rating page; the next start imports it.
        servizio.Archivio("UPDATE Valutazioni SET val=4 WHERE idOp=@p0", giulia)
        ' The rating was written straight into the service's store, with the operator's ID bound
        ' to @p0, before this import runs.
        Progetto.Forms.Home.ScaricaValutazioniOperatore()
        Dim voto As New valutazioneOp
        Assert.Equal("4 / 5", voto.returnValutazione(voto.returnDt(), giulia))
        ' After the import the rating shows as 4 / 5 locally, and the service's Valutazioni table
        ' is left empty.
        Assert.Empty(servizio.Archivio("SELECT id FROM Valutazioni").Rows)
    End Sub
End Class
