' Imports a chosen .xlsx workbook into the screen and exports screen data to a new .xlsx file, and
' also filters keystrokes for one numeric box. Import starts a hidden Excel instance over COM and
' opens the workbook read-only, asking for a password if the first open fails. It then hands the
' first worksheet to a VALRIRO101 dialog that does the reading, releases the COM objects and
' reports that dialog's Result. Export runs a chain of modal dialogs (VALRIRO040, save-file,
' VALRIRO110, VALRIRO111) with path checks between them. Both buttons save gfrmF020.lblKEYDT.Text
' first; import writes it back on cancel, failure or exception, while export writes it back on
' every exit.
Imports Microsoft.Office.Interop

Partial Friend Class VALRIRO020
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read when export builds its default file name, so it must be set before the export button is
    ''' used.
    ''' </summary>
    Public Property SelectName As String 'プログレスバーにてExcel出力ファイル名を代入する

    ''' <summary>
    ''' The COM objects are stored on the VALRIRO101 instance so that dialog can read the sheet
    ''' while this method keeps ownership of their release.
    ''' </summary>
    Private Sub btnF020101_Click(sender As Object, e As EventArgs) Handles btnF020101.Click
        'ロールバック用退避
        Dim strKEYDT As String = gfrmF020.lblKEYDT.Text

        Try
            ' Used only to test whether the file can be opened; nothing is read from it.
            Dim stream As System.IO.StreamReader
            Dim strPass As String

            Dim dlgOpenFile As OpenFileDialog = New OpenFileDialog()
            dlgOpenFile.Filter = "Excel Files (*.xlsx) | *.xlsx"

            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            If dlgOpenFile.ShowDialog() = DialogResult.OK Then

                Dim filePath As String = dlgOpenFile.FileName
                Dim fileExtension As String = System.IO.Path.GetExtension(filePath)

                ' The comparison ignores case, as the dialog filter does.
                If fileExtension.ToLower() <> ".xlsx" Then
                    MessageBox.Show("ファイルの拡張子が不正です。",
                                    "エラー",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    GC.Collect()
                    Exit Sub
                End If

                'Excel参照設定
                Dim frmINImport As VALRIRO101 = New VALRIRO101

                ' Creating Excel.Application throws when Excel cannot be started over COM, which
                ' is reported as Excel missing; no COM object exists yet, so there is nothing to
                ' release.
                Try
                    'アプリケーション設定
                    frmINImport.Exapp = New Excel.Application
                Catch ex As Exception
                    MessageBox.Show("インポートを行うためにはMicrosoft Excel（2007または2010）が必要です。" & vbCrLf & _
                                    "Microsoft Excel（2007または2010）をインストールしてから、インポートを行ってください。",
                                    "エラー",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    Exit Sub
                End Try

                frmINImport.Exapp.Visible = False

                'ブックの追加
                frmINImport.Exbooks = frmINImport.Exapp.Workbooks

                Try
                    Try
                        ' If another process holds the file so that it cannot be opened for
                        ' reading, the constructor throws and the user is told to close it. The
                        ' encoding does not matter because nothing is read.
                        stream = New System.IO.StreamReader(
                            filePath, System.Text.Encoding.GetEncoding("Shift_JIS")
                        )
                        stream.Close()
                    Catch ex As Exception
                        MessageBox.Show("インポート対象のファイルが開いています。" & vbCrLf &
                                        "ファイルを閉じてから、再度実行してください。",
                                        "ファイル読み取り失敗",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                        ' Cleanup order for this stage: release Workbooks, quit Excel, then
                        ' release the Application; Exbook has not been assigned yet.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exbooks)
                        frmINImport.Exapp.Quit()
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exapp)
                        GC.Collect()
                        Exit Sub
                    End Try
                    ' Positional Workbooks.Open arguments are Filename, ReadOnly=True,
                    ' Password=blank and IgnoreReadOnlyRecommended=True. Any exception here, not
                    ' just a password prompt, sends control to the password dialog below.
                    frmINImport.Exbook = frmINImport.Exbooks.Open(filePath, , True, , "", , True)

                    'パスワード解除
                Catch ex As Exception
                    Try
                        ' VALRIRO100 is kept in the global gfrmF100; Cancel ends the import after
                        ' cleanup, and any other result takes TextBox1 as the password.
                        gfrmF100 = New VALRIRO100
                        gfrmF100.ShowDialog()

                        If gfrmF100.DialogResult = Windows.Forms.DialogResult.Cancel Then
                            Try
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exbooks)
                                frmINImport.Exapp.Quit()
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exapp)
                                GC.Collect()
                            Catch
                            End Try

                            MessageBox.Show("インポート処理を取り消しました。", "インポート中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        strPass = gfrmF100.TextBox1.Text

                        ' Any failure of this second Open is reported as a wrong password, and the
                        ' import stops after the same cleanup.
                        frmINImport.Exbook = frmINImport.Exbooks.Open(filePath, , True, , strPass, , True)
                    Catch
                        Try
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exbooks)
                            frmINImport.Exapp.Quit()
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exapp)
                            frmINImport.Exapp = Nothing
                            GC.Collect()
                        Catch
                        End Try

                        MessageBox.Show("入力したパスワードが間違っています。CapsLock キーの状態に注意して、大文字と小文字が正しく使われていることを確認してください。",
                                        "インポート中止", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Exit Sub
                    End Try
                End Try

                Dim frmINImportF020 As New VALRIRO020
                Dim frmINImportF030 As New VALRIRO030

                '画面値クリア
                Call sb_F020_Clear(frmINImportF020)
                Call sb_F030_Clear(frmINImportF030)

                'ワークシートの追加（シートのオープン）
                frmINImport.Exsheets = frmINImport.Exbook.Worksheets
                ' Excel collections are 1-based, so index 1 is the first sheet in tab order,
                ' whatever its name.
                frmINImport.Exsheet = CType(frmINImport.Exsheets(1), Excel.Worksheet)

                'Excelから読込、画面貼付
                frmINImport.ShowDialog()

                'インスタンス破棄
                Try
                    ' Objects are released innermost first, and the book is closed without saving.
                    ' Errors are swallowed so the Result handling below still runs.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exsheet)
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exsheets)
                    frmINImport.Exbook.Close(SaveChanges:=False)
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exbook)
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exbooks)
                    frmINImport.Exapp.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(frmINImport.Exapp)
                    GC.Collect()
                Catch ex As Exception
                End Try

                ' OK refreshes gfrmF020 and keeps the key it now has. Cancel and any other result
                ' restore the saved key.
                Select Case frmINImport.Result
                    Case VALRIROComDef.RESULT_OK
                        'インポート成功時処理
                        MessageBox.Show("インポートが完了しました。",
                                        "インポート完了",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                        sb_F020_Disp(gfrmF020, True)

                    Case VALRIROComDef.RESULT_CANCEL
                        MessageBox.Show("インポート処理を取り消しました。",
                                            "インポート中止",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)
                        gfrmF020.lblKEYDT.Text = strKEYDT
                    Case Else
                        'インポート失敗時処理
                        If Not String.IsNullOrEmpty(frmINImport.ErrorCode) Then
                            VALRIROComMsg.fn_ShowSysErrMsg(frmINImport.ErrorCode, "インポート")
                        Else
                            If Not String.IsNullOrEmpty(frmINImport.ErrorMsg) Then
                                MessageBox.Show(frmINImport.ErrorMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            End If
                        End If
                        'ロールバック
                        gfrmF020.lblKEYDT.Text = strKEYDT
                End Select


            End If

        Catch ex As Exception
            ' Reached for errors outside the inner handlers, for example during ShowDialog; the
            ' COM release block above is skipped in that case.
            VALRIROComMsg.fn_ShowSysErrMsg(VALRIROComDef.ERR_CD_A999, "インポート")
            'ロールバック
            gfrmF020.lblKEYDT.Text = strKEYDT
        End Try


    End Sub

    Private Sub grdF020020_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdF020020.CellContentClick

    End Sub

    ''' <summary>
    ''' Shows VALRIRO090 modally through the global gfrmF090 and disposes it once it closes.
    ''' </summary>
    Private Sub btnF020100_Click(sender As Object, e As EventArgs) Handles btnF020100.Click
        '画面の生成
        gfrmF090 = New VALRIRO090
        gfrmF090.ShowDialog()

        gfrmF090.Close()
        gfrmF090.Dispose()

        Call FAComST.csb_DoEvents()
    End Sub

    Private Sub lblF020D04_Click(sender As Object, e As EventArgs) Handles lblF020D04.Click

    End Sub

    Private Sub GroupBox4_Enter(sender As Object, e As EventArgs) Handles GroupBox4.Enter

    End Sub

    ''' <summary>
    ''' Export: the Finally block restores lblKEYDT and disposes gfrmF040 on every path, including
    ''' each Exit Sub inside the Try, so even a successful export leaves the saved key in place.
    ''' </summary>
    Private Sub btnF020102_Click(sender As Object, e As EventArgs) Handles btnF020102.Click
        'ロールバック用退避
        Dim strKEYDT As String = gfrmF020.lblKEYDT.Text

        Try

            'ファイル出力
            gfrmF040 = New VALRIRO040
            gfrmF040.ShowDialog()

            ' Any result other than OK, including closing the window, counts as cancel.
            If Not gfrmF040.DialogResult = Windows.Forms.DialogResult.OK Then
                MessageBox.Show("エクスポート処理を取り消しました。",
                                "エクスポート中止",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim SaveFileDialogF020 As SaveFileDialog = New SaveFileDialog()

            'ファイル名はここで指定できます。空の文字列ならファイル名無指定
            SaveFileDialogF020.FileName = SelectName & "_" & Now.ToString("yyyyMMdd") & ".xlsx"

            ' [ファイルの種類]に表示される選択肢を指定します
            ' 「すべてのファイル(*.*)|*.*」と指定するとすべてのファイルが表示されます
            SaveFileDialogF020.Filter = "Excel Files (*.xlsx) | *.xlsx"

            'ダイアログボックスのタイトルを指定します
            SaveFileDialogF020.Title = "保存先のファイルを指定してください"

            'ダイアログを表示する
            If SaveFileDialogF020.ShowDialog() = DialogResult.OK Then
                '選択したファイル名と拡張子を取得する
                Dim FilePathName As String = SaveFileDialogF020.FileName
                Dim FileExtension As String = System.IO.Path.GetExtension(FilePathName)

                If FileExtension.ToLower() <> ".xlsx" Then
                    MessageBox.Show("ファイルの拡張子が不正です。",
                                    "エラー",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    Exit Sub
                End If

                '2020/11/13 EXCELファイル名に括弧が含まれている場合、ブランクファイルがエラーになるため対応
                If FilePathName.Contains("[") = True Or FilePathName.Contains("]") = True Then
                    MessageBox.Show("フォルダ名またはファイル名に、Excelで使用できない文字である括弧（[,]）が含まれている為、エクスポートできません。" & vbCrLf & "出力先フォルダーまたはファイル名を見直してください。",
                                    "エラー",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    Exit Sub
                End If

                'Excelファイル名上限チェック 2020/3/2
                If FilePathName.Length > 218 Then
                    MessageBox.Show("ファイル名の文字数は、フォルダ名を含めて218文字以内とする必要があります。" & vbCrLf & "出力先フォルダーを変更するか、またはファイル名を短くしてください。",
                                    "エラー",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    Exit Sub
                End If

                'パスワード追加
                Dim frmF110 As VALRIRO110

                frmF110 = New VALRIRO110
                frmF110.ShowDialog()

                ' Only Cancel aborts here; any other result of VALRIRO110 continues the export.
                If frmF110.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    frmF110.Dispose()
                    MessageBox.Show("エクスポート処理を取り消しました。",
                                    "エクスポート中止",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                End If
                frmF110.Dispose()

                Dim stream As System.IO.StreamReader

                ' The check distinguishes a new target from a locked one. FileNotFoundException
                ' must be caught before IOException, which it derives from; otherwise a file that
                ' does not exist yet would be reported as open.
                Try
                    '読み取り専用で開く
                    stream = New System.IO.StreamReader(FilePathName, System.Text.Encoding.GetEncoding("Shift_JIS"))
                    'ファイルを閉じる
                    stream.Close()


                Catch ioe As System.IO.FileNotFoundException
                Catch ioe As System.IO.IOException
                    MessageBox.Show("エクスポート対象のファイルが開いています。" & vbCrLf &
                                    "ファイルを閉じてから、再度実行してください。",
                                    "エクスポート中止",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                End Try

                ' VALRIRO111 receives only the target path and performs the export modally.
                Dim frmF111 As New VALRIRO111
                frmF111.FileName = SaveFileDialogF020.FileName
                frmF111.ShowDialog()

            Else
                MessageBox.Show("エクスポート処理を取り消しました。",
                                "エクスポート中止",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
            End If

            gfrmF040.Close()
            gfrmF040.Dispose()


        Catch ex As Exception
            VALRIROComMsg.fn_ShowSysErrMsg(VALRIROComDef.ERR_CD_B999, "エクスポート")
        Finally
            gfrmF040.Dispose()
            'ロールバック
            gfrmF020.lblKEYDT.Text = strKEYDT
        End Try


    End Sub

    Private Sub txtF020009_GotFocus(sender As Object, e As EventArgs) Handles txtF020009.GotFocus
        Call fn_Focus(Me.Name, txtF020009, ",", 0)
    End Sub

    Private Sub txtF020009_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtF020009.KeyPress
        ' Only digits, the period and backspace get through; every other character is marked
        ' handled and dropped, including control characters such as Ctrl+V.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> "." And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtF020009_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtF020009.Validating

    End Sub
End Class
