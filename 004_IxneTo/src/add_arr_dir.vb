' Builds the data behind a sales form for clients, services and products. On load, client and
' operator combos are filled and controls are shown or hidden by the LockPremium flags. Services
' and products are copied into tables shaped like the promo tables and sorted by name, then bound
' to DataGridView1 and DataGridView3. Copies of those tables, with an extra "id-idpromo" key
' column and a "Seleziona..." first row, feed ComboBox2 and prodComboBox. RadioButton2 switches
' ComboBox1 between today's fiches clients and the full client list.
Imports System.Drawing.Printing
Partial Public Class add_arr_dir
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents EuroLabel As Label
    Friend WithEvents SaldatoRadio As RadioButton
    Friend WithEvents AccontoRadio As RadioButton
    Friend WithEvents AccontoText As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TotaleText As TextBox
    Friend WithEvents EuroText As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Label8 As Label
    Friend WithEvents PagamentoCombo As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents PrenotazioneButton As Button
    Friend WithEvents clienteRapidoButton As Button
    Friend WithEvents StampaFiscaleCheck As CheckBox
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Button4 As Button
    Friend WithEvents prodComboBox As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents riepilogoTextBox As TextBox
    Friend WithEvents scanButton As Button
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' The wait cursor is restored only if the chosen loader returns without throwing.
        Cursor = Cursors.WaitCursor
        If RadioButton2.Checked Then

            caricaClientiFichesInCombo(ComboBox1)

        Else

            CaricaInComboBox.CaricaClientiCombo(ComboBox1, True)

        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Binds today's clients from fiches, with a "Seleziona..." row at index 0 whose column 0 is 0,
    ''' so the first entry carries value 0.
    ''' </summary>
    Private Sub caricaClientiFichesInCombo(combo As ComboBox)
        Try

            Dim dt = New fiches().returndtclientiday(Today.Date)

            CaricaInComboBox.SetLang()
            Dim dtr As DataRow = dt.NewRow()
            dtr("Cliente") = "Seleziona..."
            dtr(0) = 0

            dt.Rows.InsertAt(dtr, 0)
            combo.DataSource = dt
            combo.ValueMember = "ID"
            combo.DisplayMember = "Cliente"
            If combo.Items.Count > 0 Then
                combo.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Errors are passed to Stack.CatchError and the combo keeps its previous contents.
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Runs on success and on error, closing the shared Conn only when it was left open.
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    Private Sub add_arr_dir_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Index 0 is chosen before "Prenotazioni" is appended, and appending at the end leaves
        ' earlier indexes unchanged.
        PagamentoCombo.SelectedIndex = 0
        CaricaInComboBox.CaricaClientiCombo(ComboBox1, True)

        CaricaInComboBox.CaricaOperatriciInComboBox_Persone(ComboBox3)

        CaricaInComboBox.CaricaOperatriciInComboBox_Persone(ComboBox4)

        scanButton.Visible = LockPremium.moduloFidelityCard
        If LockPremium.moduloFrienPay Then
            PagamentoCombo.Items.Add("Prenotazioni")
        End If
        PrenotazioneButton.Visible = LockPremium.moduloFrienPay
        StampaFiscaleCheck.Visible = LockPremium.StampaScontrinoFiscale

        Dim dtservizi As DataTable = New Trattamento With
                {.Centro = CentroUtente}.RestituisciDataTableTrattamenti()


        Dim dtpromoservizi As DataTable = addFiches.dtElementiPromo()

        ' Clone copies only the schema, so the Add below fills the promo columns by position: ID,
        ' name, 0 and the price rounded to 2 decimals, such as 19.999 becoming 20.
        Dim dtservizipromo As DataTable = dtpromoservizi.Clone()


        For Each dr As DataRow In dtservizi.Rows
            dtservizipromo.Rows.Add(dr("ID"), dr("Nome"), 0, Math.Round(dr("Prezzo"), 2))
        Next

        Dim dt As DataTable = New Prodotto().RestituisciDataSetDestinatiAVendita("").Tables(0)


        Dim dtpromo As DataTable = addFiches.dtProdPromo

        Dim dtprodpromo As DataTable = dtpromo.Clone

        ' Created without a type, this column holds the aliquota passed as the fifth value of each
        ' product row.
        dtprodpromo.Columns.Add("percivacol")

        For Each dr As DataRow In dt.Rows
            dtprodpromo.Rows.Add(dr("ID"), dr("Descrizione"), 0, Math.Round(dr("PrezzoVendita"), 2), dr("aliquota"))
        Next

        Dim dtccopy = dtprodpromo.Copy
        Dim dtcppyClone As DataTable = dtccopy.Clone
        ' Select with an empty filter returns every row ordered by Prodotto, and ImportRow into
        ' the clone stores them in that order for the grid and the combos.
        For Each rr As DataRow In dtccopy.Select("", "Prodotto ASC")
            dtcppyClone.ImportRow(rr)
        Next

        Dim dttratt = dtservizipromo.Copy
        Dim tttc = dttratt.Clone
        For Each rr As DataRow In dttratt.Select("", "Trattamento ASC")
            tttc.ImportRow(rr)
        Next

        ' Sorted tables are bound before formattadgv runs, so the grid columns already exist when
        ' it formats them.
        DataGridView1.DataSource = tttc
        DataGridView3.DataSource = dtcppyClone
        formattadgv()

        ' A separate copy keeps the key column and the placeholder row out of the grid's table.
        Dim dtServCopy = tttc.Copy

        dtServCopy.Columns.Add("idid", GetType(String))
        For Each dr As DataRow In dtServCopy.Rows
            ' Builds the combo value from id and idpromo, for example id 7 with idpromo 0 gives
            ' "7-0".
            dr("idid") = dr("id") & "-" & dr("idpromo")
        Next

        ' Added after the loop, the placeholder's idid stays unset while its display text is
        ' column 1.
        Dim dtmsdt As DataRow = dtServCopy.NewRow()
        dtmsdt(1) = "Seleziona..."
        dtmsdt(0) = 0

        dtServCopy.Rows.InsertAt(dtmsdt, 0)
        ComboBox2.DataSource = dtServCopy
        ComboBox2.ValueMember = "idid"
        ComboBox2.DisplayMember = "Trattamento"

        Dim dtProdCopy = dtcppyClone.Copy

        dtProdCopy.Columns.Add("idid", GetType(String))
        For Each dr As DataRow In dtProdCopy.Rows
            dr("idid") = dr("id") & "-" & dr("idpromo")
        Next

        ' Same placeholder pattern as the services combo, with "Seleziona..." as the first product
        ' entry.
        Dim prdr As DataRow = dtProdCopy.NewRow()
        prdr(1) = "Seleziona..."
        prdr(0) = 0
        dtProdCopy.Rows.InsertAt(prdr, 0)

        prodComboBox.DataSource = dtProdCopy
        prodComboBox.ValueMember = "idid"
        prodComboBox.DisplayMember = "Prodotto"


    End Sub
End Class
