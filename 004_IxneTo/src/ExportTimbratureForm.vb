' Dialog for choosing an operator, or all operators, and a date range. Confirming fills Utente,
' DataStart and DataStop, sets Result to True and closes, so callers read these after closing;
' Result stays Nothing on cancel.
Option Compare Text

Public Class ExportTimbratureForm

    Public Property Utente As Utente

    Public Property DataStart As Date

    Public Property DataStop As Date

    Public Property Result As Object = Nothing

    Private Sub ExportTimbratureForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadComboBoxOperatori()
    End Sub

    Private Sub LoadComboBoxOperatori()
        CaricaInComboBox.CaricaOperatriciInComboBox_Persone(ComboBox1)
        ' Works on a copy so the extra -1 row can be inserted at index 1 before rebinding.
        Dim tmp As DataTable = CType(ComboBox1.DataSource, DataTable).Copy
        Dim newRow As DataRow = tmp.NewRow
        newRow(0) = -1
        newRow(1) = "Tutti gli operatori"
        tmp.Rows.InsertAt(newRow, 1)
        ComboBox1.DataSource = tmp
    End Sub

    Private Sub reportButton_Click(sender As Object, e As EventArgs) Handles reportButton.Click
        Try
            ' Index 0 is always rejected, so the inserted all-operators row is the first accepted
            ' choice.
            If Not ComboBox1.SelectedIndex > 0 Then
                MsgBox("Inserire l'operatore!", MsgBoxStyle.Exclamation, Nothing)
                Return
            End If

            If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then
                MsgBox("Intervallo di date non valido!", MsgBoxStyle.Exclamation, Nothing)
                Return
            End If

            ' A value of -1 gives Nothing, meaning all operators, while 7 gives New Utente(7).
            Me.Utente = If(ComboBox1.SelectedValue > 0, New Utente(CInt(ComboBox1.SelectedValue)), Nothing)
            DataStart = DateTimePicker1.Value.Date
            DataStop = DateTimePicker2.Value.Date
            Result = True

            Close()

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
