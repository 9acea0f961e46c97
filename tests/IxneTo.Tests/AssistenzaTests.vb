Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' Help and vendor: the community forum, the support request, the suggestions, About and the
''' vendor's news, driven from the admin's main window against the vendor-service stand-in, for a
''' centre whose name and VAT number are filled in.
''' </summary>
<Collection("Programma")>
Public Class AssistenzaTests
    Implements IClassFixture(Of ServizioCalvoDor), IDisposable

    Private ReadOnly servizio As ServizioCalvoDor
    Private ReadOnly utentePrima As Utente = ModuloAccesso.UtenteLoggato
    Private ReadOnly centroPrima As Centro = ModuloAccesso.CentroUtente
    Private ReadOnly nomePrima As String = ModuloImpostazioni.NomeCliente
    Private ReadOnly pivaPrima As String = ModuloImpostazioni.PIVA
    Private ReadOnly licenze As Action = Schermi.FotoLicenze()

    Public Sub New(s As ServizioCalvoDor)
        servizio = s
        TestDb.Apri()
        Using cmd As New SqlCeCommand("UPDATE Impostazioni SET Nome=@nome, PIVA=@piva", New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@nome", "Centro Aurora")
            cmd.Parameters.AddWithValue("@piva", "01234567890")
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
        ModuloAccesso.UtenteLoggato = New Utente
        ModuloAccesso.CentroUtente = New Centro
        ModuloAccesso.UtenteLoggato.Login("admin", "admin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Schermi.ChiudiTutto()
        ModuloAccesso.UtenteLoggato = utentePrima
        ModuloAccesso.CentroUtente = centroPrima
        ModuloImpostazioni.NomeCliente = nomePrima
        ModuloImpostazioni.PIVA = pivaPrima
        licenze()
    End Sub

    ''' <summary>The mail the stand-in's SMTP server received with the given subject.</summary>
    Private Function Mail(oggetto As String) As String
        Return Directory.GetFiles(Path.Combine(servizio.Dati, "posta")).Select(AddressOf File.ReadAllText).SingleOrDefault(Function(m) m.Contains("Subject: " & oggetto))
    End Function

    ''' <summary>A choice in a combo as the user makes it: the item, then the committed event.</summary>
    Private Shared Sub Scegli(combo As ComboBox, indice As Integer)
        combo.SelectedIndex = indice
        Schermi.Evento(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub DiscussioneDellaCommunityPubblicataLettaERisposta()
        Schermi.ApriHome()
        Progetto.Forms.Home.socialCommunityTool.PerformClick()
        Dim c = Progetto.Forms.Community
        Scegli(c.ComboBox2, 0)
        Scegli(c.ComboBox1, 7)
        c.Button1.PerformClick()
        Dim nuova = Progetto.Forms.AggiungiDiscussione
        nuova.ComboBox1.SelectedIndex = 1
        nuova.OggTextBox.Text = "Oli"
        nuova.MexTextBox.Text = "Quale olio per i massaggi?"
        nuova.Button1.PerformClick()
        Assert.True(nuova.IsDisposed)
        Dim righe = c.DataGridView1.Rows.Cast(Of DataGridViewRow)
        Assert.Equal({"Oli"}, righe.Select(Function(r) CStr(r.Cells("oggetto").Value)))
        Assert.Equal("Centro Aurora ()", CStr(righe(0).Cells("soggettoPostante").Value))
        ' Another category shows none of it.
        Scegli(c.ComboBox1, 0)
        Assert.Equal(0, c.DataGridView1.Rows.Count)
        Scegli(c.ComboBox1, 1)

        Schermi.Clic(c.DataGridView1, "Dettaglio", 0)
        Dim discussione = Progetto.Forms.RispondiDiscussione
        Assert.Equal("Quale olio per i massaggi?", discussione.MexLabel.Text)
        discussione.Button1.PerformClick()
        Dim risposta = Progetto.Forms.Risposta
        risposta.TextBox1.Text = "Mandorle dolci, l'ideale"
        Using m As New Messaggi()
            risposta.Button1.PerformClick()
        End Using
        Assert.Equal({"Mandorle dolci, l'ideale"}, discussione.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("messaggio").Value)))
    End Sub
End Class
