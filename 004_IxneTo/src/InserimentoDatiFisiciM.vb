''' <summary>
''' Male twin of InserimentoDatiFisiciF: the chest girth (GiroPettoText) is stored in the giroSeno
''' column. Set by the opener before showing the form; idDaMod is only read when edit is True.
''' </summary>
Public Class InserimentoDatiFisiciM
    Friend idCliente As Integer = 0
    Friend edit As Boolean = False
    Friend idDaMod As Integer = 0

    Private Sub InserimentoDatiFisiciM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new measurement starts from the client's last recorded weight.
        If Not edit Then
            Dim ultimoPeso As Decimal = New Cliente().ReturnPeso(idCliente)
            If ultimoPeso > 0 Then PesoText.Text = ultimoPeso
        End If
    End Sub

    Private Function Valore(t As TextBox) As Decimal
        ' Either separator is read as decimal under a comma-decimal culture; anything not numeric
        ' is saved as 0, which the list shows as blank.
        If IsNumeric(t.Text.Replace(".", ",")) Then Return CDec(t.Text.Replace(".", ","))
        Return 0
    End Function

    Friend Sub SalvaDati()
        Dim ff As New datiDimagrimento(DateTimePicker1.Value.Date, New Cliente With {.ID = idCliente}, Valore(PesoText), Valore(GiroColloText),
                                        Valore(GiroPettoText), Valore(GiroVitaText), Valore(GiroAddomeText), Valore(GiroFianchiText),
                                        Valore(GiroPolsiText), Valore(GiroCosciaText), Valore(GiroCaviglieText))
        If Not edit Then
            ff.Add()
        Else
            ff.Update(idDaMod)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            SalvaDati()
            Call MsgBox("Operazione effettuata con successo!", 64)
            If FunzioniFormMDI.VerificaFormAperto("GestioneDimagrimento") Then
                Call GestioneDimagrimento.ScriviGrigliaDimagrimento()
            End If
            Me.Close()
        Catch ex As Exception
            Call Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
