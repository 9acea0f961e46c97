' Creates a new coupon or, when idDaModificare is set above zero before the form is shown, loads
' that coupon into the controls and saves changes over it. Load fills the fields and decides
' whether the printer button appears. The insert button validates the input, rejects a duplicate
' code, builds a Coupon from the controls and saves it. It then refreshes the coupon list and
' combo of other open forms. The print button sends the coupon's code, name, discount and period
' as lines to the serial printer. Option Compare Text makes the string = comparisons in this file
' case-insensitive.
Option Compare Text

Public Class addCoupon

    ''' <summary>
    ''' Zero means a new coupon; a positive value is the ID of the coupon to edit and must be set
    ''' before Load runs.
    ''' </summary>
    Public Property idDaModificare As Integer = 0
    Dim couponToEdit As Coupon = Nothing

    Private Sub addCoupon_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The later If/Else hides the button again for a new coupon, so it only shows when editing
        ' with the premium flag on.
        stampaScontrNonFiscButton.Visible = LockPremium.StampaScontrinoFiscale
        stampaCheckBox.Visible = LockPremium.StampaScontrinoFiscale

        valutaLabel.Text = ModuloImpostazioni.SimboloValuta

        If idDaModificare > 0 Then
            Me.Text = "Modifica coupon"

            couponToEdit = New Coupon(idDaModificare)
            With couponToEdit
                nomeText.Text = .Nome
                codiceText.Text = .Codice

                NumericUpDown1.Value = .sconto
                CheckBox1.Checked = .SempreValido
                ' When the coupon is always valid the pickers keep their default dates.
                If .SempreValido = False Then
                    DateTimePicker1.Value = .dal
                    DateTimePicker2.Value = .al
                End If

                unaSolaVoltaCheckBox.Checked = .utilizzabileUnaVolta
                stampaCheckBox.Checked = .daStampare

                If IsNothing(.spesaMinima) = False Then
                    ' Checking this unchecks noMinimoRadioButton, whose CheckedChanged handler
                    ' enables the amount box before the text is filled.
                    siMinimoRadioButton.Checked = True
                    importoMinimoTextBox.Text = .spesaMinima
                Else
                    noMinimoRadioButton.Checked = True
                End If

            End With

            If LockPremium.StampaScontrinoFiscale = True Then
                stampaScontrNonFiscButton.Visible = True
            End If

        Else
            stampaScontrNonFiscButton.Visible = False
        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' CheckBox1 marks the coupon as always valid, so the date range is disabled while it is
        ' checked.
        GroupBox3.Enabled = Not CheckBox1.Checked
    End Sub

    Private Sub InsButton_Click(sender As System.Object, e As System.EventArgs) Handles InsButton.Click
        If Trim(nomeText.Text) = "" Then
            funzioni_pubbliche.MsgBox("Attenzione: compilare il campo 'Nome'", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Trim(codiceText.Text) = "" Then
            funzioni_pubbliche.MsgBox("Attenzione: compilare il campo 'Codice'", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The length is tested on the untrimmed text, so spaces count: "AB12C " passes as six
        ' characters.
        If codiceText.Text.Length <> 6 Then
            funzioni_pubbliche.MsgBox("Attenzione: il codice coupon deve essere un alfanumerico di 6 cifre", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CheckBox1.Checked = False Then
            If DateTimePicker2.Value.Date <= DateTimePicker1.Value.Date Then
                funzioni_pubbliche.MsgBox("Attenzione: periodo della promozione non valido", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' A dot is turned into a comma, so "12.50" becomes "12,50" before IsNumeric and CDec parse
        ' it with the current culture.
        Dim importoMinimoFormattato As String = importoMinimoTextBox.Text.Trim().Replace(".", ",")

        If siMinimoRadioButton.Checked Then
            If Not IsNumeric(importoMinimoFormattato) Then
                funzioni_pubbliche.MsgBox("Attenzione: l'importo minimo deve essere un numero.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If CDec(importoMinimoFormattato) <= 0 Then
                    funzioni_pubbliche.MsgBox("Attenzione: l'importo minimo deve essere maggiore di zero.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If


        Dim tabella As DataTable = New Coupon().ReturnDT
        ' Single quotes in the code are doubled for the filter expression; when editing, the
        ' coupon's own row is excluded so keeping its code is not a duplicate.
        Dim row() As DataRow = tabella.Select("codice='" & codiceText.Text.Replace("'", "''") & "'" & If(idDaModificare > 0, " and id <> '" & idDaModificare & "' ", String.Empty))

        If row.Length > 0 Then
            funzioni_pubbliche.MsgBox("Attenzione: esiste già un coupon con lo stesso codice!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        Try
            Dim Coupon As New Coupon()
            With Coupon
                .Nome = nomeText.Text

                .SempreValido = CheckBox1.Checked
                ' Both dates are stored even when SempreValido is true.
                .dal = DateTimePicker1.Value.Date
                .al = DateTimePicker2.Value.Date
                .Codice = codiceText.Text
                .sconto = NumericUpDown1.Value

                .utilizzabileUnaVolta = unaSolaVoltaCheckBox.Checked
                .daStampare = stampaCheckBox.Checked

                ' With no minimum, 0 is saved rather than Nothing.
                .spesaMinima = If(siMinimoRadioButton.Checked, CDec(importoMinimoFormattato), 0)
            End With

            If idDaModificare > 0 Then
                ' A new coupon keeps the ID the Coupon constructor gives it; an edit takes the
                ' form's id.
                Coupon.ID = idDaModificare
            End If

            If Coupon.daStampare Then
                ' The reset runs before Save, so this coupon's print flag is written after the
                ' others are cleared.
                Coupon.setAllPrintCheckToFalse()
            End If

            Coupon.Save()
            funzioni_pubbliche.MsgBox("Operazione avvenuta con successo!", MsgBoxStyle.Information)

            ' Open lists are reloaded so they show the saved coupon without reopening.
            If FunzioniFormMDI.VerificaFormAperto("GestioneCoupon") = True Then
                GestioneCoupon.Coupon_Load()
            End If

            If FunzioniFormMDI.VerificaFormAperto("InvioCoupon") Then
                CaricaInComboBox.CaricaCouponInComboBox(InvioCoupon.CouponCombo, False, True, False)
            End If

            Me.Close()
        Catch ex As Exception
            Call Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub stampaScontrNonFiscButton_Click(sender As Object, e As EventArgs) Handles stampaScontrNonFiscButton.Click

        ' Nothing is printed without a code.
        If codiceText.Text.Trim = String.Empty Then
            Exit Sub
        End If

        Dim textStrToPrint As String
        Dim textTitolo As String
        Dim percentuale As String
        Dim validitaString As String

        ' Each line is a quoted string followed by the printer control characters the existing
        ' comments describe; the code is upper-cased and trimmed first.
        textStrToPrint = """" & codiceText.Text.ToUpper.Trim & """" & "3Z"       'Stringa da stampare
        textTitolo = """Coupon: " & nomeText.Text.Trim & """@"              'Stampa titolo coupon
        percentuale = """Valore sconto: " & NumericUpDown1.Value & "%""@"    'Stampa percentuale sconto
        validitaString = """Valido dal " & DateTimePicker1.Value.ToShortDateString & " al " & DateTimePicker2.Value.ToShortDateString & """" & "@"  'Stampa periodo validità

        Dim commAirPrinter As System.IO.Ports.SerialPort  'Oggetto stampante
        ' COM holds the port name chosen in the settings; an empty value stops printing.
        If COM = "" Then
            funzioni_pubbliche.MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            'Apro la porta:
            If NuovaFattura.StampanteConnessa() Then
                commAirPrinter = My.Computer.Ports.OpenSerialPort(COM)
            Else
                funzioni_pubbliche.MsgBox("Attenzione: Stampante non rilevata!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        'Stampo i parametri:
        Try
            ' The handshake is set before any write; Open is only a guard in case the port is not
            ' already open.
            commAirPrinter.Handshake = IO.Ports.Handshake.XOnXOff
            If commAirPrinter.IsOpen = False Then
                commAirPrinter.Open()
            End If
            commAirPrinter.WriteLine("j")              'Inizio impostazioni stampante
            commAirPrinter.WriteLine(textStrToPrint)   'Stampo codice
            commAirPrinter.WriteLine(textTitolo)        'Stampo titolo coupon
            commAirPrinter.WriteLine(percentuale)       'Stampo valore sconto
            ' The period line is sent only when the coupon is not always valid, matching the
            ' disabled date group.
            If CheckBox1.Checked = False Then
                commAirPrinter.WriteLine(validitaString)  'Stampo periodo validità
            End If
            commAirPrinter.WriteLine("J")                'Fine impostazioni stampante
        Catch ex As Exception
            Call Stack.CatchError(ex, Nothing, "")
        Finally
            ' Finally closes the port even when a write throws, so the next print can open it
            ' again.
            If commAirPrinter.IsOpen = True Then
                commAirPrinter.Close()
            End If
        End Try

    End Sub

    Private Sub noMinimoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles noMinimoRadioButton.CheckedChanged
        ' Only this button's event is handled, but it fires on every switch between the two radio
        ' buttons; choosing no minimum clears the box so a stale amount is not validated later.
        If siMinimoRadioButton.Checked = True Then
            importoMinimoTextBox.Enabled = True
        Else
            importoMinimoTextBox.Enabled = False : importoMinimoTextBox.Text = ""
        End If
    End Sub

End Class
