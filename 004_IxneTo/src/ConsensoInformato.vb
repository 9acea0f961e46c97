' Shows a client's consent form as an image: on load it reopens the saved signed copy from the
' gdpr_export folder beside the executable, or else renders a fresh one by drawing the client's
' data onto a copy of the shared template. The signature button opens the firma dialog with this
' form as its owner, and that dialog calls back scriviJpg and storeOnDB. storeOnDB saves the
' signed image under a unique name, records that name on the client's database row and closes the
' form. caricatoDefault tells the dialog whether the displayed image is a freshly rendered form
' (True) or a loaded file (False).
Option Compare Text
Imports System.Drawing
Public Class ConsensoInformato
    Friend _cl As Cliente
    Private gdprPath As String = IO.Path.Combine(Application.StartupPath, "gdpr_export")
    Friend caricatoDefault As Boolean = True

    Private Sub ConsensoInformato_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty stored name means no signed copy exists yet, so a blank form is rendered.
        If _cl.gdprFirmatoFileName = String.Empty Then
            caricatoDefault = True
            PictureBox1.Image = scriviJpg()
            Return
        End If
        Dim gdprFile As String = IO.Path.Combine(gdprPath, _cl.gdprFirmatoFileName)
        If IO.File.Exists(gdprFile) Then
            ' Image.FromFile keeps the file locked while the image lives, so a clone is shown and
            ' the original is disposed to release the file.
            Using fileImage As Image = Image.FromFile(gdprFile)
                PictureBox1.Image = fileImage.Clone()
            End Using
            caricatoDefault = False
        Else
            caricatoDefault = True
            PictureBox1.Image = scriviJpg()
        End If
    End Sub

    Private Sub firmaButton_Click(sender As Object, e As EventArgs) Handles firmaButton.Click
        Dim firmaForm As New firma With {.formStart = Me}
        firmaForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Coordinates and widths are pixels in the template's own space. Each yes/no pair writes a
    ''' single X into one of two boxes chosen by the flag.
    ''' </summary>
    Private Sub scriviCampi(ByRef gr As Graphics)
        With _cl
            scriviStringa(gr, .Nome, 350, 500, 670)
            scriviStringa(gr, .Cognome, 1216, 510, 585)
            scriviStringa(gr, .DataNascita.ToShortDateString, 2080, 505, 585)
            scriviStringa(gr, .LuogoNascita, 1095, 600, 699)
            scriviStringa(gr, .provinciaNascita, 1998, 600, 574)
            scriviStringa(gr, .Città, 550, 698, 650)
            scriviStringa(gr, .Provincia, 1385, 700, 142)
            scriviStringa(gr, .Indirizzo, 1589, 701, 663)
            scriviStringa(gr, .Civico, 2301, 698, 99)
            scriviStringa(gr, .CAP, 312, 800, 300)
            scriviStringa(gr, .Telefono, 699, 800, 634)
            scriviStringa(gr, .Professione, 1559, 800, 606)
            scriviStringa(gr, .Email, 330, 890, 1000)
            scriviStringa(gr, .CF, 1591, 890, 815)
            scriviStringa(gr, .Allergie, 984, 1560, 1417)
            scriviStringa(gr, .placcheText, 1120, 1670, 845)
            scriviStringa(gr, .operazioniRecenti, 2000, 1670, 745)
            scriviStringa(gr, .malattieText, 1290, 1775, 1140)
            ' The months field is filled only when gravidanza is set.
            If .gravidanza Then scriviStringa(gr, .mesiGravidanza & " mesi", 931, 1890, 1140)
            ' The same date-and-place text, taken from CentroUtente, is written on all three
            ' signature lines.
            Dim dataLuogoFirma As String = Today.Date.ToShortDateString & " - " &
                CentroUtente.Città & " (" & CentroUtente.Provincia & ")"
            scriviStringa(gr, dataLuogoFirma, 1793, 2010, 800)
            scriviStringa(gr, dataLuogoFirma, 1793, 2540, 800)
            scriviStringa(gr, dataLuogoFirma, 1793, 3295, 800)
            scriviStringa(gr, _cl.Nome & " " & _cl.Cognome, 489, 2935, 800)
            If _cl.artrosiBit Then
                scriviStringa(gr, "X", 2355, 1579, 37)
            Else
                scriviStringa(gr, "X", 2249, 1579, 37)
            End If
            If _cl.placcheBit Then
                scriviStringa(gr, "X", 949, 1685, 37)
            Else
                scriviStringa(gr, "X", 869, 1685, 37)
            End If
            If _cl.malattieBit Then
                scriviStringa(gr, "X", 1125, 1793, 37)
            Else
                scriviStringa(gr, "X", 1195, 1793, 37)
            End If
            If _cl.gravidanza Then
                scriviStringa(gr, "X", 470, 1899, 37)
            Else
                scriviStringa(gr, "X", 531, 1899, 37)
            End If
            If .Allergie <> String.Empty Then
                scriviStringa(gr, "X", 737, 1580, 37)
            Else
                scriviStringa(gr, "X", 655, 1581, 37)
            End If
        End With
    End Sub

    Public Function scriviJpg() As Image
        ' The template is cloned so the shared gdprImage stays untouched. The caller gets a new
        ' bitmap and owns it.
        Dim tmpImage As Bitmap = ModuloImpostazioni.gdprImage.Clone
        Dim gr As Graphics = Graphics.FromImage(tmpImage)
        scriviCampi(gr)
        gr.Dispose()
        scriviJpg = tmpImage
    End Function

    ''' <summary>
    ''' Text is laid out inside a sizeW by sizeH rectangle (height 50 by default), so long values
    ''' wrap or are cut off at the box edge.
    ''' </summary>
    Private Sub scriviStringa(ByRef gr As Graphics, _toWrite As String, pointW As Integer, pointH As Integer, sizeW As Integer, Optional sizeH As Integer = 50)
        Using fnt As New Font("Arial", 32.0F, FontStyle.Bold)
            gr.DrawString(_toWrite, fnt, Brushes.Black, New RectangleF(
                New PointF(pointW, pointH), New SizeF(sizeW, sizeH)
            ))
        End Using
    End Sub

    Friend Sub storeOnDB(_image As Image)
        Dim tmpImage As Bitmap = _image.Clone
        ' The name is built from name, surname, today's date with slashes and backslashes removed,
        ' and the time with colons removed. No extension is added.
        Dim gdprFileName As String = _cl.Nome & "_" & _cl.Cognome & "_" &
            Today.ToShortDateString.Replace("\", "").Replace("/", "") & Now.ToShortTimeString.Replace(":", "")
        Try
            If Not IO.Directory.Exists(gdprPath) Then IO.Directory.CreateDirectory(gdprPath)
            ' A numeric suffix avoids overwriting an existing file: if X and X_1 both exist, the
            ' file is saved as X_2.
            If IO.File.Exists(IO.Path.Combine(gdprPath, gdprFileName)) Then
                Dim incrementale As Integer = 1
                While IO.File.Exists(IO.Path.Combine(gdprPath, gdprFileName & "_" & incrementale))
                    incrementale += 1
                End While
                gdprFileName = gdprFileName & "_" & incrementale
            End If
            tmpImage.Save(IO.Path.Combine(gdprPath, gdprFileName))
            tmpImage.Dispose()
            ' The database is updated only after the save succeeds. If any step throws, the error
            ' goes to Stack.CatchError and the form stays open.
            scriviFileName(gdprFileName)
            Me.Close()
        Catch ex As Exception
            Call Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub scriviFileName(_fileName As String)
        Dim _query As New SQLQuery
        ' Single quotes in the file name are doubled so they stay inside the SQL string literal.
        _query.EseguiNonQuery("update Cliente SET gdpr_jpg='" & _fileName.Replace("'", "''") &
            "' WHERE ID='" & _cl.ID & "'")
    End Sub

    ''' <summary>
    ''' Reruns the load logic so the image is read again from disk or rendered again.
    ''' </summary>
    Private Sub refButton_Click(sender As Object, e As EventArgs) Handles refButton.Click
        ConsensoInformato_Load(Nothing, Nothing)
    End Sub
End Class
