Imports System.Drawing.Printing

''' <summary>グラフ印刷 (btnF020100 → VALRIRO090), printed through a controller that keeps the pages in memory.</summary>
Public Class PrintTests

    ' A printer that is not there: starting the print fails.
    Private Class NoPrinter
        Inherits StandardPrintController
        Public Overrides Sub OnStartPrint(document As PrintDocument, e As PrintEventArgs)
            Throw New InvalidOperationException("no printer")
        End Sub
    End Class

    ' The page's pixels that match a test (every second row and column), on a bitmap copy of the page image.
    Private Shared Function Matches(page As Image, test As Func(Of Color, Boolean)) As List(Of Point)
        Using bmp As New Bitmap(page.Width, page.Height)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.DrawImage(page, 0, 0, page.Width, page.Height)
            End Using
            Dim n As New List(Of Point)
            For y = 0 To bmp.Height - 1 Step 2
                For x = 0 To bmp.Width - 1 Step 2
                    If test(bmp.GetPixel(x, y)) Then n.Add(New Point(x, y))
                Next
            Next
            Return n
        End Using
    End Function

    <Fact>
    Public Sub Ticked_charts_print_one_page_each_with_the_childs_data()
        Using app As New AppFixture
            Dim m = ChartTests.MainWithChild(app, "女", ChartTests.Rows)
            Dim preview As New PreviewPrintController
            app.Dialogs.Enqueue(Sub(f)
                                    Dim p = DirectCast(f, VALRIRO090)
                                    p.PrintDocument1.PrintController = preview
                                    p.chkF090001.Checked = True
                                    p.chkF090005.Checked = True
                                    p.btnF090091.PerformClick()
                                    p.btnF090099.PerformClick()
                                End Sub)
            m.btnF020100.PerformClick()
            Assert.True(gfrmF090.IsDisposed)
            Dim pages = preview.GetPreviewPageInfo()
            Assert.Equal(2, pages.Length)
            Assert.True(pages(0).Image.Width > pages(0).Image.Height)
            ' Page 1 holds the child's heights (red), page 2 the measured lean-body-mass columns (steel blue).
            Assert.True(Matches(pages(0).Image, Function(c) c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60).Count > 20)
            Assert.True(Matches(pages(1).Image, Function(c) c.ToArgb() = Color.SteelBlue.ToArgb()).Count > 100)
            ' Page 1 (PrintMode 1) has one title bar (0,175,240) at its top, and no lean-body-mass bar below the chart.
            Dim bars = Matches(pages(0).Image, Function(c) c.R < 20 AndAlso Math.Abs(c.G - 175) < 20 AndAlso c.B > 220)
            Assert.True(bars.Count > 100)
            Assert.True(bars.Max(Function(p) p.Y) - bars.Min(Function(p) p.Y) < pages(0).Image.Height \ 10)
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Nothing_ticked_gives_the_message_and_a_failed_print_gives_a_message()
        Using app As New AppFixture
            Dim m = ChartTests.MainWithChild(app, "女", ChartTests.Rows)
            Using p As New VALRIRO090
                p.Show()
                p.btnF090091.PerformClick()
                p.PrintDocument1.PrintController = New NoPrinter
                p.chkF090004.Checked = True
                p.btnF090091.PerformClick()
            End Using
            Assert.Equal(2, app.Messages.Count)
            Assert.Equal("印刷するグラフを選択してください", app.Messages(0))
            Assert.StartsWith("印刷できませんでした", app.Messages(1))
            m.Close()
        End Using
    End Sub
End Class
