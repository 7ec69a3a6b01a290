' Finds the nearest matching case for a key record and supplies monthly P25/P75 reference values
' for height and weight. fn_GET_NearCase first calls sb_tblHCsHeight, which rebuilds the
' module-level tbl_HCsHeight from h_ex_height.csv and stores the key record's three reference
' values in dFctH_ME, dVar_ME and dSpd_ME. sb_SelectCase reads both that table's schema and those
' values, so it only works after that call. The case is found by three successive narrowings, each
' keeping the rows closest on one difference column, with ties carried along. The height and
' weight functions turn two dates into a completed month count and look up or interpolate table
' values through fn_GET_Middle, and sb_F030_Clear resets a form's inputs.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Partial Module FAHSM1

    ''' <summary>
    ''' Returns the chosen case ID, or 0 when the key record has no VAR/SPD values, when nothing is
    ''' left after narrowing, or when any exception is raised, since the Catch swallows it. s10k and
    ''' s5k receive comma-separated ID lists and are appended to, not reset, so callers need to pass
    ''' them in empty.
    ''' </summary>
    Public Function fn_GET_NearCase(frm As VALRIRO020, ByRef s10k As String, ByRef s5k As String) As Integer
        '近似ケース割出
        Dim iNearCase As Integer = 0
        Try
            'Ａ身長回帰の傾き取得
            Call sb_tblHCsHeight(frm.lblKEYDT.Text)

            '「診断名：部位：ベースＢMIが未入力です。」の場合以下の処理は行わない
            If dVar_ME = 0 And dSpd_ME = 0 Then Exit Try

            '■近似ケース（FCT_ABS、VAR_ABS、SPD_ABS）
            Dim arrAbs(2) As String

            ' Row counts for the first two narrowings; sb_SelectCase can return more rows than
            ' this when rows tie on the last kept value.
            Dim iSelCount10k As Integer = FAComST.cfn_NullZERO(FAComST.cfn_GetSINI("NEARCASE", "COUNT1", ""))
            Dim iSelCount5k As Integer = FAComST.cfn_NullZERO(FAComST.cfn_GetSINI("NEARCASE", "COUNT2", ""))

            '最も近い割合(1～3)
            Dim iFctAbs As Integer = FAComST.cfn_NullZERO(FAComST.cfn_GetSINI("NEARCASE", "FCT_ABS", ""))
            Dim iVarAbs As Integer = FAComST.cfn_NullZERO(FAComST.cfn_GetSINI("NEARCASE", "VAR_ABS", ""))
            Dim iSpdAbs As Integer = FAComST.cfn_NullZERO(FAComST.cfn_GetSINI("NEARCASE", "SPD_ABS", ""))

            ' Builds the priority order: slot n gets the column whose rank setting equals n+1. A
            ' rank missing from 1-3, as happens with a duplicate or out-of-range setting, leaves a
            ' slot unfilled, and the order falls back to FCT, VAR, SPD. E.g. FCT=2, VAR=3, SPD=1
            ' gives SPD_ABS, FCT_ABS, VAR_ABS.
            Dim iFor As Integer
            Dim bSetIni As Boolean = True
            For iFor = 1 To 3
                If iFctAbs = iFor Then
                    arrAbs(iFor - 1) = "FCT_ABS"
                ElseIf iVarAbs = iFor Then
                    arrAbs(iFor - 1) = "VAR_ABS"
                ElseIf iSpdAbs = iFor Then
                    arrAbs(iFor - 1) = "SPD_ABS"
                Else
                    'iniファイルの設定がおかしい場合、次の優先順としておく
                    bSetIni = False
                    Exit For
                End If
            Next
            If bSetIni = False Then
                arrAbs(0) = "FCT_ABS"
                arrAbs(1) = "VAR_ABS"
                arrAbs(2) = "SPD_ABS"
            End If

            ' Each stage narrows the previous stage's result: the whole table by the
            ' first-priority column to COUNT1 rows, then that result by the second column to
            ' COUNT2 rows, then by the third column to one row.
            Dim dt_sel_case As DataTable

            '△10k：回帰ベースで上位の項目(FCT_H、VAR_AVR、SPD)
            dt_sel_case = sb_SelectCase(arrAbs(0), iSelCount10k, tbl_HCsHeight)
            For Each dr As DataRow In dt_sel_case.Rows
                s10k = s10k & CType(dr("ID"), String) & ","
            Next
            ' Drops the trailing comma, so IDs 12 and 7 give "12,7".
            If s10k <> "" Then
                s10k = Left(s10k, s10k.Length - 1)
            End If

            '△5k：10kのうち１番近いもの３件
            dt_sel_case = sb_SelectCase(arrAbs(1), iSelCount5k, dt_sel_case)
            For Each dr As DataRow In dt_sel_case.Rows
                s5k = s5k & CType(dr("ID"), String) & ","
            Next
            If s5k <> "" Then
                s5k = Left(s5k, s5k.Length - 1)
            End If

            '〇1k：近い速さ
            dt_sel_case = sb_SelectCase(arrAbs(2), 1, dt_sel_case)
            '(1)3.1.1で選択されて保存されているレコードが１件のときはその１件を採用する
            '(2)3.1.1で選択されて保存されているレコードが複数件のときは、近い割合(1)から
            '  　◇3.1.1-4と同じ方法でレコードを絞り込む
            Dim To_i As Integer
            ' Ties on the third column can leave several rows. The loop breaks them by
            ' re-narrowing with the second, then the first priority column, and stops as soon as
            ' one row remains; if rows still tie after that, the first row is taken.
            For To_i = 1 To 0 Step -1
                If dt_sel_case.Rows.Count = 1 Then
                    Exit For
                End If

                dt_sel_case = sb_SelectCase(arrAbs(To_i), 1, dt_sel_case)
            Next

            If dt_sel_case.Rows.Count <> 0 Then
                iNearCase = CType(dt_sel_case.Rows(0)("ID"), Integer)
            End If
        Catch ex As Exception
        End Try

        Return iNearCase
    End Function


    'ソートされたものを抽出
    Public Function sb_SelectCase(sClo As String, iSelCout As Integer, dt As DataTable) As DataTable
        ' Picks the key record's value for the column. When it is 0, or the column name is not one
        ' of the three, the input table comes back unfiltered and that criterion is skipped.
        Dim dtVal As Decimal

        Select Case sClo
            Case "FCT_ABS"
                dtVal = dFctH_ME
            Case "VAR_ABS"
                dtVal = dVar_ME
            Case "SPD_ABS"
                dtVal = dSpd_ME
        End Select

        If dtVal = 0 Then Return dt

        Dim i As Integer = 1
        Dim Muno As Decimal = 0

        Dim Ko_DataTable As New DataTable
        Ko_DataTable = tbl_HCsHeight.Clone

        'CSVファイルデータが入っているDataTable
        Dim terget_rows() As DataRow = dt.Select(Nothing, sClo & ", ID")
        'DataTable更新１
        For Each terget_dr As DataRow In terget_rows
            ' Rows arrive sorted by ascending difference, then by ID. Copying them into a clone of
            ' tbl_HCsHeight's schema keeps that order for the cut below.
            Ko_DataTable.ImportRow(terget_dr)
        Next

        'DataTable更新２
        Dim mDataTable As New DataTable
        mDataTable = tbl_HCsHeight.Clone

        For Each mTarget_dr As DataRow In Ko_DataTable.Rows
            ' Keeps the first iSelCout rows, then keeps going while the next row ties the last
            ' kept value. With a count of 3 and differences 0.1, 0.2, 0.3, 0.3, 0.5, four rows
            ' come back. With a count of 0, Muno starts at 0, so only leading rows whose
            ' difference is exactly 0 are kept.
            If i > iSelCout And Muno <> mTarget_dr(sClo) Then
                Exit For
            Else
                mDataTable.ImportRow(mTarget_dr)
                Muno = mTarget_dr(sClo)
                i += 1
            End If
        Next

        Ko_DataTable.Dispose()
        Return mDataTable
    End Function

    'tbl_HCsHeight作成
    Public Sub sb_tblHCsHeight(sKey As String)
        ' Starts from an empty table on each call, so rows never build up across key records.
        Call sb_make_tblHCsHeight()

        'Ａ身長回帰の傾き + Ａ身長回帰の切片
        Dim sFlName As String = gsDATAFOLDER & "h_" & sKey & ".csv"
        Call sb_arrCsvData(sFlName)
        ' The reference values come from columns 9, 28 and 29 of the first row of the key's own
        ' CSV. A failure reading them is not caught here and goes to the caller.
        dFctH_ME = cfn_NullZERO(arrCsvData(0)(9))
        dVar_ME = cfn_NullZERO(arrCsvData(0)(28))
        dSpd_ME = cfn_NullZERO(arrCsvData(0)(29))


        Try
            Dim strFilePath As String = gsDATAFOLDER & "h_ex_height.csv"

            ' Code page 932 is Shift_JIS. Quotes get no special handling, so a comma inside a
            ' field splits it.
            Using Txtobj As New TextFieldParser(strFilePath, Encoding.GetEncoding(932)) With {
            .TextFieldType = FieldType.Delimited,
            .Delimiters = New String() {","},
            .HasFieldsEnclosedInQuotes = False,
            .TrimWhiteSpace = True
        }
            ' A bad row or read error ends the loop through the outer Catch, and the rows added so
            ' far stay in the table.
            Do Until Txtobj.EndOfData
                Dim fields As String() = Txtobj.ReadFields()
                Dim tRow_HComp As DataRow = tbl_HCsHeight.NewRow
                tRow_HComp("ID") = fields(0)                        '"ID,"2015-04-01",34,1.205414234, 0.94692,0.98692927,-0.003045,-0.005751,-0.00055,-0.00675,0.626438203
                tRow_HComp("FCT_H") = cfn_NullZERO(fields(4))       '"FCT_H"
                tRow_HComp("VAR_AVR") = cfn_NullZERO(fields(6))     '"VAR_AVR"
                tRow_HComp("SPD") = cfn_NullZERO(fields(8))         '"SPD"
                ' Distance of each case from the key record on each measure; these are the columns
                ' sb_SelectCase sorts on. A key of 1.2 and a case of 0.95 give 0.25.
                tRow_HComp("FCT_ABS") = Math.Abs(dFctH_ME - cfn_NullZERO(tRow_HComp("FCT_H")))
                tRow_HComp("VAR_ABS") = Math.Abs(dVar_ME - cfn_NullZERO(tRow_HComp("VAR_AVR")))
                tRow_HComp("SPD_ABS") = Math.Abs(dSpd_ME - cfn_NullZERO(tRow_HComp("SPD")))
                tbl_HCsHeight.Rows.Add(tRow_HComp)
            Loop
            End Using

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' sb_SelectCase builds its result tables with tbl_HCsHeight.Clone, so their columns depend on
    ''' this schema.
    ''' </summary>
    Public Sub sb_make_tblHCsHeight()
        tbl_HCsHeight = New DataTable

        Dim col As DataColumn
        Dim t As Type
        'ID
        col = New DataColumn
        t = System.Type.GetType("System.Int32")
        col.DataType = t
        col.ColumnName = "ID"
        tbl_HCsHeight.Columns.Add(col)

        'FCT_H
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "FCT_H"
        tbl_HCsHeight.Columns.Add(col)

        'FCT_ABS
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "FCT_ABS"
        tbl_HCsHeight.Columns.Add(col)

        'VAR_AVR
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "VAR_AVR"
        tbl_HCsHeight.Columns.Add(col)

        'VAR_ABS
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "VAR_ABS"
        tbl_HCsHeight.Columns.Add(col)

        'SPD
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "SPD"
        tbl_HCsHeight.Columns.Add(col)

        'SPD_ABS
        col = New DataColumn
        t = System.Type.GetType("System.Decimal")
        col.DataType = t
        col.ColumnName = "SPD_ABS"
        tbl_HCsHeight.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' 学童身長情報取得
    ''' </summary>
    ''' <param name="sDate1"></param>
    ''' <param name="sDate2"></param>
    ''' <param name="iVal1"></param>
    ''' <param name="dVal2"></param>
    ''' <param name="dVal3"></param>
    ''' <returns></returns>
    Public Function fn_GET_HeightInf(sDate1 As String, sDate2 As String, ByRef iVal1 As Integer, ByRef dVal2 As Double, ByRef dVal3 As Double) As String
        ' The returned string stays empty. Results come back through iVal1, the completed months
        ' from sDate1 to sDate2, and through dVal2/dVal3, the P25/P75 height.
        Dim strVal As String = ""
        iVal1 = 0
        dVal2 = 0
        dVal3 = 0
        Try
            Dim iYear As Integer = 0
            Dim iMonth As Integer = 0

            '生後月数
            iVal1 = DateDiff(DateInterval.Month, CDate(sDate1), CDate(sDate2))
            ' DateDiff counts the month boundaries crossed, so one month is taken off when the end
            ' day-of-month has not reached the start day. Starting on the 20th and ending on the
            ' 10th two months later gives 2 - 1 = 1 completed month.
            If CDate(sDate2).Day < CDate(sDate1).Day Then
                iVal1 = iVal1 - 1
            End If

            '表示変換用変数
            iYear = CInt(Fix(iVal1 / 12))
            iMonth = iVal1 - (iYear * 12)

            '学童身長
            Dim iIndex As Integer = -1          'INDEX
            ' Column 2 of the table's first row holds the month count the table starts at, and
            ' each later row is one month further on. A start of 6 and an age of 10 months gives
            ' row 4.
            iIndex = iVal1 - arrCsvData_m_height(0)(2)

            ' The last row has no next month to interpolate toward, so its values are used as they
            ' are. Past the end both values stay 0; a negative index throws, the exception is
            ' swallowed, and both also stay 0.
            If arrCsvData_m_height.Count - 1 = iIndex Then
                dVal2 = cfn_NullZERO(arrCsvData_m_height(iIndex)(3))            '身長P25
                dVal3 = cfn_NullZERO(arrCsvData_m_height(iIndex)(4))            '身長P75
            ElseIf arrCsvData_m_height.Count - 1 > iIndex Then
                ' sDate2 goes to fn_GET_Middle as the key date and sDate1 as the start date, so
                ' the value is interpolated between this month's row and the next.
                dVal2 = cfn_NullZERO(fn_GET_Middle(sDate2, sDate1, arrCsvData_m_height(iIndex)(3), arrCsvData_m_height(iIndex + 1)(3)))
                dVal3 = cfn_NullZERO(fn_GET_Middle(sDate2, sDate1, arrCsvData_m_height(iIndex)(4), arrCsvData_m_height(iIndex + 1)(4)))
            End If

        Catch ex As Exception
        End Try
        Return strVal
    End Function

    ''' <summary>
    ''' 学童体重情報取得
    ''' </summary>
    ''' <param name="sDate1"></param>
    ''' <param name="sDate2"></param>
    ''' <param name="iVal1"></param>
    ''' <param name="dVal2"></param>
    ''' <param name="dVal3"></param>
    ''' <returns></returns>
    Public Function fn_GET_WeightInf(sDate1 As String, sDate2 As String, ByRef iVal1 As Integer, ByRef dVal2 As Double, ByRef dVal3 As Double) As String
        ' Same steps as fn_GET_HeightInf, but reading arrCsvData_m_weight; dVal2/dVal3 receive the
        ' P25/P75 weight.
        Dim strVal As String = ""
        iVal1 = 0
        dVal2 = 0
        dVal3 = 0
        Try
            Dim iYear As Integer = 0
            Dim iMonth As Integer = 0

            '生後月数
            iVal1 = DateDiff(DateInterval.Month, CDate(sDate1), CDate(sDate2))
            If CDate(sDate2).Day < CDate(sDate1).Day Then
                iVal1 = iVal1 - 1
            End If

            '表示変換用変数
            iYear = CInt(Fix(iVal1 / 12))
            iMonth = iVal1 - (iYear * 12)

            '学童体重
            Dim iIndex As Integer = -1          'INDEX
            iIndex = iVal1 - arrCsvData_m_weight(0)(2)

            If arrCsvData_m_weight.Count - 1 = iIndex Then
                dVal2 = cfn_NullZERO(arrCsvData_m_weight(iIndex)(3))            '体重P25
                dVal3 = cfn_NullZERO(arrCsvData_m_weight(iIndex)(4))            '体重P75
            ElseIf arrCsvData_m_weight.Count - 1 > iIndex Then
                dVal2 = cfn_NullZERO(fn_GET_Middle(sDate2, sDate1, arrCsvData_m_weight(iIndex)(3), arrCsvData_m_weight(iIndex + 1)(3)))
                dVal3 = cfn_NullZERO(fn_GET_Middle(sDate2, sDate1, arrCsvData_m_weight(iIndex)(4), arrCsvData_m_weight(iIndex + 1)(4)))
            End If

        Catch ex As Exception
        End Try
        Return strVal
    End Function

    ''' <summary>
    ''' Interpolates linearly from dVal1 toward dVal2 by the share of the current month-of-age that
    ''' has passed at sDate. A month-of-age runs from one occurrence of sDateB's day-of-month to the
    ''' next. Both dates are split on "/", so they must be in year/month/day order, and any
    ''' exception returns dVal1.
    ''' </summary>
    Public Function fn_GET_Middle(sDate As String, sDateB As String, dVal1 As Double, dVal2 As Double) As Double
        Dim dGET_Middle As Double

        Try
            Dim dWa As Double = dVal2 - dVal1

            Dim dtKeyMae As Date = CDate(Split(sDate, "/")(0) & "/" & Split(sDate, "/")(1) & "/01")
            Dim dtKeyUsiro As Date = DateAdd(DateInterval.Month, 1, dtKeyMae)

            ' When the key day comes before the start day, the interval runs from last month's
            ' start day to this month's; otherwise it runs from this month's start day to next
            ' month's.
            If CInt(Split(sDate, "/")(2)) < CInt(Split(sDateB, "/")(2)) Then
                Try
                    ' When the start day does not exist in that month, CDate throws, and the last
                    ' day of the previous month is used instead.
                    dtKeyMae = CDate(DateAdd(DateInterval.Month, -1, CDate(sDate)).ToString("yyyy/MM") & "/" & CInt(Split(sDateB, "/")(2)).ToString("00"))
                Catch ex As Exception
                    '月が飛んだ場合
                    dtKeyMae = DateAdd(DateInterval.Day, -1, CDate(Split(sDate, "/")(0) & "/" & Split(sDate, "/")(1) & "/01"))
                End Try

                Try
                    ' Falls back to the last day of sDate's month when the start day does not
                    ' exist in it.
                    dtKeyUsiro = CDate(Split(CStr(CDate(sDate)), "/")(0) & "/" & Split(CStr(CDate(sDate)), "/")(1) & "/" & CInt(Split(sDateB, "/")(2)).ToString("00"))
                Catch ex As Exception
                    '月が飛んだ場合
                    dtKeyUsiro = DateAdd(DateInterval.Day, -1, CDate(DateAdd(DateInterval.Month, 1, CDate(sDate)).ToString("yyyy/MM") & "/01"))
                End Try
            Else
                Try
                    dtKeyMae = CDate(CDate(sDate).ToString("yyyy/MM") & "/" & CInt(Split(sDateB, "/")(2)).ToString("00"))
                Catch ex As Exception
                    '月が飛んだ場合
                    dtKeyMae = CDate(Split(sDate, "/")(0) & "/" & Split(sDate, "/")(1) & "/01")
                End Try

                Try
                    ' Falls back to the last day of the following month when the start day does
                    ' not exist there.
                    dtKeyUsiro = CDate(DateAdd(DateInterval.Month, 1, CDate(sDate)).ToString("yyyy/MM") & "/" & CInt(Split(sDateB, "/")(2)).ToString("00"))
                Catch ex As Exception
                    '月が飛んだ場合
                    dtKeyUsiro = DateAdd(DateInterval.Day, -1, CDate(DateAdd(DateInterval.Month, 2, CDate(sDate)).ToString("yyyy/MM") & "/01"))
                End Try
            End If

            Dim istrDateB As Integer = DateDiff(DateInterval.Day, dtKeyMae, CDate(sDate))
            Dim istrDateK As Integer = DateDiff(DateInterval.Day, CDate(sDate), dtKeyUsiro)
            Dim istrKeyHns As Integer = DateDiff(DateInterval.Day, dtKeyMae, dtKeyUsiro)

            ' With a start day of 10 and a key day of 25 in a 30-day month, 15 of 30 days have
            ' passed, so going from 100 toward 103 gives 101.5. The result is rounded to three
            ' decimals through string formatting.
            dGET_Middle = CDbl((dVal1 + (dWa * istrDateB / istrKeyHns)).ToString("#.###"))
        Catch ex As Exception
            dGET_Middle = dVal1
        End Try

        Return dGET_Middle
    End Function

    ''' <summary>
    ''' Resets the form. Each of the five gender combos gets 女 then 男 with the first selected, the
    ''' two result labels are cleared, and lblDBG is shown only when gbDEBUG is False.
    ''' </summary>
    Public Sub sb_F030_Clear(ByVal frmFM As VALRIRO030)
        With frmFM
            ' 性別コンボ設定
            .cmbF030003.Items.Clear()
            .cmbF030003.Items.Add("女")
            .cmbF030003.Items.Add("男")
            .cmbF030003.SelectedIndex = 0

            '  s_性別コンボ設定
            .cmdF030032.Items.Clear()
            .cmdF030032.Items.Add("女")
            .cmdF030032.Items.Add("男")
            .cmdF030032.SelectedIndex = 0

            .cmdF030042.Items.Clear()
            .cmdF030042.Items.Add("女")
            .cmdF030042.Items.Add("男")
            .cmdF030042.SelectedIndex = 0

            .cmdF030052.Items.Clear()
            .cmdF030052.Items.Add("女")
            .cmdF030052.Items.Add("男")
            .cmdF030052.SelectedIndex = 0

            .cmdF030062.Items.Clear()
            .cmdF030062.Items.Add("女")
            .cmdF030062.Items.Add("男")
            .cmdF030062.SelectedIndex = 0

            .lblF030101.Text = ""
            .lblF030102.Text = ""

            'データベース名
            frmFM.lblDBG.Visible = Not gbDEBUG

            '子供情報ファイル検索（データフォルダー_タイプH人員情報）
            Dim arrPath() As String = Directory.GetFiles(FAComST.gsDATAFOLDER, "h_2*.csv")
            ' GetFiles returns an empty array rather than Nothing when no file matches, so the
            ' UBound test is what fires in that case, and txtF030001 is then filled from
            ' fn_GET_SYSINI(2).
            If arrPath Is Nothing OrElse UBound(arrPath) < 0 Then
                '人員情報から1件もデータが生成されていない場合
                frmFM.txtF030001.Text = fn_GET_SYSINI(2)
            End If

        End With
    End Sub

End Module
