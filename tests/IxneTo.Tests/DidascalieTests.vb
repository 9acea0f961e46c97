Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Items and check boxes of the forms that the code reads back, on a fresh database: the account
''' kinds of NuovaOperatrice, which the form saves by their position as Utente.TipoDiAccount, and
''' the fiscal receipt box of NuovaFattura, which follows the sales settings.
''' </summary>
<Collection("Programma")>
Public Class DidascalieTests
    Implements IDisposable

    Private ReadOnly risposte As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly cloud As Boolean = LockPremium.IxneTo_Cloud
    Private ReadOnly trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly culturaUI As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        TestDb.Apri()
        ModuloAccesso.UtenteLoggato = New Utente With {.ID = 1, .CodiceCentro = "1"}
        ModuloAccesso.CentroUtente = New Centro With {.ID = 1}
        ' Message boxes and the dialogs the login opens are answered as a user would.
        AddHandler risposte.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.Modal Then f.DialogResult = DialogResult.OK : f.Close()
                                      Next
                                  End Sub
        risposte.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        risposte.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        LockPremium.IxneTo_Cloud = cloud
        GestioneTrial.variabiliTrial.trialActive = trial
        Thread.CurrentThread.CurrentCulture = cultura
        Thread.CurrentThread.CurrentUICulture = culturaUI
    End Sub

    ''' <summary>Fills NuovaOperatrice as a user would, picking the account kind by its caption, and saves.</summary>
    Private Shared Sub NuovoUtente(username As String, tipo As String)
        Using f As New NuovaOperatrice
            f.Show()
            f.NomeText.Text = "Giulia"
            f.CognomeText.Text = username
            f.CellulareText.Text = "3331234567"
            f.IndirizzoText.Text = "Via Roma 1"
            f.CittàText.Text = "Roma"
            f.ProvinciaText.Text = "RM"
            f.CapText.Text = "00100"
            f.UserText.Text = username
            f.PasswordText.Text = "segreta"
            f.TipoCombo.SelectedIndex = f.TipoCombo.FindStringExact(tipo)
            f.Button1.PerformClick()
        End Using
    End Sub

    Private Shared Sub Accedi(username As String)
        ModuloAccesso.UtenteLoggato = New Utente
        Dim l As New Login
        l.Show()
        l.UsernameTextBox.Text = username
        l.PasswordTextBox.Text = "segreta"
        l.OK.PerformClick()
        Assert.True(l.IsDisposed)
        Assert.Equal(username, ModuloAccesso.UtenteLoggato.Username)
        For Each f As Form In Application.OpenForms.OfType(Of Home).ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub OperatoreConAccessoEAmministratoreCreatiDaNuovaOperatriceEntrano()
        LockPremium.IxneTo_Cloud = False
        NuovoUtente("bianchi", "Operatore con accesso")
        Accedi("bianchi")
        Assert.Equal(Utente.TipoDiAccount.OperatoreConAccesso, ModuloAccesso.UtenteLoggato.CategoriaAccount)

        ' The third kind is offered with the cloud licence only, and makes an administrator.
        LockPremium.IxneTo_Cloud = True
        ModuloAccesso.UtenteLoggato = New Utente With {.ID = 1, .CodiceCentro = "1"}
        NuovoUtente("verdi", "Amministratore")
        Accedi("verdi")
        Assert.Equal(Utente.TipoDiAccount.Amministratore, ModuloAccesso.UtenteLoggato.CategoriaAccount)
    End Sub

    ''' <summary>A sale of one line to a new client, through NuovaFattura as the program opens it.</summary>
    Private Shared Function Vendi(fiscaleSpuntato As Boolean) As Integer
        Dim f = Global.IxneTo.My.MyProject.Forms.NuovaFattura
        f.Show()
        Application.DoEvents()
        Assert.Equal(fiscaleSpuntato, f.StampaFiscaleCheck.Checked)
        f.RadioButton2.Checked = True
        f.CognomeText.Text = "Neri"
        f.NomeText.Text = "Anna"
        f.TelefonoText.Text = "3339998887"
        With f.DataGridView1.Rows(0)
            .Cells("Descrizione").Value = "Piega"
            .Cells("Prezzo").Value = 20D
            .Cells("PrezzoTot").Value = 20D
        End With
        f.AggiornaTotali()
        f.SalvaButton.PerformClick()
        Application.DoEvents()
        If Not f.IsDisposed Then f.Close()
        Return New Acq().ReturnEntireDT().Rows.Count
    End Function

    <Fact>
    Public Sub ConLaStampanteFiscaleLoScontrinoSegueLaSceltaDelleImpostazioni()
        risposte.Stop()
        Dim fiscale = LockPremium.StampaScontrinoFiscale
        Dim scontrino = ModuloImpostazioni._creaScontrinoDefault
        LockPremium.StampaScontrinoFiscale = True
        Try
            ModuloImpostazioni.CaricaDatiImpostazioni(New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            Using m As New Messaggi(DialogResult.Yes)
                ' The receipt is ticked by default, and without a printer port the sale stops.
                Assert.Equal(0, Vendi(True))
                Assert.Contains("Selezionare prima la porta della stampante dalle impostazioni!", m.Testi)

                ' "NON selezionato di default" in the sales settings, opened from the payments list,
                ' lets the sale through.
                Global.IxneTo.My.MyProject.Forms.GestioneIncassi.Show()
                Using s As New impostazioniGestInc
                    s.Show()
                    s.scontrinoNonSelRadioButton.Checked = True
                    s.salvaButton.PerformClick()
                End Using
                Assert.Equal(1, Vendi(False))
                Assert.Contains("Incasso registrato correttamente!", m.Testi)
            End Using
        Finally
            LockPremium.StampaScontrinoFiscale = fiscale
            ModuloImpostazioni._creaScontrinoDefault = scontrino
        End Try
    End Sub

End Class
