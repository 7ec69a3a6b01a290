''' <summary>
''' Validates single fields read from an import file and converts accepted values for storage. Dates
''' become yyyy/MM/dd strings, numbers are rounded to one decimal place, sex must be 男 or 女, and
''' names are cleaned and limited in length. Every function returns True or False and passes its
''' results back through ByRef arguments. On failure it sets ErrMsg to ErrCommon, followed by the
''' field label in TargetText and the specific problem. The two correlation checks, fn_br_CorCheck
''' and fn_imp_CorCheck, require a group of related fields to be all empty or all filled, then run
''' the single-field checks in a fixed order and stop at the first failure, so ErrMsg reports only
''' one problem.
''' </summary>
Public Class VALRIROComCheck

    'チェック処理共通エラーメッセージ
    Public Const ErrCommon As String = "インポートファイルの入力内容にエラーがあります。" & vbCrLf &
                                   "インポートファイルの入力内容を確認して、インポートをやり直してください。" & vbCrLf &
                                   "【エラー情報】" & vbCrLf
    ''' <summary>
    '''　年月日チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象年月値</param>
    ''' <param name="TargetText">チェック対象年月項目名</param>
    ''' <param name="Unmarked">未入力許可(True:ON/False:OFF)</param>
    ''' <param name="RetDate">変換後年月戻り値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpYearCheck(ByVal TargetValue As String, ByVal TargetText As String, ByVal Unmarked As Boolean, ByRef RetDate As String, ByRef ErrMsg As String) As Boolean

        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            If Unmarked Then
                ' Returns before RetDate and ErrMsg are assigned, so an accepted empty or Nothing
                ' value leaves both ByRef arguments holding whatever the caller put in them.
                Return True
            Else
                '未入力エラーメッセージ
                ErrMsg = ErrCommon & TargetText & "が入力されていません。" & vbCrLf &
                         TargetText & "を入力してください。"

                'チェックNG戻り値
                Return False
            End If
        End If

        '値チェック
        Dim MyDate As DateTime
        ' TryParse uses the current culture, so which text forms are accepted depends on the
        ' machine's settings; an impossible date such as 2021/2/30 fails here.
        If DateTime.TryParse(TargetValue, MyDate) = False Then
            '日付データではない
            ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                     TargetText & "に正しい日付を入力してください。"
            Return False
        Else
            '日付データである場合、閏年の存在しない領域の日付をエラーとして認識させるため日付判別
            If Not FAHSM1.fn_LeapYearCheck(MyDate) Then
                '閏年の存在しない月日
                ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                         TargetText & "に正しい日付を入力してください。"
                ' A date that parsed is still rejected when FAHSM1.fn_LeapYearCheck returns False,
                ' with the same message as an unparseable date, so the user cannot tell the two
                ' cases apart.
                Return False
            End If
            '1900/1/1以降の日付であるか判別
            If DateTime.Compare(MyDate, DateTime.Parse("1900/1/1")) < 0 Then
                '数値範囲以外
                ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                         TargetText & "は1900/1/1～9999/12/31の範囲で入力してください。"
                ' The lower bound comes from parsing the text 1900/1/1 at run time, so 1899/12/31
                ' fails and 1900/01/01 passes. The upper bound in the message, 9999/12/31, is the
                ' largest date DateTime can hold, so TryParse already enforces it. RetDate is
                ' written only after this last check, as yyyy/MM/dd, where the slash is the
                ' culture's date separator and any time part is dropped.
                Return False
            End If
        End If

        '変換後年月設定
        RetDate = MyDate.ToString("yyyy/MM/dd")

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　初経年月日チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象年月値</param>
    ''' <param name="TargetText">チェック対象年月項目名</param>
    ''' <param name="RetDate">変換後年月戻り値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpMenarcheCheck(ByVal TargetValue As String,
                                                ByVal TargetText As String,
                                                ByRef RetDate As String,
                                                ByRef ErrMsg As String) As Boolean
        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            Return True
        End If

        '値チェック
        Dim MyDate As DateTime
        ' Unlike fn_inpYearCheck, there is no Unmarked switch: an empty or Nothing value always
        ' passes above, with RetDate and ErrMsg untouched. The same culture-dependent parsing
        ' applies.
        If DateTime.TryParse(TargetValue, MyDate) = False Then
            '日付データではない
            ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                     TargetText & "に正しい日付を入力してください。"
            Return False
        Else
            '日付データである場合、閏年の存在しない領域の日付をエラーとして認識させるため日付判別
            If Not FAHSM1.fn_LeapYearCheck(MyDate) Then
                '閏年の存在しない月日
                ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                         TargetText & "に正しい日付を入力してください。"
                Return False
            End If
            '1900/1/1以降の日付であるか判別
            If DateTime.Compare(MyDate, DateTime.Parse("1900/1/1")) < 0 Then
                '数値範囲以外
                ErrMsg = ErrCommon & TargetText & "にありえない日付が入力されています。" & vbCrLf &
                         TargetText & "は1900/1～9999/12の範囲で入力してください。"
                ' As in fn_inpYearCheck, the check and the yyyy/MM/dd output keep the full date,
                ' including the day.
                Return False
            End If
        End If

        '変換後年月設定
        RetDate = MyDate.ToString("yyyy/MM/dd")

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　数値チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象数値</param>
    ''' <param name="ChkType">チェック種別(1:80.0～300.0の範囲/それ以外:1.0～300.0の範囲)</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpHeightCheck(ByVal TargetValue As String,
                                              ByVal TargetText As String,
                                              ByVal ChkType As Integer,
                                              ByRef RoundedValue As String,
                                              ByRef ErrMsg As String) As Boolean

        '戻り値初期化
        RoundedValue = ""

        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            Return True
        End If

        '数値チェック
        Dim TempValue As Double
        ' RoundedValue was cleared to an empty string at the top, so empty or unparseable input
        ' leaves it empty rather than keeping the caller's value. Parsing uses the current
        ' culture's decimal separator.
        If Double.TryParse(TargetValue, TempValue) = False Then
            '数値データではない
            ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                     TargetText & "は数値を入力してください。"
            Return False
        End If

        '値チェック
        '四捨五入して小数第一で丸め
        TempValue = Math.Round(TempValue, 1, MidpointRounding.AwayFromZero)

        '変換後値設定
        RoundedValue = CStr(TempValue)

        '値の上下限値チェック
        Select Case ChkType
            ' RoundedValue is set before the range test, so the caller receives the rounded text
            ' even when the value is out of range. CStr drops trailing zeros: 170.26 rounds to
            ' 170.3 and returns "170.3", while 170.0 returns "170".
            Case 1
                ' ChkType 1 demands at least 80.0 after rounding: 79.96 rounds to 80.0 and passes,
                ' while 79.94 rounds to 79.9 and fails.
                If TempValue < 80.0 Or TempValue > 300.0 Then
                    ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                             TargetText & "は80.0cm～300.0cmの範囲で入力してください。"
                    Return False
                End If
            Case Else
                ' Any ChkType other than 1, including the 0 passed by fn_br_CorCheck and
                ' fn_imp_CorCheck, allows 1.0 to 300.0; 0.96 rounds to 1.0 and passes.
                If TempValue < 1.0 Or TempValue > 300.0 Then
                    ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                             TargetText & "は1.0cm～300.0cmの範囲で入力してください。"
                    Return False
                End If
        End Select

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　数値チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象数値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpWeightCheck(ByVal TargetValue As String,
                                              ByVal TargetText As String,
                                              ByRef RoundedValue As String,
                                              ByRef ErrMsg As String) As Boolean
        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            Return True
        End If

        '数値チェック
        Dim TempValue As Double
        ' Unlike fn_inpHeightCheck, RoundedValue is not cleared first, so on empty or unparseable
        ' input it keeps the caller's previous value.
        If Double.TryParse(TargetValue, TempValue) = False Then
            '数値データではない
            ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                     TargetText & "は数値を入力してください。"
            Return False
        End If

        '値チェック
        '四捨五入して小数第一で丸め
        TempValue = Math.Round(TempValue, 1, MidpointRounding.AwayFromZero)

        '変換後値設定
        RoundedValue = CStr(TempValue)

        '値の上下限値チェック
        If TempValue < 1.0 Or TempValue > 250.0 Then
            ' Rounding happens before this test, so 250.04 becomes 250.0 and passes, while 250.06
            ' becomes 250.1 and fails; RoundedValue has already been set either way.
            ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                     TargetText & "は1.0kg～250.0kgの範囲で入力してください。"
            Return False
        End If

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　性別チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象性別値</param>
    ''' <param name="TargetText">チェック対象性別項目名</param>
    ''' <param name="Unmarked">未入力許可(True:ON/False:OFF)</param>
    ''' <param name="Value">変換値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpSexCheck(ByVal TargetValue As String,
                                           ByVal TargetText As String,
                                           ByVal Unmarked As Boolean,
                                           ByRef Value As String,
                                           ByRef ErrMsg As String) As Boolean
        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            If Unmarked Then
                ' An empty value accepted here leaves Value and ErrMsg unassigned, so the caller's
                ' prior contents survive.
                Return True
            Else
                '未入力エラーメッセージ
                ErrMsg = ErrCommon & TargetText & "が選択されていません。" & vbCrLf &
                         TargetText & "は「男、女」から選択してください。"

                'チェックNG戻り値
                Return False
            End If
        End If

        '値チェック
        If (TargetValue <> "男") And (TargetValue <> "女") Then
            '入力された文字が「男、女」以外であればエラーとする
            ErrMsg = ErrCommon & TargetText & "が選択されていません。" & vbCrLf &
                     TargetText & "は「男、女」から選択してください。"
            ' No trimming is done, so a value with surrounding spaces fails with the same "not
            ' selected" message used for empty input.
            Return False
        Else
            ' Value is assigned only on success, so a failed check leaves it unchanged.
            Value = TargetValue
        End If

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　氏名チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象名称値</param>
    ''' <param name="TargetText">チェック対象名称項目名</param>
    ''' <param name="Value">変換値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks>
    '''　入力可能文字数は全角40文字までとする
    ''' </remarks>
    Public Shared Function fn_inpNameCheck(ByVal TargetValue As String,
                                           ByVal TargetText As String,
                                           ByRef Value As String,
                                           ByRef ErrMsg As String) As Boolean
        ' Trim of Nothing yields an empty string, so a missing value reaches the empty check
        ' instead of throwing. Trimming happens before CR and LF are removed anywhere in the text,
        ' so a space that sat before a line break stays in Value. Value is set before any check,
        ' so the caller gets the cleaned text even on failure.
        Value = Trim(TargetValue).Replace(vbCr, "").Replace(vbLf, "")
        '未入力チェック
        If Value = "" Then
            '未入力エラーメッセージ
            ErrMsg = ErrCommon & TargetText & "が入力されていません。" & vbCrLf &
                     TargetText & "を入力してください。"
            'チェックNG戻り値
            Return False
        End If

        ' Length counts UTF-16 code units, so half-width and full-width characters each count as
        ' one, and the limit is 40 characters of either kind.
        If Value.Length > 40 Then
            ErrMsg = ErrCommon & TargetText & "が40文字（全角）を越えています。" & vbCrLf &
                     TargetText & "は40文字（全角）以内で入力してください。"
            'チェックNG戻り値
            Return False
        End If

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　数値チェック処理
    ''' </summary>
    ''' <param name="TargetValue">チェック対象数値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_inpBodyFatPctCheck(ByVal TargetValue As String,
                                                   ByVal TargetText As String,
                                                   ByRef RoundedValue As String,
                                                   ByRef ErrMsg As String) As Boolean
        '未入力チェック
        If String.IsNullOrEmpty(TargetValue) Then
            'チェックOK戻り値
            Return True
        End If

        '数値チェック
        Dim TempValue As Double
        ' Follows the same parse-then-round pattern as fn_inpWeightCheck; RoundedValue is not
        ' cleared, so empty or unparseable input leaves the caller's value in place.
        If Double.TryParse(TargetValue, TempValue) = False Then
            '数値データではない
            ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                     TargetText & "は数値を入力してください。"
            Return False
        End If

        '値チェック
        '四捨五入して小数第一で丸め
        TempValue = Math.Round(TempValue, 1, MidpointRounding.AwayFromZero)

        '変換後値設定
        RoundedValue = CStr(TempValue)

        '値の上下限値チェック
        If TempValue < 1.0 Or TempValue > 100.0 Then
            ' After rounding, 100.04 becomes 100.0 and passes, while 0.94 becomes 0.9 and fails
            ' the 1.0 lower bound.
            ErrMsg = ErrCommon & TargetText & "にありえない数値が入力されています。" & vbCrLf &
                     TargetText & "は1.0%～100.0%の範囲で入力してください。"
            Return False
        End If

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　身長・体重・性別相関チェック処理
    ''' </summary>
    ''' <param name="inpHeight">身長入力値</param>
    ''' <param name="inpWeight">体重入力値</param>
    ''' <param name="inpSex">性別入力値</param>
    ''' <param name="TargetText">チェック対象項目名</param>
    ''' <param name="RoundedHeight">身長戻り値</param>
    ''' <param name="RoundedWeight">体重戻り値</param>
    ''' <param name="Sex">性別戻り値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_br_CorCheck(ByVal inpHeight As String,
                                          ByVal inpWeight As String,
                                          ByVal inpSex As String,
                                          ByVal TargetText As String,
                                          ByRef RoundedHeight As String,
                                          ByRef RoundedWeight As String,
                                          ByRef Sex As String,
                                          ByRef ErrMsg As String) As Boolean

        'デフォルト値設定
        Sex = "女"

        ' Sex was preset to 女 above, so when all three inputs are empty the function returns True
        ' with Sex as 女 and RoundedHeight and RoundedWeight untouched. The = "" tests also treat
        ' Nothing as empty. A value of only spaces counts as filled and then fails the numeric or
        ' sex check.
        If inpHeight = "" And inpWeight = "" And inpSex = "" Then
        ElseIf inpHeight <> "" And inpWeight <> "" And inpSex <> "" Then
            '身長チェック
            If fn_inpHeightCheck(inpHeight, TargetText & "の身長", 0, RoundedHeight, ErrMsg) = False Then
                ' Height uses ChkType 0, so the 1.0 to 300.0 cm range applies; the label passed
                ' down is TargetText plus 身長, which is what the error message names.
                Return False
            End If

            '体重チェック
            If fn_inpWeightCheck(inpWeight, TargetText & "の体重", RoundedWeight, ErrMsg) = False Then
                Return False
            End If

            '性別チェック
            If fn_inpSexCheck(inpSex, TargetText & "の性別", True, Sex, ErrMsg) = False Then
                ' Unmarked True has no effect here because this branch runs only when inpSex is
                ' non-empty; on success, Sex is overwritten with the validated value.
                Return False
            End If

        Else
            ' Reached when one or two of the three inputs are filled, for example height and
            ' weight without sex.
            ErrMsg = ErrCommon & TargetText & "の身長・体重・性別を入力する場合は、身長・体重・性別をすべて入力してください。"
            Return False
        End If

        'チェックOK戻り値
        Return True
    End Function

    ''' <summary>
    '''　測定値相関チェック処理
    ''' </summary>
    ''' <param name="InpDate">測定年月日入力値</param>
    ''' <param name="inpHeight">身長入力値</param>
    ''' <param name="inpWeight">体重入力値</param>
    ''' <param name="inpBodyFatpct">体脂肪率入力値</param>
    ''' <param name="TargetText">チェック対象項目名</param>
    ''' <param name="RetDate">測定年月日戻り値</param>
    ''' <param name="RoundedHeight">身長戻り値</param>
    ''' <param name="RoundedWeight">体重戻り値</param>
    ''' <param name="RoundedBodyFatpct">体脂肪戻り値</param>
    ''' <param name="ErrMsg">エラーメッセージ戻り値</param>
    ''' <param name="strVersion">インポートファイルのバージョン</param>
    ''' <returns>チェック結果-True:OK/False:NG</returns>
    ''' <remarks></remarks>
    Public Shared Function fn_imp_CorCheck(ByVal InpDate As String,
                                           ByVal inpHeight As String,
                                           ByVal inpWeight As String,
                                           ByVal inpBodyFatpct As String,
                                           ByVal TargetText As String,
                                           ByRef RetDate As String,
                                           ByRef RoundedHeight As String,
                                           ByRef RoundedWeight As String,
                                           ByRef RoundedBodyFatpct As String,
                                           ByRef ErrMsg As String,
                                           ByRef strVersion As String) As Boolean

        ' Date, height and weight form a group that must be all empty or all filled. Body fat
        ' percentage is optional, but it may not appear alone when the group is empty.
        If InpDate = "" And inpHeight = "" And inpWeight = "" Then
            If inpBodyFatpct <> "" Then
                ErrMsg = ErrCommon & TargetText & "の測定年月日・身長・体重をすべて入力してください。"
                Return False
            End If
        ElseIf InpDate <> "" And inpHeight <> "" And inpWeight <> "" Then

            '測定年月日チェック
            If fn_inpYearCheck(InpDate, TargetText & "の測定年月日", True, RetDate, ErrMsg) = False Then
                ' Unmarked True is passed, but the date is already known to be non-empty here. The
                ' order date, height, weight, then body fat decides which error is reported first.
                Return False
            End If

            '身長チェック
            If fn_inpHeightCheck(inpHeight, TargetText & "の身長", 0, RoundedHeight, ErrMsg) = False Then
                Return False
            End If

            '体重チェック
            If fn_inpWeightCheck(inpWeight, TargetText & "の体重", RoundedWeight, ErrMsg) = False Then
                Return False
            End If

            ' Body fat is checked only when strVersion is exactly ver3.0; for any other version,
            ' inpBodyFatpct is ignored and RoundedBodyFatpct keeps the caller's value. Even for
            ' ver3.0, an empty body fat passes, because fn_inpBodyFatPctCheck accepts empty input.
            If strVersion = "ver3.0" Then

                '体脂肪率チェック
                If fn_inpBodyFatPctCheck(inpBodyFatpct, TargetText & "の体脂肪率", RoundedBodyFatpct, ErrMsg) = False Then
                    Return False
                End If
            End If
        Else
            ' Reached when the group is partly filled, for example a date with no height or
            ' weight, whatever inpBodyFatpct holds.
            ErrMsg = ErrCommon & TargetText & "の測定年月日・身長・体重をすべて入力してください。"
            Return False
        End If

        'チェックOK戻り値
        Return True
    End Function

End Class
