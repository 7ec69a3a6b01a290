' Login window for the application. On load it shows the office name and version, and it enlarges
' itself to show a splash image only when splash01.png exists in gsDATAFOLDER and unsplash01.csv
' does not. Login, export and import all first check the entered credentials with fn_F010_DATA. On
' success, login hides this form and opens VALRIRO020, while export and import open VALRIRO012
' with gsF012BTN set to SAVE or REST. Closing this form always runs sb_End.
Imports System.IO
Public Class VALRIRO010

    Private Sub VALRIRO010_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'タイトル
        Me.Text = "ヘルスメイト"
        '事業所名表示
        lblIPNAM.Text = fn_GET_SYSINI(2)
        'バージョン
        lblVER.Text = "V3N 1.0"

        'UNSPLASH
        If File.Exists(gsDATAFOLDER & "splash01.png") And Not File.Exists(gsDATAFOLDER & "unsplash01.csv") Then
            ' The splash layout gives a 954x660 panel and a 954x620 image area. That leaves a 40
            ' px strip at the bottom, where the checkbox (Top 630) and close button (Top 622) sit.
            Me.Width = 960 : Me.Height = 700
            pnlSPLASH.Left = 0 : pnlSPLASH.Top = 0
            pnlSPLASH.Width = Me.Width - 6 : pnlSPLASH.Height = Me.Height - 40
            pnlSPLASH.Visible = True
            pnlSPLASH_IMG.Left = 0 : pnlSPLASH_IMG.Top = 0
            pnlSPLASH_IMG.Width = pnlSPLASH.Width : pnlSPLASH_IMG.Height = pnlSPLASH.Height - 40
            pnlSPLASH_IMG.Visible = True
            pnlSPLASH_IMG.BackgroundImageLayout = ImageLayout.Center
            ' Image.FromFile keeps the file open until the image is disposed, which the splash
            ' close button does.
            pnlSPLASH_IMG.BackgroundImage = System.Drawing.Image.FromFile(gsDATAFOLDER.Replace("\", "/") & "splash01.png")
            ' Cleared on every load, so the splash is suppressed only when the user ticks this box
            ' before closing it.
            chbF010SPLASH.Checked = False
            pnlSPLASH.Visible = True
            chbF010SPLASH.Top = pnlSPLASH.Height - 30
            btnF020097.Top = pnlSPLASH.Height - 38
        Else
            pnlSPLASH.Visible = False
            ' Without the splash, the form uses the compact 780x250 login size that the splash
            ' close button also restores.
            Me.Width = 780 : Me.Height = 250
        End If
        '画面の位置
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        ' The 34 is added to the height before centring: a 250-high form on a 1080-high screen
        ' gets Top (1080-284)/2 = 398.
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - (Me.Height + 34)) / 2

        'サイズ固定フォームに設定
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.KeyPreview = True
    End Sub

    Private Sub VALRIRO010_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        sb_End()
    End Sub

    '利用者ID
    Private Sub txtF010001_GotFocus(sender As Object, e As EventArgs) Handles txtF010001.GotFocus
        fn_Focus(Me.Name, txtF010001, "", 0)
    End Sub

    '利用者パスワード
    Private Sub txtF010002_GotFocus(sender As Object, e As EventArgs) Handles txtF010002.GotFocus
        fn_Focus(Me.Name, txtF010002, "", 0)
    End Sub

    'ログイン
    Private Sub btnF010091_Click(sender As Object, e As EventArgs) Handles btnF010091.Click
        ' An empty return means the credentials passed; any other value is the error text shown
        ' below.
        Dim msg As String = fn_F010_DATA(Me)
        If msg = "" Then
            '画面を隠す
            Me.Hide()
            ' ShowDialog blocks until the main form closes. Closing this form afterwards raises
            ' FormClosed and so sb_End.
            gfrmF020 = New VALRIRO020
            gfrmF020.ShowDialog()
            gfrmF020.Close()
            gfrmF020.Dispose()
            Me.Close()
        Else    'エラーMSG
            MessageBox.Show(msg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    '終了
    Private Sub btnF010099_Click(sender As Object, e As EventArgs) Handles btnF010099.Click
        Me.Close()
    End Sub

    'スプラッシュを閉じる
    Private Sub btnF020097_Click(sender As Object, e As EventArgs) Handles btnF020097.Click
        pnlSPLASH.Visible = False
        If chbF010SPLASH.Checked Then
            ' The name and extension passed here match the unsplash01.csv file that Load checks
            ' for when deciding whether to show the splash.
            Call cfn_TXExec("unsplash01", False, ".csv")
        End If
        ' Releases the splash image and its open file before the form shrinks back to login size.
        pnlSPLASH_IMG.BackgroundImage.Dispose()
        Me.Width = 780 : Me.Height = 250
        '画面の位置
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - (Me.Height + 34)) / 2
        txtF010001.Focus()
    End Sub

    Private Sub btnManual_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        Try
            ' Opens MANUAL.PDF from the application folder through the shell. Any failure,
            ' including a missing file, gives the same message.
            System.Diagnostics.Process.Start(cfn_AppPath() & "\MANUAL.PDF", "")
        Catch ex As Exception
            MessageBox.Show("操作説明書がありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub DataExport(sender As Object, e As EventArgs) Handles btnF010095.Click
        Try
            'データエクスポート
            Dim msg As String = fn_F010_DATA(Me)
            If msg = "" Then
                ' Global mode flag set before VALRIRO012 is created: export uses SAVE, import uses
                ' REST.
                gsF012BTN = "SAVE"
                gfrmF012 = New VALRIRO012
                gfrmF012.ShowDialog()
                gfrmF012.Close()
                gfrmF012.Dispose()
                ' The password is cleared after the dialog, so another action needs it typed
                ' again.
                txtF010002.Text = ""
                txtF010002.Focus()
            Else    'エラーMSG
                MessageBox.Show(msg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub DataImport(sender As Object, e As EventArgs) Handles btnF010096.Click
        Try
            'データインポート
            Dim msg As String = fn_F010_DATA(Me)
            If msg = "" Then
                gsF012BTN = "REST"
                gfrmF012 = New VALRIRO012
                gfrmF012.ShowDialog()
                gfrmF012.Close()
                gfrmF012.Dispose()
                txtF010002.Text = ""
                txtF010002.Focus()
            Else    'エラーMSG
                MessageBox.Show(msg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As ApplicationException
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '********************************************************************************
    '*　機能： テキストボックスの背景色設定
    '*
    '*　戻値： なし
    '*********************************************************************************
    Private Sub txtBCOLOR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtF010002.Enter, txtF010001.Enter
        ' On Enter, ActiveControl is the textbox being entered, so it takes the highlight colour
        ' from gibR, gibG and gibB.
        Me.ActiveControl.BackColor = Color.FromArgb(gibR, gibG, gibB)
    End Sub
    Private Sub txtBCOLOR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtF010002.Leave, txtF010001.Leave
        Try
            ' Tries TextBox first, then MaskedTextBox, so the same handler can reset either kind;
            ' other sender types are ignored.
            Dim txtb As TextBox = CType(sender, TextBox)
            txtb.BackColor = Color.FromKnownColor(KnownColor.Window)
        Catch ex As Exception
            Try
                Dim txtb As MaskedTextBox = CType(sender, MaskedTextBox)
                txtb.BackColor = Color.FromKnownColor(KnownColor.Window)
            Catch
                '正規表現用テキストボックスフォーカス外れる
            End Try
        End Try
    End Sub

    Private Sub btnBCOLOR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF010091.Enter
        ' The button's own colour is kept in gcBEFColor so that Leave can put it back.
        gcBEFColor = Me.ActiveControl.BackColor
        Me.ActiveControl.BackColor = Color.FromArgb(gibR_B, gibG_B, gibB_B)
    End Sub
    Private Sub btnBCOLOR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF010091.Leave
        Try
            Dim btnb As Button = CType(sender, Button)
            btnb.BackColor = gcBEFColor
        Catch ex As Exception
        End Try
    End Sub


End Class
