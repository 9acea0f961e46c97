' Builds the right-click menu for the Planner agenda cells and sends each item to the Planner or
' to another form. The constructor fills one ContextMenu once, and some items are added only when
' the matching ModuloAccesso.LockPremium flags are set. OnMouseUp first moves the grid selection
' to the clicked cell and then shows the menu, so the handlers can read the appointment from
' Planner.Grid5's active position. Handlers that need appointment data load an Appuntamento from
' the cell two columns to the right of that position.
Option Compare Text

''' <summary>
''' Menu contestuale che apre cliccando col destro sulle celle dell'agenda del Planner.
''' </summary>
Public Class PopupMenu : Inherits SourceGrid.Cells.Controllers.ControllerBase
    ''' <summary>
    ''' One menu instance is built in the constructor and reused on every right click; the order of
    ''' the Add calls is the order shown on screen.
    ''' </summary>
    Dim menu As New ContextMenu
    Public Sub New()

        'Aggiungi li voci del menu per IXNETO GO
        menu.MenuItems.Add(My.Resources.planner_83, AddressOf Me.Menu1_Click)
        menu.MenuItems.Add(My.Resources.planner_84, AddressOf Me.Menu2_Click)
        menu.MenuItems.Add(My.Resources.planner_85, AddressOf Me.Menu3_Click)
        ' The premium flags are read only when the controller is constructed, so changing them
        ' later does not add or remove these items on an existing instance.
        If ModuloAccesso.LockPremium.moduloClienteNonPresentato Then
            menu.MenuItems.Add("Cliente non presentato", AddressOf Me.Menu4_Click)
        End If

        If ModuloAccesso.LockPremium.RiepilogoAppCl Then
            menu.MenuItems.Add("Apri promemoria app. clienti", AddressOf Me.Menu5_Click)
        End If

        menu.MenuItems.Add("Apri gest. del venduto", AddressOf Me.Menu7_Click)

        Dim mnuWhts = menu.MenuItems.Add("Invia promemoria WhatsApp al cliente", AddressOf Me.Menu8_Click)
        ' When this flag is off, the item still appears, disabled and with a suffix on its text,
        ' rather than being left out.
        If ModuloAccesso.LockPremium.PromemoriaAppuntamenti = False Then
            mnuWhts.Text &= " (Cod. 29)"
            mnuWhts.Enabled = False
        End If

        ' A lambda is used because inviaWhatsapp does not have the sender/EventArgs signature that
        ' AddressOf would need here.
        menu.MenuItems.Add("Messaggio WhatsApp", Sub() Me.inviaWhatsapp())

        menu.MenuItems.Add("Elimina", AddressOf Me.Menu6_Click)

    End Sub

    Public Sub inviaWhatsapp()
        Dim app As New Appuntamento
        ' The value two columns to the right of the active cell is passed to CaricaDati, and the
        ' Cliente it loads supplies the phone number.
        app.CaricaDati(Planner.Grid5(Planner.Grid5.Selection.ActivePosition.Row, Planner.Grid5.Selection.ActivePosition.Column + 2).Value)

        Dim messaggio = String.Empty
        Dim tel = String.Empty

        ' Only digit characters are kept, so for example "(333) 123-4567" becomes "3331234567".
        Dim telLibHR As Char() = app.Cliente.Telefono.ToArray()
        For Each chr As Char In telLibHR
            If IsNumeric(chr) Then tel &= chr
        Next

        ' A result of exactly 10 digits gets "39" put in front, so 3331234567 becomes
        ' 393331234567; any other length, including an empty string, is used as it is.
        If tel.Length = 10 Then tel = "39" & tel

        ' messaggio stays empty here, so the chat opens with no prefilled text.
        Process.Start("https://api.whatsapp.com/send?phone=" & tel & "&text=" & messaggio)
    End Sub


    ''' <summary>
    ''' Apre menu col tasto destro.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Overrides Sub OnMouseUp(ByVal sender As SourceGrid.CellContext, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Focus runs for every mouse button, which keeps ActivePosition on the clicked cell for
        ' the handlers that read it later.
        MyBase.OnMouseUp(sender, e)

        'selezione
        Planner.Grid5.Selection.Focus(sender.Position, True)

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' e.X and e.Y are relative to the grid control, so the menu opens at the pointer.
            menu.Show(sender.Grid, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub Menu1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Planner.SpostaAppuntamentoContext()
    End Sub


    Private Sub Menu2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Planner.registraIncassoContext()
    End Sub


    Private Sub Menu3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Planner.visPagamentiContext()
    End Sub


    Private Sub Menu6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Planner.EliminaAppuntamentoContext()
    End Sub


    Private Sub Menu7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim app As New Appuntamento
        app.CaricaDati(Planner.Grid5(Planner.Grid5.Selection.ActivePosition.Row, Planner.Grid5.Selection.ActivePosition.Column + 2).Value)

        Dim frm As New GiacenzaCliente
        FunzioniFormMDI.ApriForm(frm, Home)
        ' The form is opened with ApriForm before the client is passed to it.
        frm.DataGridView2_CellClick(app.Cliente)
    End Sub


    Private Sub Menu4_Click(sender As Object, e As EventArgs)
        Dim msg = MsgBox("Confermi che il cliente non si è presentato?", vbYesNo + vbQuestion)
        If msg <> MsgBoxResult.Yes Then Exit Sub
        ' This runs only after a Yes answer; any other answer leaves the appointment unchanged.
        Planner.segnacomenonpresentato()
    End Sub

    Private Sub Menu5_Click(sender As Object, e As EventArgs)
        Dim app As New Appuntamento
        app.CaricaDati(Planner.Grid5(Planner.Grid5.Selection.ActivePosition.Row, Planner.Grid5.Selection.ActivePosition.Column + 2).Value)

        ' The shared RiepilogoAppuntamenti form is opened first and then loaded with the client's
        ' ID.
        FunzioniFormMDI.ApriForm(RiepilogoAppuntamenti, Home)
        RiepilogoAppuntamenti.LoadFromID(app.Cliente.ID)

    End Sub

    Private Sub Menu8_Click(sender As Object, e As EventArgs)
        Dim app As New Appuntamento
        app.CaricaDati(Planner.Grid5(Planner.Grid5.Selection.ActivePosition.Row, Planner.Grid5.Selection.ActivePosition.Column + 2).Value)

        ' The result replaces the [ListaApp] placeholder in the message text below.
        Dim AppuntamentiAllaStessaOra = Planner.restituisciListaAppContigui(app, True)

        ' Placeholders are filled in before the character clean-up, so client names and the list
        ' are cleaned too. The text is percent-encoded when it is put into the URL.
        Dim messaggio = ModuloImpostazioni.RemAppText.Replace("[Nome]", app.Cliente.Nome).Replace("[Cognome]", app.Cliente.Cognome). _
        Replace("[Nome centro]", ModuloImpostazioni.NomeCliente).Replace("[ListaApp]", AppuntamentiAllaStessaOra). _
        Replace("&", "e").Replace("\", "-").Replace("/", "-").Replace("%", "").Replace("""", "")

        Dim tel = String.Empty

        Dim telL As Char() = app.Cliente.Telefono.ToArray()
        For Each chr As Char In telL
            If IsNumeric(chr) Then tel &= chr
        Next

        ' Applies the same digit filter and 10-digit rule as inviaWhatsapp.
        If tel.Length = 10 Then tel = "39" & tel

        ' EscapeDataString percent-encodes spaces, newlines and accented letters, so the whole
        ' message stays a single text parameter.
        Process.Start("https://api.whatsapp.com/send?phone=" & tel & "&text=" & Uri.EscapeDataString(messaggio))

    End Sub


    Friend Sub SpostaAppuntamentoMacchinarioSpeciale()

    End Sub

End Class
