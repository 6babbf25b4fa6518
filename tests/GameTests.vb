Imports System.Collections.Generic
Imports System.Reflection

Public Class GameTests

    <Fact>
    Public Sub StartMakesTheUserIdOnceAndOpensTheMainWindow()
        UI.Reset()
        Try
            ' DeleteSetting raises ArgumentException when the key is absent, so the test also runs
            ' when no ID has been saved yet.
            DeleteSetting("Keisanou2", "UserData", "UserID")
        Catch ex As ArgumentException
        End Try
        Dim title As String = "", items As New List(Of String)
        UI.RunMain(Sub(f)
                       title = f.lblTitle.Text
                       For Each item As String In f.cmbMode.Items
                           items.Add(item)
                       Next
                   End Sub)
        Dim id As String = GetSetting("Keisanou2", "UserData", "UserID", "")
        ' The second run must reuse the ID saved by the first run rather than make a new one, as
        ' the later assertion checks.
        UI.RunMain(Sub(f)
                   End Sub)

        Assert.NotEqual("", id)
        Assert.Equal(id, GetSetting("Keisanou2", "UserData", "UserID", ""))
        Assert.Equal(id, g_strUserID)
        Dim ver As Version = GetType(frmMain).Assembly.GetName().Version
        ' The title carries Major.Minor.Build of the assembly followed by a space.
        Assert.Contains("Ver." & ver.Major & "." & ver.Minor & "." & ver.Build & " ", title)
        Assert.Equal(New String() {"30秒間激走モード", "90秒間耐久モード", "5分間天昇モード", "計算王養成マシン", "足し算マシン", "引き算マシン", "掛け算マシン"}, items)
    End Sub

    <Fact>
    Public Sub ChoosingAModeShowsItsHighScoreAndClearButton()
        UI.Reset("", "12")
        Dim f As frmMain = UI.NewMain(1)
        Assert.Equal("12", f.lblHiScore.Text)
        f.cmbMode.SelectedIndex = 0
        ' An empty saved score is displayed as 0.
        Assert.Equal("0", f.lblHiScore.Text)
        Assert.True(f.btnClear.Enabled)
        ' From list index 3 the index and the mode number differ: index 3 sets g_nMode to 4. That
        ' mode displays "---" and cannot be cleared.
        f.cmbMode.SelectedIndex = 3
        Assert.Equal(4, g_nMode)
        Assert.Equal("---", f.lblHiScore.Text)
        Assert.False(f.btnClear.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub TimedGameScoresPenalisesAndEndsWhenTheBarIsEmpty()
        UI.Reset("1000")
        Dim f As frmMain = UI.NewMain(0)
        ' A non-digit key only starts the game: the timer runs but no answer is counted.
        UI.Press(f, "a"c)
        Assert.Equal(0, g_nAnswerCnt)
        Assert.True(f.Timer1.Enabled)
        UI.Press(f, UI.RightKey(f))
        Assert.Equal(1, g_nScore)

        ' Wrong answers in a row cost 1 point each, 30 at the fifth and 50 after that.
        For Each total As Integer In New Integer() {1, 2, 3, 4, 34}
            UI.Press(f, UI.WrongKey(f))
            Assert.Equal(total, g_nWrong)
        Next
        ' The bar holds 300 tenths less the time gone and 5 tenths a penalty point.
        Dim bar As Integer = f.GetType().GetField("m_nValue", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        ' The 34 penalty points take 170 of the 300 tenths and leave 130. The lower bound of 100
        ' allows up to 3 seconds to pass while the test runs.
        Assert.InRange(bar, 100, 130)
        Assert.Empty(UI.Shown)

        UI.WhenShown(Sub(r) r.Close())
        ' The sixth wrong answer in a row adds 50, giving 84 points. 84 × 5 = 420 tenths is more
        ' than the bar holds, so the game ends at once.
        UI.Press(f, UI.WrongKey(f))
        Assert.Equal(84, g_nWrong)
        Assert.Equal(New String() {"frmResult "}, UI.Shown)
        Assert.False(f.Timer1.Enabled)
        Assert.Equal("Hit any key～", f.lblQuestion.Text)

        ' Without the sixth wrong answer the timer ends the game when the time is gone: 56
        ' penalty points leave 2 of the 30 seconds.
        UI.Shown.Clear()
        UI.WhenShown(Sub(r) r.Close())
        UI.Press(f, "a"c)
        ' Four wrong answers and then one right one keep each run of wrong answers below five, so
        ' every wrong answer costs 1. Fourteen rounds give 56 points.
        For i As Integer = 1 To 14
            For j As Integer = 1 To 4
                UI.Press(f, UI.WrongKey(f))
            Next
            UI.Press(f, UI.RightKey(f))
        Next
        Assert.Equal(56, g_nWrong)
        ' Messages are pumped for up to 10 seconds so the form's timer can tick and end the game.
        Dim timeout As Date = Now.AddSeconds(10)
        Do While f.Timer1.Enabled And Now < timeout
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.Equal(New String() {"frmResult "}, UI.Shown)
        Assert.InRange(g_lRealTime, 1000, 3000)
        f.Close()
    End Sub

    <Fact>
    Public Sub EscapeStopsAGameWithoutAResult()
        UI.Reset()
        Dim f As frmMain = UI.NewMain(0)
        UI.Press(f, "1"c)
        UI.Press(f, UI.RightKey(f))
        ' ChrW(27) is Escape.
        UI.Press(f, ChrW(27))
        Assert.False(f.Timer1.Enabled)
        Assert.Equal("Hit any key～", f.lblQuestion.Text)
        Assert.True(f.cmbMode.Enabled)
        Assert.Empty(UI.Shown)
        ' Stopping with Escape saves no score, so mode0 keeps the empty value Reset wrote.
        Assert.Equal("", GetSetting("Keisanou2", "UserData", "mode0", ""))
        f.Close()
    End Sub

    ' Plays a game in the current mode: right answers, then wrong ones until the bar is empty.
    Friend Shared Sub Play(ByVal f As frmMain, ByVal rights As Integer)
        ' Any key starts a game; a space is used here.
        UI.Press(f, " "c)
        For i As Integer = 1 To rights
            UI.Press(f, UI.RightKey(f))
        Next
        ' The loop ends only when the game stops its timer. In the timed modes the growing
        ' penalties always bring that about.
        Do While f.Timer1.Enabled
            UI.Press(f, UI.WrongKey(f))
        Loop
    End Sub

    <Fact>
    Public Sub OnlyAScoreAboveTheSavedOneIsSavedAndOffersTheEntry()
        ' The saved score for mode 1 is 1, so a game with 2 right answers beats it.
        UI.Reset("", "1")
        Dim f As frmMain = UI.NewMain(1)
        Dim entry As Boolean
        Dim readResult As Action(Of Form) = Sub(r)
                                                entry = CType(r, frmResult).btnEntry.Enabled
                                                CType(r, frmResult).btnClose.PerformClick()
                                            End Sub
        ' Closing the result window while the entry is still offered asks for confirmation, and
        ' the third handler answers Yes.
        UI.WhenShown(Sub(m) UI.Click(m, "OK"), readResult, Sub(m) UI.Click(m, "Yes"))
        Play(f, 2)
        Assert.Equal(New String() {"MessageBoxForm 最高得点！", "frmResult ", "MessageBoxForm ご注意！"}, UI.Shown)
        Assert.True(entry)
        Assert.Equal("2", GetSetting("Keisanou2", "UserData", "mode1", ""))
        Assert.Equal("2", f.lblHiScore.Text)

        UI.Shown.Clear()
        UI.WhenShown(readResult)
        ' The second game again scores 2, which is not above the saved 2. So there is no
        ' high-score message, no entry offer and no new setting.
        Play(f, 2)
        Assert.Equal(New String() {"frmResult "}, UI.Shown)
        Assert.False(entry)
        Assert.Equal("2", GetSetting("Keisanou2", "UserData", "mode1", ""))
        f.Close()
    End Sub

    <Fact>
    Public Sub PracticeMachinesAskTheirOperationWithoutATimer()
        UI.Reset()
        For Each machine As KeyValuePair(Of Integer, String) In New Dictionary(Of Integer, String) From {{4, "＋"}, {5, "－"}, {6, "×"}}
            Dim f As frmMain = UI.NewMain(machine.Key)
            UI.Press(f, "x"c)
            Assert.False(f.Timer1.Enabled)
            For i As Integer = 1 To 5
                Assert.Contains(machine.Value, f.lblQuestion.Text)
                ' The pause lets some milliseconds pass between answers, so the timing shown in
                ' the title is measured over a real interval.
                Threading.Thread.Sleep(20)
                UI.Press(f, UI.RightKey(f))
                Assert.Matches("^\d+ミリ秒 < 30秒：\d+回ペース >$", f.lblTitle.Text)
            Next
            Assert.Equal(5, g_nScore)
            UI.Press(f, ChrW(27))
            Assert.Equal("Hit any key～", f.lblQuestion.Text)
            f.Close()
        Next
        Assert.Empty(UI.Shown)
    End Sub

    <Fact>
    Public Sub ClearingTheHighScoreAsksFirst()
        UI.Reset("7")
        Dim f As frmMain = UI.NewMain(0)
        UI.WhenShown(Sub(m) UI.Click(m, "No"))
        f.btnClear.PerformClick()
        Assert.Equal("7", GetSetting("Keisanou2", "UserData", "mode0", ""))
        UI.WhenShown(Sub(m) UI.Click(m, "Yes"))
        f.btnClear.PerformClick()
        Assert.Equal("0", f.lblHiScore.Text)
        Assert.Equal("0", GetSetting("Keisanou2", "UserData", "mode0", ""))
        ' Both clicks ask first, under the same caption, whichever answer is given.
        Assert.Equal(New String() {"MessageBoxForm ハイスコアーのクリア", "MessageBoxForm ハイスコアーのクリア"}, UI.Shown)
        f.Close()
    End Sub

    <Fact>
    Public Sub HighScoresOfAllThreeTimedModesOpenTheHiddenMode()
        ' With 444 as the third timed mode's score the hidden mode stays closed; 445 opens it
        ' below.
        UI.Reset("50", "135", "444")
        UI.RunMain(Sub(f)
                   End Sub)
        Assert.False(g_bGod)

        UI.Reset("50", "135", "445")
        Dim items As Integer, msg As String = "", mode As Integer
        UI.RunMain(Sub(f)
                       items = f.cmbMode.Items.Count
                       msg = f.lblMsg.Text
                       f.cmbMode.SelectedIndex = 4
                       mode = g_nMode
                       f.cmbMode.SelectedIndex = 3
                       ' A key press starts the hidden mode, which sets g_nTime to 900.
                       UI.Press(f, "1"c)
                   End Sub)
        Assert.True(g_bGod)
        Assert.Equal(8, items)
        Assert.Equal("神の力をお示し下さい。", msg)
        Assert.Equal(4, mode)
        Assert.Equal(3, g_nMode)
        Assert.Equal(900, g_nTime)
        g_bGod = False
    End Sub

End Class
