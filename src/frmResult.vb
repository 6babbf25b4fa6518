''' <summary>
''' Shows the results of a finished session, working entirely from shared global state. On load it
''' fills the statistics labels and the mistake list, writes formatted rate strings back into
''' globals, picks a weakest operator and sizes the scroll bar. Pic_Paint then draws one bar per
''' answer from g_nInt and g_bRes, starting at HSBar.Value, and every change of that value repaints
''' the chart. While g_bHiScore is set, closing asks for confirmation and the entry button opens
''' frmEntry.
''' </summary>
Public Class frmResult

#Region " 定数定義 "
    Const cCHIGH As Integer = 200 'Pic の縦幅
#End Region

    ''' <summary>
    ''' One handler serves both buttons and branches on the sender's Name, so renaming either button
    ''' in the designer silently stops its branch from running.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, btnEntry.Click
        Select Case sender.Name
            Case "btnClose"
                If g_bHiScore Then
                    If MsgBox("※ハイスコアは今しかエントリーできません。" & vbNewLine & "エントリーせずにウィンドウを閉じますか？", _
                        MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "ご注意！") = MsgBoxResult.No Then Exit Sub
                End If
                Me.Close()
            Case "btnEntry"
                Dim EntryWindow As New frmEntry()
                EntryWindow.ShowDialog()
                EntryWindow.Dispose()
                ' The button stays enabled only if g_bHiScore is still true after the modal entry
                ' dialog returns.
                btnEntry.Enabled = g_bHiScore
        End Select
    End Sub

    Private Sub Pic_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic.Paint
        Dim g As Graphics
        Dim penO As Pen, penX As Pen, penL As Pen

        penO = New Pen(Color.Blue, 1)                                   '正解棒の設定
        penX = New Pen(Color.Red, 1)                                    '不正解棒の設定
        penL = New Pen(Color.LightGray, 1)                              'ガイドライン用

        Dim i As Integer, j As Integer, h As Integer
        Dim intCASpan As Integer                                        '棒の間隔を格納

        ' This span must match the one computed in frmResult_Load, or the scroll range and the
        ' drawn bars disagree.
        Select Case g_nMode
            Case gcBAS_MODE 'スタンダードモード
                intCASpan = 4                                           '表示棒間隔が４ピクセル
            Case Else
                intCASpan = 2                                           '表示棒間隔が２ピクセル
        End Select

        g = e.Graphics
        With g 'ガイドラインの表示
            ' The bar scale is 10 ms per pixel with a 200-pixel baseline, so a 1500 ms guide is
            ' 150 pixels tall and its top sits at 200 - 150 = 50.
            .DrawLine(penL, 0, 50, Pic.Width, 50)                       '1.5秒
            .DrawLine(penL, 0, 1 * cCHIGH \ 2, Pic.Width, 1 * cCHIGH \ 2)        '1.0秒
            .DrawLine(penL, 0, 3 * cCHIGH \ 4, Pic.Width, 3 * cCHIGH \ 4)        '0.5秒
        End With

        j = 0 '棒の位置を原点に

        For i = HSBar.Value To g_nAnswerCnt - 1
            ' The division gives a Double that is rounded into the Integer h, so 1234 ms becomes a
            ' bar 123 pixels high, drawn upward from the bottom edge.
            h = g_nInt(i) / 10                                          '大描画領域に対する表示比率(1画素≒10ms)
            '線を引く。
            g.DrawLine(IIf(g_bRes(i), penO, penX), _
                        j * intCASpan + 1, cCHIGH - h, _
                        j * intCASpan + 1, cCHIGH)
            ' j counts bars drawn rather than answer indices, so the first visible answer always
            ' sits at x = 1 whatever the scroll position.
            j += 1
        Next i

        penL.Dispose()
        penX.Dispose()
        penO.Dispose()
    End Sub

    Private Sub frmResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim strTab As String

        If g_bGod Then lblWList.Text = "- お間違いリスト -"            '難問モードの時のみ

        '苦手な演算を探す
        Dim intFW As Integer            '失敗の合計

        ' The total is taken before the slowest-question bonus below is added, so the mistake list
        ' shows only real failures.
        intFW = g_nFPCnt + g_nFMCnt + g_nFBCnt

        Dim dblRT As Double             '１時間問題開始→最後尾が解かれる瞬間
        Dim strCount As String, strCorrect As String        '正解数　/　正解率のテキストを入れる

        dblRT = g_lRealTime / 1000
        g_strSeikairitu = ""            '有効な正解率のストリング
        g_strAvSpeed = ""               '平均回答速度
        g_strAvTime = ""                '平均回答時間
        g_strPace = ""                  '解答ペース

        ' Both guards prevent division by zero; when either fails, the rate globals stay as empty
        ' strings.
        If g_nAnswerCnt > 0 And dblRT > 0 Then

            strCorrect = Format(g_nScore * 100 / g_nAnswerCnt, "0.0#")          '正解率
            strCount = g_nScore & "/" & g_nAnswerCnt                            '正解/全問

            g_strSeikairitu = strCorrect & "," & strCount                       '履歴書込み用
            lblSeikai.Text = strCorrect & "％ (" & strCount & ")"               'ラベルに代入

            lblScore.Text = g_nScore                                            'スコア

            g_strAvSpeed = Format(g_nAnswerCnt / dblRT, "0.0#")                 '問/秒
            lblAvSpeed.Text = g_strAvSpeed & "問／秒"
            g_strAvTime = Format((dblRT * 1000) / g_nAnswerCnt, "0.0#")         'ms/問
            lblAvTime.Text = g_strAvTime & "ミリ秒"
            ' The answer rate is scaled by g_nTime, giving for example 30 answers in 20 s with
            ' g_nTime 60 as a pace of 90.
            g_strPace = CStr(CInt(g_nAnswerCnt * g_nTime / dblRT))              '○問ぺース
            lblPace.Text = "（" & g_strPace & "問ペース）"

            If g_nMinInt <> 0 Then lblMinInt.Text = "< " & g_strMinQt & " > " & CStr(g_nMinInt) & "ミリ秒"  '最も短い回答時間
            lblMaxInt.Text = "< " & g_strMaxQt & " > " & CStr(g_nMaxInt) & "ミリ秒"  '最も長い回答時間
        End If

        If g_bHiScore Then lblScore.ForeColor = Color.Red               'ハイスコアの場合
        btnEntry.Enabled = g_bHiScore                                   'ボタン有効/無効

        ' The slowest question's operator gets 3 extra misses in the global counters, so it counts
        ' toward the weakest operator even without wrong answers.
        If InStr(g_strMaxQt, "×") Then
            g_nFBCnt = g_nFBCnt + 3                                 'かけ算のミスカウンター
        ElseIf InStr(g_strMaxQt, "－") Then
            g_nFMCnt = g_nFMCnt + 3                                 'ひき算のミスカウンター
        Else
            g_nFPCnt = g_nFPCnt + 3                                 'たし算のミスカウンター
        End If

        ' An operator is shown only when its count beats the others by more than 5. For example, +
        ' 10, − 2 and × 3 gives ＋, but + 10, − 2 and × 8 gives なし.
        If g_nFPCnt > g_nFMCnt + 5 Then
            If g_nFPCnt > g_nFBCnt + 5 Then                         '＋の数が－や×より５以上大きければ
                lblWeakPoint.Text = "＋"                            '＋
            ElseIf g_nFPCnt + 5 < g_nFBCnt Then                    '＋の数より×の数が大きければ
                lblWeakPoint.Text = "×"                            '×
            Else
                lblWeakPoint.Text = "なし"
            End If
        ElseIf g_nFPCnt + 5 < g_nFMCnt Then                         '－の数より＋が小さければ
            If g_nFMCnt > g_nFBCnt + 5 Then                         '   －の数が×より５以上大きければ
                '   －の表示
                lblWeakPoint.Text = "－"                            '－
            ElseIf g_nFMCnt + 5 < g_nFBCnt Then                     '  －の数より×の数が大きければ
                lblWeakPoint.Text = "×"                            '×
            Else
                lblWeakPoint.Text = "なし"
            End If
        Else
            '×
            If g_nFPCnt + 5 < g_nFBCnt Then                 '   ×の数が＋より５以上大きければ
                lblWeakPoint.Text = "×"
            Else
                lblWeakPoint.Text = "なし"
            End If
        End If

        If intFW > 0 Then
            For i = 1 To intFW
                ' Column 0 is padded by its length (7 characters gets two spaces, 8 gets one,
                ' longer gets none), so the second column lines up. The loop starts at 1, so the
                ' array is read from index 1.
                Select Case g_strWrong(i, 0).Length
                    Case 7
                        strTab = "  "
                    Case 8
                        strTab = " "
                    Case Else
                        strTab = ""
                End Select

                lstWrong.Items.Add("  " & g_strWrong(i, 0) & strTab & " " & g_strWrong(i, 1))
            Next i
        End If

        ' At 2 pixels per bar the 368-pixel box holds about 182 bars, and at 4 pixels in the
        ' standard mode about 91. The scroll bar stops at Maximum - 9, so 179 (or 89) bars show at
        ' its end. For example, 200 answers at 2 pixels gives Maximum 30.
        Dim intCASpan As Integer = IIf(g_nMode = gcBAS_MODE, 4, 2)       '棒の間隔(Pic_Paint と同じ)
        If g_nAnswerCnt > 362 \ intCASpan Then
            HSBar.Maximum = g_nAnswerCnt + 9 - 358 \ intCASpan
        Else
            HSBar.Enabled = False
        End If
    End Sub

    Private Sub HSBar_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HSBar.Scroll
    End Sub

    Private Sub HSBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSBar.ValueChanged
        ' Refresh forces an immediate repaint, so the chart redraws starting from the new first
        ' bar.
        Pic.Refresh()
    End Sub

End Class
