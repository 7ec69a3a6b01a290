Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Module FAHSM4
    ''' <summary>
    ''' 除脂肪体重の前年対比グラフ。d_ファイル（0:区分 2=測定 1=補間 0=なし, 1:年齢, 2:増減）を年齢ごとの棒で描く。
    ''' </summary>
    Public Class SChartContoller2
        Public chart As Chart

        Public Sub New(ByVal chart As Chart)
            Me.chart = chart
        End Sub

        ''' <summary>
        ''' The type argument is not read. Because drawUserChart can only widen the Y range from the
        ''' ±2 kg set here, call this before each drawUserChart; otherwise a range widened by an
        ''' earlier person's data carries over.
        ''' </summary>
        Public Sub setType(ByVal type As String)
            With chart.ChartAreas(0)
                .AxisX.Title = "年齢（歳）"
                .AxisX.Interval = 1
                .AxisX.Minimum = 0
                .AxisX.Maximum = 20
                .AxisY.Title = "除脂肪体重の増減（kg/年）"
                .AxisY.Interval = 1
                .AxisY.Minimum = -2
                .AxisY.Maximum = 2
            End With
        End Sub

        ''' <summary>
        ''' Series are cleared first, so a missing file leaves an empty chart rather than the
        ''' previous person's bars. Rows flagged "2" go to the measured series and rows flagged "1"
        ''' to the interpolated series, with age as X and the change as Y.
        ''' </summary>
        Public Sub drawUserChart(ByVal path As String)
            chart.Series.Clear()
            If Not File.Exists(path) Then Exit Sub
            Dim measured As New Series("測定") With {.ChartType = SeriesChartType.Column, .Color = Color.SteelBlue}
            Dim filled As New Series("補間") With {.ChartType = SeriesChartType.Column, .Color = Color.LightGray}
            ' Rows with fewer than three fields are skipped, so f(2) never goes out of range.
            For Each f As String() In fn_ReadCsvRows(path).Where(Function(r) r.Length > 2)
                Dim v As Double = cfn_NullZERO(f(2))
                If f(0) = "2" Then measured.Points.AddXY(cfn_NullZERO(f(1)), v)
                If f(0) = "1" Then filled.Points.AddXY(cfn_NullZERO(f(1)), v)
                ' Every flag except "0", including codes other than 1 and 2, can widen the axis.
                ' For example, v = -2.3 gives m = 3, so the range becomes -3 to 3.
                If f(0) <> "0" Then
                    ' 縦軸は 0 を挟んで上下同じ幅、1kg 単位で広げる
                    Dim m As Double = Math.Ceiling(Math.Abs(v))
                    If m > chart.ChartAreas(0).AxisY.Maximum Then
                        chart.ChartAreas(0).AxisY.Maximum = m
                        chart.ChartAreas(0).AxisY.Minimum = -m
                    End If
                End If
            Next
            chart.Series.Add(measured)
            chart.Series.Add(filled)
        End Sub
    End Class
End Module
