' Saves the appointment typed into this form and then decides what the form does next. The code
' first checks the inputs and the opening hours, then checks for overlaps with the day's
' appointments. It removes an appointment that is being moved, and inserts one row per hour the
' slot touches. The first row is tied to a gift validation, a checked purchase row in Grid1 or a
' new provisional purchase. Caches in dtPublic, Planner's fields and the form-level indexColl and
' dtContigui are shared with the rest of the class. Option Compare Text makes string tests such as
' the phone comparison case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports IxneTo.My.Resources

Partial Public Class CreateApp
    Inherits Form

#Region "Funzioni Private"
    ' Funzione che serve ad inserire o modificare un appuntamento
    Private Function InsButton_Funzione(ora1 As Integer, min1 As Integer, ora2 As Integer, min2 As Integer, Optional op As Integer = 0, Optional idMaccApp As String = "0", Optional inseinc As Boolean = False, Optional bypassControlli As Boolean = False, Optional CollegaApp As Boolean = True, Optional refreshGridPlannerNow As Boolean = True) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew

        ' Index 0 is treated like no selection, so the placeholder entry can never be saved as a
        ' treatment. This check runs before the Super flag is known.
        If (TrattamentoCombo.SelectedIndex = -1 Or TrattamentoCombo.SelectedIndex = 0) Then
            MsgBox(war2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim clienteApp As New Cliente With {.ID = CInt(ClienteCombo.SelectedValue)}

        Dim utenteApp As New Utente With {.ID = OperatriceCombo.SelectedValue}

        ' With the machinery module on, a positive op replaces the operator chosen in the combo.
        ' Zero or negative leaves the combo value.
        If (LockPremium.moduloPlusMacchinari = True) Then
            If (op > 0) Then
                utenteApp.ID = op
            End If
        End If

        Dim trattamentoApp As New Trattamento
        ' Reads the treatment from the shared dtPublic cache when it is loaded, and otherwise from
        ' the database. If the cache has no matching row, trattamentoApp stays empty and its Super
        ' flag reads as not set.
        If (IsNothing(dtPublic._DtTrattPublic)) Then
            trattamentoApp.CaricaDati(TrattamentoCombo.SelectedValue)
        Else
            Dim drRes As DataRow() = dtPublic._DtTrattPublic.Select($"ID='{TrattamentoCombo.SelectedValue}'")
            If drRes.Length > 0 Then
                trattamentoApp.CaricaDati(drRes(0), True)
            End If
        End If

        ' A Super treatment may be booked without a client and, in the grooming build, without an
        ' animal. Every other treatment needs both.
        If (ClienteCombo.SelectedIndex < 1) Then
            If (trattamentoApp.Super = False) Then
                MsgBox(war1, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        If (IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura) Then
            If (animalComboBox.SelectedIndex < 1) Then
                If (trattamentoApp.Super = False) Then
                    MsgBox("Selezionare prima un animale!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        End If

        ' A missing operator is rejected only when the combo offers more than one entry. A combo
        ' holding just the placeholder lets the save go on with that value.
        If (OperatriceCombo.SelectedIndex <= 0) Then
            If (OperatriceCombo.Items.Count > 1) Then
                MsgBox(war3, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' A zero-length treatment can't be placed on the grid. The user may open the treatment
        ' editor, loaded from cache or DB like above. Either way this save is abandoned and the
        ' user must try again.
        If TrattamentoInCombo.Durata = 0 Then
            If trattamentoApp.Super = False Then
                Dim dr = MsgBox($"{dialog5}{TrattamentoInCombo.Nome}{dialog6}", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                If (dr = vbYes) Then
                    ApriForm(ModificaTrattamento, Home)
                    If IsNothing(dtPublic._DtTrattPublic) Then
                        ModificaTrattamento.TrattamentoLoad.CaricaDati(TrattamentoInCombo.ID)
                    Else
                        Dim drRes As DataRow() = dtPublic._DtTrattPublic.Select($"ID='{CStr(TrattamentoInCombo.ID)}'")
                        If drRes.Length > 0 Then
                            ModificaTrattamento.TrattamentoLoad.CaricaDati(drRes(0), True)
                        End If
                    End If
                    ModificaTrattamento.LoadInForm()
                End If

                Return False
            End If
        End If

        If (VerificaFormAperto("Planner")) Then
            Planner.Grid1.Selection.SelectCell(New SourceGrid.Position(Param.rowIndex, Param.columnIndex), True)
        End If

        ' When Grid1 shows any purchase rows (row 0 is not counted), one of them must be ticked.
        ' The first ticked row is linked to the new appointment further down.
        If (Grid1.Rows.Count > 1 AndAlso AlmenoUnIncassoCheckato(Grid1) = False) Then
            MsgBox(Resources.createapp_18, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Both times are on Param.Day. Equal times fail the strict check below, so a 10:00–10:00
        ' slot is refused.
        Dim oraInizio As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, ora1, min1, 0)
        Dim oraFine As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, ora2, min2, 0)

        If Not (oraFine > oraInizio) Then
            MsgBox(Resources.createapp_19, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Closing is checked in whole hours plus minutes. With OrarioChiusura = 20, an end of
        ' 20:00 passes, while 20:05 and 21:00 are refused.
        If (oraFine.Hour > ModuloImpostazioni.OrarioChiusura) Then
            MsgBox(Resources.createapp_20, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Return False
        End If
        If (oraFine.Hour = ModuloImpostazioni.OrarioChiusura) Then
            If (oraFine.Minute > 0) Then
                MsgBox(Resources.createapp_20, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' Opening compares the hour only. With OrarioApertura = 9, a 8:55 start is refused and
        ' 9:00 passes.
        If (oraInizio.Hour < ModuloImpostazioni.OrarioApertura) Then
            MsgBox(Resources.createapp_21, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim apptr As Boolean()
        ' apptr holds the 5-minute slots between start and end. It is reused by the overlap checks
        ' and by the minute-flag loop after the insert.
        apptr = splitApp5Min(oraInizio, oraFine)

        ' The day's appointments are read here, before a moved appointment is deleted. The moved
        ' one is therefore still in this table during the overlap check.
        Dim appuntamenti As DataTable = Appuntamento.DataTableDay(oraInizio.Date, "")

        ' Declared inside the function, so it is Nothing at the start of every call. While
        ' _MultiAppSameParamaterAnswer is set, the question below is asked on each save of a
        ' chain.
        Dim sceltaUtenteLock As MsgBoxResult?

        If bypassControlli = False Then

            Dim idAnimale As Integer = 0

            If (IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura) Then
                idAnimale = animalComboBox.SelectedValue
            End If

            If (LockPremium.moduloInsAppCont = True) Then
                If (IsNothing(Planner.appCollection) = False) Then

                    ' Applies only when Planner.appCollection holds a chain of treatments to book
                    ' back to back.
                    If ModuloImpostazioni._MultiAppSameParamaterAnswer Then
                        If (IsNothing(sceltaUtenteLock)) Then
                            sceltaUtenteLock = MsgBox("Usare gli stessi criteri impostati in questa schermata, per gli appuntamenti successivi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        End If
                    End If

                    ' After a Yes, the overlap check spans Planner.minCustom minutes from the
                    ' start instead of the form's end time. This covers the length that the
                    ' background writer will fill later.
                    If sceltaUtenteLock = MsgBoxResult.Yes Then

                        Dim apptrcustom As Boolean()
                        apptrcustom = splitApp5Min(oraInizio, DateAdd(DateInterval.Minute, Planner.minCustom, oraInizio))

                        If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptrcustom, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, 0, Nothing, idAnimale) = False) Then
                            Return False
                        End If

                    Else
                        If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptr, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, 0, Nothing, idAnimale) = False) Then
                            Return False
                        End If
                    End If
                Else

                    ' When an appointment is being moved, its ID replaces the 0 argument of the
                    ' overlap check. The other arguments are the same in every branch.
                    If (IsNothing(_AppDaSpostare) = False) Then
                        If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptr, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, _AppDaSpostare.ID, Nothing, idAnimale) = False) Then
                            Return False
                        End If
                    Else
                        If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptr, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, 0, Nothing, idAnimale) = False) Then
                            Return False
                        End If
                    End If

                End If
            Else
                If (IsNothing(_AppDaSpostare) = False) Then
                    If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptr, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, _AppDaSpostare.ID, Nothing, idAnimale) = False) Then
                        Return False
                    End If
                Else
                    If (UtilityPlanner.ControlloIntersezioneConAltriApp(oraInizio, apptr, OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, appuntamenti, TrattamentoInCombo, CabinaCombo.SelectedValue, ClienteCombo.SelectedValue, True, 0, Nothing, idAnimale) = False) Then
                        Return False
                    End If
                End If
            End If

        End If

        ' The old appointment and its linked rows are deleted before the new one is written. The
        ' _AppDaSpostare object stays in memory so its Provvisorio flag, ID_Acq and purchase link
        ' can be copied to the new row below.
        If (IsNothing(_AppDaSpostare) = False) Then
            _AppDaSpostare.EliminaAppuntamentoECollegati(_AppDaSpostare.ID)
            Planner.AppuntamentoDaSpostare = Nothing
        End If

        Dim apppIncollegati As New Collection

        ' The hour ora1 is fixed here. The minute flags are set only after the availability check,
        ' from minOBJ.
        Dim appuntamentoInCombo As New Appuntamento(Now, clienteApp, trattamentoApp, Param.Day, TextBox1.Text, ora1, CentroUtente, utenteApp, UtenteLoggato, False, 0, New Cabina With {.ID = CabinaCombo.SelectedValue}, False, 0)

        appuntamentoInCombo.appPresoDa = CInt(appPresoDaComboBox.SelectedValue)

        ' Remembers who took the booking in dtPublic.lastOpLogApp.
        dtPublic.lastOpLogApp = appuntamentoInCombo.appPresoDa

        ' A promotion counts only while its panel is visible. A hidden selection is stored as 0.
        If (PanelPromo.Visible = True) Then
            appuntamentoInCombo.idPromo = PromoComboBox.SelectedValue
        Else
            appuntamentoInCombo.idPromo = 0
        End If

        If (LockPremium.moduloPlusMacchinari = True) Then
            appuntamentoInCombo.idAppMacc = idMaccApp
        End If


        If (IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura) Then
            appuntamentoInCombo.idAnimale = animalComboBox.SelectedValue
        End If

        If (appuntamentoInCombo.ControllaDisponibilitàAppuntamento) Then

            ' There are 289 flags, one per 5-minute slot and 12 per hour. Flag index k belongs to
            ' hour block k \ 12 counted from ora1.
            Dim minOBJ As Boolean() = New Boolean(288) {}

            Dim index As Integer = 0
            ' The loop marks one flag per consecutive True in apptr, starting at partenza - 1. The
            ' marked run is therefore contiguous. For example, if partenza were 7 and apptr had 12
            ' Trues, flags 6 to 17 would be set, spilling into the second hour block.
            Dim partenza As Integer = UtilityPlanner.MinInizioToNofBool(min1.ToString("00"))

            While apptr(index)
                minOBJ(partenza - 1) = True
                partenza = partenza + 1
                index = index + 1
            End While
            ' Offset 0 copies the first 12 flags, which are this hour's slots, into Min1..Min12.
            ' When all twelve stay False, the appointment would not appear in its own hour, so the
            ' save is refused.
            appuntamentoInCombo = UtilityPlanner.SetMinToApp(minOBJ, appuntamentoInCombo, 0)

            If (appuntamentoInCombo.Min1 = False And appuntamentoInCombo.Min2 = False And appuntamentoInCombo.Min3 = False And appuntamentoInCombo.Min4 = False And appuntamentoInCombo.Min5 = False And appuntamentoInCombo.Min6 = False And appuntamentoInCombo.Min7 = False And appuntamentoInCombo.Min8 = False And appuntamentoInCombo.Min9 = False And appuntamentoInCombo.Min10 = False And appuntamentoInCombo.Min11 = False And appuntamentoInCombo.Min12 = False) Then
                MsgBox(Resources.createapp_22, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                Return False
            End If

            ' The identity read straight after the insert becomes idAddedApp. That value links the
            ' follow-up rows, the Google event, the gift, the purchase link and dtContigui.
            appuntamentoInCombo.InserisciAppuntamento(False)

            Dim idAddedApp As Integer = RecuparaIdentity("Appuntamento")
            appuntamentoInCombo.SetIDApp(idAddedApp, False)
            appuntamentoInCombo.ID = idAddedApp

            ' Creates the calendar event only when the module is licensed and the box is ticked.
            ' Its returned ID is kept on the object.
            If LockPremium.moduloGoogleCalendar AndAlso googleCheckBox.Checked Then
                appuntamentoInCombo.googleId = GoogleAPI.InserisciAppuntamento($"{appuntamentoInCombo.Trattamento.Nome} - {ClienteCombo.Text}", Me.TextBox1.Text.Trim, oraInizio, oraFine, idAddedApp)
            End If

            ' Gift and Super appointments are hidden. A Super appointment gets no purchase record
            ' here.
            If RegalaCheckBox.Checked OrElse trattamentoApp.Super Then
                appuntamentoInCombo.HideApp(True, appuntamentoInCombo.ID)
            ElseIf LockPremium.moduloRegali AndAlso idAcqDaValidare > 0 Then

                ' Gift validation: the purchase is marked SoloPN and saved, and its idRegalato and
                ' ID are copied onto the appointment. The gift is then validated against the new
                ' appointment ID.
                appuntamentoInCombo.HideApp(True, appuntamentoInCombo.ID)
                Dim nomeAcq = trattamentoApp.Nome & dialog7 & Param.Day.Date & dialog8 & ora1.ToString("00") & ":" & min1.ToString("00") & dialog9
                Dim taxableAmount As Decimal = Math.Round(trattamentoApp.Prezzo * (ModuloImpostazioni.PercIVA / 100), 3)
                Dim acqDaValidare As New Acq
                acqDaValidare.LoadFromID(idAcqDaValidare)
                acqDaValidare.SoloPN = True
                acqDaValidare.Update(idAcqDaValidare, True)
                appuntamentoInCombo.idRegalato = acqDaValidare.idRegalato
                appuntamentoInCombo.ID_Acq = idAcqDaValidare
                appuntamentoInCombo.ModificaAppuntamento(appuntamentoInCombo.ID, True)
                Dim reg As New regalo
                reg.validaRegalo(idAddedApp, idDaVAl)

            Else

                ' For a moved appointment, the new row takes over the old provisional state and
                ' purchase. The purchase-line row that pointed to the old ID, if any, is repointed
                ' to idAddedApp.
                If (IsNothing(_AppDaSpostare) = False) Then
                    appuntamentoInCombo.Provvisorio = _AppDaSpostare.Provvisorio
                    appuntamentoInCombo.ID_Acq = _AppDaSpostare.ID_Acq
                    appuntamentoInCombo.ModificaAppuntamento(appuntamentoInCombo.ID, False)

                    Dim accintrspp As AcqTr = New AcqTr
                    Dim drspp As DataTable = accintrspp.ReturnDtDatoApp(_AppDaSpostare.ID)

                    If drspp.Rows.Count > 0 Then
                        Dim accintrspp1 As New AcqTr

                        accintrspp1.CaricaDati(drspp.Rows(0)(0), False)
                        accintrspp1.AppuntamentoCollegato = New Appuntamento With {.ID = idAddedApp}
                        accintrspp1.edit(accintrspp1.ID, True)
                    End If

                Else

                    Dim indiceMemoidApp = 0
                    Dim indiceMemoIDACq = 0

                    ' Picks the first ticked row from row 1 on. Column 2 holds the purchase-line
                    ' ID and column 3 the purchase ID. If no row is ticked, both stay 0 and a new
                    ' provisional purchase is created.
                    For i As Integer = 1 To Grid1.Rows.Count - 1
                        If (Grid1(i, 0).Value = True) Then
                            indiceMemoidApp = Grid1(i, 2).Value
                            indiceMemoIDACq = Grid1(i, 3).Value
                            Exit For
                        End If
                    Next

                    ' Links the ticked purchase line to the new appointment. The purchase header
                    ' is loaded only for its date in the message. The appointment ID is recorded
                    ' in apppIncollegati so it is not queued again in dtContigui.
                    If indiceMemoidApp > 0 AndAlso CollegaApp Then

                        Dim accintr As AcqTr = New AcqTr
                        If IsNothing(dtPublic._dtAcqTrPublic) Then
                            accintr.CaricaDati(indiceMemoidApp, True)
                        Else
                            Dim drRes As DataRow() = dtPublic._dtAcqTrPublic.Select($"ID='{CStr(indiceMemoidApp)}'")
                            If drRes.Length > 0 Then
                                accintr.CaricaDati(drRes(0), True)
                            End If
                        End If

                        accintr.AppuntamentoCollegato = New Appuntamento With {.ID = idAddedApp}
                        accintr.edit(accintr.ID, True)

                        Dim lastAcqDB As New Acq
                        If IsNothing(dtPublic._DtAcqPublic) Then
                            lastAcqDB.LoadFromID(accintr.ElementoAcquisto.id_Acq)
                        Else
                            Dim drRes As DataRow() = dtPublic._DtAcqPublic.Select($"ID='{CStr(accintr.ElementoAcquisto.id_Acq)}'")
                            If drRes.Length > 0 Then
                                lastAcqDB.LoadFromID(drRes(0))
                            End If
                        End If

                        apppIncollegati.Add(accintr.AppuntamentoCollegato.ID)

                        MsgBox($"{createapp_23} {accintr.ElementoAcquisto.id_Acq} del {lastAcqDB.Data.ToShortDateString}", MsgBoxStyle.Information)

                        ' A link to an existing purchase makes the appointment final, not
                        ' provisional.
                        appuntamentoInCombo.Provvisorio = False
                        appuntamentoInCombo.ID_Acq = indiceMemoIDACq
                        appuntamentoInCombo.ModificaAppuntamento(appuntamentoInCombo.ID, True)
                    Else

                        ' Without a ticked row, a provisional cash purchase is created at the
                        ' treatment price. A promo price above zero overrides that total. Its ID,
                        ' read back through RecuparaIdentity("Acq"), is given to both the line
                        ' item and the appointment.
                        Dim nomeAcq = trattamentoApp.Nome & dialog7 & Param.Day.Date & dialog8 & ora1.ToString("00") & ":" & min1.ToString("00") & dialog9
                        Dim acqtemp As New Acq(Today.Date, trattamentoApp.Prezzo, 0, 0, False, clienteApp, "Contanti", nomeAcq, ModuloImpostazioni.PercIVA, 0, False, False, False, "", "", 0, 0)
                        acqtemp.Provvisorio = True

                        If appuntamentoInCombo.idPromo > 0 Then
                            Dim idProm As New Promo
                            idProm.CaricaDati(appuntamentoInCombo.idPromo)
                            If idProm.Prezzo > 0 Then
                                acqtemp.Totale = idProm.Prezzo
                            End If
                        End If

                        acqtemp.AddToDb(False)

                        Dim acqutem As Acquisto = New Acquisto(trattamentoApp.ID, Today.Date, New Promo With {.ID = 0}, False, RecuparaIdentity("Acq"), trattamentoApp.Prezzo, 0)
                        acqutem.AddToDb(False)

                        appuntamentoInCombo.Provvisorio = True
                        appuntamentoInCombo.ID_Acq = RecuparaIdentity("Acq")
                        appuntamentoInCombo.ModificaAppuntamento(appuntamentoInCombo.ID, 0)

                    End If
                End If


            End If

            Dim j = 1

            ' Each later hour block whose first flag is set gets one more row. Because the flags
            ' are contiguous, the loop stops at the first block the appointment does not reach.
            ' With flags 6 to 17, block 1 starts at index 12, so one extra row for hour ora1 + 1
            ' is written, and block 2 at index 24 ends the loop.
            While minOBJ(12 * j)

                Dim nA As Appuntamento = New Appuntamento(Now, clienteApp, trattamentoApp, Param.Day, TextBox1.Text, ora1 + j, CentroUtente, utenteApp, UtenteLoggato, False, 0, New Cabina With {.ID = CabinaCombo.SelectedValue}, False, 0)

                nA = UtilityPlanner.SetMinToApp(minOBJ, nA, 12 * j)

                nA.appPresoDa = CInt(appPresoDaComboBox.SelectedValue)

                If (LockPremium.moduloPlusMacchinari = True) Then
                    nA.idAppMacc = appuntamentoInCombo.idAppMacc
                End If

                ' The extra row is inserted hidden and tied to idAddedApp. It is then updated
                ' under its own new identity with the main row's purchase ID and the provisional
                ' flag.
                nA.InserisciAppuntamentoHide(idAddedApp, True)

                nA.Provvisorio = True
                nA.ID_Acq = appuntamentoInCombo.ID_Acq
                nA.ModificaAppuntamento(RecuparaIdentity("Appuntamento"), True)

                j = j + 1
                partenza += 12
            End While
            ' Offers to update the client's phone only when a client is chosen, the field is not
            ' blank and it differs from the stored number. The client is looked up in the cache
            ' first and in the database otherwise.
            If ClienteCombo.SelectedIndex > 0 Then

                If Trim(nTelClText.Text) <> "" Then
                    Dim cliente111 As Cliente = New Cliente
                    If (IsNothing(dtPublic._dtClientiPublic)) Then
                        cliente111.CaricaDati(ClienteCombo.SelectedValue)
                    Else
                        Dim drRes As DataRow() = dtPublic._dtClientiPublic.Select($"ID='{ClienteCombo.SelectedValue}'")
                        If drRes.Length > 0 Then
                            cliente111.CaricaDati(drRes(0))
                        Else
                            cliente111.CaricaDati(ClienteCombo.SelectedValue)
                        End If
                    End If
                    If cliente111.Telefono <> Trim(nTelClText.Text) Then

                        Dim razz = MsgBox("Sei sicuro di voler modificare il numero " & cliente111.Telefono & " di telefono in: " & nTelClText.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If razz = vbYes Then
                            Dim cliente11 As Cliente = New Cliente
                            cliente11.SetnTel(nTelClText.Text, ClienteCombo.SelectedValue)
                        End If

                    End If

                End If
            End If

            Planner.CreateAppClose = True

            ' CreateAppClose is True only while the Planner reloads its day from here.
            If VerificaFormAperto("Planner") AndAlso refreshGridPlannerNow = True Then
                Planner.MonthCalendar1_DateChanged()
            End If
            ' Clearing these caches makes the IsNothing branches reload from the database on the
            ' next read, so they see the rows written above.
            dtPublic._dtAppPublic = Nothing
            dtPublic._DtAcqPublic = Nothing
            dtPublic._DtAcquistiPublic = Nothing
            dtPublic._dtAcqTrPublic = Nothing

            Planner.CreateAppClose = False
            Planner.AskForMemory = True
            Planner.MemoryForSearch = False
            Planner.Grid1Panel.Visible = False
            If Planner.TrattamentoCombo.Items.Count >= 1 Then
                Planner.TrattamentoCombo.SelectedIndex = 0
            End If
            ' Points use the price plus VAT, or the promo price plus VAT when a promo has a price.
            ' For example, price 50 with PercIVA 22 gives 61. With GuadagnaPunti 10, Fix gives 6
            ' points, and any fraction is dropped.
            If LockPremium.moduloPunti2 Then
                If (PuntiAttivo = True) Then
                    Dim prezzoTratt As Decimal = Math.Round(trattamentoApp.Prezzo * (ModuloImpostazioni.PercIVA / 100), 3)
                    Dim prezzoComp As Decimal = Math.Round(trattamentoApp.Prezzo + prezzoTratt, 3)

                    If (PromoComboBox.SelectedValue > 0) Then
                        Dim promoapp As New Promo
                        promoapp.CaricaDati(PromoComboBox.SelectedValue)
                        If (promoapp.Prezzo > 0) Then
                            prezzoComp = Math.Round(promoapp.Prezzo + Math.Round(promoapp.Prezzo * (ModuloImpostazioni.PercIVA / 100), 3), 2)
                        End If
                    End If

                    Dim clientept As New Cliente
                    ' Fills the client cache, including deleted clients, when it is empty, so the
                    ' lookup below always has a table to search.
                    If (IsNothing(dtPublic._dtClientiPublic)) Then
                        dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                    End If
                    Dim drClient As DataRow() = dtPublic._dtClientiPublic.Select($"ID='{ClienteCombo.SelectedValue}'")
                    If (drClient.Length > 0) Then
                        clientept.CaricaDati(drClient(0))
                    End If
                    'periodicità e punti
                    If (ModuloImpostazioni.Periodicità = True) Then

                        ' Both differences hold when today lies between PerioDal and PerioAl, both
                        ' days included. Outside that window, no points are given.
                        If (DateDiff(DateInterval.Day, Today.Date, ModuloImpostazioni.PerioDal) <= 0 And DateDiff(DateInterval.Day, Today.Date, ModuloImpostazioni.PerioAl) >= 0) Then

                            Dim puntiguad As Integer = Fix(prezzoComp / ModuloImpostazioni.GuadagnaPunti)
                            If (puntiguad > 0) Then
                                ' A client who already has points gets them edited. A client with
                                ' zero or fewer goes through AssegnaPremio. The SMS carries the
                                ' new balance.
                                If (clientept.Punti > 0) Then
                                    clientept.EditPuntiCliente(clientept.Punti + puntiguad, clientept.ID)
                                Else
                                    clientept.AssegnaPremio(clientept.Punti + puntiguad, False, clientept.ID)
                                End If
                                If (PuntismsEnabled = True) Then
                                    NuovaFattura.InviaSMSSaldoPunti(CStr(clientept.Punti + puntiguad))
                                End If
                            End If
                        End If
                    Else
                        Dim puntiguad As Integer = Fix(prezzoComp / ModuloImpostazioni.GuadagnaPunti)
                        If (puntiguad > 0) Then
                            If (clientept.Punti > 0) Then
                                clientept.EditPuntiCliente(clientept.Punti + puntiguad, clientept.ID)
                            Else
                                clientept.AssegnaPremio(clientept.Punti + puntiguad, False, clientept.ID)
                            End If
                            If (PuntismsEnabled = True) Then
                                NuovaFattura.InviaSMSSaldoPunti(CStr(clientept.Punti + puntiguad))
                            End If
                        End If
                    End If

                End If
            End If

            ' The client's outstanding balance text, when not empty, is appended with a line break
            ' to the payment questions below.
            Dim objsaldo As Object = IncassiHelper.TotaliSaldoCliente(ClienteCombo.SelectedValue, appuntamentoInCombo.Data)
            Dim stmp As String = ""
            If (Not IsNothing(objsaldo)) Then
                stmp = IncassiHelper.TotaliSaldoClienteString(objsaldo)
                If stmp <> String.Empty Then
                    stmp = stmp & vbCrLf
                Else
                    stmp = String.Empty
                End If
            End If

            ' Chain mode: indexColl counts saves, and the chain holds appCollection.Count + 1
            ' appointments. With a collection of 2, the save that brings indexColl to 2 sets
            ' ShowInsEInc. The next save raises it to 3, which is past the count, and ends the
            ' chain.
            If ModuloAccesso.LockPremium.moduloInsAppCont AndAlso Not IsNothing(Planner.appCollection) Then
                indexColl += 1
                If indexColl > Planner.appCollection.Count Then
                    If inseinc = True Then
                        ' On the last save with payment, this appointment is queued too, unless it
                        ' was linked to a purchase or is a gift. The batch then goes to payment.
                        If StampaAppuntamenti.IsInCollection(apppIncollegati, idAddedApp) = False And RegalaCheckBox.Checked = False Then
                            dtContigui.Rows.Add(TrattamentoCombo.SelectedValue, appuntamentoInCombo.idPromo, idAddedApp, appuntamentoInCombo.ID_Acq, False, False)
                        End If

                        If (dtContigui.Rows.Count > 0) Then
                            Dim dgvConfronto As New DataGridView
                            dgvConfronto.SuspendLayout()
                            dgvConfronto = VisualizzaVenditeFaster(ClienteCombo.SelectedValue, False, appuntamentoInCombo.Data)
                            dgvConfronto.ResumeLayout()

                            ' More than one sale row for the client leads to an offer to merge
                            ' them into one invoice through AccorpaAcquisto. Otherwise only this
                            ' purchase is sent to payment, with the client's unpaid status.
                            If CType(dgvConfronto.DataSource, DataTable).Rows.Count > 1 Then
                                Dim rs As Object = MsgBox(createapp_24 & stmp, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                                If (rs = vbYes) Then

                                    NuovaFattura.idDiPartenzaImmediata = idAddedApp
                                    'apro la fattura da qui
                                    NuovaFattura.insolutiBool = IncassiHelper.CheckDaSaldareInAcconto(ClienteCombo.SelectedValue)
                                    AccorpaAcquisto(ClienteCombo.SelectedValue, dgvConfronto)
                                Else
                                    ProcediAllIncasso(appuntamentoInCombo.ID_Acq, idAddedApp, appuntamentoInCombo.Trattamento.ID, False)

                                End If
                            Else
                                ProcediAllIncasso(appuntamentoInCombo.ID_Acq, idAddedApp, appuntamentoInCombo.Trattamento.ID, getInsoluti(ClienteCombo.SelectedValue))
                            End If
                        End If
                        dtContigui = Nothing
                        Planner.appCollection = Nothing
                        Me.Close()
                        Return True
                    Else
                        dtContigui = Nothing
                        Planner.appCollection = Nothing
                        Me.Close()
                        Return True
                    End If
                End If

                ' Remembers the cabin so the next form in the chain starts with it.
                If CabinaCombo.SelectedIndex > 0 Then
                    memoryForCabina = CInt(CabinaCombo.SelectedValue)
                End If

                If IsNothing(sceltaUtenteLock) OrElse (sceltaUtenteLock <> MsgBoxResult.Yes) Then
                    MsgBox($"{Resources.createapp_25} {indexColl} {Resources.createapp_28} {(Planner.appCollection.Count + 1)} {Resources.createapp_26}", vbInformation)
                End If

                Me.Text = $"{createapp_27} {indexColl + 1} {Resources.createapp_28} {(Planner.appCollection.Count + 1)}"

                If (indexColl = Planner.appCollection.Count) Then
                    ShowInsEInc = True
                Else
                    ShowInsEInc = False
                End If

                ' Each saved appointment in the chain is queued in dtContigui. The columns are
                ' treatment, promo, appointment ID, purchase ID and two False flags. Linked and
                ' gifted ones are skipped.
                If (StampaAppuntamenti.IsInCollection(apppIncollegati, idAddedApp) = False And RegalaCheckBox.Checked = False) Then
                    dtContigui.Rows.Add(TrattamentoCombo.SelectedValue, appuntamentoInCombo.idPromo, idAddedApp, appuntamentoInCombo.ID_Acq, False, False)
                End If

                ClienteCombo.Enabled = False

                If IsNothing(sceltaUtenteLock) OrElse (sceltaUtenteLock <> MsgBoxResult.Yes) Then
                    Dim tempItem = New Trattamento

                    ' Loads the next treatment of the chain, using the cache and filling it from
                    ' the database when empty.
                    If IsNothing(dtPublic._DtTrattPublic) Then
                        dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                    End If
                    Dim drClient As DataRow() = dtPublic._DtTrattPublic.Select($"ID='{Planner.appCollection(indexColl)}'")
                    If (drClient.Length > 0) Then
                        tempItem.CaricaDati(drClient(0), True)
                    End If


                    ' The next slot starts where this one ended and lasts the next treatment's
                    ' duration. For example, an end of 11:30 with a 45-minute treatment prefills
                    ' 11:30–12:15.
                    Dim ora2primocaricamento As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, CInt(Ora2UpDown.Value), CInt(Min2UpDown.Value), 0)

                    Dim oranewway As DateTime = DateAdd(DateInterval.Minute, tempItem.Durata, ora2primocaricamento)

                    Me.Ora1UpDown.Value = ora2primocaricamento.Hour
                    Me.Min1UpDown.Value = ora2primocaricamento.Minute
                    Me.Ora2UpDown.Value = oranewway.Hour
                    Me.Min2UpDown.Value = oranewway.Minute
                    Me.TrattamentoCombo.SelectedValue = tempItem.ID
                    ' Called by hand after the treatment is set in code. The cabin is then
                    ' restored, falling back to the first entry when the remembered one is not in
                    ' the list.
                    ComboBox2_SelectedIndexChanged()
                    If (memoryForCabina > 0) Then
                        CabinaCombo.SelectedValue = memoryForCabina
                        If CabinaCombo.SelectedIndex = -1 Then
                            CabinaCombo.SelectedIndex = 0
                        End If
                    End If
                Else
                    ' With Yes to the same-criteria question, the rest of the chain is written by
                    ' ScriviAppuntamentiContiguiBackground. It starts from a clone of this
                    ' appointment at this end time, and the chain state is then cleared.
                    Dim newApp As Appuntamento = appuntamentoInCombo.Clone(appuntamentoInCombo)
                    ScriviAppuntamentiContiguiBackground(newApp, Planner.appCollection, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, CInt(Ora2UpDown.Value), CInt(Min2UpDown.Value), 0))
                    dtContigui = Nothing
                    Planner.appCollection = Nothing
                    If (VerificaFormAperto("Planner") And refreshGridPlannerNow) Then
                        Planner.MonthCalendar1_DateChanged()
                    End If
                    Me.Close()
                    Return True
                End If

            Else ' Else della verifica A...C...
                ' Single appointment with payment: same merge-or-pay choice as at the chain's end,
                ' then the form closes.
                If (inseinc = True) Then

                    Dim dgvConfronto As New DataGridView
                    dgvConfronto = VisualizzaVenditeFaster(ClienteCombo.SelectedValue, False, appuntamentoInCombo.Data)
                    If CType(dgvConfronto.DataSource, DataTable).Rows.Count > 1 Then
                        Dim rs As Object = MsgBox(createapp_24 & stmp, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If (rs = vbYes) Then
                            NuovaFattura.idDiPartenzaImmediata = idAddedApp
                            'apro la fattura da qui
                            NuovaFattura.insolutiBool = IncassiHelper.CheckDaSaldareInAcconto(ClienteCombo.SelectedValue)
                            AccorpaAcquisto(ClienteCombo.SelectedValue, dgvConfronto)
                        Else
                            ProcediAllIncasso(appuntamentoInCombo.ID_Acq, idAddedApp, appuntamentoInCombo.Trattamento.ID, False)
                        End If
                    Else
                        ProcediAllIncasso(appuntamentoInCombo.ID_Acq, idAddedApp, appuntamentoInCombo.Trattamento.ID, getInsoluti(ClienteCombo.SelectedValue))
                    End If

                    Me.Close()
                    Return True
                Else

                    ' When the AnotherApp setting is off or no client is chosen, the form just
                    ' closes. On Yes, the client and treatment are left in Planner's memory before
                    ' Button2 is clicked to open a new booking. On No, they are reset to 0.
                    If (ModuloImpostazioni.AnotherApp = False OrElse ClienteCombo.SelectedIndex <= 0) Then
                        Me.Close()
                    Else
                        Dim rizz = MsgBox(Resources.createapp_29, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If (rizz = vbYes) Then
                            Planner.idClienteMemory = ClienteCombo.SelectedValue
                            Planner.idTrattamentoMemory = TrattamentoCombo.SelectedValue
                            Me.Close()
                            Planner.Button2.PerformClick()
                        Else
                            Planner.idClienteMemory = 0
                            Planner.idTrattamentoMemory = 0
                            Me.Close()
                        End If
                    End If

                End If

            End If

        End If

        sw.Stop()
        Return True
    End Function
#End Region
End Class
