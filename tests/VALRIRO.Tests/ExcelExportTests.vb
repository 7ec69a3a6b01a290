Imports OfficeOpenXml

''' <summary>Excel export (btnF020102): VALRIRO040, the save dialog, VALRIRO110 and VALRIRO111, then the import of the file.</summary>
Public Class ExcelExportTests

    Private Shared Function Export(app As AppFixture, f As VALRIRO020, file As String, ParamArray password As Action(Of Form)()) As String
        ' Messages already shown are counted, so only this export's messages are returned, joined
        ' with LF.
        Dim n = app.Messages.Count
        ' The actions are queued in the order the export opens its dialogs: the VALRIRO040
        ' confirmation, the file dialog, then any password dialog.
        app.Dialogs.Enqueue(Sub(d) CType(d, VALRIRO040).btnF040091.PerformClick())
        app.Dialogs.Enqueue(ExcelImportTests.Pick(file))
        For Each p In password
            app.Dialogs.Enqueue(p)
        Next
        f.btnF020102.PerformClick()
        Return String.Join(vbLf, app.Messages.Skip(n))
    End Function

    Private Shared Function Password(pass As String, Optional confirm As String = Nothing) As Action(Of Form)
        ' Run after the fixture's tick, so that the mismatch message can be answered.
        Return Sub(d) d.BeginInvoke(Sub()
                                        Dim p = CType(d, VALRIRO110)
                                        p.TextBox1.Text = pass
                                        ' Without a confirm value, both boxes get the same
                                        ' password.
                                        p.TextBox2.Text = If(confirm, pass)
                                        p.Button1.PerformClick()
                                        ' When Button1 leaves the dialog open with no
                                        ' DialogResult, as after a mismatch, Button2 closes it and
                                        ' the export is cancelled.
                                        If p.DialogResult = DialogResult.None Then p.Button2.PerformClick()
                                    End Sub)
    End Function

    <Fact>
    Public Sub An_exported_child_imports_back_the_same_with_and_without_password()
        Using app As New AppFixture
            Using f = ExcelImportTests.Main()
                ExcelImportTests.Import(app, f, ExcelImportTests.Book(app, "new.xlsx"))
                Dim key = f.lblKEYDT.Text
                Dim h = File.ReadAllBytes(app.Data("h_" & key & ".csv"))
                Dim i = File.ReadAllBytes(app.Data("i_" & key & ".csv"))
                ' "pw" gives an encrypted book and "" a plain one. Each is exported, the child's
                ' files are deleted, and the book is imported back; the files must match byte for
                ' byte.
                For Each pass In {"pw", ""}
                    Dim book = Path.Combine(app.AppData, "out" & pass & ".xlsx")
                    Assert.Equal("エクスポートが完了しました。", Export(app, f, book, Password(pass)))
                    ' Reading the Worksheets count makes EPPlus load the package, which fails for
                    ' a file encrypted with a password it was not given.
                    If pass <> "" Then Assert.ThrowsAny(Of Exception)(Sub() Call New ExcelPackage(New FileInfo(book)).Workbook.Worksheets.Count.ToString())
                    File.Delete(app.Data("h_" & key & ".csv"))
                    File.Delete(app.Data("i_" & key & ".csv"))
                    Dim answer As Action(Of Form) = Sub(d)
                                                        CType(d, VALRIRO100).TextBox1.Text = pass
                                                        CType(d, VALRIRO100).Button1.PerformClick()
                                                    End Sub
                    ' VALRIRO100 asks for a password only for the encrypted book, so the plain one
                    ' gets no answer action.
                    Assert.Equal("インポートが完了しました。", ExcelImportTests.Import(app, f, book, If(pass = "", {}, {answer})))
                    ' The import finds the same child again, so the key and file names stay the
                    ' same.
                    Assert.Equal(key, f.lblKEYDT.Text)
                    Assert.Equal(h, File.ReadAllBytes(app.Data("h_" & key & ".csv")))
                    Assert.Equal(i, File.ReadAllBytes(app.Data("i_" & key & ".csv")))
                Next
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Different_password_entries_keep_VALRIRO110_open_and_a_later_export_runs()
        Using app As New AppFixture
            Using f = ExcelImportTests.Main()
                Dim book = Path.Combine(app.AppData, "out.xlsx")
                Dim dialog As Form = Nothing
                ' The "px" confirmation does not match, so the dialog stays open until Button2
                ' cancels it. The export returns both the mismatch message and the cancel message,
                ' and writes no file.
                Dim mismatch = Password("pw", "px")
                Assert.Equal("パスワードと確認用のパスワードが一致しません。" & vbCrLf & "同じパスワードを入力してください。" & vbLf & "エクスポート処理を取り消しました。",
                             Export(app, f, book, Sub(d)
                                                      dialog = d
                                                      mismatch(d)
                                                  End Sub))
                Assert.False(File.Exists(book))
                ' Under Mono a dropped, undisposed VALRIRO110 that owns the mismatch message box can end the
                ' process when the two are finalized; once disposed, a collection is harmless.
                Assert.True(dialog.IsDisposed)
                dialog = Nothing
                ' The reference is dropped and finalizers are run here, so a crash from finalizing
                ' the dialog would show in this test. The following export must then still
                ' complete.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                Assert.Equal("エクスポートが完了しました。", Export(app, f, book, Password("pw")))
            End Using
        End Using
    End Sub
End Class
