' A form for posting a new top-level discussion. On load it picks a culture-specific connection
' warning and fills the category list without the "all" entry. On click it checks connectivity and
' that subject and message aren't blank, then builds an author label from the client name and the
' centre's location. It sends everything to the web service, closes, and refreshes the Community
' grid if that form is open.
Option Compare Text
Imports IxneTo.IxneToCommunity.CommModule

Public Class AggiungiDiscussione

    ''' <summary>
    ''' Holds the resource text unless SetStringLang finds a culture name of exactly "en", "es",
    ''' "fr" or "de"; a regional name such as "en-US" keeps the resource text.
    ''' </summary>
    Private connWar As String = My.Resources.aggiungidiscussione_01

    Private Sub SetStringLang() Handles Me.Load
        If Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "en" Then
            connWar = "CAUTION: You must be connected to the Internet to use this feature!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "es" Then
            connWar = "PRECAUCIÓN: Es necesario estar conectado a Internet para utilizar esta característica!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "fr" Then
            connWar = "ATTENTION: Vous devez être connecté à Internet pour utiliser cette fonctionnalité!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "de" Then
            connWar = "ACHTUNG: Sie müssen mit dem Internet verbunden sein, um diese Funktion nutzen zu können!"
        End If
    End Sub

    Private Sub AggiungiDiscussione_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Passing False leaves out the ID 0 "all" row, so every selectable value is a real
        ' category from 1 to 7.
        IxneToCommunity.CommModule.CaricaCategorieInCombobox(ComboBox1, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ModuloAccesso.IsConnectionAvailable() = False Then
            MsgBox(connWar, 48)
            Exit Sub
        End If
        ' Trim makes a whitespace-only subject or message count as empty, and either one stops the
        ' send.
        If Trim(OggTextBox.Text) = "" Or
            Trim(MexTextBox.Text) = "" Then
            MsgBox(My.Resources.aggiungidiscussione_02, 48)
            Exit Sub
        End If
        Try
            ' This default is replaced in both branches below; for example, Italian with province
            ' "RM" gives "Name (Roma - RM)", and with a blank province gives "Name (Roma)".
            Dim aacit As String = ModuloImpostazioni.NomeCliente & " (" & ModuloAccesso.CentroUtente.Città & ")"
            If MultiLangModule.LinguaSelezionata = MultiLangModule.LanguageEnum.it Then
                If Trim(ModuloAccesso.CentroUtente.Provincia) = "" Then aacit = ModuloImpostazioni.NomeCliente & " (" & ModuloAccesso.CentroUtente.Città & ")" Else aacit = ModuloImpostazioni.NomeCliente & " (" & ModuloAccesso.CentroUtente.Città & " - " & ModuloAccesso.CentroUtente.Provincia & ")"
            Else
                aacit = ModuloImpostazioni.NomeCliente & " (" & ModuloAccesso.CentroUtente.Città & " - " & ModuloAccesso.CentroUtente.Paese & ")"
            End If
            ' The category ID and the language (the enum value plus one) are sent as text.
            WebService._WebS.SocialScriviArgomentoPrimoLivello(MexTextBox.Text.Replace("'", "''"), OggTextBox.Text.Replace("'", "''"), CStr(ComboBox1.SelectedValue), aacit, CStr(MultiLangModule.LinguaSelezionata + 1), CStr(IxneTo.Update.SW.ID))
            ' The message and subject were sent with each single quote doubled; the form closes
            ' only if the call returned without throwing, so on failure the typed text stays open.
            Me.Close()
            If FunzioniFormMDI.VerificaFormAperto("Community") = True Then
                Community.CaricaDGVComm()
            End If
        Catch ex As Exception
            ' Any failure, including in the service call, goes to Stack.CatchError and the form
            ' stays open.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
