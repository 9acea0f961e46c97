Option Compare Text
''' <summary>
''' Reads a client's fidelity card barcode and selects that client in add_arr_dir.
''' </summary>
Public Class inputClienteBarcode

    ''' <summary>
    ''' The default instance is shown again for each scan, so the box is cleared every time.
    ''' </summary>
    Private Sub inputClienteBarcode_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        BarcodeText.Text = ""
        BarcodeText.Focus()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim codice As String = Trim(BarcodeText.Text)
        If codice = "" Then Exit Sub
        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim rows() As DataRow = dtPublic._dtClientiPublic.Select("barcode='" & codice.Replace("'", "''") & "' AND DEL='False'")
        If rows.Length = 0 Then
            MsgBox("Nessun cliente associato al codice " & codice, MsgBoxStyle.Exclamation)
            BarcodeText.SelectAll()
            Exit Sub
        End If
        add_arr_dir.ComboBox1.SelectedValue = rows(0)("ID")
        ' The list may show only today's fiche clients, which need not include this one.
        If add_arr_dir.ComboBox1.SelectedValue <> rows(0)("ID") Then
            MsgBox("Il cliente " & rows(0)("Cognome") & " " & rows(0)("Nome") & " non è presente nell'elenco", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
