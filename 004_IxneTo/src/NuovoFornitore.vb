' Builds a Fornitore from the text boxes and ModuloAccesso.CentroUtente, and saves it only when
' FornitoreExist(True) returns False. If ControlloCampi(False) passes, it saves at once.
' Otherwise, if a PIVA is filled in, it asks the user to confirm before saving. After a save it
' offers to open NuovoProdotto with the supplier preselected, refreshes RicercaFornitore if that
' form is open, and closes.
Option Compare Text
Public Class NuovoFornitore
    ''' <summary>
    ''' The three message texts are read from resources once, when each form instance initialises
    ''' its fields.
    ''' </summary>
    Dim dialog As String = My.Resources.nuovofornitore_01
    Dim war1 As String = My.Resources.nuovofornitore_02
    Dim _ok As String = My.Resources.nuovofornitore_03

    Private Sub SetLangString() Handles Me.Load
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim Fornitore As New Fornitore(NomeText.Text, PivaText.Text, CFText.Text, PaeseText.Text, CittàText.Text, IndirizzoText.Text, ProvinciaText.Text, CapText.Text, ReferenteText.Text, TelefonoText.Text, CellulareText.Text, FaxText.Text, EmailText.Text, ModuloAccesso.CentroUtente, NoteText.Text)

        ' When FornitoreExist(True) returns True, nothing is saved and the form stays open with no
        ' message.
        If Fornitore.FornitoreExist(True) = False Then

            If Fornitore.ControlloCampi(False) = True Then
                Fornitore.AddNewFornitore(False)

                Dim onload = MsgBox(_ok, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                If onload = MsgBoxResult.Yes Then
                    ApriForm(NuovoProdotto, Home)
                    ' The combo value is set only after ApriForm has opened NuovoProdotto.
                    NuovoProdotto.FornitoreCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Fornitore")
                End If

                If VerificaFormAperto("RicercaFornitore") = True Then
                    RicercaFornitore.Button1_Click()
                End If

                Close()
            Else
                If Fornitore.PIVA = "" Then
                    Exit Sub
                Else
                    Dim war As String = dialog

                    ' The prompt uses the first text by default and switches to the second only
                    ' when CF has non-blank characters, so "  " keeps the first.
                    If Trim(Fornitore.CF) <> "" Then
                        war = war1
                    End If

                    Dim onload = MsgBox(war, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                    If onload = MsgBoxResult.Yes Then
                        Fornitore.AddNewFornitore(False)

                        Dim onload2 = MsgBox(_ok, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                        If onload2 = MsgBoxResult.Yes Then
                            ApriForm(NuovoProdotto, Home)
                            NuovoProdotto.FornitoreCombo.SelectedValue = ModuloAccesso.RecuparaIdentity("Fornitore")
                        End If

                        If VerificaFormAperto("RicercaFornitore") = True Then
                            RicercaFornitore.Button1_Click()
                        End If

                        Close()
                    End If
                End If

            End If
        End If

    End Sub

    Private Sub CapText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CapText.KeyPress

        ' Only the digits 0–9 and Backspace (char 8) are let through; any other key is marked
        ' handled, so it never reaches CapText.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(8) Then

            e.Handled = False
        Else

            e.Handled = True
        End If

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
