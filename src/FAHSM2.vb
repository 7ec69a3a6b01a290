Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

Module FAHSM2
    ''' <summary>
    ''' グラフ（身長・体重・成長率・BMI）の描画。標準曲線（平均、±1SD、±2SD）を年齢（歳）に対して描き、
    ''' 本人の測定値（i_ファイル）と近似ケース（i_ex_height.csv）を重ねる。
    ''' </summary>
    Public Class SChartContoller
        ''' <summary>
        ''' Every drawing method and widenY use ChartAreas(0), so the chart passed to New needs at
        ''' least one chart area before any call.
        ''' </summary>
        Public chart As Chart
        ''' <summary>予測身長（身長グラフのみ、0 以下は描かない）</summary>
        Public userFinal As Double
        ''' <summary>標準テーブル先頭行の年齢（歳）と行の間隔（歳）</summary>
        Public Age_start As Double = 0
        ''' <summary>
        ''' The X value of table row i is Age_start + i * Age_step. With the defaults, each row is
        ''' one month, so row 24 plots at age 2.
        ''' </summary>
        Public Age_step As Double = 1 / 12
        Public birthday As String
        ''' <summary>成長率を誕生日から数えた年齢ごとに出す（False は測定ごとの成長率）</summary>
        Public drawsGrowthChart_perYear As Boolean
        ''' <summary>
        ''' SampleID and SampleTG are filled by drawSampleFromID from the matched h_ex row. They are
        ''' reset to empty on each call and stay empty when no case is drawn.
        ''' </summary>
        Public SampleID As String
        Public SampleTG As String

        ''' <summary>
        ''' setType stores this value, and drawUserChart picks the CSV column from it. If setType is
        ''' not called first, no Case matches, and an empty 本人 series is still added.
        ''' </summary>
        Private chartType As String
        ' 標準テーブルの平均と SD（1 行 1 要素）
        Private avr As New List(Of Double)
        ''' <summary>
        ''' setBasicDataFromFile adds to avr and sd in pairs, so the two lists always have the same
        ''' length and index i refers to the same table row.
        ''' </summary>
        Private sd As New List(Of Double)

        Private Const SAMPLE_SERIES As String = "近似ケース"

        Public Sub New(ByVal chart As Chart)
            Me.chart = chart
        End Sub

        ''' <summary>
        ''' Call this before drawBasicChart. widenY rounds the Y range to AxisY.Interval, so the
        ''' interval must already be set. An unknown type leaves the previous Y title and interval
        ''' in place.
        ''' </summary>
        Public Sub setType(ByVal type As String)
            chartType = type
            With chart.ChartAreas(0)
                .AxisX.Title = "年齢（歳）"
                .AxisX.Interval = 1
                Select Case type
                    Case "身長"
                        .AxisY.Title = "身長（cm）"
                        .AxisY.Interval = 10
                    Case "体重"
                        .AxisY.Title = "体重（kg）"
                        .AxisY.Interval = 5
                    Case "成長率"
                        .AxisY.Title = "成長率（cm/年）"
                        .AxisY.Interval = 2
                    Case "BMI"
                        .AxisY.Title = "BMI（kg/m²）"
                        .AxisY.Interval = 2
                End Select
            End With
        End Sub

        ''' <summary>
        ''' 標準テーブル（年,月,月齢,平均,SD）を読む。ファイルがなければ例外（呼び出し側は共通テーブルに切り替える）。
        ''' </summary>
        Public Sub setBasicDataFromFile(ByVal path As String)
            ' The check comes before the lists are cleared, so a missing file keeps the previously
            ' loaded table.
            If Not File.Exists(path) Then Throw New FileNotFoundException("標準データがありません", path)
            avr.Clear()
            sd.Clear()
            For Each fields As String() In fn_ReadCsvRows(path)
                If fields.Length < 5 Then Continue For
                avr.Add(cfn_NullZERO(fields(3)))
                sd.Add(cfn_NullZERO(fields(4)))
            Next
        End Sub

        Public Sub drawBasicChart()
            Dim names As String() = {"+2SD", "+1SD", "平均", "-1SD", "-2SD"}
            Dim factors As Integer() = {2, 1, 0, -1, -2}
            Dim colors As Color() = {Color.LightSteelBlue, Color.SteelBlue, Color.Navy, Color.SteelBlue, Color.LightSteelBlue}
            For k As Integer = 0 To 4
                Dim s As New Series(names(k)) With {.ChartType = SeriesChartType.Line, .Color = colors(k), .BorderWidth = If(k = 2, 2, 1)}
                For i As Integer = 0 To avr.Count - 1
                    ' Each band is the mean plus factor times SD. Example: mean 100 and SD 2 give
                    ' 104 for +2SD and 96 for -2SD.
                    s.Points.AddXY(Age_start + i * Age_step, avr(i) + factors(k) * sd(i))
                Next
                chart.Series.Add(s)
            Next

            ' 横軸は表の年齢範囲、縦軸は -2SD から +2SD を目盛り単位で丸めた範囲
            With chart.ChartAreas(0)
                .AxisX.Minimum = Math.Floor(Age_start)
                ' Max(Count - 1, 1) keeps the axis at least one step wide. Example: Age_start 0
                ' with 217 rows gives 216 / 12 = 18, so the maximum is 18.
                .AxisX.Maximum = Math.Ceiling(Age_start + Math.Max(avr.Count - 1, 1) * Age_step)
                ' Resetting both limits to NaN makes widenY start from the first value instead of
                ' extending an old range.
                .AxisY.Minimum = Double.NaN
                .AxisY.Maximum = Double.NaN
                For i As Integer = 0 To avr.Count - 1
                    widenY(avr(i) - 2 * sd(i))
                    widenY(avr(i) + 2 * sd(i))
                Next
            End With
        End Sub

        ''' <summary>
        ''' 本人の測定値を年齢（日数 / 365.25）に対して描く。身長(2)、体重(3)、成長率(4)、BMI(10)。
        ''' </summary>
        Public Sub drawUserChart(ByVal path As String)
            ' 測定値がまだなくても、予測身長は描く
            If File.Exists(path) Then
                ' Rows with 10 or fewer fields are dropped, because the BMI column index 10 is
                ' read from every row.
                Dim rows As List(Of String()) = fn_ReadCsvRows(path).Where(Function(f) f.Length > 10).ToList()
                Dim s As New Series("本人") With {.ChartType = SeriesChartType.Line, .Color = Color.Red, .BorderWidth = 2,
                                                  .MarkerStyle = MarkerStyle.Circle, .MarkerSize = 8}
                Select Case chartType
                    Case "身長"
                        addPoints(s, rows, 2)
                    Case "体重"
                        addPoints(s, rows, 3)
                    Case "BMI"
                        addPoints(s, rows, 10)
                    Case "成長率"
                        If drawsGrowthChart_perYear Then
                            addYearlyRates(s, rows)
                        Else
                            ' 先頭の測定には前回がないので、2 件目からの成長率を描く
                            addPoints(s, rows.Skip(1).ToList(), 4)
                        End If
                End Select
                chart.Series.Add(s)
            End If

            If chartType = "身長" AndAlso userFinal > 0 Then
                Dim f As New Series("予測身長") With {.ChartType = SeriesChartType.Point, .Color = Color.DarkOrange,
                                                     .MarkerStyle = MarkerStyle.Diamond, .MarkerSize = 14}
                ' The point sits at the X maximum that drawBasicChart set, so drawBasicChart
                ' should run before this method.
                f.Points.AddXY(chart.ChartAreas(0).AxisX.Maximum, userFinal)
                widenY(userFinal)
                chart.Series.Add(f)
            End If
        End Sub

        ''' <summary>
        ''' 近似ケースの身長を 1 系列として描く。h_ex（ID,到達身長,…）で ID を探し、i_ex（ID,年齢,身長）の行を描く。
        ''' id 0 は近似ケースなし。見つからないときはメッセージを返す。
        ''' </summary>
        Public Function drawSampleFromID(ByVal h_ex As String, ByVal i_ex As String, ByVal id As String) As String
            ' The previous sample series is removed first, so repeated calls replace it rather
            ' than adding a second series with the same name.
            Dim old As Series = chart.Series.FirstOrDefault(Function(x) x.Name = SAMPLE_SERIES)
            If old IsNot Nothing Then chart.Series.Remove(old)
            SampleID = ""
            SampleTG = ""
            If cfn_NullZERO(id) = 0 Then Return ""

            Dim hit As String() = Nothing
            ' The first field is compared with the id's text after cfn_NullZERO, so only the first
            ' matching row of h_ex is used.
            If File.Exists(h_ex) Then hit = fn_ReadCsvRows(h_ex).FirstOrDefault(Function(f) f(0) = CStr(cfn_NullZERO(id)))
            If hit Is Nothing Then Return "近似ケース（" & id & "）がありません"
            SampleID = hit(0)
            SampleTG = If(hit.Length > 1, hit(1), "")

            Dim s As New Series(SAMPLE_SERIES) With {.ChartType = SeriesChartType.Line, .Color = Color.ForestGreen, .BorderWidth = 2,
                                                    .MarkerStyle = MarkerStyle.Square, .MarkerSize = 6}
            If File.Exists(i_ex) Then
                ' The r.Length > 2 check skips short rows before fields 1 and 2 are read. All rows
                ' whose ID matches are drawn, in file order.
                For Each f As String() In fn_ReadCsvRows(i_ex).Where(Function(r) r.Length > 2 AndAlso r(0) = SampleID)
                    s.Points.AddXY(cfn_NullZERO(f(1)), cfn_NullZERO(f(2)))
                    widenY(cfn_NullZERO(f(2)))
                Next
            End If
            chart.Series.Add(s)
            Return ""
        End Function

        Private Sub addPoints(ByVal s As Series, ByVal rows As List(Of String()), ByVal col As Integer)
            For Each f As String() In rows
                ' Field 1 holds days, converted to years. Example: 730.5 days plots at age 2.0.
                s.Points.AddXY(cfn_NullZERO(f(1)) / 365.25, cfn_NullZERO(f(col)))
                widenY(cfn_NullZERO(f(col)))
            Next
        End Sub

        ' 誕生日から数えた各年齢（満年齢）の最後の測定どうしの身長差を、1 年あたりに直して描く
        Private Sub addYearlyRates(ByVal s As Series, ByVal rows As List(Of String()))
            ' 年, 月, 日 and slashes are removed, and the digits are re-formatted. Example:
            ' "2015年04月01日" becomes 20150401, then "2015/04/01". Month and day must be two digits
            ' for this to work.
            Dim bd As Date = CDate(cfn_NullZERO(Replace(Replace(Replace(Replace(birthday, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00"))
            Dim lastOfYear As New SortedDictionary(Of Integer, String())
            For Each f As String() In rows
                Dim d As Date = CDate(fn_DateEdit(f(0)))
                ' DateDiff counts calendar-year boundaries, so one year is subtracted when the
                ' birthday has not yet come. Example: birth 2015/04/01 and date 2016/03/31 give 1,
                ' then 0.
                Dim age As Integer = DateDiff(DateInterval.Year, bd, d)
                If bd.AddYears(age) > d Then age -= 1
                ' A later row for the same age overwrites an earlier one, so each age keeps its
                ' last row in file order.
                lastOfYear(age) = f
            Next
            Dim prev As String() = Nothing
            ' SortedDictionary returns ages in ascending order, so each rate compares consecutive
            ' ages present in the data.
            For Each f As String() In lastOfYear.Values
                If prev IsNot Nothing Then
                    Dim days As Double = cfn_NullZERO(f(1)) - cfn_NullZERO(prev(1))
                    ' The days > 0 check avoids division by zero, and skips pairs whose day counts
                    ' are equal or go backwards.
                    If days > 0 Then
                        ' Example: heights 100 and 106 over 365.25 days give 6.0 cm per year. Over
                        ' 182.625 days they give 12.0.
                        Dim rate As Double = (cfn_NullZERO(f(2)) - cfn_NullZERO(prev(2))) / days * 365.25
                        s.Points.AddXY(cfn_NullZERO(f(1)) / 365.25, Math.Round(rate, 2))
                        widenY(rate)
                    End If
                End If
                prev = f
            Next
        End Sub

        ' 値が縦軸に入るよう、目盛り単位で最小・最大を広げる
        Private Sub widenY(ByVal v As Double)
            With chart.ChartAreas(0).AxisY
                ' An interval of 0 or less, which means automatic, falls back to a step of 1.
                Dim iv As Double = If(.Interval > 0, .Interval, 1)
                ' Example: interval 10 and value 87 set the minimum to 80 and the maximum to 90. A
                ' later value inside the range leaves both limits unchanged.
                If Double.IsNaN(.Minimum) OrElse v < .Minimum Then .Minimum = Math.Floor(v / iv) * iv
                If Double.IsNaN(.Maximum) OrElse v > .Maximum Then .Maximum = Math.Ceiling(v / iv) * iv
            End With
        End Sub

    End Class

    ''' <summary>CSV の行（空行を除く）をフィールドの配列で返す。</summary>
    Friend Function fn_ReadCsvRows(ByVal path As String) As List(Of String())
        ' Lines are split on every comma before quotes are trimmed, so a quoted field that
        ' contains a comma becomes several fields. The file is read as code page 932.
        Return File.ReadAllLines(path, Encoding.GetEncoding(932)).Where(Function(l) l.Trim() <> "") _
            .Select(Function(l) l.Split(","c).Select(Function(x) x.Trim().Trim(""""c)).ToArray()).ToList()
    End Function
End Module
