' Lets the user pick a promotion for the user's centre and copy it into a row of an open invoice
' or quote grid. loadf runs on form load and on each edit of TextBox1: it queries promotions that
' are always valid or valid today, keeps those whose name starts with the typed text, and binds
' them to the grid, which FormatDGV then arranges. A double-click copies the chosen promotion into
' row number row of the invoice grid, or else of the quote grid, then closes. The caller sets row,
' Scontrino and StopLoadingPromo before the form is shown.
Option Compare Text
Imports System.Data.SqlServerCe
Public Class ScegliPromo
    ''' <summary>
    ''' Index of the row in the calling form's grid that a double-click fills.
    ''' </summary>
    Friend row As Integer
    Friend col As Integer
    ''' <summary>
    ''' When True, a double-click only closes the form and copies nothing.
    ''' </summary>
    Friend Scontrino As Boolean
    ''' <summary>
    ''' Checked at the start of loadf, so setting it skips both the initial load and the reloads on
    ''' typing.
    ''' </summary>
    Friend StopLoadingPromo As Boolean = False

    Private Sub loadf() Handles Me.Load, TextBox1.TextChanged
        If StopLoadingPromo Then Exit Sub
        ' Columns are removed so they are regenerated from the new data source, which FormatDGV
        ' then addresses by name.
        Me.DataGridView1.Columns.Clear()
        Dim cls1 As New Promo
        cls1.Centro = ModuloAccesso.CentroUtente

        Dim dtw As New DataTable

        ' AND binds tighter than OR, so a row matches if it belongs to the centre, is not deleted,
        ' and is either always valid or valid today. DATEADD makes the whole last day of Validità2
        ' count. Prezzo includes VAT: 100 with IVA 22 becomes 122. Style 105 formats dates as
        ' dd-mm-yyyy.
        Dim cmdget As New SqlCeCommand("SELECT Promo.ID, Promo.Nome, Promo.Descrizione, Promo.Validità1, Promo.Validità2,(Promo.Prezzo + (Promo.Prezzo*Impostazioni.IVA/100)) AS Prezzo, Promo.Centro,Promo.DEL, Promo.SempreValida, CASE SempreValida WHEN 'True' THEN 'SI' ELSE 'NO' END AS Sempre, CASE SempreValida WHEN 'False' THEN 'Dal ' + CONVERT(NVARCHAR, Validità1, 105) + ' al ' + CONVERT(NVARCHAR,Validità2,105) ELSE '' END AS Inter, scontomax FROM Promo CROSS JOIN Impostazioni WHERE (Centro = @Centro) AND (DEL = 'False') AND (SempreValida = 'True') OR (Centro = @Centro) AND (DEL = 'False') AND (Validità1 <= GETDATE() AND GETDATE() < DATEADD(day, 1, Validità2)) ORDER BY Promo.Nome ", Conn)
        cmdget.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)

        dtw = cls1.VisualizzaPromoInDS(cmdget).Tables(0)

        ' The trailing % makes this a prefix match on Nome. The typed text goes through EscapeLike
        ' before being placed in the pattern.
        Dim filtro As DataRow() = dtw.Select("Nome LIKE '" + EscapeLike(TextBox1.Text) + "%'")
        ' Clone copies only the schema, so the grid is bound to a table holding just the matching
        ' rows.
        Dim filtrato As DataTable = dtw.Clone
        For Each row As DataRow In filtro
            filtrato.ImportRow(row)
        Next

        Me.DataGridView1.DataSource = filtrato

        FormatDGV()

    End Sub

    ''' <summary>
    ''' Sets the column order, hides the internal columns and shows Prezzo with two decimals and the
    ''' currency symbol. The columns must already exist, so it runs after binding.
    ''' </summary>
    Friend Sub FormatDGV()

        With Me.DataGridView1
            .Columns("Nome").DisplayIndex = 0
            .Columns("Sempre").DisplayIndex = 1
            .Columns("Inter").DisplayIndex = 2
            .Columns("Prezzo").DisplayIndex = 3
            .Columns("ID").Visible = False
            .Columns("Descrizione").Visible = False
            .Columns("Validità1").Visible = False
            .Columns("Validità2").Visible = False
            .Columns("Centro").Visible = False
            .Columns("SempreValida").Visible = False
            .Columns("DEL").Visible = False
            .Columns("Prezzo").DefaultCellStyle.Format = "0.00" + SimboloValuta

            .Columns("Sempre").FillWeight = 30
            .Columns("Prezzo").FillWeight = 50
            .Columns("scontomax").Visible = False

            setlangdgv()

        End With

        Me.DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' Column headers come from the resource strings.
    ''' </summary>
    Private Sub setlangdgv()

        Dim tit1 As String = My.Resources.sceglipromo_01
        Dim tit2 As String = My.Resources.sceglipromo_02
        Dim tit3 As String = My.Resources.sceglipromo_03
        Dim tit4 As String = My.Resources.sceglipromo_04

        With Me.DataGridView1
            .Columns("Inter").HeaderText = tit3
            .Columns("Sempre").HeaderText = tit2
            .Columns("Nome").HeaderText = tit1
            .Columns("Prezzo").HeaderText = tit4
        End With

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Clicks on the header row give a negative index and are ignored.
        If e.RowIndex < 0 Then Exit Sub

        If Not Scontrino Then

            If VerificaFormAperto("NuovaFattura") Then

                With NuovaFattura.DataGridView1

                    If .Item("Prezzo", row).Value = Nothing And .Item("Descrizione", row).Value = Nothing Then
                        .Rows.Add()
                    End If

                    .Item("Descrizione", row).Value = Me.DataGridView1.Item("Nome", e.RowIndex).Value
                    .Item("Prezzo", row).Value = Me.DataGridView1.Item("Prezzo", e.RowIndex).Value

                    .Item("prezzoListino", row).Value = Me.DataGridView1.Item("Prezzo", e.RowIndex).Value

                    ' Line total is price times the displayed quantity, so 122 with quantity 2
                    ' gives 244.
                    .Item("PrezzoTot", row).Value = .Item("Prezzo", row).Value * .Item("Quantità", row).FormattedValue

                    .Item("Trattamento", row).Value = False
                    .Item("Prod", row).Value = False
                    .Item("Promo", row).Value = True
                    .Item("ID", row).Value = Me.DataGridView1.Item("ID", e.RowIndex).Value
                    .Item("Ivato", row).Value = "di cui " & FormatNumber(CalcolaIvaDaTotale(.Item("Prezzo", row).Value, PercIVA), 2) & SimboloValuta & " di IVA al " & PercIVA & "%"
                    ' totiva is the price minus the VAT share that CalcolaIvaDaTotale returns for
                    ' PercIVA.
                    .Item("totiva", row).Value = .Item("Prezzo", row).Value - CalcolaIvaDaTotale(.Item("Prezzo", row).Value, PercIVA)
                    .Item("percivacol", row).Value = PercIVA

                    ' Under Option Compare Text this comparison ignores case. If the row is not
                    ' tied to idDiPartenzaImmediata, its appointment and purchase links are
                    ' cleared.
                    If .Item("idApp", row).FormattedValue <> NuovaFattura.idDiPartenzaImmediata.ToString Then
                        .Item("idAcq", row).Value = ""
                        .Item("idApp", row).Value = ""
                    End If

                    .Item("scontomax", row).Value = Me.DataGridView1.Item("scontomax", e.RowIndex).Value

                    .Item("assInc", row).Value = True
                    .Item("assInc", row).ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"

                End With

                ' Totals are recomputed once the row holds the new values.
                NuovaFattura.AggiornaTotali(False)

                Dim Selected As String = My.Resources.sceglipromo_05
                Dim Seleziona As String = My.Resources.sceglipromo_06

                Dim ButtonCell As DataGridViewButtonCell
                ButtonCell = NuovaFattura.DataGridView1.Rows(row).Cells("SEL")
                ButtonCell.UseColumnTextForButtonValue = False
                ButtonCell.Value = Selected

                ' Filling the last row appends a new empty one, so another item can be added.
                If row = NuovaFattura.DataGridView1.RowCount - 1 Then
                    NuovaFattura.DataGridView1.Rows.Add()
                End If


                If Not NuovaFattura.CheckBox1.Checked Then NuovaFattura.ClienteCombo_SelectedIndexChanged()

            ElseIf VerificaFormAperto("nuovoPreventivo") Then

                ' The quote row gets only the description, price and type flags. Here totals are
                ' updated before the extra row is appended.
                With nuovoPreventivo.DataGridView1

                    .Rows(row).Cells("Descrizione").Value = Me.DataGridView1.Item("Nome", e.RowIndex).Value
                    .Item("PrezzoTot", row).Value = Me.DataGridView1.Item("Prezzo", e.RowIndex).Value
                    .Item("Prod", row).Value = False
                    .Item("Promo", row).Value = True
                    .Item("Trattamento", row).Value = False

                    Dim Selected As String = My.Resources.sceglipromo_18

                    Dim ButtonCell As DataGridViewButtonCell
                    ButtonCell = .Rows(row).Cells("SEL")
                    ButtonCell.UseColumnTextForButtonValue = False
                    ButtonCell.Value = Selected

                    nuovoPreventivo.AggiornaTotali(False)

                    If row = .RowCount - 1 Then
                        .Rows.Add()
                    End If

                End With

            End If

        End If

        ' Reached in every case, whether or not anything was copied.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without touching either calling form.
    ''' </summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
