' Fills the VALRIRO020 screen for one key taken from the data folder, where the key names two CSV
' files: h_<key>.csv with the personal row and i_<key>.csv with the record rows. sb_F020_Disp
' picks the key, loads the h_ file into the shared arrCsvData, and fills the personal labels. It
' then calls the grid fill, the row highlight and the score display in that order. Each
' sb_arrCsvData call replaces arrCsvData, so every reader must finish with one file before the
' next load, and the grid and age routines reload the i_ file themselves.
Imports System.IO

Partial Module FAHSM1

#Region "F020"

    ''' <summary>
    ''' 個人情報
    ''' </summary>
    Public Sub sb_F020_Disp(ByVal frmFM As VALRIRO020, Optional ByVal bSEL As Boolean = False)

        Dim AryFiles() As String
        ' If no h_2*.csv file exists, clicking btnF020095 gives that button's handler a chance to
        ' create one, with DoEvents letting it run before the second search. If the second search
        ' still finds nothing, the screen is left unfilled.
        AryFiles = IO.Directory.GetFiles(gsDATAFOLDER, "h_2*.csv")
        If AryFiles Is Nothing OrElse UBound(AryFiles) < 0 Then
            csb_DoEvents()
            frmFM.btnF020095.PerformClick()
            csb_DoEvents()
            AryFiles = IO.Directory.GetFiles(gsDATAFOLDER, "h_2*.csv")
            If AryFiles Is Nothing OrElse UBound(AryFiles) < 0 Then Exit Sub
        Else
            'キー（日付）の設定
            If bSEL = False Then
                ' Array.Sort puts the lowest-sorting file name first, and its name minus "h_" and
                ' the extension becomes the key for both the h_ and i_ files. When bSEL is True,
                ' lblKEYDT is used as the caller already set it.
                Array.Sort(AryFiles)
                frmFM.lblKEYDT.Text = Replace(Path.GetFileNameWithoutExtension(AryFiles(0)), "h_", "")
            End If
        End If

        With frmFM
            ' arrCsvData now holds the h_ file, and every read of arrCsvData(0) below is its first
            ' row. This must all happen before sb_F020_GridDisp reloads arrCsvData with the i_
            ' file.
            Call sb_arrCsvData(gsDATAFOLDER & "h_" & frmFM.lblKEYDT.Text & ".csv")

            ' Field 3 picks which set of adjustment routines runs on arrCsvData. They run before
            ' any label is filled, so the labels show the data as those routines leave it.
            If Trim(arrCsvData(0)(3)) = "男" Then
                ' 男の身長根拠の修正
                Call sb_arrCsvData_m_mheight()
                ' 男の体重根拠の修正
                Call sb_arrCsvData_m_mweight()
                ' 男の速歩根拠の修正
                Call sb_arrCsvData_m_mspeed()
                ' 男のBMI根拠の修正
                Call sb_arrCsvData_m_mBMI()
            Else
                ' 身長根拠の修正
                Call sb_arrCsvData_m_height()
                ' 体重根拠の修正
                Call sb_arrCsvData_m_weight()
                ' 速歩根拠の修正
                Call sb_arrCsvData_m_speed()
                ' BMI根拠の修正
                Call sb_arrCsvData_m_BMI()
            End If

            .lblF020D01.Text = RTrim(arrCsvData(0)(1))
            ' Slashes are stripped so the date becomes a number, then re-punctuated. For example,
            ' "1980/05/20" becomes 19800520 and is shown as "1980/05/20". sb_F020_DispSub later
            ' parses this label text as the birth date.
            .lblF020D02.Text = cfn_NullZERO(Replace(arrCsvData(0)(2), "/", "")).ToString("0000/00/00")
            .lblF020D03.Text = Trim(arrCsvData(0)(3))
            ' A zero result (Nothing compares as zero for numbers) leaves the label blank.
            ' Otherwise "2010/04" becomes 201004 and is shown as 2010年04月頃.
            If cfn_NullZERO(Replace(arrCsvData(0)(4), "/", "")) <> Nothing _
                Then .lblF020D04.Text = cfn_NullZERO(Replace(arrCsvData(0)(4), "/", "")).ToString("0000年00月頃") _
                Else .lblF020D04.Text = ""

            .lblF020D11.Text = Trim(arrCsvData(0)(5))
            ' fn_NullZEROS blanks the label whenever the formatted text converts back to zero, so
            ' no value is shown as a bare decimal.
            .lblF020D12.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(6))).ToString("##.0"))
            .lblF020D13.Text = Trim(arrCsvData(0)(7))
            .lblF020D14.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(8))).ToString("##.0"))

            .lblF020D31.Text = Trim(arrCsvData(0)(12))
            ' The same pattern repeats for the groups at fields 12–15, 16–19, 20–23 and 24–27. The
            ' first field is the group's name. The second field is shown only when the name is
            ' non-blank or either of the two numeric fields is non-zero, so an empty group shows
            ' nothing.
            If Trim(arrCsvData(0)(12)) <> "" _
                Or cfn_NullZERO(Trim(arrCsvData(0)(14))) <> Nothing _
                Or cfn_NullZERO(Trim(arrCsvData(0)(15))) <> Nothing Then _
                .lblF020D32.Text = Trim(arrCsvData(0)(13)) Else .lblF020D32.Text = ""

            .lblF020D33.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(14))).ToString("##.0"))
            .lblF020D34.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(15))).ToString("##.0"))

            .lblF020D41.Text = Trim(arrCsvData(0)(16))
            If Trim(arrCsvData(0)(16)) <> "" _
                Or cfn_NullZERO(Trim(arrCsvData(0)(18))) <> Nothing _
                Or cfn_NullZERO(Trim(arrCsvData(0)(19))) <> Nothing Then _
                .lblF020D42.Text = Trim(arrCsvData(0)(17)) Else .lblF020D42.Text = ""

            .lblF020D43.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(18))).ToString("##.0"))
            .lblF020D44.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(19))).ToString("##.0"))

            .lblF020D51.Text = Trim(arrCsvData(0)(20))
            If Trim(arrCsvData(0)(20)) <> "" _
                Or cfn_NullZERO(Trim(arrCsvData(0)(22))) <> Nothing _
                Or cfn_NullZERO(Trim(arrCsvData(0)(23))) <> Nothing Then _
                .lblF020D52.Text = Trim(arrCsvData(0)(21)) Else .lblF020D52.Text = ""
            .lblF020D53.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(22))).ToString("##.0"))
            .lblF020D54.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(23))).ToString("##.0"))

            .lblF020D61.Text = Trim(arrCsvData(0)(24))
            If Trim(arrCsvData(0)(24)) <> "" _
                Or cfn_NullZERO(Trim(arrCsvData(0)(26))) <> Nothing _
                Or cfn_NullZERO(Trim(arrCsvData(0)(27))) <> Nothing Then _
                .lblF020D62.Text = Trim(arrCsvData(0)(25)) Else .lblF020D62.Text = ""

            .lblF020D63.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(26))).ToString("##.0"))
            .lblF020D64.Text = fn_NullZEROS(cfn_NullZERO(Trim(arrCsvData(0)(27))).ToString("##.0"))

            ' lblF020D01 must already hold the name here, because the greeting label copies it.
            .lblF020000.Text = .lblF020D01.Text & "　様"

            ' グリッドデータ表示
            Call sb_F020_GridDisp(frmFM)
            ' グリッドデータ行背景色設定
            Call sb_F020_GridHightLight(frmFM)
            ' グリッドデータ満点点数表示
            Call sb_F020_ScoreDisp(frmFM)

        End With

    End Sub

    ''' <summary>
    ''' Returns sVal unchanged unless cfn_NullZERO reads it as zero, in which case it returns an
    ''' empty string.
    ''' </summary>
    Public Function fn_NullZEROS(ByVal sVal As String) As String
        fn_NullZEROS = ""

        If cfn_NullZERO(sVal) = 0 Then Exit Function

        fn_NullZEROS = sVal

    End Function

    ''' <summary>
    ''' グリッド表示（check_data.csv）
    ''' </summary>
    ''' <param name="frmFM">対象フォーム</param>
    Public Sub sb_F020_GridDisp(ByVal frmFM As VALRIRO020)

        With frmFM
            .grdF020020.RowHeadersVisible = False
            .grdF020020.MultiSelect = False
            .grdF020020.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .grdF020020.AllowUserToResizeColumns = False
            .grdF020020.AllowUserToResizeRows = False

            Dim intLp As Int32
            For intLp = 0 To frmFM.grdF020020.ColumnCount - 1
                .grdF020020.Columns(intLp).ReadOnly = True
                .grdF020020.Columns(intLp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next intLp

            ' Rows are cleared before the reload, so repeated calls replace the grid rather than
            ' appending to it.
            .grdF020020.Rows.Clear()

            Call sb_arrCsvData(gsDATAFOLDER + "i_" & .lblKEYDT.Text & ".csv")

            Try
                For intLp = 0 To arrCsvData.Count - 1
                    ' A row with exactly 11 fields (UBound 10) has no field 11, so the fourth
                    ' column is left blank. Longer rows fill that column from field 11, or leave
                    ' it blank when field 11 is zero. Field 5 goes into two columns: once as
                    ' formatted text and once as a raw number.
                    If UBound(arrCsvData(intLp)) = 10 Then
                        .grdF020020.Rows.Add( _
                             fn_DateEdit(arrCsvData(intLp)(0)) _
                            , cfn_NullZERO(arrCsvData(intLp)(2)).ToString("#0.0  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(3)).ToString("#0.0  ") _
                            , "" _
                            , cfn_NullZERO(cfn_NRound(cfn_NullZERO(arrCsvData(intLp)(4)), 2, 0)).ToString("#0.00  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(5)).ToString("#0.00  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(5)) _
                            , cfn_NullZERO(arrCsvData(intLp)(6)) _
                            , cfn_NullZERO(arrCsvData(intLp)(7)) _
                            , cfn_NullZERO(arrCsvData(intLp)(8)) _
                        )
                    Else
                        .grdF020020.Rows.Add( _
                             fn_DateEdit(arrCsvData(intLp)(0)) _
                            , cfn_NullZERO(arrCsvData(intLp)(2)).ToString("#0.0  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(3)).ToString("#0.0  ") _
                            , IIf(cfn_NullZERO(arrCsvData(intLp)(11)) = Nothing, "", cfn_NullZERO(arrCsvData(intLp)(11)).ToString("#0.0  ")) _
                            , cfn_NullZERO(cfn_NRound(cfn_NullZERO(arrCsvData(intLp)(4)), 2, 0)).ToString("#0.00  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(5)).ToString("#0.00  ") _
                            , cfn_NullZERO(arrCsvData(intLp)(5)) _
                            , cfn_NullZERO(arrCsvData(intLp)(6)) _
                            , cfn_NullZERO(arrCsvData(intLp)(7)) _
                            , cfn_NullZERO(arrCsvData(intLp)(8)) _
                        )
                    End If
                Next intLp

            Catch ex As Exception

            End Try

            ' The grid is sorted descending on column 0 after loading, so its order can differ
            ' from file order. sb_F020_DispSub still reads the last row of the file, not the top
            ' row of the grid.
            .grdF020020.Sort(frmFM.grdF020020.Columns(0), System.ComponentModel.ListSortDirection.Descending)
            .grdF020020.ClearSelection()

            ' 情報関連表示
            Call sb_F020_DispSub(frmFM)
        End With

    End Sub
    ''' <summary>
    ''' 選択行カラー変更
    ''' </summary>
    ''' <param name="frmFM">対象フォーム</param>
    Public Sub sb_F020_GridHightLight(ByVal frmFM As VALRIRO020)

        With frmFM
            ' Selection, button and detail fields are reset first. If no row matches below, the
            ' screen stays cleared and btnF020092 stays disabled.
            .grdF020020.ClearSelection()
            .btnF020092.Enabled = False
            .txtF020002.Text = ""
            .txtF020003.Text = ""
            .txtF020009.Text = ""
            .lblF020004.Text = ""
            .lblF020005.Text = ""
            .lblF020005_D.Text = ""

            Dim intLp As Int32
            For intLp = 0 To .grdF020020.RowCount - 1
                ' Both sides pass through fn_DateEdit, so the typed date and the cell value are
                ' compared in the same form. Only the first matching row is selected and shown
                ' through sb_F020_LineDisp.
                If fn_DateEdit(.mtxF020001.Text) = fn_DateEdit(.grdF020020.Rows(intLp).Cells(0).Value) Then
                    .grdF020020.Rows(intLp).Selected = True
                    ' 行クリック時の項目設定
                    Call sb_F020_LineDisp(frmFM, intLp)
                    .btnF020092.Enabled = True
                    Exit For
                End If
            Next intLp

        End With

    End Sub
    ''' <summary>
    ''' 画面部品への情報設定
    ''' </summary>
    ''' <param name="frmFM">対象フォーム</param>
    Public Sub sb_F020_DispSub(ByVal frmFM As VALRIRO020)

        With frmFM
            sb_arrCsvData(gsDATAFOLDER + "i_" & frmFM.lblKEYDT.Text & ".csv")
            .lblF020000_YY.Text = ""
            .lblF020000_MM.Text = ""
            .lblF020000_NB.Text = ""
            If arrCsvData.Count > 0 Then
                Dim dateB As DateTime
                Dim dateL As DateTime
                dateB = .lblF020D02.Text
                dateL = RTrim(arrCsvData(arrCsvData.Count - 1)(0))
                ' Age is measured from the birth date to field 0 of the last i_ file row. The
                ' labels stay blank when the file has no rows.
                Dim ageYear As Integer = fn_AGE(.lblF020D02.Text, RTrim(arrCsvData(arrCsvData.Count - 1)(0)))
                .lblF020000_YY.Text = CStr(ageYear)
                ' The month count drops one when the day of the month has not been reached. For
                ' example, 1980/05/20 to 2023/03/10 gives 514 − 1 = 513 months. With fn_AGE
                ' returning 42, MM is 513 − 504 = 9 and NB is back to 513 total months.
                Dim agecalc As Integer = DateDiff(DateInterval.Month, dateB, dateL)
                If dateL.Day < dateB.Day Then
                    agecalc = agecalc - 1
                End If
                .lblF020000_MM.Text = CStr(agecalc - ageYear * 12)
                .lblF020000_NB.Text = CStr(ageYear * 12 + cfn_NullZERO(.lblF020000_MM.Text))
            End If
        End With

    End Sub
    ''' <summary>
    ''' 年齢算出
    ''' </summary>
    ''' <param name="sBTH">生年月日</param>
    ''' <param name="sLST">検査日</param>
    Public Function fn_AGE(ByVal sBTH As String _
                            , ByVal sLST As String) As Integer

        ' CDate raises an exception for text it cannot parse as a date, so both arguments must be
        ' valid dates.
        Dim dtBTH As Date = CDate(sBTH)
        Dim dtLST As Date = CDate(RTrim(sLST))

        ' DateDiff by year counts only calendar-year boundaries, so the result drops one if the
        ' birthday has not come yet that year. For example, 1980/05/20 to 2023/03/10 gives 43 − 1
        ' = 42.
        fn_AGE = DateDiff(DateInterval.Year, dtBTH, dtLST)

        If dtLST.Month < dtBTH.Month _
            OrElse dtLST.Month = dtBTH.Month AndAlso dtLST.Day < dtBTH.Day Then
            fn_AGE -= 1
        End If

    End Function

#End Region

End Module
