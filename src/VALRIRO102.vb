''' <summary>
''' Shown by VALRIRO101 when the import workbook's name matches a saved child. It lists that
''' name's records (sb_F102_Disp); 上書き returns OK with udate = the chosen record's key, 新規登録
''' (Button1, which sb_F102_Disp clicks when there is no record) returns Yes, 取消 returns Cancel.
''' </summary>
Public Class VALRIRO102
    Public uname As String
    Public udate As String

    Private Sub VALRIRO102_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

        '一覧表示
        Call FAHSM1.sb_F102_Disp(Me)
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.CurrentCell = DataGridView1(0, FAHSM1.fn_F102_GetHightLight(Me))
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Selected = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If DataGridView1.CurrentRow Is Nothing Then Return
        ' Column 3 holds the key of the record to overwrite.
        udate = DataGridView1.CurrentRow.Cells(3).Value
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
