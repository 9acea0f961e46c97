Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The link of the online-bookings app sent to a client by WhatsApp from the client's card, as the
''' admin opens it from the clients' search on a fresh database of a centre whose app is enabled.
''' </summary>
<Collection("Programma")>
Public Class ClientiAppTests
    Implements IDisposable

    Private ReadOnly esci As Action
    Private ReadOnly appPrima As Boolean = dtPublic.appEnabled
    Private Const Testo As String = "&text=Salve, ecco il link per prenotare i tuoi appuntamenti online: "

    Public Sub New()
        TestDb.Apri()
        dtPublic._dtClientiPublic = Nothing
        esci = Schermi.AccediAdmin()
        dtPublic.appEnabled = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        dtPublic.appEnabled = appPrima
    End Sub

    ''' <summary>
    ''' Each button opens WhatsApp on the client's number, with the country code in front, and the
    ''' link of its store; without a number the user is asked for it.
    ''' </summary>
    <Fact>
    Public Sub IlLinkDellAppVaAlNumeroDelClienteColTestoDelNegozio()
        Call New Cliente("Anna", "Rossi", New Date(1990, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Progetto.Forms.Home.ClientiToolStrip.PerformClick()
        Dim android, iphone As Boolean
        Using m As New Messaggi(DialogResult.OK)
            Using Schermi.AllApertura(Of ModCliente)(Sub(scheda)
                                                         Using b As New Browser("https://api.whatsapp.com/send?phone=393331112222" & Testo & "https://play.google.com/store/apps/details?id=com.example.ixneto&gl=IT")
                                                             scheda.sendAppLinkAndroidButton.PerformClick()
                                                             android = b.Aperto()
                                                         End Using
                                                         Using b As New Browser("https://api.whatsapp.com/send?phone=393331112222" & Testo & "http://www.salon-booking.example/webapp")
                                                             scheda.sendAppLinkiPhoneButton.PerformClick()
                                                             iphone = b.Aperto()
                                                         End Using
                                                         scheda.TelefonoText.Text = ""
                                                         scheda.sendAppLinkAndroidButton.PerformClick()
                                                         scheda.Close()
                                                     End Sub)
                Schermi.Clic(Progetto.Forms.RicercaCliente.DataGridView1, "MOD", 0)
            End Using
            Assert.Equal({"Inserire il numero di telefono!"}, m.Testi)
        End Using
        Assert.True(android)
        Assert.True(iphone)
    End Sub
End Class
