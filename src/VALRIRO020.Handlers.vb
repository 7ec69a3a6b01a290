' Handles the events of a form where a date and two decimal readings, plus an optional third one
' in txtF020009, are entered, checked and passed to FAHSM1 routines for saving, deleting and
' redisplay. Most handlers pass the form itself (Me) to those routines, so they work on its
' controls directly. State shared between handlers sits in FAHSM1 fields such as gfrmF030,
' gfrmF051 to gfrmF054, bF030Cancel and the saved button colours. Load sizes and shows the form,
' then clears and displays data and focuses the date field. Each field's Validating handler
' cancels the focus change on bad input, chart buttons open modeless VALRIRO050 windows,
' maintenance buttons open modal dialogs and then redisplay, and closing fades the form out.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Partial Friend Class VALRIRO020
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"

    ''' <summary>
    ''' Lazily keeps one instance: a new VALRIRO020 is built when none is stored or the stored one
    ''' is disposed. m_InitializingDefInstance is True only while that constructor runs. The setter
    ''' replaces the stored reference without closing or disposing the previous form.
    ''' </summary>
    Public Shared Property DefInstance() As VALRIRO020
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New VALRIRO020()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name sets the getter's return value, so callers always get
            ' the stored instance.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property

#End Region

    Public Property SecName As String
    Public Property ImpData As String
    Public Property ExPass As String

    Private Sub VALRIRO020_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Dim pt As New System.Drawing.Drawing2D.GraphicsPath
        ' The Region limits painting and clicks to an ellipse 200 wide and 50 high whose top
        ' starts 13 pixels above the button. The x offsets 2 and -25 shift it sideways, so the two
        ' buttons are rounded on different sides.
        pt.AddEllipse(New Rectangle(2, -13, 200, 50))
        btnF020101.Region = New Region(pt)

        Dim pt2 As New System.Drawing.Drawing2D.GraphicsPath
        pt2.AddEllipse(New Rectangle(-25, -13, 200, 50))
        btnF020102.Region = New Region(pt2)

        'タイトル
        Me.Text = "ヘルスメイト"

        '画面サイズ設定
        Dim UNDERHEIGHT As Integer = Screen.PrimaryScreen.Bounds.Height - Screen.GetWorkingArea(Me).Height
        ' UNDERHEIGHT is full screen height minus working-area height. For example, a 1080 screen
        ' with a 1040 working area gives 40, so the height is capped at 768 - 40 = 728.
        Me.Width = Screen.GetWorkingArea(Me).Width
        Me.Height = Screen.GetWorkingArea(Me).Height
        If Me.Width > 1366 Then Me.Width = 1366
        If Me.Height > 768 - UNDERHEIGHT Then Me.Height = 768 - UNDERHEIGHT
        Me.MinimumSize = New Size(200, 200)
        ' MaximumSize uses the same 1366 and 768 - UNDERHEIGHT caps, so resizing by hand cannot
        ' exceed the starting limits.
        Me.MaximumSize = New Size(1366, 768 - UNDERHEIGHT)

        ' Centres on the full screen bounds, not the working area. With a 1920-wide screen and
        ' width 1366 this gives Left 277. The extra 34 in the Top formula lifts the form by 17
        ' pixels. The / results are Doubles converted to Integer on assignment.
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height - 34) / 2

        ' Shown before the border, scrolling and data setup, so the window is already visible
        ' while the later FAHSM1 calls run.
        Me.Show()

        Me.FormBorderStyle = FormBorderStyle.Sizable
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        ' KeyPreview must be True for FormENTER_KeyDown to see Enter before the focused control
        ' does.
        Me.KeyPreview = True

        Me.AutoScroll = True
        Me.AutoScrollMinSize = New Size(100, 100)

        FAComST.csb_DoEvents()
        lblIPNAM.Text = FAHSM1.fn_GET_SYSINI(2) '団体名
        '---------------------------------------------------------------------------
        '処理    : クリア
        '---------------------------------------------------------------------------
        FAHSM1.sb_F020_Clear(Me)
        FAComST.csb_DoEvents()
        ' False is passed here at start-up, whereas the maintenance buttons redisplay with True.
        FAHSM1.sb_F020_Disp(Me, False)
        ' Focusing the date field runs mtxF020001_GotFocus, which turns the IME off and selects
        ' the text.
        mtxF020001.Focus()
        mtxF020001.SelectAll()
    End Sub

    Private Sub VALRIRO020_Activated(eventSender As Object, eventArgs As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and blocks it on purpose: controls are disabled, an optional splash
    ''' image from the data folder stays up for 1 second, then there is a 0.5 second pause and a
    ''' fade-out.
    ''' </summary>
    Private Sub VALRIRO020_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        Dim y As Integer
        Me.Enabled = False
        If File.Exists(FAComST.gsDATAFOLDER & "splash99.png") Then
            Me.AutoScroll = False
            pnlSPLASH.Left = 0
            pnlSPLASH.Top = 0
            pnlSPLASH.Width = Me.Width - 8
            pnlSPLASH.Height = Me.Height - 40
            pnlSPLASH.Visible = True
            pnlSPLASH.BackgroundImageLayout = ImageLayout.Center
            ' The load path has its backslashes replaced by forward slashes, while the File.Exists
            ' check above uses the path unchanged.
            pnlSPLASH.BackgroundImage = Image.FromFile(FAComST.gsDATAFOLDER.Replace("\", "/") & "splash99.png")
            FAComST.csb_DoEvents()
            Thread.Sleep(1000)
        End If

        FAComST.csb_DoEvents()
        Thread.Sleep(500)

        ' y takes 90, 80, ... 0, which is 10 steps, so opacity goes from 0.9 to 0 over about 500
        ' ms.
        For y = 90 To 0 Step -10
            Me.Opacity = y / 100
            FAComST.csb_DoEvents()
            Thread.Sleep(50)
        Next
    End Sub

    Private Sub VALRIRO020_Closed(eventSender As Object, eventArgs As EventArgs) Handles Me.Closed
    End Sub

    Private Sub mtxF020001_GotFocus(sender As Object, e As EventArgs) Handles mtxF020001.GotFocus
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        mtxF020001.ImeMode = ImeMode.Disable
        ' Selecting everything lets a typed date overwrite the old one.
        mtxF020001.SelectAll()
    End Sub

    Private Sub mtxF020001_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mtxF020001.Validating
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        Dim Ret As String
        ' An empty date becomes today's date in yyyyMMdd form before validation, so leaving the
        ' field blank never raises an error.
        If mtxF020001.Text = "" Then
            mtxF020001.Text = Now.ToString("yyyyMMdd")
        End If
        ' fn_DTE_Validating returns an error message, or "" on success. On failure the message is
        ' shown and e.Cancel keeps focus in the date field, and only on success is the grid
        ' highlight refreshed.
        Ret = FAHSM1.fn_DTE_Validating(mtxF020001, True, 8)
        If Ret <> "" Then
            MessageBox.Show(Ret, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
        End If

        FAHSM1.sb_F020_GridHightLight(Me)
    End Sub

    Private Sub txtF020002_GotFocus(sender As Object, e As EventArgs) Handles txtF020002.GotFocus
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        FAHSM1.fn_Focus(Me.Name, txtF020002, ",", 0)
    End Sub

    ''' <summary>
    ''' Lets only digits 0 to 9, "." and Backspace through, so letters and "-" are swallowed. The
    ''' filter does not stop several dots from being typed, so fn_NUM_Validating still has to check
    ''' the result.
    ''' </summary>
    Private Sub txtF020002_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtF020002.KeyPress
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        If (e.KeyChar < "0" Or e.KeyChar > "9") And
                e.KeyChar <> "." And
                e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtF020002_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtF020002.Validating
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        Dim Ret As String
        ' A non-empty return from fn_NUM_Validating with format "###.0" means the value is
        ' rejected. Focus stays put without a message here, and lblF020004 is cleared.
        Ret = FAHSM1.fn_NUM_Validating(txtF020002, "###.0")
        If Ret <> "" Then
            e.Cancel = True
            lblF020004.Text = ""
            Exit Sub
        End If

        ' Both readings are sent through cfn_NullZERO, so editing either field recomputes with the
        ' current values of both plus the date text.
        FAHSM1.sb_F020_NenSei(Me, FAComST.cfn_NullZERO(txtF020002.Text), FAComST.cfn_NullZERO(txtF020003.Text), mtxF020001.Text, 2)

    End Sub

    Private Sub txtF020003_GotFocus(sender As Object, e As EventArgs) Handles txtF020003.GotFocus
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        FAHSM1.fn_Focus(Me.Name, txtF020003, ",", 0)
    End Sub

    Private Sub txtF020003_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtF020003.KeyPress
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        If (e.KeyChar < "0" Or e.KeyChar > "9") And
                e.KeyChar <> "." And
                e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtF020003_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtF020003.Validating
        '---------------------------------------------------------------------------
        '機能    : 入力チェック
        '引数    : sender    ：イベントソース
        '          e         ：イベント引数
        '返り値  : 
        '機能説明: 
        '備考    : 
        '---------------------------------------------------------------------------
        Dim Ret As String
        ' Same check as txtF020002_Validating, except that lblF020004 is not cleared on failure.
        Ret = FAHSM1.fn_NUM_Validating(txtF020003, "###.0")
        If Ret <> "" Then
            e.Cancel = True
            Exit Sub
        End If

        ' Same recompute call as in txtF020002_Validating, so whichever field changes, the result
        ' reflects both.
        FAHSM1.sb_F020_NenSei(Me, FAComST.cfn_NullZERO(txtF020002.Text), FAComST.cfn_NullZERO(txtF020003.Text), mtxF020001.Text, 2)

    End Sub

    ''' <summary>
    ''' Click and double-click do the same thing. e.RowIndex is -1 when the header row is clicked,
    ''' and that value is passed on unchanged.
    ''' </summary>
    Private Sub grdF020020_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdF020020.CellClick
        FAHSM1.sb_F020_LineDisp(Me, e.RowIndex)
        txtF020002.Focus()
    End Sub

    Private Sub grdF020020_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdF020020.CellDoubleClick
        FAHSM1.sb_F020_LineDisp(Me, e.RowIndex)
        txtF020002.Focus()
    End Sub

    Private Sub btnF020081_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020081.Click
        mtxF020001.Focus()

        lblKINID1.Text = ""
        lblKINID2.Text = ""
        ' Both labels are emptied just before their Text values go to fn_GET_NearCase. Their
        ' contents are later split on ",", so if they are still empty, each array holds one empty
        ' string.
        lblKINID.Text = FAHSM1.fn_GET_NearCase(Me, lblKINID1.Text, lblKINID2.Text)
        ' Each chart button makes a new VALRIRO050 and overwrites the shared reference. The form is
        ' shown modeless, so earlier chart windows stay open.
        FAHSM1.gfrmF051 = New VALRIRO050
        FAHSM1.gfrmF051.type = "身長"
        FAHSM1.gfrmF051.userID = lblKEYDT.Text
        FAHSM1.gfrmF051.lblIPNAM.Text = lblF020000.Text
        ' If assigning the label text to userFinal throws, userFinal falls back to 0 instead of
        ' the exception stopping the chart.
        Try
            FAHSM1.gfrmF051.userFinal = lblF020071.Text
        Catch ex As Exception
            FAHSM1.gfrmF051.userFinal = 0
        End Try
        ' lblKINID is converted with cfn_NullZERO, so an empty result still gives a value.
        FAHSM1.gfrmF051.sampleID = FAComST.cfn_NullZERO(lblKINID.Text)
        FAHSM1.gfrmF051.sampleID_best10 = lblKINID1.Text.Split(",")
        FAHSM1.gfrmF051.sampleID_best5 = lblKINID2.Text.Split(",")
        FAHSM1.gfrmF051.Show()
    End Sub

    Private Sub btnF020082_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020082.Click
        mtxF020001.Focus()
        FAHSM1.gfrmF052 = New VALRIRO050
        FAHSM1.gfrmF052.type = "成長率"
        FAHSM1.gfrmF052.userID = lblKEYDT.Text
        FAHSM1.gfrmF052.lblIPNAM.Text = lblF020000.Text
        ' Only the growth-rate chart is given the birth date string, taken from lblF020D02.
        FAHSM1.gfrmF052.birthDay_string = lblF020D02.Text
        FAHSM1.gfrmF052.Show()
    End Sub

    Private Sub btnF020083_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020083.Click
        mtxF020001.Focus()
        FAHSM1.gfrmF053 = New VALRIRO050
        FAHSM1.gfrmF053.type = "体重"
        FAHSM1.gfrmF053.userID = lblKEYDT.Text
        FAHSM1.gfrmF053.lblIPNAM.Text = lblF020000.Text
        ' The weight chart, like the BMI chart below, gets only its type, the user key and the
        ' name label.
        FAHSM1.gfrmF053.Show()
    End Sub

    Private Sub btnF020084_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020084.Click
        mtxF020001.Focus()
        FAHSM1.gfrmF054 = New VALRIRO050
        FAHSM1.gfrmF054.type = "BMI"
        FAHSM1.gfrmF054.userID = lblKEYDT.Text
        FAHSM1.gfrmF054.lblIPNAM.Text = lblF020000.Text
        FAHSM1.gfrmF054.Show()
    End Sub

    Private Sub btnF020091_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020091.Click
        Dim Ret As String 'ＯＫコマンド処理中
        ' Range checks run before saving: the messages report height outside 1 to 300, weight
        ' outside 1 to 250, and, only when entered, body fat outside 1 to 100. Focus returns to
        ' the first failing field. Or evaluates both sides, so cfn_NullZERO runs twice per field.
        If FAComST.cfn_NullZERO(txtF020002.Text) < 1.0 Or FAComST.cfn_NullZERO(txtF020002.Text) > 300.0 Then
            MessageBox.Show("身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtF020002.Focus()
            Exit Sub
        End If
        If FAComST.cfn_NullZERO(txtF020003.Text) < 1.0 Or FAComST.cfn_NullZERO(txtF020003.Text) > 250.0 Then
            MessageBox.Show("体重が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtF020003.Focus()
            Exit Sub
        End If
        If txtF020009.Text <> "" Then
            If FAComST.cfn_NullZERO(txtF020009.Text) < 1.0 Or FAComST.cfn_NullZERO(txtF020009.Text) > 100.0 Then
                MessageBox.Show("体脂肪が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtF020009.Focus()
                Exit Sub
            End If
        End If

        ' fn_F020_DATA returns "" on success or an error message, and the flags False, False are
        ' used for saving. The grid highlight below runs whatever the outcome.
        Ret = FAHSM1.fn_F020_DATA(Me, False, False)      '処理
        If Ret = "" Then
            mtxF020001.Focus()
        Else
            MessageBox.Show(Ret, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        FAHSM1.sb_F020_GridHightLight(Me)
    End Sub

    Private Sub btnF020092_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020092.Click
        Dim Ret As String 'ＯＫコマンド処理中
        Dim crResult As DialogResult
        Dim strFAT As String
        If txtF020009.Text <> "" Then
            strFAT = "/" & txtF020009.Text & "%"
        Else
            strFAT = ""
        End If
        ' The confirmation shows the edited date and the values in cm and kg, adding "/n%" only
        ' when body fat is filled in. Button2 (No) is the default, so pressing Enter does not
        ' delete.
        crResult = MessageBox.Show(
            FAHSM1.fn_DateEdit(mtxF020001.Text) & "(" & txtF020002.Text & "cm/" & txtF020003.Text & "kg" & strFAT & ")を" &
            "削除します" & vbCrLf & "よろしいですか？",
                        "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If crResult = DialogResult.Yes Then
            ' True as the second argument marks this call as a delete, while the OK button passes
            ' False.
            Ret = FAHSM1.fn_F020_DATA(Me, True, False)      '処理
            If Ret = "" Then
                mtxF020001.Focus()
            Else
                MessageBox.Show(Ret, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        FAHSM1.sb_F020_GridHightLight(Me)
    End Sub

    Private Sub btnF020099_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020099.Click
        ' Closing runs VALRIRO020_FormClosed, which shows the optional splash and fades the form
        ' out.
        Me.Close()
    End Sub

    Private Sub btnF020095_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020095.Click
        FAHSM1.gfrmF030 = New VALRIRO030
        ' An empty key is passed to VALRIRO030 here. The current person's key is passed from
        ' btnF020097 instead.
        FAHSM1.gfrmF030.lblKEYDT.Text = ""
        ' ShowDialog blocks until the dialog closes. A form shown modally is not disposed on
        ' close, so Close and Dispose release it here.
        FAHSM1.gfrmF030.ShowDialog()
        FAHSM1.gfrmF030.Close()
        FAHSM1.gfrmF030.Dispose()

        FAComST.csb_DoEvents()

        ' After the dialog, at least one h_2*.csv file must exist in the data folder. GetFiles
        ' returns an empty array when none match, so UBound is -1, and the form then reports an
        ' error and closes itself.
        Dim hFiles() As String = IO.Directory.GetFiles(FAComST.gsDATAFOLDER, "h_2*.csv")

        If hFiles Is Nothing OrElse UBound(hFiles) < 0 Then
            MessageBox.Show("測定対象者が登録されていないため終了します。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        FAHSM1.sb_F020_Disp(Me, True)
        mtxF020001.Focus()
    End Sub

    Private Sub btnF020096_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020096.Click
        FAHSM1.gfrmF040 = New VALRIRO040
        FAHSM1.gfrmF040.ShowDialog()
        FAHSM1.gfrmF040.Close()
        FAHSM1.gfrmF040.Dispose()
        FAComST.csb_DoEvents()
        FAHSM1.sb_F020_Disp(Me, True)
        mtxF020001.Focus()
    End Sub

    Private Sub btnF020097_Click(eventSender As Object, eventArgs As EventArgs) Handles btnF020097.Click
        ' The flag is set True before the dialog opens. Only if VALRIRO030 sets it back to False
        ' does this form redisplay and call fn_F020_DATA(Me, False, True), and the returned
        ' message is ignored.
        FAHSM1.bF030Cancel = True
        FAHSM1.gfrmF030 = New VALRIRO030
        FAHSM1.gfrmF030.lblKEYDT.Text = lblKEYDT.Text
        FAHSM1.gfrmF030.ShowDialog()
        FAHSM1.gfrmF030.Close()
        FAHSM1.gfrmF030.Dispose()
        FAComST.csb_DoEvents()

        If FAHSM1.bF030Cancel = False Then
            FAHSM1.sb_F020_Disp(Me, True)
            FAHSM1.fn_F020_DATA(Me, False, True)
        End If
        mtxF020001.Focus()
    End Sub

    'ENTER キー押下時の動作
    Private Sub FormENTER_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab, and Shift+Enter moves backwards. The test is for exactly
        ' Shift, so Ctrl+Shift+Enter still goes forward. Focus wraps around through tab-stop
        ' controls in nested containers. Leaving a field this way fires its Validating handler.
        If e.KeyCode = Keys.Enter Then
            Dim enterForward As Boolean = e.Modifiers <> Keys.Shift
            Me.SelectNextControl(Me.ActiveControl, enterForward, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub tpnF020001_CellPaint(sender As Object, e As TableLayoutCellPaintEventArgs) Handles tpnF020001.CellPaint
        ' Only the header row is painted, with a different fixed colour for each of columns 1 to
        ' 5. Column 0 and all other rows keep the default background.
        If e.Row = 0 And e.Column = 1 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 222, 235, 247))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
        If e.Row = 0 And e.Column = 2 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 255, 231, 214))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
        If e.Row = 0 And e.Column = 3 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 154, 205, 50))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
        If e.Row = 0 And e.Column = 4 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 255, 255, 189))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
        If e.Row = 0 And e.Column = 5 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 181, 199, 231))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
    End Sub

    Private Sub tpnF020011_CellPaint(sender As Object, e As TableLayoutCellPaintEventArgs) Handles tpnF020011.CellPaint,
                                                                                                  tpnF020012.CellPaint,
                                                                                                  tpnF020013.CellPaint
        ' One handler serves three panels and fills column 0 of every row with the same colour.
        If e.Column = 0 Then
            Dim brush As New SolidBrush(Color.FromArgb(255, 255, 231, 214))
            e.Graphics.FillRectangle(brush, e.CellBounds)
            brush.Dispose()
        End If
    End Sub

    Private Sub txtBCOLOR_Enter(sender As Object, e As EventArgs) Handles txtF020002.Enter,
                                                                          txtF020003.Enter,
                                                                          mtxF020001.Enter,
                                                                          txtF020009.Enter
        ' Colours Me.ActiveControl rather than sender, using the RGB values held in FAHSM1.gibR,
        ' gibG and gibB.
        Me.ActiveControl.BackColor = Color.FromArgb(FAHSM1.gibR, FAHSM1.gibG, FAHSM1.gibB)
    End Sub

    Private Sub txtBCOLOR_Leave(sender As Object, e As EventArgs) Handles txtF020002.Leave,
                                                                          txtF020003.Leave,
                                                                          mtxF020001.Leave,
                                                                          txtF020009.Leave
        ' The outer Try resets a TextBox. If the cast fails, the inner Try treats the sender as a
        ' MaskedTextBox, as with mtxF020001. A sender of any other type is left unchanged without
        ' an error.
        Try
            Dim txtBox As TextBox = CType(sender, TextBox)
            txtBox.BackColor = Color.FromKnownColor(KnownColor.Window)
        Catch ex As Exception
            Try
                Dim txtMask As MaskedTextBox = CType(sender, MaskedTextBox)
                txtMask.BackColor = Color.FromKnownColor(KnownColor.Window)
            Catch ex2 As Exception

            End Try
        End Try
    End Sub

    Private Sub btnBCOLOR_Enter(sender As Object, e As EventArgs) Handles btnF020091.Enter
        ' The button's current colours are saved in FAHSM1 fields before the highlight is applied,
        ' and btnBCOLOR_Leave restores them. Any other code that writes those fields between Enter
        ' and Leave changes what gets restored.
        FAHSM1.gcBEFColor = Me.ActiveControl.BackColor
        FAHSM1.gcBEFColorFC = Me.ActiveControl.ForeColor

        Me.ActiveControl.BackColor = Color.FromArgb(FAHSM1.gibR_B, FAHSM1.gibG_B, FAHSM1.gibB_B)
        Me.ActiveControl.ForeColor = Color.FromArgb(FAHSM1.gibR_BFC, FAHSM1.gibG_BFC, FAHSM1.gibB_BFC)
    End Sub

    Private Sub btnBCOLOR_Leave(sender As Object, e As EventArgs) Handles btnF020091.Leave
        Try
            ' Restores the colours saved in btnBCOLOR_Enter. A failed cast is caught, so a sender
            ' that is not a Button is ignored.
            Dim btn As Button = CType(sender, Button)
            btn.BackColor = FAHSM1.gcBEFColor
            btn.ForeColor = FAHSM1.gcBEFColorFC
        Catch ex As Exception

        End Try
    End Sub

End Class
