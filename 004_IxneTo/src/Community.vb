' Lists community discussion threads in a grid and lets the user start a new thread or open one to
' reply. The threads come from the _WebS service, filtered by the language and category chosen in
' the two combo boxes. On load, localized strings are picked by culture name, the combos are
' filled and preset, and CaricaDGVComm binds the grid; committing a new selection in either combo
' rebinds it. Each rebind clears the columns, re-adds the shared button column and then runs
' formatdgv, which expects the bound columns to exist. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Imports IxneTo.IxneToCommunity

Public Class Community
    ''' <summary>
    ''' One column instance is kept for the form's lifetime and re-added on every rebind.
    ''' UseColumnTextForButtonValue makes every row's button show the column Text, which formatdgv
    ''' later replaces with the localized caption.
    ''' </summary>
    Dim dettaglio As DataGridViewButtonColumn = New DataGridViewButtonColumn() With {.Name = "Dettaglio", .HeaderText = "", .Text = My.Resources.community_04, .UseColumnTextForButtonValue = True}
    ''' <summary>
    ''' These resource values remain in use unless SetLangString finds an exact culture name match
    ''' below.
    ''' </summary>
    Dim war1 As String = My.Resources.community_01
    Dim _str1 As String = My.Resources.community_02
    Dim war2 As String = My.Resources.community_03
    Private Sub SetLangString() Handles Me.Load
        ' Only a culture whose Name is exactly "en", "es", "fr" or "de" matches; a name such as
        ' "en-US" falls through and keeps the resource strings.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            war1 = "To write a new message or reply to an existing one must first fill out the registry of your center, you want to do now?"
            _str1 = "Thread:"
            war2 = "To use the feature, you may be connected to the internet!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            war1 = "Para escribir un nuevo mensaje o responder a uno existente debe completar los datos del registro de su centro, que quiere hacer ahora?"
            _str1 = "Tema:"
            war2 = "Para utilizar el dispositivo, puede conectarse a internet!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            war1 = "Pour écrire un nouveau message ou répondre à un existant doit d'abord remplir le registre de votre centre, vous voulez faire maintenant?"
            _str1 = "Discussion:"
            war2 = "Pour utiliser la fonctionnalité, vous pouvez être connecté à internet!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            war1 = "Um eine neue Nachricht zu schreiben oder eine bestehende antworten müssen zuerst die Registrierung von Ihrem Zentrum ausfüllen, möchten Sie jetzt tun?"
            _str1 = "Thema:"
            war2 = "Um das Feature zu verwenden, können Sie mit dem Internet verbunden sein!"
        End If
    End Sub

    Private Sub Community_Load(sender As Object, e As EventArgs) Handles Me.Load
        CommModule.CaricaCategorieInCombobox(ComboBox1, True)
        CommModule.CaricaLingueInCombobox(ComboBox2)
        ' The language combo's values run one above LinguaSelezionata, so an index of 0 selects
        ' value 1.
        ComboBox2.SelectedValue = MultiLangModule.LinguaSelezionata + 1
        ' Category value 0 is preselected and passed to the service on the first load.
        ComboBox1.SelectedValue = 0
        CaricaDGVComm()
    End Sub

    Sub clearsel() Handles Me.Shown
        DataGridView1.ClearSelection()
    End Sub

    Friend Sub CaricaDGVComm() Handles ComboBox1.SelectionChangeCommitted, ComboBox2.SelectionChangeCommitted
        ' Without a connection the grid keeps whatever it showed before and no service call is
        ' made.
        If Not IsConnectionAvailable() Then
            MsgBox(war2, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Clearing first removes the button column too, so the same dettaglio instance can be
        ' added again without already being in the grid.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = _WebS.SocialLeggiPrimoLivello(ComboBox2.SelectedValue, ComboBox1.SelectedValue, IxneTo.Update.SW.ID).Tables(0)

        ' Added after binding, so the button column sits to the right of the bound columns.
        DataGridView1.Columns.Add(dettaglio)
        formatdgv()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Trim of a blank or whitespace-only name gives "", so either case counts as missing
        ' registration.
        If Trim(NomeCliente) = "" Then
            Dim avvio As Object = MsgBox(war1, MsgBoxStyle.YesNo)
            If avvio = MsgBoxResult.Yes Then
                ApriForm(Impostazioni, Home)
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ApriForm(AggiungiDiscussione, Home)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If (e.ColumnIndex = DataGridView1.Columns("Dettaglio").Index) Then
            If Not IsConnectionAvailable() Then
                MsgBox(war2, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Trim(NomeCliente) = "" Then
                Dim avvio As Object = MsgBox(war1, MsgBoxStyle.YesNo)
                If avvio = MsgBoxResult.Yes Then
                    ApriForm(Impostazioni, Home)
                End If
            Else
                ' The id is stored before the reply form opens; its caption and message label are
                ' set only after ApriForm returns.
                RispondiDiscussione._id = DataGridView1.Item("id", e.RowIndex).Value 'salvo l'id del messaggiopadre nella varaibile stativa nella Form RispondiDiscussione

                ApriForm(RispondiDiscussione, Home)
                RispondiDiscussione.Text = _str1 & DataGridView1.Item("soggettoPostante", e.RowIndex).Value
                RispondiDiscussione.MexLabel.Text = DataGridView1.Item("messaggio", e.RowIndex).Value
            End If
        End If
    End Sub

    Sub formatdgv()
        ' Each of these lookups needs a column with that name in the table returned by the
        ' service, or the property access fails on Nothing.
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("idCategoria").Visible = False


        Dim str1 As String = My.Resources.community_05
        Dim w3 As String = My.Resources.community_06
        Dim w4 As String = My.Resources.community_07
        Dim w5 As String = My.Resources.community_08
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            str1 = "Message"
            w3 = "Object"
            w4 = "Center"
            w5 = "Show discussion"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            str1 = "mensaje"
            w3 = "objeto"
            w4 = "Centro"
            w5 = "Mostrar discusión"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            str1 = "message"
            w3 = "objet"
            w4 = "Centre"
            w5 = "Afficher discussion"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            str1 = "Nachricht"
            w3 = "Objekt"
            w4 = "Benutzer"
            w5 = "Zeige Diskussion"
        End If

        DataGridView1.Columns("messaggio").FillWeight = 150
        DataGridView1.Columns("messaggio").HeaderText = str1
        DataGridView1.Columns("oggetto").HeaderText = w3
        DataGridView1.Columns("soggettoPostante").HeaderText = w4
        CType(DataGridView1.Columns("Dettaglio"), DataGridViewButtonColumn).Text = w5
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        ' RowIndex is -1 for the header, so only data cells in the button column get the icon.
        If (e.ColumnIndex = DataGridView1.Columns("Dettaglio").Index AndAlso Not e.RowIndex < 0) Then
            'Paint the standard stuff
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)

            Dim p As Bitmap = My.Resources.Eye

            'Calculate the location to place the images
            Dim x1 As Integer = e.CellBounds.X + 3
            ' Centres vertically using the cross image's height: with a cell 22 high at Y 44 and a
            ' 16-pixel image, 11 - 8 = 3, giving y1 = 47.
            Dim y1 As Integer = CInt((e.CellBounds.Height / 2) - (My.Resources.cross.Height / 2)) + e.CellBounds.Y

            'Place the images at these locations
            e.Graphics.DrawImageUnscaled(p, x1, y1)
            ' Each read of a My.Resources bitmap property builds a new Bitmap, so this paint's
            ' copy is freed here.
            p.Dispose()
            ' Marking the event handled stops the grid's default painting from drawing over the
            ' icon.
            e.Handled = True

        End If
    End Sub
End Class
