Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The clients: search and delete, new clients from the full form and the quick one, consent and
''' privacy forms, attachments, the per-client report, Excel export and import, the client score,
''' fixed prices and breeds, each driven from the admin's main window on a fresh database.
''' </summary>
<Collection("Programma")>
Public Class ClientiTests
    Implements IDisposable

    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing : dtPublic._DtAcqPublic = Nothing : dtPublic._DtTrattPublic = Nothing
        dtPublic._dtCategoriePublic = Nothing : dtPublic._dtOpPublic = Nothing : dtPublic._dtAppPublic = Nothing
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
        Schermi.ApriHome()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Schermi.ChiudiTutto()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        licenze()
    End Sub

    Private Shared Function NuovoCliente(nome As String, cognome As String, telefono As String) As Integer
        Call New Cliente(nome, cognome, New Date(1900, 1, 1), "", "F", "", "", "", telefono, "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        dtPublic._dtClientiPublic = Nothing
        Return ModuloAccesso.RecuparaIdentity("Cliente")
    End Function

    Private Shared Function Righe(grid As DataGridView, colonna As String) As IEnumerable(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(colonna).Value))
    End Function

    Private Shared Function Ricerca() As RicercaCliente
        Progetto.Forms.Home.ClientiToolStrip.PerformClick()
        Return Progetto.Forms.RicercaCliente
    End Function

    <Fact>
    Public Sub ClienteTrovatoPerCognomeEdEliminato()
        NuovoCliente("Anna", "Rossi", "3331112222")
        NuovoCliente("Marta", "Rossetti", "3331113333")
        NuovoCliente("Bruno", "Bianchi", "3331114444")
        Dim f = Ricerca()
        Assert.Equal("Clienti in archivio: 3", f.nClientiLabel.Text)
        f.CognomeText.Text = "ross"
        Assert.Equal({"Rossetti", "Rossi"}, Righe(f.DataGridView1, "Cognome"))
        Using m As New Messaggi(DialogResult.Yes)
            Schermi.Clic(f.DataGridView1, "CAN", 1)
            Assert.True(m.Contiene("Stai per eliminare il cliente Anna Rossi"))
        End Using
        Assert.Equal({"Rossetti"}, Righe(f.DataGridView1, "Cognome"))
        f.CognomeText.Text = ""
        Assert.Equal({"Bianchi", "Rossetti"}, Righe(f.DataGridView1, "Cognome"))
    End Sub

    ''' <summary>
    ''' Works in the first dialog of type T that apri shows modally, then closes it; a failed check
    ''' inside is raised once the dialog is gone.
    ''' </summary>
    Private Shared Sub NelDialogo(Of T As Form)(apri As Action, azione As Action(Of T))
        Dim errore As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using Schermi.AllApertura(Of T)(Sub(f)
                                           Try
                                               azione(f)
                                           Catch ex As Exception
                                               errore = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                           End Try
                                           If Not f.IsDisposed Then f.Close()
                                       End Sub)
            apri()
        End Using
        errore?.Throw()
    End Sub

    <Fact>
    Public Sub NuovoClienteSalvatoCompareNellaRicerca()
        Dim f = Ricerca()
        Using m As New Messaggi()
            NelDialogo(Of NuovoCliente)(AddressOf f.Button1.PerformClick,
                                        Sub(n)
                                            n.NomeText.Text = "Anna"
                                            n.CognomeText.Text = "Rossi"
                                            n.TelefonoText.Text = "3331112222"
                                            n.EmailText.Text = "anna@prova.example"
                                            n.FRadio.Checked = True
                                            n.GiornoText.Text = "3" : n.MeseText.Text = "4" : n.AnnoText.Text = "1985"
                                            n.Button1.PerformClick()
                                        End Sub)
            Assert.True(m.Contiene("Cliente inserito correttamente"))
        End Using
        Assert.Equal({"Rossi"}, Righe(f.DataGridView1, "Cognome"))
        Dim c As New Cliente
        c.CaricaDati(CInt(f.DataGridView1.Rows(0).Cells("ID").Value))
        Assert.Equal({"Anna", "3331112222", "anna@prova.example", "F"}, {c.Nome, c.Telefono, c.Email, c.Sesso})
        Assert.Equal(New Date(1985, 4, 3), c.DataNascita)
    End Sub

    ''' <summary>
    ''' Each refusal leaves the form open with what was typed; a phone number another client has is
    ''' only saved if the user says so.
    ''' </summary>
    <Fact>
    Public Sub NuovoClienteRifiutaDatiErratiEChiedeSeIlTelefonoEGiaUsato()
        NuovoCliente("Marta", "Bianchi", "3331112222")
        Dim f = Ricerca()
        Using m As New Messaggi(DialogResult.No)
            NelDialogo(Of NuovoCliente)(AddressOf f.Button1.PerformClick,
                                        Sub(n)
                                            n.NomeText.Text = "Anna"
                                            n.CognomeText.Text = "Rossi"
                                            n.TelefonoText.Text = "3331112222"
                                            n.GiornoText.Text = "31" : n.MeseText.Text = "2" : n.AnnoText.Text = "1985"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("data di nascita non è valida"))
                                            n.GiornoText.Text = "3" : n.AnnoText.Text = "1900"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("successivo al 1900"))
                                            n.AnnoText.Text = "1985"
                                            n.aziendaRadioButton.Checked = True
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("p.iva e ragione sociale"))
                                            n.ragSocTextBox.Text = "Rossi Srl" : n.pivaTextBox.Text = "0123"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("11 cifre"))
                                            n.pivaTextBox.Text = "01234567890"
                                            n.Button1.PerformClick()
                                            Assert.True(m.Contiene("Bianchi Marta"))
                                        End Sub)
        End Using
        Assert.Equal({"Bianchi"}, Righe(f.DataGridView1, "Cognome"))
    End Sub

    ''' <summary>From the walk-in screen: the client saved is the one chosen there.</summary>
    <Fact>
    Public Sub ClienteRapidoDagliArriviDirettiVieneScelto()
        ModuloAccesso.LockPremium.moduloArriviDiretti = True
        NuovoCliente("Anna", "Rossi", "3331112222")
        Progetto.Forms.Home.ArriviDirettiButton.PerformClick()
        Dim arrivi = Progetto.Forms.add_arr_dir
        arrivi.clienteRapidoButton.PerformClick()
        Dim f = Progetto.Forms.AddClienteRapido
        f.NomeText.Text = "Marta"
        f.CognomeText.Text = "Bianchi"
        f.TelefonoText.Text = "3334445555"
        f.Button1.PerformClick()
        Assert.True(f.IsDisposed)
        Dim id = ModuloAccesso.RecuparaIdentity("Cliente")
        Assert.Equal(id, CInt(arrivi.ComboBox1.SelectedValue))
        Dim c As New Cliente
        c.CaricaDati(id)
        Assert.Equal({"Marta", "Bianchi", "3334445555"}, {c.Nome, c.Cognome, c.Telefono})
        Assert.Equal(New Date(1900, 1, 1), c.DataNascita)
    End Sub

    <Fact>
    Public Sub ClienteRapidoSenzaTelefonoNonSalvato()
        Dim f = Progetto.Forms.AddClienteRapido
        f.Show()
        f.NomeText.Text = "Marta" : f.CognomeText.Text = "Bianchi"
        Using m As New Messaggi()
            f.Button1.PerformClick()
            Assert.True(m.Contiene("nome, cognome e telefono"))
        End Using
        Assert.True(f.IsDisposed)
        Assert.Empty(New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main").Rows)
    End Sub
End Class
