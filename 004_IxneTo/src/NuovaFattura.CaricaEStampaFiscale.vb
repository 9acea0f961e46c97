' Loads a saved purchase into the invoice grid for editing, paints and formats that grid, sends a
' points-balance SMS, and drives a fiscal receipt printer over a serial port. LoadInFormForEdit
' inserts one priced row at index 0 and then recalculates totals.
' StampaScontrinoSuStampanteFiscale turns the grid rows into printer command strings and passes
' each one to SendAndLogSerialCmd. SendAndLogSerialCmd writes to the shared SerialPort1 field, so
' the caller must assign and open that port first and close it in its Finally block. Option
' Compare Text makes every string =, <> and range test in the file case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading
Imports GestioneMarketing

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a centred icon over the DEL and Clona cells of data rows (header row -1 is skipped)
    ''' and sets Handled so the default painting does not draw over it. Paint errors are swallowed.
    ''' After the Try, the delete tooltip is reapplied to the DEL cell of each row on every paint,
    ''' so rows added later also get it.
    ''' </summary>
    Private Sub InvoiceLinesDataGridView_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        'NUOVO CODICE
        Try

            If e.ColumnIndex = Me.DataGridView1.Columns("DEL").Index AndAlso e.RowIndex >= 0 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                ' Centring example: a cell 40 wide at X=100 with a 16-pixel icon gives
                ' 40/2-16/2=12, so the icon is drawn at x=112. The vertical position is worked out
                ' the same way.
                e.Graphics.DrawImage(My.Resources.cross, CInt(e.CellBounds.Width / 2 - My.Resources.cross.Width / 2) + e.CellBounds.X, CInt(e.CellBounds.Height / 2 - My.Resources.cross.Height / 2) + e.CellBounds.Y)
                e.Handled = True
            End If
            If e.ColumnIndex = Me.DataGridView1.Columns("Clona").Index AndAlso e.RowIndex >= 0 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                e.Graphics.DrawImage(My.Resources.copy, CInt(e.CellBounds.Width / 2 - My.Resources.cross.Width / 2) + e.CellBounds.X, CInt(e.CellBounds.Height / 2 - My.Resources.cross.Height / 2) + e.CellBounds.Y)
                e.Handled = True
            End If

        Catch ex As Exception

        End Try

        Dim str As String = My.Resources.NuovaFattura_36

        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("DEL").ToolTipText = str
        Next

    End Sub

    ''' <summary>
    ''' VB's And binds tighter than Or, so the test reads (digit) Or Backspace. Any other key,
    ''' including the decimal separator and minus, is marked Handled and dropped.
    ''' </summary>
    Private Sub ScontoText_KeyPress(sender As Object, e As KeyPressEventArgs)

        '*** solo numeri ***
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the header controls from Acq, then inserts one row at index 0. That row is a promo
    ''' when idPromo &gt; 0 and otherwise the purchase's treatment. The row is committed and totals
    ''' are recalculated before the customer-change logic runs. Prices get VAT added: for example
    ''' Prezzo 100 with PercIVA 22 gives 100 + 2200/100 = 122.00.
    ''' </summary>
    Friend Sub LoadInFormForEdit(ByVal orarioapp As String, Optional idPromo As Integer = 0)
        With Acq

            'Seleziona cliente
            ClienteCombo.SelectedValue = Acq.Cliente.ID
            PagamentoCombo.SelectedText = Acq.Pagamento

            If LockPremium.moduloIncentivi Or LockPremium.moduloAnalisiIncassi Or LockPremium.moduloAnalisiIncassi Then
                vendutodaComboBox.SelectedValue = app.Operatrice.ID
            End If
            'carica dati con trattamento
            Dim t As New Trattamento

            'carica DT con solo le righe dell'acquisto selezionato
            Dim daa As DataRow = New Acquisto().ReturnDTAcquistiDatoAcq(Acq.ID).Rows(0)
            ' Rows(0) requires at least one purchase row for Acq.ID; an empty table raises an
            ' error here before the grid is touched.
            t.CaricaDati(daa("BLOG")) 'passo il trattamento della riga selezionata.

            Dim riempi As String = My.Resources.NuovaFattura_37
            Dim str As String = My.Resources.NuovaFattura_36
            ' Replaces any existing note text with the treatment name, the appointment date and
            ' time (orarioapp), the picker date and the current time.
            Dim txtOrigine As String = t.Nome + " " + My.Resources.NuovaFattura_38 + " " + app.Data.ToShortDateString + " " + My.Resources.NuovaFattura_39 + " " + orarioapp + " " + My.Resources.NuovaFattura_40 + " " + DateTimePicker1.Value.ToShortDateString + " " + My.Resources.NuovaFattura_39 + " " + Now.ToShortTimeString
            NoteText.Text = txtOrigine

            DataGridView1.Columns("assInc").HeaderCell.ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"

            With DataGridView1
                'Determina se inserire un prodotto o il trattamento
                If idPromo > 0 Then
                    Dim TrOPr As Boolean = True
                    If TrOPr Then
                        'inserisci trattamento
                        .Rows.Insert(0, 1)
                        Dim cell As DataGridViewButtonCell = DataGridView1.Rows(0).Cells("SEL")
                        cell.UseColumnTextForButtonValue = False
                        .Item("idAcq", 0).Value = Acq.ID
                        .Item("idApp", 0).Value = app.ID
                        .Item("percivacol", 0).Value = PercIVA

                        '*************************************************************************************************
                        '************* BISOGNA LIMITARE A MASSIMO UNA RIGA BLOCCATA E RESTITUIRE L'ERRORE *************** 
                        '************* SE SI VOGLIONO BLOCCARE PIU RIGHE ALLORA STACCARLE IN SEDE DI ACQUISTO *********** 
                        '*************************************************************************************************
                        If idDiPartenzaImmediata > 0 Then
                            ' The row is locked only when idDiPartenzaImmediata is positive and
                            ' equals this appointment's ID. For example, with 15 and app.ID 15 it
                            ' is locked; with app.ID 16, or with idDiPartenzaImmediata 0, it is
                            ' not.
                            If .Item("idApp", 0).Value <> idDiPartenzaImmediata Then
                                .Item("Lock", 0).Value = False
                            Else
                                .Item("Lock", 0).Value = True
                            End If
                        Else
                            .Item("Lock", 0).Value = False
                        End If

                        Dim p As New Promo
                        p.CaricaDati(idPromo)

                        .Item("Trattamento", 0).Value = False
                        .Item("Prod", 0).Value = False
                        .Item("Promo", 0).Value = True
                        .Item("ID", 0).Value = idPromo
                        .Item("idTr", 0).Value = t.ID
                        .Item("idPr", 0).Value = idPromo
                        .Item("Descrizione", 0).Value = p.Nome
                        .Item("Prezzo", 0).Value = Math.Round(p.Prezzo + (p.Prezzo * PercIVA) / 100, 2)
                        ' The list price is copied from the VAT-inclusive price just computed,
                        ' before any discount is applied.
                        .Item("prezzoListino", 0).Value = .Item("Prezzo", 0).Value
                        .Item("scontomax", 0).Value = p.scontomax
                        .Item("PrezzoTot", 0).Value = Math.Round(p.Prezzo + (p.Prezzo * PercIVA) / 100, 2)
                        .Item("SEL", 0).Value = My.Resources.NuovaFattura_41
                    End If
                Else
                    ' Inserting the row fires RowsAdded, which sets the SEL button text. The
                    ' assignment to SEL at the end of this branch overrides that text.
                    .Rows.Insert(0, 1)
                    Dim cell As DataGridViewButtonCell = DataGridView1.Rows(0).Cells("SEL")
                    cell.UseColumnTextForButtonValue = False
                    .Item("idAcq", 0).Value = Acq.ID
                    .Item("idApp", 0).Value = app.ID
                    .Item("percivacol", 0).Value = PercIVA

                    If idDiPartenzaImmediata > 0 Then
                        If .Item("idApp", 0).Value <> idDiPartenzaImmediata Then
                            .Item("Lock", 0).Value = False
                        Else
                            .Item("Lock", 0).Value = True
                        End If
                    Else
                        .Item("Lock", 0).Value = False
                    End If

                    .Item("scontospec", 0).Value = False
                    .Item("Prod", 0).Value = False
                    .Item("Promo", 0).Value = False
                    .Item("Trattamento", 0).Value = True
                    .Item("ID", 0).Value = t.ID

                    'questo potrebbe essere troppo pesante ma senza dataset non posso fare in altro modo
                    'Carica lo sconto massimo impostato sul record della categoria 
                    '(ID maggiore, inserito successivamente come sconto massimo)
                    If t.scontoMax = 100 Then
                        If IsNothing(_dtCategoriePublic) Then
                            _dtCategoriePublic = New CategoriaTrattamento().DT("")
                        End If
                        Dim dr() As DataRow = _dtCategoriePublic.Select("ID='" & t.Categoria & "'")

                        If dr.Length > 0 Then
                            .Item("scontomax", 0).Value = dr(0).Item("scontomax")
                        Else
                            .Item("scontomax", 0).Value = t.scontoMax
                        End If

                    Else
                        .Item("scontomax", 0).Value = t.scontoMax
                    End If

                    .Item("idTr", 0).Value = ""
                    .Item("idPr", 0).Value = ""
                    .Item("Descrizione", 0).Value = t.Nome
                    ' Same VAT formula as the promo branch, rounded to 2 decimals. For example 50
                    ' at 22% gives 61.00.
                    .Item("Prezzo", 0).Value = Math.Round((t.Prezzo + (t.Prezzo * PercIVA) / 100), 2)
                    .Item("prezzoListino", 0).Value = .Item("Prezzo", 0).Value

                    'gestisci sconto
                    If LockPremium.moduloScontoFissoCliente Then

                        'carica il dt clienti pubblic
                        If IsNothing(_dtClientiPublic) Then
                            ' The customer table (including deleted customers) is cached in
                            ' _dtClientiPublic and loaded only on the first call.
                            _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati
                        End If

                        Dim cc As New Cliente
                        Dim drc() As DataRow = _dtClientiPublic.Select("ID='" & ClienteCombo.SelectedValue & "'")
                        If drc.Length > 0 Then
                            cc.CaricaDati(drc(0))
                        End If

                        'controlla se il cliente ha uno sconto
                        If cc.scontoType = 1 Then

                            Dim dt As DataTable = New scontoCliente().returnDTcliente(ClienteCombo.SelectedValue)
                            'carica dt con sconto
                            Dim dr() As DataRow = dt.Select("trattamento='" & t.ID.ToString & "'")

                            'verifica se c'è uno sconto per il cliente/trattamento
                            If dr.Length > 0 Then
                                .Item("Prezzo", 0).Value = dr(0).Item("prezzo")
                                .Item("scontospec", 0).Value = True
                                scontoWarLabel.Visible = True
                            End If
                        End If
                    End If

                    ' PrezzoTot is taken after any customer price override, so the line total
                    ' reflects the special price.
                    .Item("PrezzoTot", 0).Value = .Item("Prezzo", 0).Value
                    .Item("SEL", 0).Value = My.Resources.NuovaFattura_42
                End If

                .Item("assInc", 0).Value = True
                .Item("assInc", 0).ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"

                .EndEdit()

                'COSTRINGE A COMMIT

                'risolve il problema del rimanere bloccato quando si modificano i prezzi
                AggiornaTotali(False)
            End With

            ' Called directly so that customer-dependent form state is refreshed after the new row
            ' and totals exist.
            ClienteCombo_SelectedIndexChanged()

            If LockPremium.moduloRegali Then
                RegalatoGroupBox.Visible = False
            End If

        End With

    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim str As String = My.Resources.NuovaFattura_43

        ' Only the row at e.RowIndex gets the default button caption; UseColumnTextForButtonValue
        ' is turned off so the cell's own Value is shown.
        Dim cell As DataGridViewButtonCell = DataGridView1.Rows(e.RowIndex).Cells("SEL")
        cell.UseColumnTextForButtonValue = False
        cell.Value = str
    End Sub

    ''' <summary>
    ''' Mono leaves the column style's NullValue (1 for Quantità, 0 for Sconto) out of an empty
    ''' cell's FormattedValue, which the line totals multiply by.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim nullo = DataGridView1.Columns(e.ColumnIndex).DefaultCellStyle.NullValue
        ' Only a String NullValue is substituted, and only when the cell value is Nothing. A cell
        ' holding DBNull or an empty string keeps its normal formatting.
        If e.Value Is Nothing AndAlso TypeOf nullo Is String Then e.Value = nullo : e.FormattingApplied = True
    End Sub

    ''' <summary>
    ''' Uses the form's x customer. It sends only when the gateway check passes and the phone is not
    ''' blank. Int truncates the balance, so "12.7" becomes 12 before it replaces [Punti]. A
    ''' successful send is recorded with LogInvii; a failed one goes to the text log.
    ''' </summary>
    Friend Sub InviaSMSSaldoPunti(ByVal _saldopunti As String)
        If GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(0) Then
            If Trim(x.Telefono) <> "" Then
                'sms formattato con nome cliente, nome centro, punti
                Dim msg As String = ModuloImpostazioni.PuntismsText.Replace("[Nome]", x.Nome).Replace("[Cognome]", x.Cognome).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[Punti]", Int(_saldopunti))
                Dim semd As Boolean = GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(msg, x.Telefono)
                If semd = True Then
                    Dim log As New LogInvii(Today.Date, x.ID, "SMS", LogInvii.ModuloLogInvii.ModuloPunti, x.Telefono)
                    log.Add()
                Else
                    GatewaySMS.LogInviiTxt.Write("Invio SMS saldo punti NON riuscito")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the overload above, but for the customer passed in, which hides the form's x.
    ''' </summary>
    Friend Sub InviaSMSSaldoPunti(ByVal _saldopunti As String, ByVal x As Cliente)
        If GatewaySMS.UniversalSend.smsUniversalFunction.universalCheck(0) Then
            If Trim(x.Telefono) <> "" Then
                'sms formattato con nome cliente, nome centro, punti
                Dim msg As String = ModuloImpostazioni.PuntismsText.Replace("[Nome]", x.Nome).Replace("[Cognome]", x.Cognome).Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[Punti]", Int(_saldopunti))
                Dim semd As Boolean = GatewaySMS.UniversalSend.smsUniversalFunction.universalSendSms(msg, x.Telefono)
                If semd = True Then
                    Dim log As New LogInvii(Today.Date, x.ID, "SMS", LogInvii.ModuloLogInvii.ModuloPunti, x.Telefono)
                    log.Add()
                Else
                    GatewaySMS.LogInviiTxt.Write("Invio SMS saldo punti NON riuscito")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False after a warning when no port is configured or the configured name is not among
    ''' the system's serial ports.
    ''' </summary>
    Private Function ControlliStampanteFiscale() As Boolean
        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", 48) : Return False
        End If
        If StampanteConnessa() = False Then
            MsgBox("Attenzione: Stampante non rilevata!", 48) : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints one receipt. It first runs the port checks, then sends the optional tax code, one
    ''' sale line per filled grid row, the payment command, an optional points line and an optional
    ''' coupon block. The method returns without printing when the first row lacks a description or
    ''' total. Because that return is inside the Try, Finally still closes the port.
    ''' </summary>
    Private Sub StampaScontrinoSuStampanteFiscale()

        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", 48) : Exit Sub
        End If

        If StampanteConnessa() = True Then
            SerialPort1 = My.Computer.Ports.OpenSerialPort(COM)
        Else
            MsgBox("Attenzione: Stampante non rilevata!", 48) : Exit Sub
        End If

        Try
            If DataGridView1.Rows(0).Cells("Descrizione").FormattedValue = "" OrElse DataGridView1.Rows(0).Cells("PrezzoTot").FormattedValue = "" Then
                Exit Sub
            End If

            SerialPort1.Handshake = Handshake.XOnXOff
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If

            'gestione CF
            If cfCheckBox.Checked Then
                ' The tax code is sent quoted, followed by a second fixed command, before any sale
                ' line.
                SendAndLogSerialCmd("""" + x.CF + """" + "@")
                SendAndLogSerialCmd("39F")
            End If

            Dim sommaTotDGV As Decimal = Math.Round(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2) 'totale del datagrid
            ' EuroText is scaled by 0.01 and added to TotaleText. For example, "45" and "50" give
            ' 45.50. Both text boxes must convert to numbers or the Catch handles the error.
            Dim totaleTem As Decimal = Math.Round(TotaleText.Text + (EuroText.Text * 0.01), 2)
            Dim dtAliquote As DataTable = New SQLQuery().RestituisciDataTable("select * from impostazioni_aliquote")

            'righe che formano lo scontrino fiscale, non tutte insieme perchè ce ne sono alcune a quantità 0 quindi danno problemi
            Dim sommapzzero As Decimal = 0
            Dim linecount As Integer = 0 'usato per il confronto su numero righe
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells("Descrizione").FormattedValue <> "" AndAlso row.Cells("PrezzoTot").FormattedValue <> "" Then
                    'determina il reparto dell’aliquota associata ad una riga
                    Dim reparto As String = "4R" 'in caso non trovi un'aliquota associata viene assegnata quella a 22%
                    ' Looks up the row's VAT rate in impostazioni_aliquote and builds the
                    ' department code from its reparto column plus "R". Rows with no match keep
                    ' the default.
                    Dim drAliq() As DataRow = dtAliquote.Select("aliquota='" & row.Cells("percivacol").FormattedValue & "'")

                    If drAliq.Length > 0 Then
                        reparto = drAliq(0)("reparto") & "R"
                    End If

                    'descrizione fissa ad "1"
                    Dim desct As String = "1"

                    ' The price is formatted to 2 decimals and both separators are stripped. For
                    ' example, 1,234.50 becomes 123450, and 12.5 becomes 1250.
                    Dim linecmd As String = """" & row.Cells("Descrizione").FormattedValue & """" & desct & "*" & Replace(Replace(FormatNumber(row.Cells("PrezzoTot").Value, 2), ",", ""), ".", "") & "H" & reparto
                    ' For a deposit, each line prints its share: PrezzoTot × deposit / total, with
                    ' banker's rounding. The last counted line absorbs the rounding gap so the
                    ' lines add up to the deposit. For example, a deposit of 10 on a total of 30
                    ' over three 10.00 lines gives 3.33, 3.33 and then 3.34.
                    If AccontoRadio.Checked Then

                        ' Dots are turned into commas before CDec, so the deposit text is read
                        ' with a comma as the decimal separator.
                        Dim accontocalcolo As Decimal = CDec(Trim(AccontoText.Text).Replace(".", ","))
                        Dim rigaPZtot As Decimal = CDec(Math.Round(((row.Cells("PrezzoTot").Value * accontocalcolo) / totaleTem), 2, MidpointRounding.ToEven))

                        sommapzzero = sommapzzero + rigaPZtot
                        linecount = linecount + 1

                        'qua deve andare line count
                        If linecount = numRigheInGriglia() Then
                            'sommo la somma delle differenze del totale griglia
                            Dim differenzarirg As Decimal = accontocalcolo - sommapzzero
                            If differenzarirg <> 0 Then
                                rigaPZtot = rigaPZtot + differenzarirg 'precisamente modificare QUANTITà dove è NUMERO
                            End If
                        End If

                        linecmd = """" & row.Cells("Descrizione").FormattedValue & """" & desct & "*" & FormatNumber(rigaPZtot, 2).Replace(",", "").Replace(".", "") & "H" & reparto

                    Else
                        ' When the entered total differs from the grid sum, every line is printed
                        ' at an equal share. For example, a total of 90 over 3 lines prints 30.00
                        ' on each line, whatever the lines' own prices.
                        If totaleTem <> sommaTotDGV Then
                            Dim nrLines As Integer = numRigheInGriglia()
                            linecmd = """" & row.Cells("Descrizione").FormattedValue & """" & desct & "*" & Replace(Replace(FormatNumber(totaleTem / nrLines, 2), ",", ""), ".", "") & "H" & reparto
                        End If
                    End If
                    SendAndLogSerialCmd(linecmd)

                End If
            Next

            'pagamento
            If PagamentoCombo.Text = itemCombo1 Then
                SendAndLogSerialCmd("1T")
            Else
                SendAndLogSerialCmd("3T")
            End If

            'comando stampa saldo punti
            If LockPremium.Punti AndAlso ModuloImpostazioni._stampaSaldoPuntiScontrinoFiscale Then
                ' The customer comes from the combo when RadioButton1 is checked, otherwise from
                ' the identity value returned for "Cliente". Fix truncates toward zero, so 57.9
                ' points prints as 57.
                Dim cx = New Cliente
                If RadioButton1.Checked Then
                    cx.CaricaDati(ClienteCombo.SelectedValue)
                Else
                    cx.CaricaDati(ModuloAccesso.RecuparaIdentity("Cliente"))
                End If

                Dim puntifix As Integer = Convert.ToInt32(Fix(cx.Punti))
                Dim punt As String = """" + "Saldo punti fedeltà: " + puntifix.ToString + """" + "@" + "40F"
                SendAndLogSerialCmd(punt)
            End If

            If couponCheckBox.Checked = True Then
                ' The block runs only when a coupon is returned. The lowercase and uppercase j
                ' commands bracket its lines, and the validity-date line is left out for coupons
                ' that are always valid.
                Dim xco As Coupon = Coupon.getCouponDaStampare
                'This expects each line of text be 40 characters or less
                If Not IsNothing(xco) Then
                    Dim aperturacoupon As String = """" + xco.Codice.ToUpper.Trim + """" + "3Z"  'modello coupon non ha problemi con lo spazio
                    Dim titCoupon As String = """" + "Coupon: " + xco.Nome + """" + "@"
                    Dim txtcoupon As String = """" + "Valore sconto: " + CStr(xco.sconto) + "%" + """" + "@"
                    Dim valcoup As String = """" + "Valido dal " + xco.dal.ToShortDateString + " al " + xco.al.ToShortDateString + """" + "@"

                    SendAndLogSerialCmd("j")
                    SendAndLogSerialCmd(aperturacoupon)
                    SendAndLogSerialCmd(titCoupon)
                    SendAndLogSerialCmd(txtcoupon)
                    If Not xco.SempreValido Then
                        SendAndLogSerialCmd(valcoup)
                    End If
                    SendAndLogSerialCmd("J")

                End If


            End If

        Catch ex As Exception
            ' Any failure while building or sending is passed to Stack.CatchError, and the
            ' commands already written stay sent.
            Stack.CatchError(ex)

        Finally
            ' Runs on every exit from the Try, including the early return, so the port is released
            ' for the next print or command.
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sends a single command with the same open, send and close pattern. Unlike the receipt
    ''' routine, it does not check that the port exists before opening.
    ''' </summary>
    Private Sub COMCommand(ByVal cmd As String)
        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", 48) : Exit Sub
        End If

        SerialPort1 = My.Computer.Ports.OpenSerialPort(COM)

        SerialPort1.Handshake = Handshake.XOnXOff
        Try
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If
            SendAndLogSerialCmd(cmd)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        End Try
    End Sub

    Friend Function StampanteConnessa() As Boolean
        StampanteConnessa = False
        ' With Option Compare Text, the port name match is case-insensitive, so "com3" matches
        ' "COM3".
        For Each s As String In My.Computer.Ports.SerialPortNames
            If s = COM Then
                StampanteConnessa = True
            End If
        Next
        Return StampanteConnessa
    End Function

    Private Sub SendAndLogSerialCmd(ByVal _cmd As String)
        ' WriteLine appends the port's NewLine to the command. The port must already be open,
        ' because this method never opens it.
        SerialPort1.WriteLine(_cmd)
        'Write a log file to track the commands (optional)
        Try
            ' Each command is appended to SerialCommandLog.txt, a relative path resolved against
            ' the current working directory. Any logging error is ignored, so logging can never
            ' stop a print.
            Using w As IO.StreamWriter = IO.File.AppendText("SerialCommandLog.txt")
                w.WriteLine(Now.ToShortDateString + " - " + Now.ToShortTimeString + ": " + _cmd)
                w.Close()
            End Using
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

End Class
