' Edits an existing supplier: the caller sets id and x and fills the fields through RiempiCampi,
' and Button2 later restores them from x. Button1 builds a new Fornitore from the fields,
' validates it, checks for duplicates, maps the radio buttons to invioDefault, saves under id and
' closes. Any close refreshes the RicercaFornitore list if that form is open. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text

Public Class ModificaFornitore

    ''' <summary>
    ''' Record key passed to ModFornitore when saving.
    ''' </summary>
    Friend id As Integer = 0

    ''' <summary>
    ''' The loaded supplier, used to restore the fields and to detect whether the PIVA was changed.
    ''' </summary>
    Friend x As New Fornitore

    Private dialog As String = My.Resources.nuovofornitore_01
    Private war1 As String = My.Resources.nuovofornitore_02

    Private Sub SetLangString() Handles Me.Load

    End Sub

    Private Sub EnableModAgg() Handles Me.Load

        InvioGroupBox.Visible = ModuloAccesso.LockPremium.moduloMagazzAvanazato

    End Sub

    Sub RiempiCampi(x As Fornitore)

        NomeText.Text = x.Nome
        PivaText.Text = x.PIVA
        CapText.Text = x.CAP
        PaeseText.Text = x.Paese
        ReferenteText.Text = x.Referente
        TelefonoText.Text = x.Telefono
        EmailText.Text = x.Email
        IndirizzoText.Text = x.Indirizzo
        CittàText.Text = x.Città
        ProvinciaText.Text = x.Provincia
        FaxText.Text = x.Fax
        CellulareText.Text = x.Cellulare
        CFText.Text = x.CF
        NoteText.Text = x.Note

        ' Mapping: 1 SMS, 2 email, 3 predefined, 0 none; any other value leaves the radio buttons
        ' as they were.
        If x.invioDefault = 1 Then

            smsRadio.Checked = True

        ElseIf x.invioDefault = 2 Then

            emailRadio.Checked = True

        ElseIf x.invioDefault = 3 Then

            PredefinitoRadio.Checked = True

        ElseIf x.invioDefault = 0 Then

            nothingRadio.Checked = True

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        RiempiCampi(x)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim y As New Fornitore(NomeText.Text, PivaText.Text, CFText.Text, PaeseText.Text, CittàText.Text, IndirizzoText.Text, ProvinciaText.Text, CapText.Text, ReferenteText.Text, TelefonoText.Text, CellulareText.Text, FaxText.Text, EmailText.Text, ModuloAccesso.CentroUtente, NoteText.Text)

        ' If validation fails, an empty PIVA aborts silently; otherwise the user is asked Yes/No
        ' (36 = vbYesNo + vbQuestion), with war1 shown when CF is filled.
        If y.ControlloCampi(False) = False Then

            If y.PIVA = "" Then Exit Sub
            Dim mymsg As String = dialog
            If Not Trim(y.CF) = "" Then mymsg = war1
            Dim result = MsgBox(mymsg, 36)
            If Not result = vbYes Then Exit Sub

        End If

        ' The duplicate check runs only when the PIVA changed; because comparison is
        ' case-insensitive, "ab1" to "AB1" counts as unchanged.
        If Not x.PIVA = y.PIVA Then
            If y.FornitoreExist(True) Then
                Exit Sub
            End If
        End If

        ' If no radio is checked, invioDefault keeps the value the constructor gave it.
        If smsRadio.Checked Then

            y.invioDefault = 1

        ElseIf emailRadio.Checked Then

            y.invioDefault = 2

        ElseIf nothingRadio.Checked Then

            y.invioDefault = 0

        ElseIf PredefinitoRadio.Checked Then

            y.invioDefault = 3

        End If

        y.ModFornitore(id)

        If VerificaFormAperto("RicercaFornitore") Then RicercaFornitore.Button1_Click()

        Me.Close()

    End Sub

    Private Sub CapText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CapText.KeyPress
        ' Only digits and Backspace reach the text box.
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Convert.ToChar(Keys.Back) Then
            ' sets Handled to false so it will be passed to the 
            ' TestBox control
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Closingform() Handles Me.FormClosing

        ' Runs after saving as well as after cancelling, so the list is refreshed either way.
        If VerificaFormAperto("RicercaFornitore") Then RicercaFornitore.Button1_Click()

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click

        Me.Close()

    End Sub

End Class
