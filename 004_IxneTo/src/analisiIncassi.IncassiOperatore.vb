' Builds, for one operator, a per-payment breakdown of what was collected in the date range set on
' the form, and also confirms and starts the bulk settlement of open appointments.
' CreaDTIncassiOperatore walks the non-deleted payment rows and keeps those that have purchase
' lines for the operator. It splits each payment over those lines and fills three grids: one row
' per payment in DataGridView10, plus running counts and totals in DataGridView12 (per promo) and
' DataGridView11 (per category). The source tables are form-level caches loaded on first use and
' reused on later calls. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output rows follow the column order of makeDtAnalisiIncOpVuoto. The two summary grids only
    ''' grow if they already hold a row whose ID matches; otherwise the amount still reaches totCat
    ''' but no grid row changes.
    ''' </summary>
    Private Sub CreaDTIncassiOperatore(ByVal idOp As Integer)
        Dim dtIncOp As DataTable
        dtIncOp = makeDtAnalisiIncOpVuoto()
        ' Each cached table is loaded only when it is Nothing, so data changed after the first
        ' call is not reloaded here.
        If IsNothing(_DtAcqPublic) Then
            _DtAcqPublic = New Acq().ReturnDTTot("")
        End If

        For Each dr As DataRow In _DtAcqPublic.Select("DEL='False'")  'determino gli incassi effettuati da operatore in data camb.se hanno q acquisti vuol dire che è incasso prodotto

            ' Only the date part is compared, so both range ends are included whatever the time of
            ' day.
            If CDate(dr("Data")).Date < DateTimePicker1.Value.Date Or CDate(dr("Data")).Date > DateTimePicker2.Value.Date Then
                Continue For
            End If
            Dim idInc As String = dr("ID")
            ' When idAcq is filled, the paid total is looked up under that ID instead of the
            ' payment's own ID.
            If dr("idAcq") <> "" Then       'caso min-bonus/pacchetto e vers acconto
                idInc = dr("idAcq")
            End If

            If IsNothing(_DtAcquistiPublic) Then
                _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
            End If

            ' The operator ID is compared as text inside the filter string.
            Dim dra() As DataRow = _DtAcquistiPublic.Select("ID_Acq='" & dr("ID") & "' AND idOp='" & idOp & "'") 'verifichiamo se ci sono acquisti con quello ID Acq e dell'operatore

            Dim totIncOp As Decimal = dr("Versato")
            ' Payments with no purchase line for this operator are skipped; otherwise the Versato
            ' value above is replaced by returnTotaleVersato.
            If dra.Length = 0 Then Continue For
            totIncOp = returnTotaleVersato(idInc)

            If IsNothing(_dtClientiPublic) Then
                _dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
            End If

            Dim dr2() As DataRow = _dtClientiPublic.Select("ID='" & dr("ID_Cliente") & "'")
            Dim nomeCli As String = ""
            If dr2.Length > 0 Then
                nomeCli = dr2(0)("Cognome") & " " & dr2(0)("Nome")
            End If
            Dim seTrue As Boolean = False
            ' seTrue means the payment covers the full gross total. Example: Totale 100, IVA 22
            ' and valueAmicizia 0 give 122.00, so a paid total of 122 sets seTrue.
            If Math.Round(dr("Totale") * (1 + (dr("IVA") / 100)), 2) + dr("valueAmicizia") = CDec(totIncOp) Then
                seTrue = True           'caso base - incasso e basta
            End If

            Dim contenuto As String = ""

            Dim totCat As Decimal = 0                   'totale incasso categoria oggetto

            Dim col As New Collection

            For Each dr1 As DataRow In dra    'sono gli "AC1"
                If dr1("ID_Promo") > 0 Then 'se è promo
                    ' The key includes the payment ID, so the same promo in two different payments
                    ' is counted once per payment.
                    Dim str As String = dr("ID") & "-" & dr1("ID_Promo") & "-" & dr1("idAcquisto")    'mi tengo solo una istanza di promo xché le righe promo possono essere più di una
                    If StampaAppuntamenti.IsInCollection(col, str) = False Then
                        col.Add(str)
                    Else
                        Continue For    'questo perché il 1° acq è sempre il pacchetto promo e gli altri sono tutti promoprodotti
                    End If
                End If

                ' prIva is the line's gross price and prTot the payment's gross total; together
                ' they are the ratio used to split a partial payment.
                Dim prIva As Decimal = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 2)
                Dim prTot As Decimal = Math.Round(dr("Totale") * (1 + (dr("IVA") / 100)), 2)

                If dr1("ID_Promo") > 0 Then
                    If IsNothing(_DtPromoPublic) Then
                        _DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                    End If
                    Dim drp() As DataRow = _DtPromoPublic.Select("ID='" & dr1("ID_Promo") & "'")
                    If drp.Length > 0 Then
                        Dim totc As Decimal = 0
                        If seTrue = False Then
                            If prTot <> 0 Then totc = totIncOp * prIva / prTot
                        Else
                            ' For a full payment the line keeps its own gross price, rounded to 3
                            ' decimals here; totCat is rounded to 2 only when the output row is
                            ' written.
                            totc = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 3)
                        End If
                        totCat += totc

                        Dim przBase As Decimal = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 2)
                        ' The text shows the listed gross price, not the share in totc, so it can
                        ' differ from totOp on partial payments.
                        contenuto &= drp(0)("Nome") & " - €" & FormatNumber(przBase, 2) & vbCrLf
                        ' The promo grid row gets one more sale and the line's share of the money.
                        For Each r As DataGridViewRow In DataGridView12.Rows   'riga di totale promo
                            If r.Cells("ID").Value = dr1("ID_Promo") Then
                                r.Cells("n").Value += 1
                                r.Cells("Totale").Value += totc
                                Exit For
                            End If
                        Next

                        Dim promo As New Promo
                        Dim dtProd As DataTable = promo.ProdottiCollegati(dr1("ID_Promo"))
                        Dim qtam As Integer = 0
                        For Each drp1 As DataRow In dtProd.Rows
                            qtam += drp1("Qta")
                        Next

                        ' Each treatment inside the promo adds its quantity to its category count,
                        ' but no money, since the amount was already booked on the promo row. If
                        ' the treatment is not found, idcat stays 0 and a category row with ID 0
                        ' would be hit.
                        For Each drp1 As DataRow In dtProd.Rows
                            If contaCheckBox.Checked = False Then Exit For '19/01/2023 mi conta i pacchetti o oggetti stessa quantità solo per tratt, non per prod
                            If drp1("Prodotto") = False Then
                                Dim idcat As Integer = 0
                                If IsNothing(_DtTrattPublic) Then
                                    _DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                                End If
                                Dim dr4() As DataRow = _DtTrattPublic.Select("ID='" & drp1("ID_Oggetto") & "'")
                                If dr4.Length > 0 Then
                                    idcat = dr4(0)("Categoria")
                                End If
                                For Each r As DataGridViewRow In DataGridView11.Rows
                                    If r.Cells("ID").Value = idcat Then
                                        r.Cells("n").Value += drp1("Qta")
                                        Exit For
                                    End If
                                Next
                            End If
                        Next

                    End If
                Else
                    If dr1("Prodotto") = False Then     'se non è promo
                        If IsNothing(_DtTrattPublic) Then
                            _DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                        End If
                        ' BLOG holds dash-separated IDs. Every ID found adds the whole totc and
                        ' one count, so "3-7" with both found books the line twice.
                        Dim blogId() As String = dr1("BLOG").ToString.Split("-")
                        For Each s As String In blogId
                            Dim drTratt() As DataRow = _DtTrattPublic.Select("ID='" & s & "'")
                            If drTratt.Length > 0 Then
                                Dim totc As Decimal = 0
                                If seTrue = False Then
                                    If prTot <> 0 Then totc = totIncOp * prIva / prTot
                                Else
                                    totc = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 3)
                                End If
                                totCat += totc

                                Dim prz As Decimal = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 2)
                                contenuto &= drTratt(0)("Nome") & " - €" & FormatNumber(prz, 2) & vbCrLf
                                For Each r As DataGridViewRow In DataGridView11.Rows
                                    If r.Cells("ID").Value = drTratt(0)("Categoria") Then
                                        r.Cells("n").Value += 1
                                        r.Cells("Totale").Value += totc
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    Else          'è un prodotto
                        ' Products are only added to totCat and the content text; no summary grid
                        ' is updated for them.
                        If IsNothing(_DtProdPublic) Then
                            _DtProdPublic = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetAll().Tables(0)
                        End If
                        Dim blogId() As String = dr1("BLOG").ToString.Split("-")
                        For Each s As String In blogId
                            Dim drProd() As DataRow = _DtProdPublic.Select("ID='" & s & "'")
                            If drProd.Length > 0 Then
                                Dim totc As Decimal = 0
                                If seTrue = False Then
                                    If prTot <> 0 Then totc = totIncOp * prIva / prTot
                                Else
                                    totc = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 3)
                                End If
                                totCat += totc

                                Dim prz As Decimal = Math.Round(dr1("Prezzo") * (1 + (dr1("PercIva") / 100)), 2)
                                contenuto &= drProd(0)("Descrizione") & " - €" & FormatNumber(prz, 2) & vbCrLf
                            End If
                        Next
                    End If
                End If
            Next


            ' totCat is rounded to 2 decimals only here, after all line shares have been summed.
            dtIncOp.Rows.Add(dr("ID"), dr("Data"), nomeCli, dr("ID_Cliente"), totIncOp, Math.Round(totCat, 2), contenuto)

        Next

        ' Binding must come first, because formatDGV10 addresses the columns created from the
        ' DataTable.
        DataGridView10.DataSource = dtIncOp

        formatDGV10()

    End Sub

    Private Sub DataGridView10_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView10.SelectionChanged

    End Sub

    ''' <summary>
    ''' The column names here are the ones formatDGV10 refers to, so renaming one requires changing
    ''' both methods.
    ''' </summary>
    Private Function makeDtAnalisiIncOpVuoto() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("data", GetType(Date))
        dt.Columns.Add("cliente", GetType(String))
        dt.Columns.Add("idcliente", GetType(Integer))
        dt.Columns.Add("versato", GetType(Decimal))
        dt.Columns.Add("totOp", GetType(Decimal))
        dt.Columns.Add("contenuto", GetType(String))

        Return dt
    End Function

    ''' <summary>
    ''' FillWeight values are relative widths. "C2" and "d" format as currency and short date in the
    ''' current culture.
    ''' </summary>
    Private Sub formatDGV10()
        With DataGridView10
            .Columns("idcliente").Visible = False
            .Columns("versato").FillWeight = 30
            .Columns("totOp").FillWeight = 30
            .Columns("cliente").FillWeight = 50
            .Columns("data").FillWeight = 30
            .Columns("id").FillWeight = 20
            .Columns("versato").DefaultCellStyle.Format = "C2"
            .Columns("totOp").DefaultCellStyle.Format = "C2"
            .Columns("data").DefaultCellStyle.Format = "d"

            .Columns("id").HeaderText = "ID Inc."
            .Columns("totOp").HeaderText = "Tot. inc. operatore"
            .Columns("versato").HeaderText = "Totale (versato)"
            .Columns("data").HeaderText = "Data"
            .Columns("contenuto").HeaderText = "Contenuto"
        End With
    End Sub

    Private Sub assAppLiberiButton_Click(sender As Object, e As EventArgs) Handles assAppLiberiButton.Click
        ' The bulk association runs only when the user answers Yes.
        Dim esc = MsgBox("Questa funzione consente di procedere all'incasso di tutti gli appuntamenti aperti e non incassati fino alla data precedente a quella odierna. " & vbCrLf & "Es. se oggi è venerdì, verranno incassati al prezzo di listino tutti gli appuntamenti effettuati fino a giovedì." & vbCrLf & "Per procedere comunque premi Si, altrimenti premi No.", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If esc <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' The wait cursor stays on for the whole call and is reset to the default afterwards.
        Cursor = Cursors.WaitCursor
        LavorazioneZalvazo_AssociaAppLiberi.AssociaAppuntamentiLiberi()

        Cursor = Cursors.Default
    End Sub

End Class
