' Test helpers: keys reach a form as the keyboard's messages do, and the modal windows that a
' test opens are handed in turn to the handlers it queued. Handlers only read and click; the
' tests assert after the window has closed.
Imports System.Collections.Generic

<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

Module UI

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_CHAR As Integer = &H102

    ''' <summary>The modal windows shown since the last Reset, by class name and caption.</summary>
    Public Shown As New List(Of String)

    Private ReadOnly m_Handlers As New Queue(Of Action(Of Form))
    Private ReadOnly m_Handled As New List(Of Form)
    Private WithEvents m_Timer As Timer

    ''' <summary>Starts each test from no high scores, no hidden mode and no windows, open or seen.</summary>
    Sub Reset(ParamArray scores() As String)
        Do While Application.OpenForms.Count > 0
            Application.OpenForms(0).Close()
        Loop
        For i As Integer = 0 To 3
            SaveSetting("Keisanou2", "UserData", "mode" & i, If(i < scores.Length, scores(i), ""))
        Next
        g_bGod = False
        Shown.Clear()
        m_Handlers.Clear()
    End Sub

    ''' <summary>Hands the next modal windows, one each, to these handlers; one with no handler left is closed.</summary>
    Sub WhenShown(ParamArray handlers() As Action(Of Form))
        For Each handler As Action(Of Form) In handlers
            m_Handlers.Enqueue(handler)
        Next
        If m_Timer Is Nothing Then
            m_Timer = New Timer With {.Interval = 50}
            m_Timer.Start()
        End If
    End Sub

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso Not m_Handled.Contains(f) Then
                m_Handled.Add(f)
                Shown.Add(f.GetType().Name & " " & f.Text)
                If m_Handlers.Count = 0 Then
                    f.Close()
                Else
                    ' Run later, so that a handler that opens the next window does not hold this
                    ' tick; a window that its handler left open is closed, so no test hangs on it.
                    Dim handler As Action(Of Form) = m_Handlers.Dequeue()
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        Try
                                                            handler(f)
                                                        Finally
                                                            If f.Visible Then f.Close()
                                                        End Try
                                                    End Sub))
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Clicks the button of a message box or form that bears this text.</summary>
    Sub Click(ByVal f As Form, ByVal text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then CType(c, Button).PerformClick() : Exit Sub
        Next
        Throw New ArgumentException("no button " & text)
    End Sub

    ''' <summary>The text of a message box, which Mono's MessageBoxForm keeps in a field.</summary>
    Function MessageText(ByVal f As Form) As String
        Return f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>The key down and character messages of one key, sent to the focused control.</summary>
    Sub Press(ByVal f As Form, ByVal key As Char)
        Dim c As Control = f
        If f.ActiveControl IsNot Nothing AndAlso f.ActiveControl.Enabled Then c = f.ActiveControl
        Dim m As Message = Message.Create(c.Handle, WM_KEYDOWN, New IntPtr(AscW(Char.ToUpper(key))), IntPtr.Zero)
        c.WindowTarget.OnMessage(m)
        m = Message.Create(c.Handle, WM_CHAR, New IntPtr(AscW(key)), IntPtr.Zero)
        c.WindowTarget.OnMessage(m)
    End Sub

    ''' <summary>The last digit of the shown question's result, as the player must type it.</summary>
    Function RightKey(ByVal f As frmMain) As Char
        Dim q() As String = f.lblQuestion.Text.Split(" "c)
        Dim a As Integer = CInt(q(0)), b As Integer = CInt(q(2))
        Dim result As Integer = If(q(1) = "＋", a + b, If(q(1) = "－", a - b, a * b))
        Return CStr(Math.Abs(result Mod 10))(0)
    End Function

    Function WrongKey(ByVal f As frmMain) As Char
        Return CStr((Val(RightKey(f)) + 1) Mod 10)(0)
    End Function

    ''' <summary>Runs modMain.main and hands its window, once shown, to inspect before closing it.</summary>
    Sub RunMain(ByVal inspect As Action(Of frmMain))
        Dim onIdle As EventHandler = Nothing
        onIdle = Sub(sender As Object, e As EventArgs)
                     RemoveHandler Application.Idle, onIdle
                     Dim f As frmMain = Application.OpenForms(0)
                     inspect(f)
                     f.Close()
                 End Sub
        AddHandler Application.Idle, onIdle
        main()
    End Sub

    ''' <summary>A new main window, shown, in the mode of this list index.</summary>
    Function NewMain(ByVal index As Integer) As frmMain
        Dim f As New frmMain
        f.Show()
        f.cmbMode.SelectedIndex = index
        Return f
    End Function

End Module
