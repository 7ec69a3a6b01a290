Imports System.Text

''' <summary>The main screen VALRIRO020 with VALRIRO030 / VALRIRO040, its scores, alerts and splashes.</summary>
Public Class MainScreenTests

    ''' <summary>
    ''' The app reads and writes its h_ files as Shift-JIS, so every test that writes or compares
    ''' one uses this encoding; the i_ and d_ files are read with the default encoding.
    ''' </summary>
    Private Shared ReadOnly SJIS As Encoding = Encoding.GetEncoding("shift_jis")
    ' A girl born 2015/04/15, father 172 cm, mother 158.5 cm, as fn_F030_DATA writes her.
    Private Const Hana As String = "2026/01/05 10:00:00,""山田はな"",2015/04/15,""女"",,1980/01/01,172,1982/03/03,158.5,158.75,166.75,150.75,,""女"",0,0,,""女"",0,0,,""女"",0,0,,""女"",0,0,0,0"

    ''' <summary>
    ''' Writes one child under the key 20260105100000 before the form is created. Unlike the
    ''' first-use test, which starts with no h_ file and gets the VALRIRO030 dialog, the form opens
    ''' on this child. The form is kept in the shared gfrmF020 as well as returned, and callers
    ''' dispose it through Using.
    ''' </summary>
    Private Shared Function Open(app As AppFixture) As VALRIRO020
        File.WriteAllText(app.Data("h_20260105100000.csv"), Hana & vbCrLf, SJIS)
        gfrmF020 = New VALRIRO020
        gfrmF020.Show()
        Return gfrmF020
    End Function

    ''' <summary>
    ''' Enters one measurement the way a user would and presses save. Fat defaults to empty, which
    ''' the save accepts; a refused value only adds a message and saves nothing.
    ''' </summary>
    Private Shared Sub Measure(f As VALRIRO020, day As String, height As String, weight As String, Optional fat As String = "")
        f.mtxF020001.Text = day
        f.txtF020002.Text = height
        f.txtF020003.Text = weight
        f.txtF020009.Text = fat
        f.btnF020091.PerformClick()
    End Sub

    ''' <summary>
    ''' The i_ file shares the h_ file's timestamp key and holds one comma-separated row per
    ''' measurement, oldest first, with the date in column 0 and the weight in column 3.
    ''' </summary>
    Private Shared Function ILines(app As AppFixture) As String()
        Return File.ReadAllLines(app.Data("i_20260105100000.csv"))
    End Function

    ' Four measurements 90+ days apart with a rising growth rate, fat 20 % at age 10.
    Private Shared Sub Spurt(f As VALRIRO020, lastHeight As String, lastFat As String)
        ' The dates are 90, 92 and 92 days apart. The heights gain 1.0, then 1.5, then the last
        ' height minus 142.5, so 144.5 keeps the rate rising and 143.0 does not. Because the dates
        ' are fixed, calling Spurt again replaces these four rows instead of adding more.
        Measure(f, "20251215", "140.0", "36.0", "20")
        Measure(f, "20260315", "141.0", "36.5")
        Measure(f, "20260615", "142.5", "37.0")
        Measure(f, "20260915", lastHeight, "38.0", lastFat)
    End Sub

    <Fact>
    Public Sub First_use_registers_a_child_through_VALRIRO030_and_shows_it()
        Using app As New AppFixture
            ' The queued handler runs on the next dialog the app opens and fills it in as a user
            ' would.
            app.Dialogs.Enqueue(Sub(frm)
                                    Dim r = CType(frm, VALRIRO030)
                                    Assert.Equal("測定対象者の新規登録", r.lblF030TIT.Text)
                                    r.txtF030001.Text = "山田はな"
                                    r.mtxF030002.Text = "20150415"
                                    r.mtxF030004.Text = "202609"
                                    r.txtF030012.Text = "172"
                                    r.txtF030014.Text = "158.5"
                                    r.mtxF030031.Text = "20120601"
                                    r.cmdF030032.SelectedItem = "男"
                                    r.txtF030033.Text = "140.2"
                                    r.txtF030034.Text = "35"
                                    r.btnF030091.PerformClick()
                                End Sub)
            ' No h_ file exists yet, so showing the main screen opens VALRIRO030, and the queued
            ' handler registers the child.
            gfrmF020 = New VALRIRO020
            Using f = gfrmF020
                f.Show()
                ' Registration writes exactly one h_ file. The masked 202609 comes back as
                ' 2026年09月頃, heights gain one decimal, and 158.8 is the predicted adult height
                ' 158.75 rounded for display.
                Assert.Single(Directory.GetFiles(app.DataFolder, "h_2*.csv"))
                Assert.Equal({"山田はな　様", "2015/04/15", "女", "2026年09月頃", "172.0", "158.5", "2012/06/01", "男", "140.2", "35.0", "158.8"},
                             {f.lblF020000.Text, f.lblF020D02.Text, f.lblF020D03.Text, f.lblF020D04.Text, f.lblF020D12.Text, f.lblF020D14.Text,
                              f.lblF020D31.Text, f.lblF020D32.Text, f.lblF020D33.Text, f.lblF020D34.Text, f.lblF020071.Text})
            End Using
            ' The whole registration path must raise no message box.
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Registration_checks_give_their_messages_and_save_nothing()
        Using app As New AppFixture
            Using r As New VALRIRO030
                r.Show()
                r.btnF030091.PerformClick() ' under Mono the first click after Show only moves the focus
                r.txtF030001.Text = "山田はな"
                r.mtxF030002.Text = "20150415"
                r.txtF030012.Text = "50"
                r.btnF030091.PerformClick()
                r.txtF030012.Text = "172"
                r.mtxF030031.Text = "20120601"
                r.txtF030033.Text = "140.2"
                r.txtF030034.Text = "300"
                r.btnF030091.PerformClick()
                r.txtF030001.Text = ""
                r.btnF030091.PerformClick()
            End Using
            ' Only the last three messages are compared, because the first click may or may not
            ' add one depending on the platform. Each later click reports the field left invalid:
            ' first the father's height 50, then sibling 1's weight 300, then the emptied name.
            Assert.Equal({"父親の身長が不正です", "兄弟姉妹(1)の体重が不正です", "氏名を入力してください"}, app.Messages.Skip(app.Messages.Count - 3))
            ' None of the refused saves may leave an h_ file behind.
            Assert.Empty(Directory.GetFiles(app.DataFolder, "h_2*.csv"))
        End Using
    End Sub

    <Fact>
    Public Sub Measurements_are_saved_newest_first_and_the_same_date_replaces_its_row()
        Using app As New AppFixture
            Using f = Open(app)
                Measure(f, "20250415", "146.4", "39.2", "20")
                Measure(f, "20240415", "140.4", "35.0")
                ' The grid shows the newest date first even though it was entered first, while the
                ' i_ file keeps its rows oldest first.
                Assert.Equal("2025/04/15", f.grdF020020.Rows(0).Cells(0).Value)
                Assert.Equal({"2024/04/15", "2025/04/15"}, ILines(app).Select(Function(l) l.Split(","c)(0)))
                ' Saving an existing date replaces that row: the grid stays at two rows, and the
                ' stored weight becomes 36, written without the trailing .0.
                Measure(f, "20240415", "140.4", "36.0")
                Assert.Equal(2, f.grdF020020.RowCount)
                Assert.Equal("36", ILines(app)(0).Split(","c)(3))
                ' A save also produces the d_ file under the same key.
                Assert.True(File.Exists(app.Data("d_20260105100000.csv")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Measurement_checks_refuse_out_of_range_values_and_save_nothing()
        Using app As New AppFixture
            Using f = Open(app)
                ' All five saves are refused, for height 0.9 and 300.1, weight 250.1, and fat
                ' 100.1 and 0.5. No row reaches the grid and no i_ file is created.
                Measure(f, "20250415", "0.9", "39.2")
                Measure(f, "20250415", "300.1", "39.2")
                Measure(f, "20250415", "146.4", "250.1")
                Measure(f, "20250415", "146.4", "39.2", "100.1")
                Measure(f, "20250415", "146.4", "39.2", "0.5")
                Assert.Equal(0, f.grdF020020.RowCount)
            End Using
            Assert.Equal({"身長が不正です", "身長が不正です", "体重が不正です", "体脂肪が不正です", "体脂肪が不正です"}, app.Messages)
            Assert.False(File.Exists(app.Data("i_20260105100000.csv")))
        End Using
    End Sub

    <Fact>
    Public Sub Scores_follow_each_save()
        Using app As New AppFixture
            Using f = Open(app)
                ' The expected figures fit as follows. The growth rate is 6 cm over the 365 days
                ' from 2024/04/15: 6 × 365.25 / 365 ≈ 6.004, shown as 6.00. Height SDS is (146.4 −
                ' 140.00) / 6.40 = 1.00, with deviation 50 + 10 × 1 = 60.0. Weight SDS is (39.2 −
                ' 33.50) / 5.69 ≈ 1.002, shown as 1.00 and 60.0.
                Measure(f, "20240415", "140.4", "35.0")
                Measure(f, "20250415", "146.4", "39.2")
                ' Month 120 of the girls' tables: height 140.00 / SD 6.40, weight 33.50 / SD 5.69.
                Assert.Equal({"158.8", "6.00", "1.00", "60.0", "1.00", "60.0"},
                             {f.lblF020071.Text, f.lblF020072.Text, f.lblF020073.Text, f.lblF020074.Text, f.lblF020075.Text, f.lblF020076.Text})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Selecting_a_row_fills_the_inputs_and_delete_asks_before_removing_it()
        Using app As New AppFixture
            Using f = Open(app)
                Measure(f, "20240415", "140.4", "35.0", "18.5")
                Measure(f, "20250415", "146.4", "39.2")
                f.mtxF020001.Text = "20240415"
                ' With the date typed in, the highlight routine finds the matching row, copies its
                ' height, weight and fat back into the inputs, and enables delete.
                sb_F020_GridHightLight(f)
                Assert.Equal({"140.4", "35.0", "18.5"}, {f.txtF020002.Text, f.txtF020003.Text, f.txtF020009.Text})
                Assert.True(f.btnF020092.Enabled)
                ' Row 0 is the newest measurement, so showing it puts 20250415 back in the date
                ' field and makes it the row that delete acts on.
                sb_F020_LineDisp(f, 0)
                Assert.Equal("20250415", f.mtxF020001.Text)
                ' Delete asks first. The queued No leaves both i_ rows, the queued Yes removes the
                ' 2025 row, and the confirmation names that row's date, height and weight.
                app.Answers.Enqueue(DialogResult.No)
                f.btnF020092.PerformClick()
                Assert.Equal(2, ILines(app).Length)
                app.Answers.Enqueue(DialogResult.Yes)
                f.btnF020092.PerformClick()
                Assert.Equal("2025/04/15(146.4cm/39.2kg)を削除します" & vbCrLf & "よろしいですか？", app.Messages(0))
                Assert.Equal(1, f.grdF020020.RowCount)
                Assert.Equal("2024/04/15", ILines(app).Single().Split(","c)(0))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Basic_info_edit_rewrites_the_same_h_file_and_cancel_changes_nothing()
        Using app As New AppFixture
            Using f = Open(app)
                app.Dialogs.Enqueue(Sub(frm)
                                        Dim r = CType(frm, VALRIRO030)
                                        Assert.Equal({"測定対象者の【修正】", "山田はな", "20150415", "158.5"}, {r.lblF030TIT.Text, r.txtF030001.Text, r.mtxF030002.Text, r.txtF030014.Text})
                                        ' The quoted name tests CSV quoting: each quote is doubled
                                        ' in the saved h_ file. The mother's 160 raises the
                                        ' predicted height to (172 + 160 − 13) / 2 = 159.5, the
                                        ' same arithmetic that gives 158.75 for Hana.
                                        r.txtF030001.Text = "山田""はな"""
                                        r.txtF030014.Text = "160"
                                        r.btnF030091.PerformClick()
                                    End Sub)
                f.btnF020097.PerformClick()
                Assert.Equal({"160.0", "159.5"}, {f.lblF020D14.Text, f.lblF020071.Text})
                Dim saved = File.ReadAllText(app.Data("h_20260105100000.csv"), SJIS)
                Assert.StartsWith("2026/01/05 10:00:00,""山田""""はな"""""",2015/04/15", saved)
                ' Redisplaying from disk shows the doubled quotes read back as the plain name.
                sb_F020_Disp(f, True)
                Assert.Equal("山田""はな""", f.lblF020D01.Text)
                ' Cancelling the dialog must leave the h_ file's text unchanged and must not
                ' create a second h_ file.
                app.Dialogs.Enqueue(Sub(frm) CType(frm, VALRIRO030).btnF030099.PerformClick())
                f.btnF020097.PerformClick()
                Assert.Equal(saved, File.ReadAllText(app.Data("h_20260105100000.csv"), SJIS))
                Assert.Single(Directory.GetFiles(app.DataFolder, "h_2*.csv"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Person_search_lists_every_child_and_shows_the_chosen_one()
        Using app As New AppFixture
            ' Adds a second child, a boy, under a later key. The search lists the earlier key
            ' first, and picking row 1 loads the later file, as lblKEYDT shows.
            File.WriteAllText(app.Data("h_20260106100000.csv"), Hana.Replace("山田はな", "鈴木一郎").Replace("""女""", """男""") & vbCrLf, SJIS)
            Using f = Open(app)
                Dim names As New List(Of String)
                app.Dialogs.Enqueue(Sub(frm)
                                        Dim s = CType(frm, VALRIRO040)
                                        names.AddRange(s.grdF040000.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                                        s.grdF040000.CurrentCell = s.grdF040000(0, 1)
                                        s.btnF040091.PerformClick()
                                    End Sub)
                f.btnF020096.PerformClick()
                Assert.Equal({"山田はな", "鈴木一郎"}, names)
                Assert.Equal({"鈴木一郎　様", "男", "20260106100000"}, {f.lblF020000.Text, f.lblF020D03.Text, f.lblKEYDT.Text})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Alerts_show_their_pictures_and_sc03_carries_the_message()
        Using app As New AppFixture
            Using f = Open(app)
                ' A single measurement raises none of the three alert pictures.
                Measure(f, "20250415", "140.0", "36.0")
                Assert.False(f.PictureBox1.Visible Or f.PictureBox2.Visible Or f.PictureBox3.Visible)
                ' A rising rate, fat 30 after 20, and then a weight of 35.5 after 38.0 trip all
                ' three alerts at once; Each_alert_fires_on_its_own_data_only checks each of these
                ' one by one.
                Spurt(f, "144.5", "30")
                Measure(f, "20261001", "144.8", "35.5")
                Assert.True(f.PictureBox1.Visible And f.PictureBox2.Visible And f.PictureBox3.Visible)
                Dim sc03 = CType(f.PictureBox3.Image, Bitmap)
                ' The pixel at (40, 22) differs from the corner pixel, so something was drawn over
                ' the sc03 background.
                Assert.NotEqual(sc03.GetPixel(0, 0), sc03.GetPixel(40, 22))
                Assert.NotNull(f.PictureBox1.Image)
                Assert.NotNull(f.PictureBox2.Image)
                ' Without sc03.png the other two alerts still show and the save goes on.
                Dim art = Path.Combine(Environment.CurrentDirectory, "sc03.png")
                ' The Finally puts sc03.png back, so later tests that raise this alert still find
                ' it.
                File.Move(art, art & ".away")
                Try
                    Measure(f, "20261002", "144.8", "35.5")
                    Assert.True(f.PictureBox1.Visible And f.PictureBox2.Visible)
                Finally
                    File.Move(art & ".away", art)
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Login_splash_shows_until_ticked_off_and_closing_the_main_screen_shows_splash99()
        Using app As New AppFixture
            ' The login form reads its users from SYSINI.csv: a header line, then quoted fields.
            File.WriteAllLines(app.Data("SYSINI.csv"), {"UserID,Pass,Name", """user1"",""pass1"",""山田花子"""}, SJIS)
            Using l As New VALRIRO010
                l.Show()
                Assert.True(l.pnlSPLASH.Visible)
                Assert.NotNull(l.pnlSPLASH_IMG.BackgroundImage)
                ' Ticking the box before closing the splash writes unsplash01.csv, and the next
                ' login form finds that file and skips the splash.
                l.chbF010SPLASH.Checked = True
                l.btnF020097.PerformClick()
                Assert.False(l.pnlSPLASH.Visible)
            End Using
            Assert.True(File.Exists(app.Data("unsplash01.csv")))
            Using l As New VALRIRO010
                l.Show()
                Assert.False(l.pnlSPLASH.Visible)
            End Using
            Dim shown As Boolean
            Dim f = Open(app)
            ' The state is captured inside FormClosed, while the form still exists. At that point
            ' the closing splash must be visible with an image and the form almost transparent.
            AddHandler f.FormClosed, Sub() shown = f.pnlSPLASH.Visible AndAlso f.pnlSPLASH.BackgroundImage IsNot Nothing AndAlso f.Opacity < 0.1
            f.Close()
            Assert.True(shown)
        End Using
    End Sub

    <Fact>
    Public Sub Debug_mode_shows_the_key_and_three_decimal_values()
        Using app As New AppFixture
            ' gbDEBUG is shared global state, so the Finally resets it; otherwise later tests
            ' would run with the debug panels shown.
            gbDEBUG = True
            Try
                Using f = Open(app)
                    Measure(f, "20250415", "146.4", "39.2")
                    ' Recomputing for the saved 2025/04/15 row fills the debug labels with three
                    ' decimals. These are the unrounded forms of the 60.0 and 1.00 shown normally:
                    ' 60.018 and 1.002 are the weight figures.
                    sb_F020_NenSei(f, 146.4, 39.2, "20250415", 2)
                    Assert.True(f.pnlDBG01.Visible And f.pnlDBG02.Visible)
                    Assert.Equal({"60.000", "1.000", "60.018", "1.002"}, {f.lblF020005_D.Text, f.lblF020006_D.Text, f.lblF020007_D.Text, f.lblF020008_D.Text})
                End Using
            Finally
                gbDEBUG = False
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Age_and_month_count()
        ' Age counts completed years. One day short of the tenth birthday gives 9, and a child
        ' born 2016/02/29 is still 0 on 2017/02/28.
        Assert.Equal(9, fn_AGE("2015/04/15", "2025/04/14"))
        Assert.Equal(10, fn_AGE("2015/04/15", "2025/04/15"))
        Assert.Equal(0, fn_AGE("2016/02/29", "2017/02/28"))
        Using app As New AppFixture
            Using f = Open(app)
                ' On 2025/06/10 the girl is 10 years and 1 month old, because May 15 has passed
                ' and June 15 has not; that makes 121 months in all.
                Measure(f, "20250610", "146.4", "39.2")
                Assert.Equal({"10", "1", "121"}, {f.lblF020000_YY.Text, f.lblF020000_MM.Text, f.lblF020000_NB.Text})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Predicted_adult_height_from_the_parents()
        ' The expected figures fit (father + mother + 13) / 2 with ±9 for boys, giving 170.5, and
        ' (father + mother − 13) / 2 with ±8 for girls, giving 158.75. A zero parent height gives
        ' 0.
        Assert.Equal({170.5, 179.5, 161.5}, {fn_YosoSin("男", 170, 158, ""), fn_YosoSin("男", 170, 158, "MAX"), fn_YosoSin("男", 170, 158, "MIN")})
        Assert.Equal({158.75, 166.75, 150.75}, {fn_YosoSin("女", 172, 158.5, ""), fn_YosoSin("女", 172, 158.5, "MAX"), fn_YosoSin("女", 172, 158.5, "MIN")})
        Assert.Equal(0.0, fn_YosoSin("女", 172, 0, ""))
    End Sub

    <Fact>
    Public Sub Growth_rate_is_taken_against_the_last_earlier_measurement()
        ' A gain of 6 cm over the 366 days of 2020 gives 6 × 365.25 / 366 ≈ 5.988, rounded to the
        ' 3 decimals passed in.
        Assert.Equal(5.988, fn_F020_NenSei(126, 120, "2021/01/01", "2020/01/01", 3))
        Using app As New AppFixture
            Using f = Open(app)
                Measure(f, "20240415", "140.4", "35.0")
                Measure(f, "20250415", "146.4", "39.2")
                sb_F020_NenSei(f, 146.4, 39.2, "20250415", 2)
                Assert.Equal("6.00", f.lblF020004.Text)
                ' The earliest row has no earlier measurement to compare against, so its rate
                ' shows 0.00.
                sb_F020_NenSei(f, 140.4, 35.0, "20240415", 2)
                Assert.Equal("0.00", f.lblF020004.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SDS_and_deviation_come_from_the_table_of_the_childs_sex()
        Using app As New AppFixture
            ' Loads the height and weight reference tables that the score functions below look
            ' values up in.
            sb_arrCsvData_m_height()
            sb_arrCsvData_m_weight()
            ' 27.81 equals 33.50 − 5.69, exactly one SD below the month-120 weight mean, so it
            ' gives SDS −1 and deviation 40. The date 2025/04/15 is the tenth birthday, which is
            ' month 120.
            Assert.Equal({1.0, 60.0, -1.0, 40.0}, {fn_F020_SinSDS(146.4, "2025/04/15", "2015/04/15", 2), fn_F020_SinHen(146.4, "2025/04/15", "2015/04/15", 1),
                                                   fn_F020_TaiSDS(27.81, "2025/04/15", "2015/04/15", 2), fn_F020_TaiHen(27.81, "2025/04/15", "2015/04/15", 1)})
            ' Half way from month 120 (140.00 / 6.40) to month 121 (140.54 / 6.43).
            Assert.Equal(0.0, fn_F020_SinSDS(140.27, "2025/04/30", "2015/04/15", 2))
            ' After the mheight table is loaded, 139.0 scores 0 for the same girl and date, so the
            ' height SDS follows the table loaded last.
            sb_arrCsvData_m_mheight()
            Assert.Equal(0.0, fn_F020_SinSDS(139.0, "2025/04/15", "2015/04/15", 2))
        End Using
    End Sub

    <Fact>
    Public Sub Each_alert_fires_on_its_own_data_only()
        Using app As New AppFixture
            Using f = Open(app)
                Spurt(f, "144.5", "10")
                ' With a rising rate and fat 10, only the growth-spurt check fires. With 143.0 the
                ' rate stops rising, and fat 30 fires only the fat check.
                Assert.Equal({True, False, False}, {fn_Check_SeiSpa(f), fn_Check_TaiCurv(f), fn_Check_BodyFatParcentage(f)})
                Spurt(f, "143.0", "30")
                Assert.Equal({False, False, True}, {fn_Check_SeiSpa(f), fn_Check_TaiCurv(f), fn_Check_BodyFatParcentage(f)})
                ' Weight check: 37.9 after 38.0 stays quiet and 35.5 fires. Both use 2026/10/01,
                ' so the second save replaces the first.
                Measure(f, "20261001", "143.2", "37.9")
                Assert.False(fn_Check_TaiCurv(f))
                Measure(f, "20261001", "143.2", "35.5")
                Assert.True(fn_Check_TaiCurv(f))
                ' A row whose date can't be read ends the growth-spurt check without an alert.
                Spurt(f, "144.5", "10")
                File.WriteAllLines(app.Data("i_20260105100000.csv"), ILines(app).Select(Function(l) l.Replace("2026/06/15", "2026/06/31")))
                Assert.False(fn_Check_SeiSpa(f))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Saving_writes_i_h_and_d_files()
        Using app As New AppFixture
            Using f = Open(app)
                ' The newest row (index 2) carries 3653 days since birth, which is ten years plus
                ' three leap days. Its growth rate is 18.4 cm × 365.25 / 715 days ≈ 9.399. It also
                ' holds the four scores, BMI 39.2 / 1.464² ≈ 18.29, fat 20 and lean mass 39.2 ×
                ' 0.8 = 31.36.
                Measure(f, "20210501", "116.0", "21.0", "15")
                Measure(f, "20230501", "128.0", "27.0", "18")
                Measure(f, "20250415", "146.4", "39.2", "20")
                Dim i = ILines(app).Select(Function(l) l.Split(","c)).ToArray()
                Assert.Equal({"2025/04/15", "3653", "146.4", "39.2", "9.399", "60", "1", "60.018", "1.002", "47.153", "18.29", "20", "31.36"}, i(2))
                ' The h_ row has 30 fields. Field 28 is the mean of column 5 over the first two i_
                ' rows, rounded to 3 decimals. Field 29, 6.004, equals the 12 cm between those two
                ' rows × 365.25 / 730 days.
                Dim h = File.ReadAllText(app.Data("h_20260105100000.csv"), SJIS).TrimEnd().Split(","c)
                Assert.Equal(30, h.Length)
                Assert.Equal(Math.Round((CDbl(i(0)(5)) + CDbl(i(1)(5))) / 2, 3), CDbl(h(28)))
                Assert.Equal("6.004", h(29))
                Assert.Equal({"0,6,0.000", "1,7,2.145", "2,8,2.145", "1,9,4.610", "2,10,4.610"},
                             File.ReadAllLines(app.Data("d_20260105100000.csv")).Skip(6))
            End Using
        End Using
    End Sub
End Class
