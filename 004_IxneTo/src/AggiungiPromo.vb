' Builds a promotion from a name, description, date range, gross price and the RadioButton1 flag,
' then links it to the products and treatments checked in two grids, each with a quantity. On load
' both grids are filled for CentroUtente and given an added check column and quantity column. On
' confirm the handler checks the selection, the price and the quantities, saves the promo without
' VAT, and links every checked row to the promo just added. It then refreshes an open
' VisualizzaPromo, clears _DtPromoPublic and closes. Option Compare Text makes the string
' comparisons here ignore case.
Option Compare Text

Public Class AggiungiPromo
#Region "Variabili"
    Dim war1 As String = My.Resources.addpromo_01
    Dim war2 As String = My.Resources.addpromo_02
    Dim war3 As String = My.Resources.addpromo_03
#End Region
    Private Sub SetStringLang() Handles Me.Load
    End Sub
    Private Sub AggiungiButton_Click(sender As Object, e As EventArgs) Handles InserisciButton.Click
        ' At least one checked row with a numeric quantity is needed in either grid; IsSpuntato
        ' also selects the qta cell of checked rows that fail.
        If IsSpuntato(DataGridView2) = False And IsSpuntato(DataGridView1) = False Then
            MsgBox(war1, 48)
            Exit Sub
        End If

        ' A zero price is accepted only if the user answers Yes to the Yes/No question box (style
        ' 36); the warnings use style 48, an exclamation icon.
        If NumericUpDown1.Value = 0 Then
            Dim res As Object
            res = MsgBox(My.Resources.addpromo_04, 36)
            If res <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' Or evaluates both calls, so each grid is scanned and moves its current cell to its own
        ' last non-numeric quantity.
        If ControllaNumericitàQuantità(DataGridView1) = False Or ControllaNumericitàQuantità(DataGridView2) = False Then
            MsgBox(war3, 48)
            Exit Sub
        End If

        Dim Pr As Promo
        ' The stored price is the entered total minus the VAT that CalcolaIvaDaTotale extracts at
        ' PercIVA, rounded to 3 decimals, while Netto1Label shows the same figure at 2.
        Pr = New Promo(NomeText.Text, DescrizioneText.Text, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date, Math.Round(NumericUpDown1.Value - (CalcolaIvaDaTotale(NumericUpDown1.Value, PercIVA)), 3), RadioButton1.Checked, CentroUtente, 0)

        ' Links are written only when Controllo returns True; otherwise the form stays open with
        ' no message.
        If Pr.Controllo Then
            Pr.AggiungiPromo()

            For Each [single] As DataGridViewRow In DataGridView1.Rows
                If [single].Cells("Check").Value = True Then
                    Dim QT As String = [single].Cells("qta").Value
                    ' A checked product with a non-numeric quantity is linked with quantity 1.
                    If IsNumeric(QT) = False Then
                        QT = 1
                    End If

                    ' RecuparaIdentity("Promo") is read after AggiungiPromo for each row, so links
                    ' go to the newest Promo identity; True marks a product link.
                    CreaLegamePromo(RecuparaIdentity("Promo"), [single].Cells("ID").Value, True, QT)
                End If
            Next

            For Each [single] As DataGridViewRow In DataGridView2.Rows
                If [single].Cells("Check").Value = True Then
                    Dim QT As String = [single].Cells("qta").Value
                    If IsNumeric(QT) = False Then
                        QT = 1
                    End If
                    ' False marks a treatment link.
                    CreaLegamePromo(RecuparaIdentity("Promo"), [single].Cells("ID").Value, False, QT)
                End If
            Next


            If VerificaFormAperto("VisualizzaPromo") Then
                VisualizzaPromo.Cerca()
            End If

            _DtPromoPublic = Nothing

            Me.Close()
        End If
    End Sub
    Private Sub AggiungiPromo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label7.Text = SimboloValuta

        Dim Pr As New Prodotto
        Pr.Centro = CentroUtente

        ' Only the first table of the product DataSet is shown.
        DataGridView1.DataSource = Pr.RestituisciDataSet.Tables(0)

        Dim Tr As New Trattamento
        Tr.Centro = CentroUtente

        DataGridView2.DataSource = Tr.RestituisciDataTableTrattamenti

        FormattaDGV()
    End Sub
    ''' <summary>
    ''' This runs after both DataSource assignments, because it looks up the bound columns by name.
    ''' The added Check and qta columns come last in the collection but show first through
    ''' DisplayIndex 0 and 1.
    ''' </summary>
    Sub FormattaDGV()
        Dim machera1 As String = My.Resources.addpromo_05
        Dim machera2 As String = My.Resources.addpromo_06
        Dim machera3 As String = My.Resources.addpromo_07

        With DataGridView1
            Dim CheckColonna As New DataGridViewCheckBoxColumn With {.Name = "Check", .FillWeight = 25, .DisplayIndex = 0, .HeaderText = "", .ReadOnly = False}
            Dim QTAcolonna As New DataGridViewTextBoxColumn With {.Name = "qta", .FillWeight = 35, .DisplayIndex = 1, .HeaderText = machera1, .ReadOnly = False}
            .Columns("Descrizione").ReadOnly = True
            .Columns("Descrizione").HeaderText = machera3
            .Columns("Nome").Visible = False
            .Columns("Codice").Visible = False
            .Columns("ID").Visible = False
            .Columns("ID_Fornitore").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("Quantità").Visible = False
            .Columns("UM").Visible = False
            .Columns("PrezzoVendita").Visible = False

            .Columns.Add(CheckColonna)
            .Columns.Add(QTAcolonna)
        End With

        With DataGridView2
            Dim CheckColonna As New DataGridViewCheckBoxColumn With {.Name = "Check", .FillWeight = 25, .DisplayIndex = 0, .HeaderText = ""}
            Dim QTAcolonna As New DataGridViewTextBoxColumn With {.Name = "qta", .FillWeight = 35, .DisplayIndex = 1, .HeaderText = machera1, .ReadOnly = False}
            .Columns("Nome").ReadOnly = True
            .Columns("Nome").HeaderText = machera2
            .Columns("Categoria").Visible = False
            .Columns("Super").Visible = False
            .Columns("scontomax").Visible = False
            .Columns("ID").Visible = False
            .Columns("Durata").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns("ItemPrenotabili").Visible = False
            .Columns("Centro").Visible = False
            .Columns("ORDINE").Visible = False
            .Columns("CatID").Visible = False

            .Columns.Add(CheckColonna)
            .Columns.Add(QTAcolonna)
        End With
    End Sub

    ''' <summary>
    ''' The scan stops at the first checked row whose qta is non-blank and numeric. Checked rows
    ''' before that one get their qta cell selected.
    ''' </summary>
    Friend Function IsSpuntato(DGV As DataGridView) As Boolean
        Dim res As Boolean = False

        For Each RIGA As DataGridViewRow In DGV.Rows
            If RIGA.Cells("Check").Value = True Then
                If RIGA.Cells("qta").FormattedValue <> "" And IsNumeric(RIGA.Cells("qta").FormattedValue) Then
                    res = True
                    Exit For
                Else
                    RIGA.Cells("qta").Selected = True
                End If
            End If
        Next
        Return res
    End Function

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' No early exit here, so a checked row with a blank or non-numeric qta makes the result False.
    ''' The grid's current cell ends on the last such cell.
    ''' </summary>
    Friend Function ControllaNumericitàQuantità(dgv As DataGridView) As Boolean
        Dim res As Boolean = True


        For Each RIGA As DataGridViewRow In dgv.Rows
            If RIGA.Cells("Check").Value = True Then
                If IsNumeric(RIGA.Cells("qta").FormattedValue) = False Then
                    res = False
                    dgv.CurrentCell = RIGA.Cells("qta")
                End If
            End If
        Next

        Return res
    End Function


    ''' <summary>
    ''' When RadioButton1 is checked, both dates are locked and set to today, so the promo goes out
    ''' with today's date as start and end.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        DateTimePicker1.Enabled = Not RadioButton1.Checked
        DateTimePicker2.Enabled = Not RadioButton1.Checked

        If RadioButton1.Checked Then
            DateTimePicker1.Value = Today
            DateTimePicker2.Value = Today
        End If

    End Sub

    ''' <summary>
    ''' This is a live preview of the VAT part and net part of the entered gross amount, each shown
    ''' to 2 decimals with the currency symbol.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        Dim iva As Decimal
        iva = CalcolaIvaDaTotale(NumericUpDown1.Value, PercIVA)
        IVA1Label.Text = FormatNumber(iva, 2) & " " & SimboloValuta
        Netto1Label.Text = FormatNumber(NumericUpDown1.Value - iva, 2) & " " & SimboloValuta
    End Sub
End Class
