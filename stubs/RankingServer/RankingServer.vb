' Stand-in for the internet ranking server, which can't be had here. It is not the real server:
' it keeps each user ID's best score for each mode in memory while it runs and answers an entry
' with its rank in that mode. It listens on 127.0.0.1 only, on the port given on the command
' line, and the program reaches it as an HTTP proxy (http_proxy=http://127.0.0.1:PORT), so the
' request line carries the absolute URL of GetEntryURL().
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module RankingServer

    Const ENTRY_PATH As String = "/cgi-bin/keisanou2/keientry222.cgi"

    ' Best score of each user ID, by mode.
    Private ReadOnly m_Best As New Dictionary(Of String, Dictionary(Of String, Integer))

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("ranking stand-in on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream())
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal stream As NetworkStream)
        ' A form-encoded body is ASCII, so its characters are its bytes.
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim request() As String = reader.ReadLine().Split(" "c)
        Dim length As Integer = 0
        Dim line As String = reader.ReadLine()
        Do While line <> ""
            Dim pair() As String = line.Split(New Char() {":"c}, 2)
            Select Case pair(0).Trim().ToLower()
                Case "content-length"
                    length = CInt(pair(1))
                Case "expect"
                    Send(stream, "100 Continue", Nothing)
            End Select
            line = reader.ReadLine()
        Loop
        Dim body(length - 1) As Char
        Dim got As Integer = 0
        Do While got < length
            got += reader.Read(body, got, length - got)
        Loop

        Dim path As String = New Uri(New Uri("http://localhost/"), request(1)).AbsolutePath
        If request(0) <> "POST" Or path <> ENTRY_PATH Then
            Send(stream, "404 Not Found", "not found")
        Else
            Dim status As String = "200 OK"
            Dim text As String = Enter(ParseForm(New String(body)), status)
            Send(stream, status, text)
        End If
    End Sub

    ' Keeps the entry and returns its rank, or the reason it is refused with status set to 400.
    Private Function Enter(ByVal form As Dictionary(Of String, String), ByRef status As String) As String
        Dim mode As Integer, score As Integer
        For Each key As String In New String() {"id", "name", "mode", "score"}
            If Not form.ContainsKey(key) OrElse form(key) = "" Then
                status = "400 Bad Request"
                Return key & " is missing"
            End If
        Next
        If Not Integer.TryParse(form("mode"), mode) Or Not Integer.TryParse(form("score"), score) Then
            status = "400 Bad Request"
            Return "mode and score must be numbers"
        End If

        If Not m_Best.ContainsKey(form("mode")) Then m_Best(form("mode")) = New Dictionary(Of String, Integer)
        Dim scores As Dictionary(Of String, Integer) = m_Best(form("mode"))
        If Not scores.ContainsKey(form("id")) OrElse scores(form("id")) < score Then scores(form("id")) = score

        Dim rank As Integer = 1
        For Each best As Integer In scores.Values
            If best > scores(form("id")) Then rank += 1
        Next
        Console.WriteLine("mode " & mode & ": " & form("name") & " (" & form("id") & ") " & score)
        Return rank & "位 / " & scores.Count & "人中"
    End Function

    Private Function ParseForm(ByVal body As String) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each field As String In body.Split("&"c)
            Dim pair() As String = field.Split(New Char() {"="c}, 2)
            If pair.Length = 2 Then form(Uri.UnescapeDataString(pair(0).Replace("+", " "))) = Uri.UnescapeDataString(pair(1).Replace("+", " "))
        Next
        Return form
    End Function

    Private Sub Send(ByVal stream As NetworkStream, ByVal status As String, ByVal text As String)
        Dim head As String = "HTTP/1.1 " & status & vbCrLf
        Dim body() As Byte = New Byte() {}
        If text IsNot Nothing Then
            body = Encoding.UTF8.GetBytes(text)
            head &= "Content-Type: text/plain; charset=utf-8" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf
        End If
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(head & vbCrLf)
        stream.Write(bytes, 0, bytes.Length)
        stream.Write(body, 0, body.Length)
    End Sub

End Module
