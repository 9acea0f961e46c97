''' <summary>
''' Window for recording a customer notice covering one or more treatments. On load it fills the
''' treatment checklist and the customer combo. The insert button validates the choices, builds an
''' AvvisoCliente with treatment ID 0 and the checked treatment IDs packed into BLOG, saves it, and
''' reloads the notices form if that form is open. When LockPremium.moduloInsAppCont is False, the
''' ItemCheck handler keeps one treatment checked at a time, and the insert check also rejects more
''' than one.
''' </summary>
Public Class addAvvisoAlternative

    Private Sub AnnullaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub AddAvvisoCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaTrattamentiInCheckedList(CheckedListBox1)
        CaricaClientiCombo(ClienteCombo, True)
    End Sub

    Private Sub InsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsButton.Click
        ' Index 0 counts as no customer, the same as -1.
        If ClienteCombo.SelectedIndex <= 0 Then
            MsgBox("Occorre inserire il cliente per continuare!", MsgBoxStyle.Exclamation)
        ElseIf Me.CheckedListBox1.CheckedItems.Count <= 0 Then
            MsgBox("Occorre selezionare un trattamento per continuare!", MsgBoxStyle.Exclamation)
        ElseIf LockPremium.moduloInsAppCont = False AndAlso Me.CheckedListBox1.CheckedItems.Count > 1 Then
            MsgBox("Selezionare un solo trattamento per continuare!", MsgBoxStyle.Exclamation)
        Else
            'ricavo l'orario d'inizio e fine trattamento
            If Me.dtp1.Value.Date = Me.dtp2.Value.Date Then Me.dtp2.Checked = False

            Try
                ' Start and end times fall on dtp1's day at the whole hours OrarioApertura and
                ' OrarioChiusura; a value of 9 gives 09:00. If dtp2 was unchecked above because it
                ' is the same day, data_a keeps dtp1's date.
                Dim AppuntamentoDaAgg As New AvvisoCliente(New Cliente With {.ID = CInt(Me.ClienteCombo.SelectedValue)}, _
                    New Trattamento With {.ID = 0} _
                    , Me.dtp1.Value.Date, New Date(Me.dtp1.Value.Year, Me.dtp1.Value.Month, Me.dtp1.Value.Day, OrarioApertura, 0, 0), New Date(Me.dtp1.Value.Year, Me.dtp1.Value.Month, Me.dtp1.Value.Day, OrarioChiusura, 0, 0), Me.dtp1.Value.Date, 0)

                'eventuale dtp2 valorizzato
                If Me.dtp2.Checked = True Then AppuntamentoDaAgg.data_a = Me.dtp2.Value.Date

                'blog
                Dim blogString As String = String.Empty
                ' Each ID is followed by a semicolon, so IDs 3 and 7 give "3;7;". A checked item
                ' that is not a cElement throws, and the Catch handles it.
                For Each elementObj As cElement In Me.CheckedListBox1.CheckedItems
                    blogString += CStr(elementObj.id) + ";"
                Next
                AppuntamentoDaAgg.BLOG = blogString

                'note
                AppuntamentoDaAgg.note = Trim(Me.TextBox1.Text)

                ' New notices start in this status.
                AppuntamentoDaAgg.stato = "Non gestito"

                'aggiungo l'appuntamento
                AppuntamentoDaAgg.AddToDB()
                MsgBox("Operazione avvenuta con successo!", MsgBoxStyle.Information)

                'aggiorno le notifiche
                If FunzioniFormMDI.VerificaFormAperto("GestioneAvvisiClienti") Then
                    GestioneAvvisiClienti.GestioneAvvisiClienti_Load()
                End If

                ' Reached only after a successful save; on an exception the window stays open.
                Me.Close()

            Catch ex As Exception
                Stack.CatchError(ex, Nothing, "")
            End Try
        End If
    End Sub

    Private Sub TrattamentoCombo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyValue = Keys.Enter Then
            Me.dtp1.Focus()
        End If
    End Sub

   
    ''' <summary>
    ''' ItemCheck fires before the new state is applied, so clearing every other index leaves only
    ''' e.Index checked.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        'disattivo le opzioni non abilitate alla versione Free
        If LockPremium.moduloInsAppCont Then Exit Sub

        For i As Integer = 0 To Me.CheckedListBox1.Items.Count - 1
            If i <> e.Index Then Me.CheckedListBox1.SetItemChecked(i, False)
        Next
    End Sub


End Class
