Option Compare Text
''' <summary>
''' Read-only detail of a sale: the items, the amounts and every payment. The caller loads
''' AcqCaricato and may set versato and the line it comes from (idacqtr, idTr, idPr, idApp), then
''' calls loadinform once the form has loaded.
''' </summary>
Public Class DettagliVendita
    Friend AcqCaricato As New Acq
    ''' <summary>
    ''' The amount already paid. When it is left at 0, loadinform sums it from the payment rows and
    ''' keeps that sum, so a second call does not add the payments again.
    ''' </summary>
    Friend versato As Decimal = 0
    Friend idacqtr As Integer = 0
    Friend idTr As Integer = 0
    Friend idPr As Integer = 0
    Friend idApp As Integer = 0

    Friend Sub loadinform()
        Try
            Dim cl As New Cliente
            cl.CaricaDati(AcqCaricato.Cliente.ID)
            ClienteLabel.Text = "Cliente: " & cl.Cognome & " " & cl.Nome
            DataLabel.Text = "Data: " & AcqCaricato.Data.ToShortDateString & "    N° ricevuta: " & AcqCaricato.nRicevuta
            TextBox1.Text = AcqCaricato.BLOGtxt

            ' The same payment table feeds the sum below and the grid, so the paid total and the
            ' rows shown always agree.
            Dim dtPag As DataTable = New Acq().ReturnDTAcconti(AcqCaricato.ID)
            ' GiacenzaCliente passes no amount, so it is summed from the payments.
            If versato = 0 Then
                For Each r As DataRow In dtPag.Rows
                    versato += r("Versato")
                Next
            End If
            ' Totale is before VAT. IVA is a percentage added on top and the result is rounded to
            ' cents: Totale 100 and IVA 22 give 122.00, and with versato 50 the amount left is
            ' 72.00.
            Dim totale As Decimal = Math.Round(AcqCaricato.Totale + AcqCaricato.Totale * AcqCaricato.IVA / 100, 2)
            TotaleLabel.Text = "Totale: " & FormatNumber(totale, 2) & " " & SimboloValuta
            VersatoLabel.Text = "Versato: " & FormatNumber(versato, 2) & " " & SimboloValuta
            SaldoLabel.Text = "Da versare: " & FormatNumber(totale - versato, 2) & " " & SimboloValuta

            DataGridView1.DataSource = dtPag
            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.Visible = (col.Name = "Data" Or col.Name = "Versato" Or col.Name = "nRicevuta")
            Next
            DataGridView1.Columns("Versato").DefaultCellStyle.Format = "C2"
            DataGridView1.Columns("nRicevuta").HeaderText = "N° ricevuta"

            Dim elemento As String = ""
            If idPr > 0 Then
                ' The promo table is cached in dtPublic and loaded only on the first need. Later
                ' lookups, here and in other forms, reuse it until something sets it back to
                ' Nothing.
                If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                Dim rp() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & idPr)
                ' An id that is not in the cache adds nothing. Each found item ends with a
                ' newline, so the appointment text comes out on its own last line.
                If rp.Length > 0 Then elemento = "Promozione: " & rp(0)("Nome") & vbNewLine
            End If
            If idTr > 0 Then
                If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                Dim rt() As DataRow = dtPublic._DtTrattPublic.Select("ID=" & idTr)
                If rt.Length > 0 Then elemento &= "Trattamento: " & rt(0)("Nome") & vbNewLine
            End If
            ' A linked appointment wins over idacqtr, so the "not booked" text appears only when
            ' idApp is 0.
            If idApp > 0 Then
                Dim app As New Appuntamento
                app.CaricaDati(idApp)
                elemento &= "Appuntamento del " & app.Data.ToShortDateString
            ElseIf idacqtr > 0 Then
                ' A sold session without an appointment has not been booked yet.
                elemento &= "Seduta non ancora prenotata"
            End If
            ElementoLabel.Text = elemento
        Catch ex As Exception
            ' Labels already written before a failure keep their values, and the form stays open.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
