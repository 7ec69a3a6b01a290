''' <summary>
''' Registers a new measured subject or edits an existing one: name, birth date, menarche
''' year-month, parents' heights and up to four siblings, each with a date, height and weight. On
''' load, FAHSM1.sb_F030_Clear empties the fields. If lblKEYDT already holds a key,
''' FAHSM1.sb_F030_Disp fills them and the title switches to edit mode. Per-field handlers limit
''' keystrokes, control IME and validate on leaving a field. The register button then runs
''' cross-field range checks in order and hands the form to FAHSM1.fn_F030_DATA. Focus colouring
''' reads colour values held in FAHSM1, and the register button shares FAHSM1.gcBEFColor between its
''' Enter and Leave handlers.
''' </summary>
Public Class VALRIRO030

#Region "　FORM_LOAD・FORM_CLOSEDの処理定義"

    ''-------------------------------------------------------------------------------
    '''<summary>
    '''     初期処理</summary>
    '''<remarks>
    '''		FORM_LOADに記載</remarks>
    '''<returns>
    '''</returns>
    ''-------------------------------------------------------------------------------
    Private Sub VALRIRO030_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption is fixed in code, so any caption set in the designer is replaced on every
        ' load.
        Me.Text = "ヘルスメイト"
        '----- フォーム中央寄せ設定
        Me.Left = CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        ' The extra 34 is taken off the height before halving, so the form sits 17 pixels above
        ' true centre; for example, a 1080-high screen and a 600-high form give (1080-600-34)/2 =
        ' 223.
        Me.Top = CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2)
        '----- フォーム枠固定
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        '----- 最大化ボタン_非表示
        Me.MaximizeBox = False
        '----- 最小化ボタン_非表示
        Me.MinimizeBox = False
        '----- キープレビュー
        Me.KeyPreview = True

        '----- テキストボックスのクリア
        FAHSM1.sb_F030_Clear(Me)

        '----- KEY項目が引き継がれていれば
        If Not (FAComST.cfn_Null(lblKEYDT.Text) = "") Then
            ' A non-empty key label means the caller passed an existing record, so the form opens
            ' in edit mode and loads that record's values.
            lblF030TIT.Text = "測定対象者の【修正】"
            '------- カラムにデータのセット
            FAHSM1.sb_F030_Disp(Me)
            '----- KEY項目が引き継がれていなければ
        Else
            ' With no key, the fields stay as sb_F030_Clear left them and the form acts as a new
            ' registration.
            lblF030TIT.Text = "測定対象者の新規登録"
        End If

        '----- VALRIRO.INI対応
        '-- 処理選択
        '---- 「家族情報を利用する」
        If FAComST.cfn_GetSINI("SPEC_CONTROL", "FAMILY_INFORMATION", "") = "NO" Then
            ' Only the exact INI value "NO" disables the parent and sibling panels; an empty
            ' default or any other value leaves them usable.
            Me.tpnF030012.Enabled = False   '父母情報表示
            Me.tpnF030013.Enabled = False   '兄弟姉妹情報表示
        End If

        '--- 初項目にフォーカスを移す
        txtF030001.Focus()

    End Sub


#End Region

#Region "　各項目チェック"

    ''※詳細ロジックは「TekiyouA.doc」のP.17(機能設計書の変更にあった)の項目02に記載

    ''(氏名)
    ''Maxlegthは40 日本語20文字
    ''--入力個所のフォーカス取得時処理--
    Private Sub txtF030001_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF030001.GotFocus
        '--- オートIME制御
        FAHSM1.fn_Focus(Me.Name, txtF030001, "", 2)
    End Sub
    ''----(生年月日)
    ''--入力個所のフォーカス取得時処理--
    Private Sub mtxF030002_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtxF030002.GotFocus
        ' The shared date GotFocus handler below also handles this control, so both run on focus;
        ' both select the text, and the shared one also disables IME.
        mtxF030002.SelectAll()
    End Sub

    ''----入力後のチェック処理--
    Private Sub mtxF030002_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mtxF030002.Validating
        Dim strERR As String

        ' The birth date passes True and 8 here, while the menarche field passes False and 6; 8
        ' goes with the full-date fields and 6 with this year-month field.
        strERR = FAHSM1.fn_DTE_Validating(mtxF030002, True, 8)
        If strERR <> "" Then
            MessageBox.Show(strERR, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Cancelling keeps focus in the field, so the user cannot leave it until
            ' fn_DTE_Validating returns an empty string.
            e.Cancel = True
        End If
    End Sub

    ''----(初経年月)
    ''--入力個所のフォーカス取得時処理--
    Private Sub mtxF030004_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtxF030004.GotFocus
        ' Like the birth date, this control is also in the shared date GotFocus handler's list, so
        ' IME is disabled there as well.
        mtxF030004.SelectAll()
    End Sub

    ''----入力後のチェック処理--
    Private Sub mtxF030004_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mtxF030004.Validating
        Dim strERR As String

        ' The digit count of 6 matches a year-month value, unlike the 8 used for full dates.
        strERR = FAHSM1.fn_DTE_Validating(mtxF030004, False, 6)
        If strERR <> "" Then
            MessageBox.Show(strERR, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A non-empty error string both shows the message and blocks the focus change.
            e.Cancel = True
        End If
    End Sub

    ''---(身長・体重テキストボックス項目)
    ''--入力個所のフォーカス取得時処理--
    Private Sub txtF0300HW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF030012.GotFocus, txtF030014.GotFocus, txtF030033.GotFocus, txtF030034.GotFocus, _
            txtF030043.GotFocus, txtF030044.GotFocus, _
            txtF030053.GotFocus, txtF030054.GotFocus, _
            txtF030063.GotFocus, txtF030064.GotFocus
        ' One handler serves all ten parent and sibling height/weight boxes, so sender is always
        ' one of those TextBoxes.
        Dim txt As System.Windows.Forms.TextBox
        '--- オートIME制御
        txt = CType(sender, System.Windows.Forms.TextBox)
        ' The "," and 0 arguments differ from the name field's "" and 2, so numeric boxes and the
        ' name box get different IME treatment from fn_Focus.
        FAHSM1.fn_Focus(Me.Name, txt, ",", 0)
    End Sub

    ''(身長,体重)キー制御
    Private Sub txtF0300HW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtF030012.KeyPress, txtF030014.KeyPress, txtF030033.KeyPress, txtF030034.KeyPress, _
            txtF030043.KeyPress, txtF030044.KeyPress, _
            txtF030053.KeyPress, txtF030054.KeyPress, _
            txtF030063.KeyPress, txtF030064.KeyPress
        '----- 数値と小数点しか受け付けない（コピペもOK）
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> "." And e.KeyChar <> vbBack Then
            ' 入力が許容された文字以外なら取り消す
            e.Handled = True
        End If

    End Sub
    '----入力後のチェック処理--
    Private Sub txtF0300HW_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtF030012.Validating, txtF030014.Validating, txtF030033.Validating, txtF030034.Validating, _
            txtF030043.Validating, txtF030044.Validating, _
            txtF030053.Validating, txtF030054.Validating, _
            txtF030063.Validating, txtF030064.Validating
        ' The same ten boxes as the KeyPress filter. The filter lets "." through any number of
        ' times and allows pasted text, so the format check here is the real gate.
        Dim txt As System.Windows.Forms.TextBox
        ' A "###.#" format allows one decimal place; no message is shown here, so any feedback
        ' comes from fn_NUM_Validating itself.
        txt = CType(sender, System.Windows.Forms.TextBox)
        '---数字・小数点（1位チェック）
        If FAHSM1.fn_NUM_Validating(txt, "###.#") <> "" Then e.Cancel = True
    End Sub


    ''---(日付マスク項目：年月日タイプ)
    ''--入力個所のフォーカス取得時処理--
    Private Sub mtxF0300DT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mtxF030002.GotFocus, mtxF030004.GotFocus, mtxF030011.GotFocus, mtxF030013.GotFocus, _
            mtxF030031.GotFocus, mtxF030041.GotFocus, mtxF030051.GotFocus, mtxF030061.GotFocus
        ' All eight date-type masked boxes share this handler, including the birth and menarche
        ' fields that also have their own GotFocus handlers.
        Dim mkt As System.Windows.Forms.MaskedTextBox
        mkt = CType(sender, System.Windows.Forms.MaskedTextBox)
        '--- IME制御(マスク２)
        mkt.ImeMode = Windows.Forms.ImeMode.Disable
        ' The text is selected after IME is disabled, so typing replaces the whole date.
        mkt.SelectAll()
    End Sub
    ''---(日付マスク無必須項目)
    Private Sub mtxF0300NC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mtxF030011.Validating, mtxF030013.Validating, _
            mtxF030031.Validating, mtxF030041.Validating, mtxF030051.Validating, mtxF030061.Validating
        ' This validation covers only the parent and sibling dates; it passes False and 8, the
        ' same pair the menarche field passes except for its length.
        Dim strERR As String
        Dim mkt As System.Windows.Forms.MaskedTextBox
        mkt = CType(sender, System.Windows.Forms.MaskedTextBox)
        strERR = FAHSM1.fn_DTE_Validating(mkt, False, 8)
        If strERR <> "" Then
            MessageBox.Show(strERR, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' As with the other date fields, a failed check keeps focus in the box until it is
            ' corrected or emptied.
            e.Cancel = True
        End If
    End Sub

#End Region

    ''※： 個人情報の登録ロジックは」「TekiyouA.doc」のP.５を参照
    ''	「登録」
    ''	「取り消し」

#Region "　登録ボタン ’「TekiyouA.doc」のP.5と同一処理"

    ''' <summary>
    ''' The checks run top to bottom and stop at the first failure. Each failure shows one message,
    ''' moves focus to that field and returns without saving.
    ''' </summary>
    Private Sub btnF030091_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF030091.Click
        Dim strMSG As String
        '----入力されているか確認（必須項目)----------------
        If Trim(txtF030001.Text) = "" Then  '入学者の氏名の入力がなければ
            ' Trim means a name of only spaces counts as missing.
            MessageBox.Show("氏名を入力してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030001.Focus()             ''入力個所にフォーカスセット
            Exit Sub                            '処理を抜ける
        ElseIf mtxF030002.Text = "" Then    '入学者の生年月日の入力がなければ
            ' Only a completely empty Text counts as missing here; a partly filled date relies on
            ' the field's own Validating check.
            MessageBox.Show("生年月日を入力してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            mtxF030002.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf (FAComST.cfn_NullZERO(txtF030012.Text) < 80 Or FAComST.cfn_NullZERO(txtF030012.Text) > 300) And FAComST.cfn_NullZERO(txtF030012.Text) <> 0 Then
            ' A parent height of 0 skips the range check, so a blank entry passes. For example, 75
            ' is rejected, 170 passes and 0 passes.
            MessageBox.Show("父親の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030012.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf (FAComST.cfn_NullZERO(txtF030014.Text) < 80 Or FAComST.cfn_NullZERO(txtF030014.Text) > 300) And FAComST.cfn_NullZERO(txtF030014.Text) <> 0 Then
            MessageBox.Show("母親の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030014.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030033.Text) < 1 Or FAComST.cfn_NullZERO(txtF030033.Text) > 300)) And (mtxF030031.Text <> "" Or FAComST.cfn_NullZERO(txtF030034.Text) <> 0) Then
            ' Sibling 1's height must be 1–300 only when that sibling has a date or a non-zero
            ' weight. For example, with a blank date, height 0 and weight 30, this message fires;
            ' with all three empty, nothing is checked.
            MessageBox.Show("兄弟姉妹(1)の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030033.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030034.Text) < 1 Or FAComST.cfn_NullZERO(txtF030034.Text) > 250)) And (mtxF030031.Text <> "" Or FAComST.cfn_NullZERO(txtF030033.Text) <> 0) Then
            ' Weight uses a tighter upper bound of 250. It is required whenever the date is filled
            ' or the height is non-zero, so each of the pair makes the other mandatory.
            MessageBox.Show("兄弟姉妹(1)の体重が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030034.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030043.Text) < 1 Or FAComST.cfn_NullZERO(txtF030043.Text) > 300)) And (mtxF030041.Text <> "" Or FAComST.cfn_NullZERO(txtF030044.Text) <> 0) Then
            ' Sibling 2 follows the same pairing rule as sibling 1, keyed on mtxF030041 and its
            ' own height and weight boxes.
            MessageBox.Show("兄弟姉妹(2)の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030043.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030044.Text) < 1 Or FAComST.cfn_NullZERO(txtF030044.Text) > 250)) And (mtxF030041.Text <> "" Or FAComST.cfn_NullZERO(txtF030043.Text) <> 0) Then
            ' The weight check for sibling 2 mirrors sibling 1, with the 1–250 range.
            MessageBox.Show("兄弟姉妹(2)の体重が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030044.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030053.Text) < 1 Or FAComST.cfn_NullZERO(txtF030053.Text) > 300)) And (mtxF030051.Text <> "" Or FAComST.cfn_NullZERO(txtF030054.Text) <> 0) Then
            ' Sibling 3 uses the same pattern with mtxF030051.
            MessageBox.Show("兄弟姉妹(3)の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030053.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030054.Text) < 1 Or FAComST.cfn_NullZERO(txtF030054.Text) > 250)) And (mtxF030051.Text <> "" Or FAComST.cfn_NullZERO(txtF030053.Text) <> 0) Then
            ' The weight check for sibling 3 mirrors the earlier siblings.
            MessageBox.Show("兄弟姉妹(3)の体重が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030054.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030063.Text) < 1 Or FAComST.cfn_NullZERO(txtF030063.Text) > 300)) And (mtxF030061.Text <> "" Or FAComST.cfn_NullZERO(txtF030064.Text) <> 0) Then
            ' Sibling 4 uses the same pattern with mtxF030061.
            MessageBox.Show("兄弟姉妹(4)の身長が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030063.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける
        ElseIf ((FAComST.cfn_NullZERO(txtF030064.Text) < 1 Or FAComST.cfn_NullZERO(txtF030064.Text) > 250)) And (mtxF030061.Text <> "" Or FAComST.cfn_NullZERO(txtF030063.Text) <> 0) Then
            ' The weight check for sibling 4 is the last check before saving.
            MessageBox.Show("兄弟姉妹(4)の体重が不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)                    ' エラーメッセージ
            txtF030064.Focus()             ''入力個所にフォーカスセット
            Exit Sub                        '処理を抜ける

        End If

        '----登録処理
        strMSG = FAHSM1.fn_F030_DATA(Me)

        ' An empty string from fn_F030_DATA means the save succeeded; any text is treated as an
        ' error message and the form stays open for correction.
        If strMSG <> "" Then
            '----登録時エラーが発生すると
            ''エラーメッセージを表示
            MessageBox.Show(strMSG, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The form closes only after a successful save. The flag is then cleared, so the
            ' caller can tell a save from the cancel button, which closes without touching
            ' bF030Cancel.
            Me.Close()
            FAHSM1.bF030Cancel = False 'キャンセルのフラグをセット
        End If
    End Sub

#End Region

#Region "　テーブルレイアウトコントロール設定"

    ''' <summary>
    ''' One handler paints all three layout panels, so they share the same label-column colouring.
    ''' </summary>
    Private Sub tpnF030011_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs) Handles tpnF030013.CellPaint, tpnF030012.CellPaint, tpnF030011.CellPaint
        Dim bb As System.Drawing.SolidBrush
        ' Only the first column is filled, which shades the label cells and leaves the input cells
        ' at their default background.
        If e.Column = 0 Then
            bb = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 231, 214)) 'A系統color #FFE7D6
            e.Graphics.FillRectangle(bb, e.CellBounds)
            ' A new brush is created and disposed on every cell paint, so no GDI object outlives
            ' the call.
            bb.Dispose()
        End If
    End Sub

#End Region

#Region "　取消ボタン"

    ''--取消--
    Private Sub btnF030099_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF030099.Click
        ' Closing here leaves FAHSM1.bF030Cancel unchanged and does not call fn_F030_DATA, so
        ' nothing entered is saved.
        Me.Close()
    End Sub

#End Region

#Region "　Enter時背景色変更"

    ''-------------------------------------------------------------------------------
    '''<summary>
    '''     Enter時背景色変更</summary>
    '''<remarks>
    '''   画面上、ユーザーが値を入力もしくは変更するテキストボックスのGotFocus時、背景色を変更する</remarks>
    '''<param name="EventSender"></param>
    '''<param name="EventArgs"></param>
    '''<returns>
    '''</returns>
    ''-------------------------------------------------------------------------------
    Private Sub txtBCOLOR_Enter(ByVal EventSender As Object, _
                                ByVal EventArgs As System.EventArgs) _
                                Handles txtF030012.Enter, txtF030014.Enter, _
                                        txtF030033.Enter, txtF030034.Enter, _
                                        txtF030043.Enter, txtF030044.Enter, _
                                        txtF030053.Enter, txtF030054.Enter, _
                                        txtF030063.Enter, txtF030064.Enter, _
                                        txtF030001.Enter, mtxF030002.Enter, _
                                        mtxF030004.Enter, mtxF030011.Enter, _
                                        mtxF030013.Enter, mtxF030031.Enter, _
                                        mtxF030041.Enter, mtxF030051.Enter, _
                                        mtxF030061.Enter

        '背景色オレンジ
        Me.ActiveControl.BackColor = Color.FromArgb(FAHSM1.gibR, FAHSM1.gibG, FAHSM1.gibB)

    End Sub

#End Region

#Region "　Leave時背景色復元"

    ''-------------------------------------------------------------------------------
    '''<summary>
    '''     Leave時背景色復元</summary>
    '''<remarks>
    '''   画面上、ユーザーが値を入力もしくは変更するテキストボックスのLostFocus時、背景色を元に戻す</remarks>
    '''<param name="EventSender"></param>
    '''<param name="EventArgs"></param>
    '''<returns>
    '''</returns>
    ''-------------------------------------------------------------------------------
    Private Sub txtBCOLOR_Leave(ByVal EventSender As Object, _
                                ByVal EventArgs As System.EventArgs) _
                                Handles txtF030012.Leave, txtF030014.Leave, _
                                        txtF030033.Leave, txtF030034.Leave, _
                                        txtF030043.Leave, txtF030044.Leave, _
                                        txtF030053.Leave, txtF030054.Leave, _
                                        txtF030063.Leave, txtF030064.Leave, _
                                        txtF030001.Leave, mtxF030002.Leave, _
                                        mtxF030004.Leave, mtxF030011.Leave, _
                                        mtxF030013.Leave, mtxF030031.Leave, _
                                        mtxF030041.Leave, mtxF030051.Leave, _
                                        mtxF030061.Leave

        ' The Leave handler covers both TextBox and MaskedTextBox controls. MaskedTextBox does not
        ' derive from TextBox, so it needs its own variable.
        Dim objTMP As System.Windows.Forms.TextBox                  'テキストボックス変換用
        Dim objMSK As System.Windows.Forms.MaskedTextBox            'マスクトテキストボックス変換用

        ' A cast failure is what routes masked boxes to the inner Try; for a plain TextBox the
        ' inner block never runs.
        Try 'テキストボックス
            objTMP = CType(EventSender, System.Windows.Forms.TextBox)
            '背景色を戻す
            objTMP.BackColor = Color.FromKnownColor(KnownColor.Window)
        Catch ex As Exception
            Try 'マスクトテキストボックス
                ' If this cast also fails, the exception is swallowed and the background is left
                ' as it was.
                objMSK = CType(EventSender, System.Windows.Forms.MaskedTextBox)
                '背景色を戻す
                objMSK.BackColor = Color.FromKnownColor(KnownColor.Window)
            Catch exyw As Exception
            End Try
        End Try

    End Sub

#End Region

#Region "　ボタンフォーカス取得・喪失時背景色変更　無効であればDOKACTのうすい紫"

    ''-------------------------------------------------------------------------------
    '''<summary>
    '''     ボタンフォーカス取得・喪失時背景色変更　無効であればDOKACTのうすい紫</summary>
    '''<param name="EventSender"></param>
    '''<param name="EventArgs"></param>
    '''<returns>
    '''</returns>
    ''-------------------------------------------------------------------------------
    Private Sub btnBCOLOR_Enter(ByVal EventSender As Object, ByVal EventArgs As System.EventArgs) Handles _
                    btnF030091.Enter

        ' Reads ActiveControl rather than sender; on Enter they are the same button. The colour is
        ' stored in a field on FAHSM1, so the Leave handler can restore it.
        FAHSM1.gcBEFColor = Me.ActiveControl.BackColor                                               '変更前の背景色を取得
        ' The highlight uses the separate _B colour values, distinct from the gibR/gibG/gibB
        ' colour used for input boxes.
        Me.ActiveControl.BackColor = Color.FromArgb(FAHSM1.gibR_B, FAHSM1.gibG_B, FAHSM1.gibB_B)    '背景色うすい紫

    End Sub

    ''' <summary>
    ''' Only btnF030091 is wired up, so gcBEFColor holds that button's colour from its last Enter.
    ''' </summary>
    Private Sub btnBCOLOR_Leave(ByVal EventSender As Object, ByVal EventArgs As System.EventArgs) Handles _
                    btnF030091.Leave

        Dim objBTN As System.Windows.Forms.Button '変換用

        Try 'ボタン
            ' Restores whatever colour Enter saved; if the cast fails, the exception is ignored
            ' and the highlight stays.
            objBTN = CType(EventSender, System.Windows.Forms.Button)
            '背景色を戻す
            objBTN.BackColor = FAHSM1.gcBEFColor
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub cmdF030062_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdF030062.SelectedIndexChanged

    End Sub

    Private Sub mtxF030031_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mtxF030031.MaskInputRejected

    End Sub
End Class
