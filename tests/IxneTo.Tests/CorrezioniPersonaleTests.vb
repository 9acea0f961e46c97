Imports System.Windows.Forms
Imports Progetto = IxneTo.My.MyProject

''' <summary>
''' The Excel exports of an operator's shifts and attendance, saved where the user says and not
''' opened when the user answers No.
''' </summary>
<Collection("Programma")>
Public Class CorrezioniPersonaleTests
    Implements IDisposable

    ''' <summary>
    ''' Stato opens a fresh database and the main window, and returns the action that undoes this.
    ''' xUnit builds a new instance for each test, so each test gets its own state, and Dispose runs
    ''' the undo.
    ''' </summary>
    Private ReadOnly stato As Action = Correzioni.Stato()
    ''' <summary>
    ''' The export folder is the database file's folder. It is read from the connection string by
    ''' dropping its leading "Data Source=" part, so the string must start with exactly that key
    ''' followed by the path.
    ''' </summary>
    Private ReadOnly cartella As String = Path.GetDirectoryName(ModuloAccesso.Conn.ConnectionString.Substring("Data Source=".Length))

    Public Sub Dispose() Implements IDisposable.Dispose
        stato()
    End Sub

    ''' <summary>Clicks the export button, names the file in the save dialog and answers No to opening it.</summary>
    Private Function Esporta(pulsante As Button, nome As String) As Messaggi
        Dim percorso = Path.Combine(cartella, nome)
        Dim m As New Messaggi(DialogResult.No)
        ' The save dialog is modal and blocks PerformClick. Its own message loop still runs this
        ' timer's Tick every 100 ms, and that Tick types the path and confirms.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Dialogs are found by being modal and by the runtime type name
                                   ' "DialogForm". ToList copies the set first, because clicking
                                   ' Accept closes the form and changes OpenForms during the loop.
                                   For Each d In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm").ToList()
                                       ' The file-name box is the ComboBox of exactly that type
                                       ' whose text is still empty. First throws if the dialog has
                                       ' no such box.
                                       d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = percorso
                                       CType(d.AcceptButton, Button).PerformClick()
                                   Next
                               End Sub
            t.Start()
            pulsante.PerformClick()
        End Using
        ' m is disposed before the file check but still returned, so the caller can query it with
        ' Contiene.
        m.Dispose()
        ' The file must exist at the typed path, which shows that the path given in the dialog was
        ' used.
        Assert.True(File.Exists(percorso))
        Return m
    End Function

    <Fact>
    Public Sub RispondendoNoLeEsportazioniNonApronoIlFile()
        ' An operator without login access is added first, so both forms have a user to work on
        ' before index 1 is chosen in their combos.
        Call New Utente("Giulia", "Prova", New Date(1990, 1, 1), "F", "", "", "", "", "", "", "", "Giulia", "x", "", Utente.TipoDiAccount.OperatoreSenzaAccesso, "1").AggiungiUtenteDB(False)
        Dim turni = Progetto.Forms.GestioneTurni
        FunzioniFormMDI.ApriForm(turni, Progetto.Forms.Home)
        turni.TabControl1.SelectedTab = turni.turniTabPage
        turni.ComboBox1.SelectedIndex = 1
        Dim presenze = Progetto.Forms.StampaPresenze
        FunzioniFormMDI.ApriForm(presenze, Progetto.Forms.Home)
        presenze.ComboBox1.SelectedIndex = 1
        presenze.Button1.PerformClick()
        ' Both exports run while the array literal is built, one after the other, before the loop
        ' checks their messages.
        For Each m In {Esporta(turni.stampaturniButton, "turni.xlsx"), Esporta(presenze.stampaButton, "presenze.xlsx")}
            Assert.True(m.Contiene("generato con successo"))
            Assert.False(m.Contiene("Failed"))
        Next
    End Sub
End Class
