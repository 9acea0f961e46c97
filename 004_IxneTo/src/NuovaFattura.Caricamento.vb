' Sets up the invoice entry form and keeps its receipt or invoice number field in step with the
' checkboxes. LockPremium feature flags decide which checkboxes, grid columns, payment options and
' panels appear. The Load handler sets the icon and label, then calls CaricamentoForm, which fills
' the combos and grid and calls UpdateNRicevuta. The Shown handler then places the non-fiscal
' checkbox. The invoice and fiscal-receipt boxes each clear the other only when the matching
' module flag is on. Option Compare Text makes string tests such as the "Prenotazioni" check
' case-insensitive.
Option Compare Text

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking the invoice box clears the fiscal-receipt box only when fiscal printing is enabled.
    ''' The number field is then recomputed, because it depends on the invoice box.
    ''' </summary>
    Private Sub creaFattCheckBox_CheckedChanged() Handles creaFattCheckBox.CheckedChanged
        If LockPremium.StampaScontrinoFiscale Then
            If creaFattCheckBox.Checked Then
                StampaFiscaleCheck.Checked = False
            End If
        End If


        UpdateNRicevuta()

    End Sub

    Private Sub StampaFiscaleCheck_CheckedChanged() Handles StampaFiscaleCheck.CheckedChanged

        If LockPremium.moduloFattureAttive Then
            If StampaFiscaleCheck.Checked Then
                creaFattCheckBox.Checked = False
            End If
        End If

        If LockPremium.StampaScontrinoFiscale Then
            couponCheckBox.Visible = StampaFiscaleCheck.Checked
        End If

    End Sub

    ''' <summary>
    ''' Also wired to the fiscal-receipt box, so a change there runs this method as well as
    ''' StampaFiscaleCheck_CheckedChanged.
    ''' </summary>
    Private Sub UpdateNRicevuta() Handles StampaFiscaleCheck.CheckedChanged

        nRicevutaText.Enabled = True

        ' With "Prenotazioni" as payment, the number is blanked and locked whatever the other
        ' settings are.
        If PagamentoCombo.Text = "Prenotazioni" Then

            nRicevutaText.Enabled = False
            nRicevutaText.Text = String.Empty

        Else

            ' When numbering is not automatic, the field stays enabled and keeps whatever text it
            ' already has.
            If _nRicevutaAutomatico Then

                If LockPremium.moduloFattureAttive Then

                    If creaFattCheckBox.Checked Then

                        nRicevutaText.Enabled = True

                        Dim n As Integer = New Acq().returnProg(DateTimePicker1.Value.Year)

                        ' The shown invoice number never drops below _nInitialFatt. For example,
                        ' returnProg giving 3 with _nInitialFatt 10 shows 10, while 12 stays 12.
                        If n <= _nInitialFatt Then
                            n = _nInitialFatt
                        End If

                        nRicevutaText.Text = n

                    Else
                        DisableNRicevuta()

                    End If

                Else
                    ' Without the invoice module, the number is one past the progressive for the
                    ' picked date's year, so 41 becomes 42.
                    nRicevutaText.Text = returnProgressivo(DateTimePicker1.Value.Year) + 1
                End If
            End If

        End If

    End Sub

    Private Sub DisableNRicevuta()

        nRicevutaText.Text = String.Empty
        nRicevutaText.Enabled = False

    End Sub

    Private Sub SetLangString() Handles MyBase.Load

        ' The empty Catch lets loading go on if setting the icon or double buffering fails.
        Try
            Icon = My.Resources.Logo
            OperazioniDataGridView.EnableDoubleBuffered(DataGridView1)
        Catch ex As Exception
        End Try

        ' With either invoice module the label reads as an invoice number and the field starts
        ' disabled. UpdateNRicevuta, called from CaricamentoForm, may enable it again.
        If LockPremium.moduloFattureAttive OrElse LockPremium.moduloFatturazioneElettronica Then
            nRicevutaLabel.Text = "N° Fattura:"
            nRicevutaText.Enabled = False
            bolloPanel.Visible = _regimeForfettario
        End If

        CaricamentoForm()

    End Sub

    ''' <summary>
    ''' Builds the fixed list of document types for FattCombo. The ID column holds the codes and Val
    ''' holds the display text.
    ''' </summary>
    Private Function CreaTabFattura() As DataTable

        Dim tab As New DataTable
        tab.Columns.Add("ID")
        tab.Columns.Add("Val")

        tab.Rows.Add("935", "Fattura esterna con scontrino")
        tab.Rows.Add("936", "Fattura esterna senza scontrino")
        tab.Rows.Add("937", "Fattura interna senza scontrino")
        tab.Rows.Add("938", "Ricevuta")
        tab.Rows.Add("939", "Fattura interna con scontrino")

        Return tab

    End Function

    Sub CaricamentoForm()

        ' Runs before PagamentoCombo is refilled, so the "Prenotazioni" test sees the combo's text
        ' as it is at that moment.
        UpdateNRicevuta()

        CheckBox1.Visible = Check4Import
        cassaAutomaticaCheckBox.Visible = LockPremium.moduloCassaAutomatica
        If LockPremium.moduloCassaAutomatica Then cassaAutomaticaCheckBox.Checked = True

        StampaFiscaleCheck.Visible = LockPremium.StampaScontrinoFiscale
        If LockPremium.StampaScontrinoFiscale Then

            ' The permanent printer switch-off overrides the default for creating a fiscal
            ' receipt.
            If DisattivaPermanentementeStampanteFiscale = False Then
                StampaFiscaleCheck.Checked = _creaScontrinoDefault
            Else
                StampaFiscaleCheck.Checked = False
            End If

        End If

        DataGridView1.Columns("Prezzo").DefaultCellStyle.Format = "0.00" & SimboloValuta
        DataGridView1.Columns("PrezzoTot").DefaultCellStyle.Format = "0.00" & SimboloValuta
        EuroLabel.Text = SimboloValuta

        CaricaInComboBox.CaricaClientiCombo(ClienteCombo, True)

        PagamentoCombo.Items.Clear()
        PagamentoCombo.Items.Add(itemCombo1)
        PagamentoCombo.Items.Add(itemCombo2)
        PagamentoCombo.Items.Add(itemCombo3)
        PagamentoCombo.Items.Add("Bonifico")

        If LockPremium.moduloBorsellinoX Then PagamentoCombo.Items.Add("Borsellino virtuale")

        If LockPremium.moduloFrienPay Then PagamentoCombo.Items.Add("Prenotazioni")
        PrenotazioneButton.Visible = LockPremium.moduloFrienPay

        PagamentoCombo.SelectedIndex = 0

        DataGridView1.Rows.Add()


        DataGridView1.Columns("SEL").DisplayIndex = 1

        FattCombo.DataSource = CreaTabFattura()
        FattCombo.ValueMember = "ID"
        FattCombo.DisplayMember = "Val"
        ' Index 2 selects the third row, "Fattura interna senza scontrino" (ID 937).
        FattCombo.SelectedIndex = 2

        Dim ric As String = My.Resources.nuovafattura_43
        ' Gives the first row's SEL button its own text. With UseColumnTextForButtonValue off, the
        ' column's text does not replace it.
        Dim a As DataGridViewButtonCell = DataGridView1.Rows(0).Cells("SEL")
        a.UseColumnTextForButtonValue = False
        a.Value = ric

        If LockPremium.Scontrini = False Then

            Label14.Visible = False
            FattCombo.Visible = False

        End If

        If LockPremium.moduloCoupon Then

            CouponPanel.Visible = True

        End If

        RegalatoGroupBox.Visible = LockPremium.moduloRegali
        If LockPremium.moduloRegali Then
            CaricaInComboBox.CaricaClientiCombo(RegalatoCombo, True)
        End If

        tt.SetToolTip(PrenotazioneButton, "Inserisci prenotazione")

        DataGridView1.ClearSelection()

        'CheckFattura
        creaFattCheckBox.Visible = LockPremium.moduloFattureAttive
        ' Setting Checked fires creaFattCheckBox_CheckedChanged when the value changes, which can
        ' clear the fiscal box and recompute the number.
        If LockPremium.moduloFattureAttive Then creaFattCheckBox.Checked = _creaFattCheckDefault


        ' When only fiscal printing is on, the fiscal box takes the spot of the hidden invoice
        ' box.
        If LockPremium.StampaScontrinoFiscale And LockPremium.moduloFattureAttive = False Then
            StampaFiscaleCheck.Location = creaFattCheckBox.Location
        End If


        If LockPremium.moduloArriviDiretti Or LockPremium.moduloIncentivi Or LockPremium.moduloAnalisiIncassi Then
            DataGridView1.Columns("op").Visible = True
            DataGridView1.Columns("opbtn").Visible = True
        End If

        ' Places assInc immediately before the DEL column.
        DataGridView1.Columns("assInc").DisplayIndex = DataGridView1.Columns("DEL").DisplayIndex - 1
        DataGridView1.Columns("assInc").Visible = _incSenzaLegameApp

        ' When discounts are per row or a fiscal printer is present, the row price and discount
        ' columns are shown and the overall amount fields are locked.
        If _scontoInRiga OrElse LockPremium.StampaScontrinoFiscale Then
            DataGridView1.Columns("Sconto").Visible = True
            DataGridView1.Columns("Prezzo").Visible = True

            EuroText.Enabled = False
            TotaleText.Enabled = False

        End If


    End Sub

    Private Sub formattacheckbox() Handles Me.Shown

        NonFiscaleCheckBox.Visible = LockPremium.moduloScontrNonFisc
        ' When the non-fiscal module is active, the non-fiscal box starts checked. It moves to the
        ' invoice box's X position only when both the invoice and fiscal modules are off.
        If LockPremium.moduloScontrNonFisc Then

            NonFiscaleCheckBox.Checked = True

            If LockPremium.moduloFattureAttive = False And LockPremium.StampaScontrinoFiscale = False Then
                NonFiscaleCheckBox.Location = New Point(creaFattCheckBox.Location.X, NonFiscaleCheckBox.Location.Y)

            ElseIf LockPremium.moduloFattureAttive = True And LockPremium.StampaScontrinoFiscale = False Then

            ElseIf LockPremium.moduloFattureAttive = False And LockPremium.StampaScontrinoFiscale = True Then

            End If

        End If

    End Sub

End Class
