Option Compare Text

''' <summary>
''' Form for editing the date, amount and account of a single movement: Load fills the fields and
''' limits, and Button1 validates and saves them.
''' </summary>
Public Class modMovimento
    ''' <summary>
    ''' Must be set before the form is shown, because both Load and Button1 reload the movement by
    ''' this ID.
    ''' </summary>
    Friend idDaModificare As Integer = 0
    Private movLoad As New Movimento
    ''' <summary>
    ''' Set by Load only when the movement has no entry or exit amount but a nonzero reservation.
    ''' Button1 refuses such edits unless it is True.
    ''' </summary>
    Friend modificaPrenotati As Boolean = False
    ''' <summary>
    ''' Balance read in Load for outgoing movements. It stays 0 otherwise, so the Button1 ceiling
    ''' then falls back to the old amount alone.
    ''' </summary>
    Private saldoGen As Decimal = 0

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim importo As Decimal = 0
        If Trim(TextBox1.Text) = "" Or Not IsNumeric(TextBox1.Text) Then
            MsgBox("Errore nel prezzo!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' Strips "." and "'" group separators before CDec, so a Load-formatted value such as
            ' 1.250,00 becomes 1250,00.
            importo = CDec(Trim(TextBox1.Text.Replace(".", "").Replace("'", "")))
            ' Reloads the movement so that the branch choice below uses current stored values.
            movLoad.CaricaDatiID(idDaModificare)
            Dim PC As Integer = 0
            ' PC stays 0 when the account combo is disabled, for example when the movement is
            ' linked to an incasso.
            If ComboBox1.Enabled Then
                PC = ComboBox1.SelectedValue
            End If
            Dim m As New Movimento
            If movLoad.Entrata > 0 And movLoad.Uscita = 0 Then
                m.SimpleEdit(idDaModificare, DateTimePicker1.Value.Date, importo, 0, PC, 0)
            ElseIf movLoad.Entrata = 0 And movLoad.Uscita > 0 Then
                ' The old exit is released before the new one is checked. With saldoGen 300 and
                ' Uscita 200, up to 500 is accepted and 600 is rejected.
                Dim saldoDisp = saldoGen + movLoad.Uscita
                If saldoDisp < importo Then
                    MsgBox("L'importo del movimento deve essere minore o uguale al massimo importo consentito!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                m.SimpleEdit(idDaModificare, DateTimePicker1.Value.Date, 0, importo, PC, 0)
            Else
                ' Reached when both amounts are zero or both are nonzero. Only reservation-only
                ' movements flagged by Load may be changed here.
                If modificaPrenotati Then
                    If movLoad.Tipo = Movimento.TipoMovimento.Uscita Then

                        Dim saldoDisp = saldoGen + Math.Abs(movLoad.Prenotazione)
                        If saldoDisp < importo Then
                            MsgBox("L'importo del movimento deve essere minore o uguale al massimo importo consentito!", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        ' Outgoing reservations are stored as negative numbers, so a typed 80 is
                        ' saved as -80.
                        If importo > 0 Then
                            importo = importo * -1
                        End If
                        m.SimpleEdit(idDaModificare, DateTimePicker1.Value.Date, 0, 0, PC, importo)
                    Else
                        m.SimpleEdit(idDaModificare, DateTimePicker1.Value.Date, 0, 0, PC, importo)
                    End If
                Else
                    MsgBox("Impossibile modificare l'importo di questo movimento!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Exit Sub inside Try still runs Finally, so the grid reloads after rejected amounts
            ' and errors too, but not after the first price check, which sits outside Try.
            If FunzioniFormMDI.VerificaFormAperto("Movimenti") Then
                Movimenti.CaricaGriglia()
            End If
        End Try

    End Sub

    Private Sub modMovimento_Load(sender As Object, e As EventArgs) Handles Me.Load
        modificaPrenotati = False
        Try
            movLoad.CaricaDatiID(idDaModificare)



            DateTimePicker1.Value = movLoad.Data
            ' Order of precedence: entry, then exit, then the absolute reservation. Only the
            ' reservation case sets modificaPrenotati.
            If movLoad.Entrata > 0 Then
                TextBox1.Text = FormatNumber(movLoad.Entrata, 2)
            ElseIf movLoad.Uscita > 0 Then
                TextBox1.Text = FormatNumber(movLoad.Uscita, 2)
            ElseIf movLoad.Entrata = 0 And movLoad.Uscita = 0 And movLoad.Prenotazione <> 0 Then
                TextBox1.Text = FormatNumber(Math.Abs(movLoad.Prenotazione), 2)
                modificaPrenotati = True
            Else
                TextBox1.Text = FormatNumber(0, 2)
            End If

            If movLoad.Tipo = Movimento.TipoMovimento.Uscita And movLoad.Uscita > 0 Then
                saldoGen = movLoad.ReturnSaldoDatoPianoDeiContiFinanziari(movLoad.cf)

                LabelMax.Visible = True
                ' Shows the same ceiling that Button1 enforces for exits: the available balance
                ' plus the current exit.
                LabelMax.Text = "Importo massimo indicabile: " & FormatNumber(saldoGen + movLoad.Uscita, 2) & ModuloImpostazioni.SimboloValuta
            ElseIf (movLoad.Tipo = Movimento.TipoMovimento.Uscita And (modificaPrenotati And movLoad.Prenotazione < 0)) Then
                ' Negative reservations take their balance from ReturnSaldoPrenotati instead of
                ' the financial account balance.
                saldoGen = movLoad.ReturnSaldoPrenotati()

                LabelMax.Visible = True
                LabelMax.Text = "Importo massimo indicabile: " & FormatNumber(saldoGen + Math.Abs(movLoad.Prenotazione), 2) & ModuloImpostazioni.SimboloValuta
            End If

            Dim dtcf As DataTable = New Movimento().ReturnDTPianoConti(Movimento.PianoConti.Conto_Finanziario)
            ' Looks up the financial account row by the movement's cf to label the payment method,
            ' marking reservations as extra or sole.
            Dim drsel() As DataRow = dtcf.Select("ID='" & movLoad.cf & "'")
            If drsel.Length > 0 Then
                pagamentoLabel.Text = drsel(0)("Testo")
                If movLoad.Prenotazione > 0 And (movLoad.Entrata > 0 Or movLoad.Uscita > 0) Then
                    pagamentoLabel.Text &= " + Prenotazioni"
                End If
                If movLoad.Prenotazione > 0 And movLoad.Entrata = 0 And movLoad.Uscita = 0 Then
                    pagamentoLabel.Text = "Prenotazioni"
                End If
            Else
                If LockPremium.moduloFrienPay Then
                    pagamentoLabel.Text = "Prenotazioni"
                Else
                    pagamentoLabel.Text = ""
                End If
            End If

            ' The account combo is filled and selected only for non-financial movements whose pw
            ' account satisfies ReturnAttPassPianoConti = 0. Otherwise it is left as it is.
            If Not movLoad.movFin And movLoad.ReturnAttPassPianoConti(movLoad.pw) = 0 Then
                If movLoad.Tipo = Movimento.TipoMovimento.Entrata Then
                    If movLoad.Incasso.ID > 0 Then
                        CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Ricavo, False, False)
                    Else
                        CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Ricavo, False, True)
                    End If
                    ComboBox1.SelectedValue = CInt(movLoad.pw)
                ElseIf movLoad.Tipo = Movimento.TipoMovimento.Uscita Then
                    CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Costo, False, False)
                    ComboBox1.SelectedValue = CInt(movLoad.pw)
                End If
                ' Locking the combo for incasso-linked movements makes Button1 send PC = 0.
                If movLoad.Incasso.ID > 0 Then
                    ComboBox1.Enabled = False
                Else
                    ComboBox1.Enabled = True
                End If
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
