' Drives the appointment-creation form: buttons that open or close quick-add forms for clients,
' cabins and operators, the cancel and insert buttons, refilling the cabin list when the times
' change, and the setup run on load. Both insert buttons go to InsButton_Funzione directly, or
' through FunzioneInsAppSeAttivoModuloMacchinariPlus when the machinery-plus module is on. That
' path cuts the chosen time span into 5-minute slots with costruisciDtIntervalli. It inserts one
' appointment for each run of operator slots, then one spanning the whole time under the machine's
' user. It uses the shared _dtAppPublic cache and HideAppComplete.
Option Compare Text

Partial Public Class CreateApp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each quick-add button toggles its form: a first click shows it at the mouse pointer, a
    ''' second click while it is open closes it. TopMost is cleared first so this form does not stay
    ''' above the popup.
    ''' </summary>
    Private Sub AddClienteButton_Click(sender As Object, e As EventArgs) Handles AddClienteButton.Click
        If VerificaFormAperto("AddClienteRapido") = False Then
            TopMost = False
            AddClienteRapido.Location = MousePosition
            AddClienteRapido.Show()
        Else
            AddClienteRapido.Close()
        End If
    End Sub
    ''' <summary>
    ''' With the trial active and the cabin module not licensed, the cabin form opens only while
    ''' there are at most 45 visible cabin appointments. For example, 46 matching rows show msgTrial
    ''' and return without opening the form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If VerificaFormAperto("AddCabinaRapido") = False Then
            TopMost = False

            If LockPremium.moduloGestioneCabine = False And GestioneTrial.variabiliTrial.trialActive Then

                ' The filter ID=idApp keeps only rows whose ID equals their own idApp, so each
                ' appointment group counts once. Hide='False' and Cabina > 0 further limit the
                ' count to visible appointments that have a cabin assigned.
                Dim dra As DataRow()
                ' With no cached table, the filter goes to AppuntamentiDT as a query fragment.
                ' Otherwise the same condition is applied in memory to the cache.
                If IsNothing(_dtAppPublic) Then
                    dra = New Appuntamento().AppuntamentiDT(" AND (ID=idApp AND Hide='False' AND Cabina > 0 ) ").Select
                Else
                    If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT
                    dra = _dtAppPublic.Select("ID=idApp AND Hide='False' AND Cabina > 0 ")
                End If

                If dra.Length > 45 Then
                    msgTrial.ShowDialog()
                    Exit Sub
                End If

            End If

            AddCabinaRapido.Location = MousePosition
            AddCabinaRapido.Show()
        Else
            AddCabinaRapido.Close()
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If VerificaFormAperto("AddOperatoreRapido") = False Then
            TopMost = False

            AddOperatoreRapido.Location = MousePosition
            AddOperatoreRapido.Show()
        Else
            AddOperatoreRapido.Close()
        End If
    End Sub
    ''' <summary>
    ''' When indexColl is above zero, the contiguous-appointment state is cleared here and in the
    ''' planner, and the planner's back button is clicked. Otherwise the planner gets back this
    ''' form's dtContigui. The form closes in both cases.
    ''' </summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click

        If indexColl > 0 Then
            dtContigui = Nothing
            Planner.appCollection = Nothing
            Planner.dtContiguiApp = Nothing
            Planner.backPlannerButton.PerformClick()
        Else
            Planner.dtContiguiApp = dtContigui
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Runs on any change to the four hour/minute spinners, unless TrComboChange is set. It also
    ''' stops when the contiguous-insert module is on and a planner collection exists. It reloads
    ''' CabinaCombo with the cabins free on Param.Day from the start time for the length of the
    ''' span. For example, 10:00 to 11:30 passes a 90-minute duration.
    ''' </summary>
    Private Sub ChangeComboIfChangeHour() Handles Min2UpDown.ValueChanged, Ora2UpDown.ValueChanged, Min1UpDown.ValueChanged, Ora1UpDown.ValueChanged

        If TrComboChange = False Then
            If LockPremium.moduloInsAppCont And IsNothing(Planner.appCollection) = False Then Exit Sub

            If IsNothing(_AppDaSpostare) Then
                CaricaSoloCabineDisponibiliInComboBox(CabinaCombo, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), 0), DateDiff(DateInterval.Minute, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), 0), New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0)), OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, False, True, False, 0)

            Else

                ' Same call as above, except the last argument carries the ID of the appointment
                ' being moved instead of 0.
                CaricaSoloCabineDisponibiliInComboBox(CabinaCombo, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), 0), DateDiff(DateInterval.Minute, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), 0), New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0)), OperatriceCombo.SelectedValue, TrattamentoInCombo.ID, TrattamentoInCombo.AssMacc, False, True, False, _AppDaSpostare.ID)

            End If
        End If
    End Sub
    Private Sub CreateApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The hour spinners are limited to opening and closing hours, so only times in that range
        ' can be chosen.
        Ora1UpDown.Maximum = OrarioChiusura
        Ora2UpDown.Maximum = OrarioChiusura
        Ora1UpDown.Minimum = OrarioApertura
        Ora2UpDown.Minimum = OrarioApertura

        CaricaClientiCombo(ClienteCombo, True)
        CaricaCabineInComboBox(CabinaCombo, False, True, False)
        CaricaCategorieInComboBox(CategoriaCombo, False, True, False)
        CaricaTrattamentiInComboBox(TrattamentoCombo, False, True, False)
        CaricaOperatriciInComboBox_PLANNER(OperatriceCombo, False)

        CaricaOperatriciInComboBox_Persone(appPresoDaComboBox)

        ' Preselects the operator last recorded in dtPublic.lastOpLogApp, when one is set.
        If dtPublic.lastOpLogApp > 0 Then appPresoDaComboBox.SelectedValue = dtPublic.lastOpLogApp

        CategoriaCombo.Visible = cattrattfilter
        Label6.Visible = cattrattfilter

        If cattrattfilter = False Then
            ' The shift is the sum of the combo's and the label's Y positions. With the combo at Y
            ' 40 and the label at Y 20, every control below moves up 60 pixels to fill the space
            ' left by the hidden category row.
            Dim y As Decimal = CategoriaCombo.Location.Y + Label6.Location.Y
            Label4.Location = New Point(Label4.Location.X, Label4.Location.Y - y)
            TrattamentoCombo.Location = New Point(TrattamentoCombo.Location.X, TrattamentoCombo.Location.Y - y)
            Label9.Location = New Point(Label9.Location.X, Label9.Location.Y - y)
            LabelDurata.Location = New Point(LabelDurata.Location.X, LabelDurata.Location.Y - y)
            Label3.Location = New Point(Label3.Location.X, Label3.Location.Y - y)
            Label10.Location = New Point(Label10.Location.X, Label10.Location.Y - y)
            Label15.Location = New Point(Label15.Location.X, Label15.Location.Y - y)
            Label11.Location = New Point(Label11.Location.X, Label11.Location.Y - y)
            Ora1UpDown.Location = New Point(Ora1UpDown.Location.X, Ora1UpDown.Location.Y - y)
            Ora2UpDown.Location = New Point(Ora2UpDown.Location.X, Ora2UpDown.Location.Y - y)
            Min1UpDown.Location = New Point(Min1UpDown.Location.X, Min1UpDown.Location.Y - y)
            Min2UpDown.Location = New Point(Min2UpDown.Location.X, Min2UpDown.Location.Y - y)
            PanelPromo.Location = New Point(PanelPromo.Location.X, PanelPromo.Location.Y - y)
        End If

        ' For the Toilettatura destination, the animal panel is shown and filled, and GroupBox5 is
        ' disabled.
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
            animalPanel.Visible = True
            caricaAnimaliInCombo(animalComboBox, "")
            GroupBox5.Enabled = False
        End If

        googleCheckBox.Visible = LockPremium.moduloGoogleCalendar

        ' The Google checkbox appears only with its module, and can be ticked only when stored
        ' credentials exist.
        googleCheckBox.Enabled = GoogleAPI.CredentialsExist()

    End Sub
    ''' <summary>
    ''' Insert-and-collect: the same insert as InsButton, with the collect flag (seventh argument)
    ''' set to True. The Finally block resets the cursor even when an Exit Sub leaves from inside
    ''' the Try.
    ''' </summary>
    Private Sub InsEIncButton_click() Handles InsEIncButton.Click

        Try
            Cursor = Cursors.WaitCursor
            ' A gift appointment is allowed only when the contiguous-insert module is on and
            ' dtContigui holds rows. Any other case shows the same warning and stops.
            If RegalaCheckBox.Checked Then
                If LockPremium.moduloInsAppCont Then
                    If dtContigui.Rows.Count = 0 Then
                        MsgBox(My.Resources.createapp_17, 48)
                        Exit Sub
                    End If
                Else
                    MsgBox(My.Resources.createapp_17, 48)
                    Exit Sub
                End If
            End If

            If LockPremium.moduloPlusMacchinari Then

                FunzioneInsAppSeAttivoModuloMacchinariPlus(True)

            Else

                InsButton_Funzione(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0, "0", True, False, True, True)

            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Plain insert: the collect flag is False. Errors go to CatchError, and the cursor is reset in
    ''' every case.
    ''' </summary>
    Private Sub insbutton_click() Handles InsButton.Click

        Try
            Cursor = Cursors.WaitCursor

            If LockPremium.moduloPlusMacchinari Then

                FunzioneInsAppSeAttivoModuloMacchinariPlus()

            Else

                InsButton_Funzione(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0, "0", False, False, True, True)

            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            Cursor = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Takes the last identity of the Appuntamento table and finds that row in the cache. It hides
    ''' every appointment sharing that row's idApp. It then looks up the head row (ID equal to
    ''' idApp) and deletes its Acq record by ID_Acq. Nothing happens if the identity row is not in
    ''' the cache.
    ''' </summary>
    Private Sub HideAppComplete()

        Dim ID As Integer = RecuparaIdentity("Appuntamento")

        Dim myAppTemp As New Appuntamento

        If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT

        Dim dr2 As DataRow() = _dtAppPublic.Select("ID='" & ID & "'")
        If dr2.Length > 0 Then
            myAppTemp.HideApp(True, dr2(0)("idApp"))

            If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT

            Dim dra As DataRow() = _dtAppPublic.Select("ID='" & dr2(0)("idApp") & "'")
            If dra.Length > 0 Then
                Dim ID_Acq As Integer = dra(0)("ID_Acq")
                Dim myAcq As New Acq
                myAcq.Delete(ID_Acq)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Mixed-use machines whose treatment has usage rows are split by slot. Any other case falls
    ''' through to a single InsButton_Funzione call with the spinner times.
    ''' </summary>
    Private Sub FunzioneInsAppSeAttivoModuloMacchinariPlus(Optional incassa As Boolean = False)
        Dim trattamentoInScheda As New Trattamento
        Dim dr As DataRow() = dtPublic._DtTrattPublic.Select("ID='" & TrattamentoCombo.SelectedValue.ToString & "'")
        If dr.Length > 0 Then trattamentoInScheda.CaricaDati(dr(0), True)

        Dim macchinarioInUtilizzo As New Macchinario

        If trattamentoInScheda.idMacc > 0 Then
            macchinarioInUtilizzo.CaricaDati(trattamentoInScheda.idMacc)

            If macchinarioInUtilizzo.tipo = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto Then

                ' Usage rows for this treatment and machine. Their min column is matched against
                ' slot indexes, not clock minutes, in costruisciDtIntervalli.
                Dim dtUtilizzi As DataTable = (New plusMacchinari).returnDT(TrattamentoCombo.SelectedValue, trattamentoInScheda.idMacc)

                If dtUtilizzi.Rows.Count > 0 Then

                    Dim dtIntervalli As DataTable = costruisciDtIntervalli(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), dtUtilizzi)

                    Dim id As Integer = 0
                    Dim last_UtilizzoMacc As Boolean = False
                    Dim SetMaccApp As New Appuntamento

                    Dim data1 As DateTime
                    Dim data2 As DateTime

                    Dim data1save As DateTime

                    Dim dataOraLastCell As DateTime

                    Dim idUtente As Integer = 0

                    ' AnotherApp stays False while the segment appointments are inserted. It
                    ' becomes True only for the final whole-span insert.
                    ModuloImpostazioni.AnotherApp = False

                    ' Walks the slots and closes a segment each time esegueOp flips, plus once at
                    ' the last slot. Example: 10:00 to 10:30 gives 7 slots, with usage rows for
                    ' slots 0 to 2. At i=3 the flag turns False, so 10:00 to 10:15 is inserted for
                    ' the selected operator. At i=6 the previous slot is a machine slot, so
                    ' nothing is inserted and dataOraLastCell becomes 10:30.
                    For i = 0 To dtIntervalli.Rows.Count - 1
                        Dim dr2 As DataRow = dtIntervalli.Rows(i)

                        If i = 0 Then

                            data1 = New DateTime(Param.Day.Date.Year, Param.Day.Date.Month, Param.Day.Date.Day, dr2("ora1"), dr2("min1"), 0)

                            data1save = data1
                            last_UtilizzoMacc = dtIntervalli.Rows(i)("esegueOp")

                        ElseIf i = dtIntervalli.Rows.Count - 1 Then

                            ' The segment's owner comes from the slot before the current one. An
                            ' operator slot gives the combo's operator, and a machine slot gives
                            ' the machine's user.
                            If dtIntervalli.Rows(i - 1)("esegueOp") Then
                                idUtente = OperatriceCombo.SelectedValue
                            Else
                                idUtente = macchinarioInUtilizzo.idUt
                            End If

                            data2 = New DateTime(Param.Day.Date.Year, Param.Day.Date.Month, Param.Day.Date.Day, dr2("ora1"), dr2("min1"), 0)

                            ' Only segments owned by someone other than the machine's user are
                            ' inserted here. Machine time is covered by the final whole-span
                            ' appointment.
                            If Not idUtente = macchinarioInUtilizzo.idUt Then
                                Dim newapp As Boolean = True
                                If id > 0 Then newapp = False
                                Dim vv As Boolean = InsButton_Funzione(data1.Hour, data1.Minute, data2.Hour, data2.Minute, idUtente, id, False, False, newapp, False)
                                If vv = False Then Exit Sub
                                ' After the first insert, id becomes the new appointment's idApp
                                ' and is linked to itself through SetIDMaccSpecial. Later inserts
                                ' pass that id with newapp False and are then passed to
                                ' HideAppComplete.
                                If id = 0 Then
                                    If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT
                                    Dim dra As DataRow() = _dtAppPublic.Select("ID='" & RecuparaIdentity("Appuntamento") & "'")
                                    If dra.Length > 0 Then id = dra(0)("idApp")
                                    SetMaccApp.SetIDMaccSpecial(id, id)
                                Else
                                    HideAppComplete()
                                End If
                            End If

                            dataOraLastCell = data2

                        ElseIf Not dtIntervalli.Rows(i)("esegueOp") = last_UtilizzoMacc Then


                            data2 = New DateTime(Param.Day.Date.Year, Param.Day.Date.Month, Param.Day.Date.Day, dr2("ora1"), dr2("min1"), 0)

                            If dtIntervalli.Rows(i - 1)("esegueOp") Then
                                idUtente = OperatriceCombo.SelectedValue
                            Else
                                idUtente = macchinarioInUtilizzo.idUt
                            End If

                            If Not idUtente = macchinarioInUtilizzo.idUt Then

                                Dim newapp As Boolean = True
                                If id > 0 Then newapp = False
                                Dim vv As Boolean = InsButton_Funzione(data1.Hour, data1.Minute, data2.Hour, data2.Minute, idUtente, id, False, False, newapp, False)
                                If vv = False Then Exit Sub
                                If id = 0 Then
                                    If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT
                                    Dim dra As DataRow() = _dtAppPublic.Select("ID='" & RecuparaIdentity("Appuntamento") & "'")
                                    If dra.Length > 0 Then id = dra(0)("idApp")
                                    SetMaccApp.SetIDMaccSpecial(id, id)
                                Else
                                    HideAppComplete()
                                End If
                            End If

                            ' The next segment starts where this one ended, and the flag to
                            ' compare against becomes this slot's value.
                            data1 = data2

                            last_UtilizzoMacc = dtIntervalli.Rows(i)("esegueOp")

                        End If
                    Next

                    ModuloImpostazioni.AnotherApp = True
                    ' Final appointment: from the first slot's start to the last slot's start,
                    ' under the machine's user, with the group id and the eighth argument True. A
                    ' False result stops before any hiding or collecting.
                    Dim vv2 As Boolean = InsButton_Funzione(data1save.Hour, data1save.Minute, dataOraLastCell.Hour, dataOraLastCell.Minute, macchinarioInUtilizzo.idUt, id, False, True, False, True)
                    If vv2 = False Then Exit Sub

                    HideAppComplete()

                    ' Collecting uses the head row of the group (ID = id) to pass its purchase ID
                    ' to IncassaOTA.
                    If incassa Then
                        If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT
                        Dim dr3 As DataRow() = _dtAppPublic.Select("ID='" & id & "'")
                        If dr3.Length > 0 Then
                            IncassaOTA(dr3(0)("ID_Acq"), id, trattamentoInScheda.ID)
                        End If
                    End If
                Else
                    InsButton_Funzione(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0, "0", incassa, False, True, True)
                End If

            Else
                InsButton_Funzione(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0, "0", incassa, False, True, True)
            End If
        Else
            InsButton_Funzione(Convert.ToInt32(Ora1UpDown.Value), Convert.ToInt32(Min1UpDown.Value), Convert.ToInt32(Ora2UpDown.Value), Convert.ToInt32(Min2UpDown.Value), 0, "0", incassa, False, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Builds one row per 5-minute slot, from the start time up to and including the end time. For
    ''' a span of d minutes that gives d\5 + 1 rows. A 30-minute span gives 7 rows, and the last row
    ''' starts at the end time. esegueOp is True when dtEsegueOp has a row whose min equals the slot
    ''' index.
    ''' </summary>
    Public Function costruisciDtIntervalli(ora1 As Integer, min1 As Integer, ora2 As Integer, min2 As Integer, ByRef dtEsegueOp As DataTable) As DataTable
        Dim dt As New DataTable

        dt.Columns.Add("index", GetType(Integer))

        dt.Columns.Add("ora1", GetType(Integer))
        dt.Columns.Add("min1", GetType(Integer))

        dt.Columns.Add("ora2", GetType(Integer))
        dt.Columns.Add("min2", GetType(Integer))

        dt.Columns.Add("esegueOp", GetType(Boolean))

        Dim ind As Integer = 0
        Dim dataIniz1 As New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, ora1, min1, 0)

        Dim dateDiffe As Integer = DateDiff(DateInterval.Minute, New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, ora1, min1, 0), New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, ora2, min2, 0))
        For i = 0 To dateDiffe Step 5
            Dim esiste As Boolean = False
            ' The filter compares min with the slot index as text, so a min of 2 marks the third
            ' slot.
            Dim dr As DataRow() = dtEsegueOp.Select("min='" & ind & "'")
            If dr.Length > 0 Then esiste = True

            Dim data2 As DateTime = DateAdd(DateInterval.Minute, 5, dataIniz1)

            dt.Rows.Add(ind, dataIniz1.Hour, dataIniz1.Minute, data2.Hour, data2.Minute, esiste)

            ind = ind + 1
            dataIniz1 = data2
        Next

        Return dt
    End Function
    ''' <summary>
    ''' Returns a 289-element array (indexes 0 to 288), with the first ceil(diff/5) entries set to
    ''' True. For example, 12 minutes gives j = 12, 7, 2, so three entries are True. A zero or
    ''' negative span leaves all entries False. Spans over 1445 minutes run past the array and throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function splitApp5Min(_data1fordiff As DateTime, _data2fordiff As DateTime) As Boolean()

        Dim dateDiffe As Integer = DateDiff(DateInterval.Minute, _data1fordiff, _data2fordiff)

        Dim arrayOfBool(288) As Boolean

        Dim i As Integer = 0
        For j = dateDiffe To 1 Step -5
            arrayOfBool(i) = True
            i = i + 1
        Next

        Return arrayOfBool

    End Function
End Class
