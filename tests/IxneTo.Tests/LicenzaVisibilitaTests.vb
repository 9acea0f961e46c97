Imports System.Windows.Forms

''' <summary>
''' Controls that the code shows only under a licence module start hidden. After a login as
''' admin/admin with no module on, Home has no centres, prima nota or user-switch entries, and
''' with PrimaNota on the prima nota section appears. The other screens open with their gated
''' controls hidden. The admin logs in through the Login form (Sessione).
''' </summary>
<Collection("Programma")>
Public Class LicenzaVisibilitaTests
    Implements IDisposable

    Private ReadOnly primaNotaPrima As Boolean = ModuloAccesso.LockPremium.PrimaNota
    Private sessione As Sessione

    Public Sub New()
        TestDb.Apri()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        sessione?.Dispose()
        ModuloAccesso.LockPremium.PrimaNota = primaNotaPrima
    End Sub

    Private Function Accedi() As Home
        sessione = New Sessione()
        Return sessione.Home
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
