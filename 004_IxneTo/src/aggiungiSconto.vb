' Saves a client-specific price for one treatment. Picking a treatment shows its list price with
' VAT, and confirming validates the typed price, rejects a treatment this client already has a
' price for, saves the new price and refreshes the calling gestioneSconti form.
Option Compare Text

Imports System.Data.SqlServerCe

Public Class aggiungiSconto

    ''' <summary>
    ''' Client key used both for the duplicate check and for the new scontoCliente, so it must be
    ''' set before confirming.
    ''' </summary>
    Friend id As Integer

    Friend form_chiamante As gestioneSconti

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub aggiungiSconto_Load(sender As Object, e As EventArgs) Handles Me.Load
        CaricaInComboBox.CaricaTrattamentiInComboBox(ComboBox1, False, True, False)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Index 0 counts as no treatment, so the shown price resets to zero.
        If ComboBox1.SelectedIndex <= 0 Then
            Label3.Text = "0,00€"
            Exit Sub
        End If

        ' The shared treatment table is loaded once and reused by later selections.
        If IsNothing(_DtTrattPublic) Then
            _DtTrattPublic = New Trattamento With {
                .Centro = CentroUtente
            }.ReturnDTAll("main")
        End If

        Dim row = _DtTrattPublic.Select("ID='" & ComboBox1.SelectedValue & "'")

        If row.Length > 0 Then
            ' With Prezzo 10 and PercIVA 22, this shows 10 × 1.22 = "12,20" plus the currency
            ' symbol.
            Label3.Text = FormatNumber(Math.Round(row(0)("Prezzo") * (1 + (PercIVA / 100)), 2), 2) & " " & SimboloValuta
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Compilare il campo 'prezzo'", vbExclamation)
            Exit Sub
        End If

        If Not IsNumeric(TextBox1.Text) Then
            MsgBox("Il campo prezzo deve essere un numero", vbExclamation)
            Exit Sub
        End If

        ' A dot is turned into a comma, so the conversion assumes a comma decimal separator.
        Dim prezzo As Decimal = TextBox1.Text.Replace(".", ",")

        If prezzo < 0 Then
            MsgBox("Il campo prezzo deve essere un numero maggiore o uguale a zero", vbExclamation)
            Exit Sub
        End If

        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare il trattamento!", vbExclamation)
            Exit Sub
        End If

        Dim dt_sconti As DataTable = New scontoCliente().returnDTcliente(id)

        ' Each treatment can have only one price per client.
        If dt_sconti.Select("trattamento='" & ComboBox1.SelectedValue & "'").Length > 0 Then
            MsgBox("Attenzione: esiste già un prezzo stabilito per il trattamento selezionato, eliminare prima quello già esistente!", vbExclamation)
        Else
            Dim sconto As New scontoCliente(id, ComboBox1.SelectedValue, prezzo, 0)
            sconto.addToDB()
            ' The refresh runs only while gestioneSconti is still open.
            If VerificaFormAperto("gestioneSconti") Then
                form_chiamante.refreshgrid()
            End If
            Me.Close()
        End If
    End Sub

End Class
