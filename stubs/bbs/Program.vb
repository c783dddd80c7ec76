'Stand-in for the BBS server that Form1.kakiko posts to (POST /test/bbs.cgi on port 80 of its
'server name), which is not to be had here. It listens on 127.0.0.1:80 and does the write that
'kakiko asks for: a post without the PON and HAP cookies it issued gets new ones and a cookie
'confirmation page; a post with them is checked and appended to <key>.dat in the folder given as
'the first argument (default: the current folder). Replies are Shift_JIS, and each connection is
'closed after its reply.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

Module Program

    Private ReadOnly Sjis As Encoding = Encoding.GetEncoding(932)
    Private ReadOnly Issued As New Dictionary(Of String, String) 'PON -> HAP
    Private Folder As String

    Sub Main(ByVal args() As String)
        Folder = If(args.Length > 0, args(0), ".")
        Directory.CreateDirectory(Folder)
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream())
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal stream As NetworkStream)
        'ヘッダとフォームは ASCII (フォームは URL エンコード済み) なので一字一バイトで読む
        Dim reader As New StreamReader(stream, Encoding.GetEncoding(28591))
        Dim path As String = reader.ReadLine().Split(" "c)(1)
        Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim line As String = reader.ReadLine()
        Do While Not String.IsNullOrEmpty(line)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            line = reader.ReadLine()
        Loop
        Dim body(CInt(If(headers.ContainsKey("Content-length"), headers("Content-length"), "0")) - 1) As Char
        reader.ReadBlock(body, 0, body.Length)
        Dim form = HttpUtility.ParseQueryString(New String(body), Sjis)
        Dim cookies = HttpUtility.ParseQueryString(If(headers.ContainsKey("Cookie"), headers("Cookie").Replace("; ", "&"), ""), Sjis)

        Dim setCookies As String = ""
        Dim page As String
        Dim pon As String = cookies("PON")
        If pon Is Nothing OrElse Not Issued.ContainsKey(pon) OrElse Issued(pon) <> cookies("HAP") Then
            Dim expires As String = DateTime.UtcNow.AddDays(7).ToString("ddd, dd-MMM-yyyy HH:mm:ss 'GMT'", CultureInfo.InvariantCulture)
            Dim newPon As String = Guid.NewGuid().ToString("N")
            Dim newHap As String = Guid.NewGuid().ToString("N")
            Issued(newPon) = newHap
            setCookies = "Set-Cookie: PON=" & newPon & "; expires=" & expires & "; path=/" & vbCrLf _
                & "Set-Cookie: HAP=" & newHap & "; expires=" & expires & "; path=/" & vbCrLf
            page = Html("書き込み確認", "<!-- 2ch_X:cookie -->クッキーを受け取ってからもう一度書き込んでください。")
        ElseIf path <> "/test/bbs.cgi" OrElse form("bbs") <> "livevenus" _
                OrElse Not Regex.IsMatch(If(form("key"), ""), "^[0-9]+$") OrElse String.IsNullOrEmpty(form("MESSAGE")) Then
            page = Html("ＥＲＲＯＲ", "<!-- 2ch_X:error -->ＥＲＲＯＲ：書き込めませんでした。")
        Else
            Dim post As String = String.Join("<>", {form("FROM"), form("mail"),
                DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture),
                form("MESSAGE").Replace(vbCrLf, " <br> ").Replace(vbLf, " <br> "), ""})
            File.AppendAllText(IO.Path.Combine(Folder, form("key") & ".dat"), post & vbLf, Sjis)
            page = Html("書きこみました。", "書きこみが終わりました。")
        End If

        Dim reply As Byte() = Sjis.GetBytes("HTTP/1.0 200 OK" & vbCrLf _
            & "Content-Type: text/html; charset=Shift_JIS" & vbCrLf _
            & setCookies _
            & "Connection: close" & vbCrLf & vbCrLf _
            & page)
        stream.Write(reply, 0, reply.Length)
    End Sub

    Private Function Html(ByVal title As String, ByVal text As String) As String
        Return "<html><head><title>" & title & "</title></head><body>" & text & "</body></html>"
    End Function

End Module
