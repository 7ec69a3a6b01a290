' Keeps a dated table of measurements in a grid and saves it. fn_F020_DATA adds, updates or
' removes the grid row for the entered date. It then sorts the grid by date, builds one CSV line
' per row in the shared gsTXEX array and writes it to the i_ file through cfn_TXExec. After that
' write, sb_F020_FatBodyPercentCalc reads the h_ and i_ files back, averages one value per year of
' age since the stored birth date, and writes those yearly changes to the d_ file. Both routines
' report write failures through ResultValue_fn_F020_DATA.
Partial Module FAHSM1

    ''' <summary>
    ''' The function always returns "", so callers must read ResultValue_fn_F020_DATA for the
    ''' outcome. With bReUPD True the grid is left unedited and only the save and redisplay steps
    ''' run.
    ''' </summary>
    Public Function fn_F020_DATA(frmFM As VALRIRO020, Optional bDEL As Boolean = False, Optional bReUPD As Boolean = False) As String

        ' Starts as True and is set to False by any failed write, either in this function or in
        ' sb_F020_FatBodyPercentCalc.
        ResultValue_fn_F020_DATA = True

        With frmFM
            Dim bMatch As Boolean = False

            If bReUPD = False Then
                ' Dates are normalized with fn_DateEdit before comparison, and only the first
                ' matching row is touched.
                For iX As Integer = 0 To .grdF020020.RowCount - 1
                    If fn_DateEdit(.mtxF020001.Text) = fn_DateEdit(.grdF020020.Rows(iX).Cells(0).Value) Then
                        If bDEL Then

                            ' Removing a row inside the loop is harmless here because Exit For
                            ' follows at once.
                            .grdF020020.Rows.RemoveAt(iX)

                        Else

                            .grdF020020.Rows(iX).Cells(0).Value = fn_DateEdit(.mtxF020001.Text)
                            .grdF020020.Rows(iX).Cells(1).Value = cfn_NullZERO(.txtF020002.Text).ToString("#0.0  ")
                            .grdF020020.Rows(iX).Cells(2).Value = cfn_NullZERO(.txtF020003.Text).ToString("#0.0  ")
                            ' A zero or empty value is shown as a blank cell, and the CSV builder
                            ' below treats a blank the same way.
                            .grdF020020.Rows(iX).Cells(3).Value = IIf(cfn_NullZERO(.txtF020009.Text) = 0, "", cfn_NullZERO(.txtF020009.Text).ToString("#0.0  "))
                            .grdF020020.Rows(iX).Cells(4).Value = cfn_NullZERO(.lblF020004.Text).ToString("#0.00  ")
                            .grdF020020.Rows(iX).Cells(5).Value = cfn_NullZERO(.lblF020005.Text).ToString("#0.00  ")
                            .grdF020020.Rows(iX).Cells(6).Value = .lblF020005_D.Text
                            .grdF020020.Rows(iX).Cells(7).Value = .lblF020006_D.Text
                            .grdF020020.Rows(iX).Cells(8).Value = .lblF020007_D.Text
                            .grdF020020.Rows(iX).Cells(9).Value = .lblF020008_D.Text

                        End If
                        bMatch = True
                        Exit For
                    End If
                Next

                ' A row is appended only when no date matched. Deleting a date that is not in the
                ' grid changes no row but still goes on to the save.
                If bMatch = False And bDEL = False Then
                    .grdF020020.Rows.Add(New Object() {fn_DateEdit(.mtxF020001.Text), cfn_NullZERO(.txtF020002.Text).ToString("#0.0  "), cfn_NullZERO(.txtF020003.Text).ToString("#0.0  "), IIf(cfn_NullZERO(.txtF020009.Text) = 0, "", cfn_NullZERO(.txtF020009.Text).ToString("#0.0  ")), cfn_NullZERO(.lblF020004.Text).ToString("#0.00  "), cfn_NullZERO(.lblF020005.Text).ToString("#0.00  "), .lblF020005_D.Text, .lblF020006_D.Text, .lblF020007_D.Text, .lblF020008_D.Text})
                End If
            End If


            ' Including bDEL means that deleting the last row still goes through the save path
            ' with zero rows.
            If .grdF020020.RowCount > 0 Or bDEL = True Then

                ' Sorting ascending makes the file rows follow date order, which
                ' sb_F020_FatBodyPercentCalc relies on when it reads them back.
                .grdF020020.Sort(frmFM.grdF020020.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                sb_F020_grdF020020Calc(frmFM, 3)

                ' gsTXEX is cleared and then grown by one element per row, so it ends up holding
                ' exactly one line per grid row.
                gsTXEX = Nothing
                For iX As Integer = 0 To .grdF020020.RowCount - 1
                    ReDim Preserve gsTXEX(iX)
                    gsTXEX(iX) = ""
                    gsTXEX(iX) &= fn_DateEdit(.grdF020020.Rows(iX).Cells(0).Value) & ","
                    ' Gives the days from the date in lblF020D02 to the row date. The kanji and
                    ' slashes are stripped before reformatting, so "2020年01月05日" becomes 20200105
                    ' and then "2020/01/05".
                    gsTXEX(iX) &= DateDiff(DateInterval.Day, CDate(cfn_NullZERO(Replace(Replace(Replace(Replace(.lblF020D02.Text, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00")), CDate(fn_DateEdit(.grdF020020.Rows(iX).Cells(0).Value))) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(1).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(2).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(4).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(6).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(7).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(8).Value) & ","
                    gsTXEX(iX) &= cfn_NullZERO(.grdF020020.Rows(iX).Cells(9).Value) & ","
                    ' Squares column 1, divides by 10000 and multiplies by 22. A column 1 value of
                    ' 170 gives 63.58 before cfn_NRound is applied.
                    gsTXEX(iX) &= cfn_NullZERO(cfn_NRound(22 * cfn_NullZERO(.grdF020020.Rows(iX).Cells(1).Value) * cfn_NullZERO(.grdF020020.Rows(iX).Cells(1).Value) / 10000, 3, 0)) & ","
                    ' Divides column 2 by the square of column 1 over 10000. Values of 65 and 170
                    ' give 65 / 2.89 ≈ 22.49.
                    gsTXEX(iX) &= cfn_NullZERO(cfn_NRound(cfn_NullZERO(.grdF020020.Rows(iX).Cells(2).Value) / (cfn_NullZERO(.grdF020020.Rows(iX).Cells(1).Value) * cfn_NullZERO(.grdF020020.Rows(iX).Cells(1).Value) / 10000), 3, 0)) & ","
                    gsTXEX(iX) &= IIf(cfn_NullZERO(.grdF020020.Rows(iX).Cells(3).Value) = 0, "", cfn_NullZERO(.grdF020020.Rows(iX).Cells(3).Value)) & ","
                    ' This thirteenth field (index 12) is (1 − col3/100) × col2, so 20 and 65 give
                    ' 52. It is blank when column 3 is zero.
                    gsTXEX(iX) &= IIf(cfn_NullZERO(.grdF020020.Rows(iX).Cells(3).Value) = 0, "", (1 - (cfn_NullZERO(.grdF020020.Rows(iX).Cells(3).Value) / 100)) * cfn_NullZERO(.grdF020020.Rows(iX).Cells(2).Value))
                Next

                ' fn_F020_DATA_h runs only after the i_ file has been written successfully.
                If cfn_TXExec("i_" & .lblKEYDT.Text, False, ".csv") = -1 Then
                    ResultValue_fn_F020_DATA = False
                    MessageBox.Show("登録できませんでした。(i_" & .lblKEYDT.Text & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    fn_F020_DATA_h(frmFM)
                End If

                ' Runs after the write so that sb_F020_FatBodyPercentCalc reads the i_ file just
                ' saved.
                sb_F020_grdF020020Calc(frmFM, 2)
                sb_F020_FatBodyPercentCalc(frmFM)
            End If

            ' The grid is shown newest-first, which reverses the ascending order used for saving.
            .grdF020020.Sort(frmFM.grdF020020.Columns(0), System.ComponentModel.ListSortDirection.Descending)

            sb_F020_DispSub(frmFM)
            sb_F020_ScoreDisp(frmFM)
        End With

        Return ""

    End Function


    Public Sub sb_F020_FatBodyPercentCalc(ByRef frmFM As VALRIRO020)
        ' Holds 21 yearly buckets, where index X covers age X, from the birthday in year sYY to
        ' the day before the birthday in sYY+1.
        Dim arr_WD(20) As I_BodyFatWeightdiff

        ' The birth date comes from row 0, field 2 of the h_ file as yyyy/MM/dd. The month/day
        ' parts are compared as strings, which only orders correctly when they are zero-padded.
        Call sb_arrCsvData(gsDATAFOLDER & "h_" & frmFM.lblKEYDT.Text & ".csv")
        Dim hbir As String = arrCsvData(0)(2)
        Dim hbYY As Integer = Integer.Parse(hbir.Split("/")(0))
        Dim hbMMDD As String = hbir.Split("/")(1) & "/" & hbir.Split("/")(2)

        Dim sYY As Integer = hbYY
        Dim YY As Integer
        Dim idxCsv As Integer = 0
        Dim Brake As Integer = 0
        Dim X As Integer = 0

        ' Reloads arrCsvData from the i_ file, replacing the h_ data already read.
        Call sb_arrCsvData(gsDATAFOLDER & "i_" & frmFM.lblKEYDT.Text & ".csv")
        If arrCsvData.Count - 1 >= 0 Then
            ' A first row with only 11 fields has no index 12, so the routine exits without
            ' writing the d_ file.
            If UBound(arrCsvData(0)) = 10 Then
                Exit Sub
            End If
            Dim J As Integer
            Dim wg As Integer
            Try
                For X = 0 To 20
                    arr_WD(X).Age = X.ToString

                    arr_WD(X).Weight_Nofat = 0
                    Dim Sumcnt As Double = 0
                    Do While True
                        YY = Integer.Parse(arrCsvData(idxCsv)(0).Split("/")(0))
                        Dim MMDD As String = arrCsvData(idxCsv)(0).Split("/")(1) & "/" & arrCsvData(idxCsv)(0).Split("/")(2)

                        ' Skips rows dated before the birthday in the birth year or earlier.
                        If hbYY >= YY And hbMMDD > MMDD Then
                            idxCsv += 1
                            If idxCsv > arrCsvData.Count - 1 Then
                                Brake = 1
                                Exit Do
                            End If
                            Continue Do
                        ElseIf (sYY = YY And hbMMDD <= MMDD) Or (sYY + 1 = YY And hbMMDD > MMDD) Then
                            ' Rows whose field 12 is zero or blank are left out of the average.
                            If cfn_NullZERO(arrCsvData(idxCsv)(12)) <> 0 Then
                                arr_WD(X).Weight_Nofat += cfn_NullZERO(arrCsvData(idxCsv)(12))
                                Sumcnt += 1
                            End If
                            idxCsv += 1
                            If idxCsv > arrCsvData.Count - 1 Then
                                Brake = 1
                                Exit Do
                            End If
                        Else
                            ' A row past the window is left unconsumed, so the next bucket starts
                            ' from it.
                            Exit Do
                        End If
                    Loop
                    If Sumcnt <> 0 Then
                        arr_WD(X).Weight_Nofat = arr_WD(X).Weight_Nofat / Sumcnt
                    End If

                    ' The scan stops once rows run out or bucket 20 is done, leaving X at the last
                    ' bucket filled.
                    If Brake = 1 Or X = 20 Then
                        Exit For
                    End If
                    sYY += 1
                Next
            Catch ex As Exception

            End Try

            ' Each pass finds a nonzero bucket wg and the next nonzero bucket J. Cnt counts the
            ' empty buckets between them.
            J = 0
            For I As Integer = 0 To X
                Dim FwSS As Double = 0
                Dim EwSS As Double = 0
                Dim Cnt As Double = 0
                For wg = J To X
                    If arr_WD(wg).Weight_Nofat <> 0 Then
                        FwSS = arr_WD(wg).Weight_Nofat
                        Exit For
                    End If
                Next
                For J = wg + 1 To X
                    If arr_WD(J).Weight_Nofat <> 0 Then
                        EwSS = arr_WD(J).Weight_Nofat
                        Exit For
                    End If
                    Cnt += 1
                Next
                ' The pass ends when no further pair of measured buckets exists.
                If FwSS = 0 Or EwSS = 0 Then
                    Exit For
                End If
                ' Flag 2 marks a measured endpoint and flag 1 marks an interpolated bucket. The
                ' first measured bucket is left at 0.
                arr_WD(J).ProspentFlg = 2
                If Cnt = 0 Then
                    Continue For
                Else
                    ' Fills the gap linearly: with FwSS 50, EwSS 53 and Cnt 2, Diff is 1, so the
                    ' two empty buckets get 51 and 52.
                    Dim Diff As Double = (EwSS - FwSS) / (Cnt + 1)
                    Dim Itera As Double = 1
                    For K As Integer = wg + 1 To J - 1
                        arr_WD(K).ProspentFlg = 1
                        arr_WD(K).Weight_Nofat = arr_WD(wg).Weight_Nofat + ((Diff) * Itera)
                        Itera += 1
                    Next
                End If
            Next
            ' The difference is computed only for flagged buckets, each against the bucket before
            ' it. Unflagged buckets keep 0.
            For I As Integer = 1 To X
                If arr_WD(I).ProspentFlg <> 0 Then
                    arr_WD(I).difference = arr_WD(I).Weight_Nofat - arr_WD(I - 1).Weight_Nofat
                End If
            Next
            ' Each line holds the flag, the age and the difference with three decimals.
            gsTXEX = Nothing
            For I As Integer = 0 To X
                ReDim Preserve gsTXEX(I)
                gsTXEX(I) = ""
                gsTXEX(I) &= arr_WD(I).ProspentFlg & ","
                gsTXEX(I) &= arr_WD(I).Age & ","
                gsTXEX(I) &= cfn_NullZERO(arr_WD(I).difference).ToString("#0.000")
            Next

            If cfn_TXExec("d_" & frmFM.lblKEYDT.Text, False, ".csv") = -1 Then
                ResultValue_fn_F020_DATA = False
                MessageBox.Show("登録できませんでした。(d_" & frmFM.lblKEYDT.Text & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' When the i_ file has no rows, the d_ file is written with a single empty line.
            gsTXEX = Nothing
            ReDim Preserve gsTXEX(0)
            gsTXEX(0) = ""
            If cfn_TXExec("d_" & frmFM.lblKEYDT.Text, False, ".csv") = -1 Then
                ResultValue_fn_F020_DATA = False
                MessageBox.Show("登録できませんでした。(d_" & frmFM.lblKEYDT.Text & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
    End Sub
End Module
