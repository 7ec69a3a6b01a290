' Stand-in for System.Windows.Forms.DataVisualization (Mono's copy throws in BeginInit and paints
' nothing). Only the members the program calls: a Chart keeps its chart areas, legends, series and
' points, and paints them plainly: lines, markers or columns in the series' colour, scaled to the
' first chart area's axis minimum and maximum, with axis titles and a legend of the series names.
' It is not a chart renderer; BackImage and the legend layout settings are kept, not drawn.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only three of the library's chart types, with the library's numbers. A series set to any
    ''' other value falls through OnPaint's cases and is drawn as markers only, and only when it has
    ''' a MarkerStyle.
    ''' </summary>
    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Column = 10
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
    End Enum

    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Owner As Control

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public ReadOnly Property Points As New DataPointCollection
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = 0
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        ''' <summary>
        ''' Stored only; OnPaint never draws it, whereas the library's chart area paints this image
        ''' behind the plot.
        ''' </summary>
        Public Property BackImage As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    ''' <summary>
    ''' OnPaint reads only Font. The other settings hold the library's defaults but lay nothing out
    ''' here, unlike the library's Legend, which uses them to arrange its items.
    ''' </summary>
    Public Class Legend
        Public Property Name As String = ""
        Public Property Font As Font
        Public Property IsTextAutoFit As Boolean = True
        Public Property ItemColumnSpacing As Integer = 50
        Public Property MaximumAutoSize As Single = 50
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartElementCollection(Of Legend)
        Public ReadOnly Property Series As New ChartElementCollection(Of Series)

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Gray}

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            ChartAreas.Owner = Me
            Legends.Owner = Me
            Series.Owner = Me
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' The axis minimum and maximum where set, else the data's extent.
        Private Function Range(axis As Axis, values As IEnumerable(Of Double)) As Double()
            Dim lo = axis.Minimum, hi = axis.Maximum
            If Double.IsNaN(lo) Then lo = If(values.Any(), values.Min(), 0)
            If Double.IsNaN(hi) Then hi = If(values.Any(), values.Max(), 1)
            If hi <= lo Then hi = lo + 1
            Return {lo, hi}
        End Function

        Private Shared Function Steps(lo As Double, hi As Double, interval As Double) As IEnumerable(Of Double)
            If interval <= 0 Then
                interval = Math.Pow(10, Math.Floor(Math.Log10((hi - lo) / 10)))
                While (hi - lo) / interval > 12
                    interval *= If(((hi - lo) / interval) > 24, 5, 2)
                End While
            End If
            Dim list As New List(Of Double)
            Dim v = Math.Ceiling(lo / interval - 0.000001) * interval
            While v <= hi + interval * 0.000001
                list.Add(v)
                v += interval
            End While
            Return list
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(BackColor)
            If ChartAreas.Count = 0 Then Return
            ' Every series with points is drawn into this first area and the first legend,
            ' whatever its ChartArea and Legend names say, whereas the library places each series
            ' in the area and legend it names.
            Dim area = ChartAreas(0)
            Dim shown = Series.Where(Function(s) s.Points.Count > 0).ToList()
            ' A chart nothing has drawn on (no points, no axis title) stays blank.
            If shown.Count = 0 AndAlso area.AxisX.Title = "" Then Return
            Dim legendFont = If(Legends.Count > 0 AndAlso Legends(0).Font IsNot Nothing, Legends(0).Font, Font)
            Dim legendWidth = If(Legends.Count > 0 AndAlso shown.Count > 0, CInt(shown.Max(Function(s) g.MeasureString(s.Name, legendFont).Width)) + 40, 0)
            Dim plot As New Rectangle(60, 30, Width - 80 - legendWidth, Height - 70)
            If plot.Width < 20 OrElse plot.Height < 20 Then Return

            Dim xr = Range(area.AxisX, shown.SelectMany(Function(s) s.Points).Select(Function(p) p.XValue))
            Dim yr = Range(area.AxisY, shown.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)))
            Dim px = Function(x As Double) CSng(plot.Left + (x - xr(0)) / (xr(1) - xr(0)) * plot.Width)
            Dim py = Function(y As Double) CSng(plot.Bottom - (y - yr(0)) / (yr(1) - yr(0)) * plot.Height)

            Using grid As New Pen(Color.Gainsboro), axisPen As New Pen(Color.Black), text As New SolidBrush(ForeColor)
                For Each v In Steps(xr(0), xr(1), area.AxisX.Interval)
                    g.DrawLine(grid, px(v), plot.Top, px(v), plot.Bottom)
                    Dim s = v.ToString("0.##")
                    g.DrawString(s, Font, text, px(v) - g.MeasureString(s, Font).Width / 2, plot.Bottom + 4)
                Next
                For Each v In Steps(yr(0), yr(1), area.AxisY.Interval)
                    g.DrawLine(grid, plot.Left, py(v), plot.Right, py(v))
                    Dim s = v.ToString("0.##")
                    g.DrawString(s, Font, text, plot.Left - 4 - g.MeasureString(s, Font).Width, py(v) - Font.Height / 2)
                Next
                g.DrawRectangle(axisPen, plot)
                g.DrawString(area.AxisX.Title, Font, text, plot.Left + (plot.Width - g.MeasureString(area.AxisX.Title, Font).Width) / 2, plot.Bottom + 6 + Font.Height)
                g.DrawString(area.AxisY.Title, Font, text, 4, 8)
            End Using

            g.SmoothingMode = SmoothingMode.AntiAlias
            g.SetClip(plot)
            For i = 0 To shown.Count - 1
                Dim s = shown(i)
                Dim c = If(s.Color.IsEmpty, Palette(i Mod Palette.Length), s.Color)
                Dim pts = s.Points.Select(Function(p) New PointF(px(p.XValue), py(p.YValues(0)))).ToArray()
                Using pen As New Pen(c, s.BorderWidth), brush As New SolidBrush(c)
                    Select Case s.ChartType
                        Case SeriesChartType.Line
                            If pts.Length > 1 Then g.DrawLines(pen, pts)
                        Case SeriesChartType.Column
                            Dim w = Math.Max(3.0F, CSng(plot.Width / (xr(1) - xr(0)) * 0.6))
                            Dim zero = py(Math.Min(Math.Max(0, yr(0)), yr(1)))
                            For Each p In pts
                                g.FillRectangle(brush, p.X - w / 2, Math.Min(p.Y, zero), w, Math.Abs(zero - p.Y))
                            Next
                    End Select
                    g.ResetClip()
                    Dim style = If(s.ChartType = SeriesChartType.Point AndAlso s.MarkerStyle = MarkerStyle.None, MarkerStyle.Circle, s.MarkerStyle)
                    Dim r = s.MarkerSize / 2.0F
                    For Each p In pts
                        Select Case style
                            Case MarkerStyle.Circle
                                g.FillEllipse(brush, p.X - r, p.Y - r, 2 * r, 2 * r)
                            Case MarkerStyle.Square
                                g.FillRectangle(brush, p.X - r, p.Y - r, 2 * r, 2 * r)
                            Case MarkerStyle.Diamond
                                g.FillPolygon(brush, {New PointF(p.X, p.Y - r), New PointF(p.X + r, p.Y), New PointF(p.X, p.Y + r), New PointF(p.X - r, p.Y)})
                        End Select
                    Next
                    g.SetClip(plot)
                End Using
            Next
            g.ResetClip()

            If legendWidth = 0 Then Return
            Dim top = plot.Top
            For i = 0 To shown.Count - 1
                Using brush As New SolidBrush(If(shown(i).Color.IsEmpty, Palette(i Mod Palette.Length), shown(i).Color)), text As New SolidBrush(ForeColor)
                    g.FillRectangle(brush, plot.Right + 10, top + 4, 20, legendFont.Height - 8)
                    g.DrawString(shown(i).Name, legendFont, text, plot.Right + 34, top)
                End Using
                top += legendFont.Height + 4
            Next
        End Sub
    End Class
End Namespace
