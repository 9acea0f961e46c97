' Stands in for the chart control of System.Windows.Forms.DataVisualization, which Mono ships
' unimplemented (adding a chart area or a series throws): a plain control that keeps the program's
' series and draws them as columns with a legend of the series names.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Chart areas are only stored here; painting ignores them and draws every series as
        ''' columns in one plot area. The library instead places each series in the chart area it
        ''' names and draws it according to its ChartType.
        ''' </summary>
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Shared ReadOnly Colori As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink}

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            ' Any number of Legend objects produces a single legend on the right, up to 150 pixels
            ' wide, that lists every series. The library instead draws each Legend in its
            ' collection.
            Dim legenda = If(Legends.Count > 0, Math.Min(Width \ 3, 150), 0)
            Dim area As New Rectangle(8, 8, Width - legenda - 24, Height - 16)
            Dim valori = Series.SelectMany(Function(s) s.Points).Select(Function(p) p.YValue).ToList()
            If area.Width <= 0 OrElse area.Height <= 0 OrElse valori.Count = 0 Then Return
            Dim massimo = Math.Max(valori.Max(), 0), minimo = Math.Min(valori.Min(), 0)
            If massimo = minimo Then massimo = minimo + 1
            Dim zero = area.Bottom - CInt((0 - minimo) / (massimo - minimo) * area.Height)
            Dim passo = area.Width / valori.Count
            Dim i = 0
            For n = 0 To Series.Count - 1
                Using pennello As New SolidBrush(Colori(n Mod Colori.Length))
                    For Each p In Series(n).Points
                        Dim y = area.Bottom - CInt((p.YValue - minimo) / (massimo - minimo) * area.Height)
                        g.FillRectangle(pennello, CInt(area.Left + i * passo + passo * 0.15), Math.Min(y, zero), Math.Max(CInt(passo * 0.7), 1), Math.Abs(zero - y))
                        If Not String.IsNullOrEmpty(p.Label) Then g.DrawString(p.Label, Font, Brushes.Black, CSng(area.Left + i * passo), Math.Min(y, zero) - Font.Height)
                        i += 1
                    Next
                    If legenda > 0 Then
                        g.FillRectangle(pennello, Width - legenda, 10 + n * (Font.Height + 4), 10, 10)
                        g.DrawString(If(Series(n).LegendText = "", Series(n).Name, Series(n).LegendText), Font, Brushes.Black, Width - legenda + 14, 8 + n * (Font.Height + 4))
                    End If
                End Using
            Next
            g.DrawLine(Pens.Gray, area.Left, zero, area.Right, zero)
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            If Me.Any(Function(s) s.Name = item.Name) Then Throw New ArgumentException("A series named '" & item.Name & "' already exists.")
            item.Points.Chart = _chart
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _chart.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property LegendText As String = ""
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Chart As Chart

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint With {.XValue = xValue, .YValue = Convert.ToDouble(yValue), .AxisLabel = Convert.ToString(xValue)})
            Return Count - 1
        End Function

        Public Function AddY(yValue As Object) As Integer
            Add(New DataPoint With {.XValue = Count + 1, .YValue = Convert.ToDouble(yValue)})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Chart?.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Object
        Public Property YValue As Double
        Public Property AxisLabel As String
        Public Property Label As String
    End Class
End Namespace
