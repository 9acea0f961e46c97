Imports System.Data.SqlServerCe
Imports System.Windows.Forms

''' <summary>
''' bkp.exe, which Home starts when the program closes, run on a fresh database in a folder of its
''' own as the program's folder. The message boxes it shows are counted and closed. And the
''' folder for the copies as the settings save it.
''' </summary>
Public Class BackupTests
    Implements IDisposable

    Private ReadOnly cartella As String = Path.GetDirectoryName(TestDb.Crea().Substring("Data Source=".Length))
    Private ReadOnly destinazione As String = Directory.CreateDirectory(Path.Combine(cartella, "copie")).FullName
    Private ReadOnly risposte As New Timer With {.Interval = 100}
    Private avvisi As Integer

    Public Sub New()
        File.WriteAllText(Path.Combine(cartella, "StringText.txt"), "")
        Using c As New SqlCeConnection("Data Source=" & Path.Combine(cartella, "IxneTo.sdf")), cmd As New SqlCeCommand("UPDATE Impostazioni SET BackupEnabled = 1, BackupPathDefault = 0, BackupPath = @p", c)
            cmd.Parameters.AddWithValue("@p", destinazione)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        AddHandler risposte.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                          avvisi += 1
                                          f.Close()
                                      Next
                                  End Sub
        risposte.Start()
        Blocca()
        avvisi = 0
    End Sub

    ''' <summary>
    ''' Every module locked, as on a fresh install. In a method of its own, so that the flags are
    ''' first made (Premium reads the database beside the test host and shows a box when there is
    ''' none) only once the boxes are being closed.
    ''' </summary>
    Private Sub Blocca()
        bkp.publicVar.LockPremium.Backup_USB = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        risposte.Dispose()
    End Sub

    <Fact>
    Public Sub ConIlModuloBackupCopiaIlDatabaseNellaCartellaScelta()
        bkp.publicVar.LockPremium.Backup_USB = True
        bkp.Avvio.EseguiBackup(cartella)
        Dim copia = Assert.Single(Directory.GetFiles(destinazione, "sdfbkp-" & Now.ToShortDateString.Replace("/", "-") & " *.bk"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(cartella, "IxneTo.sdf")), File.ReadAllBytes(copia))
        Assert.Equal(0, avvisi)
    End Sub

    <Fact>
    Public Sub SenzaDatiDiSbloccoNonCopiaNullaEAvvisa()
        bkp.Avvio.EseguiBackup(cartella)
        Assert.Empty(Directory.GetFiles(destinazione))
        Assert.Equal(1, avvisi)
    End Sub

    ''' <summary>
    ''' The desktop (the default folder) chosen in the settings in place of a folder of one's own is
    ''' what they read back. The settings window is modal: the closing of modal windows above is
    ''' stopped and the program's boxes are answered as in the other settings tests.
    ''' </summary>
    <Fact>
    Public Sub CartellaPredefinitaSceltaNelleImpostazioniRiletta()
        risposte.Stop()
        Dim impostazioni = Avvio.FotoImpostazioni()
        ModuloAccesso.Conn.ConnectionString = "Data Source=" & Path.Combine(cartella, "IxneTo.sdf")
        Dim esci = Schermi.AccediAdmin()
        Try
            ModuloAccesso.LockPremium.Backup_USB = True
            Using New Messaggi()
                ManutenzioneTests.NelleImpostazioni(Sub(f)
                                                        Assert.True(f.BackCustomPathRadio.Checked)
                                                        ManutenzioneTests.Indirizzo(f)
                                                        f.BackPathDefaultRadio.Checked = True
                                                        f.Button1.PerformClick()
                                                    End Sub)
            End Using
            ManutenzioneTests.NelleImpostazioni(Sub(f) Assert.True(f.BackPathDefaultRadio.Checked))
        Finally
            esci()
            impostazioni()
        End Try
    End Sub

End Class
