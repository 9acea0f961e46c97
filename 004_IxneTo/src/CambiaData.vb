''' <summary>
''' Lets the user edit the date and start and end times of one row in the parent appointment grid.
''' The hour spinners are bounded by the opening and closing hours. On confirm, the start must be
''' before the end. Then the values are written into row indexRow of formPadre's grid and the parent
''' refreshes.
''' </summary>
Public Class cambiaData
    Friend indexRow As Integer = 0
    Friend formPadre
    Private Sub cambiaData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Ora1UpDown.Maximum = OrarioChiusura
        Ora2UpDown.Maximum = OrarioChiusura

        Ora1UpDown.Minimum = OrarioApertura
        Ora2UpDown.Minimum = OrarioApertura

    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dat = DateTimePicker1.Value.Date
        ' Both times share the picker's date, with seconds set to zero.
        Dim tempFrom = New DateTime(dat.Year, dat.Month, dat.Day, CType(Ora1UpDown.Value, Integer), CType(Min1UpDown.Value, Integer), 0)
        Dim tempTo = New DateTime(dat.Year, dat.Month, dat.Day, CType(Ora2UpDown.Value, Integer), CType(Min2UpDown.Value, Integer), 0)

        ' Equal times are rejected too, so 9:30 to 9:30 fails.
        If tempFrom >= tempTo Then
            MsgBox("Orario non valido", vbOKOnly + vbExclamation)
            Exit Sub
        End If

        ' If that form is not open, nothing is written and the dialog stays open.
        If VerificaFormAperto("AppuntamentiRicorrenti") = True Then

            With (DirectCast(formPadre, AppuntamentiRicorrenti))
                .DataGridView1.Rows(indexRow).Cells("Data").Value = DateTimePicker1.Value.Date
                ' Only the start time is shown, padded so that hour 9 and minute 5 read "09:05".
                .DataGridView1.Rows(indexRow).Cells("DataString").Value = DateTimePicker1.Value.Date.ToLongDateString + " " + Ora1UpDown.Value.ToString("00") + ":" + Min1UpDown.Value.ToString("00")
                .DataGridView1.Rows(indexRow).Cells("ora1").Value = Ora1UpDown.Value
                .DataGridView1.Rows(indexRow).Cells("min1").Value = Min1UpDown.Value
                .DataGridView1.Rows(indexRow).Cells("ora2").Value = Ora2UpDown.Value
                .DataGridView1.Rows(indexRow).Cells("min2").Value = Min2UpDown.Value

                .refreshPermessiDT()
            End With

            Me.Close()

        End If

    End Sub
End Class
