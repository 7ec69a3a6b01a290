''' <summary>
''' パスワード追加: btnF020102 opens it before the export. OK hands the password (empty for none)
''' to gfrmF020.ExPass when both entries are the same; キャンセル cancels the export.
''' </summary>
Public Class VALRIRO110

    Private Sub VALRIRO110_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォームタイトル表示
        Me.Text = "ヘルスメイト"

        'フォームを中央に移動
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2

        Me.FormBorderStyle = FormBorderStyle.FixedSingle

        'ボタン制御
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.KeyPreview = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text <> TextBox2.Text Then
            MessageBox.Show("パスワードと確認用のパスワードが一致しません。" & vbCrLf & "同じパスワードを入力してください。",
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            TextBox2.Focus()
            Exit Sub
        End If

        gfrmF020.ExPass = TextBox1.Text
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
