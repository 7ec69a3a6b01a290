Imports System.Drawing.Printing

''' <summary>
''' Prints the graphs whose boxes are ticked. Each graph is opened in VALRIRO050, captured to a
''' bitmap and queued in pages, then printed one bitmap per sheet; the click handler disposes the
''' bitmaps after printing.
''' </summary>
Public Class VALRIRO090
    ' 印刷するページ（チェックされたグラフ 1 つにつき 1 枚）と次に印刷するページ
    Private pages As New List(Of Bitmap)
    ''' <summary>
    ''' Index into pages of the next sheet to print. BeginPrint sets it to 0 and each PrintPage call
    ''' advances it.
    ''' </summary>
    Private pageIndex As Integer

    ''=========================================================
    ''Form Load処理
    ''=========================================================
    Private Sub VALRIRO090_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''「タイトル」
        Text = "ヘルスメイト"
        ''「画面サイズ」
        Left = (Screen.PrimaryScreen.Bounds.Width - Width) / 2
        ' The 34 is subtracted before halving, so the form sits 17 px above true centre; for
        ' example, a 1080 px screen and a 600 px form give Top = (1080 - 600 - 34) / 2 = 223.
        Top = (Screen.PrimaryScreen.Bounds.Height - Height - 34) / 2
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = True
    End Sub

    ''=========================================================
    ''印刷ボタン：チェックされたグラフを 1 枚ずつ印刷
    ''=========================================================
    Private Sub btnF090091_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF090091.Click
        ' Pairs of graph type and PrintMode, in checkbox order, which is also the page order. 体重
        ' can appear twice, once with mode 1 and once with mode 2.
        Dim charts As New List(Of KeyValuePair(Of String, Integer))
        If chkF090001.Checked Then charts.Add(New KeyValuePair(Of String, Integer)("身長", 1))
        If chkF090002.Checked Then charts.Add(New KeyValuePair(Of String, Integer)("成長率", 1))
        If chkF090003.Checked Then charts.Add(New KeyValuePair(Of String, Integer)("体重", 1))
        If chkF090004.Checked Then charts.Add(New KeyValuePair(Of String, Integer)("BMI", 1))
        If chkF090005.Checked Then charts.Add(New KeyValuePair(Of String, Integer)("体重", 2))
        ' With nothing ticked no bitmap is made and printing never starts, so PrintPage can rely
        ' on pages holding at least one entry.
        If charts.Count = 0 Then
            MessageBox.Show("印刷するグラフを選択してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            For Each c As KeyValuePair(Of String, Integer) In charts
                ' If a capture throws partway, Print is skipped, and the bitmaps already added are
                ' still disposed in Finally.
                pages.Add(fn_F090_ChartImage(c.Key, c.Value))
            Next
            ' 横長の A4（1/100 インチ）。Mono では Landscape が 2 ページ目から効かないため、用紙の寸法で横向きにする
            PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("A4", 1169, 827)
            ' Print raises BeginPrint and then PrintPage for every page before it returns, so the
            ' Finally below runs only after all pages have been drawn.
            PrintDocument1.Print()
        Catch ex As Exception
            MessageBox.Show("印刷できませんでした。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Clearing the shared list makes the next click start with no pages left over.
            For Each b As Bitmap In pages
                b.Dispose()
            Next
            pages.Clear()
        End Try
    End Sub

    ''=========================================================
    ''グラフ画面（VALRIRO050）を印刷用の配置で開き、画像にする
    ''=========================================================
    Private Function fn_F090_ChartImage(ByVal type As String, ByVal printMode As Integer) As Bitmap
        ' Using disposes the form even when building or capturing the graph throws.
        Using frm As New VALRIRO050
            ' グラフボタン（btnF020081～84）と同じ設定
            frm.type = type
            frm.userID = gfrmF020.lblKEYDT.Text
            frm.lblIPNAM.Text = gfrmF020.lblF020000.Text
            frm.lblIPNAM2.Text = gfrmF020.lblF020000.Text
            frm.birthDay_string = gfrmF020.lblF020D02.Text
            ' If assigning the label text throws, userFinal falls back to 0.
            Try
                frm.userFinal = gfrmF020.lblF020071.Text
            Catch ex As Exception
                frm.userFinal = 0
            End Try
            ' Only the 身長 graph gets sample IDs. An empty s10k or s5k splits into an array holding
            ' one empty string, not an empty array.
            If type = "身長" Then
                Dim s10k As String = "", s5k As String = ""
                frm.sampleID = FAComST.cfn_NullZERO(FAHSM1.fn_GET_NearCase(gfrmF020, s10k, s5k))
                frm.sampleID_best10 = s10k.Split(",")
                frm.sampleID_best5 = s5k.Split(",")
            End If
            frm.PrintMode = printMode
            frm.ShowInTaskbar = False
            ' Show raises the form's Load and lays out its controls, so their sizes and positions
            ' are real before the capture.
            frm.Show()
            ' PrintMode 1 のページはタイトル（Panel1）・グラフ・フッタ（Panel2）だけで、画像もその大きさにする。
            ' 除脂肪体重の部分は写さない
            Dim area As Size = frm.ClientSize
            ' For example, Panel1.Right 700, chtF050011.Right 760 and Panel2.Bottom 520 give a 760
            ' × 520 bitmap. Mode 2 keeps the whole client area.
            If printMode = 1 Then
                frm.Panel3.Visible = False
                frm.chtF050012.Visible = False
                area = New Size(Math.Max(frm.Panel1.Right, frm.chtF050011.Right), frm.Panel2.Bottom)
            End If
            ' The caller owns this bitmap; the click handler disposes it after printing.
            Dim bmp As New Bitmap(area.Width, area.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(frm.BackColor)
                sb_F090_DrawControls(frm, g)
            End Using
            frm.Close()
            Return bmp
        End Using
    End Function

    ' 表示中の子コントロールを、親の中の位置にずらしながら奥から順に描く
    Private Sub sb_F090_DrawControls(ByVal parent As Control, ByVal g As Graphics)
        ' Index 0 is the front of the z-order, so walking backwards paints the back-most control
        ' first and lets the ones in front cover it.
        For i As Integer = parent.Controls.Count - 1 To 0 Step -1
            Dim c As Control = parent.Controls(i)
            If Not c.Visible Then Continue For
            ' Saving and restoring keeps each child's offset and clip from reaching its siblings.
            ' Through the recursion, offsets add up: a control at (5,5) inside a panel at (10,20)
            ' is drawn at (15,25).
            Dim state = g.Save()
            g.TranslateTransform(c.Left, c.Top)
            g.IntersectClip(New Rectangle(0, 0, c.Width, c.Height))
            Using pe As New PaintEventArgs(g, New Rectangle(0, 0, c.Width, c.Height))
                ' These protected Control methods make the child paint its background and content
                ' into the bitmap's Graphics instead of onto the screen.
                InvokePaintBackground(c, pe)
                InvokePaint(c, pe)
            End Using
            sb_F090_DrawControls(c, g)
            g.Restore(state)
        Next
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each print job starts again from the first bitmap.
        pageIndex = 0
    End Sub

    ' 1 ページに 1 枚、縦横比を保って余白の内側いっぱいに描く
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim img As Bitmap = pages(pageIndex)
        Dim r As Rectangle = e.MarginBounds
        ' For example, a 969 × 627 margin area and an 800 × 600 image give min(1.211, 1.045) =
        ' 1.045, so the image is drawn 836 × 627 from the margin's top-left corner, not centred.
        Dim scale As Double = Math.Min(r.Width / img.Width, r.Height / img.Height)
        e.Graphics.DrawImage(img, CSng(r.Left), CSng(r.Top), CSng(img.Width * scale), CSng(img.Height * scale))
        pageIndex += 1
        e.HasMorePages = pageIndex < pages.Count
    End Sub

    ''=========================================================
    ''閉じるボタン
    ''=========================================================
    Private Sub btnF090099_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF090099.Click
        Me.Close()
    End Sub
End Class
