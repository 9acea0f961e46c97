' Browses the data of each centre. On load a tree gets one node per centre, keyed by the centre
' ID, each with fixed section children and an accounting folder holding three more. Selecting one
' of those nodes loads the matching table for that centre into the grid, then the matching
' FormatDGV method hides key columns, renames headers and sets formats and widths. The format
' methods find columns by name, so they must run after DataSource is set and depend on the column
' names each data source returns.
Option Compare Text
Imports System.Data.SqlServerCe
Public Class VistaCompleta
    ''' <summary>
    ''' FillWeight is relative to the default of 100, so 50 gives the birth date half the width
    ''' share of a default column.
    ''' </summary>
    Private Sub FormatDGVClienti()
        DGV.Columns("ID").Visible = False
        DGV.Columns("DataNascita").DefaultCellStyle.Format = "d"
        DGV.Columns("DataNascita").FillWeight = 50
        DGV.Columns("DataNascita").HeaderText = "Data di nascita"
    End Sub

    Private Sub FormatDGVFornitori()
        DGV.Columns("Provincia").HeaderText = "Prov."
        DGV.Columns("Provincia").FillWeight = 50
        DGV.Columns("CAP").FillWeight = 60
        DGV.Columns("ID").Visible = False
    End Sub

    Private Sub FormatDGVMagazzino()
        DGV.Columns("ID").Visible = False
        DGV.Columns("ID_Fornitore").Visible = False
        ' Appends SimboloValuta to a two-decimal format: 12.5 displays as 12.50 followed by the
        ' symbol.
        DGV.Columns("Costo").DefaultCellStyle.Format = "0.00" + SimboloValuta
    End Sub

    Private Sub FormatDGVUtenti()
        ' Column 2 is found by position, not name; the header and date format set below treat it
        ' as the birth date, so this relies on the column order of the users table.
        DGV.Columns(2).FillWeight = 75
        DGV.Columns("Provincia").FillWeight = 40
        DGV.Columns("Città").FillWeight = 60
        DGV.Columns(2).HeaderText = "Data di nascita"
        DGV.Columns("Provincia").HeaderText = "Prov."
        DGV.Columns(2).DefaultCellStyle.Format = "d"
        DGV.Columns("ID").Visible = False
        DGV.Columns("CategoriaAccount").HeaderText = "Figura"
        ' DisplayIndex moves the column to the first visible place without changing its index in
        ' Columns.
        DGV.Columns("CategoriaAccount").DisplayIndex = 0
    End Sub

    Public Sub FormatDGVScontrini()
        DGV.Columns("ID").Visible = False
        DGV.Columns("ModalitàPagamento").HeaderText = "Mod. pagamento"
        DGV.Columns("ModalitàPagamento").Visible = False
        DGV.Columns("TotaleFattura").HeaderText = "Tot."
        DGV.Columns("TotaleFattura").DefaultCellStyle.Format = "0.00" + SimboloValuta
        DGV.Columns("TotaleFattura").FillWeight = 60
        DGV.Columns("ImpostaIVA").Visible = False
        DGV.Columns("Data").DefaultCellStyle.Format = "d"
        DGV.Columns("Data").FillWeight = 60
        DGV.Columns("Cliente").FillWeight = 60
        DGV.Columns("Data").DisplayIndex = 2
        DGV.Columns("Numero").FillWeight = 30
        ' The "000" format pads to three digits: 7 shows as 007, while 1234 stays 1234.
        DGV.Columns("Numero").DefaultCellStyle.Format = "000"
        DGV.Columns("Numero").HeaderText = "Num."
    End Sub

    Public Sub FormatDGVFatture()
        DGV.Columns("ID").Visible = False
        DGV.Columns("ModalitàPagamento").HeaderText = "Modalità di pagamento"
        DGV.Columns("ModalitàPagamento").FillWeight = 120
        DGV.Columns("TotaleFattura").HeaderText = "Totale"
        DGV.Columns("TotaleFattura").DefaultCellStyle.Format = "0.00" + SimboloValuta
        DGV.Columns("TotaleFattura").FillWeight = 60
        DGV.Columns("ImpostaIVA").HeaderText = "Imp. IVA"
        DGV.Columns("ImpostaIVA").DefaultCellStyle.Format = "0.00" + SimboloValuta
        DGV.Columns("ImpostaIVA").FillWeight = 60
        DGV.Columns("Data").DefaultCellStyle.Format = "d"
        DGV.Columns("Data").FillWeight = 40
        DGV.Columns("Data").DisplayIndex = 2
        DGV.Columns("Numero").FillWeight = 30
        DGV.Columns("Numero").DefaultCellStyle.Format = "000"
    End Sub

    Private Sub Carica() Handles Me.Load
        Dim dt As DataTable = New Centro().RestituisciDataSet.Tables(0)
        TreeView1.Nodes.Item(0).Nodes.Clear()

        For Each Cent As DataRow In dt.Rows
            ' The node key is the centre ID as text; AfterSelect reads it back from Name.
            TreeView1.Nodes.Item(0).Nodes.Add(CStr(Cent("ID")), CStr(Cent("CodiceCentro") & " - " & Cent("Indirizzo") & "(" & Cent("Provincia") & ")"))
        Next

        ' With three centres the root reads "Centri (3)".
        TreeView1.Nodes.Item(0).Text = "Centri (" + CStr(TreeView1.Nodes.Item(0).Nodes.Count) + ")"

        For Each nodo As TreeNode In TreeView1.Nodes.Item(0).Nodes
            nodo.Nodes.Add("Clienti")
            nodo.Nodes.Add("Fornitori")
            nodo.Nodes.Add("Personale")
            ' Only the accounting node gets a key, so Nodes.Item("CONT") can find it; other
            ' sections are matched by their text.
            nodo.Nodes.Add("CONT", "Contabilità")
            nodo.Nodes.Add("Magazzino")
            nodo.Nodes.Item("CONT").Nodes.Add("Scontrini")
            nodo.Nodes.Item("CONT").Nodes.Add("Fatture clienti")
            nodo.Nodes.Item("CONT").Nodes.Add("Fatture fornitori")
        Next

    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Level 0 is the root and level 1 a centre, so only sections and accounting sub-nodes load
        ' data; selecting Contabilità itself matches no text below and leaves the grid as it was.
        If e.Node.Level > 1 Then
            ' Option Compare Text makes these text comparisons ignore case.
            If e.Node.Text = "Personale" Then
                Dim user As New Utente
                ' Here the centre key is passed as text, while the other branches convert it with
                ' CInt.
                user.CodiceCentro = e.Node.Parent.Name
                DGV.DataSource = user.RestituisciDT
                FormatDGVUtenti()
            End If
            If e.Node.Text = "Clienti" Then
                Dim c As New Cliente
                c.Centro = New Centro With {.ID = CInt(e.Node.Parent.Name)}
                DGV.DataSource = c.RestituisciDT
                FormatDGVClienti()
            End If

            If e.Node.Text = "Fornitori" Then
                Dim f As New Fornitore
                f.Centro = New Centro With {.ID = CInt(e.Node.Parent.Name)}
                DGV.DataSource = f.RestituisciDT
                FormatDGVFornitori()
            End If

            If e.Node.Text = "Magazzino" Then
                DGV.DataSource = GestioneMagazzino.CaricaMagazzino(CInt(e.Node.Parent.Name)).Tables(0)
                FormatDGVMagazzino()
            End If

            If e.Node.Text = "Scontrini" Then
                Dim s As New Scontrino
                ' Accounting sub-nodes sit one level deeper, so the centre is the grandparent.
                s.Centro = New Centro With {.ID = CInt(e.Node.Parent.Parent.Name)}
                ' Only records of the current year are loaded.
                DGV.DataSource = s.VisualizzaFattureInDS(Today.Year).Tables(0)
                FormatDGVScontrini()
            End If

            If e.Node.Text = "Fatture clienti" Then
                Dim f As New Fattura
                f.Centro = New Centro With {.ID = CInt(e.Node.Parent.Parent.Name)}
                ' The True or False argument is the only difference between the customer and
                ' supplier branches, which share FormatDGVFatture.
                DGV.DataSource = f.VisualizzaFattureInDSAnno(CStr(Today.Year), True).Tables(0)
                FormatDGVFatture()
            End If

            If e.Node.Text = "Fatture fornitori" Then
                Dim f As New Fattura
                f.Centro = New Centro With {.ID = CInt(e.Node.Parent.Parent.Name)}
                DGV.DataSource = f.VisualizzaFattureInDSAnno(CStr(Today.Year), False).Tables(0)
                FormatDGVFatture()
            End If
        End If
    End Sub



End Class
