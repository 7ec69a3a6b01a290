' Loads four CSV value lists into shared ArrayLists and validates an imported Excel worksheet
' before its data is used. Each loader reads one Shift-JIS file from FAComST.gsDATAFOLDER into a
' module-level list, one String() per row. fn_imp_BaseRecodCheck reads fixed cells of the base
' record into a BASE structure. fn_imp_ImpRecodCheck reads the measurement rows into a list of
' I_ImpData and keeps only the last entry for each date. Both read cell A1 first: the text
' "ver3.0" moves several columns one place right and, for measurements, adds a fifth column. Both
' return an empty string on success or a message for the user on the first failure, releasing each
' cell range after reading it.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.IO.Path
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Partial Module FAHSM1

#Region "●定数定義"

#Region "★汎用共通パーツで使用"

    ''インポート最大行数


#End Region

    ''-------------------------------------------------
    ''【機能】仮定　値リスト（中学男子の身長）CSVデータ格納用
    ''-------------------------------------------------
    ''' <summary>
    ''' Loads m_mheight.csv from the data folder into arrCsvData_m_height, one String() of fields
    ''' per CSV row. Every row is added, including any header line, and nothing is converted to
    ''' numbers. The list is replaced on each call, so reloading never appends to old rows.
    ''' </summary>
    Public Sub sb_arrCsvData_m_mheight()

        ' Any exception in the block below is handled by calling sb_arrCsvData_m_height instead of
        ' reaching the caller, for example a missing file or a malformed quoted field that
        ' TextFieldParser rejects.
        Try
            ' The folder and file name are joined by plain concatenation, so gsDATAFOLDER has to
            ' end with a path separator for the file to be found.
            Dim sPATH As String = FAComST.gsDATAFOLDER & "m_mheight.csv"

            '配列の初期化
            arrCsvData_m_height = New ArrayList

            ' Code page 932 is Shift-JIS, so the file must be saved in that encoding or Japanese
            ' text in its fields is misread; the Using block closes the file even when reading
            ' throws.
            Using MyReader As New Microsoft.VisualBasic.FileIO.
                        TextFieldParser(sPATH, System.Text.Encoding.GetEncoding(932))

            ' Fields are split on commas, and quotes are honoured so a quoted field may itself
            ' contain commas. Surrounding spaces are trimmed, so " 150 " is stored as "150".
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = True

            'CSVから1行読み込む
            'フィールドで文字列を等価して追加
            'フィールドが無くなるまで繰り返す
            Do Until MyReader.EndOfData
                ' ReadFields returns one array per record. Row widths are not checked, so rows
                ' with different field counts sit side by side and a consumer indexing a field has
                ' no guarantee that it exists.
                Dim CSVFields As String() = MyReader.ReadFields
                arrCsvData_m_height.Add(CSVFields)
            Loop

            End Using

        Catch ex As Exception
            ' Rows added before the failure stay in the list created above, since nothing clears
            ' it again on this path.
            sb_arrCsvData_m_height()
        End Try

    End Sub

    ''-------------------------------------------------
    ''【機能】仮定　値リスト（中学男子の体重）CSVデータ格納用
    ''-------------------------------------------------
    ''' <summary>
    ''' Same steps as the height loader, against m_mweight.csv and arrCsvData_m_weight.
    ''' </summary>
    Public Sub sb_arrCsvData_m_mweight()

        ' Failure handling matches the height loader, but errors go to sb_arrCsvData_m_weight.
        Try
            ' Same folder rule as above: gsDATAFOLDER needs a trailing separator.
            Dim sPATH As String = FAComST.gsDATAFOLDER & "m_mweight.csv"

            '配列の初期化
            arrCsvData_m_weight = New ArrayList

            ' Shift-JIS again; the file is closed by the Using block on success or error.
            Using MyReader As New Microsoft.VisualBasic.FileIO.
                        TextFieldParser(sPATH, System.Text.Encoding.GetEncoding(932))

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = True

            'CSVから1行読み込む
            'フィールドで文字列を等価して追加
            'フィールドが無くなるまで繰り返す
            Do Until MyReader.EndOfData
                ' Each record is kept as its raw trimmed strings; no numeric conversion happens
                ' here.
                Dim CSVFields As String() = MyReader.ReadFields
                arrCsvData_m_weight.Add(CSVFields)
            Loop

            End Using

        Catch ex As Exception
            ' Rows read before a failure remain in arrCsvData_m_weight.
            sb_arrCsvData_m_weight()
        End Try

    End Sub

    ''-------------------------------------------------
    ''【機能】仮定　値リスト（中学男子の球速）CSVデータ格納用
    ''-------------------------------------------------
    ''' <summary>
    ''' Same steps as the height loader, against m_mspeed.csv and arrCsvData_m_speed.
    ''' </summary>
    Public Sub sb_arrCsvData_m_mspeed()

        ' Failure handling matches the height loader, but errors go to sb_arrCsvData_m_speed.
        Try
            ' Same folder rule as above: gsDATAFOLDER needs a trailing separator.
            Dim sPATH As String = FAComST.gsDATAFOLDER & "m_mspeed.csv"

            '配列の初期化
            arrCsvData_m_speed = New ArrayList

            ' Shift-JIS again; the file is closed by the Using block on success or error.
            Using MyReader As New Microsoft.VisualBasic.FileIO.
                        TextFieldParser(sPATH, System.Text.Encoding.GetEncoding(932))

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = True

            'CSVから1行読み込む
            'フィールドで文字列を等価して追加
            'フィールドが無くなるまで繰り返す
            Do Until MyReader.EndOfData
                ' Each record is kept as its raw trimmed strings; no numeric conversion happens
                ' here.
                Dim CSVFields As String() = MyReader.ReadFields
                arrCsvData_m_speed.Add(CSVFields)
            Loop

            End Using

        Catch ex As Exception
            ' Rows read before a failure remain in arrCsvData_m_speed.
            sb_arrCsvData_m_speed()
        End Try

    End Sub

    ''-------------------------------------------------
    ''【機能】仮定　値リスト（中学男子のBMI）CSVデータ格納用
    ''-------------------------------------------------
    ''' <summary>
    ''' Same steps as the height loader, against m_mBMI.csv and arrCsvData_m_BMI.
    ''' </summary>
    Public Sub sb_arrCsvData_m_mBMI()

        ' Failure handling matches the height loader, but errors go to sb_arrCsvData_m_BMI.
        Try
            ' The file name differs in case from the other three (BMI); on a case-sensitive file
            ' system it must match exactly.
            Dim sPATH As String = FAComST.gsDATAFOLDER & "m_mBMI.csv"

            '配列の初期化
            arrCsvData_m_BMI = New ArrayList

            ' Shift-JIS again; the file is closed by the Using block on success or error.
            Using MyReader As New Microsoft.VisualBasic.FileIO.
                        TextFieldParser(sPATH, System.Text.Encoding.GetEncoding(932))

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = True

            'CSVから1行読み込む
            'フィールドで文字列を等価して追加
            'フィールドが無くなるまで繰り返す
            Do Until MyReader.EndOfData
                ' Each record is kept as its raw trimmed strings; no numeric conversion happens
                ' here.
                Dim CSVFields As String() = MyReader.ReadFields
                arrCsvData_m_BMI.Add(CSVFields)
            Loop

            End Using

        Catch ex As Exception
            ' Rows read before a failure remain in arrCsvData_m_BMI.
            sb_arrCsvData_m_BMI()
        End Try

    End Sub

    ''-------------------------------------------------
    ''【機能】日付の実在をチェックする。
    ''【返値】結果（True/False）
    ''-------------------------------------------------
    Public Function fn_LeapYearCheck(ByRef ChkDate As Date) As Boolean

        ' Only dates before 1 March 1900 are examined; later dates return True without being
        ' changed.
        If (ChkDate < #3/1/1900#) Then
            ' ChkDate is ByRef, so the caller sees this one-day shift for every date before the
            ' cutoff. For example, 15 January 1900 comes back as 16 January 1900 with True.
            ChkDate = ChkDate.AddDays(1)
            ' Only 28 February 1900 at midnight lands exactly on the cutoff after the shift, so it
            ' is the one input that returns False, and the caller's date is then 1 March 1900. The
            ' same day with a time of day does not match.
            If (ChkDate = #3/1/1900#) Then
                Return False
            End If
        End If

        ' All other dates are reported as valid, whether or not they were shifted.
        Return True

    End Function

    ''-------------------------------------------------
    ''【機能】インポート　基本情報の適切性をチェックする
    ''-------------------------------------------------
    Public Function fn_imp_BaseRecodCheck(ByVal sheet As Excel.Worksheet, ByRef base As BASE) As String

        Dim cells As Excel.Range
        Dim excelRange As Excel.Range
        Dim cellValue As String
        Dim strMsg As String
        Dim strVer As String

        ' cells is held for the whole method and released on every exit path, including each early
        ' return below.
        cells = sheet.Cells

        ' Any exception, for example from a COM call or a cast, ends in the generic import-failure
        ' message of the Catch block rather than a field-specific one.
        Try

            '初期値設定
            strMsg = ""

            'ver番号を取得
            excelRange = CType(cells(1, 1), Excel.Range)
            ' The version text in A1 decides the layout. Only the exact string "ver3.0" selects
            ' the shifted columns; anything else, including an empty cell, uses the older
            ' positions.
            strVer = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            '-----------------------------------------------
            '登録日のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' In ver3.0 the registration date sits in G2, otherwise in F2.
                excelRange = CType(cells(2, 7), Excel.Range)
            Else
                excelRange = CType(cells(2, 6), Excel.Range)
            End If

            ' The raw cell text is stored first and is overwritten below with the formatted form
            ' once it parses.
            base.BaseDate = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not String.IsNullOrEmpty(base.BaseDate) Then
                Dim dr As Date
                ' Date.TryParse uses the current culture. Text that does not parse stops the
                ' import with this message; a parsed date replaces the raw text, formatted with
                ' FORMAT_KEYDATE.
                If Not Date.TryParse(base.BaseDate, dr) Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                    Return "登録日にありえない日付が入力されています。" & vbCrLf &
                           "入力シート内容を確認ください。"
                End If

                '日付型に変換
                base.BaseDate = dr.ToString(VALRIROComDef.FORMAT_KEYDATE)

            Else
                ' A blank date, Nothing included, is normalised to an empty string and passes, so
                ' the registration date is optional.
                base.BaseDate = ""
            End If

            '-----------------------------------------------
            '氏名のチェック
            '-----------------------------------------------
            excelRange = CType(cells(5, 2), Excel.Range)
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            ' Name, birth date, sex and menarche are in row 5, columns B to E, in both layouts.
            ' Each check receives the cell text, a label for its message, the BASE field passed
            ' alongside it and strMsg. On False that message is returned unchanged, so validation
            ' stops at the first bad field.
            If Not VALRIROComCheck.fn_inpNameCheck(cellValue, "氏名", base.BaseName, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '生年月日のチェック
            '-----------------------------------------------
            excelRange = CType(cells(5, 3), Excel.Range)
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            ' The child's birth date passes False here, while the parents' and siblings'
            ' birth-date checks below pass True; their section headings mark those fields as
            ' optional.
            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "生年月日", False, base.BaseBirth, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '性別のチェック
            '-----------------------------------------------
            excelRange = CType(cells(5, 4), Excel.Range)
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpSexCheck(cellValue, "性別", False, base.BaseSex, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '初経年月（任意）のチェック
            '-----------------------------------------------
            excelRange = CType(cells(5, 5), Excel.Range)
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpMenarcheCheck(cellValue, "初経年月", base.BaseMenarche, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '父親の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' From here on, ver3.0 moves each column one to the right. The father is in row 5
                ' and the mother in row 6, at columns K and L in ver3.0, otherwise J and K.
                excelRange = CType(cells(5, 11), Excel.Range)
            Else
                excelRange = CType(cells(5, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "父親の生年月日", True, base.BaseFatherBirth, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '父親の身長（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                excelRange = CType(cells(5, 12), Excel.Range)
            Else
                excelRange = CType(cells(5, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            ' The heights are checked only after the matching birth date has passed, so a bad
            ' birth date is the message reported even when the height is also wrong.
            If Not VALRIROComCheck.fn_inpHeightCheck(cellValue, "父親の身長", 1, base.BaseFatherHeight, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '母親の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                excelRange = CType(cells(6, 11), Excel.Range)
            Else
                excelRange = CType(cells(6, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "母親の生年月日", True, base.BaseMotherBirth, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '母親の身長（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                excelRange = CType(cells(6, 12), Excel.Range)
            Else
                excelRange = CType(cells(6, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpHeightCheck(cellValue, "母親の身長", 1, base.BaseMotherHeight, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '兄弟姉妹(1)の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' Siblings 1 to 4 occupy rows 9 to 12 with the same layout: the birth date in K
                ' (ver3.0) or J, followed by three adjacent cells.
                excelRange = CType(cells(9, 11), Excel.Range)
            Else
                excelRange = CType(cells(9, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "兄弟姉妹(1)の生年月日", True, base.BaseBrotherBirth1, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            ' cellValue is reused for the first of the three cells, so the birth-date text read
            ' above is no longer held once they are read.
            Dim cellValue1 As String
            Dim cellValue2 As String
            If strVer = "ver3.0" Then
                ' The three cells after the birth date, L, M and N in ver3.0 or K, L and M
                ' otherwise, are read in order into cellValue, cellValue1 and cellValue2.
                excelRange = CType(cells(9, 12), Excel.Range)
            Else
                excelRange = CType(cells(9, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(9, 13), Excel.Range)
            Else
                excelRange = CType(cells(9, 12), Excel.Range)
            End If
            cellValue1 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(9, 14), Excel.Range)
            Else
                excelRange = CType(cells(9, 13), Excel.Range)
            End If
            cellValue2 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            ' The three values are checked together, and the sibling's height, weight and sex
            ' fields are passed in. The label "兄弟姉妹(1)" prefixes any message produced.
            If Not VALRIROComCheck.fn_br_CorCheck(cellValue, cellValue1, cellValue2,
                                               "兄弟姉妹(1)",
                                               base.BaseBrotherHeight1, base.BaseBrotherWeight1,
                                               base.BaseBrotherSex1, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '兄弟姉妹(2)の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' Sibling 2 uses row 10 and the same steps as sibling 1.
                excelRange = CType(cells(10, 11), Excel.Range)
            Else
                excelRange = CType(cells(10, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "兄弟姉妹(2)の生年月日", True, base.BaseBrotherBirth2, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            ' The same three cells as for sibling 1, one row lower.
            If strVer = "ver3.0" Then
                excelRange = CType(cells(10, 12), Excel.Range)
            Else
                excelRange = CType(cells(10, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(10, 13), Excel.Range)
            Else
                excelRange = CType(cells(10, 12), Excel.Range)
            End If
            cellValue1 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(10, 14), Excel.Range)
            Else
                excelRange = CType(cells(10, 13), Excel.Range)
            End If
            cellValue2 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_br_CorCheck(cellValue, cellValue1, cellValue2,
                                               "兄弟姉妹(2)",
                                               base.BaseBrotherHeight2, base.BaseBrotherWeight2,
                                               base.BaseBrotherSex2, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '兄弟姉妹(3)の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' Sibling 3 uses row 11 and the same steps as sibling 1.
                excelRange = CType(cells(11, 11), Excel.Range)
            Else
                excelRange = CType(cells(11, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "兄弟姉妹(3)の生年月日", True, base.BaseBrotherBirth3, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            ' The same three cells as for sibling 1, two rows lower.
            If strVer = "ver3.0" Then
                excelRange = CType(cells(11, 12), Excel.Range)
            Else
                excelRange = CType(cells(11, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(11, 13), Excel.Range)
            Else
                excelRange = CType(cells(11, 12), Excel.Range)
            End If
            cellValue1 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(11, 14), Excel.Range)
            Else
                excelRange = CType(cells(11, 13), Excel.Range)
            End If
            cellValue2 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_br_CorCheck(cellValue, cellValue1, cellValue2,
                                               "兄弟姉妹(3)",
                                               base.BaseBrotherHeight3, base.BaseBrotherWeight3,
                                               base.BaseBrotherSex3, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            '-----------------------------------------------
            '兄弟姉妹(4)の生年月日（任意）のチェック
            '-----------------------------------------------
            If strVer = "ver3.0" Then
                ' Sibling 4 uses row 12 and the same steps as sibling 1.
                excelRange = CType(cells(12, 11), Excel.Range)
            Else
                excelRange = CType(cells(12, 10), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_inpYearCheck(cellValue, "兄弟姉妹(4)の生年月日", True, base.BaseBrotherBirth4, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

            ' The same three cells as for sibling 1, three rows lower.
            If strVer = "ver3.0" Then
                excelRange = CType(cells(12, 12), Excel.Range)
            Else
                excelRange = CType(cells(12, 11), Excel.Range)
            End If
            cellValue = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(12, 13), Excel.Range)
            Else
                excelRange = CType(cells(12, 12), Excel.Range)
            End If
            cellValue1 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
            If strVer = "ver3.0" Then
                excelRange = CType(cells(12, 14), Excel.Range)
            Else
                excelRange = CType(cells(12, 13), Excel.Range)
            End If
            cellValue2 = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            If Not VALRIROComCheck.fn_br_CorCheck(cellValue, cellValue1, cellValue2,
                                               "兄弟姉妹(4)",
                                               base.BaseBrotherHeight4, base.BaseBrotherWeight4,
                                               base.BaseBrotherSex4, strMsg) Then

                Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                Return strMsg

            End If

        Catch ex As Exception

            ' cells is released and a fixed message is returned; ex is not used, so the specific
            ' cause is not shown to the user.
            Runtime.InteropServices.Marshal.ReleaseComObject(cells)
            strMsg = "インポートファイルの入力内容にエラーがあります。" & vbCrLf &
                     "インポートファイルの入力内容を確認して、インポートをやり直してください。" & vbCrLf &
                     "【エラー情報】" & vbCrLf &
                     "インポートに失敗しました。" & vbCrLf &
                     "再度、インポートを行っても同様のメッセージが出る場合は、システム管理者へお問い合わせください。"
            Return strMsg

        End Try

        ' Reached only when every check has passed; the empty string is the success value.
        Runtime.InteropServices.Marshal.ReleaseComObject(cells)

        Return ""

    End Function

    ''-------------------------------------------------
    ''【機能】インポート　測定データの適切性をチェックする
    ''-------------------------------------------------
    Public Function fn_imp_ImpRecodCheck(ByVal sheet As Excel.Worksheet, ByRef N_DATA As System.Collections.Generic.List(Of I_ImpData)) As String

        Dim setDate As I_ImpData

        ' These four receive the normalised values from fn_imp_CorCheck and are reset to empty
        ' before each row.
        Dim strTestDate As String = Nothing
        Dim strHeight As String = Nothing
        Dim strWeight As String = Nothing
        Dim strBodyFatPcnt As String = Nothing

        Dim strInpDate As String
        Dim strInpHeight As String
        Dim strInpWeight As String
        Dim cellValue As String
        Dim strMsg As String
        Dim cells As Excel.Range
        Dim excelRange As Excel.Range
        Dim strVer As String

        ' cells is released on each return path below, as in the base check.
        cells = sheet.Cells

        Try

            'ver番号を取得
            excelRange = CType(cells(1, 1), Excel.Range)
            ' Same version rule as the base check: only the exact text "ver3.0" in A1 selects the
            ' newer layout.
            strVer = CType(excelRange.Value, String)
            Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

            ' The upper bound is inclusive, so IMPORT_RECORD_MAX + 1 rows are read, starting at
            ' sheet row 9. With a value of 99, for instance, that covers rows 9 to 108.
            For excelRow As Integer = 0 To IMPORT_RECORD_MAX

                '-----------------------------------------------
                '測定日のチェック
                '-----------------------------------------------
                excelRange = CType(cells(9 + excelRow, 2), Excel.Range)
                ' Column B holds the measurement date, C the height and D the weight in both
                ' layouts.
                strInpDate = CType(excelRange.Value, String)
                Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

                '-----------------------------------------------
                '身長のチェック
                '-----------------------------------------------
                excelRange = CType(cells(9 + excelRow, 3), Excel.Range)
                strInpHeight = CType(excelRange.Value, String)
                Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

                '-----------------------------------------------
                '体重のチェック
                '-----------------------------------------------
                excelRange = CType(cells(9 + excelRow, 4), Excel.Range)
                strInpWeight = CType(excelRange.Value, String)
                Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)

                ' Only ver3.0 sheets have a body-fat column (E). For older sheets an empty string
                ' is passed in its place.
                If strVer = "ver3.0" Then
                    excelRange = CType(cells(9 + excelRow, 5), Excel.Range)
                    cellValue = CType(excelRange.Value, String)
                    Runtime.InteropServices.Marshal.ReleaseComObject(excelRange)
                Else
                    cellValue = ""
                End If

                ' Resetting the outputs for each row keeps a previous row's values from carrying
                ' into this one if the check leaves an output unset.
                strMsg = Nothing
                strTestDate = ""
                strHeight = ""
                strWeight = ""
                strBodyFatPcnt = ""

                ' The label gives a 1-based row number: excelRow 0, which is sheet row 9, is
                ' reported as 測定データ1行目. strVer is passed through to the check as well.
                If VALRIROComCheck.fn_imp_CorCheck(strInpDate, strInpHeight, strInpWeight, cellValue,
                                   "測定データ" & (excelRow + 1).ToString("D") & "行目",
                                   strTestDate, strHeight, strWeight, strBodyFatPcnt, strMsg, strVer) Then
                    ' A row counts as empty when date, height and weight all come back empty, so
                    ' body fat alone does not make a record. Empty rows are skipped rather than
                    ' ending the loop, so gaps between filled rows are allowed.
                    If strTestDate = "" And strHeight = "" And strWeight = "" Then
                        '空行の場合の処理
                    Else
                        setDate = New I_ImpData
                        setDate.SetDate = strTestDate
                        setDate.Height = strHeight
                        setDate.Weight = strWeight
                        setDate.BodyFatPcnt = strBodyFatPcnt
                        ' N_DATA is appended to and never cleared here, so entries it held before
                        ' the call remain and take part in the duplicate pass below.
                        N_DATA.Add(setDate)
                    End If
                Else

                    ' The first row that fails aborts the import with its message; rows accepted
                    ' before it stay in N_DATA.
                    Runtime.InteropServices.Marshal.ReleaseComObject(cells)
                    Return strMsg

                End If
            Next


            '同一年月日のデータが複数存在している場合、前のデータを削除する
            For i As Integer = 0 To N_DATA.Count - 1
                ' For each entry, a later entry with the same SetDate is searched for. If one is
                ' found, the earlier entry is removed and i is stepped back, so the entry that
                ' moved into slot i is examined next. The last occurrence of each date survives:
                ' dates A, B, A become B, A.
                For j As Integer = i + 1 To N_DATA.Count - 1
                    ' Dates are compared as text, exactly as fn_imp_CorCheck returned them.
                    If N_DATA(i).SetDate = N_DATA(j).SetDate Then
                        N_DATA.RemoveAt(i)
                        ' The outer bound was fixed when the loop started, so after removals i can
                        ' run past the end. Those extra passes do nothing, because the inner range
                        ' is then empty.
                        i = i - 1
                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception

            ' Same generic message as the base check; any exception, including one from the
            ' duplicate pass, ends here.
            Runtime.InteropServices.Marshal.ReleaseComObject(cells)
            strMsg = "インポートファイルの入力内容にエラーがあります。" & vbCrLf &
                     "インポートファイルの入力内容を確認して、インポートをやり直してください。" & vbCrLf &
                     "【エラー情報】" & vbCrLf &
                     "インポートに失敗しました。" & vbCrLf &
                     "再度、インポートを行っても同様のメッセージが出る場合は、システム管理者へお問い合わせください。"
            Return strMsg

        End Try

        ' Reached only when every row has passed; N_DATA then holds the de-duplicated records and
        ' the empty string signals success.
        Runtime.InteropServices.Marshal.ReleaseComObject(cells)

        Return ""

    End Function

#End Region

End Module
