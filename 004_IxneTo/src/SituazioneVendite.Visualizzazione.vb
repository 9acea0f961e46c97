' Builds the readable sales view for this form. It fills a purchases table with a per-row
' description of its contents and keeps running totals for treatments, products and promotions. It
' also reacts to the view-mode controls by rebuilding the grids and their totals. Name lookups go
' through tables cached on dtPublic, which are loaded on first use and then reused for every row
' and every later call. Option Compare Text makes every string comparison here case-insensitive,
' including the radio letters and "Borsellino virtuale".
Option Compare Text

Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dt is late-bound and must already have ID, idBors, Provvisorio, storno and DataApp columns,
    ''' but must not have Acquisto or Contenuto, because adding a column whose name already exists
    ''' throws. The same table is returned with both text columns filled, and LabelTotali is updated
    ''' as a side effect.
    ''' </summary>
    Friend Function InserisciAcquistiNelDT(dt) As DataTable

        ' These three running totals span every row of dt: vers collects treatment lines, diff
        ' collects product lines and compl collects promo lines.
        Dim vers, compl, diff As Decimal
        vers = 0
        compl = 0
        diff = 0

        dt.Columns.Add(New DataColumn("Acquisto"))
        dt.Columns.Add(New DataColumn("Contenuto"))

        ' This suffix is appended only to provisional purchases that have at least one line.
        Dim toadd As String = " " & My.Resources.situazionevendite_04

        ' All purchase lines are read in a single query and then filtered in memory for each row,
        ' so there is no query per row.
        Dim dtacq As DataTable = New SQLQuery().RestituisciDataTable(New SqlServerCe.SqlCeCommand("select Acquisti.id, Acquisti.ID_Promo, Acquisti.Prodotto, Acquisti.ID_Acq, Acquisti.BLOG, Acquisti.Prezzo, Acquisti.PercIva, Acquisti.idAcquisto from Acquisti "))

        For Each riga As DataRow In dt.Rows

            ' Keys of the form "ID_Acq;idAcquisto" are collected for each row, so that a promo
            ' spread over several lines with the same key is described and counted only once.
            Dim progs As New Collection

            ' A positive idBors marks a virtual-wallet top-up. The row gets a fixed label, and
            ' Continue For skips the line lookup, the provisional text and the storno marker for
            ' it.
            If Not IsDBNull(riga("idBors")) Then
                If riga("idBors") > 0 Then
                    riga("Acquisto") = "Acquisto borsellino virtuale"
                    Continue For
                End If
            End If

            Dim righeacq() As DataRow = dtacq.Select("ID_Acq=" & riga("ID"))

            For Each rigaacq As DataRow In righeacq

                ' Lines are classified three ways: ID_Promo 0 with Prodotto False is a treatment,
                ' ID_Promo 0 with Prodotto True is a product, and ID_Promo above 0 is a promo. A
                ' negative ID_Promo matches none of these branches and adds nothing.
                If rigaacq("ID_Promo") = 0 AndAlso rigaacq("Prodotto") = False Then
                    riga("Contenuto") = riga("Contenuto") & "trattamento" & Chr(13) & Chr(10)
                    'trattamento
                    Dim progtratt() As String = Split(rigaacq("BLOG"), "-", , vbTextCompare)
                    Dim counterprogtratt As Integer = 0
                    For Each idtratt As String In progtratt
                        counterprogtratt = counterprogtratt + 1
                        Dim dtr As New Trattamento
                        ' The treatment table is loaded into the shared cache only when it is
                        ' still Nothing.
                        If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                        Dim righetratt() As DataRow = dtPublic._DtTrattPublic.Select("ID=" & idtratt)
                        ' If the id is not found, the bullet is still written using the Nome of a
                        ' freshly created Trattamento.
                        If righetratt.Length > 0 Then
                            dtr.CaricaDatiFast(righetratt(0))
                        End If
                        ' The gross price is the net price plus VAT. For example, Prezzo 10 with
                        ' PercIva 22 gives 10 × 1.22 = 12.20.
                        Dim tot As Decimal = rigaacq("Prezzo") * (1 + (rigaacq("PercIva") / 100))
                        vers = vers + tot
                        riga("Acquisto") = riga("Acquisto") & "• " & dtr.Nome & " - €" & FormatNumber(tot, 2) & Chr(13) & Chr(10)
                    Next
                    ' With the gifts module enabled, the purchase is looked up in the cached Acq
                    ' table. When idRegalato is positive, the recipient's surname and name are
                    ' appended, taken from the client table that includes deleted clients.
                    If ModuloAccesso.LockPremium.moduloRegali Then
                        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                        Dim righeacquisto() As DataRow = dtPublic._DtAcqPublic.Select("ID=" & riga("ID"))
                        If righeacquisto.Length > 0 Then
                            If righeacquisto(0)("idRegalato") > 0 Then
                                If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
                                Dim righeClienti() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & righeacquisto(0)("idRegalato"))
                                If righeClienti.Length > 0 Then riga("Acquisto") = riga("Acquisto") & vbNewLine & My.Resources.situazionevendite_12 & " " & righeClienti(0)("Cognome") & " " & righeClienti(0)("Nome") & Chr(13) & Chr(10)
                            End If
                        End If
                    End If
                ElseIf rigaacq("ID_Promo") = 0 AndAlso rigaacq("Prodotto") = True Then
                    riga("Contenuto") = riga("Contenuto") & "prodotto" & Chr(13) & Chr(10)
                    Dim progtratt() As String = Split(rigaacq("BLOG"), "-", , vbTextCompare)
                    Dim counterprogtratt As Integer = 0
                    For Each idprod As String In progtratt
                        counterprogtratt = counterprogtratt + 1
                        Dim dtr As New Prodotto
                        If IsNothing(dtPublic._DtProdPublic) Then dtPublic._DtProdPublic = New Prodotto With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDataSetAll.Tables(0)
                        Dim righetratt() As DataRow = dtPublic._DtProdPublic.Select("ID=" & idprod)
                        If righetratt.Length > 0 Then
                            dtr.CaricaDati(righetratt(0))
                        End If
                        Dim tot As Decimal = rigaacq("Prezzo") * (1 + (rigaacq("PercIva") / 100))
                        diff = diff + tot
                        riga("Acquisto") = riga("Acquisto") & "• " & dtr.Descrizione & " - €" & FormatNumber(tot, 2) & Chr(13) & Chr(10)
                    Next
                ElseIf rigaacq("ID_Promo") > 0 Then
                    ' If this line's key is already in progs, the promo was already handled, so
                    ' only the first line's price goes into compl.
                    If My.Forms.StampaAppuntamenti.IsInCollection(progs, rigaacq("ID_Acq") & ";" & rigaacq("idAcquisto")) Then Continue For
                    riga("Contenuto") = riga("Contenuto") & "promo" & Chr(13) & Chr(10)
                    'promo
                    Dim prmt As New Promo
                    If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                    Dim righeTratt() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & rigaacq("ID_Promo"))
                    If righeTratt.Length > 0 Then
                        prmt.CaricaDati(righeTratt(0))
                    End If
                    Dim tot As Decimal = rigaacq("Prezzo") * (1 + (rigaacq("PercIva") / 100))
                    compl = compl + tot
                    progs.Add(rigaacq("ID_Acq") & ";" & rigaacq("idAcquisto"))
                    ' Promo lines are prefixed with the resource text instead of a bullet.
                    riga("Acquisto") = riga("Acquisto") & My.Resources.situazionevendite_13 & " " & prmt.Nome & " - €" & FormatNumber(tot, 2) & Chr(13) & Chr(10)
                End If

            Next

            ' For a provisional purchase with items, the appointment text and toadd are
            ' appended once.
            If riga("Provvisorio") = True AndAlso righeacq.Length > 0 Then
                'provvisorio
                If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                ' Only the first appointment linked to the purchase is used. If there is none,
                ' only toadd is appended.
                Dim righeapp() As DataRow = dtPublic._dtAppPublic.Select("ID_Acq=" & riga("ID"))
                If righeapp.Length > 0 Then
                    If Not IsDBNull(righeapp(0)("idPromo")) Then
                        If righeapp(0)("idPromo") > 0 Then
                            riga("Acquisto") = riga("Acquisto") & " " & My.Resources.situazionevendite_14

                            If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)

                            Dim righeTratt() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & righeapp(0)("idPromo"))

                            If righeTratt.Length > 0 Then
                                riga("Acquisto") = riga("Acquisto") & ": " & righeTratt(0)("Nome")
                            End If

                        End If
                    End If
                    ' DataApp receives the appointment date, which is also written as a short date
                    ' inside the closing parenthesis of the text.
                    riga("DataApp") = CDate(righeapp(0)("Data"))
                    riga("Acquisto") = riga("Acquisto") & " " & My.Resources.situazionevendite_15 & CDate(righeapp(0)("Data")).ToShortDateString & ")"
                End If
                riga("Acquisto") = riga("Acquisto") & toadd
            End If

            If riga("storno") Then
                riga("Acquisto") = riga("Acquisto") & vbNewLine & "--- RESIDUO STORNATO ---"
            End If
        Next

        ' Only the total that matches the selected filter is shown. With none of the three filters
        ' checked, all three totals are listed.
        If prodRadioButton.Checked Then
            LabelTotali.Text = "Tot. prodotti: €" & FormatNumber(diff, 2)
        ElseIf soloTrRadioButton.Checked Then
            LabelTotali.Text = "Tot. trattamenti: €" & FormatNumber(vers, 2)
        ElseIf soloPrRadioButton.Checked Then
            LabelTotali.Text = "Tot. promozioni: €" & FormatNumber(compl, 2)
        Else
            LabelTotali.Text = "Tot. tratt.: €" & FormatNumber(vers, 2) & " - Tot. prod.: €" & FormatNumber(diff, 2) & " - Tot. promo: €" & FormatNumber(compl, 2)
        End If

        Return dt

    End Function

    ''' <summary>
    ''' Each handler passes a letter naming its control. checkedchanged returns early when that
    ''' control has just been unchecked, so a radio switch does the work once, for the control that
    ''' became checked.
    ''' </summary>
    Friend Sub RicercaRadio_CheckedChanged() Handles RicercaRadio.CheckedChanged
        Call checkedchanged("r", , True)
    End Sub

    Friend Sub ImmediataCheck_CheckedChanged() Handles ImmediataCheck.CheckedChanged

        ' The search panel is hidden in immediate mode and shown again when immediate mode is
        ' turned off.
        If ImmediataCheck.Checked = True Then
            Panel2.Visible = False
        Else
            Panel2.Visible = True
        End If

        Call checkedchanged("i", , True)

    End Sub

    Friend Sub tuttiradio_CheckedChanged() Handles TuttiRadio.CheckedChanged
        Call checkedchanged("t", , True)
    End Sub

    ''' <summary>
    ''' In immediate mode the Versato and Saldo totals add DataGridView1 and DataGridView3 together.
    ''' Otherwise only DataGridView1 is summed, skipping rows paid from the virtual wallet.
    ''' </summary>
    Private Sub sommatotali()

        If ImmediataCheck.Checked Then
            VersatoText.Text = FormatNumber(SommaColonnaDGV(DataGridView1, "Versato") + SommaColonnaDGV(DataGridView3, "Versato"), 2) & " " & ModuloImpostazioni.SimboloValuta
            DaPagareText.Text = FormatNumber(SommaColonnaDGV(DataGridView1, "Saldo") + SommaColonnaDGV(DataGridView3, "Saldo"), 2) & " " & ModuloImpostazioni.SimboloValuta
        Else
            Dim versato, saldo As Decimal
            versato = 0
            saldo = 0
            For Each riga As DataGridViewRow In DataGridView1.Rows
                If riga.Cells("Pagamento").Value = "Borsellino virtuale" Then
                    Continue For
                End If
                ' Cell values are late-bound and converted to Decimal as they are added.
                versato += riga.Cells("Versato").Value
                saldo += riga.Cells("Saldo").Value
            Next
            VersatoText.Text = FormatNumber(versato, 2) & " " & ModuloImpostazioni.SimboloValuta
            DaPagareText.Text = FormatNumber(saldo, 2) & " " & ModuloImpostazioni.SimboloValuta
        End If

    End Sub

    Private Sub checkedchanged(radio As String, Optional _search As Boolean = False, Optional resize As Boolean = True)

        ' For non-admin users without FriendPay visibility, immediate mode clears the loaded
        ' client and hides and unchecks visAllCheck. Every other mode shows visAllCheck.
        If LockPremium.moduloFrienPay Then
            If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                If Not UtenteLoggato.visFriendPay Then
                    If Not _hideCheckFriend Then
                        If radio = "i" Then
                            _ClienteCaricato = Nothing
                            visAllCheck.Visible = False
                            visAllCheck.Checked = False
                        Else
                            visAllCheck.Visible = True
                        End If
                    End If
                End If
            End If
        End If

        ' This is the early return described above: the sender's letter is compared with its
        ' control, and the sub stops if that control is not checked.
        If radio = "r" Then
            If Not RicercaRadio.Checked Then
                Exit Sub
            End If
        End If
        If radio = "i" Then
            If Not ImmediataCheck.Checked Then
                Exit Sub
            End If
        End If
        If radio = "t" Then
            If Not TuttiRadio.Checked Then
                Exit Sub
            End If
        End If

        ' Entering immediate mode shows the not-completed box and shrinks GroupBox2 by that box's
        ' height; passing resize False skips the shrink.
        If ImmediataCheck.Checked Then

            DataGridView3.Columns.Clear()
            LabelIncTot.Visible = True
            GroupBoxNonCompSald.Visible = True
            If resize Then GroupBox2.Size = New Size(GroupBox2.Size.Width, GroupBox2.Size.Height - GroupBoxNonCompSald.Size.Height)

        Else

            ' The height is restored only while the box is still visible, so leaving immediate
            ' mode twice does not add the height twice.
            If GroupBoxNonCompSald.Visible = True Then
                LabelIncTot.Visible = False
                GroupBox2.Size = New Size(GroupBox2.Size.Width, GroupBox2.Size.Height + GroupBoxNonCompSald.Size.Height)
                GroupBoxNonCompSald.Visible = False
            End If

        End If

        Cursor = Cursors.WaitCursor

        If TuttiRadio.Checked Then
            LabelInfo.Text = My.Resources.situazionevendite_16
            NomeText.Text = ""
            search()
            DataGridView1.Columns.Clear()
            DataGridView2.ClearSelection()

        ElseIf RicercaRadio.Checked Then
            LabelInfo.Text = My.Resources.situazionevendite_16

            DataGridView2.Columns.Clear()
            ' Clients are filtered by prefix on both Nome and Cognome. For example, Nome "ma" with
            ' an empty Cognome keeps every client whose name starts with "ma".
            Dim realtr As DataRow() = _dtDaNot.Select("Nome LIKE '" & Trim(EscapeLike(NomeText.Text)) & "%' AND Cognome LIKE '" & Trim(EscapeLike(CognomeText.Text)) & "%'")
            ' Cloning _dtAll gives an empty table with the right schema, and ImportRow then copies
            ' the matching rows into it column by column.
            Dim copiaAnomDt As DataTable = _dtAll.Clone
            For Each rg In realtr
                copiaAnomDt.ImportRow(rg)
            Next

            DataGridView2.DataSource = copiaAnomDt

            ' Column 1 is shown as a short date and given a fixed fill weight, before the key and
            ' name columns are hidden.
            DataGridView2.Columns(1).FillWeight = 46
            DataGridView2.Columns(1).DefaultCellStyle.Format = "d"
            DataGridView2.Columns.Item("ID").Visible = False
            DataGridView2.Columns.Item("Cognome").Visible = False
            DataGridView2.Columns.Item("Nome").Visible = False
            DataGridView2.Columns.Item("Cliente2").Visible = False

            SetDGV2()

            DataGridView1.Columns.Clear()
            DataGridView2.ClearSelection()

        End If

        ' Sales are reloaded with all-zero filters only after the form has finished loading, and
        ' only outside immediate mode.
        If formload AndAlso Not ImmediataCheck.Checked Then VisualizzaVendite(0, 0, True, 0)

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Hides the first seven columns of the client grid and shows Nome first under the resource
    ''' header. It then recomputes the totals and clears the selection.
    ''' </summary>
    Private Sub format2()
        DataGridView2.Columns(0).Name = "ID"
        DataGridView2.Columns(0).Visible = False
        DataGridView2.Columns(1).Visible = False
        DataGridView2.Columns(2).Visible = False
        DataGridView2.Columns(3).Visible = False
        DataGridView2.Columns(4).Visible = False
        DataGridView2.Columns(5).Visible = False
        DataGridView2.Columns(6).Visible = False
        DataGridView2.Columns("Nome").HeaderText = My.Resources.situazionevendite_18
        DataGridView2.Columns("Nome").DisplayIndex = 0
        sommatotali()
        DataGridView2.ClearSelection()
    End Sub

    Private Sub SituazioneVendite_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If _maximizeFormEnabled Then Me.WindowState = FormWindowState.Maximized
        ' For non-admins when _hideTotGestPag is set, the totals panel and label are hidden and
        ' the panel's layout row is collapsed to zero height.
        If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore AndAlso _hideTotGestPag Then
            Panel1.Visible = False
            TableLayoutPanel2.RowStyles.Item(1).Height = 0
            LabelTotali.Visible = False
        End If

        ' Double buffering is enabled on the three grids to reduce flicker while they are
        ' refilled.
        EnableDoubleBuffered(DataGridView1)
        EnableDoubleBuffered(DataGridView2)
        EnableDoubleBuffered(DataGridView3)

        If LockPremium.moduloFrienPay Then
            If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                If Not UtenteLoggato.visFriendPay Then
                    If Not _hideCheckFriend Then
                        visAllCheck.Visible = True
                    End If
                End If
            End If
        End If

        Dim opt As String = ""
        ' The non-short-circuit And evaluates every condition. When all of them hold, purchases
        ' paid with 'Prenotazioni' are left out of the load.
        If LockPremium.moduloFrienPay And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And Not UtenteLoggato.visFriendPay And Not visAllCheck.Checked Then
            opt = " AND Acq.Pagamento <> 'Prenotazioni' "
        End If
        ' The full client-purchase table is loaded and the combo boxes are filled before search
        ' runs, so the first search has its data and filter lists ready.
        dtAll = New Acq().ReturnDTClienteAcquisti(0, True, opt, True)

        CaricaCategorieInComboBox(categoriaTrattComboBox, False, False, True)
        CaricaPromozioniInComboBox(promoComboBox, True)
        CaricaProdottiInComboBox(prodComboBox, True)

        search()
    End Sub

End Class
