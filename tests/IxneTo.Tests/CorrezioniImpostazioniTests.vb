Imports System.Windows.Forms

''' <summary>
''' The settings window saved as it opens, with the SMS gateway phone reached by its IP address.
''' </summary>
<Collection("Programma")>
Public Class CorrezioniImpostazioniTests
    Implements IDisposable

    ''' <summary>
    ''' Each value is captured before the test changes it, and Dispose restores it after the state
    ''' action runs.
    ''' </summary>
    Private ReadOnly stato As Action = Correzioni.Stato()
    Private ReadOnly gateway As Boolean = ModuloAccesso.LockPremium.moduloSmsGateway
    Private ReadOnly sms As Boolean = ModuloAccesso.LockPremium.SMS_Mail
    Private ReadOnly attivo As Boolean = ModuloImpostazioni.smsGatewayActive
    Private ReadOnly modo As ModuloImpostazioni.ipOrMac = ModuloImpostazioni._ipOrMac
    Private ReadOnly sottorete As String = ModuloImpostazioni._subnetSetting

    Public Sub Dispose() Implements IDisposable.Dispose
        stato()
        ModuloAccesso.LockPremium.moduloSmsGateway = gateway
        ModuloAccesso.LockPremium.SMS_Mail = sms
        ModuloImpostazioni.smsGatewayActive = attivo
        ModuloImpostazioni._ipOrMac = modo
        ModuloImpostazioni._subnetSetting = sottorete
    End Sub

    <Fact>
    Public Sub SalvareInModoIPTieneLaSottoreteSenzaRiavvio()
        ModuloAccesso.LockPremium.moduloSmsGateway = True
        ModuloAccesso.LockPremium.SMS_Mail = True
        ModuloImpostazioni.smsGatewayActive = True
        ModuloImpostazioni._ipOrMac = ModuloImpostazioni.ipOrMac.ip
        ' The subnet is set only in memory here; after saving, it is asserted in the Impostazioni
        ' table.
        ModuloImpostazioni._subnetSetting = "10.0.5"
        Using m As New Messaggi, f As New Impostazioni
            f.Show()
            ' IP mode comes from _ipOrMac, which was set before the window was shown.
            Assert.True(f.ipRadioButton.Checked)
            ' The contact fields are filled in before Button1 saves the settings.
            f.IndirizzoText.Text = "Via Roma" : f.CittàText.Text = "Roma" : f.ProvinciaText.Text = "RM" : f.CAPText.Text = "00100"
            f.TelefonoText.Text = "061234567" : f.EmailText.Text = "centro@example.it"
            f.Button1.PerformClick()
            ' The saved message must appear, and no message may mention a restart.
            Assert.True(m.Contiene(IxneTo.My.Resources.impostazioni_03))
            Assert.False(m.Contiene("riavviato"))
        End Using
        ' Row 0 of Impostazioni must hold the same subnet string that was set in memory before
        ' saving.
        Assert.Equal("10.0.5", New SQLQuery().RestituisciDataTable("SELECT subnet FROM Impostazioni").Rows(0)("subnet"))
    End Sub
End Class
