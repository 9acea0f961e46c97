Option Compare Text

Imports System.IO

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the wallet module is enabled. Wallet payment locks the payment method and
    ''' turns off the fiscal receipt and the invoice; unchecking restores the defaults only for
    ''' modules that are enabled.
    ''' </summary>
    Private Sub BorsellinoCheck_CheckedChanged(sender As Object, e As EventArgs) Handles BorsellinoCheck.CheckedChanged

        If Not LockPremium.moduloBorsellinoX Then Exit Sub

        If BorsellinoCheck.Checked = True Then

            PagamentoCombo.Text = "Borsellino virtuale"
            PagamentoCombo.Enabled = False
            StampaFiscaleCheck.Checked = False 'non si può stampare il fiscale 
            creaFattCheckBox.Checked = False 'non si può stampare la fattura (?)

        Else
            PagamentoCombo.Enabled = True
            PagamentoCombo.SelectedIndex = 0

            If LockPremium.moduloFattureAttive Then creaFattCheckBox.Checked = _creaFattCheckDefault
            If LockPremium.StampaScontrinoFiscale Then StampaFiscaleCheck.Checked = _creaScontrinoDefault

        End If

    End Sub

    ''' <summary>
    ''' Returns True only for a single-use coupon already in this customer's register; multi-use
    ''' coupons always return False.
    ''' </summary>
    Private Function CouponUsed(_idCoupon As Integer, _idCliente As Integer) As Boolean

        Dim cpn As New Coupon(_idCoupon)

        If cpn.utilizzabileUnaVolta = True Then 'se non è usabile una sola volta non serve controllare se è stato utilizzato

            Dim co As New RegistroCoupon
            Dim dt_cpn As DataTable = co.ReturnDT
            ' The customer id is matched as quoted text and the coupon id as a number.
            Dim ro() As DataRow = dt_cpn.Select("cliente='" & _idCliente & "' and idcoupon=" & _idCoupon)

            If ro.Length > 0 Then Return True 'se ci sono record che contengono il coupon inutilizzabile 2 volte

        End If

        Return False

    End Function

    '------------------------------------------------------------------------
    'Metodo che azzera gli sconti eventualmente inseriti, causa lo scontrino di
    'riferimento. Gli sconti vengono ricalcolati in funzione del sopraggiungere
    'del nuovo prezzo in griglia
    '------------------------------------------------------------------------
    Private Sub AzzeraScontiInRiga()

        For Each Riga As DataGridViewRow In DataGridView1.Rows

            ' Rows with a blank description are skipped, so empty rows keep their values.
            If Riga.Cells("Descrizione").FormattedValue.ToString.Trim = String.Empty Then Continue For

            Riga.Cells("Sconto").Value = 0

            ' With the discount reset to 0, PrezzoTot equals price times quantity, e.g. 25 × 2 =
            ' 50.
            Dim _totprezzo As Decimal = Riga.Cells("Prezzo").Value * Riga.Cells("Quantità").FormattedValue
            Riga.Cells("PrezzoTot").Value = CalcoliPercentuali.CalcolaSconto(_totprezzo,
                                                                                 Riga.Cells("Sconto").Value)

            'In questo caso ricalcolo la base imponibile con samma e i differenziati vari
            '--------------------------------------------------------------------------
            Riga.Cells("Ivato").Value = "di cui " & FormatNumber(CalcoliPercentuali.CalcolaIvaDaTotale(Riga.Cells("PrezzoTot").Value, ModuloImpostazioni.PercIVA), 2) _
            & ModuloImpostazioni.SimboloValuta & " " & My.Resources.sceglipromo_17 & " " & ModuloImpostazioni.PercIVA & "%"
            '--------------------------------------------------------------------------

        Next

        ' Totals are recomputed once, after every row has been updated.
        AggiornaTotali(False)

    End Sub

    '--------------------------------------------------------------------------
    'Ritorna quante sono le righe valide nella griglia prestazioni, serve soprattutto
    'per avvalorare LastMovement
    '--------------------------------------------------------------------------
    Private Function numRigheInGriglia() As Integer

        Dim k As Integer = 0

        For Each row As DataGridViewRow In DataGridView1.Rows

            ' A row counts only when both the description and the total are non-empty.
            If row.Cells("Descrizione").FormattedValue <> "" AndAlso row.Cells("PrezzoTot").FormattedValue <> "" Then

                k += 1

            End If

        Next

        Return k

    End Function

    '--------------------------------------------------------------------------
    'Quando in cassa viene registrato un articolo viene inviato un segnale alla 
    'cassa automatica che recupera il sub-totale. Il posizionamento del gruppo
    'è globale tra tutte le varie ditte
    '--------------------------------------------------------------------------
    Friend Shared Sub InviaCassaAutomatica(_subTotale As Decimal)

        ' With no directory set, nothing is written and the user is warned.
        If _directoryCassaAutomatica.Trim = String.Empty Then

            Interaction.MsgBox("Non è possibile inviare comandi alla cassa automatica, impostare la directory di lavoro dalle impostazioni 'Tasse e moneta'.", _
           MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        Try

            ' The file is written in the temp folder and then moved, so the drawer never reads a
            ' half-written file.
            Dim tempFile As String = Path.Combine(Path.GetTempPath, "subtotale.txt")

            Using sw As StreamWriter = File.CreateText(tempFile)
                ' With a comma decimal separator, 12.5 becomes "0000012,50" and then "000001250".
                ' The format has no group separator, so only the decimal comma is removed.
                sw.Write(_subTotale.ToString("0000000.00").Replace(",", ""))
                sw.Close()
            End Using

            ' File.Move throws if the previous subtotale.txt is still in the directory. The error
            ' is then shown and this subtotal is not sent.
            File.Move(tempFile, Path.Combine(_directoryCassaAutomatica, "subtotale.txt"))

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.OkOnly)

        End Try


    End Sub

#Region "Scontrino non fiscale"

    '--------------------------------------------------------------------------
    'test epos
    '--------------------------------------------------------------------------
    Private Sub testButton_Click(sender As Object, e As EventArgs) Handles testButton.Click

        Try

            generaScontrinoNonFiscale()

        Catch ex As Exception

            Stack.CatchError(ex, Nothing, "")

        End Try


    End Sub

#End Region

    '--------------------------------------------------------------------------
    'Il focus non può essere messo sulla riga che sta sotto
    '--------------------------------------------------------------------------
    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _
        DataGridView1.CellBeginEdit

        ' Editing is blocked on the last row and on any row without a description.
        If e.RowIndex = DataGridView1.RowCount - 1 OrElse DataGridView1("Descrizione", e.RowIndex).FormattedValue.
            ToString.Trim = String.Empty Then

            e.Cancel = True

        End If

    End Sub

   
End Class
