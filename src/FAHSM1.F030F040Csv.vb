' Reads and writes health-check records, each kept as its own CSV file named "h_" plus a 14-digit
' timestamp key in gsDATAFOLDER. It also lists every such file in a grid and provides helpers for
' command-line parameters, date normalisation and CSV loading. sb_arrCsvData fills the shared list
' arrCsvData, which sb_F030_Disp and sb_F040_GridDisp then read, so the load must come first and
' the next load replaces it. fn_F030_DATA builds one line in gsTXEX from the edit form, hands it
' to cfn_TXExec, and stores the key it used in gfrmF020.lblKEYDT. That label is the hand-off
' between the list form and the edit form: sb_F040_LineDisp sets it, sb_F030_Disp builds its path
' from it, and fn_F040_GetHightLight searches the grid for it.
Option Strict Off
Option Explicit On
Partial Module FAHSM1

    '***[F030]*****************************************************************
    ' <<機能>>  イベントの発生した行の内容を、編集フォームに描画します
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：編集フォームへの描画処理
    ' 処理日付：2012.07.19(THU)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Sub sb_F030_Disp(ByVal frmFM As VALRIRO030)

        ' lblKEYDT must hold the bare key with no prefix or extension, for example
        ' "20120719123045" gives gsDATAFOLDER & "h_20120719123045.csv". If the file cannot be
        ' read, sb_arrCsvData leaves arrCsvData empty, and the arrCsvData(0) reads below then
        ' raise an exception that this Sub does not catch.
        With frmFM

            'CSVファイルから、データを取得し配列に格納
            Call sb_arrCsvData(gsDATAFOLDER & "h_" & .lblKEYDT.Text & ".csv")
            ' Reads row 0 only and expects the 30-field layout written by fn_F030_DATA, shifted by
            ' one: output field n is index n-1 here. Indices 9 to 11 (predicted heights) are not shown
            ' because saving recomputes them.
            .txtF030001.Text = RTrim(arrCsvData(0)(1))
            ' The parser has already trimmed whitespace and removed the quotes, so RTrim and Trim
            ' only act on what remains. Date fields arrive in the "yyyy/MM/dd" or "yyyy/MM" form
            ' that fn_DateEdit wrote.
            .mtxF030002.Text = RTrim(arrCsvData(0)(2))
            ' The stored value is the combo item's text. It was written in quotes, and those were
            ' stripped on reading.
            .cmbF030003.SelectedItem = Trim(arrCsvData(0)(3))
            .mtxF030004.Text = Trim(arrCsvData(0)(4))

            ' Indices 5 to 8 are the date and number pairs written as output fields 6 to 9.
            .mtxF030011.Text = Trim(arrCsvData(0)(5))
            .txtF030012.Text = Trim(arrCsvData(0)(6))
            .mtxF030013.Text = Trim(arrCsvData(0)(7))
            .txtF030014.Text = Trim(arrCsvData(0)(8))

            ' Each block of four from index 12 onward is date, chosen result item, first value,
            ' second value, matching output fields 13 to 28.
            .mtxF030031.Text = Trim(arrCsvData(0)(12))
            .cmdF030032.SelectedItem = Trim(arrCsvData(0)(13))
            ' "##.#" keeps one decimal and drops insignificant zeros, so 12.34 shows as "12.3" and
            ' 0.5 as ".5".
            .txtF030033.Text = cfn_NullZERO(Trim(arrCsvData(0)(14))).ToString("##.#")
            .txtF030034.Text = cfn_NullZERO(Trim(arrCsvData(0)(15))).ToString("##.#")

            .mtxF030041.Text = Trim(arrCsvData(0)(16))
            .cmdF030042.SelectedItem = Trim(arrCsvData(0)(17))
            .txtF030043.Text = cfn_NullZERO(Trim(arrCsvData(0)(18))).ToString("##.#")
            .txtF030044.Text = cfn_NullZERO(Trim(arrCsvData(0)(19))).ToString("##.#")

            .mtxF030051.Text = Trim(arrCsvData(0)(20))
            .cmdF030052.SelectedItem = Trim(arrCsvData(0)(21))
            .txtF030053.Text = cfn_NullZERO(Trim(arrCsvData(0)(22))).ToString("##.#")
            .txtF030054.Text = cfn_NullZERO(Trim(arrCsvData(0)(23))).ToString("##.#")

            .mtxF030061.Text = Trim(arrCsvData(0)(24))
            .cmdF030062.SelectedItem = Trim(arrCsvData(0)(25))
            .txtF030063.Text = cfn_NullZERO(Trim(arrCsvData(0)(26))).ToString("##.#")
            .txtF030064.Text = cfn_NullZERO(Trim(arrCsvData(0)(27))).ToString("##.#")

            ' &= appends to whatever text the label already holds, so its existing caption is
            ' kept. Calling this twice on the same form instance appends the value again.
            .lblF030101.Text &= Trim(arrCsvData(0)(28))
            .lblF030102.Text &= Trim(arrCsvData(0)(29))

        End With
    End Sub
    '***[F030]*****************************************************************
    ' <<機能>>  編集フォームからCSV出力を行います。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSV出力処理
    ' 処理日付：2012.07.19(THU)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Function fn_F030_DATA(ByVal frmFM As VALRIRO030) As String

        Dim sKEYDT As String    'キー項目１
        Dim sDATANM As String   'データファイル名

        ' Returns "" on success and "異常終了" on either a failed write or any exception, so callers
        ' test for the empty string.
        Try
            'エクセル出力用データクリア
            gsTXEX = Nothing
            ' Clearing and then re-dimensioning leaves a one-element buffer, so gsTXEX(0) is the
            ' only line built below.
            ReDim Preserve gsTXEX(0)

            With frmFM
                '出力データ作成
                sKEYDT = Now.ToString("yyyy/MM/dd HH:mm:ss")
                ' A new record gets the current time as its key. An existing key such as
                ' 20120719123045 is reformatted to "2012/07/19 12:30:45", so a save from an opened
                ' record keeps that record's file name.
                If .lblKEYDT.Text <> "" Then
                    sKEYDT = cfn_NullZERO(.lblKEYDT.Text).ToString("0000/00/00 00:00:00")
                End If

                ' Removing "/", ":" and spaces turns "2012/07/19 12:30:45" back into
                ' "20120719123045". This string is both the file-name stem and the key written
                ' back to gfrmF020.
                sDATANM = Replace(Replace(Replace(sKEYDT, "/", ""), ":", ""), " ", "")
                gsTXEX(0) = ""

                ' Field 1 is written unquoted; sb_F030_Disp does not read it back onto the form.
                gsTXEX(0) &= sKEYDT & ","                               ' 1:登録更新日時
                ' Embedded double quotes are doubled and the field is wrapped in quotes, so the
                ' quote-aware parser reads back the original text, commas included.
                gsTXEX(0) &= """" & .txtF030001.Text.Replace("""", """""") & ""","             ' 2:基本メニュー：タイトル
                ' fn_DateEdit gives "yyyy/MM/dd", "yyyy/MM" or "" for input it cannot use, so
                ' empty or invalid masked dates are saved as empty fields.
                gsTXEX(0) &= fn_DateEdit(.mtxF030002.Text) & ","        ' 3:基本メニュー：検診日付
                gsTXEX(0) &= """" & .cmbF030003.SelectedItem & ""","    ' 4:基本メニュー：検診器具
                gsTXEX(0) &= fn_DateEdit(.mtxF030004.Text) & ","        ' 5:基本メニュー：検診年月日
                gsTXEX(0) &= fn_DateEdit(.mtxF030011.Text) & ","        ' 6:身長：日付
                ' With Option Strict Off, the value from cfn_NullZERO is converted to text
                ' implicitly by the concatenation.
                gsTXEX(0) &= cfn_NullZERO(.txtF030012.Text) & ","       ' 7:身長：
                gsTXEX(0) &= fn_DateEdit(.mtxF030013.Text) & ","        ' 8:体重：日付
                gsTXEX(0) &= cfn_NullZERO(.txtF030014.Text) & ","       ' 9:体重：
                ' Fields 10 to 12 are always recomputed from the sex and the parents' heights on the
                ' form, whatever the loaded file held.
                gsTXEX(0) &= fn_YosoSin(.cmbF030003.SelectedItem, cfn_NullZERO(.txtF030012.Text), cfn_NullZERO(.txtF030014.Text), "") & ","            '10:ＢＭＩ
                ' The same call is made three times with the same form values; only the fourth
                ' argument, "", "MAX" or "MIN", differs.
                gsTXEX(0) &= fn_YosoSin(.cmbF030003.SelectedItem, cfn_NullZERO(.txtF030012.Text), cfn_NullZERO(.txtF030014.Text), "MAX") & ","        '11:ＢＭＩ(MAX)
                gsTXEX(0) &= fn_YosoSin(.cmbF030003.SelectedItem, cfn_NullZERO(.txtF030012.Text), cfn_NullZERO(.txtF030014.Text), "MIN") & ","        '12:ＢＭＩ(MIN)
                ' Four blocks of four fields follow, each being date, quoted selected item, first
                ' value, second value. sb_F030_Disp reads them back at indices 12 to 27.
                gsTXEX(0) &= fn_DateEdit(.mtxF030031.Text) & ","        '13:最高血圧：日付
                gsTXEX(0) &= """" & .cmdF030032.SelectedItem & ""","    '14:最高血圧：結果
                gsTXEX(0) &= cfn_NullZERO(.txtF030033.Text) & ","       '15:最高血圧：数値①
                gsTXEX(0) &= cfn_NullZERO(.txtF030034.Text) & ","       '16:最高血圧：数値②
                gsTXEX(0) &= fn_DateEdit(.mtxF030041.Text) & ","        '17:腹囲：日付
                gsTXEX(0) &= """" & .cmdF030042.SelectedItem & ""","    '18:腹囲：結果
                gsTXEX(0) &= cfn_NullZERO(.txtF030043.Text) & ","       '19:腹囲：数値①
                gsTXEX(0) &= cfn_NullZERO(.txtF030044.Text) & ","       '20:腹囲：数値②
                gsTXEX(0) &= fn_DateEdit(.mtxF030051.Text) & ","        '21:ＨｂＡ１ｃ：日付
                gsTXEX(0) &= """" & .cmdF030052.SelectedItem & ""","    '22:ＨｂＡ１ｃ：結果
                gsTXEX(0) &= cfn_NullZERO(.txtF030053.Text) & ","       '23:ＨｂＡ１ｃ：数値①
                gsTXEX(0) &= cfn_NullZERO(.txtF030054.Text) & ","       '24:ＨｂＡ１ｃ：数値②
                gsTXEX(0) &= fn_DateEdit(.mtxF030061.Text) & ","        '25:ＬＤＬコレステロール：日付
                gsTXEX(0) &= """" & .cmdF030062.SelectedItem & ""","    '26:ＬＤＬコレステロール：結果
                gsTXEX(0) &= cfn_NullZERO(.txtF030063.Text) & ","       '27:ＬＤＬコレステロール：数値①
                gsTXEX(0) &= cfn_NullZERO(.txtF030064.Text) & ","       '28:ＬＤＬコレステロール：数値②
                ' The last field has no trailing comma, so the line holds exactly 30 fields.
                gsTXEX(0) &= cfn_NullZERO(.lblF030101.Text) & ","       '29:備考欄(3行目)
                gsTXEX(0) &= cfn_NullZERO(.lblF030102.Text)             '30:備考欄(4行目)

                'CSV出力
                If cfn_TXExec("h_" & sDATANM, False, ".csv") = -1 Then
                    ' A return of -1 from cfn_TXExec is the failure signal. The message names the
                    ' file stem, and the function returns before the key in gfrmF020 is updated.
                    MessageBox.Show("登録できませんでした。(h_" & sDATANM & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return "異常終了"
                End If

                '画面に反映（グローバル退避）のキー項目を設定する
                gfrmF020.lblKEYDT.Text = sDATANM


            End With

            ' Reached only after the key has been stored in gfrmF020.lblKEYDT, which lets
            ' fn_F040_GetHightLight find the saved record's row in the list.
            Return ""       '正常終了

        Catch ex As Exception
            ' Any exception, including a failed conversion inside cfn_NullZERO, ends here without
            ' showing a message.
            Return "異常終了"
        End Try

    End Function
    '***[F040]*****************************************************************
    ' <<機能>>  健診一覧フォームをクリアします
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：健診一覧フォームのクリア処理
    ' 処理日付：
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Sub sb_F040_Clear(ByVal frmFM As VALRIRO040)

        With frmFM.grdF040000

            ' sb_F040_Disp only adds rows, so clearing first keeps a redisplay from listing every
            ' file twice.
            .Rows.Clear()


        End With

    End Sub
    '***[F040]*****************************************************************
    ' <<機能>>  健診一覧フォームに表示します
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：健診一覧フォームの表示処理
    ' 処理日付：
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Sub sb_F040_Disp(ByVal frmFM As VALRIRO040)


        Dim i As Integer

        Dim listOfFiles() As String

        Dim strPATH As String

        strPATH = gsDATAFOLDER

        ' The pattern takes only file names whose key starts with the digit 2, which every key
        ' from fn_F030_DATA with a year from 2000 to 2999 does. The m_*.csv tables in the same
        ' folder are not matched.
        listOfFiles = System.IO.Directory.GetFiles(strPATH, "h_2*.csv")
        ' GetFiles returns an empty array rather than Nothing when nothing matches, and UBound of
        ' an empty array is -1. In that case btnF040091 is clicked in code, and the loop below
        ' runs zero times.
        If listOfFiles Is Nothing OrElse UBound(listOfFiles) < 0 Then

            frmFM.btnF040091.PerformClick()

        Else
            ' The keys have a fixed width of 14 digits and share the same folder prefix, so
            ' sorting the full paths lists the records oldest first.
            Call Array.Sort(listOfFiles)
        End If

        For i = 0 To UBound(listOfFiles)
            With frmFM
                ' Each file replaces arrCsvData and is shown at once, because sb_F040_GridDisp
                ' reads the shared list rather than the file.
                Call sb_arrCsvData(listOfFiles(i))

                Call sb_F040_GridDisp(frmFM, listOfFiles(i))
            End With
        Next

    End Sub
    '***[F040]*****************************************************************
    ' <<機能>>  健診一覧フォームに１行表示します
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：健診一覧フォームの表示処理
    ' 処理日付：
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Sub sb_F040_GridDisp(ByVal frmFM As VALRIRO040, ByVal sFILNM As String)

        Dim iRow As Integer
        Dim iCol As Integer


        Dim sKenbiDt As String

      ' These grid settings are reapplied once per file; they only set fixed values, so repeating
      ' them changes nothing.
      With frmFM
            '行ヘッダを非表示
            .grdF040000.RowHeadersVisible = False
            '複数行選択は不可
            .grdF040000.MultiSelect = False
            '行全体を選択する
            .grdF040000.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            '幅の変更不可
            .grdF040000.AllowUserToResizeColumns = False
            .grdF040000.AllowUserToResizeRows = False

            '列を編集できないようにする
            For iCol = 0 To (frmFM.grdF040000.ColumnCount - 1)
                .grdF040000.Columns(iCol).ReadOnly = True
                ' The loop makes every existing column read-only and centres its header, so it
                ' covers only the columns present at that moment.
                .grdF040000.Columns(iCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            'ファイル名から健診日付を取得

            sKenbiDt = Replace(System.IO.Path.GetFileNameWithoutExtension(sFILNM), "h_", "")


            ' Example: "...\h_20120719123045.csv" gives the key "20120719123045". Each loaded row
            ' becomes one grid row: index 1 (title), index 2 (date), then the key. Cell 2 is the
            ' key that sb_F040_LineDisp and fn_F040_GetHightLight rely on.
            Try
                '検索してきたデータをグリッドに反映
                For iRow = 0 To arrCsvData.Count - 1
                    ' A row with fewer than three fields raises an exception, and the empty Catch
                    ' then skips the rest of that file. Rows already added stay in the grid.
                    .grdF040000.Rows.Add(arrCsvData(iRow)(1), arrCsvData(iRow)(2), sKenbiDt)
                Next iRow

            Catch ex As Exception

            End Try

            '選択行のハイライトを解除する

            .grdF040000.ClearSelection()
        End With

    End Sub

    '***[F040]*****************************************************************
    ' <<機能>>  選択行のデータを編集フォームに描画し値保存します
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：選択行保存処理
    ' 処理日付：
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Sub sb_F040_LineDisp(ByVal frmFM As VALRIRO040, ByVal iRow As Integer)


        With frmFM

            ' A row index of -1 means nothing is selected. In that case nothing is set, and the
            ' form stays open.
            If iRow > -1 Then
                ' The key and title are copied to the edit form, whose sb_F030_Disp later builds
                ' the file path from lblKEYDT.
                gfrmF020.lblKEYDT.Text = frmFM.grdF040000.Rows(iRow).Cells(2).Value
                gfrmF020.SelectName = frmFM.grdF040000.Rows(iRow).Cells(0).Value
                ' When the form was opened with ShowDialog, setting DialogResult closes it and
                ' returns OK to the caller.
                .DialogResult = DialogResult.OK
            End If
        End With

    End Sub
    '***[F040]*****************************************************************
    ' <<機能>>  選択対象行を返します
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：
    ' 処理日付：
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Function fn_F040_GetHightLight(ByVal frmFM As VALRIRO040) As Integer

        Dim i As Integer

        ' The default is 0, so the first row is chosen when the key is empty or not found. It is
        ' also 0 for an empty grid, so callers must check the row count before using it.
        fn_F040_GetHightLight = 0

        With frmFM

            For i = 0 To .grdF040000.Rows.Count - 1

                ' Under Option Strict Off, the cell's Object value is compared as a string with
                ' the key. The first match wins.
                If gfrmF020.lblKEYDT.Text = .grdF040000.Rows(i).Cells(2).Value Then
                    fn_F040_GetHightLight = i
                    Exit For
                End If
            Next

        End With

    End Function
    '***[FGERC]************************************************************************
    ' <<機能>> パラメタの開始位置より、次のパラメタ直前("/")までを返します。
    '--------------------------------------------------------------------------
    '<<概要>>
    ' 処理名称：
    ' 出力元  ：
    ' 処理日付：2008/09/03(WED)
    ' 　　引数：idn       [in]    検索するパラメタキー
    '           cmdLine   [in]    検索する文字列
    ' 　戻り値：文字列
    ' 　機　能：指定された文字列の中から指定されたパラメタIDに
    ' 　　　　：該当するデータを抜き出して返します
    ' 　注　釈：
    '--------------------------------------------------------------------------
    Public Function fn_GetPara(ByVal idn As String, _
                                ByVal cmdLine As String) As String

        Dim lenVal As Integer
        Dim posTarget As Integer
        Dim posNext1 As Integer
        Dim posNext2 As Integer
        Dim posNext As Integer

        ' Returns the text after the first occurrence of idn, up to the next space or "/". An
        ' empty command line or an empty key gives "".
        If cmdLine = "" Then
            fn_GetPara = ""
            Exit Function
        End If
        If idn = "" Then
            fn_GetPara = ""
            Exit Function
        End If


        ' The key is found anywhere in the string, including inside another parameter's value.
        posTarget = InStr(cmdLine, idn)
        If posTarget = 0 Then
            fn_GetPara = ""
            Exit Function
        End If
        posTarget = posTarget + Len(idn)
        ' A space and a "/" are appended so that both searches always find a terminator. When
        ' neither character follows, the value runs to the end of the string.
        posNext1 = InStr(posTarget, cmdLine & " ", " ")
        posNext2 = InStr(posTarget, cmdLine & "/", "/")
        posNext = posNext1
        If posNext2 < posNext1 Then
            posNext = posNext2
        End If
        ' Example: idn "/D" and cmdLine "/Dabc /Exyz" give posTarget 3, posNext1 6 and posNext2 7.
        ' The nearer one is used, so the length is 3 and the result is "abc".
        lenVal = posNext - posTarget

        fn_GetPara = Mid(cmdLine, posTarget, lenVal)


    End Function
    '***[共通]*************************************************************************
    ' <<機能>> 日付の編集
    '--------------------------------------------------------------------------
    '<<概要>>
    ' 処理名称：
    ' 　　引数：sDAY - 日付文字列
    ' 　戻り値：編集後の日付文字列
    ' 　機　能：日付を"yyyy/MM/dd"または"yyyy/MM"形式に編集する
    '--------------------------------------------------------------------------
    Public Function fn_DateEdit(ByVal sDAY As String) As String

        ' Examples: "2012/7/9" contains "/" and is longer than 7, so CDate gives "2012/07/09",
        ' then "20120709", then "2012/07/09". "201207" has no "/", is 6 long, and becomes
        ' "2012/07".
        Try

            Dim sValue As String

            ' 日付"/"を含む場合
            If InStr(sDAY, "/") > 0 And sDAY.Length > 7 Then
                ' A blank masked date such as "    /  /  " makes CDate throw, and the Catch
                ' returns "".
                sValue = CDate(Trim(sDAY)).ToString("yyyy/MM/dd")
            Else
                sValue = sDAY
            End If

            '以降汎用化対応（注意）
            sValue = cfn_Null(Replace(sValue, "/", ""))

            '指定フォーマットNG（長さ）
            If (sValue.Length <> 8 And sValue.Length <> 6) Or sValue.Trim() = "" Then '対象（期間リストボックスの文字数)
                ' Only 6 or 8 digits remain valid once the separators are removed. Any other
                ' length gives "".
                fn_DateEdit = ""
                Exit Function
            End If

            ' 日付の編集
            If sValue.Length = 8 Then
                ' In a numeric custom format "/" is a literal, so 20120709 formats as
                ' "2012/07/09". Non-numeric characters make CLng throw, which returns "".
                sValue = CLng(sValue).ToString("0000/00/00")
            Else
                sValue = CLng(sValue).ToString("0000/00")
            End If

            fn_DateEdit = sValue

        Catch ex As Exception
            Return ""
        End Try

    End Function
    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData(ByVal sPATH As String)

        ' The list is replaced before the file is opened. On a missing file or a parse error, it
        ' holds only the rows read before the failure, possibly none, and the error is not
        ' reported.
        Try

            'データを格納する配列を定義
            arrCsvData = New ArrayList()

            ' Code page 932 is Shift_JIS, the encoding these files are read in.
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            ' Quoted fields have their quotes removed and doubled quotes collapsed to one, which
            ' is how fn_F030_DATA escapes the title.
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                ' Each element is a String() holding one record's fields. Rows are kept at
                ' whatever length they have, so readers must index within that length.
                arrCsvData.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub
    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData_2(ByVal sPATH As String)

        ' Same reading rules as sb_arrCsvData, but into arrCsvData_2, so a second file can be held
        ' without replacing arrCsvData.
        Try

            'データを格納する配列を定義
            arrCsvData_2 = New ArrayList()

            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                arrCsvData_2.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub
    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData_m_height()

        ' The path is fixed, not passed in. The list is replaced even if the file is missing, in
        ' which case it stays empty.
        Try

            Dim sPATH As String
            sPATH = gsDATAFOLDER & "m_height.csv"

            'データを格納する配列を定義
            arrCsvData_m_height = New ArrayList()

            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                arrCsvData_m_height.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub

    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData_m_weight()

        ' Reads the fixed file m_weight.csv into arrCsvData_m_weight, with the same Shift_JIS,
        ' quoting and silent-failure rules.
        Try

            Dim sPATH As String
            sPATH = gsDATAFOLDER & "m_weight.csv"

            'データを格納する配列を定義
            arrCsvData_m_weight = New ArrayList()

            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                arrCsvData_m_weight.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub
    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData_m_speed()

        ' Reads the fixed file m_speed.csv into arrCsvData_m_speed, with the same parsing rules.
        ' Any read error leaves the list empty or partly filled.
        Try

            Dim sPATH As String
            sPATH = gsDATAFOLDER & "m_speed.csv"

            'データを格納する配列を定義
            arrCsvData_m_speed = New ArrayList()

            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                arrCsvData_m_speed.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub
    '***[CSVREAD]*********************************************************
    ' <<機能>>  CSVデータを読み込みます。
    '-----------------------------------------------
    '<<概要>>
    ' 処理名称：CSVデータ読込
    ' パラ名称：データパス
    ' 処理日付：2015/11/03(TUE)
    ' 　　引数：なし
    ' 　戻り値：なし
    ' 　注　釈：
    '----------------------------------------------------------------------
    Public Sub sb_arrCsvData_m_BMI()

        ' Reads the fixed file m_BMI.csv into arrCsvData_m_BMI. Each row is a String() of that
        ' file's fields, with whitespace trimmed and quotes removed.
        Try

            Dim sPATH As String
            sPATH = gsDATAFOLDER & "m_BMI.csv"

            'データを格納する配列を定義
            arrCsvData_m_BMI = New ArrayList()

            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(
                                sPATH, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            While Not parser.EndOfData
                Dim row As String() = parser.ReadFields()
                arrCsvData_m_BMI.Add(row)
            End While
            End Using
        Catch ex As Exception

        End Try

    End Sub
End Module
