' Builds one summary record from the h_ CSV file and form VALRIRO020's grid, and runs three
' Boolean checks over the i_ and d_ CSV files. Each check reads its thresholds through
' cfn_GetSINI. sb_arrCsvData fills the module-level arrCsvData, which the checks share and
' overwrite, so each function reloads its own file before reading it. No call order is needed
' between them. The record is written by cfn_TXExec from the gsTXEX buffer, and every function
' catches its own exceptions instead of passing them on.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.Compression
Imports System.Management
Imports Microsoft.VisualBasic.FileIO


Partial Module FAHSM1

    ''' <summary>
    ''' Builds one comma-separated line from row 0 of h_&lt;key&gt;.csv, then adds two derived grid
    ''' values: an average of column 5 and a fn_F020_NenSei result. Returns "" when it finishes and
    ''' "異常終了" when an exception is caught.
    ''' </summary>
    Public Function fn_F020_DATA_h(frmFM As VALRIRO020) As String

        Try

            ' Only the first row of arrCsvData_2 is read below, so any further rows in the file
            ' are ignored.
            sb_arrCsvData_2(gsDATAFOLDER & "h_" & frmFM.lblKEYDT.Text & ".csv")

            ' Clears the buffer and leaves one empty slot, so the record built here is the only
            ' entry in gsTXEX.
            Erase gsTXEX
            ReDim Preserve gsTXEX(0)

            With frmFM
                gsTXEX(0) = ""
                gsTXEX(0) += arrCsvData_2(0)(0) & ","                     '利用者ID
                ' Only this field has its embedded double quotes doubled. The other quoted fields
                ' are wrapped exactly as read.
                gsTXEX(0) += """" & arrCsvData_2(0)(1).Replace("""", """""") & """" & ","       '記録者
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(2)) & ","        '作成日
                gsTXEX(0) += """" & arrCsvData_2(0)(3) & """" & ","       '最新作成者
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(4)) & ","        '最終更新日
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(5)) & ","        '記録日
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(6)) & ","       '未記入
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(7)) & ","        '更新日
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(8)) & ","       '備考No
                gsTXEX(0) += arrCsvData_2(0)(9) & ","                     '記録種別
                gsTXEX(0) += arrCsvData_2(0)(10) & ","                    '記録項目
                gsTXEX(0) += arrCsvData_2(0)(11) & ","                    '中分類
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(12)) & ","       '記録終了日 
                gsTXEX(0) += """" & arrCsvData_2(0)(13) & """" & ","      '記録値
                gsTXEX(0) += arrCsvData_2(0)(14) & ","
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(15)) & ","      '記録数値1
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(16)) & ","       '記録日時１
                gsTXEX(0) += """" & arrCsvData_2(0)(17) & """" & ","      '記録値1    
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(18)) & ","      '記録数値2
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(19)) & ","      '記録数値3 
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(20)) & ","       '記録日時2
                gsTXEX(0) += """" & arrCsvData_2(0)(21) & """" & ","      '記録値2
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(22)) & ","      '記録数値4
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(23)) & ","      '記録数値5
                gsTXEX(0) += fn_DateEdit(arrCsvData_2(0)(24)) & ","       '記録終了日2
                gsTXEX(0) += """" & arrCsvData_2(0)(25) & """" & ","      '記録日時3
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(26)) & ","      '記録数値6
                gsTXEX(0) += cfn_NullZERO(arrCsvData_2(0)(27)) & ","      '記録数値7

                Dim TotalValue As Double = 0
                Dim AryDay_As(1) As Double
                Dim AryDay(1) As String
                Dim Index As Integer = 0
                Dim SetCount As Integer = 0
                ' Only rows whose fn_AGE value against lblF020D02 lies from 6 to 8 are used. Rows
                ' below 6 are skipped, and the first row above 8 ends the scan, so the grid must
                ' already be ordered for that early exit to hold.
                For idx1 As Integer = 0 To .grdF020020.RowCount - 1
                    Dim dtMin As Integer = fn_AGE(.lblF020D02.Text, .grdF020020(0, idx1).Value)
                    If dtMin <= 8 Then
                        If dtMin >= 6 And dtMin <= 8 Then
                            Index += 1

                            TotalValue += cfn_NullZERO(.grdF020020(5, idx1).Value)

                            ' Slot 0 keeps the first matching row's column 1 and date, while slot
                            ' 1 is overwritten each time and ends with the last matching row.
                            If SetCount = 0 Then
                                AryDay_As(0) = cfn_NullZERO(.grdF020020(1, idx1).Value)
                                AryDay(0) = fn_DateEdit(.grdF020020(0, idx1).Value)
                            End If

                            AryDay_As(1) = cfn_NullZERO(.grdF020020(1, idx1).Value)
                            AryDay(1) = fn_DateEdit(.grdF020020(0, idx1).Value)
                            SetCount += 1

                        End If
                    Else
                        Exit For
                    End If
                Next
                ' Index counts the matching rows, so this is their mean rounded by cfn_NRound. For
                ' example, values 0.5, 0.75 and 1 give 2.25 / 3 = 0.75.
                TotalValue = cfn_NRound(TotalValue / Index, 3, 0)
                gsTXEX(0) += cfn_NullZERO(TotalValue) & ","                  '平均食事摂取量
                ' fn_F020_NenSei gets the last and first matching rows, so at least two rows are
                ' needed. With fewer, the final field is "0". This field has no trailing comma
                ' because it ends the record.
                If SetCount > 1 Then
                    gsTXEX(0) += CStr(cfn_NullZERO(fn_F020_NenSei(AryDay_As(1), AryDay_As(0), AryDay(1), AryDay(0), 3)))
                Else
                    gsTXEX(0) += "0"
                End If

                ' A -1 from cfn_TXExec only shows a message. The function still returns ""
                ' afterwards.
                If cfn_TXExec("h_" & frmFM.lblKEYDT.Text, False, ".csv") = -1 Then
                    MessageBox.Show("登録できませんでした。(" & "h_" & frmFM.lblKEYDT.Text & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End With
            fn_F020_DATA_h = ""
        Catch ex As Exception
            fn_F020_DATA_h = "異常終了"

        End Try


    End Function


    ''' <summary>
    ''' Returns True only when MaxCount intervals can be chained backwards from the newest row of
    ''' i_&lt;key&gt;.csv, each at least STEP days long, with no chosen row older than MAXDAY days
    ''' before the newest date. The fn_F020_NenSei values must also fall strictly from the newest
    ''' interval to the oldest.
    ''' </summary>
    Public Function fn_Check_SeiSpa(frmFM As VALRIRO020) As Boolean

        Try
            fn_Check_SeiSpa = True

            Dim MaxCount As Integer = cfn_NullZERO(cfn_GetSINI("HEIGHTSPURT", "COUNT", ""))     'カウント数
            Dim STEP_MINUS As Integer = cfn_NullZERO(cfn_GetSINI("HEIGHTSPURT", "STEP", "")) * -1 'STEP
            Dim MaxDay As Integer = cfn_NullZERO(cfn_GetSINI("HEIGHTSPURT", "MAXDAY", ""))     '最大有効期間
            ' For example, COUNT = 2 gives three intervals. ArrAge uses indices 1 to MaxCount, and
            ' index 0 is left unused.
            MaxCount = MaxCount + 1

            '対象データの読込（CSV)
            sb_arrCsvData(gsDATAFOLDER & "i_" & frmFM.lblKEYDT.Text & ".csv")
            If arrCsvData.Count = 0 Then
                fn_Check_SeiSpa = False
                Exit Function
            End If

            Dim AncherDay As String = ""      '計測日
            Dim StepDay As String = ""        '計算用日付
            AncherDay = fn_DateEdit(arrCsvData(arrCsvData.Count - 1)(0))
            StepDay = AncherDay


            Dim ArrAge(-1) As Double
            ReDim Preserve ArrAge(MaxCount)

            Dim i As Integer = 1
            Dim iDayCount As Integer = 0
            Dim iNSSet As Integer = 0

            iDayCount = arrCsvData.Count - 1
            'CSVデータを探し、有効データはキープしSeiSpaデータへセット
            Do Until i > MaxCount
                Dim n As Integer = -1
                iNSSet = 0
                ' Walks back from the current row to the newest row dated at least STEP days
                ' before StepDay. With STEP = 30, a row 29 days earlier is passed over.
                For n = iDayCount To 0 Step -1
                    If DateAdd(DateInterval.Day, STEP_MINUS, CDate(StepDay)) >= CDate(fn_DateEdit(arrCsvData(n)(0))) Then
                        iNSSet = n
                        Exit For
                    End If
                Next

                ' n is only non-negative if Exit For fired, because a loop that finishes without a
                ' match leaves n at -1.
                If n >= 0 Then
                    '計算して前日を求める
                    ArrAge(i) = cfn_NullZERO(fn_F020_NenSei(cfn_NullZERO(arrCsvData(iDayCount)(2)), cfn_NullZERO(arrCsvData(iNSSet)(2)), arrCsvData(iDayCount)(0), arrCsvData(iNSSet)(0), 3)).ToString(fn_F020_EDT(3))


                    '最大有効期間オーバーチェック
                    If DateDiff(DateInterval.Day, CDate(fn_DateEdit(arrCsvData(iNSSet)(0))), CDate(AncherDay)) > MaxDay Then
                        '中止チェック
                        fn_Check_SeiSpa = False
                        Exit Do
                    Else
                        ' The found row becomes the end of the next, older interval.
                        StepDay = fn_DateEdit(arrCsvData(iNSSet)(0))
                        iDayCount = iNSSet
                    End If
                Else
                    '中止チェック
                    fn_Check_SeiSpa = False
                    Exit Do
                End If
                i = i + 1
            Loop

            '中止チェック
            For i = MaxCount To 2 Step -1
                ' ArrAge(1) is the newest interval. Values such as 3, 2, 1 for i = 1 to 3 pass,
                ' while 3, 3, 1 fails on the tie.
                If ArrAge(i) >= ArrAge(i - 1) Then
                    fn_Check_SeiSpa = False
                    Exit For
                End If
            Next
        Catch ex As Exception
            fn_Check_SeiSpa = False

        End Try


    End Function

    ''' <summary>
    ''' Starts as False and becomes True when column 7 of the newest i_ row has fallen, relative to
    ''' a row about STEP&lt;k&gt; days earlier, by more than SCORE&lt;k&gt; for any k. An exception
    ''' returns whatever value was last set.
    ''' </summary>
    Public Function fn_Check_TaiCurv(frmFM As VALRIRO020) As Boolean


        Try
            fn_Check_TaiCurv = False

            '基準キー設定
            Dim idx1 As Integer
            idx1 = -1

            '項目データセット
            Dim MaxCount As Integer = cfn_NullZERO(cfn_GetSINI("WEIGHTDOWN", "COUNT", ""))  'カウント数
            Dim StepMinus(MaxCount) As Integer
            Dim Score(MaxCount) As Integer
            For idx1 = 1 To MaxCount
                ' Both values are negated, so STEP goes back in time and SCORE acts as a negative
                ' threshold.
                StepMinus(idx1) = cfn_NullZERO(cfn_GetSINI("WEIGHTDOWN", "STEP" & idx1, "")) * -1        '基準
                Score(idx1) = cfn_NullZERO(cfn_GetSINI("WEIGHTDOWN", "SCORE" & idx1, "")) * -1          '評価点数
            Next idx1


            '対象データの読込（CSV)
            sb_arrCsvData(gsDATAFOLDER & "i_" & frmFM.lblKEYDT.Text & ".csv")
            If arrCsvData.Count = 0 Then
                fn_Check_TaiCurv = False
                Exit Function
            End If

            ' Strips 年, 月, 日 and / from the label and reformats the remaining digits as
            ' 0000/00/00. This only gives a date when the label yields eight zero-padded yyyyMMdd
            ' digits.
            Dim AncherDay As String = cfn_NullZERO(Replace(Replace(Replace(Replace(frmFM.lblF020D02.Text, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00")   '計測日
            Dim StepDay As String = ""        '計算用日付
            StepDay = fn_DateEdit(arrCsvData(arrCsvData.Count - 1)(0))

            Dim wtORT As Integer = 0                            '表裏判定
            Dim SetWeight As Double = 0                         '入力された体重
            Dim BeforeWeight As Double = 0                      '入力された体重(項目にないデータは戻した)
            Dim SetHeight As Double = 0                         '入力された身長

            Call fn_GET_WeightInf(AncherDay, CDate(StepDay), wtORT, SetWeight, BeforeWeight)      '入力された体重データ取得
            ' The check ends as False when SetWeight and BeforeWeight are both zero after
            ' fn_GET_WeightInf.
            If SetWeight = 0 And BeforeWeight = 0 Then
                fn_Check_TaiCurv = False
                Exit Function
            End If

            Dim DataHit1 As Integer
            Dim iDayCount As Integer
            Dim DataHit2 As Integer
            ' Column 7 of the newest row is the baseline that each earlier row is compared
            ' against.
            SetHeight = cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(7))

            DataHit1 = 1
            iDayCount = 0
            DataHit2 = 0


            iDayCount = arrCsvData.Count - 1
            Do Until DataHit1 > MaxCount

                Dim SearchDay As String = ""
                Dim SetWeight2 As Double = 0
                Dim dtBefore As String = ""
                Dim EndSW As Boolean = False
                ' Every SearchDay is counted from the newest row's date, not from the previous
                ' hit. For example, STEP1 = 30 and STEP2 = 60 look back 30 and 60 days.
                SearchDay = CStr(DateAdd(DateInterval.Day, StepMinus(DataHit1), CDate(StepDay)))

                DataHit2 = 0
                ' Scans from the oldest row forward. Both the equality test and the < test compare
                ' text, so they rely on CStr of a Date and fn_DateEdit producing the same form
                ' that sorts like the date.
                For idx1 = 0 To iDayCount
                    '一致するか存在していたらBreak
                    If SearchDay = fn_DateEdit(arrCsvData(idx1)(0)) Then
                        DataHit2 = idx1
                        EndSW = True
                        Exit For
                    Else
                        '一致しないが既に過ぎていたら
                        If SearchDay < fn_DateEdit(arrCsvData(idx1)(0)) Then
                            If DataHit1 > 1 Then
                                dtBefore = CStr(DateAdd(DateInterval.Day, StepMinus(DataHit1 - 1), CDate(StepDay)))
                                ' When there is no exact match, the first later row is used only
                                ' if it still lies before the previous checkpoint. This keeps two
                                ' steps from selecting the same row.
                                If dtBefore > fn_DateEdit(arrCsvData(idx1)(0)) Then      '前Weight-1 > data(i)のときだけdata(i)を採用
                                    DataHit2 = idx1
                                    EndSW = True
                                Else
                                    DataHit2 = 0
                                End If
                            Else
                                DataHit2 = idx1
                                EndSW = True
                            End If
                            Exit For
                        End If
                    End If
                Next

                '条件にあった身長と基準身長を引き算して結果をセット
                If EndSW = True Then
                    SetWeight2 = cfn_NullZERO(arrCsvData(DataHit2)(7))
                    ' With SCORE1 = 2, Score is -2. A baseline of 40 against an earlier 42.5 gives
                    ' -2.5, which is below -2, so the check returns True.
                    If SetHeight - SetWeight2 < Score(DataHit1) Then
                        fn_Check_TaiCurv = True
                        Exit Do
                    End If
                End If
                DataHit1 = DataHit1 + 1
                EndSW = False
            Loop

        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Returns True when any of the newest CHECKCOUNT rows of d_&lt;key&gt;.csv has column 2 below
    ''' ALART. A missing file, an empty file or an exception leaves it False.
    ''' </summary>
    Public Function fn_Check_BodyFatParcentage(frmFM As VALRIRO020) As Boolean


        Try
            'D_XXXXXX.csv を探す   => 最終行
            '該当するXXXXがなかった場合正常
            fn_Check_BodyFatParcentage = False
            If Not System.IO.File.Exists(gsDATAFOLDER & "d_" & frmFM.lblKEYDT.Text & ".csv") Then
                fn_Check_BodyFatParcentage = False
                Exit Function
            End If

            sb_arrCsvData(gsDATAFOLDER & "d_" & frmFM.lblKEYDT.Text & ".csv")
            If arrCsvData.Count = 0 Then
                fn_Check_BodyFatParcentage = False
                Exit Function
            End If
            '最終データのチェック範囲
            Dim BFP_ALERT As Double = cfn_NullZERO(cfn_GetSINI("BODYFATPARCENTAGE", "ALART", ""))        'アラート幅
            Dim LastCheckCount As Integer = cfn_NullZERO(cfn_GetSINI("BODYFATPARCENTAGE", "CHECKCOUNT", ""))        'チェック日数

            Dim iLCCount As Integer = 0
            For n As Integer = arrCsvData.Count - 1 To 0 Step -1

                ' The counter is raised before the zero-row skip, so skipped rows still use up the
                ' CHECKCOUNT budget. For example, with CHECKCOUNT = 3 and the second-newest row
                ' skipped, only two rows are tested.
                iLCCount += 1
                '先頭項目が0の行はスキップ
                If arrCsvData(n)(0) = 0 Then Continue For

                ' A CHECKCOUNT of 0 stops at the first non-skipped row before testing it, so the
                ' result stays False.
                If LastCheckCount = 0 Then Exit For

                If cfn_NullZERO(arrCsvData(n)(2)) < BFP_ALERT Then
                    fn_Check_BodyFatParcentage = True
                    Exit For
                End If

                If iLCCount >= LastCheckCount Then Exit For

            Next

        Catch ex As Exception

        End Try

    End Function

End Module
