Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The Login form on a fresh database (admin/admin, centre 1): the right password opens Home with
''' the user and the centre loaded; a wrong or empty one leaves nobody logged in and the form open.
''' Every dialog the login opens is closed as a user would.
''' </summary>
<Collection("Programma")>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' This Windows Forms timer ticks on the UI thread every 100 ms. Its ticks keep running while a
    ''' modal dialog pumps messages, so every dialog opened during login gets answered Yes and
    ''' closed.
    ''' </summary>
    Private ReadOnly risposte As New System.Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>
    ''' These shared values and the thread cultures are captured before the test changes anything,
    ''' and Dispose puts them back.
    ''' </summary>
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly culturaUI As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        TestDb.Apri()
        ' The user is reset to an empty one and the centre ID to 0. An ID of 0 after a login
        ' attempt then means nobody is logged in.
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro With {.ID = 0}
        AddHandler risposte.Tick, Sub()
                                      ' ToList takes a copy first, because closing a form changes
                                      ' Application.OpenForms while it is being looped over.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.Modal Then f.DialogResult = DialogResult.Yes : f.Close()
                                      Next
                                  End Sub
        risposte.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        risposte.Dispose()
        ' Home and the windows it opens.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        GestioneTrial.variabiliTrial.trialActive = trial
        Thread.CurrentThread.CurrentCulture = cultura
        Thread.CurrentThread.CurrentUICulture = culturaUI
    End Sub

    Private Shared Function Accedi(nome As String, password As String) As Login
        Dim f As New Login
        f.Show()
        f.UsernameTextBox.Text = nome
        f.PasswordTextBox.Text = password
        ' PerformClick runs the OK handler at once. The login and any dialogs, which the timer
        ' closes, are finished before Accedi returns.
        f.OK.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub AdminAdminApreHomeConUtenteECentro()
        Dim f = Accedi("admin", "admin")
        ' After a successful login the form has closed and been disposed. After a failed one it
        ' stays open, and the other test then disposes it through Using.
        Assert.True(f.IsDisposed)
        Assert.Single(Application.OpenForms.OfType(Of Home))
        Assert.Equal(1, ModuloAccesso.UtenteLoggato.ID)
        Assert.Equal(Utente.TipoDiAccount.Amministratore, ModuloAccesso.UtenteLoggato.CategoriaAccount)
        Assert.Equal(1, ModuloAccesso.CentroUtente.ID)
    End Sub

    <Fact>
    Public Sub PasswordErrataOVuotaNonFaEntrareNessuno()
        For Each password In {"sbagliata", ""}
            Using f = Accedi("admin", password)
                Assert.False(f.IsDisposed)
                Assert.Equal(0, ModuloAccesso.UtenteLoggato.ID)
                Assert.Empty(Application.OpenForms.OfType(Of Home))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PasswordConMaiuscoleDiverseNonFaEntrare()
        ' The same password in capital letters is refused, so the password check is
        ' case-sensitive.
        Assert.False(ModuloAccesso.UtenteLoggato.Login("admin", "ADMIN", False))
        Assert.Equal(0, ModuloAccesso.UtenteLoggato.ID)
    End Sub
End Class
