' Option Compare Text makes every string comparison in this file case-insensitive, including the
' Pagamento and idPromo checks below. Clicking a customer row or changing one of the filter combos
' rebuilds the sales grid DataGridView1 for the loaded customer. When no customer is selected, the
' grid is built from a copy of dtAll instead. The customer comes from the shared
' dtPublic._dtClientiPublic cache, and the result is kept in _ClienteCaricato. VisualizzaVendite
' then reads the purchases, folds payment rows into their head purchase and attaches appointment
' data. It hides extra rows covered by a promo's quantities, applies the radio, combo and unpaid
' filters, binds the grid and recomputes totals.
Option Compare Text

Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Math
Imports System.Data.SqlServerCe
Imports Google
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports System.Drawing.Drawing2D
Imports System.Web

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing until formload is True or while _bloccaRefreshTrattCombo is set. Without
    ''' exactly one selected row it runs the ImmediataCheck refresh and totals, then goes on anyway.
    ''' </summary>
    Friend Sub DataGridView2_CellClick() Handles DataGridView2.CellClick, promoComboBox.SelectedIndexChanged, trattComboBox.SelectedIndexChanged, prodComboBox.SelectedIndexChanged
        If formload = False Then Exit Sub
        If _bloccaRefreshTrattCombo Then Exit Sub
        If DataGridView2.SelectedRows.Count <> 1 Then
            If ImmediataCheck.Checked Then
                checkedchanged("i", False, False)
            End If
            sommatotali()
        End If


        ' Only the first selected row is used. With no selection, _ClienteCaricato becomes
        ' Nothing, so VisualizzaVendite is called with noCliente True and shows dtAll.
        If DataGridView2.SelectedRows.Count > 0 Then
            _ClienteCaricato = New Cliente With {.ID = CInt(DataGridView2.SelectedRows(0).Cells("ID").Value)}
        Else
            _ClienteCaricato = Nothing
        End If

        If Not IsNothing(_ClienteCaricato) AndAlso _ClienteCaricato.ID > 0 Then
            ' The cache is built only when it is Nothing; later calls reuse the same table.
            If IsNothing(dtPublic._dtClientiPublic) Then
                dtPublic._dtClientiPublic = New Cliente() With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            End If
            ' The filter is built from the integer ID. If no row matches, the method exits and the
            ' sales grid keeps its previous content.
            Dim Client() As DataRow = dtPublic._dtClientiPublic.Select("ID = " & _ClienteCaricato.ID)
            If Client.Length > 0 Then
                _ClienteCaricato.CaricaDati(Client(0))
            Else
                Exit Sub
            End If
        End If

        ' A non-numeric or missing selection becomes 0, which VisualizzaVendite treats as no
        ' filter, since each filter applies only when greater than 0.
        Dim obj As Object = trattComboBox.SelectedValue
        If Not IsNumeric(obj) Then obj = 0

        Dim objPR As Object = promoComboBox.SelectedValue
        If Not IsNumeric(objPR) Then objPR = 0

        Dim objProd As Object = prodComboBox.SelectedValue
        If Not IsNumeric(objProd) Then objProd = 0
        ' An ID of 0 or less also takes the noCliente path.
        If Not IsNothing(_ClienteCaricato) AndAlso _ClienteCaricato.ID > 0 Then
            VisualizzaVendite(obj, objPR, False, objProd)
        Else
            VisualizzaVendite(obj, objPR, True, objProd)
        End If

        ' Totals are recomputed after the rebuild, and the selection is cleared so no sales row
        ' starts selected.
        sommatotali()
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Skipped when ImmediataCheck is checked or no customer is loaded. Otherwise it reloads the
    ''' current customer so the toggled visAllCheck takes effect.
    ''' </summary>
    Public Sub refreshGriglia() Handles visAllCheck.CheckedChanged
        If ImmediataCheck.Checked Then Exit Sub
        If IsNothing(_ClienteCaricato) Then Exit Sub
        DataGridView2_CellClick(_ClienteCaricato.ID)
    End Sub
    ''' <summary>
    ''' Unlike the event handler, this overload ignores formload and the grid selection and always
    ''' shows a specific customer (noCliente False).
    ''' </summary>
    Friend Sub DataGridView2_CellClick(cl As Integer)
        _ClienteCaricato = New Cliente With {.ID = cl}

        If IsNothing(dtPublic._dtClientiPublic) Then
            dtPublic._dtClientiPublic = New Cliente() With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        End If
        Dim Client() As DataRow = dtPublic._dtClientiPublic.Select("ID = " & _ClienteCaricato.ID)
        If Client.Length > 0 Then
            _ClienteCaricato.CaricaDati(Client(0))
        Else
            Exit Sub
        End If

        Dim obj As Object = trattComboBox.SelectedValue
        If Not IsNumeric(obj) Then obj = 0

        Dim objPR As Object = promoComboBox.SelectedValue
        If Not IsNumeric(objPR) Then objPR = 0

        Dim objProd As Object = prodComboBox.SelectedValue
        If Not IsNumeric(objProd) Then objProd = 0

        VisualizzaVendite(obj, objPR, False, objProd)
        DataGridView1.ClearSelection()
    End Sub
    ''' <summary>
    ''' lockLoad suppresses the whole rebuild. Any exception goes to Stack.CatchError, and the
    ''' cursor is restored in Finally either way.
    ''' </summary>
    Friend Sub VisualizzaVendite(Optional idTrFilter As Integer = 0, Optional idPrFIlter As Integer = 0, Optional noCliente As Boolean = False, Optional idProdFilter As Integer = 0)
        If lockLoad Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The columns are cleared so the four extra columns can be added again at the end; a
            ' column that already belongs to the grid cannot be added twice.
            DataGridView1.Columns.Clear()

            Dim filtStr As String = ""
            ' In the restricted view (premium module flag on, non-administrator, visFriendPay
            ' False, visAllCheck unchecked), rows paid with 'Prenotazioni' are excluded from the
            ' query.
            If LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False Then filtStr = " AND Acq.Pagamento <> 'Prenotazioni' "
            Dim dt As DataTable
            If noCliente = False Then
                dt = New Acq().ReturnDTClienteAcquisti(_ClienteCaricato.ID, True, filtStr, Mesi8Radio.Checked)
            Else
                ' A copy is used so the edits below never change dtAll.
                dt = dtAll.Copy
            End If

            ' In the restricted view, Totale is replaced by returnSaldoFake of the head purchase:
            ' idAcq for a payment row, its own ID otherwise. Saldo is then that total minus
            ' Versato, e.g. 100 and 30 give 70.
            If LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False Then
                For Each rw As DataRow In dt.Rows
                    Dim idimp As Integer = rw("ID")
                    If rw("idAcq").ToString <> "" Then idimp = rw("idAcq")

                    Dim totfake As Decimal = New Acq().returnSaldoFake(idimp)
                    rw("Totale") = totfake
                    rw("Saldo") = totfake - rw("Versato")
                Next
            End If

            ' Rows with empty or null idAcq are head purchases; other rows point to a head through
            ' idAcq. newDT adds helper columns: hide (leave out of the grid), dad (already handled
            ' as a promo parent), appointment fields and versatoBkp, which keeps the summed
            ' Versato.
            Dim rr() As DataRow = dt.Select("idAcq IS NULL or idAcq=''")
            Dim newDT As DataTable = dt.Clone
            newDT.Columns.Add("hide", GetType(Boolean))
            newDT.Columns.Add("idPromo", GetType(String))
            newDT.Columns.Add("dad", GetType(Boolean))
            newDT.Columns.Add("idApp")
            newDT.Columns.Add("Trattamento")
            newDT.Columns.Add("DataApp", GetType(Date))
            newDT.Columns.Add("versatoBkp", GetType(Decimal))
            For Each rw As DataRow In rr
                newDT.ImportRow(rw)
            Next

            ' Zero-total heads are hidden. Otherwise Versato is summed over all non-Prenotazioni
            ' rows matching the head by idAcq or by ID, including the head itself. With Totale
            ' 100, head Versato 20 and one payment of 30, Versato becomes 50 and Saldo 50.
            If LockPremium.moduloFrienPay AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso UtenteLoggato.visFriendPay = False AndAlso visAllCheck.Checked = False Then
                For Each rw As DataRow In newDT.Rows
                    If rw("Totale") = 0 Then
                        rw("hide") = True
                        rw("dad") = False
                    Else
                        Dim versFinto As Decimal = 0
                        Dim saldOrig As Decimal = rw("Totale")
                        For Each rwAcq As DataRow In dt.Rows
                            If rwAcq("Pagamento") = "Prenotazioni" Then Continue For
                            If rw("ID").ToString = rwAcq("idAcq") Or rw("ID") = rwAcq("ID") Then
                                versFinto += rwAcq("Versato")
                                saldOrig -= rwAcq("Versato")
                            End If
                        Next
                        rw("Versato") = versFinto
                        rw("versatoBkp") = versFinto
                        rw("Saldo") = saldOrig
                        rw("hide") = False
                        rw("dad") = False
                        rw("idPromo") = ""
                    End If
                Next
            Else
                ' Each payment row pointing to this head is added to its Versato and subtracted
                ' from its Saldo. With head Versato 20 and Saldo 80, payments of 10 and 15 give
                ' Versato 45 and Saldo 55.
                For Each rw As DataRow In newDT.Rows
                    Dim rws() As DataRow = dt.Select("idAcq='" & rw("ID").ToString & "'")
                    For Each rowWsub As DataRow In rws
                        rw("Versato") += rowWsub("Versato")
                        rw("Saldo") -= rowWsub("Versato")
                    Next
                    rw("versatoBkp") = rw("Versato")
                    rw("hide") = False
                    rw("dad") = False
                    rw("idPromo") = ""
                Next
            End If

            ' Each head takes its appointment data from the first appointment whose ID_Acq equals
            ' the head ID; heads without one keep the values set above.
            Dim dtAppPromo As DataTable = New SQLQuery().RestituisciDataTable(New SqlCeCommand("select ID, idPromo, idApp, Trattamento, Data, ID_Acq from Appuntamento where idApp=ID"))
            For Each rwAcc As DataRow In newDT.Rows
                Dim rwss() As DataRow = dtAppPromo.Select("ID_Acq=" & rwAcc("ID"))
                If rwss.Length = 0 Then Continue For
                ' A promo id of 0 is stored as an empty string, so the promo pass below skips that
                ' row.
                If CInt(rwss(0)("idPromo")) = 0 Then
                    rwAcc("idPromo") = ""
                    rwAcc("idApp") = rwss(0)("idApp")
                    rwAcc("Trattamento") = rwss(0)("Trattamento")
                Else
                    rwAcc("idPromo") = rwss(0)("idPromo")
                    rwAcc("idApp") = rwss(0)("idApp")
                    rwAcc("Trattamento") = rwss(0)("Trattamento")
                End If
                rwAcc("DataApp") = rwss(0)("Data")
            Next
            ' Each visible, unprocessed Provvisorio head with a promo becomes a parent. For each
            ' non-product item linked to the promo with quantity n, it makes n-1 passes, and each
            ' pass hides at most one other unprocessed, visible Provvisorio head of the same promo
            ' whose purchase BLOG equals the item's ID_Oggetto. For example, Qta 3 hides up to two
            ' sibling rows, leaving the parent visible.
            For Each rw As DataRow In newDT.Rows
                If rw("Provvisorio") = False Then Continue For
                If rw("idPromo") <> "" And rw("hide") = False And rw("dad") = False Then
                    rw("dad") = True
                    Dim dtPrCollegati As DataTable = New Promo With {.Centro = CentroUtente}.ProdottiCollegati(rw("idPromo"))
                    For Each rwColl As DataRow In dtPrCollegati.Rows
                        If rwColl("Prodotto") = True Then Continue For
                        For x As Integer = 1 To rwColl("Qta") - 1
                            For Each rwAcc As DataRow In newDT.Rows
                                If rwAcc("Provvisorio") = False Then Continue For
                                If rwAcc("ID") = rw("ID") Then Continue For
                                If rwAcc("idPromo") <> rw("idPromo") Then Continue For
                                If rwAcc("hide") = True Then Continue For
                                If rwAcc("dad") = True Then Continue For

                                Dim acq As New Acquisto
                                Dim dts As DataTable = acq.ReturnDTAcquistiDatoAcq(rwAcc("ID"))
                                Dim rwa As DataRow = dts.Rows(0)
                                If rwColl("ID_Oggetto") = rwa("BLOG") Then
                                    rwAcc("hide") = True
                                    rwAcc("dad") = False
                                    ' This leaves only the row scan, so the next pass can hide
                                    ' another sibling.
                                    Exit For
                                End If
                            Next
                        Next
                    Next
                End If
            Next

            ' Only rows not marked hide reach the grid.
            Dim dt2 As DataTable = newDT.Clone

            For Each rw As DataRow In newDT.Rows
                If rw("hide") = False Then dt2.ImportRow(rw)
            Next
            dt2 = InserisciAcquistiNelDT(dt2.Copy)
            ' The radio buttons keep rows whose contenuto contains the given word; DataTable LIKE
            ' matching here ignores case.
            If soloTrRadioButton.Checked Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("contenuto like '%trattamento%' ")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            ElseIf soloPrRadioButton.Checked Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("contenuto like '%promo%' ")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            ElseIf prodRadioButton.Checked Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("contenuto like '%prodotto%' ")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            End If


            ' The filters are cumulative, and each narrows the table left by the previous one. A
            ' treatment matches by the combo text anywhere in Acquisto, or by Trattamento equal to
            ' its id.
            If idTrFilter > 0 Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("Acquisto like '%" & EscapeLike(trattComboBox.Text) & "%' or Trattamento='" & idTrFilter & "'")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            End If

            If idPrFIlter > 0 Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("Acquisto like '%" & EscapeLike(promoComboBox.Text) & "%'")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            End If
            If idProdFilter > 0 Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("Acquisto like '%" & EscapeLike(prodComboBox.Text) & "%'")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            End If

            ' Keeps only rows that still have an amount due.
            If insolutiCheckBox.Checked Then
                Dim newDTM As DataTable = dt2.Clone
                Dim rrSo() As DataRow = dt2.Select("Saldo > 0")
                For Each rw As DataRow In rrSo
                    newDTM.ImportRow(rw)
                Next
                dt2 = newDTM
            End If

            ' The data is bound and formatted first, so the four extra columns are added after the
            ' bound ones and appear at the end.
            DataGridView1.DataSource = dt2

            DataGridView1.PerformLayout()
            formatta(DataGridView1)

            DataGridView1.Columns.Add(newCol)
            DataGridView1.Columns.Add(colVisual)
            DataGridView1.Columns.Add(col)
            DataGridView1.Columns.Add(stornaCol)


            ' Totals are computed over the final, filtered grid.
            sommatotali()

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
