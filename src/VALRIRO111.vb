''' <summary>
''' Export progress dialog. The caller sets FileName before showing it. Load writes the chosen child
''' (gfrmF020.lblKEYDT: h_&lt;key&gt;.csv and i_&lt;key&gt;.csv) into a new workbook in the ver3.0 layout
''' that the import reads, saves it to FileName with gfrmF020.ExPass (none when empty), says how it
''' went and closes itself.
''' </summary>
Public Class VALRIRO111

    Public Property FileName As String

    Private Sub VALRIRO111_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "ヘルスメイト"

        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 34) / 2

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        Me.Label1.Update()
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Maximum = 10

        Dim Exapp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim sKEY As String = gfrmF020.lblKEYDT.Text
            Dim Exbook = Exapp.Workbooks.Add()
            Dim cells = CType(Exbook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet).Cells

            '-----------------------------------------------------------------------
            ' 基本情報（h_<key>.csv）: the cells fn_imp_BaseRecodCheck reads for ver3.0
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 1
            FAHSM1.sb_arrCsvData(FAComST.gsDATAFOLDER & "h_" & sKEY & ".csv")
            Dim h As String() = FAHSM1.arrCsvData(0)
            cells(1, 1).Value = "ver3.0"
            ' The registration date and time is the key, yyyyMMddHHmmss.
            cells(2, 7).Value = CDate(FAComST.cfn_NullZERO(sKEY).ToString("0000/00/00 00:00:00"))
            cells(5, 2).Value = h(1)                    '氏名
            cells(5, 3).Value = CDate(h(2))             '生年月日
            cells(5, 4).Value = h(3)                    '性別
            If h(4) <> "" Then cells(5, 5).Value = h(4) '初経年月
            ' Parents: birth date in column K, height in L (rows 5 and 6). A 0 height was not entered.
            For i As Integer = 0 To 1
                If h(5 + i * 2) <> "" Then cells(5 + i, 11).Value = CDate(h(5 + i * 2))
                If FAComST.cfn_NullZERO(h(6 + i * 2)) <> 0 Then cells(5 + i, 12).Value = CDbl(h(6 + i * 2))
            Next
            ' Siblings in rows 9 to 12: birth date K, height L, weight M, sex N. Fields 12 to 27 hold
            ' them as birth, sex, height, weight; sex counts only with a height or a weight.
            For i As Integer = 0 To 3
                Dim f As Integer = 12 + i * 4
                If h(f) <> "" Then cells(9 + i, 11).Value = CDate(h(f))
                If FAComST.cfn_NullZERO(h(f + 2)) <> 0 Or FAComST.cfn_NullZERO(h(f + 3)) <> 0 Then
                    cells(9 + i, 12).Value = CDbl(h(f + 2))
                    cells(9 + i, 13).Value = CDbl(h(f + 3))
                    cells(9 + i, 14).Value = h(f + 1)
                End If
            Next

            '-----------------------------------------------------------------------
            ' 測定データ（i_<key>.csv）: from row 9, date B, height C, weight D, body fat E
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 5
            FAHSM1.sb_arrCsvData(FAComST.gsDATAFOLDER & "i_" & sKEY & ".csv")
            For i As Integer = 0 To FAHSM1.arrCsvData.Count - 1
                Dim r As String() = FAHSM1.arrCsvData(i)
                cells(9 + i, 2).Value = CDate(r(0))
                cells(9 + i, 3).Value = CDbl(r(2))
                cells(9 + i, 4).Value = CDbl(r(3))
                ' An 11-field row has no body fat (V1.2 SPEC_UP); an empty one was not measured.
                If UBound(r) > 10 AndAlso r(11) <> "" Then cells(9 + i, 5).Value = CDbl(r(11))
            Next

            '-----------------------------------------------------------------------
            ' 保存
            '-----------------------------------------------------------------------
            Me.ProgressBar1.Value = 9
            Exbook.SaveAs(FileName, Password:=gfrmF020.ExPass)
            Exbook.Close(SaveChanges:=False)
            Me.ProgressBar1.Value = 10

            MessageBox.Show("エクスポートが完了しました。", "エクスポート完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("エクスポートに失敗しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            Exapp.Quit()
        End Try

        ' Closed, not disposed: Mono's ShowDialog still uses the form after Load.
        Me.Close()
    End Sub

End Class
