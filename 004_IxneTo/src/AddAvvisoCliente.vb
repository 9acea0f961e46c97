''' <summary>
''' Form that records a client notice: on load it fills the treatment list and client combo and
''' bounds both hour spinners to the centre's opening and closing hours. On insert it validates the
''' client, the treatments, and the start and end times against those hours, then builds and saves
''' an AvvisoCliente. Unless LockPremium.moduloInsAppCont is set, both the insert check and the
''' ItemCheck handler restrict the list to one checked treatment.
''' </summary>
Public Class AddAvvisoCliente
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub AddAvvisoCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaTrattamentiInCheckedList(Me.CheckedListBox1)
        CaricaInComboBox.CaricaClientiCombo(Me.ClienteCombo, True)
        Me.Ora1UpDown.Maximum = ModuloImpostazioni.OrarioChiusura
        Me.Ora2UpDown.Maximum = ModuloImpostazioni.OrarioChiusura
        Me.Ora1UpDown.Minimum = ModuloImpostazioni.OrarioApertura
        Me.Ora2UpDown.Minimum = ModuloImpostazioni.OrarioApertura
        GroupBox1.Focus()
    End Sub

    Private Sub InsButton_Click(sender As Object, e As EventArgs) Handles InsButton.Click
        ' Index 0 is rejected, so a client only counts as chosen from the second entry onward.
        If Not ClienteCombo.SelectedIndex > 0 Then MsgBox("Occorre inserire il cliente per continuare!", vbExclamation) : Exit Sub
        If Not CheckedListBox1.CheckedItems.Count > 0 Then MsgBox("Occorre selezionare un trattamento per continuare!", vbExclamation) : Exit Sub
        If Not LockPremium.moduloInsAppCont Then
            If CheckedListBox1.CheckedItems.Count > 1 Then MsgBox("Selezionare un solo trattamento per continuare!", vbExclamation) : Exit Sub
        End If

        ' When the end date equals the start date, dtp2 is unchecked, so data_a is not set below.
        If dtp1.Value.Date = dtp2.Value.Date Then dtp2.Checked = False

        Dim d1, d2 As Date
        ' Both times use dtp1's day and differ only in hour and minute, e.g. 9:30 to 10:15.
        d1 = New Date(Me.dtp1.Value.Year, Me.dtp1.Value.Month, Me.dtp1.Value.Day, Me.Ora1UpDown.Value, Me.Min1UpDown.Value, 0)
        d2 = New Date(Me.dtp1.Value.Year, Me.dtp1.Value.Month, Me.dtp1.Value.Day, Me.Ora2UpDown.Value, Me.Min2UpDown.Value, 0)
        ' Equal start and end times are rejected too.
        If Not d2 > d1 Then MsgBox("Attenzione: durata dell'appuntamento non valida", vbExclamation) : Exit Sub
        If d2.Hour > ModuloImpostazioni.OrarioChiusura Then MsgBox("Attenzione non è possibile iniziare l'appuntamento in questo orario poichè il trattamento avrebbe fine dopo l'orario di chiusura del centro", vbExclamation) : Exit Sub
        ' At the closing hour only minute 0 passes: with closing at 19, an end of 19:00 is allowed
        ' but 19:05 is not.
        If d2.Hour = ModuloImpostazioni.OrarioChiusura Then If d2.Minute > 0 Then MsgBox("Attenzione non è possibile iniziare l'appuntamento in questo orario poichè il trattamento avrebbe fine dopo l'orario di chiusura del centro", vbExclamation) : Exit Sub
        If d1.Hour < ModuloImpostazioni.OrarioApertura Then MsgBox("Attenzione non è possibile iniziare l'appuntamento in questo orario poichè è precedente all'orario di apertura del centro", vbExclamation) : Exit Sub
        Try
            ' The treatment ID is 0; the checked treatments travel in BLOG instead.
            Dim App As New AvvisoCliente(New Cliente With {.ID = ClienteCombo.SelectedValue}, New Trattamento With {.ID = 0}, Me.dtp1.Value.Date, d1, d2, Today.Date, 0)
            App.note = Trim(noteTextBox.Text)
            App.noNotification = Not abilitaNotificaCheckBox.Checked
            App.stato = "Non gestito"
            If dtp2.Checked Then App.data_a = dtp2.Value.Date

            ' IDs are joined with a trailing separator, e.g. IDs 3 and 7 give "3;7;".
            Dim blog As String = String.Empty
            For Each t As cElement In CheckedListBox1.CheckedItems
                blog = blog & t.id & ";"
            Next
            App.BLOG = blog

            App.AddToDB()

            MsgBox("Operazione avvenuta con successo!", vbInformation)
            If VerificaFormAperto("GestioneAvvisiClienti") Then GestioneAvvisiClienti.GestioneAvvisiClienti_Load()
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Private Sub TrattamentoCombo_KeyUp(sender As Object, e As KeyEventArgs)
        If e.KeyValue = Keys.Enter Then dtp1.Focus()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the clicked item's state changes, so clearing every other index
    ''' leaves the clicked item as the only one that can end up checked.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        If LockPremium.moduloInsAppCont Then Exit Sub

        For i = 0 To CheckedListBox1.Items.Count - 1
            If i <> e.Index Then
                CheckedListBox1.SetItemChecked(i, False)
            End If
        Next
    End Sub
End Class
