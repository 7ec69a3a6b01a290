''' <summary>
''' Lets the user save the whole data folder as a password-protected .bak file or restore that
''' folder from one; the value of gsF012BTN decides which of the two buttons is shown.
''' </summary>
Public Class VALRIRO012
    ''' <summary>
    ''' With gsF012BTN equal to "SAVE", only the save button is shown. Any other value shows only
    ''' the restore button. In that case the button caption, the hint text and whether the password
    ''' box can be edited depend on whether the BACKUP/FORCE_EXTRACT setting is "ON".
    ''' </summary>
    Private Sub VALRIRO012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "ヘルスメイト"

        '--- フォームの位置指定 ---
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        ' The window is centred horizontally and placed 17 pixels above vertical centre. For
        ' example, a 1080-pixel-high screen and a 600-pixel form give (1080 - 600 - 34) / 2 = 223
        ' instead of 240.
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.KeyPreview = True

        If gsF012BTN = "SAVE" Then

            Me.BackColor = Color.White
            btnF012095.Visible = True
            btnF012096.Visible = False
            btnF012095.Enabled = True
            lblMSG01.Text = "ここで入力したパスワードは復元時に必要です。"

        Else
            ' In force-extract mode the typed password is not used, because the restore reads the
            ' password stored inside the .bak file, so the box is disabled.
            If cfn_GetSINI("BACKUP", "FORCE_EXTRACT", "NOINVALID") = "ON" Then
                btnF012096.Text = "データ復元開始(パスワードスルーモード)"
                txtF012002.Enabled = False
                lblMSG01.Text = ".bakのパスワードは復元終了時メッセージボックスに表示します。"
            Else

                btnF012096.Text = "データ復元開始"
                txtF012002.Enabled = True
                lblMSG01.Text = "このパスワードは保存時に指定したパスワードでログインパスワードではありません。"
            End If

            btnF012096.ForeColor = Color.Red
            Me.BackColor = Color.PapayaWhip
            btnF012095.Visible = False
            btnF012096.Visible = True
            btnF012096.Enabled = True

        End If

    End Sub
    Private Sub txtF012002_GotFocus(sender As Object, e As EventArgs) Handles txtF012002.GotFocus

        fn_Focus(Me.Name, txtF012002, "", 0)

    End Sub

    Private Sub txtBCOLOR_Enter(sender As Object, e As EventArgs) Handles txtF012002.Enter

        ' Colours whichever control is active when focus arrives; this handler is wired only to
        ' the password box's Enter event.
        Me.ActiveControl.BackColor = Color.FromArgb(gibR, gibG, gibB)

    End Sub
    Private Sub txtBCOLOR_Leave(sender As Object, e As EventArgs) Handles txtF012002.Leave

        Try
            ' If sender is not a TextBox, the cast throws and the MaskedTextBox cast is tried
            ' instead; a sender of any other type is left unchanged with no error.
            Dim txtWK As TextBox = sender
            txtWK.BackColor = Color.FromKnownColor(KnownColor.Window)
        Catch ex As Exception
            Try
                Dim txtWK As MaskedTextBox = sender
                txtWK.BackColor = Color.FromKnownColor(KnownColor.Window)
            Catch exx As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Validates the password, picks a starting folder, zips the data folder into memory, and then
    ''' writes the header and encrypted zip to the chosen file. After that it remembers the chosen
    ''' folder and closes the form.
    ''' </summary>
    Private Sub DataExport(sender As Object, e As EventArgs) Handles btnF012095.Click

        Try

            Dim paths As String = "savepath.csv"
            Dim pathpath As String = gsDATAFOLDER + paths
            Dim backpath As String = String.Empty
            Dim outpass As String = txtF012002.Text

            ' The pattern is anchored, so the whole text must be 8 or more ASCII letters or
            ' digits: "abc12345" passes, while "abc 1234" (space) or a 7-character password fails.
            Dim reg As New System.Text.RegularExpressions.Regex("^[0-9A-Za-z]{8,}$")

            If Not reg.IsMatch(outpass) Then
                Throw New Exception("パスワードは英数8文字以上で設定して下さい")

            End If

            ' savepath.csv holds the last folder used for a backup. Line breaks are stripped so
            ' that a trailing newline does not end up in the path, and a missing or empty file
            ' falls back to the desktop.
            If System.IO.File.Exists(pathpath) Then
                Dim paths_sr As New System.IO.StreamReader(pathpath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                'ファイルを読み込む
                backpath = paths_sr.ReadToEnd()
                backpath = backpath.Replace(vbCr, "").Replace(vbLf, "")
                paths_sr.Close()
                paths_sr.Dispose()
            End If
            If backpath.Length < 1 Then
                backpath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            End If

            Dim backupSource As String = gsDATAFOLDER

            If Not System.IO.Directory.Exists(backupSource) Then
                Throw New ApplicationException("データが存在しません")
            End If
            Dim filePath = showSaveFileDialog(backpath, $"VALRIRO({Date.Now:yyyy-MM-dd HHmmss}).bak")

            ' Nothing means the dialog was cancelled; nothing is written and the form stays open.
            If Not IsNothing(filePath) Then

                Using ms As New System.IO.MemoryStream()

                    ' The zip is built in memory before the FileStream is opened, so a failure
                    ' while zipping leaves no partial .bak file behind.
                    CreateZipArchiveFromDirectory(backupSource, ms)

                    Using fs As New System.IO.FileStream(filePath, System.IO.FileMode.Create)
                        ' The file layout is a 4-byte length, then the masked password bytes, then
                        ' the encrypted zip, and DataImport reads it back in that same order. The
                        ' length counts UTF-16 bytes, so an 8-character password stores 16.
                        Dim pbyte As Byte() = System.Text.Encoding.Unicode.GetBytes(outpass)
                        Dim intByte As Byte() = BitConverter.GetBytes(pbyte.Length) 'パスワードの長さは４バイト固定
                        fs.Write(intByte, 0, 4)

                        For i As Integer = 0 To pbyte.Length - 1
                            ' Each byte is XORed with a mask built only from the byte count and
                            ' the index. With 16 bytes, index 0 uses 0 Xor 165 and index 1 uses 16
                            ' Xor 165. Applying the same loop again restores the original bytes,
                            ' which is what DataImport does.
                            pbyte(i) = pbyte(i) Xor (((pbyte.Length * i) Mod 256) Xor 165)
                        Next
                        fs.Write(pbyte, 0, pbyte.Length)
                        ' The key comes from outpass, the typed string, not from pbyte, whose
                        ' bytes have just been masked in place.
                        Dim crypt As New CryptoClass(outpass, "over8byte")

                        crypt.EncryptStreamWrite(ms, fs)

                    End Using
                End Using
                '↑やり方逆すり違えるな！！

                Dim pathsVal As New List(Of String)(filePath.Split(System.IO.Path.DirectorySeparatorChar))
                ' Drops the file name to keep its folder. For example, C:\Backups\x.bak splits
                ' into C:, Backups, x.bak, and rejoining the first two gives C:\Backups.
                pathsVal.RemoveAt(pathsVal.Count - 1)
                backpath = String.Join(System.IO.Path.DirectorySeparatorChar, pathsVal)

                ' Only a successful save rewrites this file, so the next save or restore dialog
                ' opens in the folder used last.
                Dim paths_sw As New System.IO.StreamWriter(pathpath, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                'ファイルを上書きする
                paths_sw.Write(backpath)
                'ファイルを閉じる
                paths_sw.Close()
                paths_sw.Dispose()

                ' Disabled so that a second click cannot start another save before the form
                ' closes.
                btnF012095.Enabled = False
                MessageBox.Show("保存完了", "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Close()

            End If

        Catch exs As Exception
            ' Validation failures and file errors both land here; the form stays open with focus
            ' back on the password box.
            MessageBox.Show(exs.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtF012002.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' After confirmation, this validates the password and opens a chosen .bak file. It reads the
    ''' header and decrypts the zip into memory, swaps the decrypted contents in for the data
    ''' folder, copies the application's csv and png files over them, and then removes the old copy.
    ''' </summary>
    Private Sub DataImport(sender As Object, e As EventArgs) Handles btnF012096.Click

        Try
            Dim dr As DialogResult = MessageBox.Show("すべてのデータを削除し復元します。" & vbCrLf &
                                             "続行しますか？", "警告",
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            ' The default button is Button2 (No), so pressing Enter on the warning cancels the
            ' restore.
            If dr = DialogResult.No Then
                Exit Sub
            End If


            Dim paths As String = "savepath.csv"
            Dim pathpath As String = gsDATAFOLDER + paths
            Dim backpath As String = String.Empty
            Dim outpass As String = txtF012002.Text
            ' Unlike the save check, this pattern is not anchored, so any text containing a run of
            ' at least eight word characters matches.
            Dim reg As New System.Text.RegularExpressions.Regex("[\w\d]{8,}")

            ' In force-extract mode the typed password is not checked at all.
            If Not reg.IsMatch(outpass) And cfn_GetSINI("BACKUP", "FORCE_EXTRACT", "NOINVALID") <> "ON" Then
                Throw New Exception("パスワードは英数8文字以上で設定して下さい")

            End If
            If System.IO.File.Exists(pathpath) Then
                Dim paths_sr As New System.IO.StreamReader(pathpath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                'ファイルを読み込む
                backpath = paths_sr.ReadToEnd()
                backpath = backpath.Replace(vbCr, "").Replace(vbLf, "")
                paths_sr.Close()
                paths_sr.Dispose()
            End If
            If backpath.Length < 1 Then
                backpath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            End If
            Dim targetPath = gsDATAFOLDER

            Dim filePath = showOpenFileDialog(backpath)
            Dim bakDir As String = Nothing

            If IsNothing(filePath) Then
                Throw New ApplicationException("ファイルが存在しません")

            End If

            Using ms As New System.IO.MemoryStream()
                Using fs As New System.IO.FileStream(filePath, System.IO.FileMode.Open)
                    '強制展開モード時はパスワード無し
                    If cfn_GetSINI("BACKUP", "FORCE_EXTRACT", "NOINVALID") = "ON" Then
                        ' In force-extract mode, the stored password is read and unmasked with the
                        ' same XOR loop used when saving. It then becomes the decryption key and
                        ' is shown in the completion message.
                        Dim passByte As Byte() = New Byte(3) {}
                        fs.Read(passByte, 0, 4)
                        Dim passInt As Int32 = BitConverter.ToInt32(passByte, 0)
                        '本来はパスワードを読み込まないと復号化は無理だが、表示のため読み込み
                        passByte = New Byte(0 To passInt - 1) {}
                        fs.Read(passByte, 0, passInt)
                        For i As Integer = 0 To passByte.Length - 1
                            passByte(i) = passByte(i) Xor (((passByte.Length * i) Mod 256) Xor 165)
                        Next
                        outpass = System.Text.Encoding.Unicode.GetString(passByte)
                    Else
                        Dim passByte As Byte() = New Byte(3) {}
                        fs.Read(passByte, 0, 4)
                        Dim passInt As Int32 = BitConverter.ToInt32(passByte, 0)
                        'パスワードを読み飛ばす
                        fs.Seek(passInt, System.IO.SeekOrigin.Current)
                    End If
                    Dim crypt As New CryptoClass(outpass, "over8byte")

                    ' A wrong key fails here, before anything is moved, so the existing data
                    ' folder is left as it was.
                    If Not crypt.DecryptStreamRead(fs, ms) Then
                        Throw New ApplicationException("保存時に指定したパスワードと違います。")
                    End If

                End Using

                If System.IO.Directory.Exists(targetPath) Then
                    ' The current data is moved to a timestamped folder under gsAPP_DATA. The data
                    ' folder is then recreated empty before the decrypted zip is extracted into
                    ' it.
                    bakDir = gsAPP_DATA + "\FAHSDATA_" + DateTime.Now.ToString("yyyyMMddHHmmss")
                    System.IO.Directory.Move(targetPath, bakDir + "\")
                End If

                System.IO.Directory.CreateDirectory(targetPath)
                ExtractZipArchiveForDirectory(ms, targetPath)

            End Using

            Try
                ' Every csv and png in cfn_AppPath overwrites the same-named file from the backup;
                ' any error in this copying is ignored.
                Dim appFiles = System.IO.Directory.GetFiles(cfn_AppPath, "*.csv")
                For i As Integer = 0 To UBound(appFiles)
                    System.IO.File.Copy(appFiles(i),
                                        gsDATAFOLDER & System.IO.Path.GetFileName(appFiles(i)), True)
                Next
                appFiles = Nothing
                appFiles = System.IO.Directory.GetFiles(cfn_AppPath, "*.png")
                If Not appFiles Is Nothing Then
                    For i As Integer = 0 To UBound(appFiles)
                        System.IO.File.Copy(appFiles(i),
                                        gsDATAFOLDER & System.IO.Path.GetFileName(appFiles(i)), True)
                    Next
                End If

            Catch exc1 As Exception

            End Try

            If cfn_GetSINI("BACKUP", "FORCE_EXTRACT", "NOINVALID") = "ON" Then
                MessageBox.Show("復元完了!Pass=" & outpass, "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("復元完了", "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Try
                ' The moved copy is deleted only after the success message. If extraction or a
                ' later step throws, the code never reaches this point and the copy remains under
                ' gsAPP_DATA.
                If bakDir <> Nothing Then
                    System.IO.Directory.Delete(bakDir, True)

                End If

            Catch exx As Exception

            End Try

            btnF012096.Enabled = False
            Me.Close()

        Catch exs As ApplicationException
            ' ApplicationException and all other exceptions are handled the same way: the message
            ' is shown and focus returns to the password box.
            MessageBox.Show(exs.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtF012002.Focus()

        Catch exs As Exception
            MessageBox.Show(exs.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtF012002.Focus()

        End Try

    End Sub
    ''' <summary>
    ''' 保存ファイル選択
    ''' </summary>
    ''' <param name="initialDirectory"></param>
    ''' <param name="defaultFileName"></param>
    ''' <returns></returns>
    Private Function showSaveFileDialog _
        (Optional ByVal initialDirectory As String = Nothing,
         Optional ByVal defaultFileName As String = Nothing) As String

        ' A missing initial folder falls back to ".\". RestoreDirectory puts the process's current
        ' directory back after the dialog closes, and OverwritePrompt asks before an existing file
        ' is replaced.
        Dim dialog As New SaveFileDialog() With {
        .FileName = IIf(IsNothing(defaultFileName), "", defaultFileName),
        .InitialDirectory = IIf(IsNothing(initialDirectory), ".\", initialDirectory),
        .Filter = "FAHSバックアップファイル(*.bak;)|*.bak|すべてのファイル(*.*)|*.*",
        .FilterIndex = 1,
        .Title = "保存先を選択してください",
        .RestoreDirectory = True,
        .CheckPathExists = True,
        .OverwritePrompt = True
        }

        '↓　フォルダ選択ダイアログを表示する
        If dialog.ShowDialog() = DialogResult.OK Then
            Return dialog.FileName
        End If
        dialog = Nothing


        ' Reached when the dialog is not closed with OK; callers treat Nothing as a cancel.
        Return Nothing

    End Function
    ''' <summary>
    ''' 読込ファイル選択
    ''' </summary>
    ''' <param name="initialDirectory"></param>
    ''' <param name="defaultFileName"></param>
    ''' <returns></returns>
    Private Function showOpenFileDialog _
        (Optional ByVal initialDirectory As String = Nothing,
         Optional ByVal defaultFileName As String = Nothing) As String

        ' CheckFileExists means only an existing file can be returned, so DataImport can open it
        ' with FileMode.Open.
        Dim dialog As New OpenFileDialog() With {
        .FileName = IIf(IsNothing(defaultFileName), "", defaultFileName),
        .InitialDirectory = IIf(IsNothing(initialDirectory), ".\", initialDirectory),
        .Filter = "FAHSバックアップファイル(*.bak;)|*.bak|すべてのファイル(*.*)|*.*",
        .FilterIndex = 1,
        .Title = "復元するファイル名を選択してください",
        .RestoreDirectory = True,
        .CheckPathExists = True,
        .CheckFileExists = True
        }

        '↓　フォルダ選択ダイアログを表示する
        If dialog.ShowDialog() = DialogResult.OK Then
            Return dialog.FileName
        End If
        dialog = Nothing


        ' Cancelling returns Nothing, which DataImport turns into a "file does not exist" error.
        Return Nothing

    End Function

End Class
