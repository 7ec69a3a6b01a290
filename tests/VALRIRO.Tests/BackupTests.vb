Imports System.Text

''' <summary>データ保存 / データ復元 (VALRIRO012) as the login screen opens it.</summary>
Public Class BackupTests

    ''' <summary>Types a path into the save/open dialog and presses its Save/Open button.</summary>
    Private Shared Function Choose(file As String) As Action(Of Form)
        ' The action runs once the fixture sees the open/save dialog. It finds the file name field
        ' as the first combo box whose style is DropDown, types the path there and presses the
        ' form's AcceptButton. This depends on the file name field being the first such combo box
        ' on the dialog form.
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Opens VALRIRO012 as the login screen does and presses its button. Each test first writes
    ''' savepath.csv with a folder that exists: Mono's dialog, started in a missing Desktop folder,
    ''' stops on its own message box when the folder it last used is gone.
    ''' </summary>
    Private Shared Sub Run(app As AppFixture, mode As String, password As String)
        ' The mode reaches the form only through this global, so it is set before the form is
        ' built and shown. With "SAVE" the save button is pressed; with any other mode, the
        ' restore button is pressed.
        gsF012BTN = mode
        Using f As New VALRIRO012
            f.Show()
            f.txtF012002.Text = password
            If mode = "SAVE" Then f.btnF012095.PerformClick() Else f.btnF012096.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Takes a snapshot of the data folder as sorted "name=content" strings. Two snapshots are
    ''' equal only when the same files hold the same text, whatever order GetFiles returns them in.
    ''' </summary>
    Private Shared Function Listing(app As AppFixture) As String()
        Return Directory.GetFiles(app.DataFolder).Select(Function(x) Path.GetFileName(x) & "=" & File.ReadAllText(x)).OrderBy(Function(x) x).ToArray()
    End Function

    <Fact>
    Public Sub Save_then_restore_brings_back_exactly_the_saved_folder()
        Using app As New AppFixture
            File.WriteAllText(app.Data("savepath.csv"), app.AppData)
            File.WriteAllText(app.Data("h_20260101120000.csv"), """Aoi"",""2015/04/01"",""1""")
            File.WriteAllText(app.Data("i_20260101120000.csv"), """2026/01/01"",""120.5"",""23.1""")
            Dim saved = Listing(app)
            ' The snapshot is taken before m_height.csv is removed. So the final comparison
            ' expects this file to be back after the restore, even though it is absent when the
            ' backup is written.
            File.Delete(app.Data("m_height.csv"))
            Dim bak = Path.Combine(app.AppData, "out", "v.bak")
            ' The "out" folder is created so that the path typed into the dialog points to a
            ' folder that exists.
            Directory.CreateDirectory(Path.GetDirectoryName(bak))
            app.Dialogs.Enqueue(Choose(bak))
            Run(app, "SAVE", "backup2026")
            ' Messages collects the text of every message box shown, so after the save exactly one
            ' completion message is expected.
            Assert.Equal({"保存完了"}, app.Messages)
            Assert.True(File.Exists(bak))
            ' After a save, savepath.csv holds the folder of the chosen backup, written in
            ' Shift-JIS.
            Assert.Equal(Path.GetDirectoryName(bak), File.ReadAllText(app.Data("savepath.csv"), Encoding.GetEncoding("shift_jis")))

            ' One saved file is removed and a new one is added. The restore must undo both, so it
            ' has to replace the folder's contents rather than merge into them.
            File.Delete(app.Data("i_20260101120000.csv"))
            File.WriteAllText(app.Data("h_20260201120000.csv"), """Ben"",""2016/05/01"",""1""")
            ' Yes answers the restore confirmation. It is queued before Run because the prompt
            ' opens during the button click, before the file dialog.
            app.Answers.Enqueue(DialogResult.Yes)
            app.Dialogs.Enqueue(Choose(bak))
            Run(app, "REST", "backup2026")
            Assert.Equal("復元完了", app.Messages.Last())
            Assert.Equal(saved, Listing(app))
            ' Only the data folder and "out" may remain under AppData, so the restore must leave
            ' no working folder of its own behind.
            Assert.Equal({"FAHSDATA", "out"}, Directory.GetDirectories(app.AppData).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
        End Using
    End Sub

    <Fact>
    Public Sub Short_password_No_and_wrong_password_leave_the_data_folder_alone()
        Using app As New AppFixture
            File.WriteAllText(app.Data("savepath.csv"), app.AppData)
            Dim bak = Path.Combine(app.AppData, "v.bak")
            ' A 7-character password is refused before any dialog opens, so no dialog is queued
            ' for it. The Choose queued next is used by the second save.
            Run(app, "SAVE", "short12")
            app.Dialogs.Enqueue(Choose(bak))
            Run(app, "SAVE", "backup2026")
            File.WriteAllText(app.Data("h_20260201120000.csv"), """Ben"",""2016/05/01"",""1""")
            Dim before = Listing(app)
            ' With No, the restore stops at the confirmation and opens no file dialog, so nothing
            ' is queued for the dialog here.
            app.Answers.Enqueue(DialogResult.No)
            Run(app, "REST", "backup2026")
            app.Answers.Enqueue(DialogResult.Yes)
            app.Dialogs.Enqueue(Choose(bak))
            Run(app, "REST", "wrongpass9")
            ' There is one message per step, in order: the refused password, the save, two
            ' confirmations, and the password mismatch.
            Assert.Equal({"パスワードは英数8文字以上で設定して下さい", "保存完了", "すべてのデータを削除し復元します。" & vbCrLf & "続行しますか？",
                          "すべてのデータを削除し復元します。" & vbCrLf & "続行しますか？", "保存時に指定したパスワードと違います。"}, app.Messages)
            Assert.Equal(before, Listing(app))
            ' An empty queue shows that every queued dialog action was used and that no dialog
            ' opened more often than expected.
            Assert.Empty(app.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub Force_extract_restores_without_the_password_and_shows_it()
        Using app As New AppFixture
            File.WriteAllText(app.Data("savepath.csv"), app.AppData)
            Dim bak = Path.Combine(app.AppData, "v.bak")
            app.Dialogs.Enqueue(Choose(bak))
            Run(app, "SAVE", "backup2026")
            Dim saved = Listing(app)
            File.WriteAllText(app.Data("h_20260201120000.csv"), """Ben"",""2016/05/01"",""1""")
            ' Prog.ini in the application folder holds the FORCE_EXTRACT switch. The Finally block
            ' writes the original text back, so later tests run with the switch OFF even when an
            ' assertion here fails.
            Dim ini = Path.Combine(cfn_AppPath(), "Prog.ini")
            Dim text = File.ReadAllText(ini)
            Try
                File.WriteAllText(ini, text.Replace("FORCE_EXTRACT=OFF", "FORCE_EXTRACT=ON"))
                app.Answers.Enqueue(DialogResult.Yes)
                app.Dialogs.Enqueue(Choose(bak))
                gsF012BTN = "REST"
                Using f As New VALRIRO012
                    f.Show()
                    ' In this mode the restore button shows a different caption and the password
                    ' box is disabled, so no password is typed.
                    Assert.Equal("データ復元開始(パスワードスルーモード)", f.btnF012096.Text)
                    Assert.False(f.txtF012002.Enabled)
                    f.btnF012096.PerformClick()
                End Using
            Finally
                File.WriteAllText(ini, text)
            End Try
            ' On success the message also shows the password stored in the backup.
            Assert.Equal("復元完了!Pass=backup2026", app.Messages.Last())
            Assert.Equal(saved, Listing(app))
        End Using
    End Sub
End Class
