''' <summary>
''' Holds shared constants for the import: a timestamp format for keys, integer result codes and
''' string error codes.
''' </summary>
Public Class VALRIROComDef

#Region "定数定義"

    ''' <summary>
    ''' The custom format gives 14 digits from year down to second, on a 24-hour clock, with no
    ''' separators.
    ''' </summary>
    Public Const FORMAT_KEYDATE As String = "yyyyMMddHHmmss"

    ''' <summary>
    ''' Result codes of the import (VALRIRO101.Result and fn_imp_BaseDataSet).
    ''' </summary>
    Public Const RESULT_OK As Integer = 1
    Public Const RESULT_NG As Integer = -1
    ''' <summary>
    ''' Cancel has its own positive code, so testing only for RESULT_NG does not detect a cancel.
    ''' </summary>
    Public Const RESULT_CANCEL As Integer = 2

    ''' <summary>エラーコード：A001(オープン失敗)</summary>
    Public Const ERR_CD_A001 As String = "A001"
    ''' <summary>エラーコード：A002(データ取得失敗)</summary>
    Public Const ERR_CD_A002 As String = "A002"
    ''' <summary>エラーコード：A003(データ登録・更新失敗)</summary>
    Public Const ERR_CD_A003 As String = "A003"
    ''' <summary>エラーコード：A004(データ削除・失敗)</summary>
    Public Const ERR_CD_A004 As String = "A004"
    ''' <summary>エラーコード：A999(不明)</summary>
    Public Const ERR_CD_A999 As String = "A999"
    ''' <summary>エラーコード：B999(アプリケーション例外)</summary>
    Public Const ERR_CD_B999 As String = "B999"

#End Region

End Class
