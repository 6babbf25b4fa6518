Imports System.Diagnostics

Public Class EntryTests

    ''' <summary>
    ''' The same port is used for the proxy variable and for the server's command-line argument, so
    ''' the program's requests reach that server.
    ''' </summary>
    Private Const PORT As String = "18089"

    Shared Sub New()
        ' The program reaches the ranking stand-in as its proxy, as the README starts it.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & PORT)
    End Sub

    <Fact>
    Public Sub NewHighScoreIsEnteredInTheRanking()
        UI.Reset()
        g_strUserID = "123"
        ' The server runs from the test assembly's folder. Its standard output is redirected so
        ' the test can wait for its start line and then read the entry it logs.
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", "RankingServer.exe " & PORT) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = IO.Path.GetDirectoryName(GetType(EntryTests).Assembly.Location)})
        Dim f As frmMain
        Dim rank As String = "", entryAfter As Boolean = True
        Try
            ' Blocks until the server prints its listening line, so the first POST does not arrive
            ' before the listener is up.
            server.StandardOutput.ReadLine()
            f = UI.NewMain(0)
            ' The handlers are taken in the order the modal windows appear: the high-score
            ' message, the result window, the entry window and then the completion message.
            UI.WhenShown(Sub(m) UI.Click(m, "OK"),
                         Sub(w)
                             Dim r As frmResult = w
                             r.btnEntry.PerformClick()
                             entryAfter = r.btnEntry.Enabled
                             r.btnClose.PerformClick()
                         End Sub,
                         Sub(w)
                             Dim e As frmEntry = w
                             e.txtName.Text = "太郎"
                             e.btnEntry.PerformClick()
                         End Sub,
                         Sub(m)
                             rank = UI.MessageText(m)
                             UI.Click(m, "OK")
                         End Sub)
            ' Three right answers give a score of 3, which is the score the server log must show.
            GameTests.Play(f, 3)
            f.Close()
        Finally
            ' Kill is in Finally, so a failing step does not leave the port taken for the next
            ' run.
            server.Kill()
        End Try

        Assert.Equal(New String() {"MessageBoxForm 最高得点！", "frmResult ", "frmEntry お名前を入れてエントリー", "MessageBoxForm エントリー完了"}, UI.Shown)
        ' A freshly started server holds only this entry for mode 0, so the rank is 1 of 1.
        Assert.Equal("1位 / 1人中", rank)
        Assert.False(g_bHiScore)
        Assert.False(entryAfter)
        ' The start line was read earlier, so the next line in the server's output is the entry it
        ' logged.
        Assert.Equal("mode 0: 太郎 (123) 3", server.StandardOutput.ReadLine())
    End Sub

    <Fact>
    Public Sub AnEmptyNameOrNoServerKeepsTheEntryOpen()
        UI.Reset()
        ' Set beforehand so the later assertion shows that neither failure clears it.
        g_bHiScore = True
        Dim texts As New Collections.Generic.List(Of String), open As Boolean
        Dim e As New frmEntry
        Dim readMessage As Action(Of Form) = Sub(m)
                                                 texts.Add(UI.MessageText(m))
                                                 UI.Click(m, "OK")
                                             End Sub
        ' One handler drives the entry window, and the two readMessage handlers take the message
        ' boxes it raises: first the empty-name warning, then the failed connection. Nothing
        ' listens on the proxy port in this test.
        UI.WhenShown(Sub(w)
                         e.btnEntry.PerformClick()
                         e.txtName.Text = "花子"
                         e.btnEntry.PerformClick()
                         ' Read after both failed attempts and before Cancel, so it shows whether
                         ' the window stayed open.
                         open = e.Visible
                         e.btnCancel.PerformClick()
                     End Sub, readMessage, readMessage)
        e.ShowDialog()
        e.Dispose()
        Assert.True(open)
        Assert.True(g_bHiScore)
        Assert.Equal("お名前を入力して下さい。", texts(0))
        Assert.StartsWith("エントリーできませんでした。", texts(1))
        Assert.Equal(3, UI.Shown.Count)
    End Sub

End Class
