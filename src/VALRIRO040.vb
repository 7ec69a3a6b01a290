''' <summary>
''' A selection dialog that centres itself, has FAHSM1 clear and fill the grid, and focuses the row
''' FAHSM1 reports to highlight. The select button or a double-click passes the chosen row index to
''' FAHSM1.sb_F040_LineDisp and then closes the form.
''' </summary>
Public Class VALRIRO040
    ''=========================================================
    ''Form Load処理
    ''=========================================================
    Private Sub VALRIRO040_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''「タイトル」
        Text = "ヘルスメイト"
        ''「画面サイズ」
        Left = (Screen.PrimaryScreen.Bounds.Width - Width) / 2
        ' Vertical centring subtracts 34 from the free height first, e.g. screen 1080, form 400
        ' gives (1080-400-34)/2 = 323.
        Top = (Screen.PrimaryScreen.Bounds.Height - Height - 34) / 2
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = True
        KeyPreview = True
        ''「画面初期化処理」
        Call FAHSM1.sb_F040_Clear(Me)
        ''「画面表示処理」
        Call FAHSM1.sb_F040_Disp(Me)
        ' Setting column 0 of the returned row as current also moves CurrentRow, which the next
        ' line relies on to select the whole row.
        grdF040000.CurrentCell = grdF040000(0, FAHSM1.fn_F040_GetHightLight(Me))
        grdF040000.Rows(grdF040000.CurrentRow.Index).Selected = True
        grdF040000.Focus()
    End Sub
    ''=========================================================
    ''選択ボタンがクリックされた場合の処理
    ''=========================================================
    Private Sub btnF040091_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF040091.Click
        Call FAHSM1.sb_F040_LineDisp(Me, grdF040000.CurrentRow.Index)
        Close()
    End Sub
    ''=========================================================
    ''取消ボタンがクリックされた場合の処理
    ''=========================================================
    Private Sub btnF040092_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF040092.Click
        ' Closes without calling sb_F040_LineDisp, so no row is passed on.
        Me.Close()
    End Sub
    ''=========================================================
    ''一覧ダブルクリック
    ''=========================================================
    Private Sub grdF040000_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdF040000.CellDoubleClick
        ''明細行表示処理
        FAHSM1.sb_F040_LineDisp(Me, e.RowIndex)
        ' Closing comes after the row is handed over, the same order as the select button.
        Me.Close()
    End Sub
    ''=========================================================
    ''一覧クリック
    ''=========================================================
    Private Sub grdF040000_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdF040000.CellContentClick
    End Sub
End Class
