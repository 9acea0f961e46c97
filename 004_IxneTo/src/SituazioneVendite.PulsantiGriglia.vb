Option Compare Text

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters the client list as the name is typed: the list of clients to notify when
    ''' RicercaRadio is checked, otherwise every client.
    ''' </summary>
    Private Sub NomeText_KeyUp(sender As Object, e As KeyEventArgs) Handles NomeText.KeyUp, CognomeText.KeyUp
        If RicercaRadio.Checked Then
            checkedchanged("r", , False)
        Else
            search()
        End If
    End Sub

    ''' <summary>
    ''' From here on, grid clicks and filter changes reload the sales.
    ''' </summary>
    Private Sub SituazioneVendite_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        formload = True
    End Sub

    Private Sub SetDGV2()
        DataGridView2.Columns("Cliente").HeaderText = My.Resources.giacenzacliente_10
        DataGridView2.Columns("Telefono").HeaderText = My.Resources.giacenzacliente_11
    End Sub

    ''' <summary>
    ''' Opens NuovaFattura on the provisional sale of the row, to take its payment.
    ''' </summary>
    Private Sub RegistraIncasso(e As DataGridViewCellEventArgs, Optional dgv As DataGridView = Nothing)
        If dgv Is Nothing Then dgv = DataGridView3
        If IsDBNull(dgv("idApp", e.RowIndex).Value) Then
            MsgBox(My.Resources.situazionevendite_38, vbExclamation)
            Exit Sub
        End If
        If VerificaFormAperto("NuovaFattura") Then NuovaFattura.Close()
        ApriForm(NuovaFattura, Home)
        With NuovaFattura
            .edit = True
            .accorpa = False
            ._compilaGrid = True
            .Acq.LoadFromID(dgv("ID", e.RowIndex).Value)
            .app.CaricaDati(CInt(dgv("idApp", e.RowIndex).Value))
            .TrattamentoCaricatoDaNotifica.Add(dgv("Trattamento", e.RowIndex).Value)
            .Acq.Provvisorio = False
            .app.Provvisorio = False
            .LoadInFormForEdit("", If(dgv("idPromo", e.RowIndex).FormattedValue <> "", CInt(dgv("idPromo", e.RowIndex).FormattedValue), 0))
        End With
    End Sub

    ''' <summary>
    ''' A settled sale of a grid row opens its details, any other sale its edit form (the MOD button
    ''' of the sales grids, here and in the planner).
    ''' </summary>
    Friend Shared Sub ApriVendita(riga As DataGridViewRow)
        If riga.Cells("Saldo").Value = 0 Then
            ApriForm(DettagliVendita, Home)
            DettagliVendita.versato = riga.Cells("Versato").Value
            DettagliVendita.AcqCaricato.LoadFromID(riga.Cells("ID").Value)
            DettagliVendita.loadinform()
        Else
            ApriForm(ModificaAcquisto, Home)
            ModificaAcquisto._Acquisto.LoadFromID(riga.Cells("ID").Value)
            ModificaAcquisto.Versato = riga.Cells("Versato").Value
            ModificaAcquisto.DaversareLabel.Text = My.Resources.situazionevendite_20 & " " & riga.Cells("Saldo").FormattedValue
            ModificaAcquisto.VersatoLabel.Text = My.Resources.situazionevendite_21 & " " & riga.Cells("Versato").FormattedValue
            ModificaAcquisto.TextBox1.Text = CType(riga.Cells("Acquisto").FormattedValue, String)
            ModificaAcquisto.loadinform(False)
        End If
    End Sub

    ''' <summary>
    ''' The VIS button of a sale still to be collected (here and in the planner): the client's
    ''' appointments for the row's treatment and package, in the stock form laid out for them alone.
    ''' </summary>
    Friend Shared Sub ApriAppuntamentiDaIncassare(riga As DataGridViewRow)
        ApriForm(GiacenzaCliente, Home)
        GiacenzaCliente.gruppoLaterale.Visible = False
        GiacenzaCliente.Button2.Visible = False
        GiacenzaCliente.GroupBox2.Location = New System.Drawing.Point(8, 8)
        GiacenzaCliente.GroupBox2.Size = New System.Drawing.Size(705, 555)
        GiacenzaCliente.Label1.Visible = False
        GiacenzaCliente.Label7.Visible = False
        GiacenzaCliente.DataGridView3.Visible = False
        ' When the row has no package, promoId stays 0.
        Dim promoId = 0
        If riga.Cells("idPromo").FormattedValue <> "" Then
            promoId = riga.Cells("idPromo").Value
        End If

        SituazioneCliente.ClienteCaricato = New Cliente With {.ID = riga.Cells("ID_Cliente").Value}
        SituazioneCliente.LoadAppuntamentiClientiAssociabili(GiacenzaCliente.DataGridView3, riga.Cells("Trattamento").Value, promoId, False, True)

        GiacenzaCliente.GroupBox2.Text = My.Resources.situazionevendite_23
    End Sub

    ''' <summary>
    ''' The button columns that the load adds to the sales grid: Storia, VIS, MOD and stornaBtn.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim riga As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "MOD"
                If riga.Cells("Provvisorio").Value = True Then
                    If ControllaSeCiSonoPiùAppProvv(e, DataGridView1) AndAlso MsgBox("Il cliente ha altri acquisti da incassare: vuoi incassarli insieme?", 36) = MsgBoxResult.Yes Then
                        AccorpaAcquisto(e, DataGridView1)
                    Else
                        RegistraIncasso(e, DataGridView1)
                    End If
                Else
                    ApriVendita(riga)
                End If
            Case "VIS"
                GiacenzaCliente.clear = False
                ApriForm(GiacenzaCliente, Home)
                SituazioneCliente.AppuntamentiAcquisto(GiacenzaCliente.DataGridView1, riga.Cells("ID").Value, False, False, False)
            Case "Storia"
                If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
                Dim idAcq As Integer = riga.Cells("ID").Value
                Dim dr As DataRow() = _DtAcqPublic.Select("DEL ='False' AND (ID='" & idAcq & "' OR idAcq='" & idAcq & "')")
                If dr.Length = 0 Then Exit Sub
                Dim cli As New Cliente
                cli.CaricaDati(dr(0)("ID_Cliente"))
                ApriForm(GestioneIncassi, Home)
                GestioneIncassi.CognomeText.Text = cli.Cognome
                GestioneIncassi.NomeText.Text = cli.Nome
                GestioneIncassi.RaggruppaRadio.Checked = True
                GestioneIncassi.cercaPerCliente(idAcq)
            Case "stornaBtn"
                If riga.Cells("Saldo").Value = 0 Then
                    MsgBox("Non è possibile eseguire lo storno di un acquisto completamente saldato", 48)
                ElseIf riga.Cells("Versato").Value <= 0 Then
                    MsgBox("Attenzione: non è possibile eseguire lo storno in quanto non è stato rilevato nessun acconto per l'acquisto. Eseguire l'eliminazione dell'acquisto in gestione incassi.", MessageBoxButtons.OK)
                ElseIf MsgBox("Sei sicuro di voler procedere con lo storno?", 36) = MsgBoxResult.Yes Then
                    ProcediConLoStorno(riga.Cells("ID").Value, riga.Cells("Versato").Value)
                End If
        End Select
    End Sub

End Class
