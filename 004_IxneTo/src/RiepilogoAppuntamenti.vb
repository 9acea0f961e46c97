' Looks up the logged-in user's centre clients, lists the chosen client's upcoming appointments
' with a tick box on each, and sends or prints that summary. Typing in the surname or name box, or
' showing the form, re-queries the client grid. Clicking a client, or calling LoadFromID, fills
' the shared client fields and rebuilds the appointment grid. The mail and SMS handlers read those
' fields and the ticked rows, and log each successful send. Printing runs through PrintDocument1:
' Button1 hides the tick column, BeginPrint resets the paging state, and PrintPage picks one of
' two layouts. The table layout keeps its row cursor and column positions in fields across pages.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Text
Imports IxneTo.SkebbySend
Imports IxneTo.GatewaySMS
Public Class RiepilogoAppuntamenti

    ''' <summary>
    ''' Source of the SMS gateway credentials; ControlloSePossibileInvioSMS reads username and
    ''' password from its first row.
    ''' </summary>
    Dim dtskebby As DataTable

    Dim colOr As New DataGridViewTextBoxColumn With {.HeaderText = "Data appuntamento", .Name = "Orario", .FillWeight = 70}
    ''' <summary>
    ''' The selected client: full name, mail, first name, surname, phone and ID. CellClick or
    ''' LoadFromID fill these, and the mail, SMS and print header code read them.
    ''' </summary>
    Dim _strCl As String = ""
    Dim _mailCl As String = ""
    Dim _strNoCl As String = ""
    Dim _strCoCl As String = ""
    Dim _strNumCl As String = ""
    Dim _idCl As String = ""

#Region "PrintDocument"
    ''' <summary>
    ''' Created in BeginPrint and used by the table layout for every header and cell: text
    ''' near-aligned, vertically centred, cut with an ellipsis.
    ''' </summary>
    Private strFormat As StringFormat
    ''' <summary>
    ''' X position and width of each visible column, in print units. They are filled on the first
    ''' page and reused on later pages, indexed in visible-column order.
    ''' </summary>
    Private arrColumnLefts As New ArrayList()
    Private arrColumnWidths As New ArrayList()
    Private iCellHeight As Integer = 0
    Private iTotalWidth As Integer = 0
    ''' <summary>
    ''' Next grid row to print. It lives in a field so that successive PrintPage calls resume where
    ''' the last page stopped.
    ''' </summary>
    Private iRow As Integer = 0
    ''' <summary>
    ''' True only until the first page has measured the columns.
    ''' </summary>
    Private bFirstPage As Boolean = False
    ''' <summary>
    ''' True when the next drawn row must be preceded by the page header and the column titles.
    ''' </summary>
    Private bNewPage As Boolean = False
    ''' <summary>
    ''' Header height of the last visible column measured; all column titles use it.
    ''' </summary>
    Private iHeaderHeight As Integer = 0


#End Region

#Region "Ricerca cliente"
    ''' <summary>
    ''' Runs on every keystroke in either box and when the form is first shown, so the client list
    ''' always matches both filters. Each single quote typed is doubled before being placed in the
    ''' SQL literal; for example D'Amico becomes 'D''Amico'. Only clients of the current centre
    ''' whose DEL flag is the text 'False' are listed, ordered by surname.
    ''' </summary>
    Friend Sub TextBox1_TextChanged() Handles TextBox1.TextChanged, nomeTextBox.TextChanged, Me.Shown

        DataGridView1.Columns.Clear()

        Dim q As String = "SELECT Nome + ' ' + Cognome AS Cliente, Telefono, Email, ID, Nome,Cognome FROM Cliente WHERE Cognome LIKE '%' + '" & TextBox1.Text.Replace("'", "''") & "' + '%' AND Nome LIKE '%' + '" & nomeTextBox.Text.Replace("'", "''") & "' + '%' AND Centro='" & UtenteLoggato.CodiceCentro & "' AND DEL='False' ORDER BY Cognome"

        Try
            ' The column names in the bound grid come from the aliases in the query.
            DataGridView1.DataSource = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(New SqlCeCommand(q))

            ' Only the Cliente column stays visible. The hidden values remain readable by
            ' CellClick.
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("Telefono").Visible = False
            DataGridView1.Columns("Email").Visible = False
            DataGridView1.Columns("Nome").Visible = False
            DataGridView1.Columns("Cognome").Visible = False
            ' A hidden column keeps no share of the fill width.
            For Each c As DataGridViewColumn In DataGridView1.Columns
                If Not c.Visible Then c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Next

        Catch ex As Exception
            MessageBox.Show("Errore:" & ex.Message)
            Stack.CatchError(ex, Nothing, "")
        End Try

        DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ' A click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub

        'controllo che sia selezionata una sola riga
        If DataGridView1.SelectedRows.Count <> 1 Then
            _strCl = ""
            _mailCl = ""
            _strNumCl = ""
            _idCl = ""
        Else

            _strCl = DataGridView1.Item("Cliente", e.RowIndex).FormattedValue
            _mailCl = DataGridView1.Item("Email", e.RowIndex).FormattedValue
            _strNoCl = DataGridView1.Item("Nome", e.RowIndex).FormattedValue
            _strCoCl = DataGridView1.Item("Cognome", e.RowIndex).FormattedValue
            _strNumCl = DataGridView1.Item("Telefono", e.RowIndex).FormattedValue
            _idCl = DataGridView1.Item("ID", e.RowIndex).FormattedValue

            DataGridView2.Columns.Clear()

            ' The rows returned for this client and centre are filtered further below. Rows whose
            ' idApp differs from ID are skipped, and slots that have already started are dropped.
            Dim dt As DataTable = New Appuntamento().AppuntamentiClienteMaggioriUgualiGiornoNonAnnullati(CInt(DataGridView1.Item("ID", e.RowIndex).Value), CInt(UtenteLoggato.CodiceCentro))

            dt.Columns.Add("Orario")
            ' Clone copies only the schema. It is made after Orario is added, so dtN has that
            ' column for ImportRow.
            Dim dtN As DataTable = dt.Clone

            For Each MyRow As DataRow In dt.Rows
                If MyRow("idApp") <> MyRow("ID") Then Continue For

                Dim Min As Integer = 0
                Min = Planner.BoolToMinInizio(MyRow)
                ' Orario reads as long date, then " - ", then start time, then " / " and the end
                ' text. For example, Ora 9 with start minute 5 gives "... - 09:05 / ...".
                MyRow("Orario") = CDate(MyRow("Data")).ToLongDateString & " - " & CInt(MyRow("Ora")).ToString("D2") & ":" & Min.ToString("D2") & " / " & Planner.ReturnFineApp(MyRow, dt, True)

                ' Built from the date part of Data plus Ora and the start minute. A slot at 09:30
                ' today is kept only if it is 09:30 or later now.
                Dim appDate As New Date(CDate(MyRow("Data")).Year, CDate(MyRow("Data")).Month, CDate(MyRow("Data")).Day, CInt(MyRow("Ora")), Min, 0)

                If appDate >= Now Then
                    dtN.ImportRow(MyRow)
                End If

            Next

            DataGridView2.DataSource = dtN

            ' Added after binding, so this column is unbound. Its values are set in the loop
            ' below, and DisplayIndex 0 later moves it in front of the data columns.
            Dim checkSet As New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = ""}
            DataGridView2.Columns.Add(checkSet)

            For Each DataRow As DataGridViewRow In DataGridView2.Rows
                DataRow.Cells("Check").Value = True
            Next

            DataGridView2.Columns("ID").Visible = False
            DataGridView2.Columns("Ora").Visible = False
            DataGridView2.Columns("Quarto1").Visible = False
            DataGridView2.Columns("Quarto2").Visible = False
            DataGridView2.Columns("Quarto3").Visible = False
            DataGridView2.Columns("Quarto4").Visible = False
            DataGridView2.Columns("min1").Visible = False
            DataGridView2.Columns("min2").Visible = False
            DataGridView2.Columns("min3").Visible = False
            DataGridView2.Columns("min4").Visible = False
            DataGridView2.Columns("min5").Visible = False
            DataGridView2.Columns("min6").Visible = False
            DataGridView2.Columns("min7").Visible = False
            DataGridView2.Columns("min8").Visible = False
            DataGridView2.Columns("min9").Visible = False
            DataGridView2.Columns("min10").Visible = False
            DataGridView2.Columns("min11").Visible = False
            DataGridView2.Columns("min12").Visible = False
            DataGridView2.Columns("idApp").Visible = False
            DataGridView2.Columns("Data").Visible = False
            DataGridView2.Columns("Orario").HeaderText = "Data appuntamento"
            DataGridView2.Columns("Orario").FillWeight = 70
            DataGridView2.Columns("Check").FillWeight = 30
            DataGridView2.Columns("Check").DisplayIndex = 0

            For Each column As DataGridViewColumn In DataGridView2.Columns

                ' With Option Compare Text this name test ignores case. Every column except the
                ' tick box becomes read-only.
                If Not column.Name = "Check" Then
                    column.ReadOnly = True
                End If
                ' A hidden column keeps no share of the fill width.
                If Not column.Visible Then column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

            Next

            DataGridView2.ClearSelection()
        End If

    End Sub

#End Region

#Region "lode from ID ex telefono list id cliente"
    ''' <summary>
    ''' Selects a client by ID without a click in the grid, then builds the same appointment grid as
    ''' CellClick.
    ''' </summary>
    Friend Sub LoadFromID(_id As Integer)

        'carico client attraverso id
        Dim _cliente As New Cliente
        _cliente.CaricaDati(_id)

        ' Setting the boxes raises TextChanged when the text changes, so the client grid is
        ' re-queried with this surname and name.
        TextBox1.Text = _cliente.Cognome

        nomeTextBox.Text = _cliente.Nome


        _strCl = _cliente.Nome & " " & _cliente.Cognome
        _mailCl = _cliente.Email
        _strNoCl = _cliente.Nome
        _strCoCl = _cliente.Cognome
        _strNumCl = _cliente.Telefono
        ' The integer ID is stored as text, as in the click handler.
        _idCl = _id


        DataGridView2.Columns.Clear()

        Dim dt As DataTable = New Appuntamento().AppuntamentiClienteMaggioriUgualiGiornoNonAnnullati(_id, CInt(UtenteLoggato.CodiceCentro))

        dt.Columns.Add("Orario")
        Dim dtN As DataTable = dt.Clone

        For Each MyRow As DataRow In dt.Rows
            If MyRow("idApp") <> MyRow("ID") Then Continue For

            Dim Min As Integer = 0
            Min = Planner.BoolToMinInizio(MyRow)
            ' This path writes the short date, while CellClick writes the long date, so the Orario
            ' text differs between the two ways of selecting a client.
            MyRow("Orario") = CDate(MyRow("Data")).ToShortDateString & " - " & CInt(MyRow("Ora")).ToString("D2") & ":" & Min.ToString("D2") & " / " & Planner.ReturnFineApp(MyRow, dt, True)

            Dim appDate As New Date(CDate(MyRow("Data")).Year, CDate(MyRow("Data")).Month, CDate(MyRow("Data")).Day, CInt(MyRow("Ora")), Min, 0)

            If appDate >= Now Then
                dtN.ImportRow(MyRow)
            End If

        Next

        DataGridView2.DataSource = dtN

        Dim checkSet As New DataGridViewCheckBoxColumn With {.Name = "Check", .HeaderText = ""}
        DataGridView2.Columns.Add(checkSet)

        For Each DataRow As DataGridViewRow In DataGridView2.Rows
            DataRow.Cells("Check").Value = True
        Next

        DataGridView2.Columns("ID").Visible = False
        DataGridView2.Columns("Ora").Visible = False
        DataGridView2.Columns("Quarto1").Visible = False
        DataGridView2.Columns("Quarto2").Visible = False
        DataGridView2.Columns("Quarto3").Visible = False
        DataGridView2.Columns("Quarto4").Visible = False
        DataGridView2.Columns("min1").Visible = False
        DataGridView2.Columns("min2").Visible = False
        DataGridView2.Columns("min3").Visible = False
        DataGridView2.Columns("min4").Visible = False
        DataGridView2.Columns("min5").Visible = False
        DataGridView2.Columns("min6").Visible = False
        DataGridView2.Columns("min7").Visible = False
        DataGridView2.Columns("min8").Visible = False
        DataGridView2.Columns("min9").Visible = False
        DataGridView2.Columns("min10").Visible = False
        DataGridView2.Columns("min11").Visible = False
        DataGridView2.Columns("min12").Visible = False
        DataGridView2.Columns("idApp").Visible = False
        DataGridView2.Columns("Data").Visible = False
        DataGridView2.Columns("Orario").HeaderText = "Data appuntamento"
        DataGridView2.Columns("Orario").FillWeight = 70
        DataGridView2.Columns("Check").FillWeight = 30
        DataGridView2.Columns("Check").DisplayIndex = 0

        For Each column As DataGridViewColumn In DataGridView2.Columns

            If Not column.Name = "Check" Then
                column.ReadOnly = True
            End If
            ' A hidden column keeps no share of the fill width.
            If Not column.Visible Then column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Next

        DataGridView2.ClearSelection()

    End Sub



#End Region


#Region "Button"

    Private Sub SendMailButton_click(sender As Object, e As EventArgs) Handles SendMailButton.Click

        ' Or evaluates all four settings. Any one of them being empty blocks the send.
        If ModuloImpostazioni.MailComp = "" Or ModuloImpostazioni.PassComp = "" Or ModuloImpostazioni.SMTPPortComp = "" Or ModuloImpostazioni.SMTPServerComp = "" Then
            MsgBox("Per inviare mail è necessario configurarne una recandosi su 'Impostazioni' e facendo click sul tab 'SMS e mail'", MsgBoxStyle.Exclamation)
            LogInviiTxt.Write("Invio mail riepilogo appuntamenti NON riuscito: mail non configurata")
        Else

            If Not IsConnectionAvailable() Then
                MsgBox("Per inviare mail è necessaria una connessione ad internet", MsgBoxStyle.Exclamation)
                LogInviiTxt.Write("Invio mail riepilogo appuntamenti NON riuscito: mancanza connessione internet")

            ElseIf _mailCl <> "" Then

                ' The configured company address is used both as sender and as SMTP login. The
                ' HTML body is built from the ticked rows currently in DataGridView2.
                WebService._WebS.InviaMail(ModuloImpostazioni.MailComp, _mailCl, "Riepilogo appuntamenti cliente", EmailRiepilogoCliente(DataGridView2, _strNoCl, _strCoCl, Now.ToShortDateString), ModuloImpostazioni.SMTPServerComp, ModuloImpostazioni.SMTPPortComp, ModuloImpostazioni.SSLComp, ModuloImpostazioni.MailComp, ModuloImpostazioni.PassComp)

                ' Reached only after InviaMail returns. It records today, the client ID, the
                ' channel and the recipient address.
                Dim log As New LogInvii(Today.Date, _idCl, "Email", LogInvii.ModuloLogInvii.RiepilogoApp, _mailCl)
                log.Add()

                MsgBox("Invio effettuato con successo!", MsgBoxStyle.Information)
            Else
                MsgBox("Attenzione per il cliente selezionato non è stato specificato l'indirizzo mail, specificarne uno nella schermata modifica cliente", MsgBoxStyle.Exclamation)
                LogInviiTxt.Write("Invio mail riepilogo appuntamenti NON riuscito: per il cliente non è stata inserita la mail")
            End If

        End If

    End Sub


    ''' <summary>
    ''' Writes Orario and Trattamento for every row, ticked or not, to a text file, then hands that
    ''' file to the shell for printing.
    ''' </summary>
    Private Sub WriteAndPrintTxt()
        Dim sb As New StringBuilder

        For Each row As DataGridViewRow In DataGridView2.Rows
            sb.AppendLine(row.Cells("Orario").FormattedValue & vbNewLine & row.Cells("Trattamento").FormattedValue & vbNewLine)
        Next

        ' GetTempFileName creates an empty temp file. Appending ".txt" gives a new path with a
        ' text extension, and AppendAllText creates that file.
        Dim filePath = My.Computer.FileSystem.GetTempFileName & ".txt"
        System.IO.File.AppendAllText(filePath, sb.ToString)

        'stampo
        Dim p As New Process
        p.StartInfo.FileName = filePath
        ' The "Print" verb asks the shell to print the file through the application registered for
        ' .txt files.
        p.StartInfo.Verb = "Print"
        p.StartInfo.CreateNoWindow = True
        p.Start()

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' With no appointments listed, nothing is printed.
        If DataGridView2.Rows.Count > 0 Then

            DataGridView2.SuspendLayout()

            Dim pd As New PrintDialog()
            pd.Document = PrintDocument1
            pd.UseEXDialog = True

            ' If printing was chosen then continue.
            If System.Windows.Forms.DialogResult.OK = pd.ShowDialog() Then

                ' Hidden before Print because BeginPrint and the table layout count only visible
                ' columns, so the tick box takes no print width. It is shown again after printing,
                ' and also when the dialog is cancelled.
                DataGridView2.Columns("Check").Visible = False

                If _riepApp_papersizeEnabled Then
                    'modifica 18/01/2022 , impostato uso della stampante in uso al momento , al posto di stampante foglio a3, si parla spesso di ricevute e fatture che possono essere stampate fuori misura (e quindi sbagliate) se gli impostu di stampa usati non sono quelli corretti (Cm 11.5 per 16 cm)
                    Dim papersizeWidth_100 As Integer = CInt(Fix((_riepApp_papersizeWidth / 25.4) * 100))
                    Dim papersizeHieght_100 As Integer = CInt(Fix((_riepApp_papersizeHeight / 25.4) * 100))

                    PrintDocument1.DefaultPageSettings.Margins = New Printing.Margins(0, 0, 0, 0)
                    ' The custom size is set both on the document defaults and on the printer
                    ' settings, with zero margins.
                    PrintDocument1.DefaultPageSettings.PaperSize = New Printing.PaperSize("Custom", papersizeWidth_100, papersizeHieght_100)    'seconda modifica, magari possibile forzature in modo da non tenere piu in considerazione le viel stampante se foglio a3 TS100

                    PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = New Printing.PaperSize("Custom", papersizeWidth_100, papersizeHieght_100)

                End If

                PrintDocument1.DocumentName = "Riepilogo appuntamenti"
                ' Print runs BeginPrint and then one PrintPage call per page before returning, so
                ' the tick column is restored only after the job is built.
                PrintDocument1.Print()
            End If

            DataGridView2.Columns("Check").Visible = True
            DataGridView2.ResumeLayout()

        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Opens the print settings form, which holds the layout type and paper and font sizes read
        ' here.
        ApriForm(RiepilogoAppSetting, Home)
    End Sub

    ''' <summary>
    ''' The mail body: the ticked appointments of dgv, one per line as in the SMS, addressed to the
    ''' client and dated data.
    ''' </summary>
    Private Function EmailRiepilogoCliente(dgv As DataGridView, nome As String, cognome As String, data As String) As String
        Dim sb As New StringBuilder
        sb.Append("<p>Gentile " & nome & " " & cognome & ",</p><p>ecco il riepilogo dei suoi appuntamenti al " & data & ":</p><p>")
        For Each row As DataGridViewRow In dgv.Rows
            ' Unticked rows are left out of the mail.
            If row.Cells("Check").Value = False Then Continue For
            sb.Append(row.Cells("Trattamento").FormattedValue & " - " & row.Cells("Orario").FormattedValue & "<br>")
        Next
        ' Closes with the centre name configured in the settings.
        sb.Append("</p><p>Cordiali saluti.</p><p><strong>" & ModuloImpostazioni.NomeCliente & "</strong></p>")
        Return sb.ToString
    End Function

#Region "SMS"


    ''' <summary>
    ''' Sends the ticked appointments by SMS to the selected client's phone and logs the send on
    ''' success.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            Dim str As String = ""

            For Each row As DataGridViewRow In DataGridView2.Rows

                If row.Cells("Check").Value = False Then
                    Continue For
                End If

                ' Each appointment starts on a new line, so the list begins below the header text.
                str = str & vbNewLine
                str = str & row.Cells("Trattamento").FormattedValue & " - " & row.Cells("Orario").FormattedValue

            Next

            ' The header template's [Nome], [Cognome] and [Nome centro] placeholders are filled
            ' before the list is appended.
            Dim txtInvio As String = ModuloImpostazioni.IntestazioneRA.Replace("[Nome]", _strNoCl).Replace("[Cognome]", _strCoCl).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente) & str
            ' The Boolean result alone decides between a log entry and a failure note.
            Dim inviato As Boolean = UniversalSend.smsUniversalFunction.universalSendSms(txtInvio, _strNumCl)

            If inviato Then

                Dim log As New LogInvii(Today.Date, _idCl, "SMS", LogInvii.ModuloLogInvii.RiepilogoApp, _strNumCl)
                log.Add()

                Dim str1 As String = ""
                MsgBox("SMS inviato con successo!" & str1, MsgBoxStyle.Information)

            Else

                LogInviiTxt.Write("Invio mail riepilogo appuntamenti NON riuscito")

            End If

        Catch ex As Exception
            LogInviiTxt.Write("Invio mail riepilogo appuntamenti NON riuscito: " & ex.Message)
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns False unless the gateway answers with status "success" and the credit for the
    ''' current SMS type is at least limite.
    ''' </summary>
    Private Function ControlloSePossibileInvioSMS() As Boolean

        Dim return_ As Boolean = True
        Dim limite As Integer = 1
        ' Credentials come from the first row of dtskebby. The answer is read by key names.
        Dim ritornoGet = SkebbySend.skebbyGatewayGetCredit(dtskebby.Rows(0)("username"), dtskebby.Rows(0)("password"), "")

        Dim grossaBrutta As String = "classic"
        ' TipoSMS 2 reads the "basic_sms" credit; any other value reads "classic_sms".
        If TipoSMS = 2 Then
            grossaBrutta = "basic"
        End If

        If ritornoGet("status") = "success" Then

            ' With limite 1, a credit of 0 gives 1 > 0 and the check fails; a credit of 1 or more
            ' passes.
            If limite > ritornoGet(grossaBrutta & "_sms") Then
                return_ = False
            End If

        Else
            return_ = False
        End If

        Return return_


    End Function

#End Region


#End Region

#Region "Print"
#Region "printDocument1_PrintPage"
    Private Sub printDocument1_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' The layout setting chooses between the bordered table layout and the single text block
        ' layout.
        If IxneTo._TipoStampaRiepApp = RiepilogoAppSetting.tipoStampa.Vecchia_stampa Then
            Call printDocument1_PrintPage_old(sender, ev)
        Else
            Call printDocument1_PrintPage_new(sender, ev)
        End If

    End Sub

    ''' <summary>
    ''' Prints all ticked appointments as one text block: for each one a Trattamento heading and
    ''' value, then a Data appuntamento heading, the date and the times.
    ''' </summary>
    Private Sub printDocument1_PrintPage_new(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim countLines As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing

        ' Calculate the number of lines per page.
        Dim printFont As Font = New Font("Arial", _riepApp_sizeFont, FontStyle.Regular)
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)

        'stampo il numero degli appuntamenti, e poi le relative data, invece che il numero di app del giorno e relativo orario

        Dim str As String = String.Empty
        For Each row As DataGridViewRow In DataGridView2.Rows
            If row.Cells("Check").FormattedValue = False Then
                Continue For
            End If

            Dim orario As String = row.Cells("Orario").FormattedValue
            Dim trattamento As String = row.Cells("Trattamento").FormattedValue

            ' The " - " written between date and time splits Orario into the date in element 0 and
            ' the start and end times in element 1, each keeping its surrounding spaces.
            Dim stringheDivise() As String = orario.Split("-")

            str = str & "Trattamento" & vbNewLine & vbNewLine & trattamento & vbNewLine & vbNewLine & "Data appuntamento" & vbNewLine & vbNewLine & stringheDivise(0) & vbNewLine & vbNewLine & stringheDivise(1) & vbNewLine & vbNewLine & vbNewLine
        Next

        line = str

        ' Calculate the size of a line.
        yPos = topMargin + (countLines * printFont.GetHeight(ev.Graphics))

        'modifica 18/01/2022 , impostato uso della stampante in uso al momento , al posto di stampante foglio a3, si parla spesso di ricevute e fatture che possono essere stampate fuori misura (e quindi sbagliate) se gli impostu di stampa usati non sono quelli corretti (Cm 11.5 per 16 cm)
        Dim papersizeWidth_100 As Integer = CInt(Fix((_riepApp_papersizeWidth / 25.4) * 100))
        ' The rectangle size is the configured paper size, converted from millimetres to
        ' hundredths of an inch as in Button1_Click.
        Dim papersizeHieght_100 As Integer = CInt(Fix((_riepApp_papersizeHeight / 25.4) * 100))

        ev.PageSettings.Margins = New Printing.Margins(0, 0, 0, 0)
        ' The whole text is wrapped inside one rectangle. HasMorePages is never set here, so the
        ' job ends after this single page.
        ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, New RectangleF(leftMargin, yPos, papersizeWidth_100, papersizeHieght_100), New StringFormat())

        countLines = countLines + 1

    End Sub

    ''' <summary>
    ''' Draws DataGridView2 as a bordered table, continuing over several pages. The header block and
    ''' column titles are drawn at the start of the job and again after each page break.
    ''' </summary>
    Private Sub printDocument1_PrintPage_old(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try


            'modificato printDoc per stampa con più pagine.
            '
            'se il riepilogo di app da stampare va su più pagine la stampa riparte dalla scritta "appuntamenti x 00/00/0000" e basta in seconda 
            'pagina senza ripetere l'intestazione.

            ' Collect data according to the current page properties
            Dim leftMargin As Integer = e.MarginBounds.Left
            Dim topMargin As Integer = e.MarginBounds.Top
            Dim bMorePagesToPrint As Boolean = False
            ' The first page turns each visible column's grid width into a share of the printable
            ' width.
            Dim iTempWidth As Integer = 0

            '' Draw the content.
            '' The first page will contain the column headers. The next pages ...
            ' Print the column headers only if it's the first page
            If bFirstPage Then
                ' Iterate through all the columns and collect column headers.
                ' Remember the column lefts and widths, for subsequent pages
                For Each GridCol As DataGridViewColumn In DataGridView2.Columns
                    ' Do not count hidden columns
                    If GridCol.Visible Then
                        ' Resize the width as per the current margin bounds width
                        iTempWidth = CInt(Math.Floor(GridCol.Width / CDbl(iTotalWidth) * CDbl(iTotalWidth) * (e.MarginBounds.Width / CDbl(iTotalWidth))))
                        ' Next portion of statement is important, to handle 
                        ' if columns do not fit in one page
                        '------------------
                        ' Get the column header's height
                        iHeaderHeight = CInt(Math.Round(e.Graphics.MeasureString(GridCol.HeaderText, GridCol.InheritedStyle.Font, iTempWidth).Height)) + 11

                        ' Save left and width values
                        arrColumnLefts.Add(leftMargin)
                        ' The width expression reduces to Width × MarginBounds.Width /
                        ' iTotalWidth; a 200 px column of a 400 px total on a 650-unit margin gets
                        ' 325. Lefts accumulate from the left margin.
                        arrColumnWidths.Add(iTempWidth)
                        leftMargin += iTempWidth
                    End If
                Next GridCol
            End If

            ' Loop till all the grid rows have been processed.
            Do While iRow <= (DataGridView2.Rows.Count - 1)

                ' iRow persists across pages, so each page starts at the first row not yet drawn.
                Dim GridRow As DataGridViewRow = DataGridView2.Rows(iRow)
                iCellHeight = GridRow.Height + 5

                Dim iCount As Integer = 0
                ' Check whether the current page settings allows more rows to print
                If topMargin + iCellHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
                    ' The row that does not fit is not consumed. The next page starts with it and,
                    ' because bNewPage is set, redraws the header and titles first.
                    bNewPage = True
                    bFirstPage = False
                    bMorePagesToPrint = True
                    Exit Do
                Else

                    If bNewPage Then
                        ' Draw Header
                        Dim strDate As String = DateTime.Now.ToLongDateString() + " " + DateTime.Now.ToShortTimeString()

                        ' The header shows the current date and time, the centre name, address and
                        ' phone, and "Appuntamenti" with the selected client's full name.
                        Dim strdest As String = strDate & vbNewLine & vbNewLine & NomeCliente & vbNewLine & ModuloAccesso.CentroUtente.ReturnStringaCentro() & vbNewLine & "Tel.:" & ModuloAccesso.CentroUtente.Telefono1 & vbNewLine & vbNewLine & "Appuntamenti " & _strCl

                        ' The header block is drawn ending at MarginBounds.Top, so it sits in the
                        ' top margin above the column titles. If the margin is too small it starts
                        ' at the page top and the column titles move below it.
                        Dim headerBlockHeight As Single = e.Graphics.MeasureString(strdest, New Font(DataGridView2.Font, FontStyle.Bold), e.MarginBounds.Width).Height
                        e.Graphics.DrawString(strdest, New Font(DataGridView2.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, Math.Max(0.0F, e.MarginBounds.Top - headerBlockHeight))

                        ' Draw Columns
                        topMargin = Math.Max(e.MarginBounds.Top, CInt(Math.Ceiling(headerBlockHeight)))
                        ' For example, with MarginBounds.Top 100 and a header block 140.5 high,
                        ' the block starts at 0 and the titles start at 141.
                        For Each GridCol As DataGridViewColumn In DataGridView2.Columns
                            If GridCol.Visible Then
                                ' iCount walks the saved slots in the same visible-column order
                                ' used when they were measured.
                                e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight))
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight))
                                e.Graphics.DrawString(GridCol.HeaderText, GridCol.InheritedStyle.Font, New SolidBrush(GridCol.InheritedStyle.ForeColor), New RectangleF(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iHeaderHeight), strFormat)
                                iCount += 1
                            End If
                        Next GridCol
                        bNewPage = False
                        topMargin += iHeaderHeight
                    End If

                    iCount = 0
                    ' Draw Rows
                    For Each CelValue As DataGridViewCell In GridRow.Cells
                        ' Cells whose value is Nothing are not drawn.
                        If CelValue.Value IsNot Nothing Then
                            If CelValue.Visible Then
                                e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.White), New Rectangle(CInt(arrColumnLefts(iCount)), CInt(topMargin), CInt(arrColumnWidths(iCount)), CInt(iCellHeight)))
                                e.Graphics.DrawString(CelValue.Value.ToString(), CelValue.InheritedStyle.Font, New SolidBrush(CelValue.InheritedStyle.ForeColor), New RectangleF(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iCellHeight), strFormat)
                                ' Drawing Cells Borders 
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)), topMargin, CInt(arrColumnWidths(iCount)), iCellHeight))
                                iCount += 1
                            End If
                        End If
                    Next CelValue
                End If

                ' Moves to the next row and down by the row height plus the 5 units of padding
                ' added above.
                iRow += 1
                topMargin += iCellHeight
            Loop

            ' If more lines exist, print another page.
            If bMorePagesToPrint Then
                ' A page break inside the loop asks for another page; finishing all rows ends the
                ' job.
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch ex As Exception
            ' After an error HasMorePages keeps its default False, so printing stops at this page.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs once per Print call, before the first page. It resets the row cursor, flags and column
    ''' lists, so every job starts at row 0 with a header and measures the columns again.
    ''' </summary>
    Private Sub printDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            '' Set the printing format for the string. This string format is
            '' used to Trim those characters that are not visible within the 
            '' cell boundary area.
            strFormat = New StringFormat()
            strFormat.Alignment = StringAlignment.Near
            strFormat.LineAlignment = StringAlignment.Center
            strFormat.Trimming = StringTrimming.EllipsisCharacter


            '' Set the printing format for the string.
            arrColumnLefts.Clear()
            arrColumnWidths.Clear()
            iCellHeight = 0
            iRow = 0
            bFirstPage = True
            bNewPage = True

            ' Calculate the total width of the grid
            iTotalWidth = 0

            Dim GridCol As DataGridViewColumn
            For Each GridCol In DataGridView2.Columns
                ' Do not count hidden columns
                If GridCol.Visible Then
                    ' Sums only visible columns. This is why Button1_Click hides the tick column
                    ' before calling Print.
                    iTotalWidth += GridCol.Width
                End If
            Next GridCol
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

End Class
