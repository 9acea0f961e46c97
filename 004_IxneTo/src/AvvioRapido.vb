' Quick-start panel shown inside the Home MDI parent: its buttons open a help form chosen by the
' selected language, start external pages with Process.Start, or forward to Home's menu handlers.
' On load it applies the colour theme, shows a centre picker only to administrators with the
' multi-centre module, and enables the social button from the planner permission. Committing a new
' centre rewrites the logged-in user's centre code, reloads centre and settings data, closes the
' other MDI children and drops the shared cached tables.
Option Compare Text
Public Class AvvioRapido

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles AiutaButton.Click
        If MultiLangModule.LinguaSelezionata = LanguageEnum.it Then
            FunzioniFormMDI.ApriForm(AiutaciAMigliorare, Home)
        Else
            FunzioniFormMDI.ApriForm(AiutaciMulti, Home)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles ModuliButton.Click
        ' The reseller module takes precedence; with it on and an empty list address, the click
        ' does nothing.
        If LockPremium.moduloRivenditore Then
            If _rivListino <> String.Empty _
           Then Process.Start(_rivListino)
        Else
            If LockPremium.NascondiModuliAggiuntivi Then
                Process.Start("https://www.youtube.com/watch?v=EXAMPLE0001")
            Else
                Home.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem_Click()
            End If
        End If
    End Sub

    Private Sub AvvioRapido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = Color.FromArgb(ColorTheme)
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            If LockPremium.moduloGestioneMultiCentro Then
                GroupBox2.Visible = True
                CaricaCentriInComboBox(CentriComboBox)
                ' Preselects the administrator's current centre by value.
                CentriComboBox.SelectedValue = CInt(UtenteLoggato.CodiceCentro)
            End If
        End If

        FBButton.Enabled = UtenteLoggato.Permessi.Planner

        ' Relabels the button to match its click handler, which opens a video under the same flag.
        If LockPremium.NascondiModuliAggiuntivi Then
            ModuliButton.Text = My.Resources.avviorapido_01
            ModuliButton.Image = My.Resources._1487863466_youtube_circle
        End If

    End Sub

    Private Sub CentriComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CentriComboBox.SelectionChangeCommitted
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then

            ' Centre data and settings are reloaded before the forms close and the caches clear,
            ' so the cash and bank IDs are read afterwards for the new centre.
            UtenteLoggato.CodiceCentro = CentriComboBox.SelectedValue
            CentroUtente.CaricaDati(CInt(CentriComboBox.SelectedValue))

            CaricaDatiImpostazioni(New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            closeallform()
            ' Discards the shared tables so none of the previous centre's data stays cached here.
            _dtAppPublic = Nothing
            _DtAcqPublic = Nothing
            _DtTrattPublic = Nothing
            _DtProdPublic = Nothing
            _DtPromoPublic = Nothing
            _dtClientiPublic = Nothing
            _dtCabineAllPublic = Nothing
            _dtCabinePublic = Nothing
            _DtAcqPublic = Nothing
            _dtAcqTrPublic = Nothing
            _DtAcquistiPublic = Nothing
            _dtOpPublic = Nothing
            _dtCategoriePublic = Nothing
            _idCassaPublic = New Movimento().ReturnIDCassaBanca("Cassa")
            _idBancaPublic = New Movimento().ReturnIDCassaBanca("Banca")

        End If
    End Sub

    Private Sub closeallform()
        For Each frm As Form In Home.MdiChildren
            ' Option Compare Text makes these name checks case-insensitive, so only this panel and
            ' NotifyArea stay open.
            If (frm.Name <> "AvvioRapido") And (frm.Name <> "NotifyArea") Then
                frm.Close()
            End If
        Next
    End Sub

    Private Sub LogoutButton_Click(sender As Object, e As EventArgs) Handles ContattaciButton.Click
        Home.AssistenzaToolStripMenuItem_Click()
    End Sub

    Private Sub FBButton_Click(sender As Object, e As EventArgs) Handles FBButton.Click
        ' AndAlso uses the reseller page only when one is set; otherwise the default page opens.
        If LockPremium.moduloRivenditore AndAlso _rivFbPage <> String.Empty Then
            Process.Start(_rivFbPage)
        Else
            Process.Start("https://www.facebook.com/ExamplePage-000000000000000/")
        End If

    End Sub
End Class
