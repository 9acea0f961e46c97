' Computes the running total of the checked treatment rows (DataGridView1) and product rows
' (DataGridView3). It shows that total split into euros and cents alongside a text summary, and it
' also deducts sold products from warehouse stock. updateTotalInGrid refreshes each treatment
' row's Costo, then reads the total from returnTotaleNuovoIncasso, so those costs are current
' before they are summed; it ends by calling WriteRiepilogo. OperazioneMagazzino builds the
' deduction list with ProdottiDaScalare, checks it with ControllaDisponibilitàMagazzino, and then
' writes new quantities and stock movements. In both the total and the deduction list, each promo
' is taken once, tracked through a collection of promo IDs already met.
Option Compare Text

Partial Public Class add_arr_dir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the summary from scratch on each call, one line per checked row, treatments first
    ''' and then products; Costo is printed as stored in the grid, with two decimals.
    ''' </summary>
    Public Sub WriteRiepilogo()
        riepilogoTextBox.Text = ""
        For Each rigap As DataGridViewRow In DataGridView1.Rows
            If rigap.Cells("Check").Value = False Then Continue For
            riepilogoTextBox.Text &= rigap.Cells("qta").Value & " x " & rigap.Cells("Trattamento").Value & " - €" & FormatNumber(rigap.Cells("Costo").Value, 2) & vbCrLf
        Next
        For Each rigap As DataGridViewRow In DataGridView3.Rows
            If rigap.Cells("Check").Value = False Then Continue For
            riepilogoTextBox.Text &= rigap.Cells("qta").Value & " x " & rigap.Cells("Prodotto").Value & " - €" & FormatNumber(rigap.Cells("Costo").Value, 2) & vbCrLf
        Next
    End Sub

    Public Function returnTotaleNuovoIncasso() As Decimal
        ' Shared by both loops, so a promo ID first met in DataGridView1 also suppresses its rows
        ' in DataGridView3.
        Dim IDPromoRegistrate As New Collection
        Dim totaleincasso As Decimal = 0
        For Each riga As DataGridViewRow In DataGridView1.Rows
            Dim Check As Boolean = riga.Cells("Check").Value
            If Check = True Then
                If riga.Cells("idpromo").Value > 0 Then
                    ' Only the first checked row of a promo adds to the total; later rows with the
                    ' same idpromo are skipped before any cost is read.
                    If StampaAppuntamenti.IsInCollection(IDPromoRegistrate, riga.Cells("idpromo").Value) Then
                        Continue For
                    End If
                End If
                ' A missing, non-numeric or empty Qta is written back into the grid as 1 so the
                ' products below can be computed; when the value is Nothing, OrElse stops before
                ' ToString is reached.
                If Not ((Not IsNothing(riga.Cells("Qta").Value)) AndAlso IsNumeric(riga.Cells("Qta").Value)) OrElse riga.Cells("Qta").Value.ToString = "" Then
                    riga.Cells("Qta").Value = 1
                End If
                ' With a numeric Sconto, CalcolaSconto is applied to Prezzo times Qta and the
                ' result is rounded to cents; otherwise the stored Costo is multiplied, e.g. Costo
                ' 12.50 with Qta 3 adds 37.50.
                If Not IsNothing(riga.Cells("Sconto").Value) Then
                    If IsNumeric(riga.Cells("Sconto").Value) Then
                        Dim Costo As Decimal = riga.Cells("Prezzo").Value * riga.Cells("Qta").Value
                        totaleincasso += Math.Round(CalcoliPercentuali.CalcolaSconto(Costo, riga.Cells("Sconto").Value), 2)
                    Else
                        Dim Costo As Decimal = riga.Cells("Costo").Value * riga.Cells("Qta").Value
                        totaleincasso += Costo
                    End If
                Else
                    Dim Costo As Decimal = riga.Cells("Costo").Value * riga.Cells("Qta").Value
                    totaleincasso += Costo
                End If
                ' Registered only after the cost is added, so the first row of the promo itself
                ' still counts once.
                If riga.Cells("idpromo").Value > 0 Then
                    IDPromoRegistrate.Add(riga.Cells("idpromo").Value)
                End If
            End If
        Next
        ' Same rules as the treatment loop, with the promo collection already holding IDs met
        ' there.
        For Each riga As DataGridViewRow In DataGridView3.Rows
            Dim Check As Boolean = riga.Cells("Check").Value
            If Check = True Then
                If riga.Cells("idpromo").Value > 0 Then
                    If StampaAppuntamenti.IsInCollection(IDPromoRegistrate, riga.Cells("idpromo").Value) Then
                        Continue For
                    End If
                End If
                If Not ((Not IsNothing(riga.Cells("Qta").Value)) AndAlso IsNumeric(riga.Cells("Qta").Value)) OrElse riga.Cells("Qta").Value.ToString = "" Then
                    riga.Cells("Qta").Value = 1
                End If
                If Not IsNothing(riga.Cells("Sconto").Value) Then
                    If IsNumeric(riga.Cells("Sconto").Value) Then
                        Dim Costo As Decimal = riga.Cells("Prezzo").Value * riga.Cells("Qta").Value
                        totaleincasso += Math.Round(CalcoliPercentuali.CalcolaSconto(Costo, riga.Cells("Sconto").Value), 2)
                    Else
                        Dim Costo As Decimal = riga.Cells("Costo").Value * riga.Cells("Qta").Value
                        totaleincasso += Costo
                    End If
                Else
                    Dim Costo As Decimal = riga.Cells("Costo").Value * riga.Cells("Qta").Value
                    totaleincasso += Costo
                End If
                If riga.Cells("idpromo").Value > 0 Then
                    IDPromoRegistrate.Add(riga.Cells("idpromo").Value)
                End If
            End If
        Next
        Return totaleincasso

    End Function

    Private Sub SaldatoRadio_CheckedChanged(sender As Object, e As EventArgs) Handles SaldatoRadio.CheckedChanged
        ' Paid in full leaves no deposit to enter, so the deposit field and its label stay
        ' disabled while this radio is checked.
        AccontoText.Enabled = Not SaldatoRadio.Checked
        EuroLabel.Enabled = Not SaldatoRadio.Checked
    End Sub

    ''' <summary>
    ''' Does nothing unless automatic stock loading and unloading is enabled in the settings; if
    ''' stock is short and the user declines, no quantity or movement is written.
    ''' </summary>
    Private Sub OperazioneMagazzino()
        Dim operazioneEseguita As Boolean = False
        Dim dataProdottiDaScalare As DataTable = ProdottiDaScalare()
        If ModuloImpostazioni.CarScarAutomatico = True Then
            If ControllaDisponibilitàMagazzino(dataProdottiDaScalare) = False Then
                Dim rispostaUtente = MsgBox("ATTENZIONE: non tutti i prodotti sono presenti nella quantità richiesta, continuare comunque con l'operazione di aggiornamento magazzino?" & vbCrLf &
                              "La giacenza di magazzino sarà impostata a 0 per non presentare valori negativi.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If rispostaUtente <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            operazioneEseguita = True
            Me.Cursor = Cursors.WaitCursor
            Dim prodotto As New IxneTo.Prodotto
            ' One Prodotto instance is reused and reloaded by CaricaDati for each row; new stock
            ' is floored at 0, e.g. stock 3 with qta 5 becomes 0.
            For Each rigadaScalare As DataRow In dataProdottiDaScalare.Rows
                prodotto.CaricaDati(rigadaScalare("idProd"))
                Dim quantitàDaScalare As Decimal
                quantitàDaScalare = prodotto.Quantità - rigadaScalare("qta")
                If quantitàDaScalare < 0 Then
                    quantitàDaScalare = 0
                End If
                prodotto.AggiornaQuantità(CInt(rigadaScalare("idProd")), quantitàDaScalare, False, False)
                ' The movement is dated today and records the requested qta, so in the example
                ' above it records 5 even though stock only fell by 3.
                Dim mov As New MovimentoMagazzino(Today, False, My.Resources.nuovafattura_20, rigadaScalare("qta"), prodotto, 0)
                mov.AddToDB()
            Next
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Returns False at the first product whose stock cannot cover the required quantity, resetting
    ''' the cursor only on that path; on success OperazioneMagazzino resets it after its loop.
    ''' </summary>
    Private Function ControllaDisponibilitàMagazzino(dtreference As DataTable) As Boolean
        Dim coerenzaMagazzino As Boolean = True
        Me.Cursor = Cursors.WaitCursor
        Dim prodotto As New IxneTo.Prodotto
        For Each rigadaScalare As DataRow In dtreference.Rows
            prodotto.CaricaDati(rigadaScalare("idProd"))
            Dim quantitàrichiesta As Integer = rigadaScalare("qta")
            'in questa sezione controllo se nella riga del datatable è presente una promo, se il prodotto è presente più volte tra prodotti singoli e in una o più promo sommo le quantità ad ogni rimando per il singolo controllo
            For Each rigaaggiuntiva As DataRow In dtreference.Rows
                ' Example: product 7 as a single row with qta 2 (idPromo 0) and inside promo 4
                ' with qta 1 is checked against a requirement of 3; rows sharing both idProd and
                ' idPromo are not summed together, so two single rows of one product are each
                ' checked alone.
                If rigaaggiuntiva("idProd") = rigadaScalare("idProd") Then
                    If rigaaggiuntiva("idPromo") <> rigadaScalare("idPromo") Then
                        quantitàrichiesta += rigaaggiuntiva("qta")
                    End If
                End If
            Next
            Dim quantitàDopoScalare As Decimal
            quantitàDopoScalare = prodotto.Quantità - quantitàrichiesta
            If quantitàDopoScalare < 0 Then
                Me.Cursor = Cursors.Default
                coerenzaMagazzino = False
                Return coerenzaMagazzino
            End If
        Next
        Return coerenzaMagazzino
    End Function
    ''' <summary>
    ''' Each output row holds a product ID, a promo ID and a quantity to deduct; a promo is expanded
    ''' once across both grids into its linked items flagged Prodotto, using the promo's own Qta
    ''' rather than the grid's.
    ''' </summary>
    Public Function ProdottiDaScalare() As DataTable
        Dim IDPromoRegistrate As New Collection
        Dim dtprodotti As New DataTable
        dtprodotti.Columns.Add("idProd", GetType(Integer))
        dtprodotti.Columns.Add("idPromo", GetType(Integer))
        dtprodotti.Columns.Add("qta", GetType(Integer))
        For Each riga As DataGridViewRow In DataGridView3.Rows
            If riga.Cells("Check").Value Then
                If riga.Cells("idpromo").Value > 0 Then
                    If StampaAppuntamenti.IsInCollection(IDPromoRegistrate, riga.Cells("idpromo").Value) = False Then
                        IDPromoRegistrate.Add(riga.Cells("idpromo").Value)
                        Dim promo As New IxneTo.Promo
                        Dim dsPromo As DataTable = promo.ProdottiCollegati(riga.Cells("idpromo").Value)
                        For Each riggapromo As DataRow In dsPromo.Rows
                            If riggapromo("Prodotto") Then
                                dtprodotti.Rows.Add(riggapromo("ID_Oggetto"), riggapromo("ID_Promo"), riggapromo("Qta"))
                            End If
                        Next
                    End If
                Else
                    ' A product outside any promo is added with its grid ID, its idpromo value and
                    ' its grid qta.
                    dtprodotti.Rows.Add(riga.Cells("ID").Value, riga.Cells("idpromo").Value, riga.Cells("qta").Value)
                End If
            End If
        Next
        For Each riga As DataGridViewRow In DataGridView1.Rows
            ' From the treatment grid only checked promo rows contribute, and only their product
            ' items, so treatments themselves never reach stock.
            If riga.Cells("Check").Value AndAlso riga.Cells("idpromo").Value > 0 Then
                If StampaAppuntamenti.IsInCollection(IDPromoRegistrate, riga.Cells("idpromo").Value) = False Then
                    IDPromoRegistrate.Add(riga.Cells("idpromo").Value)
                    Dim promo As New IxneTo.Promo
                    Dim dsPromo As DataTable = promo.ProdottiCollegati(riga.Cells("idpromo").Value)
                    For Each riggapromo As DataRow In dsPromo.Rows
                        If riggapromo("Prodotto") Then
                            dtprodotti.Rows.Add(riggapromo("ID_Oggetto"), riggapromo("ID_Promo"), riggapromo("Qta"))
                        End If
                    Next
                End If
            End If
        Next
        Return dtprodotti
    End Function

    ''' <summary>
    ''' Updates the per-unit Costo of treatment rows only; product rows keep the Costo already in
    ''' the grid.
    ''' </summary>
    Friend Sub updateTotalInGrid()
        For Each riga As DataGridViewRow In DataGridView1.Rows
            Dim Check As Boolean = riga.Cells("Check").Value
            If Check = True Then
                If Not IsNothing(riga.Cells("Sconto").Value) Then
                    If IsNumeric(riga.Cells("Sconto").Value) Then
                        riga.Cells("costo").Value = Math.Round(CalcoliPercentuali.CalcolaSconto(riga.Cells("Prezzo").Value, riga.Cells("Sconto").Value), 2)
                    Else
                        riga.Cells("costo").Value = riga.Cells("Prezzo").Value
                    End If
                Else
                    ' Without a Sconto, a numeric Costo is kept as it is and is filled from Prezzo
                    ' only when empty or non-numeric.
                    If IsNothing(riga.Cells("costo").Value) OrElse IsNumeric(riga.Cells("costo").Value) = False Then
                        riga.Cells("costo").Value = riga.Cells("Prezzo").Value
                    End If
                End If
            Else
                ' Clearing Costo on unchecked rows keeps them blank in the grid.
                riga.Cells("costo").Value = Nothing
            End If
        Next
        importoPrenotazione = 0
        Dim potlesso As Decimal = returnTotaleNuovoIncasso()

        ' The total is split for display, e.g. 45.78 gives 45 in TotaleText and 78 in EuroText.
        TotaleText.Text = Int(potlesso)
        EuroText.Text = Int((potlesso - Int(potlesso)) * 100)
        ' GroupBox3 follows the result of almenoUnElementoCheckato each time the totals are
        ' refreshed.
        GroupBox3.Enabled = almenoUnElementoCheckato()
        WriteRiepilogo()
    End Sub

End Class
