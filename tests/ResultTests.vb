Imports System.Collections.Generic
Imports System.Drawing

Public Class ResultTests

    <Fact>
    Public Sub ResultWindowShowsTheGameFromItsEnd()
        ' The saved score of 1000 is not beaten, so only the result window appears.
        UI.Reset("1000")
        Dim f As frmMain = UI.NewMain(0)
        Dim r As frmResult = Nothing, labels As String = "", mistakes As Integer, scroll As Boolean, scrollMax As Integer
        UI.WhenShown(Sub(w)
                         r = w
                         labels = String.Join("|", r.lblSeikai.Text, r.lblScore.Text, r.lblAvSpeed.Text, r.lblAvTime.Text, r.lblPace.Text, r.lblMinInt.Text, r.lblMaxInt.Text, r.lblWeakPoint.Text)
                         mistakes = r.lstWrong.Items.Count
                         scroll = r.HSBar.Enabled
                         scrollMax = r.HSBar.Maximum
                         r.btnClose.PerformClick()
                     End Sub)
        ' After 100 right answers the wrong answers cost 1, 1, 1, 1, 30 and 50, a total of 84. 84
        ' × 5 = 420 tenths empties the bar on the sixth, so there are 106 answers with 6 wrong,
        ' and 100/106 = 94.34%.
        GameTests.Play(f, 100)
        f.Close()

        Assert.StartsWith("94.34％ (100/106)|100|", labels)
        Assert.Matches("\|[\d.]+問／秒\|[\d.]+ミリ秒\|（\d+問ペース）\|(< .+ > \d+ミリ秒|無効)\|< .+ > \d+ミリ秒\|(＋|－|×|なし)$", labels)
        Assert.Equal(6, mistakes)
        ' 106 bars 4 pixels apart overflow the box; at the scroll bar's end the last 89 show.
        Assert.True(scroll)
        ' With 106 bars the scroll range runs to 106 − 80 = 26.
        Assert.Equal(106 - 80, scrollMax)
        Assert.True(r.IsDisposed)
    End Sub

    ' Opens the result window on the globals as a game leaves them, and closes it.
    Private Function Result(ByVal plus As Integer, ByVal minus As Integer, ByVal times As Integer, ByVal slowest As String) As frmResult
        UI.Reset()
        g_nAnswerCnt = 0
        g_bHiScore = False
        ' The counts of mistakes by operation, and the slowest question, from which the window
        ' judges the weak point.
        g_nFPCnt = plus
        g_nFMCnt = minus
        g_nFBCnt = times
        g_strMaxQt = slowest
        ' One mistake row, starting at index 1, is filled for each counted mistake, so the list
        ' shows exactly that many lines.
        For i As Integer = 1 To plus + minus + times
            g_strWrong(i, 0) = "1 ＋ 2 ?"
            g_strWrong(i, 1) = "9"
        Next
        Dim r As New frmResult
        ' Show runs the form's Load, which fills the labels. The closed form is returned so its
        ' controls can still be read.
        r.Show()
        r.Close()
        Return r
    End Function

    <Fact>
    Public Sub WeakOperationMustLeadTheOthersByMoreThanFive()
        ' The slowest question adds 3 to its operation's count.
        Assert.Equal("＋", Result(9, 0, 0, "").lblWeakPoint.Text)
        Assert.Equal("－", Result(0, 9, 0, "").lblWeakPoint.Text)
        ' Six mistakes plus 3 for the slowest "×" question give 9.
        Assert.Equal("×", Result(0, 0, 6, "1 × 2 ?").lblWeakPoint.Text)
        ' Twenty against 9 is a lead of 11.
        Assert.Equal("×", Result(9, 0, 20, "").lblWeakPoint.Text)
        Assert.Equal("×", Result(0, 9, 20, "").lblWeakPoint.Text)
        ' A tie leads by 0, so no operation is named.
        Assert.Equal("なし", Result(9, 0, 9, "").lblWeakPoint.Text)
        Assert.Equal("なし", Result(2, 2, 2, "").lblWeakPoint.Text)
    End Sub

    <Fact>
    Public Sub GraphBarsStandFourPixelsApartInTheStandardModeOnly()
        Dim spans As New List(Of Integer)
        For Each mode As Integer In New Integer() {0, 1}
            ' Set before Result because Result's Reset leaves g_nMode as it is.
            g_nMode = mode
            Dim r As frmResult = Result(0, 0, 0, "")
            ' Set after the window is built, because DrawToBitmap repaints from the globals as
            ' they are at that moment.
            g_nAnswerCnt = 3
            For i As Integer = 0 To 2
                g_nInt(i) = 1000
                g_bRes(i) = True
            Next
            Dim image As New Bitmap(r.Pic.Width, r.Pic.Height)
            r.Pic.DrawToBitmap(image, New Rectangle(0, 0, image.Width, image.Height))
            Dim bars As New List(Of Integer)
            For x As Integer = 0 To image.Width - 1
                ' Only pixels on one row, 20 below the middle, are sampled, where the bars are
                ' expected to be blue.
                If image.GetPixel(x, image.Height \ 2 + 20).ToArgb() = Color.Blue.ToArgb() Then bars.Add(x)
            Next
            Assert.Equal(3, bars.Count)
            spans.Add(bars(1) - bars(0))
        Next
        ' The bars are 4 pixels apart in mode 0 and 2 pixels apart in mode 1.
        Assert.Equal(New Integer() {4, 2}, spans)
    End Sub

    <Fact>
    Public Sub WithoutAnswersTheFiguresStayInvalidAndListTheMistakesOnly()
        ' With no answers counted, the rate and pace stay invalid, but the two mistake rows are
        ' still listed.
        Dim r As frmResult = Result(0, 2, 0, "")
        Assert.Equal("無効", r.lblSeikai.Text)
        Assert.Equal("無効", r.lblPace.Text)
        Assert.Equal("", g_strSeikairitu)
        Assert.Equal(2, r.lstWrong.Items.Count)
        Assert.Equal("  1 ＋ 2 ?   9", r.lstWrong.Items(0))
        Assert.False(r.HSBar.Enabled)
        Assert.False(r.btnEntry.Enabled)
    End Sub

    <Fact>
    Public Sub ClosingBeforeTheEntryAsksFirst()
        ' Used here only for its reset of the globals. g_bHiScore is set afterwards so that
        ' closing asks first.
        Result(0, 0, 0, "")
        g_bHiScore = True
        Dim r As New frmResult, open As Boolean
        UI.WhenShown(Sub(w)
                         r.btnClose.PerformClick()
                         open = r.Visible
                         r.btnClose.PerformClick()
                     End Sub, Sub(m) UI.Click(m, "No"), Sub(m) UI.Click(m, "Yes"))
        r.ShowDialog()
        r.Dispose()
        Assert.True(open)
        Assert.Equal(New String() {"frmResult ", "MessageBoxForm ご注意！", "MessageBoxForm ご注意！"}, UI.Shown)
        Assert.True(r.btnEntry.Enabled)
    End Sub

End Class
