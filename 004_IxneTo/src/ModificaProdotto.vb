' A form for editing an existing product. RiempiCampi copies the product held in Pr into the
' controls, and Button1 builds a new Prodotto from them and saves it under ID. Sale prices are
' shown gross of VAT but stored net of VAT. Premium flags in LockPremium decide whether the
' barcode and maximum discount fields are shown and saved.
Option Compare Text
Imports System.Windows
Imports IxneTo.ModuloImpostazioni

Public Class ModificaProdotto
    Friend ID As Integer = 0
    Friend Pr As New Prodotto
    Private war1 As String = My.Resources.aggiungiprodotto_01
    Private war2 As String = My.Resources.aggiungiprodotto_02
    Private _fLoad As Boolean = False
    Private Sub loadF() Handles Me.Shown
        _fLoad = True
    End Sub

    Private Sub SetStringLang() Handles Me.Load
    End Sub

    'Carico nei CAMPI
    Friend Sub RiempiCampi()
        NomeText.Text = Pr.Descrizione
        CodiceText.Text = Pr.Codice
        FornitoreCombo.SelectedValue = Pr.id_Fornitore
        UMText.Text = Pr.UnitàDiMisura
        ' Setting a NumericUpDown Value outside its Minimum and Maximum throws, so the stored
        ' prices must fit the controls' ranges.
        NumericUpDown1.Value = Math.Round(Pr.Prezzo, 2)
        ' The net sale price is shown with its VAT added. For example, 10 at a rate of 22 displays
        ' 12.20.
        NumericUpDown2.Value = Math.Round(Pr.PrezzoVendita + (Pr.PrezzoVendita * Pr.Aliquota) / 100, 2)
        ScortaNumeric.Value = Pr.ScortaMinima
        VenditaRadioButton.Checked = Pr.Utilizzo
        aliquotaUpDown3.Value = Pr.Aliquota
        If LockPremium.moduloPistola = True Then
            barrePanel.Visible = True
            barreTextBox.Text = Pr.codicebarre
            ' Clearing AcceptButton means Enter in the barcode box no longer presses the form's
            ' default button.
            AcceptButton = Nothing
        End If
        If LockPremium.moduloScontoMax = True Then
            scontoMaxNumeric.Value = Pr.scontoMax
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'fornitore id
        If IsNothing(FornitoreCombo.SelectedValue) Then
            funzioni_pubbliche.MsgBox(war1, MessageBoxIcon.Warning)
        Else
            ' A product marked for sale must have a gross price other than zero.
            If VenditaRadioButton.Checked = True AndAlso NumericUpDown2.Value = 0 Then
                funzioni_pubbliche.MsgBox(war2, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Dim nuovo_prezzo As Decimal = NumericUpDown1.Value

                ' Quantity is kept from Pr rather than edited. The sale price is converted back to
                ' net by taking off the VAT that CalcolaIvaDaTotale extracts from the gross price,
                ' and the result is rounded to 3 decimals.
                Dim nuova_ProdottoClasse As New Prodotto(CodiceText.Text, NomeText.Text, FornitoreCombo.SelectedValue, nuovo_prezzo, Pr.Quantità, UMText.Text, Math.Round(NumericUpDown2.Value - CalcoliPercentuali.CalcolaIvaDaTotale(NumericUpDown2.Value, aliquotaUpDown3.Value), 3), ScortaNumeric.Value, VenditaRadioButton.Checked, ModuloAccesso.CentroUtente, 0)
                nuova_ProdottoClasse.Aliquota = aliquotaUpDown3.Value
                ' Pr.messMag is copied unless it equals moduloMagAvanzatoText, in which case it is
                ' cleared.
                If Pr.messMag <> moduloMagAvanzatoText Then
                    nuova_ProdottoClasse.messMag = Pr.messMag
                Else
                    nuova_ProdottoClasse.messMag = ""
                End If
                nuova_ProdottoClasse.qtaMag = Pr.qtaMag
                If LockPremium.moduloPistola = True Then nuova_ProdottoClasse.codicebarre = barreTextBox.Text
                ' If Controllo returns False, the save stops and the form stays open.
                If nuova_ProdottoClasse.Controllo = False Then
                    Exit Sub
                Else
                    nuova_ProdottoClasse.ModificaArticolo(ID, True)
                    ' Only administrators save the maximum discount, matching the panel being
                    ' shown only to them in Load.
                    If LockPremium.moduloScontoMax = True AndAlso UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                        nuova_ProdottoClasse.UpdateScontoMax(scontoMaxNumeric.Value, ID)
                    End If

                    ' An open RicercaProdotto gets a freshly loaded product table and reruns its
                    ' search, so it shows the edit.
                    If VerificaFormAperto("RicercaProdotto") = True Then
                        RicercaProdotto._dtProd = (New Prodotto With {.Centro = CentroUtente}).RestituisciDataSetPerFilter().Tables(0)
                        RicercaProdotto.Ricerca()
                    End If
                    ' Clearing the shared product table leaves it to be reloaded by whatever uses
                    ' it next.
                    dtPublic._DtProdPublic = Nothing
                    Me.Close()
                End If

            End If
        End If
    End Sub

    Private Sub ModificaProdotto_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label5.Text = SimboloValuta
        Label8.Text = SimboloValuta
        GestMagButton.Visible = LockPremium.moduloMagazzAvanazato
        If LockPremium.moduloScontoMax = True AndAlso UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            scontofissoPanel.Visible = LockPremium.moduloScontoMax
        End If
        CaricaFornitoriiCombo(FornitoreCombo)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub VenditaRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles VenditaRadioButton.CheckedChanged
        If VenditaRadioButton.Checked = True Then
            NumericUpDown2.Enabled = True
            Label15.Visible = True
            aliquotaUpDown3.Enabled = True
        Else
            ' Unchecking sets the gross price to 0, so a product not for sale is saved with a net
            ' sale price of 0.
            NumericUpDown2.Enabled = False
            NumericUpDown2.Value = 0
            Label15.Visible = False
            aliquotaUpDown3.Enabled = False
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged() Handles NumericUpDown1.ValueChanged
        Netto1Label.Text = Math.Round(NumericUpDown1.Value, 2) & " " & ModuloImpostazioni.SimboloValuta
        ' This preview uses the global PercIVA rather than aliquotaUpDown3. For example, 100 with
        ' PercIVA 22 shows a VAT of 22.
        Dim SecondoTotaleIva As Decimal = Math.Round(NumericUpDown1.Value * PercIVA / 100, 2)
        IVA1Label.Text = Math.Round(SecondoTotaleIva, 2) & " " & SimboloValuta
    End Sub

    ''' <summary>
    ''' This runs when either the gross price or the rate changes, and splits the gross price into
    ''' its VAT and net parts.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged, aliquotaUpDown3.ValueChanged
        Dim secondoTotaleIva As Decimal = CalcoliPercentuali.CalcolaIvaDaTotale(NumericUpDown2.Value, aliquotaUpDown3.Value)
        IVA2Label.Text = FormatNumber(secondoTotaleIva, 2) & " " & ModuloImpostazioni.SimboloValuta
        ' MidpointRounding.ToEven rounds halves to the even digit, so 12.345 shows as 12.34.
        Netto2Label.Text = Math.Round(NumericUpDown2.Value - secondoTotaleIva, 2, MidpointRounding.ToEven) & " " & SimboloValuta
    End Sub

    Private Sub GestMagButton_Click(sender As Object, e As EventArgs) Handles GestMagButton.Click
        ' The form is opened first, then given Pr before its product-loading method runs.
        ApriForm(GestioneMagAvanzata, Home)
        GestioneMagAvanzata._p = Pr
        GestioneMagAvanzata.GestioneMagAvanzata_LoadProdotto()
    End Sub

End Class
