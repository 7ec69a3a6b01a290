Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Compression
Imports System.IO.Directory
Imports System.IO.Path
Imports System.Drawing.Color
Imports System.Data.DataTable
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing
Imports System.Convert
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Module FAHSM1
    Public Const gsPROGNM1 As String = "ヘルスメイト"              'プログラム名
    '-------------------------------------------------------------------------------
    '　設定データのシートを開くためのパスワード
    '-------------------------------------------------------------------------------
    Public Const SHEET_PASSWORD As String = "<SHEET_PASSWORD>"      'シートパスワード
    '-------------------------------------------------------------------------------
    '　インポートレコードの最大件数
    '-------------------------------------------------------------------------------
    Public Const IMPORT_RECORD_MAX As Integer = 999
    '-------------------------------------------------------------------------------
    '　Formのオブジェクト化
    '-------------------------------------------------------------------------------
    Public gfrmF000 As VALRIRO000
    Public gfrmF010 As VALRIRO010
    Public gfrmF020 As VALRIRO020
    Public gfrmF030 As VALRIRO030
    Public gfrmF040 As VALRIRO040
    Public gfrmF050 As VALRIRO050
    Public gfrmF051 As VALRIRO050
    Public gfrmF052 As VALRIRO050
    Public gfrmF053 As VALRIRO050
    Public gfrmF054 As VALRIRO050

    Public gfrmF100 As VALRIRO100
    Public gfrmF102 As VALRIRO102
    Public gfrmF104 As VALRIRO104
    Public gfrmF090 As VALRIRO090


    '------------------------------------------------------------------------------
    '　共通変数のグローバル宣言     
    '------------------------------------------------------------------------------
    Public gsEVID As String = ""

    Public gibR As Integer = &HFF
    Public gibG As Integer = &HFF
    Public gibB As Integer = &HC0

    Public gibR_B As Integer = &H80
    Public gibG_B As Integer = &HC0
    Public gibB_B As Integer = &HFF

    Public gibR_BFC As Integer = &HFF
    Public gibG_BFC As Integer = &HFF
    Public gibB_BFC As Integer = &H0

    Public bF030Cancel As Boolean

    Public gcBEFColor As Color
    Public gcBEFColorFC As Color

    Public ResultValue_fn_F020_DATA As Boolean


    Public gbDEBUG As Boolean = False


    'サンプルデータ用
    Public arrCsvData As New ArrayList                                     '入出力用テキスト一行分
    Public arrCsvData_2 As New ArrayList                                   '入出力用テキスト一行分

    '身長・体重推移
    Public arrCsvData_m_height As New ArrayList                     '身長試算用(男)
    Public arrCsvData_m_weight As New ArrayList                     '体重試算用(男)
    Public arrCsvData_m_speed As New ArrayList                      '速度試算用(男)
    Public arrCsvData_m_BMI As New ArrayList                        'BMI試算用(男)
    Public arrCsvData_m_mheight As New ArrayList                    '身長試算用(女)
    Public arrCsvData_m_mweight As New ArrayList                    '体重試算用(女)
    Public arrCsvData_m_mspeed As New ArrayList                     '速度試算用(女)
    Public arrCsvData_m_mBMI As New ArrayList                       'BMI試算用(女)



    '------------------------------------------------------------------------------
    '　モジュール共通変数のモジュール内宣言
    '------------------------------------------------------------------------------
    Dim dFctH_ME As Decimal
    Dim dVar_ME As Decimal
    Dim dSpd_ME As Decimal

    Private tbl_HCsHeight As DataTable      '成長率Table

    '-------------------------------------------------------------------------------
    '　メイン処理
    '        1.起動Mode =          '****  セットアップ後の起動用コマンドラインパラメータ
    '           /RUN:SYS  
    '-------------------------------------------------------------------------------
    Sub Main(ByVal cmdLine() As String)

        '------------------------------------------------------------------------------
        '　最優先共通処理の実行
        '------------------------------------------------------------------------------
        If cfn_StartInit("") <> "OK" Then
            End
        End If

        ' gsDATAFOLDER is turned into a full path by prefixing gsAPP_DATA, so this line must run
        ' exactly once and only after cfn_StartInit has returned "OK"; running it again would
        ' prefix the path twice.
        gsDATAFOLDER = gsAPP_DATA & gsDATAFOLDER
        ' The debug flag is switched on only when the DEBUG/SAMPLEDATALIST setting reads exactly
        ' "ON"; any other value leaves gbDEBUG False, and sb_F020_Clear uses it to show or hide
        ' the debug panels.
        If cfn_GetSINI("DEBUG", "SAMPLEDATALIST", "NOINVALID") = "ON" Then
            gbDEBUG = True
        End If

        '起動時に SYSINI.csv の存在をチェックする
        gfrmF010 = New VALRIRO010
        ' The login form is created before the SYSINI.csv check because every branch that does not
        ' end the program falls through to Application.Run on this same instance.
        With gfrmF010
            ' A missing SYSINI.csv in the data folder means no user has been registered yet, so
            ' the initial-setup dialog is shown instead of going straight to login.
            If Not IO.File.Exists(gsDATAFOLDER & "SYSINI.csv") Then

                If cmdLine.Length > 0 Then
                    ' Only the first command-line argument is examined, and the value taken after
                    ' "/RUN:" is compared with "SYS".
                    If fn_GetPara("/RUN:", cmdLine(0)) = "SYS" Then
                        'Setup の終了を待つ
                        For jjj As Integer = 0 To 30
                            ' Polls for a process named "setup" at most 31 times (jjj 0 to 30),
                            ' calling csb_Sleep(1) between checks; it leaves early once none is
                            ' found and simply carries on after the last try.
                            Dim oSETUP As Process()
                            oSETUP = Process.GetProcessesByName("setup")
                            If oSETUP.Length = 0 Then
                                Exit For
                            End If
                            csb_Sleep(1)
                        Next


                        ' In the post-setup launch the initial-setup dialog is shown and the
                        ' program then ends whatever the dialog returns, so the login form is
                        ' never run on this path.
                        gfrmF000 = New VALRIRO000
                        gfrmF000.ShowDialog()
                        gfrmF000.Close()
                        gfrmF000.Dispose()
                        gfrmF010.Close()
                        gfrmF010.Dispose()
                        End
                    End If
                Else
                    '初期設定の実行
                    gfrmF000 = New VALRIRO000
                    ' On a normal first launch the program goes on to the login form only when
                    ' gsEVID holds "btnF000091" after the dialog closes; any other value disposes
                    ' the login form and ends the program.
                    gfrmF000.ShowDialog()
                    gfrmF000.Close()
                    gfrmF000.Dispose()
                    If gsEVID <> "btnF000091" Then
                        gfrmF010.Close()
                        gfrmF010.Dispose()
                        End
                    End If
                End If

            Else

                ' With SYSINI.csv present, a "/RUN:SYS" launch only refreshes files and exits: it
                ' waits for setup, copies the data files, then ends without showing any form.
                If cmdLine.Length > 0 Then
                    If fn_GetPara("/RUN:", cmdLine(0)) = "SYS" Then
                        'Setup時@終了後のデータファイル・資料をコピー Setupの終了を待つ監視
                        For jjj As Integer = 0 To 30
                            Dim oSETUP As Process()
                            oSETUP = Process.GetProcessesByName("setup")
                            If oSETUP.Length = 0 Then
                                Exit For
                            End If
                            csb_Sleep(1)
                        Next

                        Try
                            ' Every .csv and then every .png in the application folder is copied
                            ' into the data folder, overwriting same-named files; when no file
                            ' matches, GetFiles returns an empty array, UBound is -1 and the loop
                            ' body never runs.
                            Dim sFiles As String() = IO.Directory.GetFiles(cfn_AppPath(), "*.csv")
                            For SLOOP As Integer = 0 To UBound(sFiles)
                                IO.File.Copy(sFiles(SLOOP), gsDATAFOLDER & IO.Path.GetFileName(sFiles(SLOOP)), True)
                            Next

                            sFiles = IO.Directory.GetFiles(cfn_AppPath(), "*.png")
                            If Not sFiles Is Nothing Then
                                For SLOOP As Integer = 0 To UBound(sFiles)
                                    IO.File.Copy(sFiles(SLOOP), gsDATAFOLDER & IO.Path.GetFileName(sFiles(SLOOP)), True)
                                Next
                            End If
                        Catch ex As Exception
                            ' A copy error is reported in a message box, but the End that follows
                            ' still runs, so the program exits either way.
                            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        End

                    End If
                End If
            End If


            '初期設定共通処理の実行
            '------------------------------------------------------------------------------
            .Show()
            ' Application.Run blocks until the login form's message loop ends, for example through
            ' sb_End; only then do the form cleanups below run.
            Application.Run(gfrmF010)
        End With

        ' The five screens built on VALRIRO050 are separate instances; each one that was created
        ' is closed and disposed here after the message loop has ended.
        If Not IsNothing(gfrmF050) Then
            gfrmF050.Close()
            gfrmF050.Dispose()
        End If

        If Not IsNothing(gfrmF051) Then
            gfrmF051.Close()
            gfrmF051.Dispose()
        End If

        If Not IsNothing(gfrmF052) Then
            gfrmF052.Close()
            gfrmF052.Dispose()
        End If

        If Not IsNothing(gfrmF053) Then
            gfrmF053.Close()
            gfrmF053.Dispose()
        End If

        If Not IsNothing(gfrmF054) Then
            gfrmF054.Close()
            gfrmF054.Dispose()
        End If

    End Sub

    Sub sb_End()
        ' Application.Exit closes all open forms and ends the message loop, which makes
        ' Application.Run in Main return so its cleanup code runs.
        Application.Exit()
    End Sub

    '-------------------------------------------------------------------------------
    '　テキストのマスク文字を設定する
    '	引数　：　Formﾊﾟｽ＆テキスト　
    '			入力モード
    '			0: Disable　：半角数字 123
    '			1: Alpha　：半角英数字 123abc
    '			2: On　：直接入力
    '	戻り値：　MsgBox用メッセージ
    '補　　足：
    '
    '-------------------------------------------------------------------------------
    Function fn_Focus(ByVal sFrmName As String, ByVal oTXT As TextBox, _
                                   Optional ByVal sEDTCHR As String = "", Optional ByVal iIMEMODE As Integer = 0) As String

        ' IME mode 1 allows half-width alphanumerics and 2 allows direct input; 0, the default,
        ' and any other value disable the IME for numeric-only entry.
        Select Case iIMEMODE
            Case 1
                oTXT.ImeMode = Windows.Forms.ImeMode.Alpha
            Case 2
                oTXT.ImeMode = Windows.Forms.ImeMode.On
            Case Else
                oTXT.ImeMode = Windows.Forms.ImeMode.Disable
        End Select

        ' Strips the display edit character before editing, e.g. sEDTCHR "," turns "1,234" into
        ' "1234"; with the default empty string, Replace returns the text unchanged.
        oTXT.Text = Replace(oTXT.Text, sEDTCHR, "")
        oTXT.SelectAll()
        ' The lookup key is the last five characters of the form name joined to the textbox name,
        ' and it is passed to fn_FocusMsg to get the message for that field.
        Return fn_FocusMsg(Right(sFrmName, 5) & oTXT.Name)

    End Function

    '-------------------------------------------------------------------------------
    '　テキストのマスク文字を設定する
    '	引数　：　Formﾊﾟｽ＆テキスト　
    '	戻り値：　MsgBox用メッセージ
    '
    '-------------------------------------------------------------------------------
    Function fn_FocusMsg(ByVal sTXTNAME As String) As String
        Dim sMSG As String = ""

        ' The Select has only a Case Else, so every key currently produces an empty message.
        Select Case sTXTNAME
            Case Else
        End Select

        Return sMSG

    End Function

    '-------------------------------------------------------------------------------
    '　数値チェック汎用Validating
    '	引数　：　数値テキスト　；　設定マスク
    '	戻り値：　MsgBox用メッセージ
    '　戻り値： Nothing　=> メッセージなし
    '           続行不可 => メッセージあり　Validating=false
    '-------------------------------------------------------------------------------
    Function fn_NUM_Validating(ByVal oNUM As TextBox, ByVal sEDT As String) As String

        Try
            Dim dTMP As Double = cfn_NullZERO(oNUM.Text)
            Dim iRDIGITS As Integer = 0     'Round桁数
            ' The number of decimal places is taken from the mask: characters after the first "."
            ' are counted, e.g. "#,##0.00" splits into "#,##0" and "00", giving 2 digits; a mask
            ' with no "." gives 0.
            Dim sTMP() As String = Split(sEDT, ".")
            Dim dNUM As Double

            ' Roundの設定
            If UBound(sTMP) > 0 Then
                For i As Integer = 0 To sTMP(1).Length - 1
                    iRDIGITS += 1
                Next
            End If
            ' The value is rounded by cfn_NRound to the counted number of digits and then written
            ' back using the same mask, so "1234.567" with "#,##0.00" is shown with two decimals.
            dNUM = cfn_NRound(cfn_NullZERO(oNUM.Text), iRDIGITS, -1)
            oNUM.Text = cfn_NullZERO(dNUM).ToString(sEDT)

        Catch ex As Exception
            ' Any exception during conversion, rounding or formatting returns "数値不正"; an empty
            ' string means the value passed and Validating may continue.
            Return "数値不正"
        End Try
        Return ""
    End Function


    '-------------------------------------------------------------------------------
    '　日付チェック汎用Validating
    '	引数　：　日付MaskedTextBox　；　NULLチェック
    '	戻り値：　MsgBox用メッセージ
    '　戻り値： Nothing　=> メッセージなし
    '           続行不可 => メッセージあり　Validating=false
    '-------------------------------------------------------------------------------
    Function fn_DTE_Validating(ByVal oDTE As MaskedTextBox, _
                               Optional ByVal bNullCeck As Boolean = True, _
                               Optional ByVal iLength As Integer = 8 _
                                ) As String

        ' Blank input is an error only when bNullCeck is True; otherwise an empty date is accepted
        ' and an empty message is returned.
        If oDTE.Text.Trim = "" Then
            If bNullCeck Then
                Return "日付を入力してください"
            Else
                Return ""
            End If
        End If

        Dim DteSS As Date

        Try

            ' The trimmed text must have exactly iLength characters: 8 for yyyyMMdd (the default)
            ' or 6 for yyyyMM.
            If oDTE.Text.Trim.Length <> iLength Then
                Return "日付が不正です"
            End If

            ' A six-character year-month gets "01" appended, so "202403" becomes 20240301, is
            ' formatted as "2024/03/01" and is parsed by CDate; an impossible date such as
            ' 20240231 throws and is reported as invalid.
            If oDTE.Text.Trim.Length = 6 Then
                DteSS = CDate((CLng(oDTE.Text & "01")).ToString("0000/00/00"))
            Else
                DteSS = CDate((CLng(oDTE.Text)).ToString("0000/00/00"))
            End If

        Catch ex As Exception
            Return "日付が不正です"
        End Try

        Return ""
    End Function

    '-------------------------------------------------------------------------------
    '　設定データ取得「SYSINI.csv」 
    '     iCol  :　取得したい列番号
    '戻り値：　取得値
    '補    足：
    '       SYSINIは一行目が項目名、二行目が値
    '-------------------------------------------------------------------------------
    Function fn_GET_SYSINI(ByVal iCOL As Integer) As String

        Try
            ' SYSINI.csv is read again on every call into the shared arrCsvData list, replacing
            ' its earlier contents; row 0 holds the headers and row 1 the values, and the columns
            ' are UserID, Pass and Name in the order fn_F000_DATA writes them.
            sb_arrCsvData(gsDATAFOLDER & "SYSINI.csv")

            Return Trim(arrCsvData(1)(iCOL))
        Catch ex As Exception
            ' A missing file, a missing second row or a column index out of range all return "",
            ' which fn_F010_DATA treats as "no user registered".
            Return ""
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '　初期設定データのチェック＆保存
    '      
    '戻り値：　　空白 ⇒ 正常　エラーがあればMSGを抜ける
    '補　　足：
    '-------------------------------------------------------------------------------
    Function fn_F000_DATA(ByVal frmFM As VALRIRO000) As String
        ' The fields are checked in a fixed order: name, ID, password, confirmation, then the
        ' minimum lengths and finally the match; the first failure focuses its textbox and returns
        ' its message.
        Dim sSAVEPATH As String = Nothing
        '①名前
        If frmFM.txtF000003.Text = "" Then
            frmFM.txtF000003.Focus()
            Return "利用者氏名を入力してください"
        End If
        '②ユーザーID
        If frmFM.txtF000001.Text = "" Then
            frmFM.txtF000001.Focus()
            Return "ユーザーｉｄを入力してください"
        End If
        '③パスワード
        If frmFM.txtF000002.Text = "" Then
            frmFM.txtF000002.Focus()
            Return "パスワードを入力してください"
        End If
        '③パスワード
        If frmFM.txtF000002_2.Text = "" Then
            frmFM.txtF000002_2.Focus()
            Return "パスワード確認を入力してください"
        End If

        If frmFM.txtF000001.Text.Length < 4 Then
            frmFM.txtF000001.Focus()
            Return "ユーザーｉｄは4桁以上で入力してください"
        End If

        If frmFM.txtF000002.Text.Length < 4 Then
            frmFM.txtF000002.Focus()
            Return "パスワードは4桁以上で入力してください"
        End If

        If frmFM.txtF000002.Text <> frmFM.txtF000002_2.Text Then
            frmFM.txtF000002.Focus()
            Return "パスワードとパスワード確認が違います"
        End If

        Try
            ' gsDATAFOLDER ends with a path separator, so the last character is dropped to get the
            ' folder itself; that folder is then renamed to a backup named with a yyyyMMddHHmmss
            ' suffix.
            Dim sBACK As String = Mid(gsDATAFOLDER, 1, gsDATAFOLDER.Length - 1)
            sSAVEPATH = sBACK & "_" & Now.ToString("yyyyMMddHHmmss")
            ' A failed rename, for example when the data folder does not yet exist, is ignored;
            ' sSAVEPATH is still set, and the later delete of that path fails inside its own Try.
            Directory.Move(sBACK, sSAVEPATH)
        Catch ex As Exception

        End Try

        Try
            ' The data folder is recreated and filled with fresh .csv and .png copies from the
            ' application folder before the new SYSINI record is written.
            Directory.CreateDirectory(gsDATAFOLDER)
            Dim sFiles As String() = IO.Directory.GetFiles(cfn_AppPath(), "*.csv")
            For SLOOP As Integer = 0 To UBound(sFiles)
                IO.File.Copy(sFiles(SLOOP), gsDATAFOLDER & IO.Path.GetFileName(sFiles(SLOOP)), True)
            Next

            sFiles = IO.Directory.GetFiles(cfn_AppPath(), "*.png")
            If Not sFiles Is Nothing Then
                For SLOOP As Integer = 0 To UBound(sFiles)
                    IO.File.Copy(sFiles(SLOOP), gsDATAFOLDER & IO.Path.GetFileName(sFiles(SLOOP)), True)
                Next
            End If

        Catch ex As Exception
            ' If creating the folder or copying fails, the method returns here and the backup
            ' folder is left in place.
            Return "登録できませんでした。(" & ex.Message & ")"
        End Try

        ' gsTXEX is rebuilt as the lines for cfn_TXExec: a header line, then one record with each
        ' field quoted and embedded quotes doubled, e.g. a name ab"c is written as "ab""c".
        gsTXEX = Nothing
        ReDim Preserve gsTXEX(0)
        gsTXEX(0) = "UserID,Pass,Name"

        ReDim Preserve gsTXEX(1)
        gsTXEX(1) = """" & frmFM.txtF000001.Text.Replace("""", """""") & """,""" & frmFM.txtF000002.Text.Replace("""", """""") & """,""" & frmFM.txtF000003.Text.Replace("""", """""") & """"

        ' cfn_TXExec returning -1 means SYSINI.csv was not written; in that case the backup folder
        ' is kept.
        If cfn_TXExec("SYSINI", False, ".csv") = -1 Then
            Return "登録できませんでした。(SYSINI)"
        End If

        Try
            ' The backup is deleted only after SYSINI has been written, and any error during the
            ' delete is ignored.
            If sSAVEPATH <> Nothing Then
                Directory.Delete(sSAVEPATH, True)
            End If
        Catch ex As Exception

        End Try

        Return ""
    End Function

    '-------------------------------------------------------------------------------
    '　ログインIDとパスワードのチェック
    '      
    '戻り値：　　空白 ⇒ 正常　エラーがあればMSGを抜ける
    '補　　足：
    '-------------------------------------------------------------------------------
    Function fn_F010_DATA(ByVal frmFM As VALRIRO010) As String
        '①名前
        Dim sID As String = fn_GET_SYSINI(0)
        ' Or (not OrElse) is used, so all three comparisons run and SYSINI.csv is read twice; an
        ' empty stored ID always rejects the login, even when the entered ID is also blank.
        If sID = "" Or frmFM.txtF010001.Text <> sID Or frmFM.txtF010002.Text <> fn_GET_SYSINI(1) Then
            frmFM.txtF010001.Focus()
            Return "ユーザーｉｄ又はパスワードが不正です"
        End If
        Return ""
    End Function

    '-------------------------------------------------------------------------------
    '　フォームのクリア　メニュー画面に戻った時に
    '    
    '戻り値：　　なし
    '補　　足：
    '-------------------------------------------------------------------------------
    Sub sb_F020_Clear(ByVal frmFM As VALRIRO020)
        With frmFM
            ' The date box is reset to today in yyyyMMdd form, which matches the default
            ' eight-character check in fn_DTE_Validating.
            .mtxF020001.Text = Now.ToString("yyyyMMdd")
            .lblF020D01.Text = ""
            .lblF020D02.Text = ""
            .lblF020D03.Text = ""
            .lblF020D04.Text = ""

            .lblF020D11.Text = ""
            .lblF020D12.Text = ""
            .lblF020D13.Text = ""
            .lblF020D14.Text = ""

            .lblF020D31.Text = ""
            .lblF020D32.Text = ""
            .lblF020D33.Text = ""
            .lblF020D34.Text = ""

            .lblF020D41.Text = ""
            .lblF020D42.Text = ""
            .lblF020D43.Text = ""
            .lblF020D44.Text = ""

            .lblF020D51.Text = ""
            .lblF020D52.Text = ""
            .lblF020D53.Text = ""
            .lblF020D54.Text = ""

            .lblF020D61.Text = ""
            .lblF020D62.Text = ""
            .lblF020D63.Text = ""
            .lblF020D64.Text = ""

            .lblF020000.Text = ""
            .lblF020000_YY.Text = ""
            .lblF020000_MM.Text = ""
            .lblF020000_NB.Text = ""
            .lblF020071.Text = ""
            .lblF020072.Text = ""
            .lblF020073.Text = ""
            .lblF020074.Text = ""
            .lblF020075.Text = ""
            .lblF020076.Text = ""
            .PictureBox1.Visible = False
            .PictureBox2.Visible = False
            .PictureBox3.Visible = False

            .pnlSPLASH.Visible = False


            ' The debug panels are shown only when gbDEBUG was switched on at startup.
            .pnlDBG01.Visible = gbDEBUG
            .pnlDBG02.Visible = gbDEBUG

        End With

    End Sub


End Module
