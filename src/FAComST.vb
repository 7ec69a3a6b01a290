' Shared helper routines for the program's Windows Forms screens. They cover start-up checks and
' thread culture, INI and section-marked SQL text lookup, message boxes that return strings,
' reading and writing fixed-length or delimited text tables, a name/value store, and numeric and
' double-byte-aware string formatting. Calls pass data through module fields: cfn_TXRSOpen and
' cfn_TXRSOpen2 fill gsTXRS and set gsSEP, cfn_TXRS2_SREC later joins fields with that gsSEP, and
' cfn_TXExec writes out whatever callers put in gsTXEX. cfn_StartInit fills the environment fields
' and sets the thread culture, so code that relies on either should run after it. Most readers
' report problems through a modal cfn_MsgBox rather than raising, so a call can pause on a dialog.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Reflection
Imports System.IO
Imports System.Drawing.Printing
Imports System.IO.Compression

''' <summary>
''' Shared helpers. Several functions pass data through public fields (gsTXRS, gsTXEX, gsSEP), so
''' each call overwrites what the previous one left there.
''' </summary>
Friend Module FAComST
    '使途 加工処理一般プログラム
    '作成日 2022/03/01
    '機能 通信仕様書

    Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Long) As Integer

    ''' <summary>
    ''' ANSI profile reader: it returns the number of characters copied, not counting the
    ''' terminating null, and returns nSize-1 when the value was cut off to fit. The readers below
    ''' rely on that count to detect overflow.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String,
     ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder,
     ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger

    ''' <summary>
    ''' Same entry point, but with a byte buffer. When the key name is Nothing, the API returns a
    ''' null-separated list of key names, and a byte array keeps that list intact past the first
    ''' null.
    ''' </summary>
    Public Declare Function GetPrivateProfileStringByByteArray Lib "kernel32" Alias "GetPrivateProfileStringA" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String,
     ByVal lpDefault As String, ByVal lpReturnedString As Byte(),
     ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger

    Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" _
    (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    Private Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" _
    (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    Private Declare Function FindClose Lib "kernel32" _
    (ByVal hFindFile As Integer) As Integer

    Private Declare Function FileTimeToLocalFileTime Lib "kernel32" (ByRef lpFileTime As FILETIME, ByRef lpLocalFileTime As FILETIME) As Integer

    Private Declare Function FileTimeToSystemTime Lib "kernel32" (ByRef lpFileTime As FILETIME, ByRef lpSystemTime As SYSTEMTIME) As Integer

    ''' <summary>
    ''' Win32 FILETIME: a single 64-bit count of 100-nanosecond intervals, split into low and high
    ''' 32-bit halves.
    ''' </summary>
    Private Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' Used as SizeConst for cFileName below, so the marshalled structure size depends on it.
    ''' </summary>
    Private Const MAX_PATH As Short = 260
    Private Const MAXDWORD As Short = -1
    Private Const INVALID_HANDLE_VALUE As Short = -1
    Private Const FILE_ATTRIBUTE_READONLY As Short = 1
    Private Const FILE_ATTRIBUTE_HIDDEN As Short = 2
    Private Const FILE_ATTRIBUTE_SYSTEM As Short = 4
    Private Const FILE_ATTRIBUTE_DIRECTORY As Short = 16
    Private Const FILE_ATTRIBUTE_ARCHIVE As Short = 32
    Private Const FILE_ATTRIBUTE_NORMAL As Short = 128
    Private Const FILE_ATTRIBUTE_TEMPORARY As Short = 256
    Private Const FILE_ATTRIBUTE_COMPRESSED As Short = 2048

    ''' <summary>
    ''' Laid out to match the ANSI find-data record field by field. The two strings are marshalled
    ''' as fixed in-line buffers of MAX_PATH and 14 characters, so the field order and sizes must
    ''' stay as they are.
    ''' </summary>
    Private Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        <VBFixedString(MAX_PATH), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
        Dim cFileName As String
        <VBFixedString(14), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=14)> _
        Dim cAlternate As String
    End Structure

    ''' <summary>
    ''' Calendar fields in the order FileTimeToSystemTime writes them; each is a 16-bit value.
    ''' </summary>
    Private Structure SYSTEMTIME
        Dim wYear As Short
        Dim wMonth As Short
        Dim wDayOfWeek As Short
        Dim wDay As Short
        Dim wHour As Short
        Dim wMinute As Short
        Dim wSecond As Short
        Dim wMilliseconds As Short
    End Structure

    '環境変数取得
    Public gsCOMPUTER_NAME As String '%COMPUTERNAME%
    ''' <summary>
    ''' These environment fields stay Nothing until cfn_StartInit has run.
    ''' </summary>
    Public gsLOGON_SERVER As String '%LOGONSERVER%
    Public gsSYSTEM_DRIVE As String '%SYSTEMDRIVE%   C:
    Public gsUSER_PROFILE As String '%USERPROFILE%
    Public gsAPP_DATA As String '%APPDATA%
    Public gsTEMP_PATH As String '%TEMP%
    Public gsUSER_NAME As String '%USERNAME%
    Public gsPRINTER_NAME As String '既定プリンター名

    '実行時オプション
    Public gsPRINTERS(0) As String ' 使用プリンター
    ''' <summary>
    ''' cfn_StartInit resets this to ""; cfn_StartOption sets it to "DEBUG" when menu choice 8 is
    ''' taken.
    ''' </summary>
    Public gsFORM_DEBUG As String 'パラメータ（"DEBUG"=デバッグモード）

    ''' <summary>
    ''' Relative part only: Sub Main puts gsAPP_DATA (%APPDATA%) in front of it at start-up.
    ''' </summary>
    Public gsDATAFOLDER As String = "\FAHSDATA\" 'データフォルダー

    ''' <summary>
    ''' Set by cfn_StartOption to the database name the user picks from the DBLIST entry; it is left
    ''' unchanged if the menu is skipped or choice 9 is taken.
    ''' </summary>
    Public gsDBCS As String

    Public SQ1 As String
    Public SQ2 As String
    Public SQ3 As String
    Public SQ4 As String
    Public SQ5 As String

    Public gsLOG_DATE As String
    Public gsLOG_TIME As String

    '区切り文字
    Public gsSEP_K As String = "~|^"
    ''' <summary>
    ''' Default joiner for fixed-length records: when no separator is passed, the open routines copy
    ''' it into gsSEP.
    ''' </summary>
    Public gsSEP_M As String = ","
    ''' <summary>
    ''' Holds the separator chosen by the last cfn_TXRSOpen or cfn_TXRSOpen2 call. cfn_TXRS2_SREC
    ''' joins fields with it, so until one of those calls has run, extracted fields are concatenated
    ''' with nothing between them.
    ''' </summary>
    Public gsSEP As String = ""

    '転送フォルダー
    Public gsFTPSEND_FOLDER As String = "to_ORCL"
    ''' <summary>
    ''' Bare folder names without drive or parent path; callers must combine them with a base
    ''' folder.
    ''' </summary>
    Public gsFTPRCEV_FOLDER As String = "to_N150"
    Public gsFTPEXE_FOLDER As String = "to_N150EXE2"

    ''' <summary>
    ''' Returns "ERR" when another copy of the same executable is running under the same Windows
    ''' user, or when any step throws. Otherwise it loads the environment fields and installs a
    ''' Japanese culture on the current thread and returns "OK". Passing "MULTIRUNCHECK_NO" skips
    ''' only the duplicate-process test.
    ''' </summary>
    Public Function cfn_StartInit(Optional ByVal sOPT As String = "") As String
        '機能  処理開始時初期化処理関数
        '引数  sOPT
        '戻値  "ERR" ERROR
        '      "OK"

        Dim oCulture As Globalization.CultureInfo = Nothing

        Try
            'マルチランチェック(通常起動処理=各フォーム(EXE)ロード時、NO指定によりスキップ)
            If sOPT <> "MULTIRUNCHECK_NO" And UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
                Dim strComputerName As String = "."
                'サーバに接続
                Dim scope As New ManagementScope("\\" & strComputerName & "\root\cimv2")
                scope.Connect()
                'クエリ
                Dim query As New ObjectQuery("SELECT * FROM Win32_Process")
                'スコープとクエリ設定
                Dim searcher As New ManagementObjectSearcher(scope, query)
                'クエリと結果受け取り
                Dim results As ManagementObjectCollection = searcher.Get()

                ' One-element argument array for the WMI GetOwner method: InvokeMethod writes the
                ' output parameters back into it, so WMIOwner(0) receives the owning user name.
                Dim WMIOwner(0) As Object
                ' mo As ManagementObject内のProcessesを列挙
                For Each mo As ManagementObject In results
                    mo.InvokeMethod("GetOwner", WMIOwner)
                    ' A process counts as a duplicate only if it has a different process ID, the
                    ' same name plus ".exe", and the same owner as the current user. The same
                    ' program running under another user on the same machine therefore does not
                    ' block start-up.
                    If mo("ProcessId").ToString <> Process.GetCurrentProcess.Id.ToString And
                       mo("Name").ToString = Process.GetCurrentProcess.ProcessName & ".exe" And
                       CType(WMIOwner(0), String) = Environment.UserName Then
                        '他プロセスが存在している場合
                        Return "ERR"
                    End If
                Next
            End If

            '環境変数取得
            gsLOGON_SERVER = System.Environment.GetEnvironmentVariable("LOGONSERVER")
            gsSYSTEM_DRIVE = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE")
            gsUSER_PROFILE = System.Environment.GetEnvironmentVariable("USERPROFILE")
            gsAPP_DATA = System.Environment.GetEnvironmentVariable("APPDATA")
            gsTEMP_PATH = System.Environment.GetEnvironmentVariable("TEMP")
            gsCOMPUTER_NAME = System.Environment.MachineName
            gsUSER_NAME = System.Environment.UserName

            'カレンダーカスタマイズ（対象システム）
            oCulture = New System.Globalization.CultureInfo("ja-JP", True)
            ' Switches from the Japanese era calendar to the Gregorian calendar and makes the
            ' short date yyyy/MM/dd. Date formatting and parsing done later on this thread follow
            ' these settings; other threads keep their own culture.
            oCulture.DateTimeFormat.Calendar = New System.Globalization.GregorianCalendar() '和暦を採用しない
            oCulture.DateTimeFormat.ShortDatePattern = "yyyy/MM/dd" '日付表記を変更する
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
            Threading.Thread.CurrentThread.CurrentUICulture = oCulture

            gsFORM_DEBUG = ""

            Return "OK"

        Catch ex As Exception
            ' The multi-run test and environment reads share this handler, so a WMI failure
            ' returns the same "ERR" as a duplicate process.
            cfn_StartInit = "ERR"
            Exit Function
        End Try

    End Function

    Public Function cfn_SetPrinter(ByVal sPRT As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Hidden start-up menu for choosing a database name or a debug display mode. It continues only
    ''' when the InputBox text equals a fixed string; any other input, or Cancel, returns "" and
    ''' leaves gsDBCS and gsFORM_DEBUG unchanged.
    ''' </summary>
    Private Function cfn_StartOption() As String
        '機能  実行パラメータをもとにオプションの編集
        '使用  DBCS

        Dim iCNT As Integer
        Dim iSTA As Integer
        Dim i_POS As Integer
        Dim aDBS(7) As String
        Dim sDBDEFAULT As String
        Dim sDBLIST As String
        Dim sMSG As String

        cfn_StartOption = ""
        If InputBox("実行オプションメニューを表示しますか。" & vbCrLf & vbCrLf & "（パスワードを入力してください）") <> "j2315160" Then Exit Function

        'デフォルトＤＢＣＳ名
        sDBDEFAULT = cfn_GetSINI("SYSTEM", "DBDEFAULT")

        'ＤＢＣＳ名リスト
        sDBLIST = cfn_GetSINI("SYSTEM", "DBLIST") & ","
        ' Splits the comma list into aDBS starting at index 1, taking at most seven names. The
        ' trailing comma added above ensures InStr always finds a terminator. For example, "A,B"
        ' becomes "A,B," and gives aDBS(1)="A" and aDBS(2)="B".
        iCNT = 1
        iSTA = 1
        Do Until iSTA > Len(sDBLIST) Or iCNT > 7
            i_POS = InStr(iSTA, sDBLIST, ",")
            aDBS(iCNT) = Mid(sDBLIST, iSTA, i_POS - iSTA)
            iCNT = iCNT + 1
            iSTA = i_POS + 1
        Loop

        'オプション・メニュー表示
        sMSG = "実行オプションを選択" & vbCrLf & vbCrLf
        ' Only non-blank slots 0 to 6 are listed; the default database from DBDEFAULT is marked.
        ' Numbers are converted to full-width digits for display.
        For iCNT = 0 To 6
            If aDBS(iCNT) <> "" Then
                sMSG = sMSG & StrConv(Format(iCNT), vbWide) & "：ＤＢ指定 " & aDBS(iCNT) & IIf(aDBS(iCNT) = sDBDEFAULT, " (既定)", "") & vbCrLf
            End If
        Next
        sMSG = sMSG & "８：画面を仕様書モードで表示" & vbCrLf
        sMSG = sMSG & "９：続行（オプション指定なし）" & vbCrLf

        Do
            'オプション入力
            iCNT = CInt(InputBox(sMSG))

            'オプション処理
            Select Case iCNT
                ' A number that matches no listed name, or any number outside the handled cases,
                ' falls through and the loop prompts again. Loop Until False means only an Exit Do
                ' ends it.
                Case 0 To 6
                    If aDBS(iCNT) <> "" Then
                        gsDBCS = aDBS(iCNT)
                        Exit Do
                    End If
                Case 8
                    gsFORM_DEBUG = "DEBUG"
                    Exit Do
                Case 9
                    Exit Do
                Case 0
            End Select
        Loop Until False

        cfn_StartOption = "OK"
    End Function

    ''' <summary>
    ''' Reads one value from Prog.ini in the executable's folder into a 2048-character buffer. A
    ''' returned length of 2047 is taken as truncation, and a length of 0 (missing file, missing key
    ''' or empty value) shows a warning unless sERRINV is "NOINVALID". Either way the text read so
    ''' far is still returned.
    ''' </summary>
    Public Function cfn_GetSINI(ByVal sSEC As String, ByVal sKEY As String, Optional ByVal sERRINV As String = "") As String
        '機能  環境設定ファイル(Prog.ini)読込

        Dim oBuf As StringBuilder = Nothing

        Dim iLEN As UInteger
        Dim iRET As Long
        Dim sRET As String

        Const cSIZE As Integer = 2048

        oBuf = New StringBuilder(cSIZE) '文字数 1024桁まで
        iLEN = GetPrivateProfileString(sSEC, sKEY, "", oBuf, Convert.ToUInt32(cSIZE), cfn_AppPath() & "\Prog.ini")
        iRET = System.Convert.ToInt32(iLEN)
        If iRET = cSIZE - 1 Then cfn_MsgBox("cfn_GetSINI / 文字数が 2048桁 を超えました。" & sSEC & " " & sKEY, "OK", "EXC")
        If iRET = 0 And sERRINV <> "NOINVALID" Then cfn_MsgBox("環境設定ファイル(Prog.ini)が存在しないか又は不正です。 " & sSEC & " " & sKEY, "OK", "EXC")

        sRET = oBuf.ToString
        ' Removes one pair of surrounding double quotes if both ends of the returned text have
        ' one, for example "\"a b\"" gives a b.
        If Left(sRET, 1) = """" And Right(sRET, 1) = """" Then sRET = Mid(sRET, 2, Len(sRET) - 2)

        cfn_GetSINI = sRET

    End Function

    ''' <summary>
    ''' Same length checks, quote removal and NOINVALID switch as cfn_GetSINI, but reads
    ''' &lt;executable name&gt;.ini next to the executable.
    ''' </summary>
    Public Function cfn_GetPINI(ByVal sSEC As String, ByVal sKEY As String, Optional ByVal sERRINV As String = "") As String
        '機能  実行ファイル別環境設定ファイル(<EXE>.ini)読込

        Dim oBuf As StringBuilder = Nothing

        Dim iLEN As UInteger
        Dim iRET As Long
        Dim sRET As String

        Const cSIZE As Integer = 2048

        oBuf = New StringBuilder(cSIZE) '文字数 1024桁まで
        iLEN = GetPrivateProfileString(sSEC, sKEY, "", oBuf, Convert.ToUInt32(cSIZE), cfn_AppPath() & "\" & cfn_AppEXEName() & ".ini")
        iRET = System.Convert.ToInt32(iLEN)
        If iRET = cSIZE - 1 Then cfn_MsgBox("cfn_GetPINI / 文字数が 2048桁 を超えました。" & sSEC & " " & sKEY, "OK", "EXC")
        If iRET = 0 And sERRINV <> "NOINVALID" Then cfn_MsgBox("cfn_GetPINI / キーワードが見つからないか空白でした。" & sSEC & " " & sKEY, "OK", "EXC")

        sRET = oBuf.ToString
        If Left(sRET, 1) = """" And Right(sRET, 1) = """" Then sRET = Mid(sRET, 2, Len(sRET) - 2)

        cfn_GetPINI = sRET

    End Function

    ''' <summary>
    ''' Same rules as cfn_GetSINI, but the caller supplies the INI file path in sFIL.
    ''' </summary>
    Public Function cfn_GetXINI(ByVal sFIL As String, ByVal sSEC As String, ByVal sKEY As String, Optional ByVal sERRINV As String = "") As String
        '機能  汎用外部パラメータファイル読込

        Dim oBuf As StringBuilder = Nothing

        Dim iLEN As UInteger
        Dim iRET As Long
        Dim sRET As String

        Const cSIZE As Integer = 2048

        oBuf = New StringBuilder(cSIZE) '文字数 1024桁まで
        iLEN = GetPrivateProfileString(sSEC, sKEY, "", oBuf, Convert.ToUInt32(cSIZE), sFIL)
        iRET = System.Convert.ToInt32(iLEN)
        If iRET = cSIZE - 1 Then cfn_MsgBox("cfn_GetXINI / 文字数が 2048桁 を超えました。" & sSEC & " " & sKEY, "OK", "EXC")
        If iRET = 0 And sERRINV <> "NOINVALID" Then cfn_MsgBox("cfn_GetXINI / キーワードが見つからないか空白でした。" & sSEC & " " & sKEY, "OK", "EXC")

        sRET = oBuf.ToString
        If Left(sRET, 1) = """" And Right(sRET, 1) = """" Then sRET = Mid(sRET, 2, Len(sRET) - 2)

        cfn_GetXINI = sRET

    End Function

    ''' <summary>
    ''' Returns every key name in section sSEC as one space-separated string, or "" when the section
    ''' has no keys or the file is missing.
    ''' </summary>
    Public Function cfn_GetKeyINI(ByVal sFIL As String, ByVal sSEC As String, Optional ByVal sERRINV As String = "") As String
        '機能  指定セクション内キー一覧取得

        Dim oBuf(2048) As Byte

        Dim iLEN As UInteger
        Dim iRET As Long
        Dim sRET As String

        Dim sTMP As String

        Const cSIZE As Integer = 2048

        ' A Nothing key name makes the API write each key name followed by a null, plus a final
        ' extra null; the returned count excludes that last null.
        iLEN = GetPrivateProfileStringByByteArray(sSEC, Nothing, "", oBuf, Convert.ToUInt32(cSIZE), sFIL)

        iRET = System.Convert.ToInt32(iLEN)
        If iRET = cSIZE - 1 Then cfn_MsgBox("cfn_GetPINI / 文字数が 2048桁 を超えました。" & sSEC, "OK", "EXC")
        If iRET = 0 And sERRINV <> "NOINVALID" Then cfn_MsgBox("cfn_GetXINI / キーワードが見つからないか空白でした。" & sSEC, "OK", "EXC")

        sRET = ""
        If iRET <> 0 Then
            ' Decoding iRET-1 bytes drops the null after the last name before splitting. Example:
            ' keys A and BC give the buffer A\0BC\0\0, a count of 5, decoded text "A\0BC", and the
            ' result "A BC".
            sTMP = Encoding.Default.GetString(oBuf, 0, CInt(iRET) - 1)
            Dim splitString() As String = sTMP.Split(New Char() {ControlChars.NullChar})

            For Each wordString As String In splitString
                If sRET <> "" Then sRET = sRET & " "
                sRET = sRET & wordString
            Next

        End If

        cfn_GetKeyINI = sRET

    End Function

    ''' <summary>
    ''' Location of the assembly that contains this module, so if the module is compiled into a DLL,
    ''' this is the DLL path.
    ''' </summary>
    Public Function cfn_AppFullName() As String
        '機能  アプリケーションのフルパスを得る
        '戻値

        cfn_AppFullName = Reflection.Assembly.GetExecutingAssembly.Location

    End Function

    ''' <summary>
    ''' Returns the folder of that assembly without a trailing separator. Example: C:\App\Prog.exe
    ''' has its last "\" at position 7, so Left(sPath, 6) gives C:\App. With no separator at all,
    ''' the whole path comes back.
    ''' </summary>
    Public Function cfn_AppPath() As String
        '機能  アプリケーションのパスを得る
        '戻値  ディレクトリパス名

        Dim sPath As String
        Dim i_POS As Integer

        sPath = Reflection.Assembly.GetExecutingAssembly.Location

        '表示したいフォルダ名を得る
        i_POS = Math.Max(InStrRev(sPath, "\"), InStrRev(sPath, "/"))
        If i_POS = 0 Then
            i_POS = Len(sPath)
        Else
            i_POS = i_POS - 1
        End If

        cfn_AppPath = Left(sPath, i_POS)

    End Function

    ''' <summary>
    ''' Drops a ".exe" suffix (case-insensitive), then takes the text after the last "\" or "/".
    ''' Example: C:\App\Prog.exe becomes C:\App\Prog, and Mid from position 8 gives Prog. Both INI
    ''' and SQL file names are built from this.
    ''' </summary>
    Public Function cfn_AppEXEName() As String
        '機能  アプリケーションEXE名を得る
        '戻値

        Dim sBUF As String
        Dim i_POS As Integer

        sBUF = Reflection.Assembly.GetExecutingAssembly.Location

        If Right(StrConv(sBUF, VbStrConv.Uppercase), 4) = ".EXE" Then
            sBUF = Left(sBUF, Len(sBUF) - 4)
        End If

        '表示したいフォルダ名を得る
        i_POS = Math.Max(InStrRev(sBUF, "\"), InStrRev(sBUF, "/"))
        If i_POS = 0 Then
            i_POS = 1
        Else
            i_POS = i_POS + 1
        End If

        cfn_AppEXEName = Mid(sBUF, i_POS)

    End Function

    ''' <summary>
    ''' Removes the quoted full executable path from the trimmed command line, leaving only the
    ''' arguments, which keep their leading space. If the path was not written in quotes, nothing is
    ''' removed.
    ''' </summary>
    Public Function cfn_Command() As String
        '機能  プログラム名を除くコマンドラインを得る
        '戻値

        Dim sRET As String

        sRET = Trim(Environment.CommandLine)
        Return Replace(sRET, """" & cfn_AppFullName() & """", "", 1)

    End Function

    Public Sub csb_DoEvents()
        '機能  DoEvents

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Builds the error text from the global Err object, so it only describes a fault that set Err,
    ''' such as the Error statement in cfn_IsNull. sMS1 longer than 1024 characters is cut to its
    ''' first and last 512. The user's OK or Cancel comes back as "OK" or "CANCEL".
    ''' </summary>
    Public Function cfn_ErrMSG(ByVal sPST As String, Optional ByVal sMS1 As String = "", Optional ByVal sMS2 As String = "") As String
        'システムエラー発生時 エラーメッセージ表示
        Dim sMSG As String
        If Len(sMS1) > 1024 Then sMS1 = Left(sMS1, 512) & " ...." & vbCrLf & Right(sMS1, 512)
        sMSG = vbCrLf
        sMSG = sMSG & "エラー番号：　" & Str(Err.Number) & Space(5)
        sMSG = sMSG & "ＤＬＬ情報：　" & Err.Source & Space(1) & Err.LastDllError & Space(5)
        sMSG = sMSG & "発生場所：　" & sPST & StrDup(2, "　") & vbCrLf & vbCrLf
        sMSG = sMSG & "コメント：　" & Space(1) & Err.Description & StrDup(2, "　") & vbCrLf
        sMSG = sMSG & "　　　　　　" & Space(1) & sMS1 & StrDup(2, "　") & vbCrLf
        sMSG = sMSG & sMS2 & vbCrLf
        cfn_ErrMSG = cfn_MsgBox(sMSG, "OKCAN")
    End Function

    ''' <summary>
    ''' Maps short codes to MessageBox settings: sBTN is OK, YESNO or OKCAN, sICN is EXC, INF, QUE
    ''' or NON, and nDEFBTN is 1 or 2. An unknown code first shows a separate warning through
    ''' cfn_MessageBox and then falls back to OK or Exclamation. The title defaults to the
    ''' executable name.
    ''' </summary>
    Public Function cfn_MsgBox(ByVal oMSG As Object, Optional ByVal sBTN As String = "OK",
                               Optional ByVal sICN As String = "EXC", Optional ByVal nDEFBTN As Long = 1,
                               Optional ByVal sTTL As String = "") As String
        'MessageBox 表示,戻り値
        Dim sMSG As String
        Dim iBTN As MessageBoxButtons
        Dim iICN As MessageBoxIcon
        Dim iDEF As MessageBoxDefaultButton
        Dim iRET As Integer
        Dim vRET(7) As String

        sMSG = CType(oMSG, String)

        If sTTL = "" Then sTTL = cfn_AppEXEName()
        'ボタン種類
        Select Case sBTN
            Case "OK"
                iBTN = MessageBoxButtons.OK
                vRET(1) = "OK"
                vRET(2) = ""
            Case "YESNO"
                iBTN = MessageBoxButtons.YesNo
                vRET(1) = "YES"
                vRET(2) = "NO"
            Case "OKCAN"
                iBTN = MessageBoxButtons.OKCancel
                vRET(1) = "OK"
                vRET(2) = "CAN"
            Case Else
                cfn_MessageBox("cfn_MsgBox / ボタンの種類指定に誤り。　" & sBTN)
                iBTN = MessageBoxButtons.OK
                vRET(1) = "OK"
                vRET(2) = ""
        End Select
        'アイコン種類
        Select Case sICN
            Case "EXC"
                iICN = MessageBoxIcon.Exclamation
                ' The three icon styles pad the text with ten trailing spaces; NON leaves it
                ' unpadded.
                sMSG = sMSG & Space(10)
            Case "INF"
                iICN = MessageBoxIcon.Information
                sMSG = sMSG & Space(10)
            Case "QUE"
                iICN = MessageBoxIcon.Question
                sMSG = sMSG & Space(10)
            Case "NON"
                iICN = MessageBoxIcon.None
            Case Else
                cfn_MessageBox("cfn_MsgBox / アイコンの種類指定に誤り。　" & sICN)
                iICN = MessageBoxIcon.Exclamation
        End Select
        'デフォルトボタン指定
        Select Case nDEFBTN
            Case 1
                iDEF = MessageBoxDefaultButton.Button1
            Case 2
                iDEF = MessageBoxDefaultButton.Button2
            Case Else
                cfn_MessageBox("cfn_MsgBox / デフォルトボタンの指定に誤り。　" & nDEFBTN)
                ' Any default-button number other than 1 or 2 selects the third button, even
                ' though every button set offered here has two buttons.
                iDEF = MessageBoxDefaultButton.Button3
        End Select
        'MessageBoxの表示
        iRET = MessageBox.Show(sMSG, sTTL, iBTN, iICN, iDEF)
        '戻り値
        Select Case sBTN
            Case "OK"
                vRET(1) = "OK"
                vRET(2) = ""
            Case "YESNO"
                vRET(6) = "YES"
                vRET(7) = "NO"
            Case "OKCAN"
                vRET(1) = "OK"
                vRET(2) = "CANCEL"
            Case Else
                vRET(1) = "OK"
                vRET(2) = ""
        End Select
        ' Indexes vRET by the numeric DialogResult: OK=1, Cancel=2, Yes=6, No=7. So callers get
        ' "OK", "CANCEL", "YES" or "NO". The "CAN" written in the first Select is replaced by
        ' "CANCEL" before this line.
        Return vRET(iRET)
    End Function

    ''' <summary>
    ''' Plain warning box with a fixed OK button. cfn_MsgBox uses it to report its own bad arguments
    ''' without calling itself again.
    ''' </summary>
    Public Function cfn_MessageBox(ByVal sMSG As String) As String
        'MessageBox 表示
        MessageBox.Show(sMSG, cfn_AppEXEName() & " / DRComST", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return "OK"
    End Function

    ''' <summary>
    ''' Result rows of the last cfn_TXRSOpen or cfn_TXRSOpen2 call; reset to Nothing at the start of
    ''' each call, so it is Nothing when nothing matched.
    ''' </summary>
    Public gsTXRS() As String '読込レコード編集用

    ''' <summary>
    ''' Reads DATA\&lt;sTBLNM&gt;.dat under the executable folder line by line and keeps lines that
    ''' match every filter pair (column index from sCOL, value from sVAL). It returns the match
    ''' count and leaves the rows in gsTXRS, or returns -1 on any exception, such as a missing file,
    ''' an index past the fields or a short fixed-length line. bONE stops after the first match.
    ''' </summary>
    Public Function cfn_TXRSOpen(ByVal sTBLNM As String, ByVal sCOL As String, ByVal sVAL As String,
                                 Optional ByVal bONE As Boolean = False, Optional ByVal sSEP As String = "",
                                 Optional ByVal sCNM As String = "",
                                 Optional ByVal bALLNarrow As Boolean = False) As Integer
        '機能  外部データ読み込み(テキスト)

        Dim sREC As String
        Dim sFILE As String

        Dim sCS() As String  'カラム項目名配列
        Dim sVS() As String  '検索データ配列
        Dim sTD() As String  '読込レコード項目分割用配列、最大要素数(OPEN時)！
        Dim bWRITE As Boolean
        Dim sWRITE As String
        Dim iFNCT As Integer
        Dim iCCNT As Integer
        Dim iBYTE As Integer
        Dim sCNMS() As String
        Dim iPOS As Integer

        '出力データ作成
        gsTXRS = Nothing

        Try

            '区切条件未設定時は、固定長条件(locked at fix length)
            If sSEP = "" Then gsSEP = gsSEP_K Else gsSEP = sSEP

            'テキストファイルオープン
            sFILE = cfn_AppPath() & "\DATA\" & sTBLNM & ".dat"
            Using sr As New IO.StreamReader(sFILE, Encoding.Default)

            iFNCT = 0
            sWRITE = ""
            sCS = Split(sCOL, ",")
            sVS = Split(sVAL, ",")
            bWRITE = True

            sCNMS = Split(sCNM, "/")

            ' In fixed-length mode sTD gets one slot per width in sCNM and is refilled for each
            ' kept line. In delimited mode it is replaced by Split for every line.
            If sSEP = "" Then ReDim sTD(UBound(Split(sCNM, "/")))

            Do Until sr.Peek() < 0
                sREC = sr.ReadLine
                sWRITE = ""

                '区切り文字有りの場合のみ必要
                If sSEP <> "" Then sTD = Split(sREC, sSEP)

                bWRITE = True

                If sCOL <> "" Then

                    '区切条件設定処理（SEP有り/SEP無し）
                    If sSEP <> "" Then

                        ' Delimited filter: each index in sCS selects a split field that must
                        ' equal the value at the same position in sVS. The first mismatch rejects
                        ' the line, so the pairs act as AND.
                        For i As Integer = 0 To UBound(sCS)

                            If sTD(CInt(sCS(i))) <> sVS(i) Then
                                bWRITE = False
                                Exit For
                            End If

                        Next
                    Else

                        ' Fixed-length filter: a column's start is the sum of the widths before
                        ' it. Example: with sCNM "3/5/2", column 1 starts after 3 units and is 5
                        ' wide, so cfn_MID(sREC, 4, 5) is compared with its value.
                        For i As Integer = 0 To UBound(sCS)
                            iBYTE = 0 '項目までのサイズクリア
                            iCCNT = 0

                            ' Adding the string width to an Integer relies on implicit conversion;
                            ' a non-numeric width throws and the call returns -1.
                            For p As Integer = 0 To CInt(sCS(i)) - 1
                                iBYTE = iBYTE + sCNMS(p)
                                iCCNT = iCCNT + 1
                            Next

                            ' MID関数(日本語半角カナ対応)
                            If bALLNarrow = True Then
                                '半角のみの項目チェック
                                If sREC.Substring(iBYTE, CInt(sCNMS(iCCNT))) <> sVS(i) Then
                                    ' bALLNarrow switches to Substring, which counts characters,
                                    ' whereas cfn_MID counts half-width units; Substring throws on
                                    ' a short line, and cfn_MID returns fewer characters instead.
                                    bWRITE = False
                                    Exit For
                                End If
                            Else
                                '半角、全角混在の項目チェック
                                If cfn_MID(sREC, iBYTE + 1, CInt(sCNMS(iCCNT))) <> sVS(i) Then
                                    bWRITE = False
                                    Exit For
                                End If
                            End If

                        Next

                    End If
                End If

                '条件チェック後の読込レコードの値を得る
                If bWRITE = True Then

                    'SEP無し配列への転記
                    If sSEP = "" Then
                        '項目毎に区切り文字を挿入し、文字列としても処理

                        iPOS = 1 '項目位置指定用
                        ' Cuts each field by its width and joins them with gsSEP. Example:
                        ' "ABC12345XY" with "3/5/2" becomes ABC~|^12345~|^XY.
                        For i As Integer = 0 To UBound(sCNMS)
                            'MID関数(日本語半角カナ対応)
                            If bALLNarrow = True Then
                                '半角のみの項目チェック
                                sTD(i) = sREC.Substring(iPOS - 1, CInt(sCNMS(i)))
                            Else
                                '半角、全角混在の項目チェック
                                sTD(i) = cfn_MID(sREC, iPOS, CInt(sCNMS(i)))
                            End If

                            If i > 0 Then
                                sWRITE = sWRITE & gsSEP
                            End If

                            sWRITE = sWRITE & sTD(i)
                            iPOS = iPOS + CInt(sCNMS(i))

                        Next

                    End If

                    '行の連結　ex."123,456,789"
                    ReDim Preserve gsTXRS(iFNCT)
                    ' Fixed-length rows are stored in their joined form, while delimited rows are
                    ' stored exactly as read.
                    If sSEP = "" Then
                        'SEPを使用
                        gsTXRS(iFNCT) = sWRITE
                    Else
                        '区切り文字有りの場合は読込レコードをそのまま返す
                        gsTXRS(iFNCT) = sREC
                    End If
                    iFNCT = iFNCT + 1

                    ' With bONE the scan stops at the first match, so the returned count is at
                    ' most 1.
                    If bONE Then
                        Exit Do
                    End If

                End If

            Loop

            'テキストファイルクローズ
            sr.Close()
            End Using

        Catch ex As Exception
            ' Any exception returns -1, and gsTXRS keeps whatever rows were added before the
            ' failure.
            Return -1
        End Try

        Return iFNCT

    End Function

    ''' <summary>
    ''' Same filtering as cfn_TXRSOpen, but it reads the whole file at once and always stores
    ''' matching lines unchanged, even in fixed-length mode. bNODATA counts matches without storing
    ''' them, so gsTXRS stays Nothing. gsSEP is still set for later cfn_TXRS2_SREC calls.
    ''' </summary>
    Public Function cfn_TXRSOpen2(ByVal sTBLNM As String, ByVal sCOL As String, ByVal sVAL As String,
                                  Optional ByVal bONE As Boolean = False, Optional ByVal sSEP As String = "",
                                  Optional ByVal sCNM As String = "",
                                  Optional ByVal bALLNarrow As Boolean = False,
                                  Optional ByVal bNODATA As Boolean = False) As Integer
        '機能  外部データ読み込み(通信仕様で使用します)
        '      cfn_TXRSOpen は全件読込後指定項目を配列セットしているが
        '      cfn_TXRSOpen2 は読込時に条件項目で比較し該当のレコードのみ配列セットする
        '      よって、メモリー使用量は cfn_TXRSOpen2 の方が少なくなる
        '      ただし、cfn_TXRSOpen2 は１レコード内の１項目のみを読む場合の処理には使えない(ローカル配列を使用しているため)

        Dim sFILE As String
        Dim iCNT As Integer

        Dim sCS() As String  'カラム項目名配列
        Dim sVS() As String  '検索データ配列
        Dim sTD() As String  '読込レコード項目分割用配列、最大要素数(OPEN時)！
        Dim bWRITE As Boolean
        Dim sWRITE As String
        Dim iFNCT As Integer
        Dim iCCNT As Integer
        Dim iSIZE As Integer
        Dim sCNMS() As String
        Dim arecords() As String
        Dim record As String

        Dim i As Integer
        Dim iTBC As Integer

        '出力データ作成
        gsTXRS = Nothing

        Try

            '区切条件未設定時は、固定長条件(locked at fix length)
            If sSEP = "" Then gsSEP = gsSEP_K Else gsSEP = sSEP

            'テキストファイルオープン
            sFILE = cfn_AppPath() & "\DATA\" & sTBLNM & ".dat"
            Using sr As New IO.StreamReader(sFILE, Encoding.Default)
            ' Splits on CR LF only. The loop below stops one short of the last element, which is
            ' the text after the final line break and is empty when the file ends with one.
            arecords = Split(sr.ReadToEnd(), vbNewLine) 'レコードを分ける

            iFNCT = 0
            sWRITE = ""
            sCS = Split(sCOL, ",")
            sVS = Split(sVAL, ",")
            bWRITE = True

            sCNMS = Split(sCNM, "/")

            If sSEP = "" Then ReDim sTD(UBound(Split(sCNM, "/")))

            For iCNT = 0 To UBound(arecords) - 1
                record = arecords(iCNT)
                sWRITE = ""

                '区切り文字有りの場合のみ必要
                If sSEP <> "" Then sTD = Split(record, sSEP)

                bWRITE = True

                If sCOL <> "" Then

                    '区切条件設定処理（SEP有り/SEP無し）
                    If sSEP <> "" Then

                        For i = 0 To UBound(sCS)
                            If sTD(CInt(sCS(i))) <> sVS(i) Then
                                bWRITE = False
                                Exit For
                            End If
                        Next

                    Else

                        For i = 0 To UBound(sCS)
                            iSIZE = 0 '項目までのサイズクリア
                            iCCNT = 0

                            For iTBC = 0 To CInt(sCS(i)) - 1
                                iSIZE = iSIZE + sCNMS(iTBC)
                                iCCNT = iCCNT + 1
                            Next

                            ' MID関数(日本語半角カナ対応)
                            If bALLNarrow = True Then
                                '半角のみの項目チェック
                                If record.Substring(iSIZE, CInt(sCNMS(iCCNT))) <> sVS(i) Then
                                    bWRITE = False
                                    Exit For
                                End If
                            Else
                                '半角、全角混在の項目チェック
                                If cfn_MID(record, iSIZE + 1, CInt(sCNMS(iCCNT))) <> sVS(i) Then
                                    bWRITE = False
                                    Exit For
                                End If
                            End If

                        Next

                    End If
                End If

                '条件チェック後の読込レコードの値を得る
                If bWRITE = True Then
                    ' With bNODATA the count still rises but no row is stored, which suits
                    ' existence checks.
                    If Not bNODATA Then
                        ReDim Preserve gsTXRS(iFNCT)
                        gsTXRS(iFNCT) = record
                    End If
                    iFNCT = iFNCT + 1
                    If bONE Then
                        Exit For
                    End If
                End If

            Next iCNT

            'テキストファイルクローズ
            sr.Close()
            End Using

        Catch ex As Exception
            Return -1
        End Try

        Return iFNCT

    End Function

    ''' <summary>
    ''' Returns field iCOL (zero-based) of a fixed-length record, using the "/"-separated widths in
    ''' sCNM. Any failure, for example iCOL beyond the width list, returns "".
    ''' </summary>
    Public Function cfn_TXRS2(ByVal sREC As String, ByVal sCNM As String, ByVal iCOL As Integer,
                              Optional ByVal bALLNarrow As Boolean = False) As String
        '機能  行レコードの部分文字列を取得

        Dim sCNMS() As String
        Dim fldPos As Integer '文字列

        Try

            sCNMS = Split(sCNM, "/")
            fldPos = 0
            For i As Integer = 0 To iCOL - 1
                fldPos = fldPos + sCNMS(i)
            Next

            ' Makes the start 1-based. Example: widths "3/5/2" and iCOL 2 give 3+5+1 = 9, with
            ' width 2.
            fldPos = fldPos + 1

            ' MID関数(日本語半角カナ対応)
            If bALLNarrow = True Then
                ' Mid counts characters, while cfn_MID below counts half-width units, so
                ' double-byte text gives different cuts in the two branches.
                Return Mid(sREC, fldPos, CInt(sCNMS(iCOL)))
            Else
                Return cfn_MID(sREC, fldPos, CInt(sCNMS(iCOL)))
            End If

        Catch ex As Exception

            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds a fixed-length record as its fields joined with the current gsSEP, the same join
    ''' cfn_TXRSOpen uses. It returns "" if a width is not numeric or, with bALLNarrow, the record
    ''' is too short.
    ''' </summary>
    Public Function cfn_TXRS2_SREC(ByVal sREC As String, ByVal sCNM As String, ByVal sSEP As String,
                                   Optional ByVal bALLNarrow As Boolean = False) As String
        '機能  行レコードの部分文字列を取得

        Dim sCNMS() As String
        Dim sTD() As String  '読込レコード項目分割用配列、最大要素数(OPEN時)！
        Dim iPOS As Integer
        Dim sWRITE As String

        Try

            sCNMS = Split(sCNM, "/")
            ReDim sTD(UBound(Split(sCNM, "/")))
            sWRITE = ""

            iPOS = 1 '項目位置指定用
            For i As Integer = 0 To UBound(sCNMS)
                'MID関数(日本語半角カナ対応)
                If bALLNarrow = True Then
                    '半角のみの項目チェック
                    sTD(i) = sREC.Substring(iPOS - 1, CInt(sCNMS(i)))
                Else
                    '半角、全角混在の項目チェック
                    sTD(i) = cfn_MID(sREC, iPOS, CInt(sCNMS(i)))
                End If

                If i > 0 Then
                    ' gsSEP is whatever the last open call left, so this joins with "" if no open
                    ' call has run yet.
                    sWRITE = sWRITE & gsSEP
                End If

                sWRITE = sWRITE & sTD(i)
                iPOS = iPOS + CInt(sCNMS(i))

            Next

            Return sWRITE

        Catch ex As Exception

            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Finds the first line of DATA\M003.dat that starts with sHBN and reads the number stored
    ''' there. It returns 0 when there is no such line, when the field does not convert, or on any
    ''' file error.
    ''' </summary>
    Public Function cfn_M003Read(sHBN As String) As Decimal
        '機能  M003.dat より指定品番のレートを取得

        Dim sTBLNM As String
        Dim sFILE As String
        Dim sREC As String
        Dim i_POS As Long

        Try

            'テキストファイルオープン
            sTBLNM = "M003"
            sFILE = cfn_AppPath() & "\DATA\" & sTBLNM & ".dat"
            Dim sr As New IO.StreamReader(sFILE, Encoding.Default)
            ' Putting CR LF in front lets the first line match the same CR LF & key search as the
            ' others.
            sREC = vbCrLf & sr.ReadToEnd()

            ' This is a prefix match, so a key of A1 also matches a line starting with A12.
            i_POS = InStr(sREC, vbCrLf & sHBN)
            cfn_M003Read = 0

            '合致データが有る場合は、レートを返す
            If i_POS > 0 Then
                Try
                    ' i_POS points at the CR, so i_POS+14 is character 13 of the line; the seven
                    ' characters from there are converted, and a conversion error leaves 0.
                    cfn_M003Read = cfn_NullZERO(Mid(sREC, i_POS + 14, 7))
                Catch
                End Try
            End If

            'テキストファイルクローズ
            sr.Close()
            sr.Dispose()

        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Lines that callers fill before calling cfn_TXExec; it writes them one per line and does not
    ''' clear them afterwards.
    ''' </summary>
    Public gsTXEX() As String '書込レコード編集用

    ''' <summary>
    ''' Writes gsTXEX as Shift_JIS lines to gsDATAFOLDER &amp; sTBLNM &amp; sSIK. It returns the
    ''' line count, 0 when gsTXEX is Nothing, or -1 on any exception. bAdd appends to the target
    ''' directly; otherwise the data goes to a temporary file that then replaces the target.
    ''' </summary>
    Public Function cfn_TXExec(ByVal sTBLNM As String, Optional ByVal bAdd As Boolean = False, Optional ByVal sSIK As String = ".csv") As Integer
        '機能  外部データ書き出し(テキスト) CSV:(デフォルト)

        Dim sFILE As String
        Dim sTRPH As String
        Dim iCNT As Integer

        Try
            sFILE = gsDATAFOLDER & sTBLNM & sSIK
            If bAdd Then
                sTRPH = sFILE 'フルパス
            Else
                ' The temporary name swaps the extension text for a 14-digit timestamp plus .tmp,
                ' for example T01.csv becomes T01 followed by the timestamp and .tmp, in the same
                ' folder.
                sTRPH = sFILE.Replace(sSIK, Now.ToString("yyyyMMddHHmmss") & ".tmp") 'フルパス
            End If


            'テキストファイルオープン
            'UTF8 では先頭byteにゴミが入るため,cfn_TXRSOpenで取り込むためupdate時は文字コードをshift-jisに変換する
            Dim sw As New StreamWriter(sTRPH, bAdd, System.Text.Encoding.GetEncoding("shift_jis"))

            '出力処理
            If Not gsTXEX Is Nothing Then
                For iCNT = 0 To UBound(gsTXEX)
                    sw.WriteLine(gsTXEX(iCNT))
                Next iCNT
            End If

            'テキストファイルクローズ
            sw.Close()
            sw.Dispose()

            ' File.Delete does not fail when the target is missing, so the first write of a table
            ' also succeeds; the rename makes the new content appear only after writing has
            ' finished.
            If Not bAdd Then
                File.Delete(sFILE)              'ファイル削除
                File.Move(sTRPH, sFILE)             'ファイル名変更
            End If

            If Not gsTXEX Is Nothing Then
                cfn_TXExec = UBound(gsTXEX) + 1
            Else
                cfn_TXExec = 0
            End If

        Catch ex As Exception
            Return -1
        End Try

    End Function

#Region "　実行時項目保存"

    ''' <summary>
    ''' Parallel arrays that form the name/value store: slots 1 to giSQLNum are used, slot 0 never
    ''' is, and the capacity is 8192 entries.
    ''' </summary>
    Private giSQLNum As Integer '実行時項目保存数
    Private goSQLValue(8192) As Object '実行時項目保存
    Private gsSQLField(8192) As String '実行時項目名

    ''' <summary>
    ''' Linear search by exact name. A missing name shows a warning and returns "". Values that
    ''' cfn_IsNull treats as empty come back as "", so a stored numeric 0 is read back as "".
    ''' </summary>
    Public Function cfn_StaticVAL(ByVal sFLD As String) As Object
        '機能  実行時項目保存取得
        '引数  sFLD 項目名
        '戻値  oVAL 値

        Dim oVAL As Object
        Dim sCHK As String

        Dim iCNT As Integer

        'EMPTY(明確に定義されていない項目)でテスト
        oVAL = ""
        sCHK = "INV"

        For iCNT = 1 To giSQLNum
            If gsSQLField(iCNT) = sFLD Then
                oVAL = goSQLValue(iCNT)
                sCHK = "OK"
                Exit For
            End If
        Next iCNT

        If sCHK = "INV" Then
            cfn_MsgBox("cfn_StaticVAL / 項目名： " & sFLD & " がみつかりませんでした。　", "OK", "EXC")
        End If

        '空値の時は長さゼロを返す
        If cfn_IsNull(oVAL) = True Then
            ' Stored Nothing, DBNull, blank strings and numeric zero all reach this point as "".
            oVAL = ""
        End If

        Return oVAL

    End Function

    ''' <summary>
    ''' Overwrites the value when the name exists, otherwise appends a new entry. Once 8192 names
    ''' exist, a new name is only reported in a dialog and not stored. It returns "OK" in every
    ''' case.
    ''' </summary>
    Public Function cfn_StaticVSET(ByVal sFLD As String, ByVal oVAL As Object) As String
        '機能  実行時項目保存登録
        '引数  sFLD 項目名
        '引数  oVAL 値
        '戻値  OK:正常終了

        Dim sCHK As String

        Dim iCNT As Integer

        sCHK = "INV"
        For iCNT = 1 To giSQLNum
            If gsSQLField(iCNT) = sFLD Then
                goSQLValue(iCNT) = oVAL
                sCHK = "OK"
                Exit For
            End If
        Next iCNT

        If sCHK = "INV" Then

            If giSQLNum < 8192 Then
                giSQLNum = giSQLNum + 1
                gsSQLField(giSQLNum) = sFLD
                goSQLValue(giSQLNum) = oVAL
            Else
                cfn_MsgBox("cfn_StaticSQL / 保存項目数が 8192件 を超えました。　", "OK", "EXC")
            End If

        End If

        Return "OK"

    End Function

#End Region

    ''' <summary>
    ''' Collects the lines under the header [sSQN] in &lt;executable name&gt;.sql up to the next
    ''' line starting with "[", joined with CR LF. Blank lines and lines starting with an apostrophe
    ''' are skipped everywhere. Example: [A], SELECT 1, FROM T, [B] gives "SELECT 1" CR LF "FROM T".
    ''' </summary>
    Public Function cfn_GetSQL(ByVal sSQN As String) As String
        '機能  SQL文読込み取得
        '引数  テキストファイル(<EXE名>.sql)より終了行までのSQL文を得る
        '戻値  長さゼロ(SQL文読込み失敗)

        Dim sREC As String
        Dim sSTA As String
        Dim nSQC As Integer

        cfn_GetSQL = ""
        sSTA = "OFF"
        nSQC = 0

        ' File number 255 is fixed. There is no Try, so a missing file raises to the caller, and
        ' the file stays open if reading fails.
        FileOpen(255, cfn_AppPath() & "\" & cfn_AppEXEName() & ".sql", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While EOF(255) = False
            'FileOpen後は１行ずつ読み込む
            sREC = LineInput(255)

            If sREC <> "" And Left(sREC, 1) <> "'" Then

                ' Any section header ends collection before the matching test, so the header line
                ' itself is never copied into the result.
                If Left(sREC, 1) = "[" Then sSTA = "OFF"

                'SQL文編集中ステータスオン時
                If sSTA = "ON" Then
                    If cfn_GetSQL <> "" Then cfn_GetSQL = cfn_GetSQL & vbCrLf
                    cfn_GetSQL = cfn_GetSQL & sREC
                End If

                '見つけたぞ
                If sREC = "[" & sSQN & "]" Then
                    '次の読込よりＳＱＬ文編集中ステータスオン
                    sSTA = "ON"
                    nSQC = nSQC + 1
                    ' A second [sSQN] header shows a warning and stops the scan; the text from the
                    ' first section is still returned.
                    If nSQC > 1 Then
                        cfn_MsgBox("cfn_GetSQL / " & cfn_AppEXEName() & ".sql で " & sSQN & " が重複しています。　", "OK", "EXC")
                        Exit Do
                    End If
                End If
            End If
        Loop

        'SQL文が得られなかった場合
        If cfn_GetSQL = "" Then cfn_MsgBox("cfn_GetSQL / セクション名： " & sSQN & " が存在しない、または空欄でした。" & vbCrLf & vbCrLf, "OK", "EXC")

        'テキストファイルクローズ
        FileClose(255)

    End Function

    ''' <summary>
    ''' Replaces every occurrence of sPID in sSQL with sVAL. Single quotes are doubled first unless
    ''' sEdit is "NOEDIT", for example a'b becomes a''b. The date check then runs unless sDtCHK is
    ''' "NOCHK". A missing identifier leaves sSQL unchanged and shows a warning unless sINVERR is
    ''' "NOINVALID".
    ''' </summary>
    Public Function cfn_SQLVAL(ByVal sSQL As String, ByVal sPID As String, ByVal sVAL As String, Optional ByVal sEdit As String = "",
                               Optional ByVal sDtCHK As String = "", Optional ByVal sINVERR As String = "") As String
        '機能  変動項目値セット＆日付項目チェック(必要時)
        '引数  sSQL 元のSQL文
        '      sPID 項目識別子
        '      sVAL 変動項目値
        '      sEdit デフォルトは'(シングルコーツ)エスケープ処理、NOEDIT指定でスキップ
        '      sDtCHK 日付項目チェックを行わない場合は"NOCHK"を指定
        '      sINVERR 識別子が見つからない場合のメッセージを表示しない場合は"NOINVALID"を指定
        '戻値  セット後のSQL文

        'NOEDIT：エスケープを行わない場合指定
        If sEdit <> "NOEDIT" Then
            'インジェクション対策、シングルクオートエスケープ処理
            sVAL = Replace(sVAL, "'", "''")
        End If

        '日付項目チェックを行う(指定時)
        If sDtCHK <> "NOCHK" Then
            ' This runs on the already escaped value; only values with "/" at characters 5 and 8
            ' are examined.
            sVAL = cfn_SQLVAL_DtCHK(sVAL)
        End If

        '項目セット処理
        If sSQL.IndexOf(sPID) <> -1 Then
            sSQL = Replace(sSQL, sPID, sVAL)
        Else
            Dim errMsgStr As String

            ' Long SQL is shortened to its first and last 512 characters so the warning dialog
            ' stays readable.
            If Len(sSQL) <= 1024 Then
                errMsgStr = sSQL
            Else
                errMsgStr = Left(sSQL, 512) & " ...." & vbCrLf & Right(sSQL, 512)
            End If

            If sINVERR <> "NOINVALID" Then cfn_MsgBox("cfn_SQLVAL / 変動項目識別子： " & sPID & " がみつかりませんでした。" & vbCrLf & vbCrLf & errMsgStr, "OK", "EXC")
        End If

        Return sSQL

    End Function

    ''' <summary>
    ''' Checks a value in yyyy/MM/dd or yyyy/MM/dd HH:mm:ss form. Any value that fails a check,
    ''' including anything without "/" at characters 5 and 8, comes back unchanged. A valid
    ''' 19-character timestamp comes back with trailing spaces removed.
    ''' </summary>
    Private Function cfn_SQLVAL_DtCHK(sVal As String) As String
        '機能     cfn_SQLVAL より呼出される日付関連項目チェック
        '呼出元 : SQLVAL(SQL作成処理に限り)
        '戻値     不正な日付の場合は元の値をそのまま返す

        Dim strCheckStr As String

        cfn_SQLVAL_DtCHK = sVal

        '日付項目チェック判定
        'ex.2022/07/04 15:33:00
        If Mid(sVal, 5, 1) <> "/" Or Mid(sVal, 8, 1) <> "/" Then
            '日付項目でない場合はそのまま返す
        Else
            '月チェック
            strCheckStr = Mid(sVal, 6, 2)
            ' The month must be 01 to 12. The day check below accepts 01 to 31 for every month, so
            ' a day that does not exist in that month still passes.
            Select Case strCheckStr
                Case "01"
                Case "02"
                Case "03"
                Case "04"
                Case "05"
                Case "06"
                Case "07"
                Case "08"
                Case "09"
                Case "10"
                Case "11"
                Case "12"
                Case Else
                    GoTo ERR_Detected
            End Select

            '日チェック
            strCheckStr = Mid(sVal, 9, 2)
            Select Case strCheckStr
                Case "01"
                Case "02"
                Case "03"
                Case "04"
                Case "05"
                Case "06"
                Case "07"
                Case "08"
                Case "09"
                Case "10"
                Case "11"
                Case "12"
                Case "13"
                Case "14"
                Case "15"
                Case "16"
                Case "17"
                Case "18"
                Case "19"
                Case "20"
                Case "21"
                Case "22"
                Case "23"
                Case "24"
                Case "25"
                Case "26"
                Case "27"
                Case "28"
                Case "29"
                Case "30"
                Case "31"
                Case Else
                    GoTo ERR_Detected
            End Select

            '年チェック
            strCheckStr = Mid(sVal, 1, 1)
            ' Each of the four year characters must be a digit.
            Select Case strCheckStr
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case Else
                    GoTo ERR_Detected
            End Select
            strCheckStr = Mid(sVal, 2, 1)
            Select Case strCheckStr
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case Else
                    GoTo ERR_Detected
            End Select
            strCheckStr = Mid(sVal, 3, 1)
            Select Case strCheckStr
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case Else
                    GoTo ERR_Detected
            End Select
            strCheckStr = Mid(sVal, 4, 1)
            Select Case strCheckStr
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case Else
                    GoTo ERR_Detected
            End Select

            '時刻形式チェック
            strCheckStr = RTrim(sVal)
            ' The length is measured after RTrim, so a date-only value passes with its trailing
            ' spaces kept; 19 characters means a time part follows.
            If Len(strCheckStr) = 10 Then '2023/10/10
                cfn_SQLVAL_DtCHK = sVal
            ElseIf Len(strCheckStr) = 19 Then '2023/10/10 08:00:00
                ' Characters 14 and 17 must be colons, and characters 12 to 13, 15 to 16 and 18 to
                ' 19 are the hour, minute and second.
                If Mid(sVal, 14, 1) <> ":" Or Mid(sVal, 17, 1) <> ":" Then GoTo ERR_Detected

                '時間チェック
                strCheckStr = Mid(sVal, 12, 2)
                ' Hours from 00 to 24 are accepted.
                Select Case strCheckStr
                    Case "00"
                    Case "01"
                    Case "02"
                    Case "03"
                    Case "04"
                    Case "05"
                    Case "06"
                    Case "07"
                    Case "08"
                    Case "09"
                    Case "10"
                    Case "11"
                    Case "12"
                    Case "13"
                    Case "14"
                    Case "15"
                    Case "16"
                    Case "17"
                    Case "18"
                    Case "19"
                    Case "20"
                    Case "21"
                    Case "22"
                    Case "23"
                    Case "24"
                    Case Else
                        GoTo ERR_Detected
                End Select

                '分チェック
                strCheckStr = Mid(sVal, 15, 2)
                Select Case strCheckStr
                    ' A string range test: two-character text between "00" and "59" passes.
                    Case "00" To "59"
                    Case Else
                        GoTo ERR_Detected
                End Select

                '秒チェック
                strCheckStr = Mid(sVal, 18, 2)
                Select Case strCheckStr
                    Case "00" To "59"
                    Case Else
                        GoTo ERR_Detected
                End Select
                cfn_SQLVAL_DtCHK = RTrim(sVal)
            Else
                GoTo ERR_Detected
            End If
        End If
        Exit Function
' Jumping here returns the value set at the top, which is the original input.
ERR_Detected:
        '日付情報に不正がある場合は元の値を返す
    End Function


    ''' <summary>
    ''' Formats a number with a picture string in which Z is a suppressed digit, 9 a forced digit,
    ''' and S at either end a leading or trailing sign. Example: -7 with "SZZ9" uses the pattern ##0
    ''' and gives "  -7". The result is cut or padded to the picture's width.
    ''' </summary>
    Public Function cfn_OPFormat(ByVal dNUM As Double, ByVal sFMT As String) As String
        '機能  文字列を指定書式の文字列に変換

        Dim iCNT As Integer
        Dim s小数 As String
        Dim s書式 As String
        Dim sFMTS As String '符号部
        Dim s符号 As String
        Dim s数値 As String
        Dim i下桁指定 As Integer

        cfn_OPFormat = ""

        i下桁指定 = 0

        s書式 = sFMT
        ' Z after the decimal point becomes 0 so the decimals are always produced, and their count
        ' is remembered so trailing zeros can be blanked later. Example: "ZZ9.ZZ" becomes
        ' "ZZ9.00", with 2 decimals to tidy.
        If InStr(s書式, ".") <> 0 Then
            If InStr(InStr(s書式, "."), s書式, "Z") <> 0 Then
                s小数 = Mid(s書式, InStr(s書式, ".") + 1)
                i下桁指定 = Len(s小数)
                For iCNT = InStr(s書式, ".") + 1 To Len(s書式)
                    If Mid(s書式, iCNT, 1) = "Z" Then Mid(s書式, iCNT, 1) = "0"
                Next iCNT
            End If
        End If

        ' Converts the remaining picture letters to .NET Format codes: Z becomes # and 9 becomes
        ' 0.
        For iCNT = 1 To Len(s書式)
            If Mid(s書式, iCNT, 1) = "Z" Then Mid(s書式, iCNT, 1) = "#"
            If Mid(s書式, iCNT, 1) = "9" Then Mid(s書式, iCNT, 1) = "0"
        Next iCNT

        sFMTS = ""
        ' A sign marker is removed from the pattern; the sign is placed afterwards according to
        ' its side.
        If Left(s書式, 1) = "S" Then
            sFMTS = "L"
            s書式 = Right(s書式, Len(s書式) - 1)
        End If
        If Right(s書式, 1) = "S" Then
            sFMTS = "R"
            s書式 = Left(s書式, Len(s書式) - 1)
        End If

        ' Format works on the absolute value, and the sign is kept separately as "-" or a space.
        If dNUM < 0 Then s符号 = "-" Else s符号 = " "
        s数値 = Format(Math.Abs(dNUM), s書式)

        ' Shorter output is right-aligned to the pattern width; 12.5 with "##0.00" gives "12.50",
        ' which is padded to " 12.50".
        If Len(s数値) < Len(s書式) Then
            s数値 = Space(Len(s書式) - Len(s数値)) & s数値
        End If
        ' Longer output keeps its rightmost characters. If the first kept character would be a
        ' thousands comma, the digit before it is used in its place.
        If Len(s数値) > Len(s書式) Then
            If Mid(s数値, Len(s数値) - Len(s書式) + 1, 1) = "," Then
                s数値 = Mid(s数値, Len(s数値) - Len(s書式), 1) & Right(s数値, Len(s書式) - 1)
            Else
                s数値 = Right(s数値, Len(s書式))
            End If
        End If

        ' Blanks trailing decimal zeros and, once reached, the decimal point. Example: " 12.50"
        ' becomes " 12.5 ", and " 12.00" becomes " 12   ".
        If i下桁指定 <> 0 Then
            For iCNT = Len(s数値) To Len(s数値) - i下桁指定 Step -1
                If Mid(s数値, iCNT, 1) = "0" Then
                    Mid(s数値, iCNT, 1) = Space(1)
                ElseIf Mid(s数値, iCNT, 1) = "." Then
                    Mid(s数値, iCNT, 1) = Space(1)
                    Exit For
                Else
                    Exit For
                End If
            Next iCNT
        End If

        ' The leading sign sits just before the first non-space digit, and the field is padded to
        ' the pattern width plus one; the trailing sign is appended.
        If sFMTS = "L" Then
            cfn_OPFormat = Space(Len(s書式) + Len(s符号) - Len(s符号 & LTrim(s数値))) & s符号 & LTrim(s数値)
        ElseIf sFMTS = "R" Then
            cfn_OPFormat = s数値 & s符号
        Else
            cfn_OPFormat = s数値
        End If

    End Function

    ''' <summary>
    ''' Treats blank or whitespace-only text, numeric zero, Nothing and DBNull as empty. A Date
    ''' converts to non-blank text, so it never counts as empty. Any other type, such as Boolean,
    ''' shows an error dialog through cfn_ErrMSG and is reported as empty.
    ''' </summary>
    Public Function cfn_IsNull(ByVal oDAT As Object) As Boolean
        '機能  カラム値の空値チェック "0" "0.00" "0:00" True/False
        '入力  oDAT  チェックデータ
        '出力  false 空値としてチェックされない
        '      true  空値

        cfn_IsNull = False

        Try
            Select Case VarType(oDAT)
                Case VariantType.Date                                   '空値チェック:空白/その他はFalseとされる
                    If (Trim(oDAT) = "") Then
                        cfn_IsNull = True
                    End If
                Case VariantType.Char, VariantType.String              '空値チェック:空白/その他はFalseとされる
                    If (Trim(oDAT) = "") Then
                        cfn_IsNull = True
                    End If
                ' Numeric types are empty when equal to zero, so callers cannot tell a real 0 from
                ' a missing value.
                Case VariantType.Short, VariantType.Integer,
                     VariantType.Single, VariantType.Double, VariantType.Currency,
                     VariantType.Decimal, VariantType.Long
                    If (CDbl(oDAT) = 0) Then
                        cfn_IsNull = True
                    End If
                Case VariantType.Object
                    If (IsNothing(oDAT)) Then
                        cfn_IsNull = True
                    End If
                ' DBNull values from data readers reach this case.
                Case VariantType.Null
                    cfn_IsNull = True
                Case Else
                    ' The Error statement raises error number 65535, which the handler recognises
                    ' so it can show the unexpected-type message.
                    Error 65535
            End Select
        Catch ex As Exception
            If (Err.Number = 65535) Then
                cfn_ErrMSG("cfn_IsNull", "想定外の「型」を検出しました。")
            Else
                cfn_ErrMSG("cfn_IsNull")
            End If
            cfn_IsNull = True
        End Try

        Return cfn_IsNull

    End Function

    ''' <summary>
    ''' Returns "" for anything cfn_IsNull calls empty, including numeric 0; otherwise returns the
    ''' value converted to String.
    ''' </summary>
    Public Function cfn_Null(ByVal oDAT As Object) As String
        '機能  Null/Empty を長さゼロに変換

        cfn_Null = ""

        If cfn_IsNull(oDAT) = True Then Exit Function
        cfn_Null = CType(oDAT, String)

    End Function

    ''' <summary>
    ''' Unlike cfn_Null, it keeps a value whose text is "0", so a numeric 0 returns "0" instead of
    ''' "". Other empty values still return "".
    ''' </summary>
    Public Function cfn_Null_JV(ByVal oDAT As Object) As String
        '機能  オブジェクト値が NULL の場合 ""空白 を返す(仮対応)
        '      オブジェクト値が "0" の場合 JV DB登録用に "0" を返す
        '      オブジェクト値 をそのまま返す

        cfn_Null_JV = ""

        If Not IsDBNull(oDAT) AndAlso CType(oDAT, String) = "0" Then
            cfn_Null_JV = "0"
        ElseIf cfn_IsNull(oDAT) = True Then
            Exit Function
        Else
            cfn_Null_JV = CType(oDAT, String)
        End If

    End Function

    ''' <summary>
    ''' Same as cfn_Null, but empty values become a single space instead of "".
    ''' </summary>
    Public Function cfn_NullSP(ByVal oDAT As Object) As String
        '機能  Null/Empty をスペースに変換 CL帳票表示出力用

        cfn_NullSP = " "

        If cfn_IsNull(oDAT) = True Then Exit Function
        cfn_NullSP = CType(oDAT, String)

    End Function

    ''' <summary>
    ''' Empty values give 0. Otherwise CType converts to Double, and non-numeric text throws to the
    ''' caller.
    ''' </summary>
    Public Function cfn_NullZERO(ByVal oDAT As Object) As Double
        '機能  Null/Empty をゼロに変換 DR計算処理用

        cfn_NullZERO = 0

        If cfn_IsNull(oDAT) = True Then Exit Function
        cfn_NullZERO = CType(oDAT, Double)

    End Function

    ''' <summary>
    ''' Counts width in half-width units. A character counts as two when Asc returns a negative
    ''' value, which is the case for double-byte characters in the system code page. Example: A plus
    ''' one double-byte character gives 3.
    ''' </summary>
    Public Function cfn_LEN(ByVal sSTR As String) As Integer
        '機能  文字列の長さを半角単位で返す
        '使用  DBCS

        Dim iCNT As Integer

        cfn_LEN = 0

        For iCNT = 1 To Len(sSTR)
            If Asc(Mid(sSTR, iCNT, 1)) < 0 Then
                cfn_LEN = cfn_LEN + 2
            Else
                cfn_LEN = cfn_LEN + 1
            End If
        Next iCNT

    End Function

    ''' <summary>
    ''' Extracts iLEN half-width units starting at unit iSTA (1-based). A double-byte character is
    ''' included only when its first unit falls in the range. Example: with two double-byte
    ''' characters then A, iSTA 2 and iLEN 2 return only the second double-byte character.
    ''' </summary>
    Public Function cfn_MID(ByVal sSTR As String, ByVal iSTA As Integer, ByVal iLEN As Integer) As String
        '機能  文字列の一部を半角単位で返す
        '使用  DBCS

        Dim iCNT As Integer
        Dim iPOS As Integer
        Dim iCHK As Integer

        cfn_MID = ""
        iPOS = 0

        For iCNT = 1 To Len(sSTR)
            If Asc(Mid(sSTR, iCNT, 1)) < 0 Then
                iPOS = iPOS + 2
                iCHK = iPOS - 1
            Else
                iPOS = iPOS + 1
                iCHK = iPOS
            End If
            If iCHK >= iSTA And iCHK <= iSTA + iLEN - 1 Then
                cfn_MID = cfn_MID & Mid(sSTR, iCNT, 1)
            End If
        Next iCNT

    End Function

    ''' <summary>
    ''' Keeps characters whose last half-width unit is at or before iLEN, so a double-byte character
    ''' that would straddle the limit is dropped. Example: two double-byte characters then A, with
    ''' iLEN 3, return only the first character.
    ''' </summary>
    Public Function cfn_LEFT(ByVal sSTR As String, ByVal iLEN As Integer) As String
        '機能  左から文字列を半角単位で返す
        '使用  DBCS

        Dim iCNT As Integer
        Dim iPOS As Integer

        cfn_LEFT = ""
        iPOS = 0

        For iCNT = 1 To Len(sSTR)
            If Asc(Mid(sSTR, iCNT, 1)) < 0 Then
                iPOS = iPOS + 2
            Else
                iPOS = iPOS + 1
            End If
            If iPOS <= iLEN Then
                cfn_LEFT = cfn_LEFT & Mid(sSTR, iCNT, 1)
            End If
        Next iCNT

    End Function

    ''' <summary>
    ''' Turns each space followed by LF into CR LF, splits on CR LF, and drops trailing lines that
    ''' are blank after trimming; inner blank lines stay. When every line is blank the result is a
    ''' single space, because of cfn_NullSP.
    ''' </summary>
    Public Function cfn_Cut_vbCrLf(ByVal sSTR As String) As String
        '機能  結果文字列の空改行文字を削除

        Dim sCrLf As String
        Dim sChkCrLf As String
        Dim sCNTARY() As String
        Dim i As Integer
        Dim j As Integer

        cfn_Cut_vbCrLf = ""

        sCrLf = vbCrLf
        sChkCrLf = " " & vbLf
        sSTR = sSTR.Replace(sChkCrLf, sCrLf)

        ReDim sCNTARY(UBound(Split(sSTR, sCrLf)))
        sCNTARY = Split(sSTR, sCrLf)
        j = -1

        For i = UBound(sCNTARY) To 0 Step -1
            If Trim(sCNTARY(i)) <> "" Then
                j = i
                Exit For
            End If
        Next

        For i = 0 To j
            cfn_Cut_vbCrLf = cfn_Cut_vbCrLf & sCNTARY(i)
            If i < j Then cfn_Cut_vbCrLf = cfn_Cut_vbCrLf & sCrLf
        Next

        cfn_Cut_vbCrLf = cfn_NullSP(cfn_Cut_vbCrLf)

    End Function

    ''' <summary>
    ''' JV entry point to cfn_NCut: iFLG -1 keeps the digits, 0 rounds half up, 1 rounds up any
    ''' non-zero next digit, and a negative value keeps one fewer leading character.
    ''' </summary>
    Public Function cfn_NCutJive(ByVal oNum As Object, ByVal iFmt1 As Integer, ByVal iFmt2 As Integer, ByVal iFLG As Integer) As Object
        '機能  数値を指定書式に編集する JV Only(序数)
        '      -1：元数値   0：四捨五入   1：切上げ

        cfn_NCutJive = cfn_NCut(oNum, iFmt1, iFmt2, iFLG, "J")

    End Function

    ''' <summary>
    ''' DPM entry point to cfn_NCut with the same flags; negative values keep the full iFmt1+1
    ''' character width.
    ''' </summary>
    Public Function cfn_NCutDpm(ByVal oNum As Object, ByVal iFmt1 As Integer, ByVal iFmt2 As Integer, ByVal iFLG As Integer) As Object
        '機能  数値を指定書式に編集する DPM用
        '      -1：元数値   0：四捨五入   1：切上げ

        cfn_NCutDpm = cfn_NCut(oNum, iFmt1, iFmt2, iFLG, "D")

    End Function

    ''' <summary>
    ''' Cuts a number to iFmt1 total digits with iFmt2 decimals, rounding by iFLG, and returns a
    ''' Double, or 0 for Nothing, an unknown flag or an unknown mode. Example: 12.345, 5, 2, 0 gives
    ''' 000012.34500000, then 012.34, and the next digit 5 carries the last digit up to 12.35.
    ''' Higher digits beyond iFmt1 are dropped.
    ''' </summary>
    Private Function cfn_NCut(ByVal oNum As Object, ByVal iFmt1 As Integer, ByVal iFmt2 As Integer, ByVal iFLG As Integer, ByVal sFLG As String) As Object
        '機能  数値を指定書式に編集する
        '      -1：元数値   0：四捨五入   1：切上げ
        '書式  (iFmt1 = 総桁数)(iFmt2 = 小数桁数)

        Dim sNUM As String
        Dim sSGN As String
        Dim sTRG As String
        Dim iCNT As Integer
        Dim iDGT As Integer

        If IsNothing(oNum) Then Return 0
        ' Val reads only the leading numeric part of the text, and eight decimals give enough
        ' digits past any iFmt2 used here.
        sNUM = Format(Val(oNum), "0.00000000")

        If sFLG <> "J" And sFLG <> "D" Then Return 0

        'マイナスフラグ
        If InStr(sNUM, "-") <> 0 Then
            sSGN = "-"
            sNUM = Right(sNUM, Len(sNUM) - 1)
        Else
            sSGN = "+"
        End If

        '前ゼロ詰め＆小数点位置合わせ
        sNUM = StrDup(iFmt1 - iFmt2 + 1, "0") & sNUM

        '処理対象判定(小数点以下指定桁直後)
        sTRG = Mid(sNUM, InStr(sNUM, ".") + (iFmt2 + 1), 1)

        ' Keeps the iFmt1 digits and the decimal point, counted from the right.
        If sSGN = "-" And sFLG = "J" Then
            sNUM = Right(Left(sNUM, InStr(sNUM, ".") + iFmt2), iFmt1)
        Else
            sNUM = Right(Left(sNUM, InStr(sNUM, ".") + iFmt2), iFmt1 + 1)
        End If

        ' sTRG is the first dropped digit, the one that decides whether to round.
        iDGT = CInt(sTRG)
        Select Case iFLG
            Case -1
                cfn_NCut = sNUM
                GoTo NCUT_EDIT
            Case 0
                If iDGT < 5 Then
                    cfn_NCut = sNUM
                    GoTo NCUT_EDIT
                End If
            Case 1
                If iDGT = 0 Then
                    cfn_NCut = sNUM
                    GoTo NCUT_EDIT
                End If
            Case Else
                Return 0
        End Select

        '繰上げ処理
        For iCNT = Len(sNUM) To 1 Step -1

            ' Adds one from the rightmost kept digit leftwards, skipping the point; a 9 becomes 0
            ' and carries on. A carry past the leftmost kept digit is lost.
            sTRG = Mid(sNUM, iCNT, 1)
            If sTRG <> "." Then
                iDGT = CInt(sTRG) + 1
                If iDGT < 10 Then
                    Mid(sNUM, iCNT, 1) = CStr(iDGT)
                    Exit For
                Else
                    Mid(sNUM, iCNT, 1) = CStr(iDGT - 10)
                End If
            End If
        Next iCNT

        cfn_NCut = sNUM
NCUT_EDIT:
        ' With no decimals the kept text ends with the point, which is removed before conversion,
        ' for example 0012. becomes 0012.
        If iFmt2 = 0 Then cfn_NCut = Left(CStr(cfn_NCut), Len(cfn_NCut) - 1)
        If sSGN = "-" Then cfn_NCut = "-" & CStr(cfn_NCut)
        Return CDbl(cfn_NCut)

    End Function

    ''' <summary>
    ''' The Double-to-Integer conversion rounds, so 1.5 seconds sleeps for 1500 ms and blocks the
    ''' calling thread, including the UI thread.
    ''' </summary>
    Public Sub csb_Sleep(ByVal dSEC As Double)
        '機能  指定秒数停止

        Threading.Thread.Sleep(dSEC * 1000)
        Return

    End Sub

    ''' <summary>
    ''' DoEvents before and after lets pending window messages run so the cursor change shows
    ''' immediately.
    ''' </summary>
    Public Sub csb_MCNormal()
        '機能  カーソル形状を通常に変更
        csb_DoEvents()
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        csb_DoEvents()
    End Sub

    Public Sub csb_MCWait()
        '機能  カーソル形状を_待ちカーソルに変更
        csb_DoEvents()
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        csb_DoEvents()
    End Sub

    ''' <summary>
    ''' Rounds to iFmt decimal places; a negative iFmt rounds to tens, hundreds and so on. It
    ''' returns the rounded value as zero-padded text, for example "00000000002.35000000" for 2.345
    ''' with iFmt 2 and iFLG 0. It returns 0 for DBNull, an iFmt outside -10 to 7, or an unknown
    ''' flag.
    ''' </summary>
    Public Function cfn_NRound(ByVal vNum As Object, ByVal iFmt As Short, ByVal iFLG As Short) As Object
        '機能  指定小数点以下桁位置での丸めを行う
        '　書式　vNum 数値  iFmt -10～7  iFLG -1:元数値 0:四捨五入 1:切上げ

        Dim sNUM As String
        Dim sSGN As String
        Dim iDGT As Integer
        Dim iPOS As Integer
        Dim iRID As Integer

        If IsDBNull(vNum) Then Return 0
        ' Relies on the thread culture using "." as the decimal point, which the ja-JP culture set
        ' in cfn_StartInit does.
        sNUM = Format(vNum, "0.00000000")
        If iFmt < -10 Or iFmt > 7 Then Return 0

        'マイナスフラグ
        If InStr(sNUM, "-") <> 0 Then
            sSGN = "-"
            sNUM = Right(sNUM, Len(sNUM) - 1)
        Else
            sSGN = "+"
        End If

        '前ゼロ詰め＆小数点位置合わせ
        sNUM = New String("0", 10) & sNUM

        '最小単位位置算出
        iPOS = InStr(sNUM, ".")
        If iFmt < 0 Then
            iPOS = iPOS + iFmt
        Else
            iPOS = iPOS + iFmt + 1
        End If
        iRID = iPOS

        For iPOS = Len(sNUM) To 1 Step -1

            '数値検出対象時
            If Mid(sNUM, iPOS, 1) <> "." Then
                '最小単位より右の場合
                If iPOS > iRID Then
                    ' Digits right of the rounding position are zeroed on the way left.
                    Mid(sNUM, iPOS, 1) = "0"
                End If
                '最小単位位置の場合は、丸め・切捨て判断要
                If iPOS = iRID Then
                    ' The deciding digit is read, then zeroed; iFLG chooses between truncating,
                    ' rounding half up and raising any non-zero digit.
                    iDGT = CShort(Mid(sNUM, iPOS, 1))
                    '0捨置
                    Mid(sNUM, iPOS, 1) = "0"
                    Select Case iFLG
                        Case -1
                            '元数値
                            cfn_NRound = sNUM
                            GoTo NROUND_EDIT
                        Case 0
                            If iDGT < 5 Then '    切捨て
                                cfn_NRound = sNUM
                                GoTo NROUND_EDIT
                            End If
                        Case 1
                            If iDGT = 0 Then '    すべて０
                                cfn_NRound = sNUM
                                GoTo NROUND_EDIT
                            End If
                        Case Else
                            Return 0    'その他
                    End Select
                End If
                'iRIDより左の場合は、繰上げ処理へ
                If iPOS < iRID Then
                    ' Carries one into the kept digits, skipping the point. The first digit below
                    ' 9 absorbs it and ends the scan, and the ten leading zeros leave room for a
                    ' carry out of the top digit.
                    iDGT = CShort(Mid(sNUM, iPOS, 1)) + 1
                    If iDGT < 10 Then
                        Mid(sNUM, iPOS, 1) = CStr(iDGT)
                        cfn_NRound = sNUM
                        GoTo NROUND_EDIT
                    Else
                        Mid(sNUM, iPOS, 1) = CStr(iDGT - 10)
                    End If

                End If
            End If

        Next iPOS

        cfn_NRound = sNUM
NROUND_EDIT:
        ' The sign is put back in front of the padded text, so -2.345 gives
        ' "-00000000002.35000000".
        If sSGN = "-" Then cfn_NRound = "-" & CStr(cfn_NRound)
        Return cfn_NRound

    End Function

End Module
