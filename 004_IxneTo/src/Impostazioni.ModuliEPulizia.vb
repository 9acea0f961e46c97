Option Compare Text

Imports System.IO
Imports System.Xml
Imports Microsoft.Win32

Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The members keep the same order as the VisualMode numbers that Button1_Click stores when
    ''' saving: Dimensioni_Reali is 0, Tutto_schermo is 1, Tutto_schermo_conperdita is 2, and Fixed
    ''' is 3.
    ''' </summary>
    Enum StileVisualizzazioneLogo
        Dimensioni_Reali
        Tutto_schermo
        Tutto_schermo_conperdita
        Fixed
    End Enum

    '************************************************************
    '* FUNZIONE CHE CONTROLLA SE GLI ORARI DEI TURNI IN ARCHIVIO RIENTRANO 
    '* NELL'ORARIO DI APERTURA E CHIUSURA DEL CENTRO
    '* NEL CASO UN TURNO SI TROVI AL DI FUORI DALL'ORARIO DEL CENTRO LA FUNZIONE RESTITUISCE FALSE
    '************************************************************
    Public Function ControlloOrariCentro_Turni(ByVal orarioApertura As Integer, ByVal orarioChiusura As Integer)
        ' One Turni instance runs every time check. A second one, created on the For Each line,
        ' only supplies the "main" table.
        Dim objTurni As New Turni

        ' Only rows with tipo = 2 are checked; rows of other types pass untouched. The first start
        ' or end time outside the centre hours ends the scan with False. True means no checked row
        ' failed.
        For Each dr As DataRow In New Turni().returndt("main").Rows 'cicla gli orari di tutti i turni in archivio
            ' Each branch rebuilds the stored start (da) and end (a) times on one calendar day,
            ' keeping only hour and minute and zeroing the seconds. The checks then compare whole
            ' DateTime values, not bare hours.
            If dr("tipo") = 2 Then 'turni_specifici

                If Not IsDBNull(dr("dataUnaT")) Then

                    ' A one-off shift (UnaTantum) whose date is already past is skipped. A past
                    ' shift cannot clash with new opening hours.
                    If (dr("UnaTantum") = True And dr("dataUnaT") < Today.Date) Then
                        GoTo prossimo
                    ElseIf (dr("UnaTantum") = True And dr("dataUnaT") >= Today.Date) Then
                        ' A one-off shift today or later is checked on its own date. For example,
                        ' da 08:30 with dataUnaT three days ahead becomes 08:30:00 on that day.
                        Dim data As DateTime = dr("dataUnaT")
                        Dim dContR As DateTime = dr("da")
                        Dim dContL As DateTime = dr("a")
                        Dim dContR_a As DateTime = New Date(data.Year, data.Month, data.Day, dContR.Hour, dContR.Minute, 0)
                        Dim dContL_a As DateTime = New Date(data.Year, data.Month, data.Day, dContL.Hour, dContL.Minute, 0)

                        If objTurni.checkOrarioTurno_OrarioCentro(dContR_a, orarioApertura, orarioChiusura) = False Then
                            Return False
                        End If
                        If objTurni.checkOrarioTurno_OrarioCentro(dContL_a, orarioApertura, orarioChiusura) = False Then
                            Return False
                        End If
                    Else
                        ' A recurring shift with a stored date is checked against today's date.
                        Dim dContR As DateTime = dr("da")
                        Dim dContL As DateTime = dr("a")

                        Dim dContR_a As DateTime = New Date(Today.Year, Today.Month, Today.Day, dContR.Hour, dContR.Minute, 0)
                        Dim dContL_a As DateTime = New Date(Today.Year, Today.Month, Today.Day, dContL.Hour, dContL.Minute, 0)

                        If objTurni.checkOrarioTurno_OrarioCentro(dContR_a, orarioApertura, orarioChiusura) = False Then
                            Return False
                        End If
                        If objTurni.checkOrarioTurno_OrarioCentro(dContL_a, orarioApertura, orarioChiusura) = False Then
                            Return False
                        End If
                    End If
                Else 'turni non memorizzati con l'evidenziazione settimanale

                    ' Rows with no dataUnaT get the same today-based check as recurring shifts.
                    Dim dContR As DateTime = dr("da")
                    Dim dContL As DateTime = dr("a")

                    Dim dContR_a As DateTime = New Date(Today.Year, Today.Month, Today.Day, dContR.Hour, dContR.Minute, 0)
                    Dim dContL_a As DateTime = New Date(Today.Year, Today.Month, Today.Day, dContL.Hour, dContL.Minute, 0)

                    If objTurni.checkOrarioTurno_OrarioCentro(dContR_a, orarioApertura, orarioChiusura) = False Then
                        Return False
                    End If
                    If objTurni.checkOrarioTurno_OrarioCentro(dContL_a, orarioApertura, orarioChiusura) = False Then
                        Return False
                    End If
                End If
            End If

' This label is the target of the GoTo for skipped one-off shifts. It only moves the loop on to
' the next row.
prossimo:

        Next
        Return True
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Show the FolderBrowserDialog.
        FolderBrowserDialog1.ShowDialog()
        ' A new dialog starts with an empty SelectedPath, and cancelling leaves it empty. So a
        ' cancel keeps the folder already in the box.
        If FolderBrowserDialog1.SelectedPath = "" Then
            Exit Sub
        Else
            destfattTextBox.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Builds a two-column list that pairs a printable label with its PaperKind value, stored as an
    ''' Integer in the "enum" column.
    ''' </summary>
    Private Function returnDTFormatiStampa() As DataTable

        Dim dtAppoggio As New DataTable
        dtAppoggio.Columns.Add("name", GetType(String))
        dtAppoggio.Columns.Add("enum", GetType(Integer))
        dtAppoggio.Rows.Add(New Object() {"A4", System.Drawing.Printing.PaperKind.A4})
        dtAppoggio.Rows.Add(New Object() {"A5", System.Drawing.Printing.PaperKind.A5})
        Return dtAppoggio
    End Function
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles FattElePIVATextBox.KeyPress
        ' Only the digits 0-9 and backspace (character 8) reach the VAT box. Setting Handled to
        ' True drops every other typed key.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub xmlPathButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xmlPathButton.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Show the FolderBrowserDialog.
        FolderBrowserDialog1.ShowDialog()
        ' Same cancel rule as Button2_Click: an empty SelectedPath keeps the current XML folder.
        If FolderBrowserDialog1.SelectedPath = "" Then
            Exit Sub
        Else
            xmlPathTextBox.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub assoInvLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles assoInvLink.LinkClicked
        ' The link text is passed as is to Process.Start, so the shell opens it with its default
        ' handler.
        System.Diagnostics.Process.Start(assoInvLink.Text)
    End Sub

    Private Sub aliquoteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aliquoteButton.Click
        Dim dialog As New aliquoteDialog
        dialog.ShowDialog()
    End Sub

    Private Sub macRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles macRadioButton.CheckedChanged
        macOptionPanel.Visible = macRadioButton.Checked
        ' The saved subnet is filled into the three boxes only when it splits into exactly three
        ' parts. For example, "192.168.1" gives 192, 168 and 1. Button1_Click joins the boxes back
        ' the same way, and any other shape leaves the boxes unchanged.
        If _subnetSetting <> String.Empty Then
            Dim subn() As String = _subnetSetting.Split("."c)
            If subn.Length = 3 Then
                subnet1TextBox.Text = subn(0)
                subnet2TextBox.Text = subn(1)
                subnet3TextBox.Text = subn(2)
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        'attivo wait cursor
        Dim m As Object = MsgBox("Sei sicuro di voler procedere con l'operazione? L'eliminazione dei dati è irreversibile.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        ' Anything but Yes aborts before the UI changes, so no wait cursor is left on.
        If m <> MsgBoxResult.Yes Then Return
        Me.UseWaitCursor = True
        PanelProgress.Visible = True
        ' The IsBusy check avoids the exception RunWorkerAsync throws on a running worker. If a
        ' run is already going, its completion handler restores the cursor and panel.
        If (BackgroundWorker1.IsBusy = False) Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The year chosen in the date picker, the worker (for progress reports) and the checkbox
        ' choice are all handed to PuliziaDati.Pulisci, which does the actual cleanup.
        Dim _year As Integer = DateTimePicker1.Value.Year
        PuliziaDati.PuliziaDati.Pulisci(_year, BackgroundWorker1, pNotaCleanCheckBox.Checked)
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Resets the progress UI whether the cleanup succeeded or failed. An exception thrown
        ' inside DoWork arrives here as e.Error and goes to Stack.CatchError.
        ProgressBar1.Value = 0
        PanelProgress.Visible = False
        Me.UseWaitCursor = False
        If e.Error IsNot Nothing Then Stack.CatchError(e.Error, Nothing, "")
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' The reported percentage must lie within the progress bar's range, otherwise setting
        ' Value throws.
        ProgressBar1.Value = e.ProgressPercentage
        LabelPerc.Text = e.ProgressPercentage.ToString & "%"
    End Sub

    Private Sub regimeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles regimeCheckBox.CheckedChanged
        GroupBox20.Enabled = regimeCheckBox.Checked
    End Sub

    Public Sub sendActivationMail(ByVal _ragSoc As String, ByVal _piva As String, ByVal _mod As String)
        Try
            ' A file named nomail.txt in the startup folder turns the notice off completely.
            If System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "nomail.txt")) Then Return
            ' The $ragsoc, $piva, $mod, $data and $sor placeholders in the alert resource are
            ' filled in by plain text replacement.
            Dim testo As String = My.Resources.alert.Replace("$ragsoc", _ragSoc).Replace("$piva", _piva).Replace("$mod", _mod).Replace("$data", Now.ToLongDateString).Replace("$sor", "IxneTo")
            ' The XML attachment holds the same date, company name, VAT number and module. It is
            ' deleted after sending. Every exception in this method is swallowed, so a failed
            ' notice never interrupts module activation.
            Dim pathallegato As String = WriteTempXML(Now.ToShortDateString, _ragSoc, _piva, _mod)
            Dim mail As New Email
            With mail
                .Destinatario = "attivazioni@fornitore.example"
                .Oggetto = "Alert: Attivazione modulo aggiuntivo IxneTo"
                .Mittente = "norisposta@fornitore.example"
                .Password = "<SMTP_PASSWORD>"
                .ServerHost = "smtp.fornitore.example"
                .SMTPPort = 25
                .SSL = False
                .Testo = testo
                .FileAllegato = pathallegato
                .sendmail()
            End With
            IO.File.Delete(pathallegato)
        Catch ex As Exception

        End Try
    End Sub
    Public Function WriteTempXML(ByVal xData As String, ByVal xCliente As String, ByVal xPiva As String, ByVal xModulo As String) As String
        Try
            ' GetTempFileName creates an empty temp file. Adding ".xml" gives a different path, so
            ' the XML is written to a new file beside it.
            Dim _path As String = Path.GetTempFileName & ".xml"
            Using writer As New XmlTextWriter(_path, System.Text.Encoding.UTF8)
                writer.WriteStartDocument(True)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 2
                writer.WriteStartElement("Table")

                ' Produces Table/Modulo with the child elements data, cliente, piva, modulo and
                ' sorgente, in that order.
                writer.WriteStartElement("Modulo") : writer.WriteStartElement("data") : writer.WriteString(xData) : writer.WriteEndElement() : writer.WriteStartElement("cliente")
                writer.WriteString(xCliente)
                writer.WriteEndElement() : writer.WriteStartElement("piva") : writer.WriteString(xPiva) : writer.WriteEndElement() : writer.WriteStartElement("modulo") : writer.WriteString(xModulo) : writer.WriteEndElement() : writer.WriteStartElement("sorgente") : writer.WriteString("IxneTo") : writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndDocument()
                writer.Close()
                ' Leaving the Using block disposes the writer after the path is returned. Any
                ' failure instead returns an empty string.
                Return _path
            End Using
        Catch ex As Exception

        End Try

        Return String.Empty
    End Function

    Private Sub eliminaTrattamentiDemo()
        Try

            ' A soft delete: matching treatments are flagged DEL='True' rather than removed. They
            ' use the same id bound that TrattamentiDemoPresenti checks.
            Dim cmd As New SqlServerCe.SqlCeCommand("update Trattamento SET DEL='True' where id <= '1860' ", New SqlServerCe.SqlCeConnection(conn.ConnectionString))
            Dim _sqlX As New SQLQuery

            _sqlX.EseguiNonQuery(cmd)
            ' The in-memory treatment table held in _DtTrattPublic is dropped once the update has
            ' run.
            _DtTrattPublic = Nothing
            MsgBox("Operazione eseguita con successo!", MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    Public Function TrattamentiDemoPresenti() As Boolean
        Try
            Dim xSql As New SQLQuery
            ' Counts only rows not yet flagged as deleted, so the result turns False after
            ' eliminaTrattamentiDemo.
            Dim c As DataTable = xSql.RestituisciDataTable("select * from Trattamento where id <= '1860' and DEL='False'")
            If c.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' After an error the method ends without a Return, so it yields False, the Boolean
            ' default.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    ''' <summary>
    ''' While the reseller password box has focus, Enter triggers the login button. On leaving the
    ''' box, Enter goes back to the save button, Button1.
    ''' </summary>
    Private Sub rivPswLoginText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rivPswLoginText.Enter
        'imposto il pulsante di login come acceptButton
        Me.AcceptButton = rivLoginButton
    End Sub

    Private Sub rivPswLoginText_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rivPswLoginText.Leave
        'imposto il pulsante salva come acceptButton
        Me.AcceptButton = Button1
    End Sub
    Public Sub AttivaModulo(ByVal _key As String)


        Dim c As New Criptazione
        ' The stored token is the encrypted join of PIVA(4) and the module key. A key that
        ' verificaSeModuloAttivoCriptato already finds active is not written twice.
        Dim _Auth As String = c.encryptString(PIVA(4) & _key)
        If verificaSeModuloAttivoCriptato(_key) = True Then
            Exit Sub
        End If
        If LockPremium.IxneTo_USB = False Then
            Dim newkey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software")
            Dim subKey As RegistryKey = newkey.CreateSubKey("IxneTo_Premium")
            ' The value name is the current value count, so entries are named 0, 1, 2 and so on.
            ' For example, with three values present the new one is stored under "3".
            subKey.SetValue(subKey.ValueCount, _Auth)
        Else
            Dim nText As New TextBox
            If IO.File.Exists(Application.StartupPath & "\add-on.ns") Then
                Dim Reader As New System.IO.StreamReader(Application.StartupPath & "\add-on.ns")
                While Not Reader.EndOfStream
                    ' The TextBox only collects the existing lines, each ending with CrLf. The new
                    ' token is appended after them and the whole text rewrites add-on.ns.
                    nText.Text += Reader.ReadLine + vbCrLf
                End While
                Reader.Close()
            End If
            'scrivo il testo sul file
            Dim Writer As New System.IO.StreamWriter(Application.StartupPath & "\add-on.ns")
            Writer.Write(nText.Text + _Auth)
            Writer.Close()
        End If
    End Sub

    Private Sub attModuliTrialCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles attModuliTrialCheck.CheckedChanged
        Try
            ' Disabling the box after activation makes later checks do nothing. Setting Enabled
            ' does not itself raise CheckedChanged, and unchecking does nothing.
            If Not attModuliTrialCheck.Enabled Then Return
            If attModuliTrialCheck.Checked Then
                ' Turns on five modules in one step. Each call goes through AttivaModulo's own
                ' already-active check.
                AttivaModulo("VALORE_VENDUTO=1")
                AttivaModulo("PAGAMENTI_CLIENTE=1")
                AttivaModulo("GEST_CABINE=1")
                AttivaModulo("GEST_MULTIUT=1")
                AttivaModulo("GEST_MAGAZZ=1")
                attModuliTrialCheck.Enabled = False
                ' The new modules take effect only after a restart. Declining leaves the restart
                ' to the user.
                Dim response As Object = MsgBox("Per rendere effettive le modifiche occorre riavviare il software. Procedere ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If response = MsgBoxResult.Yes Then
                    Application.Restart()
                End If
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub attbkpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attbkpCheckBox.CheckedChanged
        Try
            If Not attbkpCheckBox.Enabled Then Return
            If attbkpCheckBox.Checked Then
                ' Same one-shot flow as attModuliTrialCheck_CheckedChanged, for the single USB
                ' backup module.
                AttivaModulo("BACKUP_USB=1")
                attbkpCheckBox.Enabled = False
                Dim response As Object = MsgBox("Per rendere effettive le modifiche occorre riavviare il software. Procedere ora?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If response = MsgBoxResult.Yes Then
                    Application.Restart()
                End If
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub delTrattCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles delTrattCheckBox.CheckedChanged
        Try
            ' This runs on any change of checked state while the box is enabled, and then disables
            ' it. So the demo treatments are flagged only once per opening of the form.
            If Not delTrattCheckBox.Enabled Then Return

            eliminaTrattamentiDemo()
            delTrattCheckBox.Enabled = False
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
