' An introductory form whose link labels either open tutorial videos in the default web handler or
' jump into other parts of the application. Some links show the Impostazioni form, optionally
' switching it to a given tab, and others click buttons on the Home form through code. Only the
' LinkIxneTo link closes the form, after storing the checkbox choice in SkipIntro and passing a
' fresh SqlCeConnection to AggiornaImpostazioniMySettings.
Imports System.Data.SqlServerCe

Public Class Intro
    Private Sub SetStringLang() Handles MyBase.Load


    End Sub

    Dim _internetWarning As String = My.Resources.intro_01

    Private Sub LinkIxneTo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkIxneTo.LinkClicked
        ' SkipIntro is assigned before the settings call, so the checkbox state is already set
        ' when that call runs.
        SkipIntro = CheckBox1.Checked
        AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
        Me.Close()

    End Sub

    Private Sub LinkVendite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkVendite.LinkClicked
        apriVideo("https://www.youtube.com/v/kwnVaFkjESs&autoplay=1")
    End Sub

    Private Sub TrattamentiLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TrattamentiLink.LinkClicked
        apriVideo("https://www.youtube.com/v/U7VOvi3l4PY&autoplay=1")
    End Sub

    Private Sub LinkProdotti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkProdotti.LinkClicked
        apriVideo("https://www.youtube.com/v/j0Hu2p99qwY&autoplay=1")
    End Sub

    ''' <summary>
    ''' Process.Start is given a web address rather than an executable, so the shell opens it in the
    ''' associated browser.
    ''' </summary>
    Sub apriVideo(ByVal link As String)
        System.Diagnostics.Process.Start(link)
    End Sub

    Private Sub LinkOperatori_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkOperatori.LinkClicked
        apriVideo("https://www.youtube.com/v/D4oZbD6ST1k&autoplay=1")
    End Sub

    Private Sub GeneraleLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles GeneraleLink.LinkClicked
        apriVideo("https://www.youtube.com/v/4tX9tzejGqE&autoplay=1")
    End Sub

    Private Sub AnagraficaLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AnagraficaLink.LinkClicked
        Impostazioni.Show()
    End Sub

    Private Sub LinkIntervallo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkIntervallo.LinkClicked
        Impostazioni.Show()
        ' TabPages is zero-based, so index 1 selects the second tab; Show runs first so the form
        ' is displayed before its tab changes.
        Impostazioni.TabControl1.SelectedTab = Impostazioni.TabControl1.TabPages(1)
    End Sub

    Private Sub LinkTrattamenti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTrattamenti.LinkClicked
        ' PerformClick raises the Click event of Home's item as if the user had clicked it.
        Home.TrattamentiToolStrip.PerformClick()
    End Sub

    Private Sub CabineLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CabineLabel.LinkClicked
        Home.CabineButton.PerformClick()
    End Sub

    Private Sub Linkmoneta_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linkmoneta.LinkClicked
        Impostazioni.Show()
        ' Index 2 selects the third tab of the same TabControl.
        Impostazioni.TabControl1.SelectedTab = Impostazioni.TabControl1.TabPages(2)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' This calls Process.Start directly instead of going through apriVideo, with the same
        ' effect.
        Process.Start("https://www.youtube.com/watch?v=rU9wj2RSP-k")
    End Sub
End Class
