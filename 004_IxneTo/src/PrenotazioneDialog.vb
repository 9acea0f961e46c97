Option Compare Text

Public Class PrenotazioneDialog

    ''' <summary>
    ''' Set to False while a message box is open, because the box takes focus and would otherwise
    ''' trigger Deactivate and close the dialog. Also set to False once the totals are updated, so
    ''' a Deactivate that comes on closing does not update them twice.
    ''' </summary>
    Dim _closepermission As Object = True
    Friend _totalePassato As Decimal = 0 'totale del conto


    ''' <summary>
    ''' Losing focus, or the OK button, refreshes the parent's totals and closes the dialog, since it
    ''' has no border or control box.
    ''' </summary>
    Private Sub Form_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate

        If _closepermission = True Then

            ' NuovaFattura is checked first; if both forms are open, only it is updated.
            If VerificaFormAperto("NuovaFattura") Then

                NuovaFattura.AggiornaTotali(True)

            ElseIf VerificaFormAperto("add_arr_dir") Then

                add_arr_dir.AggiornaTotali()

            End If

            _closepermission = False
            Me.Close()

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        'scarto il caso in cui sia vuoto
        'All'unico caso in cui accada, ritengo che sia l'utente a voler togliere la prenotazione dal totale
        If Trim(TotaleText.Text) = "" Then

            _closepermission = False

            If VerificaFormAperto("NuovaFattura") Then

                NuovaFattura.importoPrenotazione = Nothing

            ElseIf VerificaFormAperto("add_arr_dir") Then

                add_arr_dir.importoPrenotazione = Nothing

            End If


            MsgBox("Il campo non può essere vuoto", 48)

            _closepermission = True

            Exit Sub

        End If


        'verifico che non sia una stringa
        If Not IsNumeric(TotaleText.Text) Or Not IsNumeric(EuroText.Text) Then

            _closepermission = False
            If VerificaFormAperto("NuovaFattura") Then

                NuovaFattura.importoPrenotazione = Nothing

            ElseIf VerificaFormAperto("add_arr_dir") Then

                add_arr_dir.importoPrenotazione = Nothing

            End If
            MsgBox("Il campo deve essere un valore numerico!", 48)
            _closepermission = True

            Exit Sub
        End If

        ' Whole part plus cents: "12" and "50" give 12.50, but "5" in the cents box gives 12.05.
        Dim _importo = CDec(TotaleText.Text) + CDec(EuroText.Text) / 100

        If CDec(TotaleText.Text) < 0 Or CDec(EuroText.Text) < 0 Or CDec(EuroText.Text) > 99 Then

            _closepermission = False
            If VerificaFormAperto("NuovaFattura") Then

                NuovaFattura.importoPrenotazione = Nothing

            ElseIf VerificaFormAperto("add_arr_dir") Then

                add_arr_dir.importoPrenotazione = Nothing

            End If
            MsgBox("Il valore inserito non è valido", 48)
            _closepermission = True
            Exit Sub

        End If


        ' The deposit must be strictly less than the total passed in.
        If _importo >= _totalePassato Then

            _closepermission = False
            If VerificaFormAperto("NuovaFattura") Then

                NuovaFattura.importoPrenotazione = Nothing

            ElseIf VerificaFormAperto("add_arr_dir") Then

                add_arr_dir.importoPrenotazione = Nothing

            End If
            MsgBox("Il campo non può essere maggiore o uguale al totale di acquisto", 48)
            _closepermission = True
            Exit Sub

        End If

        If VerificaFormAperto("NuovaFattura") Then

            NuovaFattura.importoPrenotazione = _importo

        ElseIf VerificaFormAperto("add_arr_dir") Then

            add_arr_dir.importoPrenotazione = _importo

        End If

        Form_Deactivate(sender, e)

    End Sub

    ''' <summary>
    ''' Handles Shown rather than Load, so the focus call runs once the control is visible.
    ''' </summary>
    Private Sub PrenotazioneDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Shown
        TotaleText.Focus()
    End Sub
End Class
