''' <summary>
''' Shows growth charts for one user. Setting type checks the value and fills the footer and heading
''' labels. On Load the form creates two chart controllers, one for chtF050011 and one for
''' chtF050012, and calls drawBaseChart. That method picks reference-data files by the sex stored in
''' the key CSV and by type, then draws the reference chart and the user's points. drawSample then
''' overlays a sample, and PrintMode picks the layout. type and PrintMode must be set before Load,
''' because both are read only there; in gbDEBUG runs, arrow keys step through samples or redraw
''' growth charts.
''' </summary>
Public Class VALRIRO050
    ''' <summary>
    ''' Controller for the main chart chtF050011; it is created in Load, so drawBaseChart or
    ''' drawSample called before Load would find it Nothing.
    ''' </summary>
    Dim fcc As FAHSM2.SChartContoller
    ''' <summary>
    ''' Controller for the second chart chtF050012, which is drawn only for the "体重" type.
    ''' </summary>
    Dim fcc2 As FAHSM4.SChartContoller2
    Private _type As String
    ''' <summary>
    ''' 1 and 2 select the print layouts in Load; 0 or any other value gives the screen layout.
    ''' </summary>
    Private _printMode As Integer = 0
    ''' <summary>
    ''' Read once when the form is built; the height footer reuses it, and debug output appends
    ''' sample details to it.
    ''' </summary>
    Dim textLabel2_height As String = cfn_GetSINI("CHART", "FOOTER_TEXT_HEIGHT", "")
    Public sampleIndex As Integer

    ''' <summary>
    ''' Current sample; sampleInc locates it in sampleID_best5 or sampleID_best10 to find the next
    ''' one.
    ''' </summary>
    Public sampleID As String
    Public sampleID_best5 As String()
    Public sampleID_best10 As String()

    Public Property type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            ' Only these four values are accepted; any other value throws before _type is
            ' assigned, so the previous type is kept.
            If value = "身長" Or value = "体重" Or value = "成長率" Or value = "BMI" Then
                _type = value
            Else
                Throw New Exception("該当するグラフタイプはありません")
            End If
            ' Label3 is set only for "体重"; the other types leave Label3 as it already is.
            Select Case value
                Case "身長"
                    Label2.Text = textLabel2_height
                    Label4.Text = "◇標準身長曲線と身長測定値のプロット表示"
                Case "成長率"
                    Label2.Text = cfn_GetSINI("CHART", "FOOTER_TEXT_GROWTH", "")
                    Label4.Text = "◇標準成長速度曲線と年間成長速度の表示"
                Case "体重"
                    Label2.Text = cfn_GetSINI("CHART", "FOOTER_TEXT_WEIGHT", "")
                    Label4.Text = "◇標準体重曲線と体重測定値のプロット表示"
                    Label3.Text = "◇除脂肪体重　増減プロット表示　（前年対比）"
                Case "BMI"
                    Label2.Text = cfn_GetSINI("CHART", "FOOTER_TEXT_BMI", "")
                    Label4.Text = "◇ＢＭＩ推移(ﾊﾟｰｾﾝﾀｲﾙ)曲線へのプロット表示"
            End Select
        End Set
    End Property

    Public Property PrintMode() As Integer
        Get
            Return _printMode
        End Get
        Set(ByVal value As Integer)
            _printMode = value
        End Set
    End Property

    Public Property userID As String
    Public Property userFinal As Double

    Public Property birthDay_string As String

    ''' <summary>
    ''' Arrow keys act only when gbDEBUG is set, and every key is still passed to the base class so
    ''' normal dialog handling runs.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If gbDEBUG Then
            If type = "身長" Then
                Select Case keyData
                    Case Keys.Down
                        ' Down and Up step forward and back through the best5 list; Right and Left
                        ' do the same through best10.
                        sampleInc(1, "best5")
                    Case Keys.Right
                        sampleInc(1, "best10")
                    Case Keys.Up
                        sampleDec(1, "best5")
                    Case Keys.Left
                        sampleDec(1, "best10")
                    Case Else
                End Select
            End If
            If type = "成長率" Then
                If keyData = Keys.Down Or keyData = Keys.Right Or keyData = Keys.Up Or keyData = Keys.Left Then
                    ' Flips the per-year flag and redraws the whole chart; drawBaseChart clears
                    ' the series first, so the old curves do not stack.
                    fcc.drawsGrowthChart_perYear = Not fcc.drawsGrowthChart_perYear
                    drawBaseChart()
                End If
            End If
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Private Sub drawSample()
        drawSample(sampleID)

    End Sub

    Private Sub drawSample(ByVal id As String)
        ' Only the "身長" type has samples; the other types return without drawing anything.
        If type <> "身長" Then Exit Sub
        fcc.drawSampleFromID(gsDATAFOLDER & "h_ex_height.csv", gsDATAFOLDER & "i_ex_height.csv", id)
        If gbDEBUG Then Label2.Text = textLabel2_height & "（" & fcc.SampleID & "-" & fcc.SampleTG & "）"

    End Sub

    ''' <summary>
    ''' arg is the step: positive moves forward and negative moves back, wrapping at both ends. With
    ''' 5 ids and the current id at index 4, arg 1 gives (4+1+5) Mod 5 = 0. At index 0, arg -1 gives
    ''' (0-1+5) Mod 5 = 4. Adding Count keeps the dividend non-negative as long as the step is no
    ''' larger than the list.
    ''' </summary>
    Private Sub sampleInc(ByVal arg As Integer, ByVal group As String)
        If type <> "身長" Then Exit Sub
        Dim ids As List(Of String)
        If group = "best5" Then
            ids = sampleID_best5.ToList()
        Else
            ids = sampleID_best10.ToList()
        End If
        Dim ix As Integer = ids.FindIndex(Function(s) s = sampleID)
        If ix > -1 Then
            sampleID = ids(((ix + arg + ids.Count) Mod ids.Count))
            fcc.drawSampleFromID(gsDATAFOLDER & "h_ex_height.csv", gsDATAFOLDER & "i_ex_height.csv", sampleID)
            Label2.Text = textLabel2_height & "（" & fcc.SampleID & "-" & fcc.SampleTG & "）"
        ElseIf ids.Count > 0 Then
            If arg > 0 Then
                sampleID = ids.First()
            Else
                sampleID = ids.Last()
            End If
            fcc.drawSampleFromID(gsDATAFOLDER & "h_ex_height.csv", gsDATAFOLDER & "i_ex_height.csv", sampleID)
            Label2.Text = textLabel2_height & "（" & fcc.SampleID & "-" & fcc.SampleTG & "）"
        Else
        End If
    End Sub

    ''' <summary>
    ''' Negates the step, so all stepping and wrapping logic stays in sampleInc.
    ''' </summary>
    Private Sub sampleDec(ByVal arg As Integer, ByVal group As String)

        sampleInc(-1 * arg, group)

    End Sub

    Public Sub drawBaseChart()
        ' Clearing first lets drawBaseChart be called again for a redraw without duplicating
        ' series.
        fcc.chart.Series.Clear()
        ' The file name comes from lblKEYDT on gfrmF020. The fourth field of the first row of
        ' arrCsvData is then read as the sex.
        sb_arrCsvData(gsDATAFOLDER & "h_" & gfrmF020.lblKEYDT.Text & ".csv")

        Dim data_sex As String = arrCsvData(0)(3)
        ' Only "男" gets the Try fallback between files; any other value, including blank, takes
        ' the Else branch, which uses the plain m_ files directly.
        If data_sex = "男" Then
            Select Case type
                Case "身長"

                    fcc.setType("身長")
                    ' If loading m_mheight.csv throws, m_height.csv is loaded instead; an
                    ' exception from that second load propagates out of drawBaseChart.
                    Try
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_mheight.csv")
                    Catch ex As Exception
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_height.csv")
                    End Try
                    ' userFinal reaches the controller only for height charts.
                    fcc.userFinal = userFinal

                Case "体重"
                    fcc.setType("体重")
                    fcc2.setType("体重")
                    ' In this branch the user's d_ file is drawn on the second chart before the
                    ' reference data is loaded; in the Else branch it is drawn after.
                    fcc2.drawUserChart(gsDATAFOLDER & "d_" & userID & ".csv")
                    Try
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_mweight.csv")
                    Catch ex As Exception
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_weight.csv")
                    End Try

                Case "成長率"

                    fcc.setType("成長率")
                    Try
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_mspeed.csv")
                    Catch ex As Exception
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_speed.csv")
                    End Try
                    ' Growth-rate charts start at age 1.0 and also receive the birth date string.
                    fcc.Age_start = 1.0
                    fcc.birthday = birthDay_string

                Case "BMI"

                    fcc.setType("BMI")
                    Try
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_mBMI.csv")
                    Catch ex As Exception
                        fcc.setBasicDataFromFile(gsDATAFOLDER & "m_BMI.csv")
                    End Try

            End Select

        Else
            Select Case type

                Case "身長"
                    fcc.setType("身長")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "m_height.csv")
                    fcc.userFinal = userFinal
                Case "身長M"
                    fcc.setType("身長")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "height.dat")
                    fcc.Age_step = 1 / 12

                Case "体重"
                    fcc.setType("体重")
                    fcc2.setType("体重")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "m_weight.csv")
                    fcc2.drawUserChart(gsDATAFOLDER & "d_" & userID & ".csv")

                Case "成長率"
                    fcc.setType("成長率")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "m_speed.csv")
                    fcc.Age_start = 1.0
                    fcc.birthday = birthDay_string

                Case "BMI"
                    fcc.setType("BMI")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "m_BMI.csv")
                Case "成長率M"
                    fcc.setType("成長率")
                    fcc.setBasicDataFromFile(gsDATAFOLDER & "growth.dat")
                    fcc.Age_start = 1.0
                    fcc.Age_step = 1 / 4
            End Select



        End If


        ' The reference curves are drawn first, then the user's points from i_<userID>.csv on top.
        fcc.drawBasicChart()

        fcc.drawUserChart(gsDATAFOLDER & "i_" & userID & ".csv")
    End Sub
    Private Sub VALRIRO050_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        Me.Text = "ヘルスメイト"
        ' Centres the form on the primary screen; subtracting 34 from the height before halving
        ' places it 17 pixels above centre.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = True

        fcc = New FAHSM2.SChartContoller(chtF050011)
        fcc2 = New FAHSM4.SChartContoller2(chtF050012)

        sampleIndex = -1

        'グラフの描画準備
        drawBaseChart()
        drawSample()    'サンプルの描画

        ' The chart is set to 1360x731 and then scaled down. For height, 0.85 gives about
        ' 1156x621; for other types, 0.785 gives about 1068x574.
        If _printMode = 1 Then
            Size = New Size(1376, 1014)
            AutoScroll = False
            chtF050011.Size = New Size(1360, 731)
            btnF020099.Visible = False
            Select Case type
                Case "身長"
                    chtF050011.Size = New Size(chtF050011.Width * 0.85, chtF050011.Height * 0.85)
                Case Else
                    chtF050011.Size = New Size(chtF050011.Width * 0.785, chtF050011.Height * 0.785)
            End Select
            Panel1.Width = 1124

            Label2.Width = chtF050011.Width
            ' AutoSize is turned on after the width is copied from the chart, so the label then
            ' sizes itself to its text.
            Label2.AutoSize = True
            Label2.Location = New Point(160, Label2.Location.Y)

        ElseIf _printMode = 2 Then

            ' Mode 2 shows only the second chart, scaled by 0.785 and moved to the main chart's
            ' position, with Panel3 taking Panel1's place.
            Size = New Size(1376, 1014)
            AutoScroll = False
            chtF050012.Size = New Size(1360, 731)
            chtF050012.ChartAreas(0).BackImage = gsDATAFOLDER & "graph_back01.png"
            chtF050011.Visible = False
            btnF020099.Visible = False
            Panel1.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            chtF050012.Size = New Size(chtF050012.Width * 0.785, chtF050012.Height * 0.785)
            chtF050012.Location = New Point(chtF050011.Location.X, chtF050011.Location.Y)
            Panel3.Location = New Point(Panel1.Location.X, Panel1.Location.Y)
            Panel3.Width = 1124
        Else
            ' Screen layout: "体重" shows the second chart below the main one at y 752 and enables
            ' scrolling; the other types hide the second chart and Panel3.
            Select Case type
                Case "体重"
                    chtF050012.Visible = True
                    AutoScroll = True

                    chtF050012.ChartAreas(0).BackImage = gsDATAFOLDER & "graph_back00.png"
                    Label2.Size = New Size(1342, 38)
                    Panel2.Size = New Size(1342, 38)
                    Panel3.Size = New Size(1342, 34)
                    chtF050012.Size = New Size(1338, 617)
                    chtF050012.Location = New Point(4, 752)
                Case Else
                    chtF050012.Visible = False
                    AutoScroll = False
                    Panel3.Visible = False
            End Select
            Size = New Size(1376, 729)
            chtF050011.Size = New Size(1360, 617)
            lblIPNAM2.Visible = False

            Label5.Visible = False


        End If

    End Sub

    Private Sub btnF020099_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF020099.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the current scroll offset, so moving focus to a control leaves the scroll position
    ''' unchanged; this matters in the scrolling "体重" layout.
    ''' </summary>
    Protected Overrides Function ScrollToControl(ByVal activeControl As System.Windows.Forms.Control) As System.Drawing.Point
        '上書きすることで効果が出ないようにすることが出来る
        Return Me.AutoScrollPosition

    End Function
End Class
