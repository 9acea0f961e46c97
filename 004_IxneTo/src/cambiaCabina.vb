''' <summary>
''' Lets the user pick a cabin from a combo box, then writes its ID and name into one row of the
''' AppuntamentiRicorrenti grid and refreshes that form.
''' </summary>
Public Class cambiaCabina
    ''' <summary>
    ''' Grid row to update; 0, the first row, unless changed before the button click.
    ''' </summary>
    Friend indexRow As Integer = 0
    Private Sub cambiaCabina_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaCabineInComboBox(ComboBox1, False, True, False)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' If this check fails, nothing is written and the dialog stays open.
        If VerificaFormAperto("AppuntamentiRicorrenti") Then
            Dim strCabina As String = ""
            ' Loads the cabin table only when the shared copy is still empty, then reuses it.
            If IsNothing(_dtCabineAllPublic) Then _dtCabineAllPublic = New Cabina().ReturnDTall
            Dim dr() As DataRow = _dtCabineAllPublic.Select("ID=" & "'" & ComboBox1.SelectedValue & "'")
            ' With no matching ID, the name cell receives an empty string.
            If dr.Length > 0 Then strCabina = dr(0)("Nome")

            AppuntamentiRicorrenti.DataGridView1.Rows(indexRow).Cells("cab").Value = ComboBox1.SelectedValue
            AppuntamentiRicorrenti.DataGridView1.Rows(indexRow).Cells("CabString").Value = strCabina
            AppuntamentiRicorrenti.refreshPermessiDT()
            Me.Close()
        End If
    End Sub
End Class
