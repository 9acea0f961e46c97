Imports System.Windows.Forms

''' <summary>
''' Client edit, walk-in sale, takings analysis and sales search driven through their forms on a
''' fresh database; every message box the forms open is answered Yes, as a user would.
''' </summary>
<Collection("Programma")>
Public Class FormsEsistentiTests
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it fires while a modal dialog pumps
    ''' messages and can close that dialog.
    ''' </summary>
    Private ReadOnly risposte As New Timer With {.Interval = 100}

    Public Sub New()
        TestDb.Apri()
        ' The shared tables in dtPublic are emptied so that none kept from an earlier test carries
        ' over to the database just opened.
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing : dtPublic._dtAppPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtOpPublic = Nothing : dtPublic._DtPromoPublic = Nothing : dtPublic._DtProdPublic = Nothing
        AddHandler risposte.Tick, Sub()
                                      ' OpenForms is copied to a list first because closing a form
                                      ' changes the collection during the loop.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.Modal Then f.DialogResult = DialogResult.Yes : f.Close()
                                      Next
                                  End Sub
        risposte.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops it, so it no longer answers dialogs once this test has
        ' finished.
        risposte.Dispose()
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String) As Integer
        Dim c As New Cliente(nome, cognome, New Date(1900, 1, 1), "", "F", "", "", "", telefono, "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente)
        c.addnewcliente(False)
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Private Shared Function NuovoOperatore(nome As String) As Integer
        Dim u As New Utente(nome, "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", nome, "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1")
        u.AggiungiUtenteDB(False)
        Return ModuloAccesso.RecuparaIdentity("Utenti")
    End Function

    Private Shared Function NuovoTrattamento() As Integer
        ' The category is saved first, and its new ID is passed to the treatment as text.
        Call New CategoriaTrattamento("Capelli", ModuloAccesso.CentroUtente).Add()
        Dim t As New Trattamento("Piega", CStr(ModuloAccesso.RecuparaIdentity("CategoriaTrattamento")), 30, 50D, 1, ModuloAccesso.CentroUtente, False, 0, New Macchinario With {.ID = 0})
        t.AddNewTrattamento(False)
        Return ModuloAccesso.RecuparaIdentity("Trattamento")
    End Function

    ''' <summary>
    ''' A sale of one treatment by operator idOp: 50 net at 22%, of which versato is paid.
    ''' </summary>
    Private Shared Sub Vendita(data As Date, idCliente As Integer, idTratt As Integer, idOp As Integer, versato As Decimal)
        ' The sale is 50 net, or 61 gross at 22%, and it is marked paid only when versato is
        ' exactly 61.
        Dim a As New Acq(data, 50D, 0, versato, versato = 61D, New Cliente With {.ID = idCliente}, "Contanti", "", 22D, "")
        a.AddToDb(True)
        ' The row is tied to the sale just saved through its identity, and it names the operator
        ' who did the work.
        Dim riga As New Acquisto(CStr(idTratt), data, New Promo With {.ID = 0}, False, ModuloAccesso.RecuparaIdentity("Acq"), 50D) With {.iva = 22D, .idOp = idOp}
        riga.AddToDb(True)
    End Sub

    <Fact>
    Public Sub ModClienteSalvaIlNuovoTelefono()
        Dim id = NuovoCliente("Anna", "Rossi", "3331112222")
        Using f As New ModCliente With {.id = id}
            f.Show()
            Assert.Equal("Rossi", f.CognomeText.Text)
            Assert.Equal("3331112222", f.TelefonoText.Text)
            f.TelefonoText.Text = "3339998888"
            ' Button1 saves the client and closes the form, which the IsDisposed check confirms.
            f.Button1.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
        ' Reloading from the database proves that the new phone number was stored and that the
        ' name was kept.
        Dim letto As New Cliente
        letto.CaricaDati(id)
        Assert.Equal("3339998888", letto.Telefono)
        Assert.Equal("Anna", letto.Nome)
    End Sub

    <Fact>
    Public Sub AnalisiIncassiTotaliPerOperatoreNelPeriodo()
        Dim cl = NuovoCliente("Anna", "Rossi", "3331112222")
        Dim tr = NuovoTrattamento()
        Dim opA = NuovoOperatore("Giulia")
        Dim opB = NuovoOperatore("Marta")
        Vendita(New Date(2024, 3, 5), cl, tr, opA, 61D)
        Vendita(New Date(2024, 3, 20), cl, tr, opB, 30D)
        ' The February sale falls outside the March range, so opA totals 61 rather than 122.
        Vendita(New Date(2024, 2, 10), cl, tr, opA, 61D)
        Using f As New analisiIncassi
            f.DateTimePicker1.Value = New Date(2024, 3, 1)
            f.DateTimePicker2.Value = New Date(2024, 3, 31)
            ' The paid-in-full sale counts at its price with VAT, the partial one at what was paid.
            Assert.Equal(61D, f.returnTotaleOperatore(opA))
            Assert.Equal(30D, f.returnTotaleOperatore(opB))
        End Using
    End Sub

    <Fact>
    Public Sub ArrivoDirettoRegistraLAcquisto()
        Dim cl = NuovoCliente("Anna", "Rossi", "3331112222")
        Dim tr = NuovoTrattamento()
        Dim op = NuovoOperatore("Giulia")
        Using f As New add_arr_dir
            f.Show()
            Application.DoEvents()
            f.ComboBox1.SelectedValue = cl
            ' The values of this combo are the treatment ID followed by "-0", so the selection
            ' must use that form.
            f.ComboBox2.SelectedValue = tr & "-0"
            f.ComboBox3.SelectedValue = op
            f.Button3.PerformClick()
            ' The shown total is the euros plus EuroText read as cents, so "61" and "0" give
            ' 61.00.
            Dim totale As Decimal = CDec(f.TotaleText.Text) + CDec(f.EuroText.Text) / 100
            Assert.True(totale > 0)
            f.Button2.PerformClick()
            Dim acq = New Acq().ReturnDTTot("").Select("ID_Cliente=" & cl)
            Assert.Single(acq)
            ' Button2 saves the sale, and the amount recorded as paid must equal the total shown
            ' on the form.
            Assert.Equal(totale, CDec(acq(0)("Versato")))
            Dim righe = New Acquisto().ReturnDTTot("main").Select("ID_Acq=" & acq(0)("ID"))
            Assert.Single(righe)
            ' The row stores the treatment ID as text in the BLOG column.
            Assert.Equal(CStr(tr), righe(0)("BLOG"))
            Assert.Equal(op, CInt(righe(0)("idOp")))
        End Using
    End Sub

    <Fact>
    Public Sub SituazioneVenditeFiltraPerCognome()
        NuovoCliente("Anna", "Rossi", "3331112222")
        NuovoCliente("Marta", "Rossetti", "3331113333")
        NuovoCliente("Bruno", "Bianchi", "3331114444")
        Using f As New SituazioneVendite
            f.Show()
            Application.DoEvents()
            ' Before any filter, each of the three clients has one row.
            Assert.Equal(3, f.DataGridView2.Rows.Count)
            f.CognomeText.Text = "ross"
            ' OnKeyUp is protected, so it is called through reflection to run the filter that the
            ' form applies on key release.
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.CognomeText, {New KeyEventArgs(Keys.S)})
            ' "ross" matches Rossi and Rossetti whatever the case, but not Bianchi; the rows are
            ' sorted because the grid's order is not what is being tested.
            Assert.Equal({"Rossetti Marta", "Rossi Anna"}, f.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Cliente").Value)).OrderBy(Function(s) s))
        End Using
    End Sub

End Class
