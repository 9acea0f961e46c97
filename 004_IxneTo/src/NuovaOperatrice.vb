Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing.Image
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Windows.Forms.ComboBox
Imports System.Xml.XPath

Public Class NuovaOperatrice
#Region "Generali"

    ''' <summary>Mostra o nasconde i caratteri della password</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        PasswordText.UseSystemPasswordChar = Not CheckBox1.Checked
    End Sub

    ''' <summary>Inserisce un nuovo utente</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Sesso As String

        If Mradio.Checked = True Then
            Sesso = "M"
        Else
            Sesso = "F"
        End If

        ' The account type is passed as the list position, so TipoCombo lists the kinds in the
        ' order of Utente.TipoDiAccount (0 without access, 1 with access, 2 administrator).
        Dim NuovoUtente As New Utente(NomeText.Text, CognomeText.Text, DateTimePicker1.Value, Sesso, CellulareText.Text, TelefonoText.Text, EmailText.Text, IndirizzoText.Text, CittàText.Text, ProvinciaText.Text, CapText.Text, UserText.Text, PasswordText.Text, NoteText.Text, TipoCombo.SelectedIndex, CentroCombo.SelectedValue, 0)

        ' And does not short-circuit, so the existence check runs even when field validation
        ' fails.
        If NuovoUtente.ControlloCampi() = True And NuovoUtente.ControllaEsistenzaUtente() = False Then

            NuovoUtente.AggiungiUtenteDB(False)

            Dim Ident As Integer

            Ident = RecuparaIdentity("Utenti")
            ' The ticked areas that the program gates by permission are saved for the new user.
            Call New Permessi(PlannerCheck.Checked, Trattamenti.Checked, ProdottiCheck.Checked, ClientiCheck.Checked, New Utente With {.ID = Ident}, UtentiCheck.Checked, False, False, VenditeCheck.Checked, False, False, FornitoriCheck.Checked, False).AddToDb()

            MsgBox(My.Resources.nuovoop_01, MsgBoxStyle.Information)

            Me.Close()
        End If
    End Sub

    ''' <summary>Impone l'inserimento di soli valori numerici nel campo CAP</summary>
    Private Sub CapText_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CapText.KeyPress

        ' if ch is between 0 and 9, or ch is equal to backspace
        If (e.KeyChar >= "0") And (e.KeyChar <= "9") Or (e.KeyChar = Convert.ToChar(8)) Then
            e.Handled = False 'process event again
        Else
            e.Handled = True  ' process not continue.
        End If
    End Sub

    ''' <summary>Carica le informazioni desiderare all'apertura del form</summary>
    Private Sub NuovaOperatrice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must load at least one centre, or setting SelectedIndex to 0 below throws.
        CaricaInComboBox.CaricaCentriInComboBox(CentroCombo)

        'Seleziona il primo tipo di account
        TipoCombo.SelectedIndex = 0

        'Seleziona il primo centro
        CentroCombo.SelectedIndex = 0

        If LockPremium.IxneTo_Cloud = False Then
            ' Without the cloud licence the third kind, the administrator, is not offered. It is
            ' removed after index 0 is selected, so the selection stays on the first kind.
            TipoCombo.Items.RemoveAt(2)
        End If
    End Sub

    ''' <summary>Abilita o disabilità alcuni campi a seconda della licenza utilizzata.</summary>
    Public Sub LockFunction() Handles MyBase.Shown
        SituazioneCheck.Enabled = LockPremium.Incassi
        VistaMensileCheck.Enabled = LockPremium.Incassi
        ReminderCheck.Enabled = LockPremium.SMS_Mail
        Newsletter.Enabled = LockPremium.SMS_Mail
        StatisticheCheck.Enabled = LockPremium.Incassi
        ' Without the cloud licence the centre stays hidden on the first entry chosen in Load.
        CentroCombo.Visible = LockPremium.IxneTo_Cloud
        Label15.Visible = LockPremium.IxneTo_Cloud
        ' Sets the tick from the licence, not Enabled like the other options.
        FatturazioneCheck.Checked = LockPremium.Fatturazione
    End Sub

    ''' <summary>Chiude la finestra Nuovo Utente</summary>
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click

        Me.Close()
    End Sub

#End Region

End Class
