' Captures a freehand signature. Mouse down, move and up draw black anti-aliased segments onto a
' bitmap that PictureBox1 creates on the first stroke, and the clear button discards it. Confirm
' stamps the signature into both signature boxes of the owning ConsensoInformato image and passes
' the result to storeOnDB. formStart must be set to that form before the dialog is shown.
Imports System.Drawing.Drawing2D
Public Class firma
    Private lastPoint As Point = Point.Empty
    Private isMouseDown As Boolean
    Friend formStart As Object

    Private Sub pictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown
        lastPoint = e.Location
        isMouseDown = True
    End Sub

    Private Sub pictureBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseMove
        If (Not isMouseDown) Then
            Return
        End If

        If (Not IsNothing(lastPoint)) Then
            If PictureBox1.Image Is Nothing Then
                ' The canvas is created at the control's size on the first stroke.
                Dim tmpImage As New Bitmap(PictureBox1.Width, PictureBox1.Height)
                PictureBox1.Image = tmpImage
            End If

            Using g As Graphics = Graphics.FromImage(PictureBox1.Image)
                g.SmoothingMode = SmoothingMode.AntiAlias
                Using p As New Pen(Color.Black, 4)
                    g.DrawLine(p, lastPoint, e.Location)
                End Using
            End Using
            PictureBox1.Invalidate()
            ' Each segment starts where the previous one ended, so the strokes join into a
            ' continuous line.
            lastPoint = e.Location

        End If
    End Sub

    Private Sub pictureBox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseUp
        isMouseDown = False
        lastPoint = Point.Empty
    End Sub

    Private Sub clearButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cancellaButton.Click
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image = Nothing
            Invalidate()
        End If
    End Sub

    Private Sub confermaButton_Click(sender As Object, e As EventArgs) Handles confermaButton.Click
        ' With nothing drawn, nothing is saved.
        If PictureBox1.Image Is Nothing Then
            Return
        End If
        Dim _form As ConsensoInformato = formStart
        Dim tmpImage As Bitmap = _form.PictureBox1.Image
        ' A loaded file may already carry a signature, so a clean form is rendered again.
        ' Otherwise the signature is drawn directly onto the displayed image.
        If Not _form.caricatoDefault Then
            tmpImage = _form.scriviJpg()
        End If
        Using gr As Graphics = Graphics.FromImage(tmpImage)
            ' The signature is scaled to 528×100 pixels and placed at the two signature boxes.
            gr.DrawImage(PictureBox1.Image, 549, 1970, 528, 100)
            gr.DrawImage(PictureBox1.Image, 549, 3271, 528, 100)
        End Using

        _form.storeOnDB(tmpImage)
        _form = Nothing
        Me.Close()
    End Sub
End Class
