Module modDefine

    ''' <summary>
    ''' The application and section names under which GetSetting and SaveSetting keep the data.
    ''' </summary>
    Public Const REG_APPNAME As String = "Keisanou2"
    Public Const REG_SECNAME As String = "UserData"

    Public Const RANKING_VERSION As Integer = 1        'ランキングバージョン

    Public Const HTTP_RANKING As String = "http://www.rankings.example/ranking/keisanou2/"
    Public Const HTTP_ZENMEREL As String = "http://www.rankings.example/"

    Public Const gcBAS_MODE As Integer = 0                 'スタンダードモード(30秒間激走モード)

    Public Const MIN_VALUE As Integer = 0                   '1-50までの数字がすべてでるように改良
    Public Const PRACTICE_BORDER As Integer = 4

    ''' <summary>
    ''' The high scores that the three timed modes must reach to open the hidden mode.
    ''' </summary>
    Public Const K_MODE0_MAX As Integer = 50
    Public Const K_MODE1_MAX As Integer = 135
    Public Const K_MODE2_MAX As Integer = 445

End Module
