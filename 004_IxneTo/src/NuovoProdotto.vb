' A form that collects a new product's data, checks it and saves it, then can open the stock-load
' form on the new record and refresh an open product search. The sale price is entered gross, and
' CalcolaIvaDaTotale splits off the tax share both for the live labels and for the stored net
' price. messMag and qtaMag are set from outside the form; they are copied into the saved product
' and into the advanced warehouse form. Option Compare Text makes the file's string comparisons
' case-insensitive.
Option Compare Text
Public Class NuovoProdotto
    Dim war1 As String = My.Resources.aggiungiprodotto_01
    Dim war2 As String = My.Resources.aggiungiprodotto_02
    Dim dialog1 As String = My.Resources.aggiungiprodotto_03

    Private _fLoad As Boolean = False
    Friend messMag As String = ""
    ''' <summary>
    ''' Held as a string but passed through CInt before being copied to a Prodotto, so it must stay
    ''' convertible to an integer.
    ''' </summary>
    Friend qtaMag As String = 0
    Private Sub loadF() Handles MyBase.Shown
        _fLoad = True
    End Sub
    Private Sub SetStringLang() Handles MyBase.Load

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(FornitoreCombo.SelectedValue) Then
            funzioni_pubbliche.MsgBox(war1, MessageBoxButtons.OK + MessageBoxIcon.Warning)
            Return
        End If
        ' A product marked for sale cannot be saved with a zero gross price.
        If VenditaRadioButton.Checked = True AndAlso NumericUpDown2.Value = 0 Then funzioni_pubbliche.MsgBox(war2, MessageBoxButtons.OK + MessageBoxIcon.Warning) : Return

        ' The price passed is the gross entry minus the tax CalcolaIvaDaTotale derives from it at
        ' the chosen rate, rounded to three decimals.
        Dim pr As New Prodotto(CodiceText.Text, NomeText.Text, CInt(FornitoreCombo.SelectedValue), NumericUpDown1.Value, "0", UMText.Text, Math.Round(NumericUpDown2.Value - CalcoliPercentuali.CalcolaIvaDaTotale(NumericUpDown2.Value, AliquotaUpDown3.Value), 3), ScortaNumeric.Value, VenditaRadioButton.Checked, ModuloAccesso.CentroUtente, 0)
        pr.Aliquota = AliquotaUpDown3.Value


        pr.messMag = Me.messMag
        pr.qtaMag = CInt(qtaMag)
        If ModuloAccesso.LockPremium.moduloPistola = True Then pr.codicebarre = Me.barreTextBox.Text
        ' When Controllo fails, nothing is saved and the form stays open with its entries.
        If pr.Controllo Then
            pr.AggiungiArticolo(False)
            Dim scelta = funzioni_pubbliche.MsgBox(dialog1, MessageBoxButtons.YesNo + MessageBoxIcon.Question)
            If scelta = vbYes Then
                FunzioniFormMDI.ApriForm(Carico, Home)
                ' RecuparaIdentity must run after AggiungiArticolo, so that the stock-load form
                ' selects the record just inserted.
                Carico.ComboBox1.SelectedValue = ModuloAccesso.RecuparaIdentity("Prodotto")
                Carico.pr.CaricaDati(Carico.ComboBox1.SelectedValue)
                Carico.RiempiCampi()
            End If
            If FunzioniFormMDI.VerificaFormAperto("RicercaProdotto") = True Then
                RicercaProdotto._dtProd = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetPerFilter.Tables(0)
                RicercaProdotto.Ricerca()
            End If
            ' Clears the shared product table reference, so the old table no longer includes the
            ' new product.
            dtPublic._DtProdPublic = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub NuovoProdotto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label5.Text = ModuloImpostazioni.SimboloValuta
        Label8.Text = ModuloImpostazioni.SimboloValuta
        AliquotaUpDown3.Value = ModuloImpostazioni.PercIVA
        CaricaInComboBox.CaricaFornitoriiCombo(FornitoreCombo)
        GestMagButton.Visible = ModuloAccesso.LockPremium.moduloMagazzAvanazato


        barrePanel.Visible = ModuloAccesso.LockPremium.moduloPistola
        ' With the barcode panel shown, there is no default button, so pressing Enter does not
        ' submit the form.
        If ModuloAccesso.LockPremium.moduloPistola Then AcceptButton = Nothing
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub VenditaRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles VenditaRadioButton.CheckedChanged
        If VenditaRadioButton.Checked = True Then
            NumericUpDown2.Enabled = True
            AliquotaUpDown3.Enabled = True
            Label15.Visible = True
        Else
            NumericUpDown2.Enabled = False
            AliquotaUpDown3.Enabled = False
            ' Resetting the price to 0 lets a product not for sale pass the zero-price check.
            NumericUpDown2.Value = 0
            Label15.Visible = False
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged() Handles NumericUpDown1.ValueChanged
        Netto1Label.Text = Math.Round(NumericUpDown1.Value, 2) & " " & ModuloImpostazioni.SimboloValuta
        ' This uses the global PercIVA rather than the rate box: for example, 100 at 22 gives
        ' 22.00.
        Dim iva As Decimal = Math.Round((NumericUpDown1.Value * ModuloImpostazioni.PercIVA) / 100, 2)
        IVA1Label.Text = Math.Round(iva, 2) & " " & ModuloImpostazioni.SimboloValuta
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged, AliquotaUpDown3.ValueChanged
        Dim iva As Decimal = CalcolaIvaDaTotale(NumericUpDown2.Value, AliquotaUpDown3.Value)
        IVA2Label.Text = FormatNumber(iva, 2) & " " & ModuloImpostazioni.SimboloValuta
        Netto2Label.Text = Math.Round(NumericUpDown2.Value - iva, 2) & " " & ModuloImpostazioni.SimboloValuta
    End Sub


    Private Sub GestMagButton_Click(sender As Object, e As EventArgs) Handles GestMagButton.Click
        ApriForm(GestioneMagAvanzata, Home)
        ' When warehouse data was already set, it is copied into a new Prodotto on the warehouse
        ' form and loaded there. Otherwise the mail field gets the default text.
        If messMag <> "" Or qtaMag > 0 Then
            GestioneMagAvanzata._p = New Prodotto
            With GestioneMagAvanzata._p
                .messMag = Me.messMag
                .qtaMag = CInt(qtaMag)
            End With
            GestioneMagAvanzata.GestioneMagAvanzata_LoadProdotto()
        Else
            GestioneMagAvanzata.MailText.Text = ModuloImpostazioni.moduloMagAvanzatoText
        End If
    End Sub
End Class
