''' <summary>
''' A timed mental-arithmetic game form: each question joins two random small numbers with plus,
''' minus or times, and the player answers with one key, the last digit of the result without its
''' sign. While idle, any key except Esc calls StartGame, which resets the shared global counters,
''' makes the first question and, outside practice modes, enables Timer1. While running, each key is
''' timed, scored and logged into global arrays, then a new question is made. TimerEvent runs from
''' Timer1 and after each key; it shrinks the value drawn by Pic1_Paint and, at zero, saves any high
''' score, shows frmResult and calls FinishGame. The mode combo box sets g_nMode, which selects the
''' time limit, the operations, the practice flag and the high-score slot.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Expected digit 0–9 for the current question, set by MakeQuestion and compared as text with
    ''' the typed key.
    ''' </summary>
    Dim m_nAnswer As Integer
    ''' <summary>
    ''' True from StartGame until FinishGame or timeout; it picks the KeyPress branch and gates
    ''' TimerEvent.
    ''' </summary>
    Dim m_bStart As Boolean
    ''' <summary>
    ''' TickCount at start; TimerEvent measures elapsed tenths of a second from it.
    ''' </summary>
    Dim m_nStartTime As Integer
    ''' <summary>
    ''' Consecutive wrong answers; a correct key resets it, and it drives the escalating penalty.
    ''' </summary>
    Dim m_nCWrongCnt As Integer
    ''' <summary>
    ''' TickCount when the current question appeared; each answer's interval is measured from it.
    ''' </summary>
    Dim m_nPrevTime As Integer
    ''' <summary>
    ''' Remaining value from TimerEvent, in tenths of a second less penalties; 0 makes Pic1_Paint
    ''' draw only the main line.
    ''' </summary>
    Dim m_nValue As Integer
    ''' <summary>
    ''' Starting value, g_nTime * 10, so 30 seconds gives 300.
    ''' </summary>
    Dim m_nMaxValue As Integer
    Dim m_bPractice As Boolean
    Dim m_nOpType As Integer

    ''' <summary>
    ''' Setting SelectedIndex fires cmbMode_SelectedIndexChanged, which loads the mode 0 score
    ''' before FinishGame sets the idle state. The entry added only when g_bGod is set sits at index
    ''' 3, shifting every later entry.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TT.SetToolTip(btnClear, "ハイスコアをクリアー。")
        TT.SetToolTip(btnGarvoVan, "サンプルソフトのホームページを表示。")
        TT.SetToolTip(btnRanking, "インターネット上のランキングを表示。")

        Dim items As ComboBox.ObjectCollection = cmbMode.Items

        items.Add("30秒間激走モード")
        items.Add("90秒間耐久モード")
        items.Add("5分間天昇モード")
        If g_bGod = True Then
            items.Add("計算神モード")
        End If
        items.Add("計算王養成マシン")
        items.Add("足し算マシン")
        items.Add("引き算マシン")
        items.Add("掛け算マシン")

        cmbMode.SelectedIndex = 0
        FinishGame()

    End Sub

    Private Sub frmMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        Dim strKey As String
        Dim nDiff As Integer

        strKey = e.KeyChar

        If m_bStart = True Then
            ' The interval is stored at slot g_nAnswerCnt before the Esc check, so Esc writes a
            ' slot without advancing the count.
            nDiff = System.Environment.TickCount - m_nPrevTime

            If m_bPractice = False Then
                g_nInt(g_nAnswerCnt) = nDiff
            ElseIf nDiff = 0 Then
                lblTitle.Text = "いや～ん。"
            Else
                lblTitle.Text = nDiff.ToString() + "ミリ秒 < 30秒：" + Format(30000 / nDiff, "#") + "回ペース >"
            End If

            If Asc(strKey) = 27 Then        'ESCキー
                FinishGame()
                Exit Sub
            End If

            ' ASCII 48–57 are the digits; any other key shows a placeholder and can never match
            ' the answer.
            If 48 <= Asc(strKey) And Asc(strKey) <= 57 Then     '数値キーの場合？
                lblAnswer.Text = strKey
            Else
                lblAnswer.Text = "あ"
            End If

            If g_nMaxInt < nDiff Then
                g_nMaxInt = nDiff
                g_strMaxQt = lblQuestion.Text
            End If

            If strKey = m_nAnswer.ToString() Then
                ' The fastest time counts only correct answers not following a miss; g_nMinInt = 0
                ' means none has been recorded yet.
                If m_nCWrongCnt = 0 And (nDiff < g_nMinInt Or g_nMinInt = 0) Then
                    g_nMinInt = nDiff
                    g_strMinQt = lblQuestion.Text
                End If
                lblAnswer.ForeColor = Color.Blue
                g_nScore += 1
                m_nCWrongCnt = 0

                If m_bPractice = False Then
                    g_bRes(g_nAnswerCnt) = True
                End If
            Else
                Beep()
                lblAnswer.ForeColor = Color.Red
                If m_bPractice = False Then
                    g_bRes(g_nAnswerCnt) = False
                    m_nCWrongCnt += 1

                    ' The first four consecutive misses add 1, the fifth adds 30 and each later
                    ' one adds 50. TimerEvent takes 5 tenths per point, so a fifth miss in a row
                    ' costs 15 seconds.
                    If m_nCWrongCnt = 5 Then
                        g_nWrong += 30
                    ElseIf m_nCWrongCnt > 5 Then
                        g_nWrong += 50
                    Else
                        g_nWrong += 1
                    End If

                    Select Case m_nOpType
                        Case 0
                            g_nFPCnt += 1
                        Case 1
                            g_nFMCnt += 1
                        Case 2
                            g_nFBCnt += 1
                    End Select
                    ' Rows are indexed by the running total of wrong answers, so the first is row
                    ' 1; each row holds the question text and the key typed.
                    g_strWrong(g_nFPCnt + g_nFMCnt + g_nFBCnt, 0) = lblQuestion.Text
                    g_strWrong(g_nFPCnt + g_nFMCnt + g_nFBCnt, 1) = strKey
                End If
            End If

            g_nAnswerCnt += 1

            MakeQuestion()
            ' Taken after MakeQuestion so building the question is not counted in the next
            ' interval.
            m_nPrevTime = System.Environment.TickCount
        Else
            ' Esc while idle ends the whole application.
            If Asc(strKey) = 27 Then
                End
            End If
            StartGame()
            Me.Focus()
            e.Handled = True
        End If
        ' Run here too so penalties show on the bar at once, not only on the next tick.
        TimerEvent()
    End Sub

    Private Sub MakeQuestion()

        Dim nOp1 As Integer
        Dim nOp2 As Integer
        Dim nOpType As Integer
        Dim dtNow As Date
        Dim strOp() As String = New String() {"＋", "－", "×"}

        ' Rnd gives 0 to below 1 and CType rounds, so operands range 0–10 with 0 and 10 half as
        ' likely; the operation and each operand reseed from the current time.
        Randomize(Now.ToOADate() * 3)
        nOp1 = CType(Rnd() * 10, Integer)

        Randomize(Now.ToOADate())
        Select Case g_nMode
            Case 0, 1, 2, 3, 4
                ' Rounding Rnd() * 2 gives subtraction about half the time and the other two a
                ' quarter each; modes 5–7 fix one operation.
                nOpType = CType(Rnd() * 2, Integer)
            Case 5
                nOpType = 0
            Case 6
                nOpType = 1
            Case 7
                nOpType = 2
        End Select

        dtNow = Now
        Randomize(dtNow.ToOADate() * (dtNow.ToOADate() Mod 50))
        nOp2 = CType(Rnd() * 10, Integer)

        lblQuestion.Text = nOp1.ToString() + " " + strOp(nOpType) + " " + nOp2.ToString() + " ?"

        Select Case nOpType
            Case 0
                m_nAnswer = nOp1 + nOp2
            Case 1
                m_nAnswer = nOp1 - nOp2
            Case 2
                m_nAnswer = nOp1 * nOp2
        End Select

        ' VB Mod keeps the dividend's sign, so Abs is needed: 3 − 8 = −5 gives 5, 7 × 8 = 56 gives
        ' 6, 10 + 10 gives 0.
        m_nAnswer = Math.Abs(m_nAnswer Mod 10)
        m_nOpType = nOpType
    End Sub

    Private Sub StartGame()

        ' Mode 3 and every later mode get 900 seconds; practice modes never start the timer, so
        ' the limit only scales the bar.
        If g_nMode = 0 Then
            g_nTime = 30
        ElseIf g_nMode = 1 Then
            g_nTime = 90
        ElseIf g_nMode = 2 Then
            g_nTime = 300
        Else
            g_nTime = 900
        End If

        m_nMaxValue = g_nTime * 10

        ' Shared globals filled during play are cleared here, so each run starts from zero.
        g_nAnswerCnt = 0
        g_nScore = 0
        g_nWrong = 0
        m_nCWrongCnt = 0
        g_nMaxInt = 0
        g_nMinInt = 0
        g_strMaxQt = ""
        g_strMinQt = ""
        g_nFPCnt = 0
        g_nFMCnt = 0
        g_nFBCnt = 0
        g_bDNKey = False
        g_bNPKey = False

        lblAnswer.Text = ""

        cmbMode.Enabled = False
        btnClear.Enabled = False
        btnGarvoVan.Enabled = False
        btnRanking.Enabled = False
        lblHiCaption.ForeColor = Color.DarkGray
        lblHiScore.ForeColor = Color.DarkGray
        lblTitle.ForeColor = Color.DarkGray

        If g_bGod = True Then
            lblMsg.Text = "ESCキーを押すと途中で棄権します。"
        Else
            lblMsg.Text = "ESCキーを押すと途中で棄権します。"
        End If

        ' The question is made before the timestamps so the first interval starts when it is
        ' shown.
        MakeQuestion()

        m_nStartTime = System.Environment.TickCount
        m_nPrevTime = System.Environment.TickCount
        m_bStart = True
        If m_bPractice = False Then
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to idle; it runs at load, on Esc and on timeout. Zeroing m_nValue before
    ''' Refresh makes the bar draw only the main line.
    ''' </summary>
    Private Sub FinishGame()

        Timer1.Enabled = False
        m_bStart = False

        lblQuestion.Text = "Hit any key～"
        lblHiCaption.ForeColor = Color.White
        lblHiScore.ForeColor = Color.White
        lblTitle.ForeColor = Color.White
        lblAnswer.ForeColor = Color.Black
        lblAnswer.Text = "!!"

        If g_bGod = True Then
            lblMsg.Text = "神の力をお示し下さい。"
        Else
            lblMsg.Text = "何かキーを押すと突然開始します。"
        End If

        lblTitle.Text = "計算王２ " + g_strVer + "  Copyright(C) 2004 Sample Soft Co.,Ltd."

        cmbMode.Enabled = True
        btnClear.Enabled = True
        btnGarvoVan.Enabled = True
        btnRanking.Enabled = True
        cmbMode.Focus()

        m_nValue = 0
        Pic1.Refresh()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TimerEvent()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons, told apart by the late-bound sender.Name.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click, btnGarvoVan.Click, btnRanking.Click

        Select Case sender.Name
            Case "btnClear"
                If MsgBox("ハイスコアをクリアします。間違えてクリアするととても残念です。" + vbCrLf + "本当にクリアしますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "ハイスコアーのクリア") = MsgBoxResult.Yes Then
                    ' Clearing stores 0 in the current mode's slot; SaveScore writes nothing for
                    ' modes past 3.
                    lblHiScore.Text = 0
                    SaveScore()
                End If
            Case "btnGarvoVan"
                If m_bStart = False Then
                    System.Diagnostics.Process.Start("http://www.samplesoft.example/")
                End If
            Case "btnRanking"
                System.Diagnostics.Process.Start("http://www.samplesoft.example/ranking/keisanou2/?id=" + g_strUserID)
        End Select
    End Sub

    Private Sub TimerEvent()

        Dim nValue As Integer

        If m_bStart = False Or m_bPractice = True Then
            Exit Sub
        End If

        ' Start value less elapsed tenths less 5 per penalty point: 30 seconds, 12 elapsed and
        ' g_nWrong 2 give 300 − 120 − 10 = 170.
        nValue = CType(m_nMaxValue - (System.Environment.TickCount - m_nStartTime) / 100 - g_nWrong * 5, Integer)
        m_nValue = nValue
        Pic1.Refresh()

        If nValue <= 0 Then
            m_bStart = False
            Timer1.Enabled = False
            g_lRealTime = System.Environment.TickCount - m_nStartTime
            ' The label holds a number here, since LoadScore turns an empty setting into 0 and
            ' "---" appears only in practice modes, where this code never runs.
            If g_nScore > CType(lblHiScore.Text, Integer) Then
                g_bHiScore = True
                lblHiScore.Text = g_nScore.ToString()
                SaveScore()
                MsgBox("おめでとうございます！！！" + vbCrLf + _
                       "最高得点が記録されました。" + vbCrLf + _
                       "あなたのスコアは " + g_nScore.ToString() + " です。" + vbCrLf + _
                       "この後表示される画面中のエントリーボタンで" + _
                       "インターネットランキングにエントリーできます。" + vbCrLf + _
                       "※今しかエントリーできませんので要注意。", MsgBoxStyle.Information, "最高得点！")

            Else
                g_bHiScore = False
            End If
            ' The result window is modal, so FinishGame runs only after it closes.
            Dim ResultWindow As New frmResult
            ResultWindow.ShowDialog(Me)
            ResultWindow.Dispose()

            FinishGame()
        End If
    End Sub

    Private Sub Pic1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic1.Paint

        Dim nValue As Integer
        Dim pnMain As Pen
        Dim pnSub As Pen

        If g_bGod = True Then
            pnMain = New System.Drawing.Pen(Color.Yellow, 22)
            pnSub = New System.Drawing.Pen(Color.Orange, 22)
        Else
            pnMain = New System.Drawing.Pen(Color.DarkBlue, 22)
            pnSub = New System.Drawing.Pen(Color.Red, 22)
        End If

        If m_nValue = 0 Then
            e.Graphics.DrawLine(pnMain, 0, 0, 320, 0)
        Else
            ' Remaining value scaled to 320 pixels: 170 of 300 gives 181, and the second pen
            ' covers 181 to 320, the used part.
            nValue = CType(320 / (g_nTime * 10) * m_nValue, Integer)
            e.Graphics.DrawLine(pnMain, 0, 0, 320, 0)
            e.Graphics.DrawLine(pnSub, 320, 0, nValue, 0)
        End If

        pnSub.Dispose()
        pnMain.Dispose()

    End Sub

    Private Sub cmbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode.SelectedIndexChanged

        g_nMode = cmbMode.SelectedIndex
        ' Without g_bGod the list lacks the extra entry, so indices from 3 up shift by one to keep
        ' g_nMode values fixed; list index 3 becomes mode 4.
        If g_bGod = False And g_nMode >= 3 Then
            g_nMode += 1
        End If
        LoadScore()

        ' Modes below PRACTICE_BORDER are timed and keep a high score; the rest are untimed
        ' practice and cannot be cleared.
        If g_nMode < PRACTICE_BORDER Then
            btnClear.Enabled = True
            m_bPractice = False
        Else
            btnClear.Enabled = False
            m_bPractice = True
        End If
    End Sub

    Private Sub LoadScore()

        Select Case g_nMode
            Case 0
                ' Modes 0–3 each read their own registry value; an unset value comes back empty
                ' and becomes 0 below.
                lblHiScore.Text = GetSetting(REG_APPNAME, REG_SECNAME, "mode0", "")
            Case 1
                lblHiScore.Text = GetSetting(REG_APPNAME, REG_SECNAME, "mode1", "")
            Case 2
                lblHiScore.Text = GetSetting(REG_APPNAME, REG_SECNAME, "mode2", "")
            Case 3
                lblHiScore.Text = GetSetting(REG_APPNAME, REG_SECNAME, "mode3", "")
            Case Else
                lblHiScore.Text = "---"
        End Select

        If lblHiScore.Text = "" Then
            lblHiScore.Text = 0
        End If
    End Sub

    Private Sub SaveScore()
        ' Saves the label text to the current mode's slot; other modes write nothing.
        Select Case g_nMode
            Case 0
                SaveSetting(REG_APPNAME, REG_SECNAME, "mode0", lblHiScore.Text)
            Case 1
                SaveSetting(REG_APPNAME, REG_SECNAME, "mode1", lblHiScore.Text)
            Case 2
                SaveSetting(REG_APPNAME, REG_SECNAME, "mode2", lblHiScore.Text)
            Case 3
                SaveSetting(REG_APPNAME, REG_SECNAME, "mode3", lblHiScore.Text)
        End Select
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Flags whether top-row digits or keypad digits were used during a run; StartGame clears
        ' both.
        If Keys.D0 <= e.KeyCode And e.KeyCode <= Keys.D9 Then
            g_bDNKey = True
        End If

        If Keys.NumPad0 <= e.KeyCode And e.KeyCode <= Keys.NumPad9 Then
            g_bNPKey = True
        End If
    End Sub

End Class
