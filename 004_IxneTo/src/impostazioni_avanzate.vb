' Advanced settings window for the availability search engine and related options. On load it
' copies global setting values and license flags into its controls. On confirm it writes the
' checkbox states back through ModuloImpostazioni, using SQL Server Compact connections built from
' Conn's connection string. License flags in LockPremium decide which panels and buttons are shown
' or enabled, and the same flags are checked again when saving. Google sign-in runs on
' BackgroundWorker1 so the form stays responsive, and the status label and button text are
' refreshed from GoogleAPI.CredentialsExist after each sign-in or sign-out.
Imports System.Data.SqlServerCe

Public Class Impostazioni_avanzate
    Private IMGLIST As New ImageList

    ''' <summary>
    ''' Each checkbox starts from the matching global value, so the form opens showing the settings
    ''' currently in effect; nothing is written back until Button1 is clicked.
    ''' </summary>
    Private Sub Impostazioni_avanzate_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Button2 only opens an external video, so it is hidden whenever the reseller module flag
        ' is set.
        If LockPremium.moduloRivenditore Then Button2.Visible = False

        catTrattCheckBox.Checked = FiltroTrattamento
        filtroCabineCheckBox.Checked = FiltroCabine
        filtroMacchCheckBox.Checked = FiltroMacchinari
        UlterioreAppCheck.Checked = AnotherApp
        CheckBox4.Checked = AskSearchApp
        redimCheckBox.Checked = _redimCheckBoxApp
        dilataRigheCheck.Checked = NonDilatareRighePlanner

        ' The checkbox is loaded from the stored answer only when the module is licensed;
        ' otherwise it keeps its designer state, and Button1 still passes that state to the save
        ' call.
        sameSettingPanel.Visible = LockPremium.moduloInsAppCont
        If LockPremium.moduloInsAppCont Then
            sameSettingCheckBox.Checked = _MultiAppSameParamaterAnswer
        End If

        ' Without the license the checkbox is greyed out and not loaded from AllowMultiAppSetting,
        ' which matches Button1, where it is saved only under the same flag.
        AllowMultiAppCheck.Enabled = LockPremium.AllowMultiApp

        If LockPremium.AllowMultiApp Then AllowMultiAppCheck.Checked = AllowMultiAppSetting

        ' Fixed Italian help text rendered as HTML. It explains that the search highlights only
        ' free intervals at least as long as the treatment's set duration. It also explains that a
        ' cabin, or a machine flagged on a treatment, cannot be booked by a second operator for
        ' the same time slot.
        WebBrowser1.DocumentText = "<HTML><HEAD>" & vbTab & "<META HTTP-EQUIV=""CONTENT-TYPE"" CONTENT=""text/html; charset=utf-8"">" & vbTab & "</STYLE></HEAD><BODY LANG=""it-IT"" DIR=""LTR""><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt""><B>IL&nbsp;MOTORE&nbsp;DI&nbsp;RICERCA&nbsp;DISPONIBILITÀ&nbsp;DI&nbsp;IXNETO</B></FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt"">Nella seguente finestra vi verrà spiegato come funziona&nbsp;il&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>MOTORE&nbsp;DI&nbsp;RICERCA&nbsp;DISPONIBILITÀ'&nbsp;</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">di&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>IxneTo</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt"">La prima finestra&nbsp;di&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>IxneTo&nbsp;</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">senza usare&nbsp;il&nbsp;motore&nbsp;di&nbsp;ricerca&nbsp;vi mostra tutti i momenti in cui i vostri operatori sono occupati e tutti i momenti in cui essi sono liberi.&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B><SPAN STYLE=""background: #00ff00"">Il&nbsp;motore&nbsp;di&nbsp;ricerca&nbsp;serve invece per evidenziare in verde tutti gli intervalli&nbsp;di&nbsp;tempo dove è possibile prenotare l'appuntamento per un certo trattamento</SPAN></B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.Questo perché ogni trattamento hai preimpostato la durata. Facciamo un esempio.</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt""><I><B>Es.alle 14:00 fino alle 14:30 c'è una pressoterapia. Dalle 15:00 alle 15:45 abbiamo un massaggio decontratturante. Dobbiamo piazzare una lucepulsata da 45 minuti. Sebbene ci siano tra la presso e&nbsp;il&nbsp;massaggio30 minuti liberi non evidenzierà questo intervallo&nbsp;di&nbsp;tempo perché la luce pulsata ha bisogno&nbsp;di&nbsp;45 minuti.Evidenzierà SOLO le aree dove ci sono 45 minuti liberi. Non siete voi che dovrete fare calcoli, li farà lui</B></I></FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><I>.</I></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>QUESTOPER RIDURRE I TEMPI&nbsp;DI&nbsp;PRENOTAZIONE CHECON&nbsp;IL&nbsp;NOSTRO&nbsp;MOTORE&nbsp;DI&nbsp;RICERCA&nbsp;DIVERRANNO IMMEDIATI</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" ALIGN=CENTER STYLE=""margin-bottom: 0in""><FONT COLOR=""#ff9900""><FONT SIZE=4 STYLE=""font-size: 13pt""><B>LE CABINE</B></FONT></FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt""><U>Le&nbsp;</U></FONT><FONT COLOR=""#ff0000""><FONT SIZE=2 STYLE=""font-size: 9pt""><U><B>CABINE</B></U></FONT></FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><U><B>&nbsp;</B></U></FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><U>hanno carattere&nbsp;di&nbsp;esclusività</U></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.Vediamo cosa significa questa affermazione con semplice esempio.Ipotizziamo che nel vostro centro ci siano due operatrici: Francescae Lory.&nbsp;Poniamo che alle 10:00 la CABINA 1 sia occupata da Francesca.&nbsp; Questo comporterà che non sarà possibile prenotare alle 10:00 appuntamenti per tutte le altre operatrici perché la CABINA 1 è occupata da Francesca. In pratica selezionando unappuntamento con Lory alle 10:00 saranno selezionabili le altre cabine ma non la CABINA 1.&nbsp;Il&nbsp;sistema quindi serve a faresi che la CABINA una volta indicata in fase&nbsp;di&nbsp;prenotazione appuntamento non sia indicabile ulteriormente per le stesse fasce orarie con altri operatori.</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" ALIGN=CENTER STYLE=""margin-bottom: 0in""><FONT COLOR=""#ff9900""><FONT SIZE=4 STYLE=""font-size: 13pt""><B>I MACCHINARI</B></FONT></FONT></P><P CLASS=""western"" ALIGN=CENTER STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt""><B>Anche i&nbsp;</B></FONT><FONT COLOR=""#ff0000""><FONT SIZE=2 STYLE=""font-size: 9pt""><B>MACCHINARI&nbsp;</B></FONT></FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>sono quasi sempre esclusivi come le cabine</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.Si pensi alla pressoterapia. Ove invece i macchinari previsti per uncerto trattamento siano disponibili in più unità, dovrete comprareper gestirli nel&nbsp;motore&nbsp;di&nbsp;ricerca&nbsp;il&nbsp;moduloaggiuntivo cod. 32. Se invece come spesso accade avete un unico macchinario per trattamento (es. una sola macchina&nbsp;dipressoterapia,una sola macchina&nbsp;di&nbsp;laser depilazione) dovrete solo spuntare nella scheda trattamento l'opzione:</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>Trattamento associato a macchinario</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">.&nbsp;</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt"">Spuntandol'opzione &quot;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>Trattamento associato a macchinario</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">&quot;,nella schedatrattamento&nbsp;il&nbsp;motore&nbsp;di&nbsp;ricerca&nbsp;nella&nbsp;ricerca&nbsp;disponibilità&nbsp;si comporterà come per le cabine. Es. alle 10:00&nbsp;il&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>MACCHINARIO</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">&nbsp;perla pressoterapia è occupato da Francesca. Spuntando questa opzione non sarà possibile prenotare alle 10:00 appuntamenti per tutti gli altri operatori perché&nbsp;il&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>MACCHINARIO&nbsp;</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">è occupato da Francesca. Esso quindi serve a fare si che&nbsp;il&nbsp;</FONT><FONT SIZE=2 STYLE=""font-size: 9pt""><B>MACCHINARIO</B></FONT><FONT SIZE=2 STYLE=""font-size: 9pt"">&nbsp;una volta indicato in fase&nbsp;di&nbsp;prenotazione appuntamento non sia indicabile ulteriormente per le stesse fasce orarie con altri operatori.</FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><FONT SIZE=2 STYLE=""font-size: 9pt""><I><U>Al termine della registrazione o del modifica trattamento se si è spuntato l'opzione &quot;Trattamento associato a macchinario&quot;,IxneTo chiederà se il trattamento necessita o meno di un operatore sempre presente. Se non necessita di un operatore sempre presente, verrà creata in automatico un&nbsp;operatore&nbsp;con il nome del macchinario. Questo è un operatore virtuale al quale associare gli appuntamenti in modo da lasciare gli altri operatori liberi di eseguire trattamenti che necessitano la loro presenza es.massaggio.</U></I></FONT></P><P CLASS=""western"" STYLE=""margin-bottom: 0in""><BR></P></BODY></HTML>"

        ' Color management is reachable if either coloring module is licensed.
        Button3.Visible = LockPremium.moduloColoreTrattamento Or LockPremium.moduloColorByTipoTrattamento

        'google 
        googlePanel.Visible = LockPremium.moduloGoogleCalendar
        ' The label and caption follow GoogleAPI.CredentialsExist; the same three assignments
        ' recur in the click and completion handlers, so a wording change must be made in all of
        ' them.
        If LockPremium.moduloGoogleCalendar Then
            If GoogleAPI.CredentialsExist Then
                googleStateLabel.Text = "ACCESSO ESEGUITO"
                googleStateLabel.ForeColor = Color.Green
                googleAuthButton.Text = "Disconnetti dall'account Google"
            Else
                googleStateLabel.Text = "ACCESSO NON ESEGUITO"
                googleStateLabel.ForeColor = Color.Red
                googleAuthButton.Text = "Esegui accesso con Google"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; the controls only mirror the globals, so the settings stay as they
    ''' were.
    ''' </summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Arguments are positional, so their order must match
        ' AggiornaImpostazioniMotoreDiRicerca's parameter list; this call and the one below each
        ' get their own new SqlCeConnection built from Conn's connection string.
        ModuloImpostazioni.AggiornaImpostazioniMotoreDiRicerca(New SqlCeConnection(Conn.ConnectionString), catTrattCheckBox.Checked, filtroCabineCheckBox.Checked, filtroMacchCheckBox.Checked, UlterioreAppCheck.Checked, CheckBox4.Checked, redimCheckBox.Checked, sameSettingCheckBox.Checked, dilataRigheCheck.Checked)

        ' The multi-appointment setting is saved only under the same license flag that enabled its
        ' checkbox on load.
        If LockPremium.AllowMultiApp Then ModuloImpostazioni.AggiornaImpostazioniMultiApp(New SqlCeConnection(Conn.ConnectionString), AllowMultiAppCheck.Checked)
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=Q9KzMfo954c")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ApriForm(gestColori, Home)
    End Sub

    Private Sub googleAuthButton_Click(sender As Object, e As EventArgs) Handles googleAuthButton.Click
        ' The button acts as a toggle decided by CredentialsExist at click time. With credentials
        ' it signs out synchronously and resets the UI at once. Without them it starts sign-in in
        ' the background and leaves the UI update to RunWorkerCompleted.
        If Not BackgroundWorker1.IsBusy Then
            'to remove google credentials and disconnect from google account
            If GoogleAPI.CredentialsExist Then
                GoogleAPI.DeleteGoogleCredentials()
                googleStateLabel.Text = "ACCESSO NON ESEGUITO"
                googleStateLabel.ForeColor = Color.Red
                googleAuthButton.Text = "Esegui accesso con Google"
            Else
                'running in background to not freeze the ui
                BackgroundWorker1.RunWorkerAsync()
            End If


        Else
            ' If a sign-in is still running, the field is replaced by a new worker and a second
            ' sign-in starts. Because Handles requires BackgroundWorker1 to be WithEvents,
            ' assigning the new instance re-attaches DoWork and RunWorkerCompleted to it. This
            ' branch does not check for existing credentials first.
            BackgroundWorker1 = New ComponentModel.BackgroundWorker With {
      .WorkerReportsProgress = True,
      .WorkerSupportsCancellation = True
      }
            BackgroundWorker1.RunWorkerAsync()

        End If
    End Sub


    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a thread-pool thread, so it must not touch controls; the UI update is left to
        ' RunWorkerCompleted, which BackgroundWorker raises back on the UI thread.
        GoogleAPI.Auth()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Only success is reflected. If Auth fails, credentials stay absent and the label keeps
        ' its not-signed-in state. An exception thrown in DoWork ends up in e.Error, which is not
        ' read here.
        If GoogleAPI.CredentialsExist Then
            googleStateLabel.Text = "ACCESSO ESEGUITO"
            googleStateLabel.ForeColor = Color.Green
            googleAuthButton.Text = "Disconnetti dall'account Google"
        End If
    End Sub

    Private Sub helpGoogleButton_Click(sender As Object, e As EventArgs) Handles helpGoogleButton.Click
        ' Shown modally, so this form waits until the help window is closed.
        Dim formGoogleHelp As New helpGoogle
        formGoogleHelp.ShowDialog()
    End Sub
End Class
