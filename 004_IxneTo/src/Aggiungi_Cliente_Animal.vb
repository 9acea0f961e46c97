Option Compare Text
''' <summary>
''' Pet-grooming edition: adds a client (name, surname, phone) and then, on request, the first pet
''' through aggiungianimale; with idDaModificare set it edits that client instead.
''' </summary>
Public Class Aggiungi_Cliente_Animal
    Friend idDaModificare As Integer = 0

    Private Sub Aggiungi_Cliente_Animal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If idDaModificare > 0 Then Me.Text = "Modifica cliente"
    End Sub

    ''' <summary>
    ''' Returns the client's ID, or 0 when the fields are not valid.
    ''' </summary>
    Friend Function Salva() As Integer
        Dim cli As New Cliente
        If idDaModificare > 0 Then cli.CaricaDati(idDaModificare)
        cli.Nome = Trim(NomeText.Text)
        cli.Cognome = Trim(CognomeText.Text)
        cli.Telefono = Trim(TelefonoText.Text)
        cli.Centro = CentroUtente
        If cli.controllocampi(True) = False Then Return 0
        If idDaModificare > 0 Then
            cli.modcliente(idDaModificare)
        Else
            ' 1900-01-01 stands for no birth date, as in the quick client form.
            cli.DataNascita = New Date(1900, 1, 1)
            cli.addnewcliente(False)
        End If
        dtPublic._dtClientiPublic = Nothing
        If idDaModificare > 0 Then Return idDaModificare
        Return RecuparaIdentity("Cliente")
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim nuovo As Boolean = (idDaModificare = 0)
            Dim id As Integer = Salva()
            If id = 0 Then Exit Sub
            If FunzioniFormMDI.VerificaFormAperto("RicercaCliente") Then
                RicercaCliente.RefreshDT()
                RicercaCliente.Button1_Click()
            End If
            If nuovo AndAlso funzioni_pubbliche.MsgBox("Vuoi inserire un animale per il cliente?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim frm As New aggiungianimale With {.SenderNuovoCliente = True}
                ApriForm(frm, Home)
                frm.ComboBox1.SelectedValue = id
            End If
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnimaliButton_Click(sender As Object, e As EventArgs) Handles AnimaliButton.Click
        ApriForm(RicercaAnimali, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
