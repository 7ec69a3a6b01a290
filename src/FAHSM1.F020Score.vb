' Derives scores for a VALRIRO020 form and shows them on its labels, its grid and three alert
' images. The scores are a yearly rate of change between two dated values, standard-deviation
' scores and deviation values of a height and a weight against reference values from
' fn_GET_HeightInf or fn_GET_WeightInf, and a combined value from fn_YosoSin. Dated rows come from
' the shared arrCsvData list, which fn_F020_NenSeiC reloads, or from grdF020020. The second date
' in each score is always read from lblF020D02. sb_F020_grdF020020Calc fills the computed grid
' columns, which sb_F020_LineDisp later copies into the edit controls.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Imports System.Drawing.Drawing2D

Imports System.IO
Imports Microsoft.VisualBasic.FileIO


Partial Module FAHSM1

    ''' <summary>
    ''' Fills six score labels from lblF020D12/D14 and from the last one or two rows of arrCsvData
    ''' as already loaded. Then it shows or hides three alert images. With fewer than two rows the
    ''' rate label stays empty, and with no rows the four score labels stay empty too.
    ''' </summary>
    Public Sub sb_F020_ScoreDisp(ByVal frmFM As VALRIRO020)

        With frmFM

            ' The label must hold a zero-padded date: "2010年04月01日" becomes 20100401, which
            ' formats as "2010/04/01". An unpadded "2010年4月1日" gives 201041, which formats as
            ' "0020/10/41".
            Dim sKD As String = cfn_NullZERO(Replace(Replace(Replace(Replace(.lblF020D02.Text, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00")

            .lblF020071.Text = ""
            .lblF020072.Text = ""
            .lblF020073.Text = ""
            .lblF020074.Text = ""
            .lblF020075.Text = ""
            .lblF020076.Text = ""

            ' An empty sMAXMIN adds no offset.
            .lblF020071.Text = fn_YosoSin(.lblF020D03.Text, cfn_NullZERO(.lblF020D12.Text), cfn_NullZERO(.lblF020D14.Text), "").ToString("##.#")

            ' The rate compares the newest row with the row before it: column 2 values over column
            ' 0 dates, rounded and formatted to two decimals.
            If arrCsvData.Count >= 2 Then
                .lblF020072.Text = cfn_NullZERO(fn_F020_NenSei(cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(2)),
                                                        cfn_NullZERO(arrCsvData(arrCsvData.Count - 2)(2)),
                                                        arrCsvData(arrCsvData.Count - 1)(0),
                                                        arrCsvData(arrCsvData.Count - 2)(0), 2)).ToString(fn_F020_EDT(2))
            End If

            ' Column 2 of the newest row goes to the height-based functions and column 3 to the
            ' weight-based ones. SDS values are shown with two decimals and deviation values with
            ' one.
            If arrCsvData.Count >= 1 Then
                .lblF020073.Text = cfn_NullZERO(fn_F020_SinSDS(cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(2)), arrCsvData(arrCsvData.Count - 1)(0), sKD, 2)).ToString(fn_F020_EDT(2))
                .lblF020074.Text = cfn_NullZERO(fn_F020_SinHen(cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(2)), arrCsvData(arrCsvData.Count - 1)(0), sKD, 2)).ToString(fn_F020_EDT(1))
                .lblF020075.Text = cfn_NullZERO(fn_F020_TaiSDS(cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(3)), arrCsvData(arrCsvData.Count - 1)(0), sKD, 2)).ToString(fn_F020_EDT(2))
                .lblF020076.Text = cfn_NullZERO(fn_F020_TaiHen(cfn_NullZERO(arrCsvData(arrCsvData.Count - 1)(3)), arrCsvData(arrCsvData.Count - 1)(0), sKD, 2)).ToString(fn_F020_EDT(1))
            End If

            ' A missing image file raises FileNotFoundException, an IOException, or from New Bitmap
            ' an ArgumentException. It is ignored here, so the remaining alerts still run.
            Try
                If fn_Check_SeiSpa(frmFM) Then
                    .PictureBox1.Visible = True
                    ' The old image is disposed before a new one is loaded, so repeated refreshes
                    ' do not keep earlier bitmaps and their files open.
                    If .PictureBox1.Image IsNot Nothing Then .PictureBox1.Image.Dispose() : .PictureBox1.Image = Nothing
                    .PictureBox1.Image = System.Drawing.Bitmap.FromFile(System.Environment.CurrentDirectory & "/sc01.png")
                Else
                    .PictureBox1.Visible = False
                End If

            Catch ex As System.IO.IOException

            End Try

            Try
                If fn_Check_TaiCurv(frmFM) Then
                    .PictureBox2.Visible = True
                    If .PictureBox2.Image IsNot Nothing Then .PictureBox2.Image.Dispose() : .PictureBox2.Image = Nothing
                    .PictureBox2.Image = System.Drawing.Bitmap.FromFile(System.Environment.CurrentDirectory & "/sc02.png")
                Else
                    .PictureBox2.Visible = False
                End If

            Catch ex As System.IO.IOException

            End Try

            Try
                If fn_Check_BodyFatParcentage(frmFM) Then
                    .PictureBox3.Visible = True
                    ' The alert text is drawn onto the loaded image at x 34, with lines at y 14,
                    ' 33 and 53. The bitmap is not disposed because the picture box keeps it; the
                    ' one it replaces is.
                    Dim bMp As Bitmap = New Bitmap(System.Environment.CurrentDirectory & "/sc03.png")
                    Dim g As Graphics = Graphics.FromImage(bMp)
                    ' Missing INI keys give empty strings, so the image is still shown with blank
                    ' lines.
                    Dim s1 As String = cfn_GetSINI("BODYFATPARCENTAGE", "ALARTMSG1", "")
                    Dim s2 As String = cfn_GetSINI("BODYFATPARCENTAGE", "ALARTMSG2", "")
                    Dim s3 As String = cfn_GetSINI("BODYFATPARCENTAGE", "ALARTMSG3", "")
                    Dim myFont1 As Font = New Font("MS UI Gothic", 11.0F, FontStyle.Bold) 'フォントとサイズを指定する
                    g.DrawString(s1, myFont1, Brushes.Orange, 34.0F, 14.0F)
                    Dim myFont2 As Font = New Font("MS UI Gothic", 11.0F) 'フォントとサイズを指定する
                    g.DrawString(s2, myFont2, Brushes.Black, 34.0F, 33.0F)
                    g.DrawString(s3, myFont2, Brushes.Black, 34.0F, 53.0F)

                    myFont1.Dispose()
                    myFont2.Dispose()
                    g.Dispose()

                    ' The old image is replaced only after the new bitmap has been drawn. If
                    ' loading sc03.png throws, the previous image stays while the box is already
                    ' visible.
                    If .PictureBox3.Image IsNot Nothing Then .PictureBox3.Image.Dispose()
                    .PictureBox3.Image = bMp

                Else
                    .PictureBox3.Visible = False
                End If

            Catch ex As System.IO.IOException
            Catch ex As ArgumentException
            End Try

        End With
    End Sub

    ''' <summary>
    ''' Copies grid row iRow back into the edit controls and enables btnF020092; -1 means no row and
    ''' changes nothing. Cells 1 to 5 are trimmed because grdF020020Calc appends two spaces to cells
    ''' 4 and 5. Cells 6 to 9 are copied untrimmed.
    ''' </summary>
    Public Sub sb_F020_LineDisp(ByVal frmFM As VALRIRO020, ByVal iRow As Integer)

        With frmFM
            If iRow > -1 Then
                .mtxF020001.Text = .grdF020020.Rows(iRow).Cells(0).Value
                .txtF020002.Text = Trim(.grdF020020.Rows(iRow).Cells(1).Value)
                .txtF020003.Text = Trim(.grdF020020.Rows(iRow).Cells(2).Value)
                .txtF020009.Text = Trim(.grdF020020.Rows(iRow).Cells(3).Value)
                .lblF020004.Text = Trim(.grdF020020.Rows(iRow).Cells(4).Value)
                .lblF020005.Text = Trim(.grdF020020.Rows(iRow).Cells(5).Value)
                .lblF020005_D.Text = .grdF020020.Rows(iRow).Cells(6).Value
                .lblF020006_D.Text = .grdF020020.Rows(iRow).Cells(7).Value
                .lblF020007_D.Text = .grdF020020.Rows(iRow).Cells(8).Value
                .lblF020008_D.Text = .grdF020020.Rows(iRow).Cells(9).Value
                .btnF020092.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns 0 unless both values are non-zero. For example, 170 and 158, not "女": (170+158+13)/2
    ''' = 170.5. For "女" with "MIN": (170+158-13)/2 - 8 = 149.5.
    ''' </summary>
    Public Function fn_YosoSin(ByVal sWM As String,
                               ByVal dFAH As Double,
                               ByVal dMAH As Double,
                               ByVal sMAXMIN As String) As Double

        fn_YosoSin = 0

        If cfn_NullZERO(dFAH) <> 0 And cfn_NullZERO(dMAH) <> 0 Then
            Dim iCAL1 As Integer
            Dim iIND As Integer

            If sWM <> "女" Then
                iCAL1 = 13
                iIND = 9
            Else
                iCAL1 = -13
                iIND = 8
            End If

            ' "MIN" subtracts the offset, and any value other than "" or "MIN" adds it.
            If sMAXMIN = "" Then
                iIND = 0
            ElseIf sMAXMIN = "MIN" Then
                iIND = iIND * -1
            End If
            fn_YosoSin = cfn_NRound(((cfn_NullZERO(dFAH) + cfn_NullZERO(dMAH) + iCAL1) / 2), 2, 0) + iIND
        End If

    End Function

    ''' <summary>
    ''' Finds the last CSV row dated before sKD and writes the rate since it, or a formatted zero if
    ''' there is none. The four _D labels are computed and kept at three decimals, and lblF020005 is
    ''' only re-formatted from lblF020005_D to iEDT digits.
    ''' </summary>
    Public Sub sb_F020_NenSei(ByVal frmFM As VALRIRO020, ByVal dKH As Double, ByVal dKW As Double, ByVal sKD As String, ByVal iEDT As Integer)

        With frmFM

            Dim iLN As Integer = -1

            Dim sZD As String = cfn_NullZERO(Replace(Replace(Replace(Replace(.lblF020D02.Text, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00")

            ' This call reloads arrCsvData, so the index iLN refers to the list as that call
            ' leaves it.
            iLN = fn_F020_NenSeiC(frmFM, sKD)
            If iLN > -1 Then
                .lblF020004.Text = cfn_NullZERO(fn_F020_NenSei(cfn_NullZERO(dKH), cfn_NullZERO(arrCsvData(iLN)(2)), fn_DateEdit(sKD), fn_DateEdit(arrCsvData(iLN)(0)), iEDT)).ToString(fn_F020_EDT(iEDT))
            Else
                .lblF020004.Text = cfn_NullZERO("0").ToString(fn_F020_EDT(iEDT))
            End If

            .lblF020005_D.Text = cfn_NullZERO(fn_F020_SinHen(cfn_NullZERO(dKH), fn_DateEdit(sKD), sZD, 3)).ToString(fn_F020_EDT(3))
            .lblF020005.Text = cfn_NullZERO(.lblF020005_D.Text).ToString(fn_F020_EDT(iEDT))
            .lblF020006_D.Text = cfn_NullZERO(fn_F020_SinSDS(cfn_NullZERO(dKH), fn_DateEdit(sKD), sZD, 3)).ToString(fn_F020_EDT(3))
            .lblF020007_D.Text = cfn_NullZERO(fn_F020_TaiHen(cfn_NullZERO(dKW), fn_DateEdit(sKD), sZD, 3)).ToString(fn_F020_EDT(3))
            .lblF020008_D.Text = cfn_NullZERO(fn_F020_TaiSDS(cfn_NullZERO(dKW), fn_DateEdit(sKD), sZD, 3)).ToString(fn_F020_EDT(3))

        End With

    End Sub

    ''' <summary>
    ''' Scans from the last row back and stops at the first row whose column 0 is less than
    ''' fn_DateEdit(sKD). With rows in ascending date order this is the latest earlier row. An empty
    ''' list or no earlier row returns -1.
    ''' </summary>
    Public Function fn_F020_NenSeiC(ByVal frmFM As VALRIRO020,
                                    ByVal sKD As String) As Integer

        Call sb_arrCsvData(gsDATAFOLDER & "i_" & frmFM.lblKEYDT.Text & ".csv")

        fn_F020_NenSeiC = -1
        Dim cMax As Integer = arrCsvData.Count - 1
        For nm As Integer = cMax To 0 Step -1
            If fn_DateEdit(sKD) > arrCsvData(nm)(0) Then
                fn_F020_NenSeiC = nm
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Scales the change per day to a year. For example, a rise of 6.0 over 730.5 days gives 6 /
    ''' 730.5 × 365.25 = 3.0. DateDiff counts whole days from zd to kd, so kd must be the later date
    ''' for a positive rate.
    ''' </summary>
    Public Function fn_F020_NenSei(ByVal dKH As Double,
                                    ByVal dZH As Double,
                                     ByVal sKD As String,
                                     ByVal sZD As String,
                                     ByVal iEDT As Integer) As Double

        Dim kd As Date = sKD 'y-m-d
        Dim zd As Date = sZD 'y-m-d

        fn_F020_NenSei = cfn_NRound(((dKH - dZH) / DateDiff(DateInterval.Day, zd, kd)) * 365.25, iEDT, 0)

    End Function

    ''' <summary>
    ''' Gives (dKH - dZH) / dSDL, passed through cfn_NRound with iEDT, using the dZH and dSDL left
    ''' by fn_GET_HeightInf for sBD and sKD. For example, 130 against 125 with 5 gives 1.00.
    ''' </summary>
    Public Function fn_F020_SinSDS(ByVal dKH As Double,
                                     ByVal sKD As String,
                                     ByVal sBD As String,
                                     ByVal iEDT As Integer) As Double

        Dim kd As Date = sKD 'y-m-d
        Dim iNNN As Integer
        Dim dZH As Double
        Dim dSDL As Double

        Call fn_GET_HeightInf(sBD, sKD, iNNN, dZH, dSDL)

        fn_F020_SinSDS = cfn_NRound(((dKH - dZH) / dSDL), iEDT, 0)

    End Function

    ''' <summary>
    ''' Scales the same standard score by 10 around 50. For example, 130 against 125 with 5 gives 10
    ''' × 1 + 50 = 60.
    ''' </summary>
    Public Function fn_F020_SinHen(ByVal dKH As Double,
                                     ByVal sKD As String,
                                     ByVal sBD As String,
                                     ByVal iEDT As Integer) As Double

        Dim kd As Date = sKD 'y-m-d
        Dim iNNN As Integer
        Dim dZH As Double
        Dim dSDL As Double

        Call fn_GET_HeightInf(sBD, sKD, iNNN, dZH, dSDL)

        fn_F020_SinHen = cfn_NRound(((10 * (dKH - dZH) / dSDL) + 50), iEDT, 0)

    End Function

    ''' <summary>
    ''' Same as fn_F020_SinSDS, but the reference values come from fn_GET_WeightInf.
    ''' </summary>
    Public Function fn_F020_TaiSDS(ByVal dKW As Double,
                                     ByVal sKD As String,
                                     ByVal sBD As String,
                                     ByVal iEDT As Integer) As Double

        Dim kd As Date = sKD 'y-m-d
        Dim iNNN As Integer
        Dim dZH As Double
        Dim dSDL As Double

        Call fn_GET_WeightInf(sBD, sKD, iNNN, dZH, dSDL)

        fn_F020_TaiSDS = cfn_NRound(((dKW - dZH) / dSDL), iEDT, 0)

    End Function

    ''' <summary>
    ''' dKW is a weight, taken against the weight reference values.
    ''' </summary>
    Public Function fn_F020_TaiHen(ByVal dKW As Double,
                                     ByVal sKD As String,
                                     ByVal sBD As String,
                                     ByVal iEDT As Integer) As Double

        Dim kd As Date = sKD 'y-m-d
        Dim iNNN As Integer
        Dim dZH As Double
        Dim dSDL As Double

        Call fn_GET_WeightInf(sBD, sKD, iNNN, dZH, dSDL)

        fn_F020_TaiHen = cfn_NRound(((10 * (dKW - dZH) / dSDL) + 50), iEDT, 0)

    End Function

    ''' <summary>
    ''' Builds a numeric format with iEDT fixed decimals: 2 gives "#0.00", so 1.234 shows as "1.23".
    ''' Zero or a negative count gives "##", with no decimals and no forced digit.
    ''' </summary>
    Public Function fn_F020_EDT(ByVal iEDT As Integer) As String
        fn_F020_EDT = ""

        For nm As Integer = 0 To iEDT - 1
            fn_F020_EDT = fn_F020_EDT & "0"
        Next nm

        If fn_F020_EDT = "" Then
            fn_F020_EDT = "##"
        Else
            fn_F020_EDT = "#0." & fn_F020_EDT
        End If

    End Function

    ''' <summary>
    ''' Recomputes cells 4 and 5 of each row against lblF020D02, and cells 6 to 9 only when iEDT is
    ''' 3. An empty grid is left unchanged.
    ''' </summary>
    Public Sub sb_F020_grdF020020Calc(ByVal frmFM As VALRIRO020, ByVal iEDT As Integer)

        With frmFM

            If .grdF020020.Rows.Count > 0 Then

                Dim sZD As String = cfn_NullZERO(Replace(Replace(Replace(Replace(.lblF020D02.Text, "年", ""), "月", ""), "日", ""), "/", "")).ToString("0000/00/00")

                For nm As Integer = 0 To .grdF020020.RowCount - 1
                    ' The first row has no earlier row, so its rate is a formatted zero. Each
                    ' later row is measured against the row above it, which needs the rows in
                    ' ascending date order.
                    If nm = 0 Then
                        .grdF020020.Rows.Item(nm).Cells(4).Value = cfn_NullZERO("0").ToString(fn_F020_EDT(iEDT)) & "  "
                    Else
                        .grdF020020.Rows.Item(nm).Cells(4).Value = cfn_NullZERO(fn_F020_NenSei(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(1).Value),
                                                                                              cfn_NullZERO(.grdF020020.Rows.Item(nm - 1).Cells(1).Value),
                                                                                              (.grdF020020.Rows.Item(nm).Cells(0).Value),
                                                                                              (.grdF020020.Rows.Item(nm - 1).Cells(0).Value),
                                                                                              iEDT)).ToString(fn_F020_EDT(iEDT)) & "  "
                    End If

                    ' Cell 0 is passed here as it stands, while cells 6 to 9 pass it through
                    ' fn_DateEdit first. The two trailing spaces appended here are the ones
                    ' sb_F020_LineDisp trims.
                    .grdF020020.Rows.Item(nm).Cells(5).Value = cfn_NullZERO(fn_F020_SinHen(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(1).Value),
                                                                                              (.grdF020020.Rows.Item(nm).Cells(0).Value),
                                                                                              sZD,
                                                                                              iEDT)).ToString(fn_F020_EDT(iEDT)) & "  "

                    ' Cells 6 to 9 are computed and formatted with three decimals here, because
                    ' iEDT is 3 on this path.
                    If iEDT = 3 Then
                        .grdF020020.Rows.Item(nm).Cells(6).Value = cfn_NullZERO(fn_F020_SinHen(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(1).Value), fn_DateEdit(.grdF020020.Rows.Item(nm).Cells(0).Value), sZD, iEDT)).ToString(fn_F020_EDT(iEDT))
                        .grdF020020.Rows.Item(nm).Cells(7).Value = cfn_NullZERO(fn_F020_SinSDS(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(1).Value), fn_DateEdit(.grdF020020.Rows.Item(nm).Cells(0).Value), sZD, 3)).ToString(fn_F020_EDT(3))

                        .grdF020020.Rows.Item(nm).Cells(8).Value = cfn_NullZERO(fn_F020_TaiHen(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(2).Value), fn_DateEdit(.grdF020020.Rows.Item(nm).Cells(0).Value), sZD, 3)).ToString(fn_F020_EDT(iEDT))
                        .grdF020020.Rows.Item(nm).Cells(9).Value = cfn_NullZERO(fn_F020_TaiSDS(cfn_NullZERO(.grdF020020.Rows.Item(nm).Cells(2).Value), fn_DateEdit(.grdF020020.Rows.Item(nm).Cells(0).Value), sZD, 3)).ToString(fn_F020_EDT(iEDT))

                    End If
                Next nm
            End If

        End With
    End Sub


End Module
