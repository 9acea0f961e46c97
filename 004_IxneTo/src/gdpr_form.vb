' Shows an RTF consent text read from the gdpr table and manages a PDF attached to one client
' record. The user can save the edited text back to the table, or export a copy with placeholders
' filled in to the Desktop and open it. The caller must set _cliente.ID before the form loads.
' Every handler that changes the attachment calls updateForm, which reloads the client and toggles
' the upload and view controls.
Option Compare Text

Imports System.Data.SqlServerCe

Public Class gdpr_form

    Friend _cliente As New Cliente
    Dim sqlengine As New SQLQuery

    Private Sub gdpr_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RicherTextBox1.Rtf = returnGDPRstring()
        updateForm()
    End Sub

    Sub updateForm()
        ' Reloads from the database so the controls reflect an upload or removal just made. An
        ' empty filename means no attachment.
        _cliente.CaricaDati(_cliente.ID)
        If _cliente.gdrp_filename <> "" Then
            Button3.Enabled = False
            Panel1.Visible = True
            fileLoadLabel.Text = "File caricato: " + _cliente.gdrp_filename
            fileLoadLabel.Visible = True
        Else
            Button3.Enabled = True
            Panel1.Visible = False
            fileLoadLabel.Text = "File caricato: " + _cliente.gdrp_filename
            fileLoadLabel.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' String.Replace is ordinal, so each placeholder must appear in the RTF source with
            ' exact case and no formatting markup inside it.
            scriviModuloGDPR(Trim(RicherTextBox1.Rtf.Replace("[NomeCentro]", NomeCliente).Replace("[Indirizzo]", CentroUtente.ReturnStringaCentro).Replace("[EmailCentro]", CentroUtente.Email).Replace("[Cognome]", _cliente.Cognome).Replace("[Nome]", _cliente.Nome).Replace("[Data]", Today.ToShortDateString)))
            ' Rebuilds the same Desktop name that scriviModuloGDPR wrote. Slashes and colons from
            ' the date and time become dashes and dots because file names cannot contain them. At
            ' minute precision, a second export in the same minute overwrites the first.
            Process.Start(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "gdpr-" & Now.ToShortDateString.Replace("\", "-").Replace("/", "-") & " " & Now.ToShortTimeString.Replace(":", ".") & ".rtf"))
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the filled form on the Desktop under the name that Button2_Click then opens.
    ''' </summary>
    Private Sub scriviModuloGDPR(rtf As String)
        IO.File.WriteAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "gdpr-" & Now.ToShortDateString.Replace("\", "-").Replace("/", "-") & " " & Now.ToShortTimeString.Replace(":", ".") & ".rtf"), rtf)
    End Sub

    ''' <summary>
    ''' Returns the testo of the first row, or an empty string when the query yields no table or no
    ''' rows.
    ''' </summary>
    Function returnGDPRstring() As String
        Dim dt As DataTable
        Dim cmd As New SqlCeCommand("select testo from gdpr", New SqlCeConnection(Conn.ConnectionString))
        dt = sqlengine.RestituisciDataTable(cmd)
        If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
            Return dt.Rows(0)("testo")
        End If
        Return ""
    End Function

    Function saveGdprString()
        ' No WHERE clause, so every gdpr row receives the text. If the table is empty, nothing is
        ' stored.
        Dim cmd As New SqlCeCommand("update gdpr set testo=@testo", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@testo", Trim(RicherTextBox1.Rtf))
        sqlengine.EseguiNonQuery(cmd)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Call saveGdprString()
            MsgBox("Salvataggio effettuato con successo!", vbInformation)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "*.pdf|*.pdf"
        dlg.ShowDialog()
        ' A cancelled dialog leaves FileName empty.
        If dlg.FileName = "" Then Exit Sub

        Dim cliente As New Cliente

        ' SafeFileName is the name without its folder, and it becomes gdrp_filename.
        cliente.scriviFileGDPR(_cliente.ID, CaricamentoFile.ConvertFileToByte(dlg.FileName), dlg.SafeFileName)
        MsgBox("Operazione avvenuta con successo!", vbInformation)
        updateForm()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim cliente As New Cliente
        cliente.openFileGDPR(_cliente.ID)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            ' Setting the name to an empty string is what makes updateForm treat the client as
            ' having no file.
            Dim cmd As New SqlCeCommand("update Cliente set gdpr_file = NULL, gdpr_filename = '' where id=@id", New SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@id", _cliente.ID)

            Dim queryEngine As New SQLQuery

            sqlengine.EseguiNonQuery(cmd)
            MsgBox("Operazione avvenuta con successo!", vbInformation)
            updateForm()
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub


End Class
