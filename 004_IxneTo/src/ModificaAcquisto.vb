Option Compare Text
''' <summary>
''' Registers a payment on a sale not yet settled. The caller loads _Acquisto, sets Versato (all that
''' has been paid so far, instalments included), may write the labels and TextBox1, then calls
''' loadinform once the form has loaded. Each payment is a new Acq row whose idAcq is the sale's ID.
''' </summary>
Public Class ModificaAcquisto
    Friend _Acquisto As New Acq
    Friend Versato As Decimal = 0
    Private daVersare As Decimal = 0

    Private Sub ModificaAcquisto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PagamentoCombo.Items.Clear()
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_03)
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_04)
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_05)
        PagamentoCombo.Items.Add("Bonifico")
        PagamentoCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' ricarica True sums the payments again from the database and rewrites both labels; False keeps
    ''' Versato and any label text the caller has already set.
    ''' </summary>
    Friend Sub loadinform(ricarica As Boolean)
        Dim totale As Decimal = Math.Round(_Acquisto.Totale + _Acquisto.Totale * _Acquisto.IVA / 100, 2)
        If ricarica Then
            Versato = 0
            For Each r As DataRow In New Acq().ReturnDTAcconti(_Acquisto.ID).Rows
                Versato += r("Versato")
            Next
        End If
        daVersare = Math.Round(totale - Versato, 2)
        TotaleLabel.Text = "Totale: " & FormatNumber(totale, 2) & " " & SimboloValuta
        If ricarica OrElse VersatoLabel.Text = "" Then VersatoLabel.Text = "Versato: " & FormatNumber(Versato, 2) & " " & SimboloValuta
        If ricarica OrElse DaversareLabel.Text = "" Then DaversareLabel.Text = "Da versare: " & FormatNumber(daVersare, 2) & " " & SimboloValuta
        If TextBox1.Text = "" Then TextBox1.Text = _Acquisto.BLOGtxt
        ImportoText.Text = daVersare.ToString("0.00")
        Button1.Enabled = daVersare > 0
    End Sub

    ''' <summary>
    ''' Stores importo as a payment of _Acquisto. When it settles the sale, the sale and its payments
    ''' are marked as paid. An amount that is not positive or exceeds what is owed is refused.
    ''' </summary>
    Friend Function RegistraPagamento(importo As Decimal) As Boolean
        If importo <= 0 OrElse importo > daVersare Then
            MsgBox("L'importo deve essere maggiore di zero e non superiore a " & FormatNumber(daVersare, 2) & " " & SimboloValuta, MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim saldato As Boolean = (importo = daVersare)
        Dim pagamento As New Acq(DateTimePicker1.Value.Date, 0, 0, importo, saldato, New Cliente With {.ID = _Acquisto.Cliente.ID}, PagamentoCombo.Text, NoteText.Text,
                                 _Acquisto.IVA, nRicevutaText.Text, False, False, False, "", CStr(_Acquisto.ID))
        pagamento.AddToDb(True)
        If saldato Then
            _Acquisto.Pagato = True
            _Acquisto.Update(_Acquisto.ID)
            _Acquisto.SetPagatoidAcq(_Acquisto.ID, True)
        End If
        Versato += importo
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(ImportoText.Text) Then
            MsgBox("Il campo importo accetta solo numeri", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            If Not RegistraPagamento(Math.Round(CDec(ImportoText.Text), 2)) Then Exit Sub
            MsgBox("Pagamento registrato correttamente!", MsgBoxStyle.Information)
            If FunzioniFormMDI.VerificaFormAperto("SituazioneVendite") Then SituazioneVendite.DataGridView2_CellClick(_Acquisto.Cliente.ID)
            If FunzioniFormMDI.VerificaFormAperto("GestioneIncassi") Then GestioneIncassi.ricerca()
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
