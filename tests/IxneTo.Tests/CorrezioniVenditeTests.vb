Imports System.Reflection
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Sales on a fresh database, through the forms a user works with: a product picked on a sale and
''' on a quote, a repeated receipt number, a fixed price for a client, the operator of a fiche, a
''' partial booking on a walk-in sale.
''' </summary>
<Collection("Programma")>
Public Class CorrezioniVenditeTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance opens its own fresh database and main window. Dispose runs the returned
    ''' undo action.
    ''' </summary>
    Private ReadOnly stato As Action = Correzioni.Stato()

    Public Sub Dispose() Implements IDisposable.Dispose
        stato()
    End Sub

    ''' <summary>Picks the only product on row 0 of the form's grid, as SelezionaElemento and ScegliProdotto do.</summary>
    Private Shared Sub ScegliIlProdotto()
        ' Progetto.Forms returns the form's default instance, so the settings below are made on
        ' the same object the program reads from.
        Dim sel = Progetto.Forms.SelezionaElemento
        FunzioniFormMDI.ApriForm(sel, Progetto.Forms.Home)
        ' Row 0 and Scontrino = False set the grid row to fill and the non-receipt path before
        ' Button1 leads on to ScegliProdotto.
        sel.row = 0
        sel.Scontrino = False
        sel.Button1.PerformClick()
        ' The double-click handler is reached by reflection through Chiama. The cell event points
        ' at column 0, row 0, which holds the only product in the fresh database.
        Correzioni.Chiama(Progetto.Forms.ScegliProdotto, "DataGridView1_CellDoubleClick", Nothing, New DataGridViewCellEventArgs(0, 0))
    End Sub

    <Fact>
    Public Sub IlProdottoSiVendeAlPrezzoConIvaEColSuoNome()
        ' A supplier is saved first, so that FornitoreCombo has an item at index 0.
        Call New Fornitore("Fornitore Cosmetici Srl", "", "", "", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente, "").AddNewFornitore(False)
        ' A cream for sale at 24,40 € with VAT at 22%, as the user enters it (no stock load after it).
        Using m As New Messaggi(DialogResult.No), f As New NuovoProdotto
            f.Show()
            f.NomeText.Text = "Crema viso"
            f.FornitoreCombo.SelectedIndex = 0
            f.VenditaRadioButton.Checked = True
            f.AliquotaUpDown3.Value = 22
            ' 24.4 is the price with VAT. The product list must show it formatted as "24,40€".
            f.NumericUpDown2.Value = 24.4D
            f.Button1.PerformClick()
        End Using
        Dim lista = Progetto.Forms.RicercaProdotto
        FunzioniFormMDI.ApriForm(lista, Progetto.Forms.Home)
        Assert.Equal("24,40€", lista.DataGridView1.Rows(0).Cells("PrezzoVendita").FormattedValue)

        Dim vendita = Progetto.Forms.NuovaFattura
        FunzioniFormMDI.ApriForm(vendita, Progetto.Forms.Home)
        ' The sale grid can open with no rows. One is added so that ScegliIlProdotto has row 0 to
        ' fill.
        If vendita.DataGridView1.RowCount = 0 Then vendita.DataGridView1.Rows.Add()
        ScegliIlProdotto()
        With vendita.DataGridView1
            Assert.Equal("Crema viso", .Item("Descrizione", 0).Value)
            Assert.Equal(24.4D, CDec(.Item("Prezzo", 0).Value))
            ' The totiva column must hold the amount without VAT: 24.40 / 1.22 = 20.
            Assert.Equal(20D, CDec(.Item("totiva", 0).Value))
        End With
        vendita.Close()

        Dim preventivo = Progetto.Forms.nuovoPreventivo
        FunzioniFormMDI.ApriForm(preventivo, Progetto.Forms.Home)
        ScegliIlProdotto()
        Assert.Equal("Crema viso", preventivo.DataGridView1.Item("Descrizione", 0).Value)
        ' On the quote, PrezzoTot must equal the full price with VAT, 24.40.
        Assert.Equal(24.4D, CDec(preventivo.DataGridView1.Item("PrezzoTot", 0).Value))
    End Sub

    <Fact>
    Public Sub UnNumeroDiRicevutaGiaUsatoNellAnnoVieneTrovato()
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        ' Two sales for the same client in the current year, with receipts "5" and "6", each 10
        ' net and 12.2 gross at 22%.
        For Each n In {"5", "6"}
            Call New Acq(Today, 10D, 0, 12.2D, True, New Cliente With {.ID = cl}, "Contanti", "", 22D, n).AddToDb(True)
        Next
        Dim incasso As New Acq
        ' RecuparaIdentity reads the last identity of Acq, so the loaded sale is the second one,
        ' receipt 6.
        incasso.LoadFromID(ModuloAccesso.RecuparaIdentity("Acq"))
        ' Receipt 6 renumbered as 5: the user is asked, and answering No saves nothing.
        Using m As New Messaggi(DialogResult.No), f As New Modifica_incasso
            f.Show()
            ' IncDaMod is assigned before LoadInfoinForm, the order in which the form is used
            ' here.
            f.IncDaMod = incasso
            f.LoadInfoinForm()
            f.nRicevutaText.Text = "5"
            f.Button1.PerformClick()
            ' The question is matched against the resource string modificaincasso_01, not against
            ' a literal.
            Assert.True(m.Contiene(IxneTo.My.Resources.modificaincasso_01))
        End Using
        ' The sale is reloaded by ID, so the check reads the stored row rather than the object the
        ' form edited.
        incasso.LoadFromID(incasso.ID)
        Assert.Equal("6", incasso.nRicevuta)
    End Sub

    <Fact>
    Public Sub UnIncassoConLaSuaIvaSiSalvaSenzaCambiareIlTotale()
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        ' A sale at 10% VAT, while the general rate is another: 100 net, 110 gross.
        Call New Acq(Today, 100D, 0, 110D, True, New Cliente With {.ID = cl}, "Contanti", "", 10D, "1").AddToDb(True)
        Dim incasso As New Acq
        incasso.LoadFromID(ModuloAccesso.RecuparaIdentity("Acq"))
        ' The save is answered Yes and made without edits. The stored net must stay 100.
        ' Recomputing the 110 gross at a different rate, say 22%, would give about 90.16 instead.
        Using m As New Messaggi(DialogResult.Yes), f As New Modifica_incasso
            f.Show()
            f.IncDaMod = incasso
            f.LoadInfoinForm()
            f.Button1.PerformClick()
        End Using
        incasso.LoadFromID(incasso.ID)
        Assert.Equal(100D, incasso.Totale)
    End Sub

    <Fact>
    Public Sub IlPrezzoFissoDiUnTrattamentoSiSalvaPerIlCliente()
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        Dim piega = Correzioni.NuovoTrattamento("Piega")
        ' As from ModCliente: the discount window is modal, and the price is added from it.
        Dim sconti As New gestioneSconti With {.idCliente = cl}
        Dim aggiunta As aggiungiSconto = Nothing, modale As Boolean, passi As Integer
        ' While ShowDialog blocks, the timer drives three phases by counting its ticks in passi.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   passi += 1
                                   Dim agg = Application.OpenForms.OfType(Of aggiungiSconto).FirstOrDefault()
                                   ' First tick: choose the fixed-price option and queue Button1,
                                   ' so that the Tick returns before the inner dialog opens its
                                   ' own loop.
                                   If passi = 1 Then
                                       sconti.prezzofissoRadioButton.Checked = True
                                       ' Clicked outside the tick, so that the timer goes on while a dialog is open.
                                       sconti.BeginInvoke(New MethodInvoker(AddressOf sconti.Button1.PerformClick))
                                   ElseIf passi = 2 AndAlso agg IsNot Nothing Then
                                       ' This branch runs only when passi is exactly 2 and the add
                                       ' window is already open. If the window is not open by the
                                       ' second tick, this branch never runs, modale stays False
                                       ' and the assert below fails.
                                       modale = agg.Modal
                                       agg.ComboBox1.SelectedValue = piega
                                       agg.TextBox1.Text = "35"
                                       ' A window that is not modal is disposed instead of
                                       ' confirmed, so no price is saved and the test fails on
                                       ' modale.
                                       If modale Then agg.Button2.PerformClick() Else agg.Dispose()
                                   ElseIf passi > 2 Then
                                       ' From the third tick on, Button2 of the discount window is
                                       ' clicked on every tick until ShowDialog returns.
                                       sconti.Button2.PerformClick()
                                   End If
                               End Sub
            t.Start()
            sconti.ShowDialog()
        End Using
        Assert.True(modale)
        ' Single fails if zero prices were saved for the client, or more than one.
        Dim prezzi = CType(New scontoCliente().returnDTcliente(cl), DataTable)
        Assert.Equal(35D, CDec(prezzi.Rows.Cast(Of DataRow).Single()("prezzo")))
        Dim c As New Cliente
        c.CaricaDati(cl)
        ' The client record must also carry scontoType 1, next to the price row.
        Assert.Equal(1, c.scontoType)
    End Sub

    <Fact>
    Public Sub LaFicheTieneLOperatoreDiOgniElemento()
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        Correzioni.NuovoTrattamento("Piega")
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "Giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        ' The new user's identity becomes the operator id given to the fiche element later.
        Dim op = ModuloAccesso.RecuparaIdentity("Utenti")
        Dim f = New addFiches
        f.Show()
        ' DoEvents lets the form finish loading before the client and the rows are set.
        Application.DoEvents()
        f.ComboBox1.SelectedValue = cl
        Dim riga = f.DataGridView1.Rows(0)
        riga.Cells("Check").Value = True
        ' A ticked element without its operator is refused.
        Using m As New Messaggi
            f.Button1.PerformClick()
            Assert.True(m.Contiene("Selezionare l'operatore"))
        End Using
        ' The refused save must not write any fiche element.
        Assert.Empty(New fiches_ogg().returndt().Rows)
        ' The operator id goes into the op cell as a Long.
        riga.Cells("op").Value = CLng(op)
        Using m As New Messaggi
            f.Button1.PerformClick()
        End Using
        ' Single shows that exactly one element was saved, and its idOp must be the operator added
        ' above.
        Assert.Equal(op, CInt(New fiches_ogg().returndt().Rows.Cast(Of DataRow).Single()("idOp")))
    End Sub

    <Fact>
    Public Sub LaPrenotazioneParzialeSiToglieDalVersato()
        ' The licence flag is switched on before the walk-in button is used.
        ModuloAccesso.LockPremium.moduloFrienPay = True
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        ' 73.77 net × 1.22 = 89.9994, which the form shows as "90".
        Dim tr = Correzioni.NuovoTrattamento("Massaggio", 73.77D) ' 90 with VAT at 22%
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "Giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        ' A walk-in sale, 20 of it booked from the partial booking dialog.
        Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
        Dim v = Progetto.Forms.add_arr_dir
        v.ComboBox1.SelectedValue = cl
        ' Treatment values in this combo are the treatment id followed by "-0". For treatment 3,
        ' the value would be "3-0".
        v.ComboBox2.SelectedValue = tr & "-0"
        ' The last user added, Giulia, is the operator.
        v.ComboBox3.SelectedValue = ModuloAccesso.RecuparaIdentity("Utenti")
        v.Button3.PerformClick()
        Assert.Equal("90", v.TotaleText.Text)
        v.PrenotazioneButton.PerformClick()
        Dim d = Progetto.Forms.PrenotazioneDialog
        d.TotaleText.Text = "20"
        ' 20 of the 90 is booked in the dialog.
        d.Button1.PerformClick()
        Using New Messaggi()
            v.Button2.PerformClick()
        End Using
        Dim vendita As New Acq
        vendita.LoadFromID(ModuloAccesso.RecuparaIdentity("Acq"))
        ' 90 minus the 20 booked leaves 70 in Versato, and the 20 is in AmiciziaValue.
        Assert.Equal({70D, 20D}, {vendita.Versato, vendita.AmiciziaValue})
    End Sub

    <Fact>
    Public Sub UnaVenditaInAccontoConLeCaselleVuoteSiRegistra()
        Dim cl = Correzioni.NuovoCliente("Anna", "Rossi")
        Dim tr = Correzioni.NuovoTrattamento("Massaggio", 73.77D)
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "Giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        ' A walk-in sale on deposit, with the cents and the deposit left empty.
        Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
        Dim v = Progetto.Forms.add_arr_dir
        v.ComboBox1.SelectedValue = cl
        v.ComboBox2.SelectedValue = tr & "-0"
        v.ComboBox3.SelectedValue = ModuloAccesso.RecuparaIdentity("Utenti")
        v.Button3.PerformClick()
        v.EuroText.Text = ""
        ' With the deposit option on and its fields empty, the sale must still be saved, for the
        ' right client and with 0 paid.
        v.AccontoRadio.Checked = True
        Using New Messaggi()
            v.Button2.PerformClick()
        End Using
        Dim vendita As New Acq
        vendita.LoadFromID(ModuloAccesso.RecuparaIdentity("Acq"))
        ' Versato is converted to Integer so that both items compare as whole numbers.
        Assert.Equal({cl, 0}, {vendita.Cliente.ID, CInt(vendita.Versato)})
    End Sub
End Class

''' <summary>
''' What the tests of the corrections share: the main window open as after the admin's login, so
''' that the windows the program opens as its children load, on a fresh database.
''' </summary>
Friend Module Correzioni

    ''' <summary>Opens the main window on a fresh database; the returned action closes every window and puts back what it changed.</summary>
    Function Stato() As Action
        ' The logged-in user, the centre, SkipIntro and the licence flags are captured first, so
        ' the returned action can put them back.
        Dim utente = ModuloAccesso.UtenteLoggato, centro = ModuloAccesso.CentroUtente, intro = ModuloImpostazioni.SkipIntro, licenze = Schermi.FotoLicenze()
        ' The database is opened before anything else, so the login and the settings below read
        ' the fresh one.
        TestDb.Apri()
        ' The dtPublic tables are set to Nothing, so the forms cannot show rows from an earlier
        ' test.
        dtPublic._DtProdPublic = Nothing : dtPublic._DtTrattPublic = Nothing : dtPublic._DtPromoPublic = Nothing
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._dtOpPublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ' A new Utente and a new Centro are created before Login, so nothing from an earlier login
        ' is kept.
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        ' The settings are read through a new connection on the same connection string.
        ModuloImpostazioni.CaricaDatiImpostazioni(New Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        ' SkipIntro is set after the settings have been loaded.
        ModuloImpostazioni.SkipIntro = True
        Progetto.Forms.Home.Show()
        ' DoEvents lets Home handle its load before the tests use it.
        Application.DoEvents()
        Return Sub()
                   ' ToList copies OpenForms, because Close removes forms from it during the loop.
                   ' Forms that are already disposed are skipped.
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       If Not f.IsDisposed Then f.Close()
                   Next
                   ModuloAccesso.UtenteLoggato = utente
                   ModuloAccesso.CentroUtente = centro
                   ModuloImpostazioni.SkipIntro = intro
                   ' The captured licence action runs last and puts the licence flags back.
                   licenze()
               End Sub
    End Function

    Sub Chiama(f As Form, metodo As String, ParamArray argomenti As Object())
        ' The method is looked up by name among public and non-public instance methods. A missing
        ' name makes GetMethod return Nothing, so the call throws. An overloaded name throws
        ' AmbiguousMatchException.
        f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, argomenti)
    End Sub

    Function NuovoCliente(nome As String, cognome As String) As Integer
        ' The client is saved in the logged-in centre, with a fixed birth date and phone number.
        Call New Cliente(nome, cognome, New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        ' The cached client table is dropped, so the forms list the new client.
        dtPublic._dtClientiPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Function NuovoTrattamento(nome As String, Optional prezzo As Decimal = 50D) As Integer
        ' Each call adds a new "Capelli" category, and the treatment goes into that newest
        ' category.
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        Call New Trattamento(nome, CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, prezzo, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario).AddNewTrattamento(False)
        ' The cached treatment table is dropped, so the forms reload the treatments.
        dtPublic._DtTrattPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function
End Module
