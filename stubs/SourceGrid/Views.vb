' Stands in for the SourceGrid cell views (namespace SourceGrid.Cells.Views): how a cell looks
' (colours, alignment, word wrap, trimming) and how it is drawn and measured.
Imports System.Drawing
Imports System.Windows.Forms

Namespace SourceGrid.Cells.Views

    Public Class Cell
        ''' <summary>The view of every plain cell without one of its own: changing it changes
        ''' all of them.</summary>
        Friend Shared ReadOnly Predefinita As New Cell

        Private Const Margine As Integer = 3
        Private Const LatoCasella As Integer = 13

        Public Property BackColor As Color = Color.White
        Public Property ForeColor As Color = Color.Black
        Public Property TextAlignment As DevAge.Drawing.ContentAlignment = DevAge.Drawing.ContentAlignment.MiddleLeft
        Public Property WordWrap As Boolean
        Public Property TrimmingMode As TrimmingMode = TrimmingMode.Word

        ''' <summary>
        ''' Only MiddleCenter centres the text in this stub; every other TextAlignment,
        ''' right-aligned ones included, is drawn from the left edge, unlike SourceGrid, which
        ''' honours the alignment. Any trimming mode other than None becomes a word ellipsis.
        ''' </summary>
        Private Function Formato(aCapo As Boolean, taglio As TrimmingMode) As StringFormat
            Dim f As New StringFormat With {
                .Alignment = If(TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter, StringAlignment.Center, StringAlignment.Near),
                .LineAlignment = StringAlignment.Center,
                .Trimming = If(taglio = TrimmingMode.None, StringTrimming.None, StringTrimming.EllipsisWord)
            }
            If Not aCapo Then f.FormatFlags = StringFormatFlags.NoWrap
            Return f
        End Function

        ''' <summary>Grid lines on the right and bottom edges.</summary>
        Friend Overridable Sub DisegnaBordo(g As Graphics, r As Rectangle)
            g.DrawLine(Pens.LightGray, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
            g.DrawLine(Pens.LightGray, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
        End Sub

        ''' <summary>Room taken before the text: the check box and the image.</summary>
        Private Shared Function Anteposto(cella As Cells.Cell) As Integer
            Dim w = If(TypeOf cella Is Cells.CheckBox, LatoCasella + 2, 0)
            If cella.Image IsNot Nothing Then w += cella.Image.Width + 2
            Return w
        End Function

        Friend Sub Disegna(g As Graphics, r As Rectangle, cella As Cells.Cell, font As Font, aCapo As Boolean, taglio As TrimmingMode)
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, r)
            End Using
            DisegnaBordo(g, r)
            Dim area = Rectangle.Inflate(r, -Margine, -Margine)
            Dim x = area.X
            If TypeOf cella Is Cells.CheckBox Then
                ControlPaint.DrawCheckBox(g, x, area.Y + (area.Height - LatoCasella) \ 2, LatoCasella, LatoCasella,
                                          If(Equals(cella.Value, True), ButtonState.Checked, ButtonState.Normal))
                x += LatoCasella + 2
            End If
            Dim img = cella.Image
            If img IsNot Nothing Then
                g.DrawImage(img, x, area.Y + (area.Height - img.Height) \ 2, img.Width, img.Height)
                x += img.Width + 2
            End If
            area = New Rectangle(x, area.Y, area.Right - x, area.Height)
            Using f = Formato(aCapo, taglio), b As New SolidBrush(ForeColor)
                g.DrawString(cella.DisplayText, font, b, area, f)
            End Using
        End Sub

        ''' <summary>The size the cell needs; with aCapo the text wraps within larghezza.</summary>
        Friend Function Misura(g As Graphics, cella As Cells.Cell, font As Font, larghezza As Integer, aCapo As Boolean) As Size
            Dim extra = 2 * Margine + Anteposto(cella)
            Dim s As SizeF
            Using f = Formato(aCapo, TrimmingMode.None)
                If aCapo AndAlso larghezza > extra Then
                    s = g.MeasureString(cella.DisplayText, font, larghezza - extra, f)
                Else
                    s = g.MeasureString(cella.DisplayText, font, PointF.Empty, f)
                End If
            End Using
            Dim h = Math.Max(CInt(Math.Ceiling(s.Height)), font.Height)
            If cella.Image IsNot Nothing Then h = Math.Max(h, cella.Image.Height)
            Return New Size(CInt(Math.Ceiling(s.Width)) + extra, h + 2 * Margine)
        End Function
    End Class

    ''' <summary>A raised, button-like look; also the look of column headers.</summary>
    Public Class Button
        Inherits Cell

        Friend Shared Shadows ReadOnly Predefinita As New Button

        Public Sub New()
            BackColor = SystemColors.Control
        End Sub

        Friend Overrides Sub DisegnaBordo(g As Graphics, r As Rectangle)
            ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised)
        End Sub
    End Class

End Namespace
