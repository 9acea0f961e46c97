Option Compare Text

Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports System.Data.SqlServerCe
Imports Google.Apis.Util.Store
Imports Google.Apis.Auth.OAuth2
Imports System.Threading
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports ErikEJ
Imports System.Web.Services.Protocols
Imports IxneTo.InvioSMSCompleanni
Imports Newtonsoft.Json
Imports IxneTo.Update
Imports AppData

Partial Public Class Home
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sposta la finestra notifica in basso a destra (se presente la toolbox)
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub spostaformnotifica2() Handles Me.Resize
        'sposta la form notifica in basso a destra dell'area di lavoro delle form figlie in mdi
        Dim POs_X As Integer = Me.ClientSize.Width - ((Notifica.Width + System.Windows.Forms.SystemInformation.Border3DSize.Width * 2)) - Me.ToolStrip.Size.Width - 10
        ' Notifica is anchored to the bottom-right of the MDI area, left of the vertical ToolStrip
        ' and above the StatusStrip. Example: ClientSize.Height 800, Notifica.Height 150,
        ' Border3DSize.Height 2 and StatusStrip 22 give 800 - 154 - 22 - 30 = 594. The X position
        ' follows the same pattern, with an extra 10 px margin.
        Dim POs_Y = (Me.ClientSize.Height - (Notifica.Height + System.Windows.Forms.SystemInformation.Border3DSize.Height * 2)) - Me.StatusStrip.Size.Height - 30
        ' When Notifica2 is open, Notifica moves up by Notifica2's height plus a 10 px gap.
        ' Example: 594 - 120 - 10 = 464 for a Notifica2 of height 120. Only Notifica is moved
        ' here; Notifica2 keeps its own position.
        If VerificaFormAperto("Notifica2") Then POs_Y = POs_Y - Notifica2.Height - 10
        Notifica.Location = New System.Drawing.Point(POs_X, POs_Y)
    End Sub

    ''' <summary>
    ''' verifica se visualizzare o meno la finestra di notifica degli app da confermare
    ''' </summary>
    ''' <param name="Provvisorio">booleano</param>
    ''' <returns>booleano: true se visualizzare la notifica, false altrimenti</returns>
    ''' <remarks></remarks>
    Private Function ShowNotifica(ByVal Provvisorio As Boolean) As Boolean
        'controlla se visualizzare o meno la finestra della notifica
        Dim DT As New DataTable()
        ' False checks appointments within the next 24 hours; True checks provisional appointments
        ' only.
        If Provvisorio = False Then
            DT = Notifica.ControllaClientiDaNotificare24H(Provvisorio)
        Else
            DT = Notifica.ControllaClientiDaNotificareProvvisori
        End If

        ' Any row means the notification is shown; an empty table means it is not.
        If DT.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' pulsante CLIENTI della toolstrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ClientiToolStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientiToolStrip.Click
        'apre la schermata ricerca cliente
        ApriForm(RicercaCliente, Me)
    End Sub

    ''' <summary>
    ''' pulsante trattamenti nella toolstrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TrattamentiToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrattamentiToolStrip.Click
        'apre la schermata lista trattamenti
        ApriForm(ListaTrattamenti, Me)
    End Sub

    ''' <summary>
    ''' pulsante promo nella toolstrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PromoToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PromoToolStrip.Click
        'apre la schermata visualizza promo
        ApriForm(VisualizzaPromo, Me)
    End Sub

    ''' <summary>
    ''' voce del menu Amministrazione/Operatrici - apre la form per la ricerca delle operatrici
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UtenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtenteToolStripMenuItem.Click
        ' apre la schermata per la ricerca degli operatori
        If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            ''se un operatrice, in questo caso non apre la form
            MsgBox(My.Resources.home_14, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            ' Non-administrator accounts get the warning and the operator search form is never
            ' opened.
            Exit Sub
        Else
            'se amministratore, apre la form
            ApriForm(RicercaOperatrice, Me)
        End If
    End Sub

    ''' <summary>
    ''' videotutorial su come funzionano gli operatori
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CFAccessoOperatoriButton_Click() Handles ToolStripLabel1.Click, RisorseToolStripMenuItem1.Click
        ApriVideo("https://www.youtube.com/v/D4oZbD6ST1k&autoplay=1")
    End Sub

    Private Sub CFTrattamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click, TrattamentiToolStripMenuItem1.Click
        ApriVideo("https://www.youtube.com/v/U7VOvi3l4PY&autoplay=1")
    End Sub

    Private Sub ApriVideo(ByVal Link As String)
        ' In reseller mode no tutorial link is ever opened, so every video handler does nothing.
        If LockPremium.moduloRivenditore = True Then Exit Sub
        Process.Start(Link)
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComeFunzionaIxneToToolStripMenuItem1.Click
        ApriVideo("https://www.youtube.com/v/4tX9tzejGqE&autoplay=1")
    End Sub

    Private Sub CFVenditeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click, VenditeToolStripMenuItem.Click
        ApriVideo("https://www.youtube.com/watch?v=rU9wj2RSP-k")
    End Sub

    Private Sub CFCalendarioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click, GestioneVenditeToolStripMenuItem1.Click
        ApriVideo("https://www.youtube.com/watch?v=Q9KzMfo954c")
    End Sub

    Private Sub CFProdottiButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel6.Click, ProdottiToolStripMenuItem1.Click
        ApriVideo("https://www.youtube.com/v/j0Hu2p99qwY&autoplay=1")
    End Sub

    ''' <summary>
    ''' Closes the intro screen too, so it does not stay open once the main window goes away.
    ''' </summary>
    Public Sub ClosingME() Handles Me.FormClosing
        'chiude la schermata di intro
        If VerificaFormAperto("Intro") Then Intro.Close()
    End Sub

    ''' <summary>
    ''' schermata gestione cabine
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CabineButton_Click(sender As Object, e As EventArgs) Handles CabineButton.Click
        ApriForm(GestioneCabine, Me)
    End Sub

    ''' <summary>
    ''' pulsante Coupon sulla toolstrip per l'invio massivo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GestioneCoupon_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouponButton.Click
        ApriForm(InvioCoupon, Me)
    End Sub

    ''' <summary>
    ''' menu Aiuto/Visualizza i moduli aggiuntivi
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem_Click() Handles HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.Click
        ' In reseller mode with an empty _rivListino, nothing is opened at all.
        If LockPremium.moduloRivenditore Then
            'se versione rivenditore, apre il link alla pagina indicata nell'apposito menu opzioni
            If _rivListino <> String.Empty Then Process.Start(_rivListino)
        Else
            'altrimenti l'apertura avviene in base alla lingua selezionata dall'utente
            If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                ' The culture name must match exactly; Option Compare Text only makes the
                ' comparison case-insensitive. Any culture name not listed, including a regional
                ' one such as "en-GB", gets the default page.
                Process.Start("http://www.vendor.example/ixneto-english.html#ModuliAggiuntivi")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                Process.Start("http://www.vendor.example/ixneto-spanish.html#ModuliAggiuntivi")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                Process.Start("http://www.vendor.example/ixneto-french.html#ModuliAggiuntivi")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                Process.Start("http://www.vendor.example/ixneto-deutsch.html#ModuliAggiuntivi")
            Else
                Process.Start("http://www.vendor.example/ixneto.html#ModuliAggiuntivi")
            End If
        End If
    End Sub

    ''' <summary>
    ''' pulsante Con_sent (consiglia e sfida) della toolstrip
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SocialComm_Click() Handles socialCommunityTool.Click
        ApriForm(Community, Me)
    End Sub

    ''' <summary>
    ''' pulsante Adv della toolstrip
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _Click() Handles SocialGalleryTool.Click
        ApriForm(Adv, Me)
    End Sub

    Private Sub HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripLabel4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripLabel4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripLabel2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripLabel2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripLabel5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripLabel5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripLabel6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel6.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripLabel6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel6.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripLabel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripLabel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StampaAppButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaAppButton.Click
        ApriForm(StampaAppuntamenti, Me)
    End Sub

    Private Sub Quadratura_Click() Handles QuadraturaButton.Click
        ApriForm(QuadraturaCassaBanca, Me)
    End Sub

    Private Sub Movimenti_Click() Handles MovimentiButton.Click
        ApriForm(Movimenti, Me)
    End Sub

    Private Sub SMSCompl_Click() Handles SMSCOMPBUTTON.Click
        ApriForm(Compleanni, Me)
    End Sub

    Private Sub RiepApp_clicl() Handles RiepilogoButton.Click
        ApriForm(RiepilogoAppuntamenti, Me)
    End Sub

    Private Sub MarketingCl_click() Handles MarketingButton.Click
        ApriForm(Marketing, Me)
    End Sub

    Private Sub ContattaLaPrinoRoSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AssistenzaToolStripMenuItem_Click()
    End Sub

    ''' <summary>
    ''' apre la pagina facebook per la scrittura
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ScriviciSuFacebookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriviciSuFacebookToolStripMenuItem1.Click
        'se versione rivenditore con pagina indicata sul menu opzioni, apre quella pagina
        If LockPremium.moduloRivenditore AndAlso _rivFbPage <> String.Empty Then
            ' In reseller mode with an empty page, the default page is used instead.
            Process.Start(_rivFbPage)
        Else
            'altrimenti apre la pagina fb
            Process.Start("https://www.facebook.com/IxneTo-example/")
        End If
    End Sub

    Private Sub AiutaciAMigliorareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AiutaciAMigliorareToolStripMenuItem1.Click
        ' Italian gets the Italian-only form; every other language shares the multilingual one.
        If LinguaSelezionata = LanguageEnum.it Then
            ApriForm(AiutaciAMigliorare, Me)
        Else
            ApriForm(AiutaciMulti, Me)
        End If
    End Sub

    ''' <summary>
    ''' menu Aiuto/Visualizza i moduli aggiuntivi
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub VisualizzaIModuliAggiuntiviToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaIModuliAggiuntiviToolStripMenuItem1.Click
        HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem_Click()
    End Sub

    Private Sub PortaAmico_Click() Handles PresentaAmicoButton.Click
        ApriForm(PortaUnAmico, Me)
    End Sub

    Private Sub Punti_Click() Handles PuntiButton.Click
        ApriForm(Punti, Me)
    End Sub

    Private Sub MacchinariButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MacchinariButton.Click
        ApriForm(Macchinari, Me)
    End Sub

    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FerieButton.Click
        ApriForm(GestioneFerie, Me)
    End Sub

    Private Sub DeleteAppFerie()
        'Cancella appuntamento a nome "ferie"
        Dim idTrattFerie As Integer = 0
        Dim db As New dbInterface.dbInterface

        ' Only the first matching treatment ID is used if more than one exists.
        Dim cmdT As String = "Select ID FROM Trattamento WHERE Super = 'True' AND Nome='Ferie' "
        Dim cmd As New SqlCeCommand(cmdT, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim DT As DataTable = db.ConvertSqlCeToInterfaceDataTable(cmd)
            If DT.Rows.Count > 0 Then
                idTrattFerie = CInt(DT.Rows(0)(0))
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Zero means no treatment was found or the lookup failed; in both cases nothing is
        ' deleted.
        If idTrattFerie = 0 Then Exit Sub
        ' Removes every appointment with that treatment, whatever its date.
        Dim cmd2 As New SqlCeCommand("DELETE FROM Appuntamento WHERE Trattamento=@tratt", New SqlCeConnection(Conn.ConnectionString))
        cmd2.Parameters.AddWithValue("@tratt", idTrattFerie)
        Try
            db.ConvertSqlCeToInterface(cmd2)
        Catch ex As Exception
            Stack.CatchError(ex, cmd2, "")
        Finally
            ' The connection is closed whether the delete succeeded or not.
            If cmd2.Connection.State = ConnectionState.Open Then cmd2.Connection.Close()
        End Try
        Dim T As New Trattamento
        ' The treatment is only logically deleted after its appointments are gone, so none is left
        ' pointing to a deleted treatment.
        T.DeleteLogicoTrattamento(idTrattFerie, False)

    End Sub

    Private Sub TurniButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurniButton.Click
        ApriForm(GestioneTurni, Me)
    End Sub

    Private Sub Home_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'avvia applicazione BackupCloud solo quando si chiude definitivamente il Programma
        If LockPremium.Backup_USB = False AndAlso LockPremium.moduloBackupCloud = False Then Exit Sub
        ' A server installation, or one with addonactivated set, never starts the backup tool from
        ' here.
        If Not LockPremium.moduloServer AndAlso LockPremium.addonactivated = False Then
            ' noBackup is set by the user switch, so closing for a re-login does not start a
            ' backup.
            If noBackup = False AndAlso BackupEnabled = True Then
                ' The backup executable is expected next to the application executable.
                Dim pathBKP As String = IO.Path.Combine(Application.StartupPath, "bkp.exe")
                Process.Start(pathBKP)
            End If

        End If

    End Sub

    ''' <summary>
    ''' esegue tutte le procedure per l'avvio del modulo degli SMS e Email
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModuloSMSEmail() Handles Me.Shown
        Try


            ' Without the SMS/Mail module neither the credit check nor Timer3 is started.
            If LockPremium.SMS_Mail = False Then Exit Sub
            ' The IsBusy check is needed because RunWorkerAsync on a running BackgroundWorker
            ' throws; a tick that finds it busy is simply skipped.
            If BackgroundWorker1.IsBusy <> True Then
                ' Start the asynchronous operation.
                BackgroundWorker1.RunWorkerAsync()
            End If
            ' Timer3 repeats the credit check and greeting chain after the first run on Shown.
            Timer3.Enabled = True
            Timer3.Start()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub


    ''' <summary>
    ''' thread invio sms
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread. When it completes, BackgroundWorker2 sends the birthday
        ' greetings.
        InvioSMSCompleanni.ControlloCredito()
        BackgroundWorker1.ReportProgress(100)
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        InviaAuguriCompleanni()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Greetings start only after the credit check has finished. If the previous greeting run
        ' is still busy, this round is skipped.
        If BackgroundWorker2.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' al tick del Timer3 controlla se lanciare il thread per il meccanismo di invio sms e email automatici per i clienti
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        'esegue una verifica del credito ogni x tempo
        If BackgroundWorker1.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub


    ''' <summary>
    ''' apre la form per la gestione e invio dei promemoria degli appuntamenti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenFormReminderApp() Handles PromemoriaAppButton.Click
        ApriForm(Promemoria_appuntamento, Me)
    End Sub


    ''' <summary>
    ''' Il Thread prepara gli strumenti per l'invio degli SMS nell'ambiente di lavoro
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        'inizializza gli oggetti dtAppPublic, DtclientiPublic, DtTrattPublic per rendere più veloce  la
        'ricerca dei dati. DA AGGIORNARE DOPO OGNI AGG DI ESSI (es. DT = Nothing)
        If IsNothing(dtPublic._dtAppPublic) Then
            ' Each shared table is loaded only while it is Nothing. Setting it back to Nothing is
            ' the only way to make this worker reload it.
            Dim appGiorno As New Appuntamento With {.Centro = CentroUtente}
            ' The appointment cache holds only the non-cancelled appointments of the date on which
            ' it was loaded.
            dtPublic._dtAppPublic = appGiorno.AppuntamentiGiornoNonAnnullati(Today.Date, CentroUtente.ID, 0, False)
        End If

        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim clEle As New Cliente With {.Centro = CentroUtente}
            dtPublic._dtClientiPublic = clEle.RestituisciDTconEliminati("main")
        End If
        If IsNothing(dtPublic._DtTrattPublic) Then
            Dim trtEle As New Trattamento With {.Centro = CentroUtente}
            dtPublic._DtTrattPublic = trtEle.ReturnDTAll("main")
        End If
        Try
            ' Continuous mode sends reminders at any hour and ignores the time window.
            If _tipoInvioPromemoria = Promemoria_appuntamento.TipoPromemoria.continuo Then
                InviaSMSReminder() 'viene lanciata con la configurazione "continua"
            Else
                ' Both bounds are inclusive on the hour. Example: Dalle 9 and Alle 19 send from
                ' 9:00 through 19:59.
                If Now.Hour >= _promemoriaDalle AndAlso Now.Hour <= _promemoriaAlle Then
                    InviaSMSReminder() '2 misure di sicurezza (oltre alla procedura ancora piu interna dove cmq per considerare un from il valore from deve essetre minore dell'ora attuale) su orario non corretto
                End If
            End If

            BackgroundWorker3.ReportProgress(100)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub




    ''' <summary>
    ''' Espleta tutte le procedure per l'avvio del Processo che esplora il database dell'applicazione alla ricerca 
    ''' di appuntamenti prossimi per l'invio degli SMS promemoria
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModuloReminderApp() Handles Me.Shown
        ' Both the reminder module and RemAppAct must be on; otherwise neither the worker nor
        ' Timer1 starts.
        If LockPremium.PromemoriaAppuntamenti = False Then Exit Sub
        If RemAppAct = False Then Exit Sub
        Try
            If BackgroundWorker3.IsBusy <> True Then
                ' Start the asynchronous operation.
                BackgroundWorker3.RunWorkerAsync()
            End If
            ' Timer1 repeats the reminder check; each tick starts the worker only if it is idle.
            Timer1.Enabled = True
            Timer1.Start()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try


    End Sub


    ''' <summary>
    ''' al tick del Timer1 controlla se lanciare il thread per il meccanismo di invio SMS e Email automatici degli appuntamenti
    ''' Es: SMS 2 ore prima dell'app.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'esegue una verifica degli appuntamenti da notificare ogni x tempo 
        If BackgroundWorker3.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker3.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Esplora la procedura per la notifica degli appunatmenti offline se abilitata
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadNotificheAppuntamentiWeb() Handles Me.Shown
        'lancia la procedura per la notifica degli appuntamenti web
        If LockPremium.moduloPrenotazioneOffline = False Then Exit Sub
        ' Without the offline booking module the button label is never updated with a count.
        If BackgroundWorker5.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker5.RunWorkerAsync()
        End If
        ' Timer2 keeps the pending web booking count refreshed after the first run.
        Timer2.Enabled = True
        Timer2.Start()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'esegue la ricerca di notifica degli app offline ogni tot tempo
        If BackgroundWorker5.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker5.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Ricerca le prenotazioni web degli appuntamenti e conta quelle non ancora gestite
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub scriviNotificheWeb()
        'recupera le prenotazioni dal web server e conta quelle non gestite
        Try
            ' With no connection, nNot keeps its previous value, so the button shows the last
            ' known count.
            If IsConnectionAvailable() = True Then
                Dim Ds As DataSet = WebService._WebS.restituisciPrenotazioni(PIVA, passOnline)
                ' An empty DataSet leaves the previous count unchanged as well.
                If Ds.Tables.Count = 0 Then Exit Sub
                Dim dt As DataTable = Ds.Tables(0)
                ' Only bookings whose gestito column reads 'False' are counted as pending.
                Dim rows = dt.Select("gestito='False'")
                ' Any exception is swallowed, so a failed call also leaves the last count on the
                ' button.
                nNot = rows.Length
            End If
        Catch ex As Exception

        End Try


    End Sub

    Protected Const passOnline As String = "<ONLINE_BOOKING_PASSWORD>"

    ''' <summary>
    ''' Thread processo per la ricerca delle notifiche degli appuntamenti
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker5_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork
        ' The count is computed on the worker thread; the button text is only changed in
        ' RunWorkerCompleted.
        Me.scriviNotificheWeb()
        BackgroundWorker5.ReportProgress(100)
    End Sub

    ''' <summary>
    ''' Modifica e aggiorna il testo del pulsante di notifica relativa alla ricerca degli appuntamenti web
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker5_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker5.RunWorkerCompleted
        'quando finisce il thread mostra il risultato nel toolbox
        If nNot = 0 Then
            ' Zero shows the plain label. Example: 3 pending gives the label followed by " (3)".
            PrenotazioniWebButton.Text = My.Resources.home_15

        Else
            PrenotazioniWebButton.Text = My.Resources.home_15 & " (" & nNot & ")"
        End If
    End Sub

    ''' <summary>
    ''' apre la form GestioneRegali
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub apriregali() Handles GestRegaliButton.Click
        ApriForm(GestioneRegali, Me)
    End Sub

    ''' <summary>
    ''' apre la form GestBorsellinoVirtuale
    ''' </summary>
    Private Sub apriGestBorsellino() Handles GestBorsellinoButton.Click
        ApriForm(GestBorsellinoVirtuale, Me)
    End Sub


    ''' <summary>
    ''' apre la form ViewPlannerSett
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub apriPlannerSett() Handles VistaSettButton.Click
        ApriForm(ViewPlannerSett, Me)
    End Sub

    ''' <summary>
    ''' apre schermata per la gestione degli appuntamenti gestiti dal server
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub apriPreWeb() Handles PrenotazioniWebButton.Click
        ApriForm(PrenotazioniOffline, Me)
    End Sub

    ''' <summary>
    ''' thread di inizializzazione del Modulo della Scheda cliente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker4_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        ' The table is built off the UI thread into _dtTemp and only published when the worker
        ' completes.
        _dtTemp = InizializeModuloScheda()
        BackgroundWorker4.ReportProgress(100)
    End Sub

    ''' <summary>
    ''' conclusione thread inizializza DT scheda cliente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker4_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker4.RunWorkerCompleted
        ' Assigned in RunWorkerCompleted, so other code sees either the old table or the complete
        ' new one.
        _dtModuloSchedaClientiPublic = _dtTemp
    End Sub

    ''' <summary>
    ''' verifica se lanciare la procedura per la generazione della DT per la scheda cliente
    ''' così da rendere più rapida la ricerca dati.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub moduloSchedaCl() Handles Me.Shown
        ' Started only from Shown, which fires once, so no IsBusy check is made here.
        If LockPremium.moduloSchedaCliente = False Then Exit Sub
        'inizializza la DT per la scheda cliente
        BackgroundWorker4.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' conta tutte le form aperte tranne quelle che per nome appartengono ad elementi di sistema che non vanno considerate
    ''' </summary>
    ''' <returns>numero di form aperte, utile per gestire la creazione d ila volta di pulsanti per i lavori aperti</returns>
    ''' <remarks></remarks>
    Public Function countMdiChildIsOpened() As Integer
        ' Notification and quick-start windows are excluded. Example: three children, one of them
        ' Notifica, count as 2.
        Dim i As Integer = 0
        For Each f As Form In Me.MdiChildren
            If f.Name <> "Notifica2" And f.Name <> "Notifica" And f.Name <> "AvvioRapido" And f.Name <> "NotifyArea" Then
                i += 1
            End If
        Next
        Return i
    End Function

    ''' <summary>
    ''' apre la finestra di aggiornamento del programma
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AggiornaIxneToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiornaIxneToToolStripMenuItem.Click
        Dim aggiornaNow As New AggiornaIxneTo
        aggiornaNow.ShowDialog()
    End Sub

    Private Sub openAnalisiIncassi() Handles AnalisiIncassiToolStripButton.Click
        ApriForm(analisiIncassi, Me)
    End Sub

    Private Sub openIncentivi() Handles IncentiviOperatoriButton.Click
        ApriForm(IncentiviOperatori, Me)
    End Sub

    Private Sub openArriviDiretti() Handles ArriviDirettiButton.Click
        ApriForm(add_arr_dir, Me)
    End Sub


    Private Sub ToolStripButton1_Click_3(sender As Object, e As EventArgs) Handles campagnaButton.Click
        ApriForm(analisiCampagna, Me)
    End Sub

    Private Sub fiches_Click_3(sender As Object, e As EventArgs) Handles fichesButton.Click
        ApriForm(gestFiches, Me)
    End Sub

    Private Sub impegni_Click(sender As Object, e As EventArgs) Handles impegniButton.Click
        ApriForm(impegni, Me)
    End Sub

    Private Sub ScaricaTeamViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaTeamViewerToolStripMenuItem.Click
        Process.Start("https://www.teamviewer.com/it/download/windows/")
    End Sub

    Private Sub SwitchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SwitchToolStripMenuItem.Click
        ' With idAdmin at 0, switching user is not available and nothing happens.
        If idAdmin = 0 Then
            Exit Sub
        Else
            ' Set before Close so FormClosed does not launch the backup tool.
            noBackup = True
            ' An administrator switches to the u_switch account; any other account switches to the
            ' admin account.
            If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then

                ' Login is shown before this form closes. It is then filled and confirmed
                ' automatically, so no login prompt waits for input.
                Login.Show()
                Me.Close()
                Login.UsernameTextBox.Text = u_switch
                Login.PasswordTextBox.Text = p_switch
                Login.OK.PerformClick()
            Else
                Login.Show()
                Me.Close()
                Login.UsernameTextBox.Text = u_admin
                Login.PasswordTextBox.Text = p_admin
                Login.OK.PerformClick()
            End If
        End If
    End Sub

    Private Sub nuovoIncToolStripButton_Click(sender As Object, e As EventArgs) Handles nuovoIncToolStripButton.Click
        ApriForm(NuovaFattura, Me)
    End Sub

    Private Sub addBorsButton_Click(sender As Object, e As EventArgs) Handles addBorsStripButton.Click
        Dim frm As New AddBorsellino
        ' FormChiamante is set before the form opens, so AddBorsellino knows which form opened it.
        frm.FormChiamante = Me
        ApriForm(frm, Me)
    End Sub

    Private Sub AddClToolStripButton_Click(sender As Object, e As EventArgs) Handles AddClToolStripButton.Click
        'Se applicazione Toilettatura apre la form apposita, altrimenti quella standard
        If SW.Destination <> Software.DestinatarioSoftware.Toilettatura Then
            ApriForm(NuovoCliente, Me)
        Else
            ApriForm(Aggiungi_Cliente_Animal, Me)
        End If
    End Sub

    Private Sub loadValOperatore() Handles Me.Shown
        If LockPremium.moduloValutazioneOperatore = False Then Exit Sub
        If BackgroundWorker7.IsBusy <> True Then
            BackgroundWorker7.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker7_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker7.DoWork
        ScaricaValutazioniOperatore()
    End Sub

    ''' <summary>
    ''' scarica le nuove valutazioni fatte online per importarle nel db
    ''' </summary>
    Public Sub ScaricaValutazioniOperatore()
        ' With no connection, nothing is downloaded and nothing is deleted online.
        If IsConnectionAvailable() = False Then Exit Sub
        Dim db As New dbInterface.dbInterface

        Dim ds As DataSet = WebService._WebS.restituisciValutazoini(PIVA, passOnline)

        ' A Nothing result or a DataSet with no tables imports nothing and skips the online
        ' delete.
        If IsNothing(ds) = False Then
            If ds.Tables.Count <= 0 Then Exit Sub
            Dim dtVal As DataTable = ds.Tables(0)
            For Each R As DataRow In dtVal.Rows
                ' Only ratings above zero are stored locally; the rest are skipped.
                If R("val") > 0 Then
                    Dim InsertCmd As New SqlCeCommand("insert into ValutazioniOnline(idcliente,idtratt,val,blog,idOp) values(@cl,@tratt,@val,@blog,@idOp)", New SqlCeConnection(Conn.ConnectionString))
                    InsertCmd.Parameters.AddWithValue("@cl", R("idcliente"))
                    InsertCmd.Parameters.AddWithValue("@tratt", R("idtratt"))
                    InsertCmd.Parameters.AddWithValue("@val", R("val"))
                    InsertCmd.Parameters.AddWithValue("@blog", R("blog"))
                    InsertCmd.Parameters.AddWithValue("@idOp", R("idOp"))

                    ' Each rating is inserted with its own command and connection.
                    db.ConvertSqlCeToInterface(InsertCmd)
                End If
            Next

            'cancella le valutazioni 
            WebService._WebS.deleteValutazioni(PIVA, passOnline)

        End If
    End Sub

    Private Sub EnginePromemoria() Handles MyBase.Load
        ' Runs on Load, before the form is shown, so the prompt appears before the main window.
        If LockPremium.moduloAllertaImpegni = False Then Exit Sub
        Dim X As New impegno
        ' Returns commitments up to today, so overdue ones are listed together with today's.
        Dim DtImpegno = X.returnImpegnifinoAdOggi
        Dim str As String = ""
        For Each R As DataRow In DtImpegno.Rows
            ' Each line reads "short date - description".
            str &= CDate(R("data")).ToShortDateString & " - " & R("impegno") & vbNewLine
        Next
        ' With no commitments, no prompt is shown.
        If Trim(str) <> "" Then
            Dim y = MsgBox("Attenzione, sono presenti i seguenti impegni: " & vbNewLine & str & "Vuoi che gli impegni di oggi non vengano più mostrati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If y = MsgBoxResult.Yes Then
                Dim I As New impegno
                ' Answering Yes marks only today's commitments, so earlier ones are still listed
                ' next time.
                I.checkEseguito(Today.Date, True)
            End If
        End If
    End Sub

End Class
