''' <summary>
''' Password prompt for a protected import workbook. btnF020101 opens it when the workbook does not
''' open without a password and reads TextBox1 after OK; キャンセル (or closing it) cancels the import.
''' </summary>
Public Class VALRIRO100

    Private Sub VALRIRO100_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

End Class
