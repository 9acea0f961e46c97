' Lets the user view and change the loyalty-points settings, send points balances by SMS, reset
' all customers' points and export positive balances to a spreadsheet. On load, values from
' ModuloImpostazioni fill the controls. When a connection is available, the SMS account is also
' looked up and its remaining credits are shown. Saving validates the fields, may reset every
' customer's points, and then passes the values to AggiornaImpostazioniPunti, which updates the
' Impostazioni row for the logged-in centre and reloads the settings. The dtskebby table filled
' during load is read again at save time to decide whether the SMS option may be kept.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.IO
Imports IxneTo.dbInterface
Imports OfficeOpenXml

Public Class ImpostazioniPunti
    ''' <summary>
    ''' Filled only in Load when a connection is available; otherwise it stays Nothing and the save
    ''' skips the check that switches off the SMS option.
    ''' </summary>
    Dim dtskebby As DataTable
    Private Sub ImpostazioniPunti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AccesoRadio.Checked = ModuloImpostazioni.PuntiAttivo
        PuntiText.Text = ModuloImpostazioni.GuadagnaPremio
        ImportoText.Text = ModuloImpostazioni.GuadagnaPunti
        ' The always-valid radio is the negation of Periodicità; on save the value is read back
        ' from DalAlRadioButton.
        SempreValidaRadio.Checked = Not ModuloImpostazioni.Periodicità
        DateTimePicker1.Value = ModuloImpostazioni.PerioDal
        DateTimePicker2.Value = ModuloImpostazioni.PerioAl
        SMSCheck.Checked = ModuloImpostazioni.PuntismsEnabled
        SMSText.Text = ModuloImpostazioni.PuntismsText
        nonRipristinareCheckBox.Checked = ModuloImpostazioni._notRestorePuntiFedelta

        ' A non-empty account table for this PIVA means the SMS add-on is active. Credits are
        ' queried only when both username and password are non-null. The counts are appended only
        ' when the gateway reply has status "success".
        If IsConnectionAvailable() Then
            dtskebby = WebService._WebS.LeggiAccountSkebby(PIVA).Tables(0)
            If dtskebby.Rows.Count > 0 Then
                StatoServizioSMSLabel.Text = "Avendo attivato l'opzione modulo aggiuntivo cod.23 puoi attivare l'opzioni invio saldo punti fedeltà mediante sms."
                If Not IsDBNull(dtskebby.Rows(0).Item("username")) And Not IsDBNull(dtskebby.Rows(0).Item("password")) Then
                    Dim crediti = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0).Item("username"), dtskebby.Rows(0).Item("password"), "")
                    If crediti("status") = "success" Then
                        StatoServizioSMSLabel.Text &= vbNewLine & "Nel borsellino hai ancora " & crediti("classic_sms") & " SMS classic e "
                        StatoServizioSMSLabel.Text &= crediti("basic_sms") & " SMS basic"
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If AccesoRadio.Checked Then
            ' Blank fields also fail the numeric check that follows, so with the service off a
            ' blank field still stops the save, only with the numeric message.
            If Trim(PuntiText.Text) = "" Or Trim(ImportoText.Text) = "" Then
                MsgBox("Per accendere il servizio devi compilare tutti i campi!", vbExclamation)
                Exit Sub
            End If
        End If
        ' Dots become commas before parsing, so "0.50" and "0,50" are read the same where the
        ' comma is the decimal separator.
        If Not IsNumeric(PuntiText.Text.Replace(".", ",")) Or Not IsNumeric(ImportoText.Text.Replace(".", ",")) Then
            MsgBox("Attenzione i due campi 'Importo necessario per guadagnare un punto:' e 'Punti necessari per guadagnare un premio:' devono essere numerici", vbExclamation)
            Exit Sub
        End If

        If Not IsNothing(dtskebby) Then
            ' Only when the account lookup ran and found no row. The SMS flag is cleared and the
            ' stored text restored, so the rest of the save proceeds without SMS. The contact
            ' address defaults to the fixed one, or the reseller's when the reseller module is on
            ' and its address is not empty.
            If dtskebby.Rows.Count = 0 And SMSCheck.Checked Then
                Dim email As String = "info@fornitore.example"
                If LockPremium.moduloRivenditore Then
                    If _rivEmail <> String.Empty Then
                        email = _rivEmail
                    End If
                End If
                MsgBox("L'impostazione Invio saldo punti mediante SMS non verrà comunque salvata poichè non è stato attivato il modulo cod.23, per informazioni scrivere ad " & email, vbExclamation)
                SMSCheck.Checked = False
                SMSText.Text = ModuloImpostazioni.PuntismsText
            End If
        End If

        If AccesoRadio.Checked Then
            If IsNumeric(ImportoText.Text.Replace(".", ",")) Then
                ' Applies only when activating; for example "0,00" converts to 0 and blocks the
                ' save.
                If CDec(ImportoText.Text.Replace(".", ",")) <= 0 Then
                    MsgBox("L'importo necessario per guadagnare un punto deve essere maggiore di zero", vbExclamation)
                    Exit Sub
                End If
            End If
        End If
        ' Any change to the date range, the on/off state or the period mode offers a reset of
        ' everyone's points. Answering No keeps the points but still saves. The picker values are
        ' compared by date only, ignoring the time.
        If ModuloImpostazioni.PerioDal <> DateTimePicker1.Value.Date Or ModuloImpostazioni.PerioAl <> DateTimePicker2.Value.Date Or AccesoRadio.Checked <> ModuloImpostazioni.PuntiAttivo Or DalAlRadioButton.Checked <> ModuloImpostazioni.Periodicità Then
            Dim value = MsgBox("Si desidera azzerare i punti di tutti i clienti?", MsgBoxStyle.YesNo)
            If value = MsgBoxResult.Yes Then
                Dim cliente As New Cliente
                cliente.AzzeraPuntiTuttiClienti()
            End If
        End If
        ' The text values are converted implicitly to the Decimal and Integer parameter types of
        ' AggiornaImpostazioniPunti.
        AggiornaImpostazioniPunti(New SqlCeConnection(Conn.ConnectionString), AccesoRadio.Checked, ImportoText.Text.Replace(".", ","), PuntiText.Text.Replace(".", ","), DalAlRadioButton.Checked, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, SMSCheck.Checked, SMSText.Text, nonRipristinareCheckBox.Checked)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a parameterised UPDATE filtered by the logged-in user's centre code and runs it
    ''' through dbInterface.ConvertSqlCeToInterface. Settings are reloaded and success is reported
    ''' only if that call does not throw. Errors go to CatchError together with the command. Finally
    ''' closes the connection if it is open.
    ''' </summary>
    Sub AggiornaImpostazioniPunti(Conn As SqlCeConnection, _att As Boolean, _gP As Decimal, gPremio As Integer, periodicità As Boolean, perioDal As Date, perioAl As Date, _smsEnabled As Boolean, _smsText As String, _notRestorePunti As Boolean)
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET PuntiAttivo=@att, GuadagnaPunti=@gPunti, GuadagnaPremio=@gPremio,Periodicità=@periodicità, PerioDal=@perioDal, PerioAl=@perioAl, PuntiSMSEnabled=@smsEnabled, PuntiSMSText=@smsText, notRestorePuntiFedelta=@notRestorePuntiFedelta where idCentro=@idCentro ", Conn)
        With cmd.Parameters
            .AddWithValue("@att", _att)
            .AddWithValue("@gPunti", _gP)
            .AddWithValue("@gPremio", gPremio)
            .AddWithValue("@periodicità", periodicità)
            .AddWithValue("@perioDal", perioDal)
            .AddWithValue("@perioAl", perioAl)
            .AddWithValue("@smsEnabled", _smsEnabled)
            .AddWithValue("@smsText", _smsText)
            .AddWithValue("@notRestorePuntiFedelta", _notRestorePunti)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim _dbI As New dbInterface.dbInterface
            _dbI.ConvertSqlCeToInterface(cmd)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
            MsgBox("Impostazioni aggiornate con successo!", vbInformation)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    Private Sub SMSCheck_CheckedChanged(sender As Object, e As EventArgs) Handles SMSCheck.CheckedChanged
        SMSText.Enabled = SMSCheck.Checked
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        ' The count against the 1500 limit refreshes only when the label is clicked, not while
        ' typing.
        Label9.Text = SMSText.TextLength & "/1500"
    End Sub

    Private Sub azzeraButton_Click(sender As Object, e As EventArgs) Handles azzeraButton.Click
        Dim yesNo = MsgBox("Attenzione se si procede tutti i punti fedeltà accumulati verranno eliminati. Procedere comunque?", vbYesNo)
        ' Any answer other than Yes cancels without touching the points.
        If yesNo <> vbYes Then Exit Sub

        Dim cliente As New Cliente
        cliente.AzzeraPuntiTuttiClienti()
        MsgBox("Operazione effettuata con successo!", vbInformation)
    End Sub

    ''' <summary>
    ''' Writes a header row followed by one row per non-deleted customer with a positive balance,
    ''' saves the workbook to the desktop and opens it.
    ''' </summary>
    Private Sub saldoButton_Click(sender As Object, e As EventArgs) Handles saldoButton.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Using package = New ExcelPackage()
            Dim workbook = package.Workbook
            Dim worksheet = workbook.Worksheets.Add("Page1")

            With worksheet
                .Cells(1, 1).Value = "Cognome"
                .Cells(1, 2).Value = "Nome"
                .Cells(1, 3).Value = "Cellulare"
                .Cells(1, 4).Value = "Email"
                .Cells(1, 5).Value = "Punti"

                Using rng = .Cells(1, 1, 1, 5)
                    rng.Style.Font.Bold = True
                    rng.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
                    rng.Style.Font.Color.SetColor(Color.White)
                End Using
                ' Next free row; data starts right under the header in row 1.
                Dim xx = 2
                ' The shared customer table is loaded lazily, including deleted rows; those are
                ' then filtered out by DEL='False'.
                If IsNothing(_dtClientiPublic) Then
                    Dim cliente As New Cliente
                    cliente.Centro = CentroUtente
                    _dtClientiPublic = cliente.RestituisciDTconEliminati("main")
                End If
                For Each row As DataRow In _dtClientiPublic.Select("DEL='False'")
                    ' Empty balances are skipped, and only positive ones are written. Fix drops
                    ' the fractional part, so 12,7 is written as 12.
                    If row("Punti").ToString <> "" Then
                        If CInt(row("Punti")) > 0 Then
                            .Cells(xx, 1).Value = row("Cognome")
                            .Cells(xx, 2).Value = row("Nome")
                            .Cells(xx, 3).Value = row("Telefono")
                            .Cells(xx, 4).Value = row("Email")
                            .Cells(xx, 5).Value = Fix(row("Punti"))
                            xx += 1
                        End If
                    End If
                Next
            End With

            worksheet.Cells.AutoFitColumns()
            ' Slashes and backslashes in the short date are replaced by dots so the date can sit
            ' in a file name. Process.Start opens the file with its associated program.
            Dim fi As New FileInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Saldo punti " & Today.ToShortDateString.Replace("\", ".").Replace("/", ".") & ".xlsx"))
            package.SaveAs(fi)
            Process.Start(fi.FullName)
            End Using
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            ' Runs whether the export succeeds or fails, so the wait cursor never stays set.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
