''' <summary>
''' Collects one client's weight and body circumferences for a chosen date and saves them as a
''' datiDimagrimento record. The caller sets idCliente, and for an edit also edit and idDaMod,
''' before the save button is pressed. Saving either adds a new record or updates the one with
''' idDaMod, then refreshes the GestioneDimagrimento grid if that form is open and closes.
''' </summary>
Public Class InserimentoDatiFisiciF
    Friend idCliente As Integer = 0
    ''' <summary>
    ''' False means the save inserts a new record; True means it updates the record idDaMod.
    ''' </summary>
    Friend edit As Boolean = False
    Friend idDaMod As Integer = 0

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim peso As Decimal = 0
        Dim giroCollo As Decimal = 0
        Dim giroSeno As Decimal = 0
        Dim giroVita As Decimal = 0
        Dim giroAddome As Decimal = 0
        Dim giroFianchi As Decimal = 0
        Dim giroPolsi As Decimal = 0
        Dim giroColoscia As Decimal = 0
        Dim giroCaviglie As Decimal = 0

        ' Dots become commas so "72.5" parses as 72,5 under a comma-decimal culture; an empty or
        ' non-numeric field leaves its value at 0.
        If IsNumeric(PesoText.Text.Replace(".", ",")) Then
            peso = CDec(PesoText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroColloText.Text.Replace(".", ",")) Then
            giroCollo = CDec(GiroColloText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroSenoText.Text.Replace(".", ",")) Then
            giroSeno = CDec(GiroSenoText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroVitaText.Text.Replace(".", ",")) Then
            giroVita = CDec(GiroVitaText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroAddomeText.Text.Replace(".", ",")) Then
            giroAddome = CDec(GiroAddomeText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroFianchiText.Text.Replace(".", ",")) Then
            giroFianchi = CDec(GiroFianchiText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroPolsiText.Text.Replace(".", ",")) Then
            giroPolsi = CDec(GiroPolsiText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroCosciaText.Text.Replace(".", ",")) Then
            giroColoscia = CDec(GiroCosciaText.Text.Replace(".", ","))
        End If

        If IsNumeric(GiroCaviglieText.Text.Replace(".", ",")) Then
            giroCaviglie = CDec(GiroCaviglieText.Text.Replace(".", ","))
        End If

        Try
            Dim ff As New datiDimagrimento(DateTimePicker1.Value.Date, New Cliente With {.ID = idCliente}, peso, giroCollo,
                                            giroSeno, giroVita, giroAddome, giroFianchi,
                                            giroPolsi, giroColoscia, giroCaviglie)
            ' idDaMod is used only when edit is True.
            If Not edit Then
                ff.Add()
            Else
                ff.Update(idDaMod)
            End If

            ' 64 shows the box with the Information icon.
            Call MsgBox("Operazione effettuata con successo!", 64)

            If FunzioniFormMDI.VerificaFormAperto("GestioneDimagrimento") Then
                Call GestioneDimagrimento.ScriviGrigliaDimagrimento()
            End If
            Me.Close()
        Catch ex As Exception
            ' Any failure in building, saving or refreshing lands here, and the form stays open.
            Call Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
