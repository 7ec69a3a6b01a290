''' <summary>
''' Shows a modal system error dialog whose text and caption are built from an error code and the
''' name of the failed operation.
''' </summary>
Public Class VALRIROComMsg

#Region "システムエラー表示処理"
    ''' <summary>
    ''' システムエラー表示処理
    ''' </summary>
    ''' <param name="ErrorCode">エラーコード</param>
    ''' <param name="ErrorJobName">エラー場所</param>
    ''' <remarks></remarks>
    Public Shared Function fn_ShowSysErrMsg(ByVal ErrorCode As String, ByVal ErrorJobName As String) As DialogResult

        ' The operation name fills {1} twice, in the failure line and in the retry advice, and the
        ' code appears in both the text and the caption.
        Return MessageBox.Show(String.Format("システムエラー（{0}）" & vbCrLf &
                                             "{1}に失敗しました。" & vbCrLf &
                                             "再度、{1}を行っても同様のメッセージが出る場合は、システム管理者にお問い合わせください。",
                                             ErrorCode,
                                             ErrorJobName),
                               String.Format("システムエラー（{0}）",
                                             ErrorCode),
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Error)
    End Function
#End Region

End Class
