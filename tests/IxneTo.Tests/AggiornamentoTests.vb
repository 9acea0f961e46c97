Imports System.Collections.ObjectModel
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports Mono.Data.Sqlite

''' <summary>
''' The database update and a start without a database beside the program, with the stand-in of the
''' vendor's server offering the empty database of a new installation.
''' </summary>
<Collection("Programma")>
Public Class AggiornamentoTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    ''' <summary>
    ''' The fixture's service supplies the data folder that the start test edits: the server's
    ''' `update/IxneTo/IxneTo.zip`.
    ''' </summary>
    Private ReadOnly servizio As ServizioCalvoDor
    ''' <summary>
    ''' The constructor deletes this temp path, so each test starts without a file left there by an
    ''' earlier run.
    ''' </summary>
    Private ReadOnly modello As String = Path.Combine(Path.GetTempPath(), "tempIxneTo.sdf")
    ''' <summary>
    ''' The start test expects the program's connection to end up on this path under the user's
    ''' application data. The file is deleted before and after each test, so the start always finds
    ''' no database here.
    ''' </summary>
    Private ReadOnly installato As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "IxneTo", "IxneTo.sdf")
    ''' <summary>
    ''' This lives for the whole test and is disposed first in Dispose, before the remaining forms
    ''' are closed.
    ''' </summary>
    Private ReadOnly m As New Messaggi(DialogResult.OK)
    ''' <summary>
    ''' The login state and culture are read when xUnit builds the instance for a test, and Dispose
    ''' writes them back after the test's starts and logins.
    ''' </summary>
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        File.Delete(modello)
        If File.Exists(installato) Then File.Delete(installato)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m.Dispose()
        ' The forms are copied to a list first, because closing a form removes it from
        ' `Application.OpenForms` and would change the collection under the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        If File.Exists(installato) Then File.Delete(installato)
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        Threading.Thread.CurrentThread.CurrentCulture = cultura
        Threading.Thread.CurrentThread.CurrentUICulture = cultura
    End Sub

    <Fact>
    Public Sub LAggiornamentoDiUnDatabaseVecchioPortaLaVersioneNuovaETieneIClienti()
        Dim cs = TestDb.Apri()
        Using c As New SqlCeConnection(cs), cmd As New SqlCeCommand("UPDATE version SET v = '0.9.0.0'", c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' This client is written before the update, and exactly one 'Rossi' must still be there
        ' afterwards, deleted rows included.
        Call New Cliente("Anna", "Rossi", New Date(1900, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        Dim copie = Path.Combine(Application.StartupPath, "upd-bk")
        ' The backup files that already exist are snapshotted, so the check below sees only the
        ' copy this update makes. When the folder doesn't exist yet, the snapshot is an empty
        ' array.
        Dim primaCopie = If(Directory.Exists(copie), Directory.GetFiles(copie), {})
        ' As the start runs it.
        Using f As New UpdaterDB
            Assert.True(f.AggiornamentoSiNo())
            f.ShowDialog()
            ' After `ShowDialog` the database carries the new version, so no further update is
            ' due.
            Assert.False(f.AggiornamentoSiNo())
        End Using
        Assert.Equal(1, New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main").Select("Cognome='Rossi'").Length)
        ' `Assert.Single` fails on zero copies or on more than one. The copy is deleted so the
        ' folder doesn't grow across runs.
        Dim copia = Assert.Single(Directory.GetFiles(copie).Except(primaCopie))
        File.Delete(copia)
    End Sub

    <Fact>
    Public Sub UnAvvioSenzaDatabaseAccantoAlProgrammaApreQuelloMessoAPostoEFaEntrareLAdmin()
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "IxneTo.sdf")))
        ' The empty database the server offers carries the version of the program that downloads it.
        Using c As New SqliteConnection("Data Source=" & Path.Combine(servizio.Dati, "update", "IxneTo", "IxneTo.zip")), cmd As New SqliteCommand("UPDATE version SET v = @v", c)
            cmd.Parameters.AddWithValue("@v", Application.ProductVersion)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' The first start of an account asks for the edition and the contract, the first login for
        ' the centre's data: a user goes on, accepts and closes.
        Dim visti As New HashSet(Of Form)
        ' The timer ticks on the UI thread while `Avvia` is blocked in modal dialogs. `visti`
        ' makes each dialog get handled once, even if it is still open on later ticks.
        ' `BeginInvoke` posts the click, so the tick returns before the click's work runs.
        Using utente As New Timer With {.Interval = 100}
            AddHandler utente.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not visti.Contains(x)).ToList()
                                            visti.Add(f)
                                            If TypeOf f Is SelezionaSw Then
                                                f.BeginInvoke(Sub() CType(f, SelezionaSw).Avanti_Button.PerformClick())
                                            ElseIf TypeOf f Is Contratto Then
                                                f.BeginInvoke(Sub() CType(f, Contratto).AccettoButton.PerformClick())
                                            ElseIf f.GetType().Name <> "MessageBoxForm" Then
                                                f.Close()
                                            End If
                                        Next
                                    End Sub
            utente.Start()
            Assert.True(Avvia())
            ' The connection reports its data source with forward slashes, so the expected path is
            ' normalised the same way.
            Assert.Equal(installato.Replace("\", "/"), ModuloAccesso.Conn.DataSource)
            Dim accesso As New Login
            accesso.Show()
            accesso.UsernameTextBox.Text = "admin"
            accesso.PasswordTextBox.Text = "admin"
            accesso.OK.PerformClick()
        End Using
        ' The admin account is expected to have ID 1.
        Assert.Equal(1, ModuloAccesso.UtenteLoggato.ID)
        Assert.Single(Application.OpenForms.OfType(Of Home))
        ' The next start keeps the database and what was written in it.
        Call New Cliente("Anna", "Rossi", New Date(1900, 1, 1), "", "F", "", "", "", "3331112222", "", "", "", "", "", "", "", "", "", ModuloAccesso.CentroUtente).addnewcliente(False)
        ' A second start runs with the database already in place, so it must keep the client
        ' written after the first one.
        Assert.True(Avvia())
        Assert.Single(New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main").Select("Cognome='Rossi'"))
    End Sub

    ''' <summary>The program's start, as the application framework runs it before the login window.</summary>
    Private Shared Function Avvia() As Boolean
        ' `OnStartup` is protected on `WindowsFormsApplicationBase`, so reflection is used to call
        ' it on a new `MyApplication` with an empty command line. Its Boolean result says whether
        ' the start goes on.
        Dim avvio = GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CBool(avvio.Invoke(New Global.IxneTo.My.MyApplication(), {New StartupEventArgs(New ReadOnlyCollection(Of String)(New List(Of String)))}))
    End Function
End Class
