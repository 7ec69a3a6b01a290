Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The four chart buttons of the main screen (VALRIRO050 with FAHSM2/FAHSM4) and the near case.</summary>
Public Class ChartTests

    ''' <summary>
    ''' Opens the main screen as login does; with no child yet it asks for one (VALRIRO030), then each
    ''' row (date, height, weight, body fat) is entered and registered with 登録.
    ''' </summary>
    Friend Shared Function MainWithChild(app As AppFixture, sex As String, ParamArray rows As String()()) As VALRIRO020
        ' The dialog action is queued before the main screen is created, because showing it with
        ' no child opens VALRIRO030 at once. The action fills the name, birth date, sex and two
        ' height fields, then registers.
        app.Dialogs.Enqueue(Sub(f)
                                Dim c = DirectCast(f, VALRIRO030)
                                c.txtF030001.Text = "花子"
                                c.mtxF030002.Text = "20150401"
                                c.cmbF030003.SelectedItem = sex
                                c.txtF030012.Text = "175"
                                c.txtF030014.Text = "160"
                                c.btnF030091.PerformClick()
                            End Sub)
        gfrmF020 = New VALRIRO020
        gfrmF020.Show()
        For Each r In rows
            gfrmF020.mtxF020001.Text = r(0)
            gfrmF020.txtF020002.Text = r(1)
            gfrmF020.txtF020003.Text = r(2)
            gfrmF020.txtF020009.Text = r(3)
            sb_F020_NenSei(gfrmF020, CDbl(r(1)), CDbl(r(2)), gfrmF020.mtxF020001.Text, 2)
            gfrmF020.btnF020091.PerformClick()
        Next
        Return gfrmF020
    End Function

    ''' <summary>
    ''' Each row is a date in yyyyMMdd form for the masked box, then height, weight and body fat.
    ''' The first two rows are half a year apart; the others are a year apart.
    ''' </summary>
    Friend Shared ReadOnly Rows As String()() = {
        New String() {"20210401", "109.0", "18.0", "20"}, New String() {"20211001", "112.0", "19.5", "19"},
        New String() {"20220401", "115.2", "21.0", "18"}, New String() {"20230401", "121.0", "24.0", "17"},
        New String() {"20240401", "126.5", "26.5", "17"}}

    Private Shared Function Csv(path As String) As List(Of String())
        ' Reads with code page 932 (Shift-JIS) and drops blank lines. It splits on every comma
        ' with no handling of quotes, so quoted fields come back with their quote marks.
        Return File.ReadAllLines(path, Encoding.GetEncoding(932)).Where(Function(l) l <> "").Select(Function(l) l.Split(","c)).ToList()
    End Function

    Private Shared Function Pts(chart As Chart, name As String) As List(Of Double())
        ' Single throws when the series is missing or appears twice. X and Y are rounded to 4
        ' places so they can be compared with values computed in the test.
        Return chart.Series.Single(Function(s) s.Name = name).Points.Select(Function(p) New Double() {Math.Round(p.XValue, 4), Math.Round(p.YValues(0), 4)}).ToList()
    End Function

    Private Shared Function Expected(rows As IEnumerable(Of String()), col As Integer) As List(Of Double())
        ' Field 1 of an i_ row is read as days and divided by 365.25 to give age in years; for
        ' example, 1461 days gives 4.0. Field col gives the Y value.
        Return rows.Select(Function(f) New Double() {Math.Round(CDbl(f(1)) / 365.25, 4), Math.Round(CDbl(f(col)), 4)}).ToList()
    End Function

    ' The curves of a standard table: mean and mean ± k SD, one point a row from Age_start.
    Private Shared Sub AssertCurves(chart As Chart, table As String, ageStart As Double)
        Dim t = Csv(table)
        ' The mean is field 3 and the SD is field 4. Row i is placed at ageStart + i/12, so the
        ' table has one row per month; row 24 with a start of 0 lands at 2.0. For +2SD and -1SD
        ' only the first point is checked, as mean + 2·SD and mean − SD.
        Assert.Equal(t.Select(Function(f, i) New Double() {Math.Round(ageStart + i / 12, 4), CDbl(f(3))}).ToList(), Pts(chart, "平均"))
        Assert.Equal(Math.Round(CDbl(t(0)(3)) + 2 * CDbl(t(0)(4)), 4), Pts(chart, "+2SD")(0)(1))
        Assert.Equal(Math.Round(CDbl(t(0)(3)) - CDbl(t(0)(4)), 4), Pts(chart, "-1SD")(0)(1))
    End Sub

    <Fact>
    Public Sub Height_chart_shows_curves_heights_predicted_height_and_near_case()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "女", Rows)
            m.btnF020081.PerformClick()
            Dim c = gfrmF051.chtF050011
            AssertCurves(c, app.Data("m_height.csv"), 0)
            Dim i = Csv(app.Data("i_" & m.lblKEYDT.Text & ".csv"))
            Assert.Equal(5, i.Count)
            ' Field 2 of each measurement row is the height drawn as the child's own series.
            Assert.Equal(Expected(i, 2), Pts(c, "本人"))
            ' The same value is expected in the next test with no measurements at all, so it does
            ' not depend on the rows entered.
            Assert.Equal(161.0, Pts(c, "予測身長")(0)(1))
            ' lblKINID must hold a chosen near case other than "0". Its rows in i_ex_height.csv,
            ' fields 1 and 2, must be exactly the drawn "近似ケース" points.
            Dim id = m.lblKINID.Text
            Assert.NotEqual("0", id)
            Assert.Equal(Csv(app.Data("i_ex_height.csv")).Where(Function(f) f(0) = id).Select(Function(f) New Double() {CDbl(f(1)), CDbl(f(2))}).ToList(), Pts(c, "近似ケース"))
            gfrmF051.btnF020099.PerformClick()
            Assert.True(gfrmF051.IsDisposed)
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Height_chart_without_measurements_still_shows_the_predicted_height()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "女")
            m.btnF020081.PerformClick()
            Assert.Equal(161.0, Pts(gfrmF051.chtF050011, "予測身長")(0)(1))
            gfrmF051.Close()
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Growth_chart_shows_rates_between_measurements_or_per_year_of_age()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "女", Rows)
            m.btnF020082.PerformClick()
            Dim c = gfrmF052.chtF050011
            ' The speed table starts at 1.0 years, not at 0.
            AssertCurves(c, app.Data("m_speed.csv"), 1.0)
            Dim i = Csv(app.Data("i_" & m.lblKEYDT.Text & ".csv"))
            ' The first measurement has no earlier one to compare with, so it has no rate. Field 4
            ' holds the rate from the previous measurement.
            Assert.Equal(Expected(i.Skip(1), 4), Pts(c, "本人"))
            ' Debug mode: an arrow key flips to one rate per year of age (last measurement of each year).
            gbDEBUG = True
            Try
                ' ProcessDialogKey is non-public, so it is called by reflection with Keys.Down to
                ' act as an arrow key. gbDEBUG is reset in Finally so that later tests do not run
                ' in debug mode.
                GetType(VALRIRO050).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(gfrmF052, {Keys.Down})
            Finally
                gbDEBUG = False
            End Try
            ' The rate is the height difference over the day difference, times 365.25, in cm per
            ' year, rounded to 2 places. Between the second and third rows, 3.2 cm over 182 days
            ' gives 3.2/182*365.25 ≈ 6.42. The first two rows fall in the same year of age, so
            ' only the later one starts a step.
            Dim rate = Function(a As Integer, b As Integer) Math.Round((CDbl(i(b)(2)) - CDbl(i(a)(2))) / (CDbl(i(b)(1)) - CDbl(i(a)(1))) * 365.25, 2)
            Assert.Equal({rate(1, 2), rate(2, 3), rate(3, 4)}, Pts(c, "本人").Select(Function(p) p(1)).ToArray())
            gfrmF052.Close()
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Weight_chart_shows_weights_and_the_lean_body_mass_change()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "女", Rows)
            m.btnF020083.PerformClick()
            AssertCurves(gfrmF053.chtF050011, app.Data("m_weight.csv"), 0)
            Dim i = Csv(app.Data("i_" & m.lblKEYDT.Text & ".csv"))
            Assert.Equal(Expected(i, 3), Pts(gfrmF053.chtF050011, "本人"))
            ' d_ rows whose first field is "2" are the points of the second chart's "測定" series;
            ' at least one must exist.
            Dim d = Csv(app.Data("d_" & m.lblKEYDT.Text & ".csv")).Where(Function(f) f(0) = "2").ToList()
            Assert.NotEmpty(d)
            Assert.Equal(d.Select(Function(f) New Double() {CDbl(f(1)), CDbl(f(2))}).ToList(), Pts(gfrmF053.chtF050012, "測定"))
            Assert.True(gfrmF053.chtF050012.Visible)
            gfrmF053.Close()
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BMI_chart_of_a_boy_uses_the_boys_table_and_falls_back_to_the_shared_one()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "男", Rows)
            m.btnF020084.PerformClick()
            ' A boy's chart uses m_mBMI.csv. Deleting that file makes the next click fall back to
            ' m_BMI.csv. Field 10 of each i_ row is the BMI drawn for the child.
            AssertCurves(gfrmF054.chtF050011, app.Data("m_mBMI.csv"), 0)
            Dim i = Csv(app.Data("i_" & m.lblKEYDT.Text & ".csv"))
            Assert.Equal(Expected(i, 10), Pts(gfrmF054.chtF050011, "本人"))
            gfrmF054.Close()
            File.Delete(app.Data("m_mBMI.csv"))
            m.btnF020084.PerformClick()
            AssertCurves(gfrmF054.chtF050011, app.Data("m_BMI.csv"), 0)
            gfrmF054.Close()
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Near_case_is_drawn_by_id_and_an_unknown_id_gives_a_message()
        Using app As New AppFixture
            Using c As New Chart
                c.ChartAreas.Add(New ChartArea)
                ' The controller is used on a bare Chart with a single chart area, outside any
                ' form.
                Dim fcc As New FAHSM2.SChartContoller(c)
                fcc.setType("身長")
                Dim h = Csv(app.Data("h_ex_height.csv"))(2)
                ' An empty return means success. The third row of h_ex_height.csv supplies the id
                ' (field 0) and the TG (field 1) the controller must keep.
                Assert.Equal("", fcc.drawSampleFromID(app.Data("h_ex_height.csv"), app.Data("i_ex_height.csv"), h(0)))
                Assert.Equal({h(0), h(1)}, {fcc.SampleID, fcc.SampleTG})
                Dim expect = Csv(app.Data("i_ex_height.csv")).Where(Function(f) f(0) = h(0)).Select(Function(f) New Double() {CDbl(f(1)), CDbl(f(2))}).ToList()
                Assert.Equal(expect, Pts(c, "近似ケース"))
                ' An unknown id returns a non-empty message and leaves no "近似ケース" series on the
                ' chart.
                Assert.NotEqual("", fcc.drawSampleFromID(app.Data("h_ex_height.csv"), app.Data("i_ex_height.csv"), "999"))
                Assert.False(c.Series.Any(Function(s) s.Name = "近似ケース"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Near_case_choice_narrows_ties_by_the_next_priority()
        Using app As New AppFixture
            Dim m = MainWithChild(app, "女", Rows)
            Dim h = Csv(app.Data("h_" & m.lblKEYDT.Text & ".csv"))(0)
            ' Fields 9, 28 and 29 of the child's h_ row are the bases. Each written row adds
            ' offsets to them, so every distance is known exactly: FCT 0.5/0.5/2/1, VAR 1/3/4/2,
            ' SPD 0.5/0.2/0/0.
            Dim f9 = CDec(h(9)), v = CDec(h(28)), s = CDec(h(29))
            ' ID,TG,-,-,FCT_H,-,VAR_AVR,-,SPD: 1 and 2 tie on FCT (0.5), 3 and 4 tie on SPD (0), 4 is nearer on VAR.
            File.WriteAllLines(app.Data("h_ex_height.csv"), {
                $"1,0,0,0,{f9 + 0.5D},0,{v + 1D},0,{s + 0.5D}",
                $"2,0,0,0,{f9 - 0.5D},0,{v + 3D},0,{s + 0.2D}",
                $"3,0,0,0,{f9 + 2D},0,{v + 4D},0,{s}",
                $"4,0,0,0,{f9 + 1D},0,{v + 2D},0,{s}"})
            Dim s10k = "", s5k = ""
            ' The speed step (count 1) keeps both rows at distance 0; the tie is narrowed by VAR to 4.
            Assert.Equal(4, fn_GET_NearCase(m, s10k, s5k))
            ' s10k orders the rows by FCT distance: 0.5, 0.5, 1, 2 gives 1,2,4,3, and the tied
            ' rows 1 and 2 keep their file order.
            Assert.Equal("1,2,4,3", s10k)
            ' s5k orders the rows by VAR distance: 1, 3, 4, 2 gives 1,4,2,3.
            Assert.Equal("1,4,2,3", s5k)
            m.Close()
        End Using
    End Sub
End Class
