' Product picker for the invoice and quote forms. On load and on every change of the search text,
' FormLoad filters the product table, which is loaded once, binds the matches to the grid, and
' Formatta sets up the columns. A double-click, or Enter in barcode mode, writes the chosen
' product into row Row of the open NuovaFattura or nuovoPreventivo grid and then closes the form.
' Callers must set Row, Cliente and Scontrino before the user picks, because the double-click
' handler reads them. Option Compare Text makes this file's VB string comparisons
' case-insensitive.
Option Compare Text
Public Class ScegliProdotto

    ''' <summary>
    ''' Row is the index of the target row in the invoice or quote grid that receives the product.
    ''' </summary>
    Friend Row, Col As Integer

    ''' <summary>
    ''' Products are written only when Cliente is True and Scontrino is False; otherwise a pick just
    ''' closes the form.
    ''' </summary>
    Friend Cliente, Scontrino As Boolean

    ''' <summary>
    ''' This is filled once when the form is created, so each keystroke filters these rows in memory
    ''' without querying again.
    ''' </summary>
    Private dt As DataTable = (New Prodotto).RestituisciDataSetDestinatiAVendita("").Tables(0)

    ''' <summary>
    ''' With empty text the pattern is "%", so every row with a description shows on first load.
    ''' </summary>
    Public Sub FormLoad() Handles MyBase.Load, TextBox1.TextChanged

        If ModuloAccesso.LockPremium.moduloPistola = False Then

            Dim Prodotto As New Prodotto()
            Prodotto.Centro = ModuloAccesso.CentroUtente
            ' Clearing the columns lets the grid rebuild them from the new table. Formatta then
            ' finds them by name and fails if any expected column is missing.
            DataGridView1.Columns.Clear()


            ' The trailing % makes this a prefix match, so typing "sha" keeps descriptions
            ' starting with "sha".
            Dim rows As DataRow() = dt.Select("Descrizione LIKE '" & EscapeLike(TextBox1.Text) & "%'")

            ' Clone copies only the schema, and the matches are imported into it. Because dt
            ' itself is never bound, later searches always start from the full set.
            Dim table As DataTable = dt.Clone

            For Each r In rows
                table.ImportRow(r)
            Next

            DataGridView1.DataSource = table

            Formatta()
        Else

                'CONTROLLO PISTOLA

                Dim Prodotto As New Prodotto()
                Prodotto.Centro = ModuloAccesso.CentroUtente
                DataGridView1.Columns.Clear()

            ' In barcode mode the whole text must also equal codbarre exactly, with quotes
            ' doubled. A scanned code can then hit its product even when no description starts
            ' with it.
            Dim rows As DataRow() = dt.Select("Descrizione LIKE '" & EscapeLike(TextBox1.Text) & "%' OR codbarre='" & TextBox1.Text.Replace("'", "''") & "'")

            Dim table As DataTable = dt.Clone

            For Each r In rows
                table.ImportRow(r)
            Next

            DataGridView1.DataSource = table
            Formatta()

            'FINE CONTROLLO PISTOLA
        End If

    End Sub
    ''' <summary>
    ''' Focus goes to the search box so typing or scanning starts there at once.
    ''' </summary>
    Public Sub formshwn() Handles MyBase.Shown
        TextBox1.Focus()
    End Sub

    Sub Formatta()
        With DataGridView1
            .Columns("ID").Visible = False
            .Columns("ID_Fornitore").Visible = False
            .Columns("Nome").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("Codice").Visible = False
            .Columns("UM").Visible = False
            .Columns("aliquota").Visible = False
            .Columns("codbarre").Visible = False
            .Columns("scontomax").Visible = False

            .Columns("Descrizione").DisplayIndex = 0

            ' A price of 12.5 shows as "12.50" followed by the currency symbol.
            .Columns("Prezzo").DefaultCellStyle.Format = "0.00" & ModuloImpostazioni.SimboloValuta
            .Columns("PrezzoVendita").DefaultCellStyle.Format = "0.00" & ModuloImpostazioni.SimboloValuta

            ' Quantità is moved to the last display position.
            .Columns("Quantità").DisplayIndex = DataGridView1.ColumnCount - 1
        End With

        SetLangDGV()

    End Sub

    Private Sub SetLangDGV()
        Dim ColPrezzoVendita As String = My.Resources.scegliprodotto_01
        Dim ColDescrizione As String = My.Resources.scegliprodotto_02
        Dim ColQuantità As String = My.Resources.scegliprodotto_03
        Dim ColMinimo As String = My.Resources.scegliprodotto_04
        Dim ColPromo As String = My.Resources.scegliprodotto_05

        With DataGridView1
            .Columns("PrezzoVendita").HeaderText = ColPrezzoVendita
            .Columns("Descrizione").HeaderText = ColDescrizione
            .Columns("Quantità").HeaderText = ColQuantità
            .Columns("Minimo").HeaderText = ColMinimo

        End With
    End Sub

    ''' <summary>
    ''' Fires on a real double-click and, with cell (0, 0), from TextBox1_KeyUp.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If IsNothing(e) Then Exit Sub
        ' Header clicks report row -1 and are ignored, as is an unset negative Row.
        If e.RowIndex < 0 Then Exit Sub
        If Row < 0 Then Exit Sub

        If Not VerificaFormAperto("NuovaFattura") And Not VerificaFormAperto("nuovoPreventivo") Then Exit Sub

        If Cliente = True And Scontrino = False Then

            If VerificaFormAperto("NuovaFattura") Then

                With NuovaFattura.DataGridView1

                    If .Item("Prezzo", Row).Value = Nothing And .Item("Descrizione", Row).Value = Nothing Then
                        .Rows.Add()
                    End If

                    .Item("Cod", Row).Value = DataGridView1.Item("Codice", e.RowIndex).Value

                    .Item("Descrizione", Row).Value = DataGridView1.Item("Descrizione", e.RowIndex).Value
                    .Item("UM", Row).Value = DataGridView1.Item("UM", e.RowIndex).Value
                    .Item("Prezzo", Row).Value = DataGridView1.Item("PrezzoVendita", e.RowIndex).Value
                    .Item("prezzoListino", Row).Value = DataGridView1.Item("PrezzoVendita", e.RowIndex).Value

                    ' Quantity is read as displayed text and coerced, so price 10 with quantity
                    ' "2" gives 20.
                    .Item("PrezzoTot", Row).Value = .Item("Prezzo", Row).Value * .Item("Quantità", Row).FormattedValue

                    .Item("Ivato", Row).Value = "di cui " & FormatNumber(CalcoliPercentuali.CalcolaIvaDaTotale(.Item("Prezzo", Row).Value, DataGridView1.Item("aliquota", e.RowIndex).Value), 2) & SimboloValuta & " di IVA al " & DataGridView1.Item("aliquota", e.RowIndex).Value & "%"
                    ' Stores the price less the VAT amount that CalcolaIvaDaTotale returns for the
                    ' product's rate.
                    .Item("totiva", Row).Value = .Item("Prezzo", Row).Value - CalcoliPercentuali.CalcolaIvaDaTotale(.Item("Prezzo", Row).Value, DataGridView1.Item("aliquota", e.RowIndex).Value)
                    .Item("percivacol", Row).Value = DataGridView1.Item("aliquota", e.RowIndex).Value

                    .Item("Prod", Row).Value = True
                    .Item("Promo", Row).Value = False
                    .Item("Trattamento", Row).Value = False

                    ' The appointment link stays only when idApp matches idDiPartenzaImmediata;
                    ' any other value is cleared.
                    If .Item("idApp", Row).FormattedValue <> NuovaFattura.idDiPartenzaImmediata.ToString Then
                        .Item("idAcq", Row).Value = ""
                        .Item("idApp", Row).Value = ""
                    End If

                    .Item("ID", Row).Value = DataGridView1.Item("ID", e.RowIndex).Value

                    ' A product value of 100 means the global maximum discount applies. For
                    ' example, 30 stays 30, while 100 becomes _scontomaxprodotti.
                    If DataGridView1.Item("scontomax", e.RowIndex).Value <> 100 Then
                        .Item("scontomax", Row).Value = DataGridView1.Item("scontomax", e.RowIndex).Value
                    Else
                        .Item("scontomax", Row).Value = ModuloImpostazioni._scontomaxprodotti
                    End If

                    .Item("assInc", Row).Value = True
                    .Item("assInc", Row).ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"

                End With

                ' Totals are recomputed only after the whole row is filled.
                NuovaFattura.AggiornaTotali(False)

                Dim sel, del As String
                sel = My.Resources.scegliprodotto_06
                del = My.Resources.scegliprodotto_07

                With CType(NuovaFattura.DataGridView1.Rows.Item(Row).Cells("SEL"), DataGridViewButtonCell)
                    .UseColumnTextForButtonValue = False
                    .Value = sel
                End With

                ' Filling the last row appends a blank one, so an empty row always waits for the
                ' next entry.
                If Row = NuovaFattura.DataGridView1.RowCount - 1 Then
                    NuovaFattura.DataGridView1.Rows.Add()
                End If

            ElseIf VerificaFormAperto("nuovoPreventivo") Then
                With nuovoPreventivo.DataGridView1
                    ' Quotes get the product's Nome, not its Descrizione, and PrezzoTot gets the
                    ' selling price without any quantity.
                    .Rows.Item(Row).Cells("Descrizione").Value = DataGridView1.Item("Nome", e.RowIndex).Value
                    .Item("PrezzoTot", Row).Value = DataGridView1.Item("PrezzoVendita", e.RowIndex).Value

                    .Item("Prod", Row).Value = True
                    .Item("Promo", Row).Value = False
                    .Item("Trattamento", Row).Value = False

                    Dim sel As String
                    sel = My.Resources.sceglipromo_18
                    With CType(.Rows.Item(Row).Cells("SEL"), DataGridViewButtonCell)
                        .UseColumnTextForButtonValue = False
                        .Value = sel
                    End With

                    nuovoPreventivo.AggiornaTotali(False)
                    If Row = nuovoPreventivo.DataGridView1.RowCount - 1 Then .Rows.Add()

                End With

            End If

        End If
        ' The form closes whether or not a row was written; only the guards above leave it open.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Cancel closes without touching either target grid.
    ''' </summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        ' A scanner that ends with Enter adds the product at once when the filter leaves exactly
        ' one grid row.
        If ModuloAccesso.LockPremium.moduloPistola Then
            If e.KeyData = Keys.Enter Then
                If DataGridView1.Rows.Count = 1 Then
                    DataGridView1_CellDoubleClick(sender, New DataGridViewCellEventArgs(0, 0))
                End If
            End If
        End If
    End Sub
End Class
