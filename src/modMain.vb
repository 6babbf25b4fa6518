Option Strict Off
Option Explicit On 

Imports System.Reflection

Module modMain

    ' メイン操作用
    Public g_strUserID As String
    Public g_nMode As Integer
    Public g_nTime As Integer
    Public g_bHiScore As Boolean            'ハイスコアを更新した(=True)かのフラグ(エントリー可)

    Public g_nAnswerCnt As Integer           '問題数
    ''' <summary>
    ''' VB bounds are inclusive, so each array holds 5001 entries, indices 0 to 5000.
    ''' </summary>
    Public g_nInt(5000) As Integer
    Public g_bRes(5000) As Boolean

    Public g_nScore As Integer           '得点
    Public g_nWrong As Integer               '間違えた数
    Public g_strWrong(5000, 1) As String '間違えた問題/解

    Public g_nMaxInt As Integer            '最も長い回答時間(ミリ秒)
    Public g_nMinInt As Integer            '最も短い回答時間(ミリ秒)
    Public g_strMaxQt As String             '最も長い回答時間の問題
    Public g_strMinQt As String             '最も短い回答時間の問題

    Public g_lRealTime As Long              '実時間
    Public g_nFPCnt As Integer           'たし算のミス数
    Public g_nFMCnt As Integer           'ひき算のミス数
    Public g_nFBCnt As Integer           'かけ算のミス数
    Public g_bGod As Boolean                '神モードマーク
    Public g_bDNKey As Boolean              '数字キー(上段)で答えたフラグ
    Public g_bNPKey As Boolean              'テンキーで答えたフラグ

    Public g_strSeikairitu As String        '正解率
    Public g_strAvSpeed As String           '平均速度
    Public g_strAvTime As String            '平均時間

    Public g_strPace As String              'ペース
    Public g_strVer As String

    <STAThread()> _
    Sub main()

        'バージョンの取得
        Dim ver As System.Version = Assembly.GetExecutingAssembly().GetName().Version
        ' Only major, minor and build are shown.
        g_strVer = "Ver." & ver.Major.ToString() & "." & ver.Minor.ToString() & "." & ver.Build.ToString()

        ' 前回起動時(前回実行時)の値を取得する
        ' 第3引数のKey名で保存された値を取得する
        ' 第4引数のデフォルト値は、指定通り空文字とする
        ' ただし、取得する値が取得できなかったときは
        ' GetSetting関数はデフォルト値を返す

        g_strUserID = GetSetting(REG_APPNAME, REG_SECNAME, "UserID", "")

        '最初の起動の場合、UserIDを作成
        If g_strUserID = "" Then
            ' Runs only while the registry has no ID, so the ID is fixed once saved. It is uptime
            ' in milliseconds times the OLE date, rounded to a whole number by "0"; 1000 × 45000.5
            ' gives "45000500".
            g_strUserID = Format(Environment.TickCount * Now.ToOADate(), "0")
            'レジストリに保存する
            ' 第3引数のKey名で Stringの値を保存する
            ' 第4引数の値は必ず文字列にする
            SaveSetting(REG_APPNAME, REG_SECNAME, "UserID", g_strUserID)
        End If

        '神マーク開通
        If Val(GetSetting(REG_APPNAME, REG_SECNAME, "mode0", "")) >= K_MODE0_MAX And Val(GetSetting(REG_APPNAME, REG_SECNAME, "mode1", "")) >= K_MODE1_MAX And Val(GetSetting(REG_APPNAME, REG_SECNAME, "mode2", "")) >= K_MODE2_MAX Then
            ' Set only when all three saved scores reach the limits. A missing key reads as "",
            ' which Val turns into 0, so the mode stays locked.
            g_bGod = True
        End If

        ' Blocks until the main form closes.
        Application.Run(New frmMain)

    End Sub

    Public Function GetEntryURL() As String

        Return "http://www.rankings.example/cgi-bin/keisanou2/keientry222.cgi"

    End Function

End Module
