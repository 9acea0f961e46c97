Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Controls that the code shows only under a licence module start hidden. After a login as
''' admin/admin with no module on, Home has no centres, prima nota or user-switch entries, and
''' with PrimaNota on the prima nota section appears. The other screens open with their gated
''' controls hidden. Every dialog is answered Yes.
''' </summary>
<Collection("Programma")>
Public Class LicenzaVisibilitaTests
    Implements IDisposable

    Private ReadOnly risposte As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly trial As Boolean = GestioneTrial.variabiliTrial.trialActive
    Private ReadOnly primaNotaPrima As Boolean = ModuloAccesso.LockPremium.PrimaNota
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly culturaUI As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        TestDb.Apri()
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro With {.ID = 0}
        AddHandler risposte.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.Modal Then f.DialogResult = DialogResult.Yes : f.Close()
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
        GestioneTrial.variabiliTrial.trialActive = trial
        ModuloAccesso.LockPremium.PrimaNota = primaNotaPrima
        Thread.CurrentThread.CurrentCulture = cultura
        Thread.CurrentThread.CurrentUICulture = culturaUI
    End Sub

    Private Shared Function Accedi() As Home
        Dim f As New Login
        f.Show()
        f.UsernameTextBox.Text = "admin"
        f.PasswordTextBox.Text = "admin"
        f.OK.PerformClick()
        Return Application.OpenForms.OfType(Of Home).Single()
    End Function

    Private Shared Function VociPrimaNota(h As Home) As ToolStripItem()
        Return {h.PrimaNotaLabel, h.PrimaNotaSeparator, h.QuadraturaButton, h.MovimentiButton, h.PrimaNota2Separator}
    End Function

    <Fact>
    Public Sub SenzaModuliHomeNascondeLeVociConLicenza()
        Dim h = Accedi()
        Assert.Empty(From voce In VociPrimaNota(h).Concat({h.CentriToolStrip, h.SwitchToolStripMenuItem}) Where voce.Available Select voce.Name)
    End Sub

    <Fact>
    Public Sub ConPrimaNotaHomeMostraLaPrimaNota()
        ModuloAccesso.LockPremium.PrimaNota = True
        Dim h = Accedi()
        Assert.All(VociPrimaNota(h), Sub(voce) Assert.True(voce.Available, voce.Name))
        Assert.False(h.CentriToolStrip.Available)
    End Sub

    <Fact>
    Public Sub SenzaModuliLeSchermateNascondonoIControlliConLicenza()
        Accedi()
        Dim cliente As New NuovoCliente, vendita As New NuovaFattura, categoria As New ModificaDialog
        Dim prodotto As New ModificaProdotto, impostazioni As New Impostazioni
        For Each f As Form In {cliente, vendita, categoria, prodotto, impostazioni}
            f.Show()
        Next
        impostazioni.TabControl1.SelectedTab = impostazioni.TabPage2
        Application.DoEvents()
        Dim conLicenza As Control() = {cliente.PresentatoLabel, cliente.PresentatoComboBox, vendita.bolloPanel, vendita.couponCheckBox,
                                  categoria.scontofissoPanel, prodotto.scontofissoPanel, impostazioni.invertiCheckBox}
        Assert.Empty(From c In conLicenza Where c.Visible Select c.Name)
    End Sub
End Class
