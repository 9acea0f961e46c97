' Handles the checkout controls of this form: totalling checked grid rows, toggling the booking
' and quick-customer popups, loading a staff list for combo boxes, ticking grid rows chosen in
' combo boxes, and sending a receipt to a fiscal printer over a serial port. The printer routines
' read the shared COM port name and reuse the SerialPort1 field, opening it on each call and
' closing it in Finally. Amounts are read as whole units from TotaleText plus EuroText divided by
' 100, or from AccontoText for a deposit. Option Compare Text makes the "Prenotazioni", "Contanti"
' and port-name string comparisons case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.IO.Ports

Partial Public Class add_arr_dir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds value times "qta" over rows whose Check cell is true and skips non-numeric values;
    ''' checked rows 10 x 2 and 5 x 1 give 25.
    ''' </summary>
    Private Function sommaColonnaDgvWithCheck(coltext As String, DGV As DataGridView) As Decimal
        Dim sum As Decimal = 0
        For row As Integer = 0 To DGV.RowCount - 1
            If DGV("Check", row).Value Then
                If IsNumeric(DGV(coltext, row).Value) Then sum += DGV(coltext, row).Value * DGV("qta", row).Value
            End If
        Next
        Return sum
    End Function

    Private Sub PagamentoCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PagamentoCombo.SelectionChangeCommitted
        ' Choosing full booking as the payment clears any partial booking amount and recomputes
        ' the grid totals.
        If PagamentoCombo.SelectedItem = "Prenotazioni" Then
            importoPrenotazione = 0
            updateTotalInGrid()
        Else
        End If
    End Sub

    Private Sub PrenotazioneButton_Click(sender As Object, e As EventArgs) Handles PrenotazioneButton.Click
        If PagamentoCombo.SelectedItem = "Prenotazioni" Then
            MsgBox("Non è possibile usare la prenotazione parziale se come tipo di pagamento si è selezionato la prenotazione totale", MsgBoxStyle.Exclamation)
            Return
        End If

        ' The button toggles the dialog: it opens it if closed and closes it if already open.
        If VerificaFormAperto("PrenotazioneDialog") = False Then  '// Prenotazione non aperto (dal salone)
            If IsNumeric(TotaleText.Text) = False Or IsNumeric(EuroText.Text) = False Then
                MsgBox("Attenzione: totale acquisto assente o errato!", MsgBoxStyle.Exclamation)
            Else

                ' When maximized, the dialog's right edge is placed at the cursor instead of its
                ' left edge.
                If Me.WindowState = FormWindowState.Maximized Then
                    PrenotazioneDialog.Location = New Point(MousePosition.X - PrenotazioneDialog.Size.Width, MousePosition.Y)
                Else
                    PrenotazioneDialog.Location = MousePosition
                End If

                ' TotaleText "25" and EuroText "50" pass 25.50.
                PrenotazioneDialog._totalePassato = CDec(TotaleText.Text) + CDec(EuroText.Text) / 100
                PrenotazioneDialog.Show()
            End If
        Else
            PrenotazioneDialog.Close()
        End If
    End Sub

    Private Sub clienteRapidoButton_Click(sender As Object, e As EventArgs) Handles clienteRapidoButton.Click
        If VerificaFormAperto("AddClienteRapido") = False Then
            ' This form stops being topmost before the quick-customer form is shown at the cursor;
            ' a second click closes it.
            TopMost = False
            AddClienteRapido.Location = MousePosition
            AddClienteRapido.Show()
        Else
            AddClienteRapido.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns users of the current centre that are not category 2, not deleted and not linked to
    ''' any Macchinario row (the LEFT JOIN with IS NULL), sorted by name, with a placeholder row of
    ''' ID 0 on top.
    ''' </summary>
    Public Function CaricaOperatriciInComboBox_DGV() As DataTable
        Dim sql_sel As String

        sql_sel = "SELECT Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME " &
                    "FROM Utenti LEFT OUTER JOIN  Macchinario ON Macchinario.idUt = Utenti.ID " &
                    "WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Macchinario.idUt IS NULL) " &
                    "ORDER BY NAME"

        Dim my_Connection As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        Dim my_Command As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand(sql_sel, my_Connection)
        my_Command.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim da As New SqlCeDataAdapter
        Dim dataSet As New DataSet
        Try
            dataSet = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(my_Command)

            Dim defRow As DataRow = dataSet.Tables(0).NewRow()
            defRow(0) = 0
            defRow(1) = "Seleziona..."

            dataSet.Tables(0).Rows.InsertAt(defRow, 0)
        Catch ex As Exception
            ' On failure the error is reported and, if no table was loaded, a table holding only
            ' the placeholder is built so the caller still gets a table.
            CatchError(ex, my_Command, "")
            If dataSet.Tables.Count = 0 Then
                Dim emptyTable As DataTable = dataSet.Tables.Add()
                emptyTable.Columns.Add("ID", GetType(Integer))
                emptyTable.Columns.Add("NAME", GetType(String))
                emptyTable.Rows.Add(0, "Seleziona...")
            End If
        Finally
            If my_Command.Connection.State = ConnectionState.Open Then my_Command.Connection.Close()
        End Try
        Return dataSet.Tables(0)
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        For Each dgvrow As DataGridViewRow In DataGridView1.Rows

            ' The combo value has the form "ID-idpromo". Only the first matching row is ticked,
            ' given the chosen operator and made current. If no row matches, nothing changes.
            If dgvrow.Cells("ID").Value & "-" & dgvrow.Cells("idpromo").Value = ComboBox2.SelectedValue Then

                dgvrow.Cells("Check").Value = True

                Dim NormuseComboCell As DataGridViewComboBoxCell = dgvrow.Cells("op")
                ' The operator id is stored as a Long in the row's combo cell.
                NormuseComboCell.Value = CLng(ComboBox3.SelectedValue)

                dgvrow.Selected = True
                DataGridView1.CurrentCell = dgvrow.Cells(0)

                Return
            End If
        Next

    End Sub

    Private Sub scanButton_Click(sender As Object, e As EventArgs) Handles scanButton.Click
        inputClienteBarcode.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True only when a port name is set and that name is among the serial ports present.
    ''' Otherwise it shows a warning and returns False.
    ''' </summary>
    Private Function ControlliStampanteFiscale() As Boolean
        Dim successo As Boolean
        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", MsgBoxStyle.Exclamation)
            successo = False
        Else
            If StampanteConnessa() = False Then
                MsgBox("Attenzione: Stampante non rilevata!", MsgBoxStyle.Exclamation)
                successo = False
            Else
                successo = True
            End If
        End If
        Return successo
    End Function

    Private Sub StampaScontrinoSuStampanteFiscale()
        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", MsgBoxStyle.Exclamation)
        Else
            If StampanteConnessa() Then
                ' My.Computer.Ports.OpenSerialPort returns an already opened port, so the IsOpen
                ' check below normally skips Open.
                SerialPort1 = My.Computer.Ports.OpenSerialPort(COM)
            Else
                MsgBox("Attenzione: Stampante non rilevata!", MsgBoxStyle.Exclamation)
                Return
            End If

            SerialPort1.Handshake = Handshake.XOnXOff
            Try
                If SerialPort1.IsOpen = False Then SerialPort1.Open()

                ' Joins the names of checked treatments and then checked products with "-".
                ' Appending "$" and removing "-$" drops the trailing dash, so "A-B-$" becomes
                ' "A-B". With nothing checked the text stays "$".
                Dim strScontrino As String = ""
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If row.Cells("Check").Value = True Then
                        strScontrino &= row.Cells("Trattamento").FormattedValue & "-"
                    End If
                Next
                For Each row As DataGridViewRow In DataGridView3.Rows
                    If row.Cells("Check").Value = True Then
                        strScontrino &= row.Cells("Prodotto").FormattedValue & "-"
                    End If
                Next
                strScontrino &= "$"
                strScontrino = strScontrino.Replace("-$", "")
                Dim importoFatturato As Decimal = 0
                ' A full payment bills the whole total. Otherwise the deposit from AccontoText,
                ' with dots turned into commas, is rounded to two decimals.
                If SaldatoRadio.Checked Then
                    importoFatturato = CDec(TotaleText.Text) + CDec(EuroText.Text) / 100
                Else
                    importoFatturato = Math.Round(CDec(AccontoText.Text.Replace(".", ",")), 2)
                End If

                ' The comma and the dot are removed from the two-decimal amount, so 12.50 is sent
                ' as "1250" and 1250.00 as "125000".
                Dim strTotal As String = """" & strScontrino & """1*" & Replace(Replace(FormatNumber(importoFatturato, 2), ",", ""), ".", "") & "H4R"

                'Write a string to the serial port
                SerialPort1.WriteLine(strTotal)

                ' After the sale line, "=" is sent, followed by "1T" for cash or "3T" for any
                ' other payment type.
                SerialPort1.WriteLine("=")
                If PagamentoCombo.Text = "Contanti" Then
                    SerialPort1.WriteLine("1T")
                Else
                    SerialPort1.WriteLine("3T")
                End If

            Catch ex As Exception
                ' Errors go to CatchError. Finally closes the port so the next print or command
                ' can open it again.
                CatchError(ex, Nothing, "")
            Finally
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sends one raw command line to the printer port. Unlike receipt printing, it does not first
    ''' check that the port is present.
    ''' </summary>
    Private Sub COMCommand(cmd As String)
        If COM = "" Then
            MsgBox("Selezionare prima la porta della stampante dalle impostazioni!", MsgBoxStyle.Exclamation)
        Else
            SerialPort1 = My.Computer.Ports.OpenSerialPort(COM)

            SerialPort1.Handshake = Handshake.XOnXOff
            Try
                If SerialPort1.IsOpen = False Then SerialPort1.Open()

                'Write a string to the serial port
                SerialPort1.WriteLine(cmd)

            Catch ex As Exception
                CatchError(ex, Nothing, "")
            Finally
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The match ignores case because of Option Compare Text. With no serial ports the result is
    ''' False.
    ''' </summary>
    Friend Function StampanteConnessa() As Boolean
        Dim flag As Boolean = False
        For Each sname As String In My.Computer.Ports.SerialPortNames
            If sname = COM Then flag = True
        Next
        Return flag
    End Function

    ''' <summary>
    ''' Works like the Button3 handler but on the products grid, taking the row from prodComboBox
    ''' and the operator from ComboBox4.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        For Each dgvrow As DataGridViewRow In DataGridView3.Rows

            If dgvrow.Cells("ID").Value & "-" & dgvrow.Cells("idpromo").Value = prodComboBox.SelectedValue Then

                dgvrow.Cells("Check").Value = True

                Dim NormuseComboCell As DataGridViewComboBoxCell = dgvrow.Cells("op")
                NormuseComboCell.Value = CLng(ComboBox4.SelectedValue)

                dgvrow.Selected = True
                DataGridView3.CurrentCell = dgvrow.Cells(0)

                Return
            End If
        Next

    End Sub

End Class
