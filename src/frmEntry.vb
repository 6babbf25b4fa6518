''' <summary>
''' Sends the player's name and the finished game's figures, read from shared globals, to
''' GetEntryURL() as a form POST, then shows the server's reply text and closes. One Click handler
''' serves both buttons and picks the branch by the sender's Name. An empty name or a failed request
''' keeps the window open, so the player can try again or cancel. Only a completed entry clears
''' g_bHiScore.
''' </summary>
Public Class frmEntry

    Private Sub btnEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntry.Click, btnCancel.Click
        ' Both buttons are dispatched by control Name, as in frmResult.
        Select Case sender.Name
            Case "btnEntry"
                ' The name is checked before anything is sent, so an empty name never makes a
                ' request.
                If txtName.Text = "" Then
                    MsgBox("お名前を入力して下さい。", MsgBoxStyle.Exclamation, "エントリー")
                    Exit Sub
                End If

                ' The record that frmMain and frmResult_Load prepared for the ranking.
                Dim fields As New System.Collections.Specialized.NameValueCollection
                fields.Add("id", g_strUserID)
                fields.Add("name", txtName.Text)
                fields.Add("mode", g_nMode.ToString())
                fields.Add("score", g_nScore.ToString())
                fields.Add("rankver", RANKING_VERSION.ToString())
                fields.Add("ver", g_strVer)
                fields.Add("seikairitu", g_strSeikairitu)
                fields.Add("avspeed", g_strAvSpeed)
                fields.Add("avtime", g_strAvTime)
                fields.Add("pace", g_strPace)
                fields.Add("dnkey", g_bDNKey.ToString())
                fields.Add("npkey", g_bNPKey.ToString())

                Dim client As New System.Net.WebClient
                Try
                    ' UploadValues form-encodes the fields and blocks until the reply comes. An
                    ' error status or a connection failure raises WebException, which the Catch
                    ' below handles.
                    Dim res As Byte() = client.UploadValues(GetEntryURL(), "POST", fields)
                    ' The reply bytes are decoded as UTF-8 and shown as they are, for example the
                    ' rank text the server returns.
                    MsgBox(System.Text.Encoding.UTF8.GetString(res), MsgBoxStyle.Information, "エントリー完了")
                    ' Entered once, so the result window turns its entry button off.
                    g_bHiScore = False
                    Me.Close()
                Catch ex As System.Net.WebException
                    MsgBox("エントリーできませんでした。" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "エントリー")
                Finally
                    ' The client is disposed in Finally, so it is released on success and on
                    ' failure alike.
                    client.Dispose()
                End Try
            Case "btnCancel"
                Me.Close()
        End Select
    End Sub

End Class
