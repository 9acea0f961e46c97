Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' Starts the prima nota again: every movement is deleted, the revenue account balances go back to
''' zero and the sales from the chosen date on are imported again by Movimenti.
''' </summary>
Public Class IniPrimaNota1

    Private Sub IniPrimaNota1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IsNothing(dataImpPN) Then
            DateTimePicker1.Value = New Date(Today.Year, 1, 1)
        Else
            DateTimePicker1.Value = CDate(dataImpPN)
        End If
    End Sub

    Friend Sub Inizializza(dal As Date)
        Dim m As New Movimento
        m.ResetPrimaNota()
        For Each r As DataRow In m.ReturnDTPianoConti(Movimento.PianoConti.Ricavo).Rows
            m.AggiornaSaldo(0, r("ID"))
        Next
        ModuloImpostazioni.AggiornaDataImportazionePN(New SqlCeConnection(Conn.ConnectionString), dal)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Inizializza(DateTimePicker1.Value.Date)
            ' Movimenti imports the sales when it is shown; an open one is told to import now.
            If FunzioniFormMDI.VerificaFormAperto("Movimenti") Then
                If Not Movimenti.BackgroundWorker1.IsBusy Then
                    Movimenti.ProgressBar1.Visible = True
                    Movimenti.ImportazioneLabel.Visible = True
                    Movimenti.BackgroundWorker1.RunWorkerAsync()
                End If
            Else
                ApriForm(Movimenti, Home)
            End If
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
