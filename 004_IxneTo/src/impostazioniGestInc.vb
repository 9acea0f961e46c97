' A settings dialog for the takings-management screen: on load it copies module-level settings
' into checkboxes, radio buttons and the receipt-format combo, and shows or hides panels according
' to LockPremium module flags. Saving writes the values back to the Impostazioni table, stores the
' import flag through AggiornaCheck4Imp, then reloads the globals with CaricaDatiImpostazioni so
' other screens see the new values. A separate confirmed action runs CloseInc on a
' BackgroundWorker for the chosen date and reports a percentage. Option Compare Text makes every
' string "=" below case-insensitive, so "a6" and "A6" match.
Option Compare Text
Imports System.Data.SqlServerCe

Public Class impostazioniGestInc
    ''' <summary>
    ''' Query helper used only by the save path to run the UPDATE.
    ''' </summary>
    Private sqlEng As New SQLQuery

    Private Sub annullaButton_Click(sender As Object, e As EventArgs) Handles chiudiButton.Click
        Me.Close()
    End Sub

    Private Sub impostazioniGestInc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Hiding this checkbox does not stop saving: its current value is still written as @p7.
        amiciziaCheckBox.Visible = LockPremium.moduloFrienPay

        CheckBox1.Checked = _incSenzaLegameApp
        CheckBox2.Checked = Check4Import
        mostraDelAllCheck.Checked = _visDelAll
        nRicevutaCheck.Checked = _nRicevutaAutomatico
        hideImpOpCheck.Checked = _hideTotaliOperatore
        hideDelOpCheck.Checked = _hideEliminaOperatore
        hideTotGestPagCheckBox.Checked = _hideTotGestPag
        amiciziaCheckBox.Checked = _hideCheckFriend
        scontoInRigaCheckBox.Checked = _scontoInRiga
        nuovoIncCheckBox.Checked = _showNuovoIncassoInMenu
        ' Loaded even when the format is not custom, but only saved when "Personalizzata..." is
        ' selected; otherwise 0 is written.
        xTextBox.Text = _larghezzaCustomScontrNonFiscale

        hideIVANonFiscCheckBox.Checked = _HideIVAOnFatturaNonFiscale
        saldoPuntiCheckBox.Checked = _stampaSaldoPuntiScontrinoFiscale

        ' Maps the stored format code to the combo's display text. An unrecognised code leaves the
        ' selection untouched, and a later save then stores "A6".
        If _formatoStampaNonFiscale = "A6" Then
            scontrinoNonFiscaleComboBox.SelectedItem = "A6 (148 x 105 mm)"
        ElseIf _formatoStampaNonFiscale = "57mm" Then
            scontrinoNonFiscaleComboBox.SelectedItem = "Rotolo 57mm"
        ElseIf _formatoStampaNonFiscale = "61mm" Then
            scontrinoNonFiscaleComboBox.SelectedItem = "Rotolo 61mm"
        ElseIf _formatoStampaNonFiscale = "custom" Then
            scontrinoNonFiscaleComboBox.SelectedItem = "Personalizzata..."
        End If

        scontrinoNonFiscalePanel.Visible = LockPremium.moduloScontrNonFisc

        ' Exactly one radio of each pair is checked, so the save can use a single radio's Checked
        ' as the boolean.
        If ModuloImpostazioni._cancIncassiLogica Then
            logicaRadio.Checked = True
        Else
            fisicaRadio.Checked = True
        End If

        ' With fiscal receipts enabled, the per-line discount box is locked, and its loaded value
        ' is saved unchanged.
        If LockPremium.StampaScontrinoFiscale Then
            scontoInRigaCheckBox.Enabled = False
            saldoPuntiCheckBox.Visible = LockPremium.Punti
        End If

        creaFattPanel.Visible = LockPremium.moduloFattureAttive
        If ModuloImpostazioni._creaFattCheckDefault Then
            selDefault.Checked = True
        Else
            nonSelDefault.Checked = True
        End If

        scontrinoPanel.Visible = LockPremium.StampaScontrinoFiscale
        If ModuloImpostazioni._creaScontrinoDefault Then
            scontrinoSelRadioButton.Checked = True
        Else
            scontrinoNonSelRadioButton.Checked = True
        End If

        puliziaPanel.Visible = LockPremium.moduloChiusuraAppuntamenti

    End Sub

    Private Sub salvaButton_Click(sender As Object, e As EventArgs) Handles salvaButton.Click
        Try
            Dim x As Double = 0
            Dim y As Double = 0

            ' Only the custom format needs a width. For example, " 58 " passes IsNumeric after
            ' trimming and is stored as 58.0; "abc" shows a warning and nothing is saved.
            If scontrinoNonFiscaleComboBox.SelectedItem = "Personalizzata..." Then
                If Not IsNumeric(xTextBox.Text.Trim) Then
                    Interaction.MsgBox("Impostare un valore personalizzato valido!", vbExclamation)
                    Exit Sub
                End If
                ' Implicit String-to-Double conversion, made safe by the IsNumeric check above.
                x = xTextBox.Text.Trim
            End If

            ' Has no WHERE clause, so every row of Impostazioni receives these values. The import
            ' flag from CheckBox2 is not in this statement and is saved separately below.
            Dim command As New SqlCeCommand("update Impostazioni set incSenzaLegApp=@p1, visDelAll=@p2, nRicevutaAutomatico=@p3, 
hideTotOp=@p4, hideDelOp=@p5, hideTotGestPag=@p6, hideCheckFriend=@p7, scontoInRiga=@p8, 
creaFattCheck=@p9, cancIncLogica=@cancIncLogica, DelApp=@dApp, creaScontrCheck=@cSDef, 
showNewIncMenu=@showNewIncMenu, formatoStampaNonFiscale=@fsnf, xScontrNonFisc=@xNfisc, hideIVAFattNonFisc=@hideIVAFattNonFisc,  
StampaSaldoPuntiScontrinoFiscale=@StampaSaldoPuntiScontrinoFiscale ", New SqlCeConnection(Conn.ConnectionString))
            command.Parameters.AddWithValue("@p1", CheckBox1.Checked)
            command.Parameters.AddWithValue("@p2", mostraDelAllCheck.Checked)
            command.Parameters.AddWithValue("@p3", nRicevutaCheck.Checked)
            command.Parameters.AddWithValue("@p4", hideImpOpCheck.Checked)
            command.Parameters.AddWithValue("@p5", hideDelOpCheck.Checked)
            command.Parameters.AddWithValue("@p6", hideTotGestPagCheckBox.Checked)
            command.Parameters.AddWithValue("@p7", amiciziaCheckBox.Checked)
            command.Parameters.AddWithValue("@p8", scontoInRigaCheckBox.Checked)
            command.Parameters.AddWithValue("@p9", selDefault.Checked)
            command.Parameters.AddWithValue("@cancIncLogica", logicaRadio.Checked)
            ' DelApp is always written as True; no control on this form sets it.
            command.Parameters.AddWithValue("@dApp", True)
            command.Parameters.AddWithValue("@cSDef", scontrinoSelRadioButton.Checked)
            command.Parameters.AddWithValue("@showNewIncMenu", nuovoIncCheckBox.Checked)
            command.Parameters.AddWithValue("@xNfisc", x)
            command.Parameters.AddWithValue("@hideIVAFattNonFisc", hideIVANonFiscCheckBox.Checked)
            command.Parameters.AddWithValue("@StampaSaldoPuntiScontrinoFiscale", saldoPuntiCheckBox.Checked)
            ' Reverse of the load mapping: "Rotolo 57mm" becomes "57mm", "Rotolo 61mm" becomes
            ' "61mm", "Personalizzata..." becomes "custom", and anything else, including no
            ' selection, becomes "A6".
            Dim a4 As String = "A6"
            If scontrinoNonFiscaleComboBox.SelectedItem = "Rotolo 57mm" Then
                a4 = "57mm"
            End If
            If scontrinoNonFiscaleComboBox.SelectedItem = "Rotolo 61mm" Then
                a4 = "61mm"
            End If
            If scontrinoNonFiscaleComboBox.SelectedItem = "Personalizzata..." Then
                a4 = "custom"
            End If
            command.Parameters.AddWithValue("@fsnf", a4)

            sqlEng.EseguiNonQuery(command)

            ' Applies the setting to the already open takings grid straight away rather than
            ' waiting for a reload.
            GestioneIncassi.DataGridView1.Columns.Item("EliminaAll").Visible = mostraDelAllCheck.Checked
            AggiornaCheck4Imp(New SqlCeConnection(Conn.ConnectionString), CheckBox2.Checked)

            ' Must run after both writes so the module-level values read by the load handler and
            ' other forms match the database.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))

            Me.Close()
        Catch ex As Exception
            ' On any failure the form stays open, so the user can retry without re-entering
            ' values.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ris = MsgBox("Sei sicuro di voler procedere con l'operazione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If ris <> MsgBoxResult.Yes Then Exit Sub
        ' RunWorkerAsync throws if the worker is already running, so a second click during a run
        ' does nothing.
        If Not BackgroundWorker1.IsBusy = True Then
            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
            ProgressBar1.Visible = True
            percLabel.Visible = True
        End If
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread with only the date part of the picker; the worker is passed so
        ' CloseInc has it available.
        CloseInc(DateTimePicker1.Value.Date, BackgroundWorker1)
        ' Forces the label to show 100% once CloseInc returns, whatever it reported along the way.
        BackgroundWorker1.ReportProgress(100)
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' e.Error carries any exception thrown in DoWork, and this handler runs back on the UI
        ' thread, so message boxes and control changes are made here.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
        Else
            MsgBox("Chiusura incassi terminata con successo!", MsgBoxStyle.Information)
        End If
        ProgressBar1.Visible = False
        percLabel.Visible = False
    End Sub
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Only the label shows progress; the progress bar is made visible but its value is not
        ' changed here.
        percLabel.Text = e.ProgressPercentage & "%"
    End Sub

    Private Sub scontrinoNonFiscaleComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles scontrinoNonFiscaleComboBox.SelectedIndexChanged
        ' Setting SelectedItem during load also raises this event, so the custom-width panel
        ' matches the stored format when the form opens.
        If scontrinoNonFiscaleComboBox.SelectedItem = "Personalizzata..." Then
            customSizePanel.Visible = True
        Else
            customSizePanel.Visible = False
        End If
    End Sub


End Class
