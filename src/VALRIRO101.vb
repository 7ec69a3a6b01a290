' Runs a complete import of one subject's data from an Excel worksheet while the form loads,
' reporting progress on a 0–10 bar and closing itself when done. The caller sets Exsheet, shows
' the form, and reads Result, ErrorCode and ErrorMsg afterwards. The worksheet layout is checked
' first. The code then chooses the key date the data is stored under. If the sheet has no date,
' existing h_2*.csv files are searched for the same name and the user picks an action. If a CSV
' for the sheet's date exists, its name, birth date and sex are compared and any differences are
' shown. Otherwise a new record is created. Every successful path runs base import, activity
' import and the F020 data step in that order.
Imports System.IO
Public Class VALRIRO101

    ' 処理設定
    Public Property Exbook As Microsoft.Office.Interop.Excel.Workbook
    Public Property Exapp As Microsoft.Office.Interop.Excel.Application
    ''' <summary>
    ''' Load reads this worksheet in both layout checks and in every activity import, so it must be
    ''' assigned before the form is shown.
    ''' </summary>
    Public Property Exsheet As Microsoft.Office.Interop.Excel.Worksheet
    Public Property Exbooks As Microsoft.Office.Interop.Excel.Workbooks
    Public Property Exsheets As Microsoft.Office.Interop.Excel.Sheets
    Public Property Excells As Microsoft.Office.Interop.Excel.Range
    Public Property Exrange As Microsoft.Office.Interop.Excel.Range

    ''' <summary>
    ''' After the form closes, holds RESULT_OK on success, RESULT_NG on a failed step or caught
    ''' error, or RESULT_CANCEL when the user declines in either dialog.
    ''' </summary>
    Public Property Result As Integer
    ''' <summary>
    ''' Empty when a base import or F020 step fails. Holds the text returned by fn_imp_ImpDataSet
    ''' when the activity import fails. Holds ERR_CD_A001 or ERR_CD_A004 when an inner exception
    ''' handler catches an error.
    ''' </summary>
    Public Property ErrorCode As String
    ''' <summary>
    ''' Set only when a layout check fails, and then to the text that check returned.
    ''' </summary>
    Public Property ErrorMsg As String

    ''' <summary>
    ''' Does all the work synchronously on the UI thread. Every exit records the outcome, then calls
    ''' Close and Dispose, then Return. The Return is needed because calling Close inside Load does
    ''' not stop the rest of the method.
    ''' </summary>
    Private Sub VALRIRO101_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Me.Text = "ヘルスメイト"

            ' Centres the form on the primary screen. The vertical position also subtracts 34
            ' pixels. For example, with a 1080-pixel screen and a 300-pixel form, Top is (1080 -
            ' 300 - 34) / 2 = 373.
            Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
            Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2

            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False

            ' Lets form-level key events see keystrokes before the focused control does.
            Me.KeyPreview = True

            ' Receives the status string from each check and import call. An empty string means
            ' success, and anything else is treated as an error.
            Dim lsHENKEY As String
            ' This form is never shown here. Its labels are filled with the subject's key date,
            ' name, birth date and sex so fn_F020_DATA can read them.
            Dim actF020 As New VALRIRO.VALRIRO020
            ' Filled from the worksheet by the base layout check. Whether its BaseDate is empty
            ' decides which of the three import paths runs.
            Dim baseSrt As BASE
            baseSrt = New BASE

            Dim VALRIRO030impData As New VALRIRO.VALRIRO030
            ' Filled with rows by the second layout check and later passed unchanged to
            ' fn_imp_ImpDataSet.
            Dim impData As New List(Of I_ImpData)

            ' Forces the label to repaint now, because the long work that follows blocks the
            ' message loop.
            Me.Label1.Update()

            ' The bar runs from 0 to 10. Values 1 and 3 through 10 mark stages, and 10 is reached
            ' only on success.
            Me.ProgressBar1.Minimum = 0
            Me.ProgressBar1.Maximum = 10
            ' Hidden so the user cannot close the form part-way through the import.
            Me.Button1.Visible = False
            '-----------------------------------------------------------------------
            ' インポートファイルのレイアウトチェック
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 1
            ' Must run before anything reads baseSrt, because this check is what fills it from the
            ' sheet.
            lsHENKEY = FAHSM1.fn_imp_BaseRecodCheck(Exsheet, baseSrt) '基本情報
            If lsHENKEY <> "" Then
                Me.Result = VALRIROComDef.RESULT_NG
                Me.ErrorCode = ""
                Me.ErrorMsg = lsHENKEY
                Me.Close()
                Me.Dispose()
                Return
            End If

            ' Runs only after the base check passes. A failure here also goes to ErrorMsg, not
            ' ErrorCode.
            lsHENKEY = FAHSM1.fn_imp_ImpRecodCheck(Exsheet, impData) '日付情報を除く全てのデータレイアウトチェック
            If lsHENKEY <> "" Then
                Me.Result = VALRIROComDef.RESULT_NG
                Me.ErrorCode = ""
                Me.ErrorMsg = lsHENKEY
                Me.Close()
                Me.Dispose()
                Return
            End If

            '-----------------------------------------------------------------------
            ' VALRIRO030CSV読込処理
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 3

            '-----------------------------------------------------------------------
            ' VALRIRO030 データをメモリーテーブルにセットする。
            '-----------------------------------------------------------------------
            'L ⇒ フォルダにCSVがあればfahs103と同様の処理
            'L ⇒ valriro103は、csvの氏名とテーブルの氏名が一致した場合⇒ データを上書き(履歴は残す)
            '　⇒　一致しない場合、既存の氏名で上書き確認メッセージ
            'L ⇒ csvファイルがなかった場合⇒　新規作成
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 4
            ' An empty key date means the sheet does not say which record to update. The code then
            ' looks for an existing CSV whose subject name matches.
            If baseSrt.BaseDate = "" Then

                ' Matches file names that start with "h_2". Existing records are stored as h_<key
                ' date>.csv, the same form opened by the comparison path below.
                Dim hFiles() As String = Directory.GetFiles(FAComST.gsDATAFOLDER, "h_2*.csv")

                If hFiles Is Nothing OrElse UBound(hFiles) < 0 Then

                Else

                    '配列をソートする
                    Array.Sort(hFiles)
                End If


                Dim NowName As String
                ' When no files match, UBound gives -1 and the loop body never runs. Control then
                ' falls through to creating a new record.
                For i As Integer = 0 To UBound(hFiles)

                    ' Loads the file into the shared FAHSM1.arrCsvData, replacing any earlier
                    ' contents. Column 1 of each row is compared as the name here. The comparison
                    ' path below reads columns 2 and 3 as birth date and sex.
                    FAHSM1.sb_arrCsvData(hFiles(i))
                    ' Any exception while scanning this file or importing from it gives RESULT_NG
                    ' with ERR_CD_A001.
                    Try

                        '該当者の情報を変数に取り出し
                        For K = 0 To FAHSM1.arrCsvData.Count - 1

                            ' 対象データ取得
                            NowName = Trim(FAHSM1.arrCsvData(K)(1))

                            ' レコードの被験者がDBに登録済みかどうかと名前をチェック
                            If NowName = baseSrt.BaseName Then


                                'DBの被験者名と名前が一致する場合     
                                FAHSM1.gfrmF102 = New VALRIRO102
                                ' Passes the sheet's name to the dialog. On the Yes path the name
                                ' is read back from the same property, so the dialog can change
                                ' it.
                                FAHSM1.gfrmF102.uname = baseSrt.BaseName
                                ' Modal. The outcome is read from DialogResult, which decides
                                ' between three actions.
                                FAHSM1.gfrmF102.ShowDialog()
                                FAHSM1.gfrmF102.Close()
                                FAHSM1.gfrmF102.Dispose()

                                ' OK means import into the existing record chosen in the dialog,
                                ' using the udate it returns as the key date.
                                If FAHSM1.gfrmF102.DialogResult = Windows.Forms.DialogResult.OK Then


                                    baseSrt.BaseDate = FAHSM1.gfrmF102.udate
                                    '-----------------------------------------------------------------------
                                    '   基本情報インポート
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 6
                                    ' Uses the dialog's udate as the key date. It was also copied
                                    ' into baseSrt.BaseDate just above, so the labels and the
                                    ' activity import use the same key.
                                    If FAHSM1.fn_imp_BaseDataSet(FAHSM1.gfrmF102.udate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = ""
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    ' The labels are filled only after the base import succeeds.
                                    ' They mirror baseSrt at that point.
                                    actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                                    actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                                    ' Removes the slashes, turns the digits into a number and
                                    ' formats it back with slashes. For example, "1234/56/78"
                                    ' becomes 12345678 and then "1234/56/78" again. This only
                                    ' works if the stored value is eight digits once the slashes
                                    ' are removed.
                                    actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                                    actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                                    '-----------------------------------------------------------------------
                                    '   活動量インポート
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 7
                                    ' The last argument is True wherever the key date names an
                                    ' existing CSV (here and on both comparison paths). It is
                                    ' False wherever a new key is made from the clock or taken
                                    ' unchanged from the sheet without an existing file.
                                    lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, True)
                                    If Not String.IsNullOrEmpty(lsHENKEY) Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = lsHENKEY
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    '-----------------------------------------------------------------------
                                    '   F020データセット
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 9
                                    '' F020 データセット
                                    FAHSM1.fn_F020_DATA(actF020, False, True)
                                    If FAHSM1.ResultValue_fn_F020_DATA = False Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = ""
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    Me.ProgressBar1.Value = 10
                                    ' Success ends the whole Load here, so no later file is
                                    ' scanned even if it holds the same name.
                                    Me.Result = VALRIROComDef.RESULT_OK
                                    Me.Close()
                                    Me.Dispose()
                                    Return

                                ElseIf FAHSM1.gfrmF102.DialogResult = Windows.Forms.DialogResult.Yes Then
                                    ' The new key is the current time formatted with
                                    ' FORMAT_KEYDATE. The key date also forms the CSV file name,
                                    ' so two imports at the same formatted time would produce the
                                    ' same key.
                                    baseSrt.BaseDate = Now.ToString(VALRIROComDef.FORMAT_KEYDATE)
                                    actF020.lblKEYDT.Text = baseSrt.BaseDate
                                    ' Takes the name back from the dialog in case the user edited
                                    ' it. The label set further down then shows that name.
                                    baseSrt.BaseName = FAHSM1.gfrmF102.uname

                                    '-----------------------------------------------------------------------
                                    '   基本情報インポート
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 6
                                    If FAHSM1.fn_imp_BaseDataSet(baseSrt.BaseDate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = ""
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                                    actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                                    actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                                    actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                                    '-----------------------------------------------------------------------
                                    '   活動量インポート
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 7
                                    ' Passes False because this key date was just created and has
                                    ' no existing CSV.
                                    lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, False)
                                    If Not String.IsNullOrEmpty(lsHENKEY) Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = lsHENKEY
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    '-----------------------------------------------------------------------
                                    '   F020データセット
                                    '-----------------------------------------------------------------------
                                    Me.ProgressBar1.Value = 9
                                    ' F020 データセット
                                    FAHSM1.fn_F020_DATA(actF020, False, True)
                                    If FAHSM1.ResultValue_fn_F020_DATA = False Then
                                        Me.Result = VALRIROComDef.RESULT_NG
                                        Me.ErrorCode = ""
                                        Me.Close()
                                        Me.Dispose()
                                        Return
                                    End If

                                    Me.ProgressBar1.Value = 10
                                    Me.Result = VALRIROComDef.RESULT_OK
                                    Me.Close()
                                    Me.Dispose()
                                    Return
                                Else
                                    Me.Result = VALRIROComDef.RESULT_CANCEL
                                    Me.Close()
                                    Me.Dispose()
                                    Return

                                End If
                            End If
                        Next
                    Catch ex As Exception
                        ' Also catches parse or index errors from the shared CSV rows, for example
                        ' a row with fewer than two columns.
                        Me.Result = VALRIROComDef.RESULT_NG
                        Me.ErrorCode = VALRIROComDef.ERR_CD_A001
                        Me.Close()
                        Me.Dispose()
                        Return
                    End Try
                Next
                '-----------------------------------------------------------------------
                '   基本情報インポート
                '-----------------------------------------------------------------------

                '現在時刻に基づいて新規作成
                baseSrt.BaseDate = Now.ToString(VALRIROComDef.FORMAT_KEYDATE)
                ' Reached when no file matched the name, or when there were no files. A fresh key
                ' is built from the current time, just as on the Yes path.
                actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付

                Me.ProgressBar1.Value = 6
                ' Runs with the new key, so the base import starts a new record rather than
                ' overwriting one.
                If FAHSM1.fn_imp_BaseDataSet(baseSrt.BaseDate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = ""
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                '-----------------------------------------------------------------------
                '   活動量インポート
                '-----------------------------------------------------------------------
                Me.ProgressBar1.Value = 7
                ' Passes False because no existing CSV is tied to this newly created key.
                lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, False)
                If Not String.IsNullOrEmpty(lsHENKEY) Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = lsHENKEY
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                '-----------------------------------------------------------------------
                '   F020データセット
                '-----------------------------------------------------------------------
                Me.ProgressBar1.Value = 9
                '' F020 データセット
                FAHSM1.fn_F020_DATA(actF020, False, True)
                If FAHSM1.ResultValue_fn_F020_DATA = False Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = ""
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                Me.ProgressBar1.Value = 10
                Me.Result = VALRIROComDef.RESULT_OK
                Me.Close()
                Me.Dispose()
                Return
            End If

            ' データをimportするとき、今日の日付から同一人物の日付で既にcsvがある場合 

            Me.ProgressBar1.Value = 5

            '-----------------------------------------------------------------------
            '   データ比較
            '-----------------------------------------------------------------------
            FAHSM1.sb_arrCsvData(FAComST.gsDATAFOLDER & "h_" & baseSrt.BaseDate & ".csv")
            ' Reached only when the sheet supplied a key date. The CSV under that key is loaded.
            ' If it has no rows, the code treats it as a new record and goes to the Else branch.
            If FAHSM1.arrCsvData.Count > 0 Then

                ' Exceptions from here on, including date parse failures, give RESULT_NG with
                ' ERR_CD_A004.
                Try
                    '' 一致していないデータを保持するオブジェクト
                    Dim mismatch As New VALRIRO104

                    ' Each difference adds one entry to all three lists. An index therefore refers
                    ' to the same field in MismatchedRegistered, MismatchedImport and Subject.
                    If (RTrim(FAHSM1.arrCsvData(0)(1)) <> baseSrt.BaseName) Then
                        ' Only the first CSV row is compared. Trailing spaces are trimmed for the
                        ' comparison, but the untrimmed stored value is what gets displayed.
                        mismatch.MismatchedRegistered.Add(FAHSM1.arrCsvData(0)(1))
                        mismatch.MismatchedImport.Add(baseSrt.BaseName)
                        mismatch.Subject.Add("氏名")
                    End If

                    ' 被験者の生年月日も比較
                    If (RTrim(FAHSM1.arrCsvData(0)(2)) <> baseSrt.BaseBirth) Then
                        ' Both values are parsed only for display, so a birth date string that
                        ' cannot be parsed throws and reaches the A004 handler. The display format
                        ' drops leading zeros in month and day, so 03 is shown as 3.
                        Dim registeredBirth As DateTime = DateTime.Parse(FAHSM1.arrCsvData(0)(2))
                        Dim importBirth As DateTime = DateTime.Parse(baseSrt.BaseBirth)
                        mismatch.MismatchedRegistered.Add(registeredBirth.ToString("yyyy年M月d日"))
                        mismatch.MismatchedImport.Add(importBirth.ToString("yyyy年M月d日"))
                        mismatch.Subject.Add("生年月日")
                    End If

                    ' 被験者の性別も比較
                    If (RTrim(FAHSM1.arrCsvData(0)(3)) <> baseSrt.BaseSex) Then
                        ' Sex is compared after trimming trailing spaces from the stored value
                        ' only. A difference in leading spaces would therefore still count as a
                        ' mismatch.
                        mismatch.MismatchedRegistered.Add(FAHSM1.arrCsvData(0)(3))
                        mismatch.MismatchedImport.Add(baseSrt.BaseSex)
                        mismatch.Subject.Add("性別")
                    End If

                    ' 一致していない場合のみデータを表示する。
                    If mismatch.MismatchedImport.Count Then
                        ' The dialog opens only when at least one field differed. The Integer
                        ' count is converted to Boolean, so any nonzero count is True.
                        mismatch.ShowDialog()
                        mismatch.Close()
                        mismatch.Dispose()
                        ' OK imports the sheet's values over the existing record under the same
                        ' key. Any other result cancels, and nothing is imported.
                        If mismatch.DialogResult = Windows.Forms.DialogResult.OK Then
                            ' OK の場合はそのままインポートする。
                            ' ただ、そのままインポートするだけではデータ間のつじつまが合わなくなってしまう。
                            ' つじつまがあう部分についてベース情報を書き換える処理を加えるようにする。

                            Me.ProgressBar1.Value = 6
                            ' The sheet's name, birth date and sex are used as they are, even if
                            ' they differ from the stored record.
                            If FAHSM1.fn_imp_BaseDataSet(baseSrt.BaseDate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                                Me.Result = VALRIROComDef.RESULT_NG
                                Me.ErrorCode = ""
                                Me.Close()
                                Me.Dispose()
                                Return
                            End If

                            actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                            actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                            actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                            actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                            '-----------------------------------------------------------------------
                            '   活動量インポート
                            '-----------------------------------------------------------------------
                            Me.ProgressBar1.Value = 7
                            ' Passes True because this key date already has a CSV.
                            lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, True)
                            If Not String.IsNullOrEmpty(lsHENKEY) Then
                                Me.Result = VALRIROComDef.RESULT_NG
                                Me.ErrorCode = lsHENKEY
                                Me.Close()
                                Me.Dispose()
                                Return
                            End If

                            '-----------------------------------------------------------------------
                            '   F020データセット
                            '-----------------------------------------------------------------------
                            Me.ProgressBar1.Value = 9
                            '' F020 データセット
                            FAHSM1.fn_F020_DATA(actF020, False, True)
                            If FAHSM1.ResultValue_fn_F020_DATA = False Then
                                Me.Result = VALRIROComDef.RESULT_NG
                                Me.ErrorCode = ""
                                Me.Close()
                                Me.Dispose()
                                Return
                            End If

                            Me.ProgressBar1.Value = 10
                            Me.Result = VALRIROComDef.RESULT_OK
                            Me.Close()
                            Me.Dispose()
                            Return
                        Else
                            ' CANCELの場合はなにもしない。
                            Me.Result = VALRIROComDef.RESULT_CANCEL
                            Me.Close()
                            Me.Dispose()
                            Return
                        End If
                    End If
                    ' ↓ 一致している場合インポート処理を継続する。

                    '-----------------------------------------------------------------------
                    '   基本情報インポート
                    '-----------------------------------------------------------------------
                    Me.ProgressBar1.Value = 6
                    ' Reached only when all three fields matched, so the import continues with no
                    ' dialog.
                    If FAHSM1.fn_imp_BaseDataSet(baseSrt.BaseDate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                        Me.Result = VALRIROComDef.RESULT_NG
                        Me.ErrorCode = ""
                        Me.Close()
                        Me.Dispose()
                        Return
                    End If

                    actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                    actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                    actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                    actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                    '-----------------------------------------------------------------------
                    '   活動量インポート
                    '-----------------------------------------------------------------------
                    Me.ProgressBar1.Value = 7
                    ' Passes True because the key date names the CSV that was just compared.
                    lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, True)
                    If Not String.IsNullOrEmpty(lsHENKEY) Then
                        Me.Result = VALRIROComDef.RESULT_NG
                        Me.ErrorCode = lsHENKEY
                        Me.Close()
                        Me.Dispose()
                        Return
                    End If

                    '-----------------------------------------------------------------------
                    '   F020データセット
                    '-----------------------------------------------------------------------
                    Me.ProgressBar1.Value = 9
                    '' F020 データセット
                    FAHSM1.fn_F020_DATA(actF020, False, True)
                    If FAHSM1.ResultValue_fn_F020_DATA = False Then
                        Me.Result = VALRIROComDef.RESULT_NG
                        Me.ErrorCode = ""
                        Me.Close()
                        Me.Dispose()
                        Return
                    End If

                    Me.ProgressBar1.Value = 10
                    ' This path has no Return. After setting the result it closes the form, leaves
                    ' the Try block and continues to the Close and Dispose calls at the end of
                    ' Load.
                    Me.Result = VALRIROComDef.RESULT_OK
                    Me.Close()
                    Me.Dispose()
                Catch ex As Exception
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = VALRIROComDef.ERR_CD_A004
                    Me.Close()
                    Me.Dispose()
                    Return
                End Try

            Else

                '' CSVファイルがない場合、新規作成する。
                Me.ProgressBar1.Value = 6
                ' No CSV rows exist for the sheet's key date, so the record is created under that
                ' same date rather than the current time.
                If FAHSM1.fn_imp_BaseDataSet(baseSrt.BaseDate, VALRIRO030impData, baseSrt) <> VALRIROComDef.RESULT_OK Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = ""
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                actF020.lblKEYDT.Text = baseSrt.BaseDate  ' キー日付
                actF020.lblF020D01.Text = RTrim(baseSrt.BaseName) '被験者名
                actF020.lblF020D02.Text = FAComST.cfn_NullZERO(Replace(baseSrt.BaseBirth, "/", "")).ToString("0000/00/00") '生年月日
                actF020.lblF020D03.Text = Trim(baseSrt.BaseSex) '性別

                '-----------------------------------------------------------------------
                '   活動量インポート
                '-----------------------------------------------------------------------
                Me.ProgressBar1.Value = 7
                ' Passes False because no CSV existed for this key date.
                lsHENKEY = FAHSM1.fn_imp_ImpDataSet(baseSrt.BaseDate, actF020, Exsheet, impData, False)
                If Not String.IsNullOrEmpty(lsHENKEY) Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = lsHENKEY
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                '-----------------------------------------------------------------------
                '   F020データセット
                '-----------------------------------------------------------------------
                Me.ProgressBar1.Value = 9
                '' F020 データセット
                FAHSM1.fn_F020_DATA(actF020, False, True)
                If FAHSM1.ResultValue_fn_F020_DATA = False Then
                    Me.Result = VALRIROComDef.RESULT_NG
                    Me.ErrorCode = ""
                    Me.Close()
                    Me.Dispose()
                    Return
                End If

                Me.ProgressBar1.Value = 10
                Me.Result = VALRIROComDef.RESULT_OK
                Me.Close()
                Me.Dispose()
                Return
            End If
            ' Only code that falls through the If above, without returning, reaches this point.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            ' Catches errors outside the inner handlers, such as a failing layout check or a
            ' missing data folder. It shows a system error message with ERR_CD_A999 instead of
            ' setting Result, ErrorCode or ErrorMsg.
            VALRIROComMsg.fn_ShowSysErrMsg(VALRIROComDef.ERR_CD_A999, "インポート")
            Me.Close()
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Closes and disposes the form. The button is hidden when loading starts.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ProgressBar1_Click(sender As Object, e As EventArgs) Handles ProgressBar1.Click

    End Sub
End Class
