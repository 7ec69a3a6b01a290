' Moves a person's measurement records between CSV files in the data folder and the screens. Base
' details are written as a one-line h_ file named by a timestamp key. That key goes into
' gfrmF020.lblKEYDT, which fn_imp_ImpDataSet uses to reopen the file and pick sex-specific
' reference data, and which fn_F102_GetHightLight uses to find the row to highlight. Measurement
' rows come from an i_ file, are merged by date into a caller-owned list and are shown on a grid.
' The list screen scans the h_2*.csv files and lists, in key order, those whose name field matches
' the form's user. All readers share the global arrCsvData, which each sb_arrCsvData call
' replaces, so each file's data must be used before the next read.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Partial Module FAHSM1

    '****************************************************************************
    '   インポート画面：入力済データ準備
    '****************************************************************************
    Public Function fn_imp_ImpDataSet(ByVal SignInDate As String,
                                      ByVal frmFM As VALRIRO020,
                                      ByVal sheet As Excel.Worksheet,
                                      ByRef N_DATA As List(Of I_ImpData),
                                    Optional ByVal UpDataFlg As Boolean = True) As String

        ' Holds only the rows read from the i_ file in this call; they are merged into N_DATA
        ' below.
        Dim DATA = New List(Of I_ImpData)   'インポートデータ
        Dim FM_DATA = New List(Of I_ImpData)    '取込フォームデータ
        Dim sTxpath As String

        ' Any exception while reading, merging or filling the grid ends the function with
        ' ERR_CD_A002; rows already added to the grid stay.
        Try
            '取込済みデータクリア
            frmFM.grdF020020.Rows.Clear()

            '<<インポートファイルの値を設定>>
            '>>測定内容
            If UpDataFlg = True Then
                '入力データが保存されているCSVの読込
                sTxpath = gsDATAFOLDER + "i_" + SignInDate + ".csv"
                ' Replaces the shared arrCsvData; each row is an array of fields indexed from 0.
                sb_arrCsvData(sTxpath)
                If arrCsvData.Count - 1 >= 0 Then
                    ' The layout is chosen from the first row only. A row whose last index is 10
                    ' (11 fields) has no body-fat field, so body fat is left blank. Any other
                    ' width takes body fat from index 11, which needs at least 12 fields. Index 1
                    ' is skipped in both layouts.
                    If UBound(arrCsvData(0)) = 10 Then    ' V1.2 SPEC_UP
                        '>>測定日付               '>>身長             '>>体重
                        For i As Integer = 0 To arrCsvData.Count - 1
                            Dim sIMP_DATA As New I_ImpData
                            sIMP_DATA.SetDate = arrCsvData(i)(0)
                            sIMP_DATA.Height = arrCsvData(i)(2)
                            sIMP_DATA.Weight = arrCsvData(i)(3)
                            sIMP_DATA.BodyFatPcnt = ""
                            DATA.Add(sIMP_DATA)
                        Next
                    Else
                        For i As Integer = 0 To arrCsvData.Count - 1
                            Dim sIMP_DATA As New I_ImpData
                            sIMP_DATA.SetDate = arrCsvData(i)(0)
                            sIMP_DATA.Height = arrCsvData(i)(2)
                            sIMP_DATA.Weight = arrCsvData(i)(3)
                            sIMP_DATA.BodyFatPcnt = arrCsvData(i)(11)
                            DATA.Add(sIMP_DATA)
                        Next
                    End If
                End If
                ' Merges by SetDate: a row is added only if N_DATA has no entry with the same
                ' date. Entries already in N_DATA therefore win over file rows, and repeated dates
                ' later in the file are dropped. N_DATA is ByRef and keeps the merged list for the
                ' caller.
                For i As Integer = 0 To DATA.Count - 1
                    If Not N_DATA.Any(Function(x) x.SetDate = DATA(i).SetDate) Then
                        N_DATA.Add(DATA(i))
                    End If
                Next
            End If


            ' Runs even when UpDataFlg is False, so the grid is then rebuilt from N_DATA alone.
            For i As Integer = 0 To N_DATA.Count - 1
                ' Each row is first filled from the form's current input fields, formatted to one
                ' or two decimals with two trailing spaces; a zero in txtF020009 shows as blank.
                ' Cells 4 to 9 keep these form values on every row.
                frmFM.grdF020020.Rows.Add(fn_DateEdit(frmFM.mtxF020001.Text),
                                      cfn_NullZERO(frmFM.txtF020002.Text).ToString("#0.0  "),
                                      cfn_NullZERO(frmFM.txtF020003.Text).ToString("#0.0  "),
                                      IIf(cfn_NullZERO(frmFM.txtF020009.Text) = 0, "", cfn_NullZERO(frmFM.txtF020009.Text).ToString("#0.0  ")),
                                      cfn_NullZERO(frmFM.lblF020004.Text).ToString("#0.00  "),
                                      cfn_NullZERO(frmFM.lblF020005.Text).ToString("#0.00  "),
                                      frmFM.lblF020005_D.Text,
                                      frmFM.lblF020006_D.Text,
                                      frmFM.lblF020007_D.Text,
                                      frmFM.lblF020008_D.Text)
                ' Cells 0 to 3 are then overwritten with the row's own date, height, weight and
                ' body fat, so only these differ between rows. Rows(i) lines up with N_DATA(i)
                ' because the grid was cleared at the start.
                frmFM.grdF020020.Rows(i).Cells(0).Value = fn_DateEdit(N_DATA(i).SetDate)
                frmFM.grdF020020.Rows(i).Cells(1).Value = N_DATA(i).Height
                frmFM.grdF020020.Rows(i).Cells(2).Value = N_DATA(i).Weight
                frmFM.grdF020020.Rows(i).Cells(3).Value = N_DATA(i).BodyFatPcnt

            Next

        Catch ex As Exception

            fn_imp_ImpDataSet = VALRIROComDef.ERR_CD_A002
            Exit Function

        End Try

        ' This runs after the grid is filled because this read replaces arrCsvData. It reads the
        ' h_ file named by the key in lblKEYDT.
        Try
            sb_arrCsvData(gsDATAFOLDER + "h_" + frmFM.lblKEYDT.Text + ".csv")

            '詳細測定値の読込
            If Trim(arrCsvData(0)(3)) = "男" Then
                sb_arrCsvData_m_mheight()
                sb_arrCsvData_m_mweight()
                sb_arrCsvData_m_mspeed()
                sb_arrCsvData_m_mBMI()
            Else
                sb_arrCsvData_m_height()
                sb_arrCsvData_m_weight()
                sb_arrCsvData_m_speed()
                sb_arrCsvData_m_BMI()
            End If

        Catch ex As Exception

            ' A missing h_ file or a first row with fewer than four fields ends here with
            ' ERR_CD_A003.
            fn_imp_ImpDataSet = VALRIROComDef.ERR_CD_A003
            Exit Function
        End Try
        ' An empty string means success; otherwise the caller gets an error code.
        fn_imp_ImpDataSet = ""


    End Function

    '****************************************************************************
    '   取り込み処理
    '****************************************************************************
    Public Function fn_imp_BaseDataSet(ByVal setdate As String, ByVal frmFM As VALRIRO030, ByVal base As BASE) As Integer

        Dim sDATANM As String
        Dim dtnow As String
        ' Reads and writes go through the default VALRIRO030 instance.
        Dim frm3 As VALRIRO030 = VALRIRO030

        ' Copies the BASE record into the default VALRIRO030 form rather than frmFM. The CSV line
        ' below is built from these controls, so it holds the controls' values after assignment,
        ' not the BASE fields directly.
        frm3.txtF030001.Text = RTrim(base.BaseName)
        ' Birth loses its slashes and is reformatted from its digits: "2010/04/05" becomes
        ' 20100405, then "2010/04/05".
        frm3.mtxF030002.Text = cfn_NullZERO(Replace(base.BaseBirth, "/", "")).ToString("0000/00/00")
        frm3.cmbF030003.SelectedItem = Trim(base.BaseSex)
        frm3.mtxF030004.Text = base.BaseMenarche
        frm3.mtxF030011.Text = base.BaseFatherBirth
        frm3.txtF030012.Text = base.BaseFatherHeight
        frm3.mtxF030013.Text = base.BaseMotherBirth
        frm3.txtF030014.Text = base.BaseMotherHeight
        frm3.mtxF030031.Text = base.BaseBrotherBirth1
        frm3.cmdF030032.SelectedItem = base.BaseBrotherSex1
        frm3.txtF030033.Text = base.BaseBrotherHeight1
        frm3.txtF030034.Text = base.BaseBrotherWeight1
        frm3.mtxF030041.Text = base.BaseBrotherBirth2
        frm3.cmdF030042.SelectedItem = base.BaseBrotherSex2
        frm3.txtF030043.Text = base.BaseBrotherHeight2
        frm3.txtF030044.Text = base.BaseBrotherWeight2
        frm3.mtxF030051.Text = base.BaseBrotherBirth3
        frm3.cmdF030052.SelectedItem = base.BaseBrotherSex3
        frm3.txtF030053.Text = base.BaseBrotherHeight3
        frm3.txtF030054.Text = base.BaseBrotherWeight3
        frm3.mtxF030061.Text = base.BaseBrotherBirth4
        frm3.cmdF030062.SelectedItem = base.BaseBrotherSex4
        frm3.txtF030063.Text = base.BaseBrotherHeight4
        frm3.txtF030064.Text = base.BaseBrotherWeight4
        ' Clearing the two X labels keeps values from a previous record out of fields 101 and 102.
        frm3.lblF030101.Text = ""
        frm3.lblF030102.Text = ""

        '取り込み結果出力ファイル：h_YYYYMMDDHHMMSS.csv
        Try

            ' The record key is the current time or, when setdate is given, setdate's digits
            ' reformatted: "20191126101530" gives "2019/11/26 10:15:30".
            dtnow = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
            If setdate <> "" Then dtnow = cfn_NullZERO(setdate).ToString("0000/00/00 00:00:00")

            ' Stripping the separators gives the key "20191126101530". It is used in the file name
            ' h_20191126101530 and stored in lblKEYDT.
            sDATANM = Replace(Replace(Replace(dtnow, "/", ""), ":", ""), " ", "")

            ' Resets gsTXEX to a single empty element. The whole record is one line, built by
            ' appending fields in a fixed order that readers index by position: date 0, name 1,
            ' birth 2, sex 3, menarche 4.
            gsTXEX = Nothing
            ReDim Preserve gsTXEX(0)
            gsTXEX(0) = ""

            gsTXEX(0) &= dtnow & ","                                                                                    '1. 日付               [0]
            ' The name is quoted, with inner quotes doubled, so a comma or quote in it stays
            ' within one field.
            gsTXEX(0) &= """" & frm3.txtF030001.Text.Replace("""", """""") & ""","                                                   '1. 名前                [1]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030002.Text) & ","                                                        '1. 生年月日           [2]
            gsTXEX(0) &= """" & frm3.cmbF030003.SelectedItem & ""","                                                    '1. 性別                [3]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030004.Text) & ","                                                        '1. 月経開始時期   [4]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030011.Text) & ","                                                        '3. 生年月日          [11]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030012.Text) & ","                                                       '3. 身長                 [12]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030013.Text) & ","                                                        '4. 生年月日          [13]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030014.Text) & ","                                                       '4. 身長                 [14]
            ' Writes three predicted final heights from sex and the father's and mother's heights;
            ' the last argument selects the central value, "MAX" or "MIN".
            gsTXEX(0) &= fn_YosoSin(frm3.cmbF030003.SelectedItem, cfn_NullZERO(frm3.txtF030012.Text), cfn_NullZERO(frm3.txtF030014.Text), "") & ","       '5. 最終予想身長 [15]
            gsTXEX(0) &= fn_YosoSin(frm3.cmbF030003.SelectedItem, cfn_NullZERO(frm3.txtF030012.Text), cfn_NullZERO(frm3.txtF030014.Text), "MAX") & "," '5. 最大予想身長 [16]
            gsTXEX(0) &= fn_YosoSin(frm3.cmbF030003.SelectedItem, cfn_NullZERO(frm3.txtF030012.Text), cfn_NullZERO(frm3.txtF030014.Text), "MIN") & "," '5. 最小予想身長 [17]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030031.Text) & ","                                                        '6. 生年月日          [31]
            gsTXEX(0) &= """" & frm3.cmdF030032.SelectedItem & ""","                                                    '6. 性別                [32]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030033.Text) & ","                                                       '6. 身長                 [33]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030034.Text) & ","                                                       '6. 体重                 [34]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030041.Text) & ","                                                        '7. 生年月日          [41]
            gsTXEX(0) &= """" & frm3.cmdF030042.SelectedItem & ""","                                                    '7. 性別                [42]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030043.Text) & ","                                                       '7. 身長                 [43]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030044.Text) & ","                                                       '7. 体重                 [44]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030051.Text) & ","                                                        '8. 生年月日          [51]
            gsTXEX(0) &= """" & frm3.cmdF030052.SelectedItem & ""","                                                    '8. 性別                [52]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030053.Text) & ","                                                       '8. 身長                 [53]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030054.Text) & ","                                                       '8. 体重                 [54]
            gsTXEX(0) &= fn_DateEdit(frm3.mtxF030061.Text) & ","                                                        '9. 生年月日          [61]
            gsTXEX(0) &= """" & frm3.cmdF030062.SelectedItem & ""","                                                    '9. 性別                [62]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030063.Text) & ","                                                       '9. 身長                 [63]
            gsTXEX(0) &= cfn_NullZERO(frm3.txtF030064.Text) & ","                                                       '9. 体重                 [64]

            gsTXEX(0) &= cfn_NullZERO(frm3.lblF030101.Text) & ","                                                       'X. 生年月日          [101]
            gsTXEX(0) &= cfn_NullZERO(frm3.lblF030102.Text)                                                             'X. 性別                [102]
            ' cfn_TXExec returns -1 on failure, and the key is published only after a successful
            ' write.
            If cfn_TXExec("h_" & sDATANM, False, ".csv") = -1 Then
                MessageBox.Show("登録できませんでした。(h_" & sDATANM & ")",
                                "エラー",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                fn_imp_BaseDataSet = VALRIROComDef.RESULT_NG
                Exit Function
            End If
            ' Publishes the key to gfrmF020, so fn_imp_ImpDataSet reads this h_ file and
            ' fn_F102_GetHightLight can find its row.
            gfrmF020.lblKEYDT.Text = sDATANM
            fn_imp_BaseDataSet = VALRIROComDef.RESULT_OK

        Catch ex As Exception
            MessageBox.Show("登録できませんでした。(h_" & setdate & ")",
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            ' Any exception while building or writing the line also returns RESULT_NG.
            fn_imp_BaseDataSet = VALRIROComDef.RESULT_NG
            Exit Function
        End Try

    End Function
    '****************************************************************************
    '   測定一覧表示
    '****************************************************************************
    Public Sub sb_F102_Disp(ByVal frmFM As VALRIRO102)
        Dim uname As String     'ユーザー名
        Dim files() As String

        '966, 2019/11/26
        files = IO.Directory.GetFiles(gsDATAFOLDER, "h_2*.csv")   ' 980, 2019/12/10

        ' With no files, Button1 on the list form is clicked. The loop below then does nothing,
        ' since UBound is -1.
        If files Is Nothing OrElse UBound(files) < 0 Then
            frmFM.Button1.PerformClick()
        Else
            '940, 2019/11/21
            Array.Sort(files)
        End If

        ' Each file is read into arrCsvData and passed to sb_F102_GridDisp only when its first
        ' row's name field equals the form's uname. The grid code relies on arrCsvData still
        ' holding that file.
        For i As Integer = 0 To UBound(files)

            With frmFM
                'データ（CSV)読み込み
                sb_arrCsvData(files(i))
                '1行目の名前取得
                uname = arrCsvData(0)(1)
                If .uname = uname Then
                    '一覧データ表示
                    sb_F102_GridDisp(frmFM, files(i))
                End If
            End With

        Next

    End Sub

    '****************************************************************************
    '   測定一覧表示
    '****************************************************************************
    Public Sub sb_F102_GridDisp(ByVal frmFM As VALRIRO102, ByVal sFILNM As String)
        Dim filnm As String = ""      'ファイル名
        Dim BaseMenarche As String = ""    'インポートデータをセット
        Dim BaseBirth As String = ""  'インポートデータをセット
        Dim BaseSex As String = ""    'インポートデータをセット
        Dim sort As System.ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending

        With frmFM
            '一覧データ表示
            .DataGridView1.RowHeadersVisible = False
            .DataGridView1.MultiSelect = False  'ユーザー 複数選択なし
            .DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect 'DataGridView通常行
            .DataGridView1.AllowUserToResizeColumns = False '列の幅変更不可
            .DataGridView1.AllowUserToResizeRows = False    '行の高さ変更不可

            For i As Integer = 0 To frmFM.DataGridView1.ColumnCount - 1
                .DataGridView1.Columns(i).ReadOnly = True
                '列のヘッダーテキストの配置は、中央
                .DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            Next

            ' filnm is the file's key, e.g. "20191126101530" from h_20191126101530.csv. It goes
            ' into column 3, which fn_F102_GetHightLight matches.
            filnm = Replace(System.IO.Path.GetFileNameWithoutExtension(sFILNM), "h_", "")

            '日時テキストを年/月/日へ変更
            Try
                ' Adds one grid row per line of arrCsvData, which the caller must have filled from
                ' this file.
                For j As Integer = 0 To arrCsvData.Count - 1

                    ' Birth is rebuilt from its digits: "2010/04/05" becomes 20100405, then
                    ' "2010/04/05".
                    BaseBirth = cfn_NullZERO(Replace(arrCsvData(j)(2), "/", "")).ToString("0000/00/00")
                    BaseSex = Trim(arrCsvData(j)(3))
                    ' Menarche shows blank when its digits give 0; otherwise a six-digit value
                    ' such as 202205 shows as "2022年05月頃".
                    BaseMenarche = If(cfn_NullZERO(Replace(arrCsvData(j)(4), "/", "")) = 0,
                                  "",
                                  cfn_NullZERO(Replace(arrCsvData(j)(4), "/", "")).ToString("0000年00月頃"))
                    .DataGridView1.Rows.Add(BaseBirth,
                                            BaseSex,
                                            BaseMenarche,
                                            filnm)
                Next

            Catch ex As Exception
            End Try

            ' Sorting ascending on the key column keeps rows in time order after each file is
            ' added.
            .DataGridView1.Sort(.DataGridView1.Columns(3), sort)

            'データグリッドビューのセル選択を初期状態（未選択）へ戻す
            .DataGridView1.ClearSelection()

        End With

    End Sub

    '****************************************************************************
    '   一覧ハイライト行取得
    '****************************************************************************
    Public Function fn_F102_GetHightLight(ByVal frmFM As VALRIRO102) As Integer

        ' Returns 0 when the grid is empty or no row matches, so the first row is the default.
        fn_F102_GetHightLight = 0

        With frmFM
            For i As Integer = 0 To .DataGridView1.Rows.Count - 1
                ' Finds the first row whose key column equals the key last published by
                ' fn_imp_BaseDataSet.
                If gfrmF020.lblKEYDT.Text = .DataGridView1.Rows(i).Cells(3).Value Then
                    fn_F102_GetHightLight = i
                    Exit For
                End If
            Next
        End With

    End Function

End Module
