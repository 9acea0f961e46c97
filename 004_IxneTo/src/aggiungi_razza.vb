' Form that either adds a new breed or, when edit is set, saves a new name for the breed whose id
' is in iddamod. It rejects a blank trimmed name, saves through razza, refreshes the gestionerazze
' grid if that form is open, and then closes.
Option Compare Text
Public Class aggiungi_razza

    ''' <summary>
    ''' The caller must set edit and iddamod before the form loads, because Load reads edit to
    ''' change the title and button text.
    ''' </summary>
    Friend edit As Boolean = False
    Friend iddamod As Integer = 0

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Attenzione: Compilare il campo razza!", MsgBoxStyle.Exclamation)
            Return
        End If
        Try
            Dim az As New razza(Trim(TextBox1.Text))
            If Not edit Then
                az.addtodb()
            Else
                az.update(az.Nome, Me.iddamod)
            End If
            MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)

            ' The grid is refreshed only when gestionerazze is open, so a new or renamed breed
            ' shows up under the current search text.
            If FunzioniFormMDI.VerificaFormAperto("gestionerazze") Then
                gestionerazze.dtSearch = (New razza).dt("DEL = 'False'")
                gestionerazze.TextBox1_KeyUp()
            End If

            Me.Close()

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub aggiungi_razza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If edit Then
            Me.Text = "Modifica razza"
            Button1.Text = "Salva"
        End If
    End Sub
End Class
