Imports System.Text

''' <summary>User registration, login, the manual button, the /RUN:SYS copy and Prog.ini reading.</summary>
Public Class StartTests

    <Fact>
    Public Sub Registration_checks_then_writes_SYSINI_and_copies_program_files()
        Using app As New AppFixture
            ' Removing this program-folder copy lets the final assertion prove that a successful
            ' registration copies it back.
            File.Delete(app.Data("m_height.csv"))
            Using f As New VALRIRO000
                f.Show()
                ' With every field still empty, the first click yields the name-missing message,
                ' recorded as Messages(0).
                f.btnF000091.PerformClick()
                f.txtF000003.Text = "山田花子"
                ' A three-character ID such as "abc" is refused as shorter than four characters,
                ' giving Messages(1).
                f.txtF000001.Text = "abc"
                f.txtF000002.Text = "pass1"
                f.txtF000002_2.Text = "pass1"
                f.btnF000091.PerformClick()
                f.txtF000001.Text = "user1"
                ' Here the confirmation differs from the password ("pass2" against "pass1"), so
                ' the third message mentions confirmation and nothing is written.
                f.txtF000002_2.Text = "pass2"
                f.btnF000091.PerformClick()
                f.txtF000002_2.Text = "pass1"
                f.btnF000091.PerformClick()
            End Using
            ' The fixture's timer records message box texts in the order they appear and answers
            ' each with OK, so these indexes follow the four clicks.
            Assert.Equal("利用者氏名を入力してください", app.Messages(0))
            Assert.Equal("ユーザーｉｄは4桁以上で入力してください", app.Messages(1))
            Assert.Contains("確認", app.Messages(2))
            Assert.EndsWith("登録完了", app.Messages(3))
            Dim sysini = File.ReadAllLines(app.Data("SYSINI.csv"), Encoding.GetEncoding("shift_jis"))
            ' Row 0 is the header, so the registered user is the second line, with each field
            ' quoted and read back as Shift_JIS.
            Assert.Equal("""user1"",""pass1"",""山田花子""", sysini(1))
            Assert.True(File.Exists(app.Data("m_height.csv")))
            ' Index 2 selects the third column, the user's name.
            Assert.Equal("山田花子", fn_GET_SYSINI(2))
        End Using
    End Sub

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_accepts_the_right_one()
        Using app As New AppFixture
            File.WriteAllLines(app.Data("SYSINI.csv"), {"UserID,Pass,Name", """user1"",""pass1"",""山田花子"""}, Encoding.GetEncoding("shift_jis"))
            Using f As New VALRIRO010
                f.Show()
                ' The form fills this label from the settings file's name column when it is shown.
                Assert.Equal("山田花子", f.lblIPNAM.Text)
                f.txtF010001.Text = "user1"
                f.txtF010002.Text = "wrong"
                ' An empty string means the login was accepted; otherwise the returned text is the
                ' message.
                Assert.Equal("ユーザーｉｄ又はパスワードが不正です", fn_F010_DATA(f))
                f.txtF010002.Text = "pass1"
                Assert.Equal("", fn_F010_DATA(f))
                ' A settings file without its value row matches no one, empty entries included.
                File.WriteAllLines(app.Data("SYSINI.csv"), {"UserID,Pass,Name"})
                f.txtF010001.Text = ""
                f.txtF010002.Text = ""
                Assert.Equal("ユーザーｉｄ又はパスワードが不正です", fn_F010_DATA(f))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_database_null_converts_to_empty_text()
        ' DBNull becomes "", while a real value is turned to text, so 0 gives "0".
        Assert.Equal({"", "0"}, {cfn_Null_JV(DBNull.Value), cfn_Null_JV(0)})
    End Sub

    <Fact>
    Public Sub Manual_button_without_MANUAL_PDF_shows_its_message()
        Using app As New AppFixture
            ' Precondition: with no manual in the program folder, the button can only report that
            ' it is missing.
            Assert.False(File.Exists(Path.Combine(cfn_AppPath(), "MANUAL.PDF")))
            Using f As New VALRIRO000
                f.Show()
                f.btnManual.PerformClick()
            End Using
            Assert.Equal({"操作説明書がありません。"}, app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Run_SYS_copies_program_files_into_the_data_folder_and_ends()
        Using app As New AppFixture
            File.WriteAllText(app.Data("SYSINI.csv"), "UserID,Pass,Name" & vbCrLf & """u"",""p"",""n""")
            File.Delete(app.Data("m_height.csv"))
            ' UseShellExecute must be False for the EnvironmentVariables set below to reach the
            ' child process.
            Dim info As New ProcessStartInfo("mono", """" & Path.Combine(cfn_AppPath(), "VALRIRO.exe") & """ /RUN:SYS") With {.UseShellExecute = False}
            info.EnvironmentVariables("APPDATA") = app.AppData
            Using p = Process.Start(info)
                ' The process must end by itself within 60 seconds, or the test fails.
                Assert.True(p.WaitForExit(60000))
            End Using
            Assert.True(File.Exists(app.Data("m_height.csv")))
        End Using
    End Sub

    <Fact>
    Public Sub Prog_ini_is_read_through_the_kernel32_stand_in()
        Using app As New AppFixture
            Dim ini = Path.Combine(app.AppData, "t.ini")
            ' Padded spaces, mixed-case names and LF line endings test that lookup trims values
            ' and ignores case.
            File.WriteAllText(ini, "[Sec]" & vbLf & " Alpha = 12345 " & vbLf & "beta=x" & vbLf & "[other]" & vbLf & "gamma=1" & vbLf)
            Dim winPath = ini.Replace("/", "\")
            Assert.Equal("12345", cfn_GetXINI(winPath, "SEC", "alpha"))
            Dim buf As New StringBuilder(4)
            ' A buffer size of 4 leaves room for three characters and a terminator, so "12345" is
            ' cut to "123" and 3 is returned.
            Assert.Equal(3UI, GetPrivateProfileString("Sec", "Alpha", "", buf, 4UI, winPath))
            Assert.Equal("123", buf.ToString())
            ' For a missing key the default "dfl" is copied, and its length, 3, is returned.
            Assert.Equal(3UI, GetPrivateProfileString("Sec", "none", "dfl", buf, 4UI, winPath))
            Assert.Equal("dfl", buf.ToString())
            Assert.Equal("OFF", cfn_GetSINI("BACKUP", "FORCE_EXTRACT", "NOINVALID"))
        End Using
    End Sub
End Class
