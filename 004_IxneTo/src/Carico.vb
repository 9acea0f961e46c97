Option Compare Text
''' <summary>
''' Stock-in of a product: raises its quantity and records the load as a warehouse movement (InOut
''' True, the delivery note as Causale). A caller picking the product sets ComboBox1, loads pr and
''' calls RiempiCampi after the form has loaded.
''' </summary>
Public Class Carico
    Friend pr As New Prodotto

    Private Sub Carico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaProdottiInComboBox(ComboBox1)
        DateTimePicker1.Value = Today
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        pr = New Prodotto
        pr.CaricaDati(ComboBox1.SelectedValue)
        RiempiCampi()
    End Sub

    Friend Sub RiempiCampi()
        GiacenzaLabel.Text = "Giacenza attuale: " & pr.Quantità & " " & pr.UnitàDiMisura
        PrezzoNumeric.Value = Math.Round(pr.Prezzo, 2)
    End Sub

    ''' <summary>
    ''' Loads QuantitaNumeric units of pr. Returns False, with a message, when no product is chosen.
    ''' </summary>
    Friend Function CaricaMagazzino() As Boolean
        If pr.ID = 0 Then
            MsgBox("Selezionare prima un prodotto", MsgBoxStyle.Exclamation)
            Return False
        End If
        pr.AggiornaQuantità(pr.ID, pr.Quantità + QuantitaNumeric.Value, False, True)
        Dim mov As New MovimentoMagazzino(DateTimePicker1.Value.Date, True, DDTText.Text, QuantitaNumeric.Value, pr)
        mov.prezzo = PrezzoNumeric.Value
        mov.AddToDB()
        dtPublic._DtProdPublic = Nothing
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If Not CaricaMagazzino() Then Exit Sub
            MsgBox("Carico registrato correttamente!", MsgBoxStyle.Information)
            If FunzioniFormMDI.VerificaFormAperto("RicercaProdotto") Then
                RicercaProdotto._dtProd = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetPerFilter.Tables(0)
                RicercaProdotto.Ricerca()
            End If
            If FunzioniFormMDI.VerificaFormAperto("visMovimentiMagazzino") Then
                visMovimentiMagazzino.dt = New MovimentoMagazzino().returnDt
                visMovimentiMagazzino.loaddgv()
            End If
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub MovimentiButton_Click(sender As Object, e As EventArgs) Handles MovimentiButton.Click
        ApriForm(visMovimentiMagazzino, Home)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
