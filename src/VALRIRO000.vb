''' <summary>
''' A registration dialog: it centres itself and stays on top, and its register button passes the
''' form to fn_F000_DATA. An empty result counts as success, so the entered name, login id and
''' password are shown and the form closes. Any other result is shown as the error text. The shared
''' gsEVID is cleared on load and keeps the button's name only after a success. Focus handlers pass
''' each text box to FAHSM1.fn_Focus, and Enter/Leave handlers tint the focused control using shared
''' colour values.
''' </summary>
Public Class VALRIRO000

#Region "フォームロード時の処理"
    Private Sub VALRIRO000_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "ヘルスメイト"
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        ' Subtracting 34 before halving places the form 17 pixels above true vertical centre.
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = True
        Me.KeyPreview = True
        Activate()

        ' gsEVID is read by the caller after ShowDialog to tell a close after registration from any
        ' other close.
        gsEVID = ""

        btnF000091.Focus()
        Me.TopMost = True

    End Sub
#End Region

#Region "フォームアクティブ時の処理"
    Private Sub VALRIRO000_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
    End Sub
#End Region


#Region "フォームクローズ処理"
    Private Sub VALRIRO000_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        If gsEVID = "btnF000091" Then
        End If

    End Sub

    Private Sub VALRIRO000_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub
#End Region

#Region "フォーカス処理"
    Private Sub txtF000001_GotFocus(sender As Object, e As EventArgs) Handles txtF000001.GotFocus
        FAHSM1.fn_Focus(Me.Name, txtF000001, "", 0)
    End Sub

    ''' <summary>
    ''' Focus on txtF000002_2 also passes txtF000002 to fn_Focus, not the box that actually got
    ''' focus.
    ''' </summary>
    Private Sub txtF000002_GotFocus(sender As Object, e As EventArgs) Handles txtF000002.GotFocus, txtF000002_2.GotFocus
        FAHSM1.fn_Focus(Me.Name, txtF000002, "", 0)
    End Sub
    Private Sub txtF000003_GotFocus(sender As Object, e As EventArgs) Handles txtF000003.GotFocus
        FAHSM1.fn_Focus(Me.Name, txtF000003, "", 2)
    End Sub

#End Region

#Region "イベント処理"

    Private Sub btnF000091_Click(sender As Object, e As EventArgs) Handles btnF000091.Click
        gsEVID = "btnF000091"
        ' The return value doubles as the outcome: empty means saved, anything else is the message
        ' shown in the error box.
        Dim sRET As String = fn_F000_DATA(Me)
        If sRET = "" Then
            '登録完了
            MessageBox.Show("利用者氏名:" & txtF000003.Text & vbNewLine _
                & "ログインｉｄ:" & txtF000001.Text & vbNewLine _
                & "パスワード:" & txtF000002.Text & vbNewLine _
                & "登録完了", "登録完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
        Else
            ' Cleared so that the caller does not treat a later close as one following a successful
            ' registration.
            gsEVID = ""
            MessageBox.Show(sRET, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    '操作説明書を表示する
    Private Sub btnManual_Click(sender As Object, e As EventArgs) Handles btnManual.Click

        Try
            ' TopMost is dropped first so the PDF viewer's window can appear above this dialog.
            ' Any failure to start it, such as a missing file, ends in the no-manual message.
            Me.TopMost = False
            Process.Start(cfn_AppPath() + "\MANUAL.PDF", "")
        Catch ex As Exception
            MessageBox.Show("操作説明書がありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    '背景色設定処理
    Private Sub txtBCOLOR_Enter(sender As Object, e As EventArgs) _
            Handles txtF000001.Enter, txtF000002.Enter, txtF000003.Enter, txtF000002_2.Enter
        ' On Enter, ActiveControl is the box being entered, so it is tinted instead of using
        ' sender.
        Me.ActiveControl.BackColor = Color.FromArgb(gibR, gibG, gibB)
    End Sub
    Private Sub txtBCOLOR_Leave(sender As Object, e As EventArgs) _
            Handles txtF000001.Leave, txtF000002.Leave, txtF000003.Leave, txtF000002_2.Leave
        ' Sender is tried as a TextBox and then as a MaskedTextBox. A sender of any other type is
        ' left unchanged.
        Try
            Dim txtWK As TextBox = sender
            txtWK.BackColor = Color.FromKnownColor(KnownColor.Window)
            '日付ＭＡＳＫ項目
        Catch ex As Exception
            Try
                Dim txtWK As MaskedTextBox = sender
                txtWK.BackColor = Color.FromKnownColor(KnownColor.Window)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub
    Private Sub btnBCOLOR_Enter(sender As Object, e As EventArgs) _
            Handles btnF000091.Enter
        ' The pre-highlight colour is kept in the shared gcBEFColor so Leave can restore it. This
        ' relies on each Enter being followed by that button's Leave.
        gcBEFColor = Me.ActiveControl.BackColor()
        Me.ActiveControl.BackColor = Color.FromArgb(gibR_B, gibG_B, gibB_B)
    End Sub

    Private Sub btnBCOLOR_Leave(sender As Object, e As EventArgs) _
            Handles btnF000091.Leave
        Try
            Dim btnWK As Button = sender
            btnWK.BackColor = gcBEFColor
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
