Imports System.Text
Imports OfficeOpenXml

''' <summary>Excel import (btnF020101) with workbooks written through EPPlus, opened through the Excel stand-in.</summary>
Public Class ExcelImportTests

    ''' <summary>A workbook in the ver3.0 layout: one child, parents, a sibling and two measurements; change alters it.</summary>
    Friend Shared Function Book(app As AppFixture, file As String, Optional change As Action(Of ExcelWorksheet) = Nothing, Optional pass As String = Nothing) As String
        ' The workbook is written into AppData under the given name, and its full path is
        ' returned.
        Dim p = Path.Combine(app.AppData, file)
        Using pkg As New ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("Sheet1")
            ' A1 marks the ver3.0 layout. The older-layout test clears it and moves the parent and
            ' sibling cells one column to the left.
            ws.Cells("A1").Value = "ver3.0"
            ws.Cells("B5").Value = "山田花子"
            ws.Cells("C5").Value = New Date(2012, 4, 5)
            ws.Cells("C5").Style.Numberformat.Format = "yyyy/m/d"
            ws.Cells("D5").Value = "女"
            ws.Cells("E5").Value = "2024/6/1"
            ' The parent rows hold a date and a height. The sibling row adds a weight and a sex.
            ' Measurement rows 9 and 10 hold date, height, weight and body fat, and the second row
            ' has no body fat.
            ws.Cells("K5").Value = "1980/1/2" : ws.Cells("L5").Value = 175.5
            ws.Cells("K6").Value = "1982/3/4" : ws.Cells("L6").Value = 158.0
            ws.Cells("K9").Value = "2010/7/8" : ws.Cells("L9").Value = 140.2 : ws.Cells("M9").Value = 35.5 : ws.Cells("N9").Value = "男"
            ws.Cells("B9").Value = New Date(2024, 4, 10) : ws.Cells("C9").Value = 150.3 : ws.Cells("D9").Value = 42.1 : ws.Cells("E9").Value = 21.5
            ws.Cells("B10").Value = New Date(2025, 4, 10) : ws.Cells("C10").Value = 155.0 : ws.Cells("D10").Value = 45.0
            ws.Cells("B9:B10").Style.Numberformat.Format = "yyyy/m/d"
            ' change runs after the default cells are set, so it can overwrite or clear any of
            ' them before the save.
            If change IsNot Nothing Then change(ws)
            ' A password makes EPPlus save the book encrypted.
            If pass Is Nothing Then pkg.SaveAs(New FileInfo(p)) Else pkg.SaveAs(New FileInfo(p), pass)
        End Using
        Return p
    End Function

    ''' <summary>Picks file in the open/save dialog (Mono's dialog form: its editable combo box and accept button).</summary>
    Friend Shared Function Pick(file As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The main screen with a saved child (太郎), as after login.</summary>
    Friend Shared Function Main() As VALRIRO020
        gfrmF020 = New VALRIRO020
        ' The child is saved under the fixed key 20200101090000, which later tests compare with
        ' lblKEYDT.
        Dim b As New BASE With {.BaseName = "山田太郎", .BaseBirth = "2010/01/01", .BaseSex = "男"}
        fn_imp_BaseDataSet("20200101090000", New VALRIRO030, b)
        gfrmF020.Show()
        Return gfrmF020
    End Function

    Private Shared Function Saved() As String()
        ' Returns the first line of each h_2*.csv file in the data folder, sorted. Files such as
        ' h_ex_height.csv do not match the pattern, so the result counts saved children only.
        Return Directory.GetFiles(gsDATAFOLDER, "h_2*.csv").Select(Function(x) File.ReadAllLines(x, Encoding.GetEncoding(932))(0)).OrderBy(Function(x) x).ToArray()
    End Function

    ''' <summary>VALRIRO101 works inside its Load, where it is already visible: a dialog it opens comes after it.</summary>
    Friend Shared ReadOnly Progress As Action(Of Form) = Sub(f) Exit Sub

    Friend Shared Function Import(app As AppFixture, f As VALRIRO020, file As String, ParamArray dialogs As Action(Of Form)()) As String
        Dim n = app.Messages.Count
        ' The file pick is queued first, then the other actions in the order given.
        app.Dialogs.Enqueue(Pick(file))
        For Each d In dialogs
            app.Dialogs.Enqueue(d)
        Next
        f.btnF020101.PerformClick()
        Return String.Join(vbLf, app.Messages.Skip(n))
    End Function

    Private Shared Function Measured(f As VALRIRO020) As String()
        ' For each i_ row it keeps fields 0, 2 and 3 (field 1 is skipped), then appends field 11.
        ' An absent body-fat cell ends up as a trailing empty field, as in "…,155,45,".
        Return File.ReadAllLines(gsDATAFOLDER & "i_" & f.lblKEYDT.Text & ".csv").Select(Function(x) String.Join(",", x.Split(","c).Take(4).Where(Function(v, i) i <> 1)) & "," & x.Split(","c)(11)).ToArray()
    End Function

    <Fact>
    Public Sub A_workbook_for_a_new_child_is_imported_and_shown()
        Using app As New AppFixture
            Using f = Main()
                Assert.Equal("インポートが完了しました。", Import(app, f, Book(app, "new.xlsx")))
                ' E5's text date is shown as year and month only. The parent and sibling dates are
                ' shown zero-padded.
                Assert.Equal({"山田花子", "2012/04/05", "女", "2024年06月頃", "1980/01/02", "2010/07/08"},
                             {f.lblF020D01.Text, f.lblF020D02.Text, f.lblF020D03.Text, f.lblF020D04.Text, f.lblF020D11.Text, f.lblF020D31.Text})
                ' Numbers are written without trailing zeros, so 155.0 becomes "155".
                Assert.Equal({"2024/04/10,150.3,42.1,21.5", "2025/04/10,155,45,"}, Measured(f))
                ' There are two saved children: the one from Main and the imported one.
                Assert.Equal(2, Saved().Length)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_protected_workbook_asks_for_its_password()
        Using app As New AppFixture
            Using f = Main()
                Dim book = ExcelImportTests.Book(app, "pass.xlsx", pass:="pw")
                Dim answer = Function(pass As String) New Action(Of Form)(Sub(d)
                                                                             Dim p = CType(d, VALRIRO100)
                                                                             p.TextBox1.Text = pass
                                                                             If pass Is Nothing Then p.Button2.PerformClick() Else p.Button1.PerformClick()
                                                                         End Sub)
                ' Button2 cancels the import. A wrong password gives a message starting with the
                ' wrong-password text, and neither case saves a child.
                Assert.Equal("インポート処理を取り消しました。", Import(app, f, book, answer(Nothing)))
                Assert.StartsWith("入力したパスワードが間違っています。", Import(app, f, book, answer("px")))
                Assert.Single(Saved())
                Assert.Equal("インポートが完了しました。", Import(app, f, book, answer("pw")))
                Assert.Equal("山田花子", f.lblF020D01.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_bad_field_gives_the_checkers_message_and_writes_nothing()
        Using app As New AppFixture
            Using f = Main()
                Dim key = f.lblKEYDT.Text
                ' Each message is ErrCommon followed by the checker's text. The three cases are a
                ' sex other than the allowed two, a third measurement row with only a date, and an
                ' impossible birth date given as text.
                Assert.Equal(VALRIROComCheck.ErrCommon & "性別が選択されていません。" & vbCrLf & "性別は「男、女」から選択してください。",
                             Import(app, f, Book(app, "sex.xlsx", Sub(ws) ws.Cells("D5").Value = "M")))
                Assert.Equal(VALRIROComCheck.ErrCommon & "測定データ3行目の測定年月日・身長・体重をすべて入力してください。",
                             Import(app, f, Book(app, "row.xlsx", Sub(ws) ws.Cells("B11").Value = "2025/5/1")))
                Assert.Equal(VALRIROComCheck.ErrCommon & "生年月日にありえない日付が入力されています。" & vbCrLf & "生年月日に正しい日付を入力してください。",
                             Import(app, f, Book(app, "birth.xlsx", Sub(ws) ws.Cells("C5").Value = "2012/2/30")))
                ' After the three refusals there is still one child and no i_ file, and the screen
                ' still shows the child from Main.
                Assert.Single(Saved())
                Assert.Empty(Directory.GetFiles(gsDATAFOLDER, "i_2*.csv"))
                Assert.Equal({key, "山田太郎"}, {f.lblKEYDT.Text, f.lblF020D01.Text})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_saved_name_without_registration_date_offers_overwrite_new_or_cancel()
        Using app As New AppFixture
            Using f = Main()
                ' Name, birth date and sex match the saved child and G2 is empty, so the import
                ' lists the match in VALRIRO102.
                Dim book = ExcelImportTests.Book(app, "taro.xlsx", Sub(ws)
                                                                      ws.Cells("B5").Value = "山田太郎"
                                                                      ws.Cells("C5").Value = New Date(2010, 1, 1)
                                                                      ws.Cells("D5").Value = "男"
                                                                  End Sub)
                Dim listed As String = Nothing
                Dim press = Function(button As Integer) New Action(Of Form)(Sub(d)
                                                                               Dim c = CType(d, VALRIRO102)
                                                                               ' Cells 0, 1 and 3 of the single listed row give the
                                                                               ' birth date, the sex and the key.
                                                                               listed = c.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value & " " & r.Cells(3).Value).Single()
                                                                               CType(c.Controls("Button" & button), Button).PerformClick()
                                                                           End Sub)
                ' Button3 cancels the import. Button2 imports into the listed key, replacing the
                ' child's data. Button1 saves a new child beside it.
                Assert.Equal("インポート処理を取り消しました。", Import(app, f, book, Progress, press(3)))
                Assert.Equal("2010/01/01 男 20200101090000", listed)
                Assert.Empty(Directory.GetFiles(gsDATAFOLDER, "i_2*.csv"))
                Assert.Equal("インポートが完了しました。", Import(app, f, book, Progress, press(2)))
                Assert.Equal("20200101090000", f.lblKEYDT.Text)
                Assert.Equal(2, Measured(f).Length)
                Assert.Single(Saved())
                Assert.Equal("インポートが完了しました。", Import(app, f, book, Progress, press(1)))
                Assert.NotEqual("20200101090000", f.lblKEYDT.Text)
                ' After Button1 there are two saved children with the same name, birth date and
                ' sex.
                Assert.Equal(2, Saved().Count(Function(x) x.Contains(",""山田太郎"",2010/01/01,""男"",")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_registration_date_with_other_saved_values_lists_them_before_importing()
        Using app As New AppFixture
            Using f = Main()
                Dim book = ExcelImportTests.Book(app, "reg.xlsx", Sub(ws)
                                                                     ' G2 holds a registration date and time equal to the
                                                                     ' saved key. Birth date and sex are made equal, so
                                                                     ' VALRIRO104 lists only the name as different.
                                                                     ws.Cells("G2").Value = New Date(2020, 1, 1, 9, 0, 0)
                                                                     ws.Cells("G2").Style.Numberformat.Format = "yyyy/m/d h:mm"
                                                                     ws.Cells("C5").Value = New Date(2010, 1, 1)
                                                                     ws.Cells("D5").Value = "男"
                                                                 End Sub)
                Dim listed As String = Nothing
                Dim press = Function(ok As Boolean) New Action(Of Form)(Sub(d)
                                                                           Dim m = CType(d, VALRIRO104)
                                                                           listed = String.Join(",", m.Subject.Cast(Of String))
                                                                           If ok Then m.Button1.PerformClick() Else m.Button2.PerformClick()
                                                                       End Sub)
                Assert.Equal("インポート処理を取り消しました。", Import(app, f, book, Progress, press(False)))
                Assert.Equal("氏名", listed)
                ' After a cancel, the saved name is unchanged.
                Assert.Equal("山田太郎", Saved().Single().Split(","c)(1).Trim(""""c))
                Assert.Equal("インポートが完了しました。", Import(app, f, book, Progress, press(True)))
                ' After acceptance, the key is kept and the saved name is replaced by the
                ' workbook's.
                Assert.Equal({"20200101090000", "山田花子"}, {f.lblKEYDT.Text, Saved().Single().Split(","c)(1).Trim(""""c)})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub The_older_layout_imports_and_a_file_not_ending_in_xlsx_is_refused()
        Using app As New AppFixture
            Using f = Main()
                Dim other = Path.Combine(app.AppData, "book.txt")
                File.WriteAllText(other, "x")
                ' A file that does not end in .xlsx is refused once the dialog closes, and no
                ' workbook is opened.
                Assert.Equal("ファイルの拡張子が不正です。", Import(app, f, other))
                Dim old = ExcelImportTests.Book(app, "old.xlsx", Sub(ws)
                                                                    ' Without the A1 marker the book is read in the
                                                                    ' older layout, with parent and sibling cells one
                                                                    ' column to the left.
                                                                    ws.Cells("A1").Value = Nothing
                                                                    ws.Cells("K5:N12").Clear()
                                                                    ws.Cells("J5").Value = "1980/1/2" : ws.Cells("K5").Value = 175.5
                                                                    ws.Cells("J6").Value = "1982/3/4" : ws.Cells("K6").Value = 158.0
                                                                    ws.Cells("J9").Value = "2010/7/8" : ws.Cells("K9").Value = 140.2 : ws.Cells("L9").Value = 35.5 : ws.Cells("M9").Value = "男"
                                                                End Sub)
                Assert.Equal("インポートが完了しました。", Import(app, f, old))
                Assert.Equal({"山田花子", "1980/01/02", "2010/07/08"}, {f.lblF020D01.Text, f.lblF020D11.Text, f.lblF020D31.Text})
                ' E9 still holds a body-fat value, yet both rows import with an empty field 11. So
                ' the older layout does not read that column.
                Assert.Equal({"2024/04/10,150.3,42.1,", "2025/04/10,155,45,"}, Measured(f))
            End Using
        End Using
    End Sub
End Class
