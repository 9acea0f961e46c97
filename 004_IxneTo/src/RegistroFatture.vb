' Shows a register of invoices for the current user's centre in a grid, filtered by the picked
' year, optionally by month, and by customer or supplier side. Button1 builds one of four
' parameterised queries, passes it to Fattura.VisualizzaFattureInDS, binds the result, adds the
' painted "Eyes" button column, then calls Format and fills the VAT and yearly totals. Deleting
' and opening both read the hidden ID column of the selected rows, and deletion re-runs Button1 to
' refresh the grid.
Option Compare Text

Imports System.Data.SqlServerCe

Public Class RegistroFatture

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Empty combo text means no month is chosen, so the else branch drops both the month
        ' condition and @Param1.
        If ComboBox1.Text <> "" Then
            Dim Command As SqlCeCommand
            Dim Connessione As SqlCeConnection = New SqlCeConnection(Conn.ConnectionString)

            ' Customer rows cast Numero to int so the "000" format in Format pads it, and rows
            ' with the Scontrino or DEL flag set are excluded.
            Dim Query As String = "SELECT Fattura.ID, CONVERT(int,Fattura.Numero) AS Numero, Fattura.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Fattura.ModalitàPagamento, Fattura.TotaleFattura, Fattura.ImpostaIVA " &
                "FROM Fattura INNER JOIN Cliente ON Fattura.ID_Cliente = Cliente.ID " &
                "WHERE (DATEPART(Month, Fattura.Data) = @Param1) AND (DATEPART(year, Fattura.Data) = @Param2) AND (Cliente=@Param3) AND (Fattura.Centro=@Centro) AND (Fattura.Scontrino='False') AND (Fattura.DEL = 'False')"

            ' The supplier query joins Fornitore on the same ID_Cliente key, names the column
            ' Fornitore and leaves Numero uncast.
            If Not ClientiRadio.Checked Then
                Query = "SELECT Fattura.ID, Fattura.Numero, Fattura.Data, Fornitore.Nome AS Fornitore, Fattura.ModalitàPagamento, Fattura.TotaleFattura, Fattura.ImpostaIVA " &
                    "FROM Fattura INNER JOIN Fornitore ON Fattura.ID_Cliente = Fornitore.ID " &
                    "WHERE (DATEPART(Month, Fattura.Data) = @Param1) AND (DATEPART(year, Fattura.Data) = @Param2) AND (Cliente=@Param3) AND (Fattura.Centro=@Centro) AND (Fattura.Scontrino='False') AND (Fattura.DEL = 'False')"
            End If

            Command = New SqlCeCommand(Query, Connessione)
            With Command.Parameters
                ' The combo's SelectedIndex is the value compared with DATEPART(Month,
                ' Fattura.Data).
                .AddWithValue("@Param1", ComboBox1.SelectedIndex)
                .AddWithValue("@Param2", DateTimePicker1.Value.Year)
                ' The radio state is the value compared with the Cliente column, so customer and
                ' supplier invoices are told apart by that column within one table.
                .AddWithValue("@Param3", ClientiRadio.Checked)
                .AddWithValue("@Centro", CentroUtente.ID)
            End With

            ' Clearing first removes the Eyes column left by a previous run, so each refresh ends
            ' with the bound columns plus one Eyes column.
            DataGridView1.Columns.Clear()

            Dim Fatt As New Fattura
            Dim Tab As DataTable = Fatt.VisualizzaFattureInDS(Command).Tables(0)
            DataGridView1.DataSource = Tab
        Else
            Dim Command As SqlCeCommand
            Dim Connessione As SqlCeConnection = New SqlCeConnection(Conn.ConnectionString)

            Dim Query As String = "SELECT Fattura.ID, CONVERT(int,Fattura.Numero) AS Numero, Fattura.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Fattura.ModalitàPagamento, Fattura.TotaleFattura, Fattura.ImpostaIVA " &
                "FROM Fattura INNER JOIN Cliente ON Fattura.ID_Cliente = Cliente.ID " &
                "WHERE (DATEPART(year, Fattura.Data) = @Param2) AND (Cliente=@Param3) AND (Fattura.Centro=@Centro) AND (Fattura.Scontrino='False') AND (Fattura.DEL = 'False')"

            If Not ClientiRadio.Checked Then
                Query = "SELECT Fattura.ID, Fattura.Numero, Fattura.Data, Fornitore.Nome AS Fornitore, Fattura.ModalitàPagamento, Fattura.TotaleFattura, Fattura.ImpostaIVA " &
                    "FROM Fattura INNER JOIN Fornitore ON Fattura.ID_Cliente = Fornitore.ID " &
                    "WHERE (DATEPART(year, Fattura.Data) = @Param2) AND (Cliente=@Param3) AND (Fattura.Centro=@Centro) AND (Fattura.Scontrino='False') AND (Fattura.DEL = 'False')"
            End If

            Command = New SqlCeCommand(Query, Connessione)
            With Command.Parameters
                .AddWithValue("@Param2", DateTimePicker1.Value.Year)
                .AddWithValue("@Param3", ClientiRadio.Checked)
                .AddWithValue("@Centro", CentroUtente.ID)
            End With

            DataGridView1.Columns.Clear()

            Dim Fatt As New Fattura
            Dim Tab As DataTable = Fatt.VisualizzaFattureInDS(Command).Tables(0)
            DataGridView1.DataSource = Tab
        End If

        ' Added after binding, so it follows the data columns; CellPainting draws its icon and
        ' CellClick routes its clicks.
        Dim Eyes As New DataGridViewButtonColumn
        Eyes.Name = "Eyes"
        DataGridView1.Columns.Add(Eyes)

        ' Format must run after the Eyes column exists, because it indexes that column by name.
        Format()

        Dim F As New Fattura
        F.Centro = CentroUtente
        ' Only the year is passed, so both figures cover the whole year regardless of the month
        ' filter; they are shown as "Dare \ Avere".
        Dim Dare As Decimal = F.TotaleAnno(DateTimePicker1.Value.Year, False)
        Dim Avere As Decimal = F.TotaleAnno(DateTimePicker1.Value.Year, True)

        ' This sum covers only the rows now in the grid, so it follows the month and customer or
        ' supplier filters.
        Dim Tot As Decimal = SommaColonnaDGV(DataGridView1, "ImpostaIVA")
        ImpostaIVAText.Text = FormatNumber(Tot, 2) & " " & SimboloValuta

        DareAvereText.Text = FormatNumber(Dare, 2) & " € \" & FormatNumber(Avere, 2) & " €"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, EliminaToolStripMenuItem.Click
        If DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim ok = MsgBox("Sei sicuro di voler eliminare la fattura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If ok = MsgBoxResult.No Then Exit Sub

        ' Each selected row is handed to EliminaLogicoFatturaDB by its ID; PerformClick then
        ' reruns the query with the current filters.
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            Dim F As New Fattura
            F.EliminaLogicoFatturaDB(Row.Cells("ID").Value)
        Next
        MsgBox("Fatture eliminate correttamente!", MsgBoxStyle.Information)
        Button1.PerformClick()
    End Sub
    Public Function RestituisciFile(ID As Integer) As Byte()
        ' Uses the shared Conn, opening it only for this read; Finally closes it if it is still
        ' open.
        Dim Comando As New SqlCeCommand("SELECT PDF FROM Fattura WHERE ID = @Param1", Conn)
        Comando.Parameters.AddWithValue("@Param1", ID)
        Dim file As Byte() = Nothing
        Try
            Conn.Open()
            Dim reader As SqlCeDataReader
            reader = Comando.ExecuteReader()
            ' The result of Read is not checked: with no matching row, reader(0) throws,
            ' CatchError receives the exception and the function returns Nothing.
            reader.Read()
            file = reader(0)
            reader.Close()
        Catch ex As Exception
            CatchError(ex, Comando, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return file
    End Function
    Private Sub ApriToolStripMenuItem_Click() Handles ApriToolStripMenuItem.Click
        If DataGridView1.SelectedRows.Count = 1 Then

            ' GetTempFileName creates a temp file and the suffix yields a second path, where the
            ' bytes are written and then opened by the program associated with .xlsx.
            Dim Dir As String = IO.Path.GetTempFileName() & ".xlsx"
            Dim F As Byte() = RestituisciFile(DataGridView1.SelectedRows(0).Cells("ID").Value)
            ' Nothing means the read failed, so nothing is written or launched.
            If F Is Nothing Then Exit Sub
            System.IO.File.WriteAllBytes(Dir, F)
            Process.Start(Dir)
        End If
    End Sub
    ''' <summary>
    ''' Column names must match the query aliases; the Fornitore and Cliente columns keep their
    ''' default header and width.
    ''' </summary>
    Sub Format()
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("Eyes").HeaderText = "Apri"
        DataGridView1.Columns("Eyes").FillWeight = 30
        DataGridView1.Columns("ModalitàPagamento").HeaderText = "Modalità di pagamento"
        DataGridView1.Columns("ModalitàPagamento").FillWeight = 120

        DataGridView1.Columns("TotaleFattura").HeaderText = "Totale"
        DataGridView1.Columns("TotaleFattura").DefaultCellStyle.Format = "0.00" & SimboloValuta
        DataGridView1.Columns("TotaleFattura").FillWeight = 60
        DataGridView1.Columns("ImpostaIVA").HeaderText = "Imp. IVA"
        DataGridView1.Columns("ImpostaIVA").DefaultCellStyle.Format = "0.00" & SimboloValuta
        DataGridView1.Columns("ImpostaIVA").FillWeight = 60
        DataGridView1.Columns("Data").DefaultCellStyle.Format = "d"
        DataGridView1.Columns("Data").FillWeight = 40
        ' DisplayIndex 2 puts the date third on screen, whatever the bound order is.
        DataGridView1.Columns("Data").DisplayIndex = 2

        DataGridView1.Columns("Numero").FillWeight = 30
        ' For example, 7 shows as 007; this only affects numeric values.
        DataGridView1.Columns("Numero").DefaultCellStyle.Format = "000"
    End Sub

    Private Sub RegistroFatture_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without the Fatturazione flag, only the supplier register can be reached.
        If Not LockPremium.Fatturazione Then
            FornitoriRadio.Checked = True
            ClientiRadio.Enabled = False
        End If
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex >= 0 AndAlso DataGridView1.Columns(e.ColumnIndex).Name = "Eyes" AndAlso e.RowIndex >= 0 Then
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            Dim w As Integer = My.Resources.Eye.Width
            Dim h As Integer = My.Resources.Eye.Height
            ' The icon is centred; for a cell 60 wide at X = 100 and an image 16 wide, (30 − 8) +
            ' 100 gives 122.
            Dim BMPx As Integer = CInt((e.CellBounds.Width / 2) - (w / 2)) + e.CellBounds.X
            Dim BMPy As Integer = CInt((e.CellBounds.Height / 2) - (h / 2)) + e.CellBounds.Y
            e.Graphics.DrawImage(My.Resources.Eye, BMPx, BMPy)
            ' Handled stops the default painting from drawing over the icon.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks anywhere in the Eyes column, including its header, open the selected row only
        ' when exactly one row is selected.
        If e.ColumnIndex = DataGridView1.Columns("Eyes").Index Then
            ApriToolStripMenuItem_Click()
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
