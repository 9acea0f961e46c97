Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The program's update from the main window (IxneTo ▸ Aggiorna IxneTo), with the stand-in of the
''' vendor's server publishing the released program's setup.
''' </summary>
<Collection("Programma")>
Public Class AggiornamentoProgrammaTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    Private ReadOnly servizio As ServizioCalvoDor
    Private ReadOnly esci As Action
    ''' <summary>Where the update puts the setup it downloads.</summary>
    Private ReadOnly scaricato As String = Path.Combine(Path.GetTempPath(), "IxneTo_-_Update.exe")

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        File.Delete(scaricato)
        TestDb.Apri()
        esci = Schermi.AccediAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        esci()
        File.Delete(scaricato)
    End Sub

    ''' <summary>
    ''' The update downloads the setup that the server publishes for the program, starts it and
    ''' closes the program's windows, so that the setup can replace the program's files.
    ''' </summary>
    <Fact>
    Public Sub AggiornaScaricaIlSetupPubblicatoLoAvviaEChiudeIlProgramma()
        Aggiorna("IxneTo - setup.exe")
    End Sub

    ''' <summary>The portable program (lang.ns beside it) downloads and starts the setup's portable variant.</summary>
    <Fact>
    Public Sub PortatileScaricaIlSetupUSBELoAvvia()
        ModuloAccesso.LockPremium.IxneTo_USB = True
        Aggiorna("IxneTo - setup_USB.exe")
    End Sub

    ''' <summary>Updates from the main window: the setup downloaded is the server's file of that name, started once.</summary>
    Private Sub Aggiorna(setupPubblicato As String)
        Progetto.Forms.Home.AggiornaIxneToToolStripMenuItem.PerformClick()
        Assert.Equal(File.ReadAllBytes(Path.Combine(servizio.Dati, "update", "IxneTo", setupPubblicato)), File.ReadAllBytes(scaricato))
        Dim setup = Process.GetProcesses().Where(Function(p) RigaDiComando(p).Contains("IxneTo_-_Update.exe") AndAlso RigaDiComando(p).Contains(Path.GetTempPath())).ToList()
        setup.ForEach(Sub(p) p.Kill())
        Assert.Single(setup)
        Assert.Empty(Application.OpenForms)
    End Sub

    ''' <summary>The command line a process was started with, as the system keeps it.</summary>
    Private Shared Function RigaDiComando(p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
