' Form for adding an animal or editing an existing one, linked to an owner and a breed. Loading
' fills the owner and breed lists; the save button validates the name, selections and optional
' birth date, then builds an animale object and either inserts it or updates record idDaMod. After
' saving, it clears the shared animal table and, if the customer search form is open, reloads its
' animal list. The image button only swaps the picture that the save step copies onto the animal.
Option Compare Text
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Public Class aggiungianimale
    ''' <summary>
    ''' When True, the load handler relabels the form and the save handler calls update(idDaMod)
    ''' instead of addtodb.
    ''' </summary>
    Friend edit As Boolean = False
    Friend idDaMod As Integer = 0
    ''' <summary>
    ''' When True, a successful save asks whether to add another animal instead of closing.
    ''' </summary>
    Friend SenderNuovoCliente As Boolean = False
    Private Sub aggiungianimale_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Call CaricaInComboBox.CaricaClientiCombo(Me.ComboBox1, True)
        Call CaricaInComboBox.caricarazzeinCombo(razzaComboBox)

        If edit Then
            Me.Text = "Modifica animale"
            Me.Button1.Text = "Salva modifiche"
        End If
    End Sub
    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click

        Me.Close()
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        If Trim(NomeText.Text) = "" Then
            Call funzioni_pubbliche.MsgBox("Attenzione: campo nome animale obbligatorio!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not Me.ComboBox1.SelectedIndex > 0 Then
            Call funzioni_pubbliche.MsgBox("Attenzione: selezionare prima un padrone per l'animale", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not Me.razzaComboBox.SelectedIndex > 0 Then
            Call funzioni_pubbliche.MsgBox("Attenzione: selezionare prima una razza per l'animale", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.AnnoText.Text = "" And Me.MeseText.Text = "" And Me.GiornoText.Text = "" Then
            'animale senza data di nascita
        Else
            If Not IsNumeric(Me.AnnoText.Text) Or Not IsNumeric(Me.MeseText.Text) Or Not IsNumeric(Me.GiornoText.Text) Then
                Call funzioni_pubbliche.MsgBox(My.Resources.nuovocliente_03, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Verificare esistenza data di nascita nel calendario
            If CDbl(Me.MeseText.Text) > 12 Or CDbl(Me.GiornoText.Text) > 31 Then
                Call funzioni_pubbliche.MsgBox(My.Resources.nuovocliente_03, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Years up to 1900 are refused, so an entered date can never equal the 1900 date
            ' stored for animals without one.
            If CDbl(Me.AnnoText.Text) <= 1900 Then
                Call funzioni_pubbliche.MsgBox(My.Resources.nuovocliente_04, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If


        Try
            Dim data_nascita As Date
            If Me.MeseText.Text = "" Or Me.GiornoText.Text = "" And Me.AnnoText.Text = "" Then
                ' This fixed 1900 date is stored for an animal with no birth date.
                data_nascita = New Date(1900, 1, 1, 0, 0, 0)
            Else
                'verificare data di nascita...
                Try
                    data_nascita = New Date(CInt(AnnoText.Text), CInt(MeseText.Text), CInt(GiornoText.Text), 0, 0, 0)
                Catch ex As Exception
                    Call funzioni_pubbliche.MsgBox(My.Resources.nuovocliente_03, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
            End If

            Dim animalino As New animale(Trim(Me.NomeText.Text), New razza With {.ID = CInt(Me.razzaComboBox.SelectedValue)}, New Cliente With {.ID = CInt(Me.ComboBox1.SelectedValue)}, Trim(Me.noteTextBox.Text), data_nascita)
            ' The image currently in the picture box, or Nothing, is carried into the save.
            animalino.pic = Me.PictureBox1.Image


            If Not edit Then animalino.addtodb() Else animalino.update(idDaMod)

            ' The shared animal table is cleared after every save.
            dtPublic._dtAnimaliPublic = Nothing
            If FunzioniFormMDI.VerificaFormAperto("RicercaCliente") Then
                ' Only rows with DEL set to 'False' are reloaded into the search form.
                RicercaCliente.dtanimal = (New animale).returndtMoreInfo("animali.DEL='False'")
                RicercaCliente.RicercaAnimale()
            End If

            If SenderNuovoCliente Then
                Dim ris_nuovoAnimale = funzioni_pubbliche.MsgBox("Vuoi inserire un altro animale per il cliente?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If ris_nuovoAnimale = vbYes Then
                    ' Only the name, breed and owner are reset; notes, date fields and the picture
                    ' stay for the next entry.
                    Me.NomeText.Text = ""
                    Me.razzaComboBox.SelectedIndex = 0
                    Me.ComboBox1.SelectedIndex = 0
                Else
                    Me.Close()
                End If
            Else
                Call funzioni_pubbliche.MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
                Me.Close()
            End If


        Catch ex As Exception
            Call Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub selIMGButton_Click(sender As System.Object, e As System.EventArgs) Handles selIMGButton.Click
        Dim OpenFileDialog1 = New OpenFileDialog

        OpenFileDialog1.Filter = "Image file (*.png)(*.jpg)|*.png;*.bmp;*.jpg"
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then
            Dim vecchiaImmagine As Image = Me.PictureBox1.Image
            Me.PictureBox1.Image = Bitmap.FromFile(OpenFileDialog1.FileName)
            ' The replaced image is disposed only after the new one is shown.
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
    End Sub
End Class
